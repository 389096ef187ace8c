' Stand-in for EnterpriseDT.Net.Ftp.SecureFTPConnection (edtFTPnet), which no registry here serves.
' Written from the program's one caller: the members it uses, uploading for real over FtpWebRequest
' (passive, binary; explicit TLS through EnableSsl when Protocol is FTPSExplicit).
' LicenseOwner and LicenseKey are kept only because the caller sets them.
Imports System.Net

Namespace EnterpriseDT.Net.Ftp
    Public Class SecureFTPConnection
        Public Property LicenseOwner As String
        Public Property LicenseKey As String
        Public Property Protocol As FileTransferProtocol = FileTransferProtocol.FTP
        Public Property ServerValidation As SecureFTPServerValidationType = SecureFTPServerValidationType.None
        Public Property ServerAddress As String = String.Empty
        Public Property ServerPort As Integer = 21
        Public Property UserName As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property ServerDirectory As String = String.Empty

        ' Working folder, from the login folder, as CWD would leave it.
        Private _directory As String = String.Empty
        ' Requests of one connection share one pooled control connection; Close ends it.
        Private ReadOnly _group As String = Guid.NewGuid.ToString

        ''' <summary>
        ''' Logs in and goes to ServerDirectory; a wrong login or folder throws WebException.
        ''' </summary>
        Public Sub Connect()
            _directory = String.Empty
            ChangeWorkingDirectory(ServerDirectory)
        End Sub

        ''' <summary>
        ''' Like CWD: a path starting with / is from the login folder, any other is from the
        ''' current folder. The folder must exist, else WebException.
        ''' </summary>
        Public Sub ChangeWorkingDirectory(ByVal directory As String)
            Dim target As String = If(directory.StartsWith("/"), directory, _directory & "/" & directory).Trim("/"c)
            Send(Request(If(target = String.Empty, String.Empty, target & "/"), WebRequestMethods.Ftp.ListDirectory))
            _directory = target
        End Sub

        ''' <summary>
        ''' Sends the local file into the current folder under remoteFile, replacing one there.
        ''' </summary>
        Public Sub UploadFile(ByVal localFile As String, ByVal remoteFile As String)
            Dim req As FtpWebRequest = Request(If(_directory = String.Empty, String.Empty, _directory & "/") & remoteFile, WebRequestMethods.Ftp.UploadFile)
            Dim bytes As Byte() = System.IO.File.ReadAllBytes(localFile)
            req.ContentLength = bytes.Length
            Using stream As System.IO.Stream = req.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
            Send(req)
        End Sub

        Public Sub Close()
            ServicePointManager.FindServicePoint(New Uri("ftp://" & ServerAddress & ":" & ServerPort & "/")).CloseConnectionGroup(_group)
        End Sub

        Private Function Request(ByVal path As String, ByVal method As String) As FtpWebRequest
            Dim req As FtpWebRequest = CType(WebRequest.Create("ftp://" & ServerAddress & ":" & ServerPort & "/" & path), FtpWebRequest)
            req.Method = method
            req.Credentials = New NetworkCredential(UserName, Password)
            req.EnableSsl = (Protocol = FileTransferProtocol.FTPSExplicit)
            req.UseBinary = True
            req.UsePassive = True
            req.ConnectionGroupName = _group
            Return req
        End Function

        Private Shared Sub Send(ByVal req As FtpWebRequest)
            Using response As FtpWebResponse = CType(req.GetResponse(), FtpWebResponse)
                If response.GetResponseStream IsNot Nothing Then response.GetResponseStream.CopyTo(System.IO.Stream.Null)
            End Using
        End Sub
    End Class
End Namespace
