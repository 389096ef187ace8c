' Stand-in for JoeBlogs.WordPressWrapper (the JoeBlogs WordPress library), which no registry here
' serves. Written from the program's one caller: the constructor and UploadFile, uploading for real
' by WordPress XML-RPC (wp.uploadFile, file bits in base64) over HTTP to the address given.
Imports System.Net
Imports System.Xml.Linq

Namespace JoeBlogs
    Public Class WordPressWrapper
        Private ReadOnly _url As String
        Private ReadOnly _userName As String
        Private ReadOnly _password As String

        ''' <summary>
        ''' url is the blog's XML-RPC address (…/xmlrpc.php).
        ''' </summary>
        Public Sub New(ByVal url As String, ByVal userName As String, ByVal password As String)
            _url = url
            _userName = userName
            _password = password
        End Sub

        ''' <summary>
        ''' Sends the local file to the blog's media library as name, of the given MIME type. A
        ''' fault answer (wrong login, refused type) throws with the blog's message.
        ''' </summary>
        Public Sub UploadFile(ByVal localFile As String, ByVal name As String, ByVal overwrite As Boolean, ByVal mimeType As String)
            Dim request As XDocument =
                <?xml version="1.0"?>
                <methodCall>
                    <methodName>wp.uploadFile</methodName>
                    <params>
                        <param><value><int>1</int></value></param>
                        <param><value><string><%= _userName %></string></value></param>
                        <param><value><string><%= _password %></string></value></param>
                        <param><value><struct>
                            <member><name>name</name><value><string><%= name %></string></value></member>
                            <member><name>type</name><value><string><%= mimeType %></string></value></member>
                            <member><name>bits</name><value><base64><%= Convert.ToBase64String(System.IO.File.ReadAllBytes(localFile)) %></base64></value></member>
                            <member><name>overwrite</name><value><boolean><%= If(overwrite, "1", "0") %></boolean></value></member>
                        </struct></value></param>
                    </params>
                </methodCall>
            Using client As New WebClient
                client.Encoding = System.Text.Encoding.UTF8
                client.Headers(HttpRequestHeader.ContentType) = "text/xml"
                Dim answer As XDocument = XDocument.Parse(client.UploadString(_url, request.Declaration.ToString & request.ToString))
                If answer.Root.<fault>.Any Then
                    Throw New Exception((From m In answer...<member> Where m.<name>.Value = "faultString" Select m.<value>.Value).FirstOrDefault)
                End If
            End Using
        End Sub
    End Class
End Namespace
