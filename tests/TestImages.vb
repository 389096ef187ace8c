Imports System.Drawing.Imaging

''' <summary>
''' Builds the images the tests draw on.
''' </summary>
Public Module TestImages
    ''' <summary>
    ''' Returns a new bitmap of the given size and pixel format (32-bit ARGB by default), cleared to
    ''' one colour; the caller owns it and must dispose it.
    ''' </summary>
    Public Function Filled(ByVal width As Integer, ByVal height As Integer, ByVal fill As Color, Optional ByVal format As PixelFormat = PixelFormat.Format32bppArgb) As Bitmap
        Dim b As New Bitmap(width, height, format)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(fill)
        End Using
        Return b
    End Function

    ''' <summary>
    ''' Compares ARGB values, because Color equality also weighs the colour's name and would fail
    ''' for named and unnamed colours with the same components.
    ''' </summary>
    Public Function SameColor(ByVal a As Color, ByVal b As Color) As Boolean
        Return a.ToArgb() = b.ToArgb()
    End Function

    ''' <summary>
    ''' Counts pixels in the area that differ from the background; Right and Bottom are exclusive,
    ''' so a 10 by 5 area checks 50 pixels.
    ''' </summary>
    Public Function CountDiffering(ByVal b As Bitmap, ByVal area As Rectangle, ByVal background As Color) As Integer
        Dim n As Integer = 0
        For y As Integer = area.Top To area.Bottom - 1
            For x As Integer = area.Left To area.Right - 1
                If Not SameColor(b.GetPixel(x, y), background) Then n += 1
            Next
        Next
        Return n
    End Function
End Module
