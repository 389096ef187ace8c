Namespace eg
''' <summary>
''' Registry names of the registration and the web addresses the registration dialog opens.
''' </summary>
Public NotInheritable Class Constants

    ' The registry app and section the main form reads the registration from.
    Public Shared ReadOnly strRegAppName As String = StringDecoder.ResolveString(513151750)
    Public Shared ReadOnly strRegSection As String = StringDecoder.ResolveString(513151793)
    ' The typed code keeps a name of its own: the licence the form reads is written only by a key
    ' check that passes.
    Public Const strRegCode As String = "key"
    Public Const strRegEmail As String = "email"
    Public Const strRegName As String = "name"

    Public Const BUYLINK_URL_BACKUP As String = "http://www.watermark-studio.example/watermarkimage/pricing/"
    Public Const TICKBOX_REG_URL As String = "http://www.vendor.example/license_watermark.aspx"
End Class
End Namespace
