' Stand-in for EnterpriseDT.Net.Ftp (edtFTPnet), which no registry here serves: how the server's
' certificate is checked. Automatic leaves it to the .NET certificate check (ServicePointManager).
Namespace EnterpriseDT.Net.Ftp
    Public Enum SecureFTPServerValidationType
        None = 0
        Automatic = 1
    End Enum
End Namespace
