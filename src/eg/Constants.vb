Namespace eg
''' <summary>
''' Registry names of the registration and the web addresses the registration dialog opens.
''' </summary>
Public NotInheritable Class Constants

    Public Const strRegAppName As String = "Watermarkimage"
    Public Const strRegSection As String = "Register"
    Public Const strRegCode As String = "key"
    Public Const strRegEmail As String = "email"
    Public Const strRegName As String = "name"

    Public Const BUYLINK_URL_BACKUP As String = "http://www.watermark-studio.example/watermarkimage/pricing/"
    Public Const TICKBOX_REG_URL As String = "http://www.vendor.example/license_watermark.aspx"
End Class
End Namespace
