Imports System.Drawing.Imaging

Public NotInheritable Class BitmapLocker
    Private sourceBitmap As Bitmap = Nothing
    Private scan0 As IntPtr = IntPtr.Zero
    Private lockedData As BitmapData = Nothing
    Private pixelBytes As Byte()
    Private pixelDepth As Integer
    Private rowStride As Integer
    Private pixelCount As Integer

    Public Sub New(ByVal source As Bitmap)
        ' Only keeps the reference; the constructor locks no pixel data.
        sourceBitmap = source
    End Sub
End Class
