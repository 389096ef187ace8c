Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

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

    ''' <summary>
    ''' Locks the whole bitmap in its own pixel format (8, 24 or 32 bpp) and copies the rows into
    ''' pixelBytes; GetPixel and SetPixel work on that copy until UnlockBits writes it back.
    ''' </summary>
    Public Sub LockBits()
        pixelDepth = Image.GetPixelFormatSize(sourceBitmap.PixelFormat)
        If pixelDepth <> 8 AndAlso pixelDepth <> 24 AndAlso pixelDepth <> 32 Then
            Throw New ArgumentException("Only 8, 24 and 32 bpp images are supported.")
        End If
        pixelCount = sourceBitmap.Width * sourceBitmap.Height
        lockedData = sourceBitmap.LockBits(New Rectangle(0, 0, sourceBitmap.Width, sourceBitmap.Height), ImageLockMode.ReadWrite, sourceBitmap.PixelFormat)
        scan0 = lockedData.Scan0
        rowStride = lockedData.Stride
        pixelBytes = New Byte(rowStride * sourceBitmap.Height - 1) {}
        Marshal.Copy(scan0, pixelBytes, 0, pixelBytes.Length)
    End Sub

    Public Sub UnlockBits()
        Marshal.Copy(pixelBytes, 0, scan0, pixelBytes.Length)
        sourceBitmap.UnlockBits(lockedData)
        lockedData = Nothing
        scan0 = IntPtr.Zero
    End Sub

    ''' <summary>
    ''' Where the pixel's bytes start; a pixel outside the image throws, as Bitmap.GetPixel does.
    ''' </summary>
    Private Function ByteIndex(ByVal x As Integer, ByVal y As Integer) As Integer
        If x < 0 OrElse y < 0 OrElse x >= sourceBitmap.Width OrElse y >= sourceBitmap.Height Then
            Throw New ArgumentOutOfRangeException("x")
        End If
        Return y * rowStride + x * (pixelDepth \ 8)
    End Function

    ''' <summary>
    ''' Bytes are stored B, G, R (, A). An 8 bpp pixel is an index into the palette.
    ''' </summary>
    Public Function GetPixel(ByVal x As Integer, ByVal y As Integer) As Color
        Dim i As Integer = ByteIndex(x, y)
        Select Case pixelDepth
            Case 32
                Return Color.FromArgb(pixelBytes(i + 3), pixelBytes(i + 2), pixelBytes(i + 1), pixelBytes(i))
            Case 24
                Return Color.FromArgb(pixelBytes(i + 2), pixelBytes(i + 1), pixelBytes(i))
            Case Else
                Return sourceBitmap.Palette.Entries(pixelBytes(i))
        End Select
    End Function

    ''' <summary>
    ''' An 8 bpp pixel takes the palette entry nearest to the colour.
    ''' </summary>
    Public Sub SetPixel(ByVal x As Integer, ByVal y As Integer, ByVal value As Color)
        Dim i As Integer = ByteIndex(x, y)
        Select Case pixelDepth
            Case 32
                pixelBytes(i) = value.B
                pixelBytes(i + 1) = value.G
                pixelBytes(i + 2) = value.R
                pixelBytes(i + 3) = value.A
            Case 24
                pixelBytes(i) = value.B
                pixelBytes(i + 1) = value.G
                pixelBytes(i + 2) = value.R
            Case Else
                Dim entries As Color() = sourceBitmap.Palette.Entries
                Dim best As Integer = 0
                Dim bestDistance As Integer = Integer.MaxValue
                For k As Integer = 0 To entries.Length - 1
                    Dim d As Integer = (CInt(entries(k).R) - value.R) ^ 2 + (CInt(entries(k).G) - value.G) ^ 2 + (CInt(entries(k).B) - value.B) ^ 2
                    If d < bestDistance Then
                        best = k
                        bestDistance = d
                    End If
                Next
                pixelBytes(i) = CByte(best)
        End Select
    End Sub
End Class
