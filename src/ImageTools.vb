' Resizes, loads, reorients and grayscales GDI+ bitmaps, always handing back a Bitmap that the
' caller then owns. The three resize methods share one sizing rule, where a limit below 1 means no
' limit on that side, and differ only in whether the input survives. LoadBitmap and
' ApplyExifOrientation fit together as load, then reorient using the image's PropertyItems. The
' grayscale methods draw through a luminance ColorMatrix, and one of them also applies a
' threshold.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Public NotInheritable Class ImageTools

    ''' <summary>
    ''' Returns an object that is never the input instance. When resizing with keepOriginal False,
    ''' the caller's variable is disposed and set to Nothing through ByRef. Otherwise the caller
    ''' keeps its bitmap and must dispose both.
    ''' </summary>
    Public Function ResizeBitmapReplacing(ByRef image As Bitmap, maxWidth As Integer, maxHeight As Integer, keepAspect As Boolean, highQuality As Boolean, keepOriginal As Boolean) As Bitmap
        Dim result As Bitmap
        If image Is Nothing Then
            result = Nothing
        Else
            ' 100000 serves as the "no limit" value, and the non-aspect branch below tests for
            ' exactly that number, so a real limit of 100000 would be ignored.
            If maxWidth < 1 Then
                maxWidth = 100000
            End If
            If maxHeight < 1 Then
                maxHeight = 100000
            End If

            Dim doResize As Boolean = True
            Dim newWidth As Integer = image.Width
            Dim newHeight As Integer = image.Height

            If keepAspect Then
                Dim ratio As Decimal = Decimal.One
                Dim ratioX As Decimal = CDec(image.Width) / CDec(maxWidth)
                Dim ratioY As Decimal = CDec(image.Height) / CDec(maxHeight)
                ' Example: a 4000x3000 image with limits 800x800 gives ratioX 5 and ratioY 3.75,
                ' so the larger ratio 5 is used and the result is 800x600.
                If ratioX > Decimal.One Or ratioY > Decimal.One Then
                    If ratioX > ratioY Then
                        ratio = ratioX
                    Else
                        ratio = ratioY
                    End If
                    ' CInt rounds the Decimal quotient to the nearest integer, with halves going
                    ' to even, so a side can land one pixel off the exact scale.
                    newWidth = CInt(CDec(image.Width) / ratio)
                    newHeight = CInt(CDec(image.Height) / ratio)
                Else
                    ' With keepAspect an image already within both limits is never enlarged. For
                    ' example, 500x400 under 800x800 keeps its size.
                    doResize = False
                End If
            Else
                ' Without keepAspect, each side with a limit is exactly that limit, stretched or
                ' enlarged as needed; a side with no limit keeps its size.
                If maxWidth <> 100000 Then newWidth = maxWidth
                If maxHeight <> 100000 Then newHeight = maxHeight
            End If

            If doResize Then
                ' The output is always 32bpp ARGB at 72 dpi, whatever the source format or
                ' resolution, so alpha is kept.
                Dim resized As New Bitmap(newWidth, newHeight, PixelFormat.Format32bppArgb)
                resized.SetResolution(72.0F, 72.0F)
                Dim g As Graphics = Graphics.FromImage(resized)
                g.PageUnit = GraphicsUnit.Pixel
                g.SmoothingMode = SmoothingMode.HighQuality
                ' Without highQuality the interpolation mode is left at the Graphics default.
                If highQuality Then
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.SmoothingMode = SmoothingMode.AntiAlias
                End If
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                g.CompositingQuality = CompositingQuality.GammaCorrected
                ' The whole source rectangle is scaled into the full target rectangle, which is
                ' what stretches the image when keepAspect is False.
                g.DrawImage(image, New Rectangle(0, 0, newWidth, newHeight), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel)
                ' Disposing here is safe because DrawImage has already copied the pixels into
                ' resized.
                If Not keepOriginal Then
                    image.Dispose()
                    image = Nothing
                    GC.Collect()
                End If
                result = resized
            Else
                ' An unchanged size still yields a new copy, keeping the rule that the result is
                ' separate from the input.
                result = New Bitmap(image)
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Takes ownership of the input: when a resize happens the input is disposed. When no resize is
    ''' needed the same instance comes back, so callers must not dispose both.
    ''' </summary>
    Public Function ResizeBitmap(image As Bitmap, maxWidth As Integer, maxHeight As Integer, keepAspect As Boolean, highQuality As Boolean) As Bitmap
        Dim result As Bitmap
        If image Is Nothing Then
            result = Nothing
        Else
            If maxWidth < 1 Then
                maxWidth = 100000
            End If
            If maxHeight < 1 Then
                maxHeight = 100000
            End If

            Dim doResize As Boolean = True
            Dim newWidth As Integer = image.Width
            Dim newHeight As Integer = image.Height

            If keepAspect Then
                Dim ratio As Decimal = Decimal.One
                Dim ratioX As Decimal = CDec(image.Width) / CDec(maxWidth)
                Dim ratioY As Decimal = CDec(image.Height) / CDec(maxHeight)
                If ratioX > Decimal.One Or ratioY > Decimal.One Then
                    If ratioX > ratioY Then
                        ratio = ratioX
                    Else
                        ratio = ratioY
                    End If
                    newWidth = CInt(CDec(image.Width) / ratio)
                    newHeight = CInt(CDec(image.Height) / ratio)
                Else
                    doResize = False
                End If
            Else
                If maxWidth <> 100000 Then newWidth = maxWidth
                If maxHeight <> 100000 Then newHeight = maxHeight
            End If

            If doResize Then
                Dim resized As New Bitmap(newWidth, newHeight, PixelFormat.Format32bppArgb)
                resized.SetResolution(72.0F, 72.0F)
                Dim g As Graphics = Graphics.FromImage(resized)
                g.PageUnit = GraphicsUnit.Pixel
                g.SmoothingMode = SmoothingMode.HighQuality
                If highQuality Then
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.SmoothingMode = SmoothingMode.AntiAlias
                End If
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                g.CompositingQuality = CompositingQuality.GammaCorrected
                g.DrawImage(image, New Rectangle(0, 0, newWidth, newHeight), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel)
                ' After this the caller's reference points to a disposed bitmap. Only the returned
                ' value may be used.
                image.Dispose()
                image = Nothing
                GC.Collect()
                result = resized
            Else
                ' This returns the same object, not a copy.
                result = image
            End If
        End If
        Return result
    End Function

    Public Function ResizeBitmapSmooth(image As Bitmap, maxWidth As Integer, maxHeight As Integer, keepAspect As Boolean) As Bitmap
        Dim result As Bitmap
        If image Is Nothing Then
            result = Nothing
        Else
            If maxWidth < 1 Then
                maxWidth = 100000
            End If
            If maxHeight < 1 Then
                maxHeight = 100000
            End If
            ' Delegates with highQuality forced on, so the input is disposed whenever a resize
            ' occurs.
            result = ResizeBitmap(image, maxWidth, maxHeight, keepAspect, True)
        End If
        Return result
    End Function

    Public Function LoadBitmap(path As String) As Bitmap
        ' Image.FromFile keeps the file locked while the Image lives. Copying into a new Bitmap
        ' and disposing the original releases the file.
        Dim img As Image = Image.FromFile(path)
        Dim bmp As New Bitmap(img)
        img.Dispose()
        img = Nothing
        GC.Collect()
        Return bmp
    End Function

    ''' <summary>
    ''' Applies the first orientation tag found whose Len is 2. If it is not 1, the passed bitmap is
    ''' rotated, copied and disposed, and the copy is returned, so the caller must switch to the
    ''' return value.
    ''' </summary>
    Public Function ApplyExifOrientation(image As Bitmap, items As PropertyItem()) As Bitmap
        For Each item As PropertyItem In items
            ' 274 is the EXIF orientation tag
            If item.Id = 274 AndAlso item.Len = 2 Then
                ' Only the first byte of the two-byte value is read. Values outside 2 to 8 match
                ' no case, but the bitmap is still copied and disposed.
                Dim orientation As Integer = item.Value(0)
                If orientation <> 1 Then
                    Select Case orientation
                        Case 2
                            image.RotateFlip(RotateFlipType.RotateNoneFlipX)
                        Case 3
                            image.RotateFlip(RotateFlipType.Rotate180FlipNone)
                        Case 4
                            image.RotateFlip(RotateFlipType.Rotate180FlipX)
                        Case 5
                            image.RotateFlip(RotateFlipType.Rotate90FlipX)
                        Case 6
                            image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                        Case 7
                            image.RotateFlip(RotateFlipType.Rotate270FlipX)
                        Case 8
                            image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    End Select
                    Dim copy As New Bitmap(image)
                    image.Dispose()
                    image = Nothing
                    GC.Collect()
                    image = copy
                    Return copy
                End If
            End If
        Next
        ' With no usable tag, or orientation 1, the same instance is returned untouched.
        Return image
    End Function

    Public Function ToGrayscaleImage(aImage As Image) As Bitmap
        ' DirectCast throws InvalidCastException when the Image is not a Bitmap, for example a
        ' Metafile.
        Return ToGrayscale(DirectCast(aImage, Bitmap))
    End Function

    Public Function ToGrayscale(aImage As Bitmap) As Bitmap

        ' Each output RGB channel becomes 0.3R + 0.59G + 0.11B, and the identity fourth and fifth
        ' rows keep alpha unchanged.
        Dim blkWhtImg As New Bitmap(aImage.Width, aImage.Height)
        Dim g As Graphics = Graphics.FromImage(blkWhtImg)

        'this is the image attributes class
        Dim attributes As New ImageAttributes

        'this color matrix will turn it grayscale
        Dim colorMatrix__1 As New ColorMatrix(New Single()() _
         {New Single() {0.3F, 0.3F, 0.3F, 0, 0}, _
          New Single() {0.59F, 0.59F, 0.59F, 0, 0}, _
          New Single() {0.11F, 0.11F, 0.11F, 0, 0}, _
          New Single() {0, 0, 0, 1, 0}, _
         New Single() {0, 0, 0, 0, 1}})

        attributes.SetColorMatrix(colorMatrix__1)
        ' With a threshold, each color channel above 0.8 is set to full and the rest to zero.
        ' Since all channels are equal, each pixel ends up pure black or white rather than gray.
        ' The source bitmap is not disposed.
        attributes.SetThreshold(0.8F)

        'draws the image using the colormatrix 
        ' and the imageattributes
        g.DrawImage(aImage, New Rectangle(0, 0, aImage.Width, aImage.Height), 0, 0, aImage.Width, aImage.Height, GraphicsUnit.Pixel, attributes)

        g.Dispose()

        Return blkWhtImg

    End Function

    Public Function ToGrayscaleCopyImage(aImage As Image) As Bitmap
        ' The same cast rule applies: a non-Bitmap Image throws.
        Return ToGrayscaleCopy(DirectCast(aImage, Bitmap))
    End Function

    ''' <summary>
    ''' Returns a grayscale Bitmap image for the given Bitmap.
    ''' </summary>
    ''' <param name="aImage">Bitmap to make grayscale.</param>
    ''' <returns>Grayscale Bitmap image.</returns>
    Public Function ToGrayscaleCopy(aImage As Bitmap) As Bitmap

        ' this bitmap will hold our new black & white image
        Dim blkWhtImg As New Bitmap(aImage.Width, aImage.Height)

        ' create the graphics object
        Dim g As Graphics = Graphics.FromImage(blkWhtImg)

        ' this is the image attributes class
        Dim attributes As New ImageAttributes

        ' create the color matrix object
        Dim colorMatrix__1 As New ColorMatrix(New Single()() _
         {New Single() {0.3F, 0.3F, 0.3F, 0, 0}, _
          New Single() {0.59F, 0.59F, 0.59F, 0, 0}, _
          New Single() {0.11F, 0.11F, 0.11F, 0, 0}, _
          New Single() {0, 0, 0, 1, 0}, _
         New Single() {0, 0, 0, 0, 1}})

        ' Without SetThreshold the weighted sum is kept as a continuous gray level, which is the
        ' only difference from ToGrayscale.
        attributes.SetColorMatrix(colorMatrix__1)

        ' draw the original image on the new image
        ' using the grayscale color matrix
        g.DrawImage(aImage, New Rectangle(0, 0, aImage.Width, aImage.Height), 0, 0, aImage.Width, aImage.Height, _
         GraphicsUnit.Pixel, attributes)

        ' dispose the Graphics object
        g.Dispose()

        Return blkWhtImg

    End Function

End Class
