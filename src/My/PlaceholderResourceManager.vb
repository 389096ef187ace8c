Option Strict On
Option Explicit On

''' <summary>
''' Reads the program's resources. Images are kept as PNG bytes and answered as bitmaps; a name
''' the file does not hold answers a blank image, or its own name as text.
''' </summary>
Friend NotInheritable Class PlaceholderResourceManager
    Inherits Global.System.Resources.ResourceManager

    Friend Sub New(ByVal baseName As String, ByVal assembly As Global.System.Reflection.Assembly)
        MyBase.New(baseName, assembly)
    End Sub

    Public Overrides Function GetString(ByVal name As String, ByVal culture As Global.System.Globalization.CultureInfo) As String
        Dim value As String = MyBase.GetString(name, culture)
        If value Is Nothing Then Return name
        Return value
    End Function

    Public Overrides Function GetObject(ByVal name As String, ByVal culture As Global.System.Globalization.CultureInfo) As Object
        Dim value As Object = MyBase.GetObject(name, culture)
        If TypeOf value Is Byte() Then Return New System.Drawing.Bitmap(New System.IO.MemoryStream(CType(value, Byte())))
        If value Is Nothing Then Return New System.Drawing.Bitmap(16, 16)
        Return value
    End Function
End Class
