' A stand-in for a WordPress blog's XML-RPC address, only for trying the program's blog upload on
' this machine: it is not WordPress. Run: mono WordPressServer.exe <port> <folder>
' It listens on http://127.0.0.1:<port>/ (any path), takes wp.uploadFile and
' metaWeblog.newMediaObject with any login, keeps each file's bits as <folder>/<name>, and answers
' a struct (id, file, url, type). Any other method gets a fault.
Imports System.IO
Imports System.Net
Imports System.Xml.Linq

Module WordPressServer
    Sub Main(ByVal args As String())
        Dim port As Integer = Integer.Parse(args(0))
        Dim folder As String = Path.GetFullPath(args(1))
        Directory.CreateDirectory(folder)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("WordPress XML-RPC stand-in on http://127.0.0.1:" & port & "/xmlrpc.php, keeping files in " & folder)
        Dim count As Integer = 0
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim answer As XElement
            Try
                Dim request As XDocument
                Using reader As New StreamReader(context.Request.InputStream, Text.Encoding.UTF8)
                    request = XDocument.Parse(reader.ReadToEnd())
                End Using
                Dim method As String = request.Root.<methodName>.Value
                If method = "wp.uploadFile" OrElse method = "metaWeblog.newMediaObject" Then
                    ' Only the fourth parameter's struct is read. The blog id, login and overwrite
                    ' member are ignored, and a clashing name is overwritten, whereas WordPress
                    ' gives it a numbered name unless overwrite is set.
                    Dim data As XElement = request.Root.<params>.<param>(3).<value>.<struct>.Single
                    Dim name As String = Path.GetFileName(Member(data, "name"))
                    Dim type As String = Member(data, "type")
                    File.WriteAllBytes(Path.Combine(folder, name), Convert.FromBase64String(Member(data, "bits")))
                    count += 1
                    Console.WriteLine(method & ": kept " & Path.Combine(folder, name))
                    ' The returned url is not served. A request to it is parsed as XML-RPC and
                    ' gets a fault, unlike WordPress, which serves the upload there.
                    answer = <params><param><value><struct>
                                 <member><name>id</name><value><string><%= count %></string></value></member>
                                 <member><name>file</name><value><string><%= name %></string></value></member>
                                 <member><name>url</name><value><string><%= "http://127.0.0.1:" & port & "/wp-content/uploads/" & Uri.EscapeDataString(name) %></string></value></member>
                                 <member><name>type</name><value><string><%= type %></string></value></member>
                             </struct></value></param></params>
                Else
                    answer = Fault(-32601, "server error. requested method " & method & " does not exist.")
                End If
            Catch ex As Exception
                answer = Fault(-32500, "application error: " & ex.Message)
            End Try
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""UTF-8""?>" & <methodResponse><%= answer %></methodResponse>.ToString)
            context.Response.ContentType = "text/xml; charset=UTF-8"
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Member(ByVal data As XElement, ByVal name As String) As String
        Return (From m In data.<member> Where m.<name>.Value = name Select m.<value>.Value).FirstOrDefault
    End Function

    Private Function Fault(ByVal code As Integer, ByVal message As String) As XElement
        Return <fault><value><struct>
                   <member><name>faultCode</name><value><int><%= code %></int></value></member>
                   <member><name>faultString</name><value><string><%= message %></string></value></member>
               </struct></value></fault>
    End Function
End Module
