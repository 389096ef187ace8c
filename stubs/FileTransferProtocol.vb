' Stand-in for EnterpriseDT.Net.Ftp (edtFTPnet), which no registry here serves: the protocol
' choice SecureFTPConnection.Protocol takes. FTP is the default; FTPSExplicit is asked by the caller.
Namespace EnterpriseDT.Net.Ftp
    Public Enum FileTransferProtocol
        FTP = 0
        FTPSExplicit = 1
    End Enum
End Namespace
