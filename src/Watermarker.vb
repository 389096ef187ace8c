' Stamps text or image watermarks onto a bitmap with GDI+, either by drawing an ARGB stamp over
' the photo or by embossing, which lightens or darkens photo pixels along the edges of a stamp's
' shape. The text entry points draw the string into a temporary stamp: they measure it, work out
' the bounding box of the rotated text, and optionally grow the font until that box nearly fills a
' share of the photo. ComputeWatermarkOffset turns a watermarkLocation into a pixel anchor. The
' Overlay* methods then either DrawImage the stamp or pass it to BlendEdges or BlendEdgesSmooth,
' once or repeated along a row, a column or a full grid. In those methods srcBitmap is the photo,
' changed in place and returned, and destBitmap is the stamp; both are set to 72 DPI so drawing
' keeps pixel sizes. The only instance state is the _Debugging flag, which BlendEdgesSmooth reads
' to choose between lightening and darkening.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public NotInheritable Class Watermarker
    ''' <summary>
    ''' Read only by BlendEdgesSmooth, through IsEnabled. True makes its embossing add the computed
    ''' shift to the photo's channels, which lightens them; False subtracts it, which darkens them.
    ''' The flag starts False, so embossed text darkens unless SetEnabled(True) was called first. It
    ''' persists on the instance across calls.
    ''' </summary>
    Private _Debugging As Boolean = False
    Public Function IsEnabled() As Boolean
        Return _Debugging
    End Function
    ''' <summary>
    ''' Changing this between watermark calls switches the direction of every later BlendEdgesSmooth
    ''' pass on this instance. BlendEdges ignores the flag and uses its own lighten argument
    ''' instead.
    ''' </summary>
    Public Sub SetEnabled(ByVal value As Boolean)
        _Debugging = value
    End Sub

    ''' <summary>
    ''' Anchor plus fine adjustment. ComputeWatermarkOffset first places the stamp by
    ''' watermarkPosition and then adds offsetX and offsetY. The offsets therefore shift the stamp
    ''' away from the chosen edge or centre, and with UserDefined they become the absolute top-left
    ''' pixel.
    ''' </summary>
    Public Structure watermarkLocation
        Public watermarkPosition As watermarkPositionEnum
        Public offsetX As Integer
        Public offsetY As Integer
    End Structure
    ''' <summary>
    ''' Top-left pixel at which a stamp is drawn on the photo. Values can be negative or lie beyond
    ''' the photo when the stamp is larger than the photo or the offsets push it out. DrawImage
    ''' clips such parts, and the blend methods skip those pixels.
    ''' </summary>
    Public Structure Offset
        Public X As Integer
        Public Y As Integer
    End Structure
    ''' <summary>
    ''' Values are spaced by ten and compared for exact equality in ComputeWatermarkOffset.
    ''' UserDefined, or any number not listed here, matches no branch and leaves the anchor at
    ''' (0,0).
    ''' </summary>
    Public Enum watermarkPositionEnum
        UserDefined = 0
        UpperLeft = 10
        UpperCenter = 20
        UpperRight = 30
        CenterLeft = 40
        CenterCenter = 50
        CenterRight = 60
        LowerLeft = 70
        LowerCenter = 80
        LowerRight = 90
    End Enum
    ''' <summary>
    ''' The effect drawn with a text watermark; a value that names none of these draws plain text.
    ''' </summary>
    Public Enum TextEffect
        ''' <summary>
        ''' The two painted-text methods test only Fake3D, Fake3D2 and Fake3Dreverse. Normal,
        ''' Shadow, Outline, Embossed and Six therefore get only the final draw in FontColor.
        ''' </summary>
        Normal = 0
        Shadow = 1
        Outline = 2
        Embossed = 3
        Six = 6
        Fake3D = 7
        Fake3D2 = 8
        Fake3Dreverse = 9
    End Enum
    ''' <summary>
    ''' Aligns the stamp box to one of nine anchor points of the photo box, then adds the user
    ''' offsets. Centred axes use (image − stamp)/2. This is a Double that is rounded to even when
    ''' assigned to Integer: a photo width of 1000 and a stamp width of 201 give 399.5, stored as
    ''' 400, while 1000 and 203 give 398.5, stored as 398. A stamp larger than the photo gives
    ''' negative coordinates.
    ''' </summary>
    Public Function ComputeWatermarkOffset(ByVal image_Width As Integer, _
                                           ByVal image_Height As Integer, _
                                           ByVal imagestamp_Width As Integer, _
                                           ByVal imagestamp_Height As Integer, _
                                           ByVal position As watermarkLocation) As Offset
        Dim coord As Offset

        ' Default for UserDefined and unknown positions, so in that case only offsetX and offsetY
        ' decide placement.
        coord.X = 0 ' x position
        coord.Y = 0 ' y position

        If position.watermarkPosition = watermarkPositionEnum.UpperLeft Then
            coord.X = 0
            coord.Y = 0
        End If
        If position.watermarkPosition = watermarkPositionEnum.CenterLeft Then
            coord.X = 0
            coord.Y = ((image_Height - imagestamp_Height) / 2)
        End If
        If position.watermarkPosition = watermarkPositionEnum.LowerLeft Then
            coord.X = 0
            ' Bottom alignment puts the stamp's last row on the photo's last row. For example, a
            ' photo height of 600 and a stamp height of 100 give y = 500.
            coord.Y = ((image_Height - imagestamp_Height))
        End If

        If position.watermarkPosition = watermarkPositionEnum.UpperCenter Then
            coord.X = ((image_Width - imagestamp_Width) / 2)
            coord.Y = 0
        End If
        If position.watermarkPosition = watermarkPositionEnum.CenterCenter Then
            coord.X = ((image_Width - imagestamp_Width) / 2)
            coord.Y = ((image_Height - imagestamp_Height) / 2)
        End If
        If position.watermarkPosition = watermarkPositionEnum.LowerCenter Then
            coord.X = ((image_Width - imagestamp_Width) / 2)
            coord.Y = ((image_Height - imagestamp_Height))
        End If

        If position.watermarkPosition = watermarkPositionEnum.UpperRight Then
            coord.X = ((image_Width - imagestamp_Width))
            coord.Y = 0
        End If
        If position.watermarkPosition = watermarkPositionEnum.CenterRight Then
            coord.X = ((image_Width - imagestamp_Width))
            coord.Y = ((image_Height - imagestamp_Height) / 2)
        End If
        If position.watermarkPosition = watermarkPositionEnum.LowerRight Then
            coord.X = ((image_Width - imagestamp_Width))
            coord.Y = ((image_Height - imagestamp_Height))
        End If

        ' Offsets are added after anchoring for every position. For example, LowerRight with
        ' offsetX = −10 and offsetY = −10 pulls the stamp ten pixels in from the right and bottom
        ' edges.
        coord.X += position.offsetX
        coord.Y += position.offsetY

        Return coord
    End Function

    ''' <summary>
    ''' Draws text into its own transparent stamp and puts the stamp onto buffer. There are four
    ''' bitmap stages. A 1×1 scratch bitmap measures the text. A text-sized bitmap gives the rotated
    ''' bounds. A second text-sized bitmap re-measures those bounds. The final stamp is sized to the
    ''' rotated box, and the effects and text are drawn on it. Its alpha is then scaled, it is
    ''' anchored by its rotated size and drawn through OverlayAtOffsets. buffer is changed in place
    ''' and also returned.
    ''' </summary>
    Public Function ApplyTextWatermark(ByRef buffer As Bitmap, _
                               ByVal text As String, _
                               ByVal rotation As Integer, _
                               ByVal Fontname As String, _
                               ByVal FontColor As Integer, _
                               ByVal pShadowColor As Integer, _
                               ByVal pshadow As TextEffect, _
                               ByVal pShadowSize As Integer, _
                               ByVal fontsize As Single, _
                               ByVal Plocation As watermarkLocation, _
                               ByVal opacity As Integer, _
                               ByVal antialias As Boolean, _
                               ByVal FontBold As Boolean, _
                               ByVal FontItalic As Boolean, _
                               ByVal FontUnderline As Boolean, _
                               ByVal repeat_bg As Boolean, _
                               ByVal center_bg As Boolean) As Bitmap

        ' A bitmap is needed only to obtain a Graphics for MeasureString; its 1×1 size does not
        ' limit the measurement.
        Dim ImageStamp As Bitmap = New Bitmap(1, 1, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        Dim FontsizeF As Single

        FontsizeF = fontsize

        ' CreateFont uses GraphicsUnit.Pixel, so fontsize is an em size in pixels: fontsize 48
        ' gives glyphs about 48 pixels tall, whatever resolution the bitmaps carry.
        Dim fontold As Font = CreateFont(Fontname, FontsizeF, FontBold, FontItalic, FontUnderline)
        Dim grFoo As Graphics = Nothing

        Dim imageStamp_Width As Integer = 0
        Dim imageStamp_Height As Integer = 0

        Dim rotatedImageStamp_Width As Integer = 0
        Dim rotatedImageStamp_Height As Integer = 0

        Dim degrees As Integer = rotation
        ' delta is the angle in radians for the translation formula. VB Mod keeps the sign, so −90
        ' stays −90 (−π/2). Sin and cos give the same values as for 270, and RotateTransform
        ' receives the unreduced degrees, which describe the same rotation.
        Dim delta As Double = (degrees Mod 360) / 180 * Math.PI

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel

        ' The rendering settings belong to each Graphics object and are lost when it is disposed,
        ' which is why this block is repeated for every new Graphics created below.
        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If
        ' MeasureTrailingSpaces makes trailing blanks count toward the width, so "Text  " measures
        ' wider than "Text". The layout width of 10000 passed to MeasureString means lines wrap
        ' only beyond 10000 pixels.
        Dim stringFormat As Drawing.StringFormat = New Drawing.StringFormat(StringFormatFlags.MeasureTrailingSpaces)
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center
        ' measure the final text width/height
        imageStamp_Width = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Width)
        imageStamp_Height = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Height)

        grFoo.Dispose()

        ' Convert.ToInt32 rounds the measured floats, and an empty string measures 0 wide.
        ' Clamping to 1 keeps a zero dimension away from the Bitmap constructor, which throws on
        ' it.
        If imageStamp_Width < 1 Then imageStamp_Width = 1
        If imageStamp_Height < 1 Then imageStamp_Height = 1

        ' The scratch bitmap is released before a bitmap of the measured size replaces it.
        ImageStamp.Dispose()
        ImageStamp = Nothing

        ' The unrotated text box, for example 200×50 pixels. It serves only to obtain the rotated
        ' bounds below and is discarded afterwards.
        ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        ' we need to translate the graphics class to account for any rotation
        ' [this positions the (0,0) coordinate to a place that will ensure the text is rotated into view]
        grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
        ' Together with the translation just above, this keeps the text box centre fixed: T +
        ' R·(W/2, H/2) = (W/2, H/2) for any angle. For W = 200 and H = 50 at 90 degrees the
        ' translation is (125, −75), so the box turns about its own centre.
        grFoo.RotateTransform(degrees)

        ' After the rotation, VisibleClipBounds is expressed in world coordinates. It is the box
        ' enclosing the bitmap turned back by the angle, about W·|cos| + H·|sin| wide. A 200×50
        ' box gives roughly 177×177 at 45 degrees and 50×200 at 90 degrees.
        Dim width As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
        Dim height As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

        If grFoo IsNot Nothing Then
            grFoo.Dispose()
        End If
        grFoo = Nothing

        If ImageStamp IsNot Nothing Then
            ImageStamp.Dispose()
        End If
        ImageStamp = Nothing

        ' Forces a garbage collection after the measuring Graphics and bitmap are released, before
        ' another bitmap of the same size is allocated.
        GC.Collect()

        If imageStamp_Width < 1 Then imageStamp_Width = 1
        If imageStamp_Height < 1 Then imageStamp_Height = 1

        ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        ' The background is FontColor minus one, treated as an ARGB Integer, which for most
        ' colours lowers only the lowest (blue) byte. For example, an opaque colour with blue 200
        ' gets blue 199. −16777216 is the bit pattern &HFF000000, where subtracting one would
        ' borrow through every byte and turn alpha into &HFE, so that input gets its own fixed
        ' value instead.
        Dim _XToSubtract As Integer = FontColor
        If _XToSubtract = -16777216 Then
            _XToSubtract = -1677726
        Else
            _XToSubtract -= 1
        End If
        grFoo.Clear(Color.FromArgb(_XToSubtract))

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
        grFoo.RotateTransform(degrees)

        ' re-measure the actual final textwidth/height
        rotatedImageStamp_Width = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
        rotatedImageStamp_Height = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

        If grFoo IsNot Nothing Then
            grFoo.Dispose()
        End If
        grFoo = Nothing
        If ImageStamp IsNot Nothing Then
            ImageStamp.Dispose()
        End If
        ImageStamp = Nothing

        ' The final stamp takes the rotated bounding box measured above, so rotated text is not
        ' cut off. A 200×50 text box at 90 degrees gets a 50×200 stamp.
        ImageStamp = New Bitmap(rotatedImageStamp_Width, rotatedImageStamp_Height, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        ' The background is transparent, so only the effect layers and the text carry alpha. The
        ' opacity matrix later scales that alpha, and DrawImage blends it over the photo.
        grFoo.Clear(Color.Transparent)

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If
        ' Same centring as before, but using the rotated box: the text box centre (W/2, H/2) lands
        ' on (Rw/2, Rh/2), the middle of the larger stamp. With W = 200, H = 50, 45 degrees and Rw
        ' = Rh = 177, the shift works out to about (35.5, 0.1), which Convert.ToInt32 rounds to
        ' (35, 0).
        grFoo.TranslateTransform(Convert.ToInt32((rotatedImageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((rotatedImageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))

        grFoo.RotateTransform(degrees)

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        Dim coord As Offset

        ' Fake3D draws the text in pShadowColor on a square grid of offsets from −pShadowSize to
        ' +pShadowSize, which builds a thick halo under the final text. Above 4, the step becomes
        ' pShadowSize/3 rounded, so it is at least 2 and the number of draws stays bounded. Size 3
        ' uses step 1 and 7×7 = 49 draws; size 9 uses step 3 with offsets −9, −6, …, 9, also 49
        ' draws. Size 0 draws once at (0,0), and a negative size makes the range empty.
        If pshadow = TextEffect.Fake3D Then
            Dim increment As Integer = 1

            If pShadowSize > 4 Then
                increment = Convert.ToInt32(pShadowSize / 3)
            End If

            Dim shadoWColor As Color = Color.FromArgb(pShadowColor)
            Dim myBrush_shadow As SolidBrush = New SolidBrush(shadoWColor)

            For subx As Integer = -pShadowSize To pShadowSize Step increment
                For suby As Integer = -pShadowSize To pShadowSize Step increment
                    grFoo.DrawString(text, fontold, myBrush_shadow, subx, suby)
                Next
            Next
        End If

        ' Fake3D2 draws white copies up-left and black copies down-right at diagonal steps k;
        ' pShadowColor plays no part in this branch. The extra pair after the loop always draws
        ' the outermost offset. Size 8 gives step 3 (8/3 ≈ 2.67, rounded up), so the loop reaches
        ' k = 1, 4 and 7, and the lines after it add 8.
        If pshadow = TextEffect.Fake3D2 Then
            Dim increment As Integer = 1

            If pShadowSize > 4 Then
                increment = Convert.ToInt32(pShadowSize / 3)
            End If

            For k As Integer = 1 To pShadowSize Step increment
                grFoo.DrawString(text, fontold, New SolidBrush(Color.White), 0 - k, 0 - k)
                grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), k, k)
            Next

            grFoo.DrawString(text, fontold, New SolidBrush(Color.White), 0 - pShadowSize, 0 - pShadowSize)
            grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), pShadowSize, pShadowSize)
        End If

        ' ----------------------------
        If pshadow = TextEffect.Fake3Dreverse Then
            ' Mirror of Fake3D2: black goes up-left and white down-right, using the same step rule
            ' and the same final pair at ±pShadowSize.
            Dim increment As Integer = 1

            If pShadowSize > 4 Then
                increment = Convert.ToInt32(pShadowSize / 3)
            End If

            For k As Integer = 1 To pShadowSize Step increment
                grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), 0 - k, 0 - k)
                grFoo.DrawString(text, fontold, New SolidBrush(Color.White), k, k)
            Next

            grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), 0 - pShadowSize, 0 - pShadowSize)
            grFoo.DrawString(text, fontold, New SolidBrush(Color.White), pShadowSize, pShadowSize)

        End If
        ' --------------------
        grFoo.DrawString(text, fontold, New SolidBrush(Color.FromArgb(FontColor)), 0, 0)
        ' The FontColor text is drawn last at the transformed origin, so it covers every effect
        ' layer. Flush makes GDI+ complete the queued drawing before the stamp bitmap is read.
        grFoo.Flush()

        ' buffer is the caller's bitmap, passed ByRef. Setting it to 72 DPI matches the stamp, so
        ' DrawImage copies the stamp at its pixel size instead of rescaling it by a DPI ratio.
        buffer.SetResolution(72, 72)

        ' Anchoring uses the rotated stamp size, so CenterCenter centres the rotated text box, not
        ' the unrotated text.
        coord = ComputeWatermarkOffset(buffer.Width, buffer.Height, ImageStamp.Width, ImageStamp.Height, Plocation)
        ' opacity works as a transparency percentage: alpha is multiplied by (100 − opacity)/100.
        ' A value of 30 keeps 70% of each pixel's alpha, 0 leaves the stamp unchanged, and 100
        ' makes it invisible. If CreateOpacityBitmap fails it returns Nothing, and
        ' OverlayAtOffsets then hands buffer back without drawing.
        ImageStamp = CreateOpacityBitmap(ImageStamp, Single.Parse(Convert.ToDouble((100 - opacity)) / 100))
        ' repeat_bg and center_bg choose tiling in OverlayAtPosition. With both set, a full grid
        ' starts from (0,0). With only repeat_bg, a row is drawn at the anchor's y; with only
        ' center_bg, a column is drawn at the anchor's x.
        Return OverlayAtOffsets(buffer, ImageStamp, coord, opacity, repeat_bg, center_bg)

    End Function

    ''' <summary>
    ''' Same stamp pipeline as ApplyTextWatermark, except that the font size is found by a search.
    ''' Starting at 0.1 pixel, the rotated text box is measured and the font grown until the box's
    ''' width or height reaches 98% of fitPercent of the photo's size. The font built in the last
    ''' round of the search is the one drawn, so the stamp matches the accepted measurement.
    ''' </summary>
    Public Function ApplyFittedTextWatermark(ByRef buffer As Bitmap, _
                               ByVal text As String, _
                               ByVal rotation As Integer, _
                               ByVal Fontname As String, _
                               ByVal FontColor As Integer, _
                               ByVal pShadowColor As Integer, _
                               ByVal pshadow As TextEffect, _
                               ByVal pShadowSize As Integer, _
                               ByVal fitPercent As Integer, _
                               ByVal Plocation As watermarkLocation, _
                               ByVal opacity As Integer, _
                               ByVal antialias As Boolean, _
                               ByVal FontBold As Boolean, _
                               ByVal FontItalic As Boolean, _
                               ByVal FontUnderline As Boolean, _
                               ByVal repeat_bg As Boolean, _
                               ByVal center_bg As Boolean) As Bitmap

        Dim ImageStamp As Bitmap = New Bitmap(1, 1, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        Dim imageStamp_Width As Integer = 0
        Dim imageStamp_Height As Integer = 0

        ' Starts tiny so the first measurement falls below any usable target; 0 is not used
        ' because the Font constructor rejects sizes that are not positive.
        Dim FontsizeF As Single = 0.1
        Dim sizeIsAcceptable As Boolean = False

        Dim fontold As Font = CreateFont(Fontname, FontsizeF, FontBold, FontItalic, FontUnderline)
        Dim grFoo As Graphics = Nothing

        Dim rotatedImageStamp_Width As Integer = 0
        Dim rotatedImageStamp_Height As Integer = 0

        Dim degrees As Integer = rotation
        Dim delta As Double = (degrees Mod 360) / 180 * Math.PI

        Dim sizeLoopCounter As Integer = 0

        Dim ScratchPad_Width As Integer = 0
        Dim ScratchPad_Height As Integer = 0

        ' Target box for the rotated text. "/" divides as Double, and assigning to Integer rounds
        ' to even. A width of 1001 at 50% gives 500.5, stored as 500; a 1000×800 photo at 50%
        ' gives a 500×400 target.
        ScratchPad_Width = (buffer.Width * fitPercent) / 100
        ScratchPad_Height = (buffer.Height * fitPercent) / 100

        ' The counter caps the search at 5000 rounds in case neither dimension ever reaches its
        ' target. With fitPercent 0 the target is 0×0, and the first 0.1-pixel measurement already
        ' satisfies it.
        While sizeIsAcceptable = False And sizeLoopCounter < 5000 ' Grow the font until the text nearly fills the canvas
            sizeLoopCounter = sizeLoopCounter + 1

            ' Each round rebuilds the font at the current FontsizeF and disposes the previous one,
            ' since a Font's size cannot be changed after it is created.
            fontold.Dispose()
            fontold = Nothing
            fontold = CreateFont(Fontname, FontsizeF, FontBold, FontItalic, FontUnderline)

            If grFoo IsNot Nothing Then
                grFoo.Dispose()
            End If
            grFoo = Nothing
            ' The Graphics comes from whatever stamp bitmap survives from the previous round; for
            ' MeasureString only its resolution and rendering settings matter.
            grFoo = Graphics.FromImage(ImageStamp)
            grFoo.PageUnit = GraphicsUnit.Pixel

            If antialias = True Then
                grFoo.SmoothingMode = SmoothingMode.AntiAlias
                grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Else
                grFoo.SmoothingMode = SmoothingMode.HighQuality
                grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            End If

            Dim stringFormat As Drawing.StringFormat = New Drawing.StringFormat(StringFormatFlags.MeasureTrailingSpaces)
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Center
            ' measure the final text width/height
            imageStamp_Width = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Width)
            imageStamp_Height = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Height)
            grFoo.Dispose()

            If imageStamp_Width < 1 Then imageStamp_Width = 1
            If imageStamp_Height < 1 Then imageStamp_Height = 1

            ImageStamp.Dispose()
            ImageStamp = Nothing

            ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
            ImageStamp.SetResolution(72, 72)

            grFoo = Graphics.FromImage(ImageStamp)
            grFoo.PageUnit = GraphicsUnit.Pixel

            If antialias = True Then
                grFoo.SmoothingMode = SmoothingMode.AntiAlias
                grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Else
                grFoo.SmoothingMode = SmoothingMode.HighQuality
                grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            End If

            ' we need to translate the graphics class to account for any rotation
            ' [this positions the (0,0) coordinate to a place that will ensure the text is rotated into view]
            grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                                Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
            grFoo.RotateTransform(degrees)

            ' These are the rotated bounds of the measured box, as in ApplyTextWatermark, and they
            ' drive the size test. At 90 degrees, the length of the string therefore shows up in
            ' the height compared with the target height.
            Dim width As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
            Dim height As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

            grFoo.Dispose()
            grFoo = Nothing
            GC.Collect()

            ' A size is accepted when the rotated width reaches 98% of the target width or the
            ' rotated height reaches 98% of the target height; the search continues only while
            ' both fall short. With a 500×400 target, a 490×60 box stops the search.
            sizeIsAcceptable = True

            If width < ScratchPad_Width * 0.98 Then ' Allow room to fit the canvas
                sizeIsAcceptable = False
            End If

            If sizeIsAcceptable = False Then
                sizeIsAcceptable = True

                If height < ScratchPad_Height * 0.98 Then ' Allow room to fit the canvas
                    sizeIsAcceptable = False
                End If
            End If

            If sizeIsAcceptable = True Then Exit While

            ' The step size follows the tighter axis. The font grows by 25 only when both
            ' dimensions are more than 1000 pixels short, by 10 when both are more than 500 short,
            ' by 1 when both are more than 100 short, and by 0.1 otherwise. With a 2000×1500
            ' target, a 300×80 box gets +25, a 1450×600 box +10 and an 1850×600 box +1.
            Dim sizeModifier As Single = Convert.ToSingle(0.1) ' Start with a minute amount to increase

            If height + 100 < ScratchPad_Height AndAlso width + 100 < ScratchPad_Width Then sizeModifier = Convert.ToSingle(1)
            If height + 500 < ScratchPad_Height AndAlso width + 500 < ScratchPad_Width Then sizeModifier = Convert.ToSingle(10)
            If height + 1000 < ScratchPad_Height AndAlso width + 1000 < ScratchPad_Width Then sizeModifier = Convert.ToSingle(25)

            ' FontsizeF grows only after a failed test, so the font built at the top of the next
            ' round is the one measured there. If the search ends at the 5000-round limit, fontold
            ' is the font of the last measured round.
            FontsizeF = FontsizeF + CSng(sizeModifier)

        End While

        ' After the search, the measuring objects are released, and the stamp is rebuilt from the
        ' final imageStamp_Width and imageStamp_Height, which belong to the font from the last
        ' round.
        If grFoo IsNot Nothing Then grFoo.Dispose()
        grFoo = Nothing
        If ImageStamp IsNot Nothing Then ImageStamp.Dispose()
        ImageStamp = Nothing

        If imageStamp_Width < 1 Then imageStamp_Width = 1
        If imageStamp_Height < 1 Then imageStamp_Height = 1

        ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        ' Same background rule as in ApplyTextWatermark: FontColor minus one, with −16777216 given
        ' its own value.
        Dim _XToSubtract As Integer = FontColor
        If _XToSubtract = -16777216 Then
            _XToSubtract = -1677726
        Else
            _XToSubtract -= 1
        End If

        grFoo.Clear(Color.FromArgb(_XToSubtract))

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
        grFoo.RotateTransform(degrees)

        ' re-measure the actual final textwidth/height
        rotatedImageStamp_Width = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
        rotatedImageStamp_Height = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

        If grFoo IsNot Nothing Then grFoo.Dispose()
        grFoo = Nothing

        If ImageStamp IsNot Nothing Then
            ImageStamp.Dispose()
        End If
        ImageStamp = Nothing

        ' The final stamp takes the rotated size of the fitted text and is drawn, faded and
        ' anchored exactly as in ApplyTextWatermark.
        ImageStamp = New Bitmap(rotatedImageStamp_Width, rotatedImageStamp_Height, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        grFoo.Clear(Color.Transparent)

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If
        grFoo.TranslateTransform(Convert.ToInt32((rotatedImageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((rotatedImageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))

        grFoo.RotateTransform(degrees)

        If antialias = True Then
            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Else
            grFoo.SmoothingMode = SmoothingMode.HighQuality
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        Dim coord As Offset

        ' These effect branches are identical to ApplyTextWatermark's. The halo and bevel offsets
        ' are fixed pixel counts from pShadowSize and do not grow with the fitted font size.
        If pshadow = TextEffect.Fake3D Then
            Dim increment As Integer = 1

            If pShadowSize > 4 Then
                increment = Convert.ToInt32(pShadowSize / 3)
            End If

            Dim shadoWColor As Color = Color.FromArgb(pShadowColor)
            Dim myBrush_shadow As SolidBrush = New SolidBrush(shadoWColor)

            For subx As Integer = -pShadowSize To pShadowSize Step increment
                For suby As Integer = -pShadowSize To pShadowSize Step increment
                    grFoo.DrawString(text, fontold, myBrush_shadow, subx, suby)
                Next
            Next
        End If

        If pshadow = TextEffect.Fake3D2 Then
            Dim increment As Integer = 1

            If pShadowSize > 4 Then
                increment = Convert.ToInt32(pShadowSize / 3)
            End If

            For k As Integer = 1 To pShadowSize Step increment
                grFoo.DrawString(text, fontold, New SolidBrush(Color.White), 0 - k, 0 - k)
                grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), k, k)
            Next

            grFoo.DrawString(text, fontold, New SolidBrush(Color.White), 0 - pShadowSize, 0 - pShadowSize)
            grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), pShadowSize, pShadowSize)
        End If

        If pshadow = TextEffect.Fake3Dreverse Then
            Dim increment As Integer = 1

            If pShadowSize > 4 Then
                increment = Convert.ToInt32(pShadowSize / 3)
            End If

            For k As Integer = 1 To pShadowSize Step increment
                grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), 0 - k, 0 - k)
                grFoo.DrawString(text, fontold, New SolidBrush(Color.White), k, k)
            Next

            grFoo.DrawString(text, fontold, New SolidBrush(Color.Black), 0 - pShadowSize, 0 - pShadowSize)
            grFoo.DrawString(text, fontold, New SolidBrush(Color.White), pShadowSize, pShadowSize)

        End If

        grFoo.DrawString(text, fontold, New SolidBrush(Color.FromArgb(FontColor)), 0, 0)
        grFoo.Flush()

        buffer.SetResolution(72, 72)

        ' The stamp is anchored by its rotated size, which after the search is close to fitPercent
        ' of the photo on at least one axis; CenterCenter then places that box in the middle.
        coord = ComputeWatermarkOffset(buffer.Width, buffer.Height, ImageStamp.Width, ImageStamp.Height, Plocation)
        ImageStamp = CreateOpacityBitmap(ImageStamp, Single.Parse(Convert.ToDouble((100 - opacity)) / 100))
        Return OverlayAtOffsets(buffer, ImageStamp, coord, opacity, repeat_bg, center_bg)

    End Function

    ''' <summary>
    ''' Makes an embossed watermark instead of painted text. The string is drawn in a nearly
    ''' transparent dark colour on a white stamp, the white is keyed out, and
    ''' OverlayAtLocationWithColorKey passes the stamp to BlendEdgesSmooth. That method shifts photo
    ''' brightness where the stamp changes between the rows above and below a pixel. The font size
    ''' is given directly; there is no colour, effect or antialias parameter, and smoothing is
    ''' always on.
    ''' </summary>
    Public Function ApplyFloatTextWatermark(ByRef buffer As Bitmap, _
                               ByVal text As String, _
                               ByVal rotation As Integer, _
                               ByVal Fontname As String, _
                               ByVal fontsize As Single, _
                               ByVal Plocation As watermarkLocation, _
                               ByVal opacity As Integer, _
                               ByVal FontBold As Boolean, _
                               ByVal FontItalic As Boolean, _
                               ByVal FontUnderline As Boolean, _
                               ByVal repeat_bg As Boolean, _
                               ByVal center_bg As Boolean) As Bitmap

        Dim ImageStamp As Bitmap = New Bitmap(1, 1, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        Dim fontold As Font = CreateFont(Fontname, fontsize, FontBold, FontItalic, FontUnderline)
        Dim grFoo As Graphics = Nothing

        Dim imageStamp_Width As Integer = 0
        Dim imageStamp_Height As Integer = 0

        Dim rotatedImageStamp_Width As Integer = 0
        Dim rotatedImageStamp_Height As Integer = 0

        Dim degrees As Integer = rotation
        Dim delta As Double = (degrees Mod 360) / 180 * Math.PI

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel

        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        Dim stringFormat As Drawing.StringFormat = New Drawing.StringFormat(StringFormatFlags.MeasureTrailingSpaces)
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center
        ' measure the final text width/height
        imageStamp_Width = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Width)
        imageStamp_Height = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Height)

        grFoo.Dispose()

        If imageStamp_Width < 1 Then imageStamp_Width = 1
        If imageStamp_Height < 1 Then imageStamp_Height = 1

        ImageStamp.Dispose()
        ImageStamp = Nothing

        ' Same measure, rotate and re-measure sequence as ApplyTextWatermark, always with
        ' antialiasing; the translation maths is the same as well.
        ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' we need to translate the graphics class to account for any rotation
        ' [this positions the (0,0) coordinate to a place that will ensure the text is rotated into view]
        grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
        grFoo.RotateTransform(degrees)

        Dim width As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
        Dim height As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

        If grFoo IsNot Nothing Then
            grFoo.Dispose()
        End If
        grFoo = Nothing
        If ImageStamp IsNot Nothing Then
            ImageStamp.Dispose()
        End If
        ImageStamp = Nothing
        GC.Collect()

        If imageStamp_Width < 1 Then imageStamp_Width = 1
        If imageStamp_Height < 1 Then imageStamp_Height = 1

        ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ' The white background matches the final stamp and the white key colour used when
        ' overlaying.
        grFoo.Clear(Color.White)

        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
        grFoo.RotateTransform(degrees)

        ' re-measure the actual final textwidth/height
        rotatedImageStamp_Width = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
        rotatedImageStamp_Height = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

        If grFoo IsNot Nothing Then
            grFoo.Dispose()
        End If
        grFoo = Nothing

        If ImageStamp IsNot Nothing Then
            ImageStamp.Dispose()
        End If
        ImageStamp = Nothing

        ImageStamp = New Bitmap(rotatedImageStamp_Width, rotatedImageStamp_Height, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        ' White is the key colour: MakeTransparent below and the keying in
        ' OverlayTiledWithColorKey clear it, so only the text pixels keep alpha.
        grFoo.Clear(Color.White)

        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        grFoo.TranslateTransform(Convert.ToInt32((rotatedImageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((rotatedImageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))

        grFoo.RotateTransform(degrees)
        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' ARGB (10,10,10,10) blended over white leaves the text pixels opaque and only slightly
        ' darker than white, about 245 per channel. That is enough for them to survive the white
        ' key and give BlendEdgesSmooth gradients to read.
        grFoo.DrawString(text, fontold, New SolidBrush(Color.FromArgb(10, 10, 10, 10)), 0, 0)

        grFoo.Flush()

        buffer.SetResolution(72, 72)

        ' Keys out the colour sampled at (1,1), which is the white background wherever no glyph
        ' covers that pixel. GetPixel throws if the stamp is narrower or shorter than 2 pixels.
        ImageStamp.MakeTransparent(ImageStamp.GetPixel(1, 1))
        ' Brightness 0 means only the edge gradient and opacity shape the result. Here opacity
        ' scales the emboss strength by (100 − opacity)/100 inside BlendEdgesSmooth instead of
        ' fading a bitmap.
        Return OverlayAtLocationWithColorKey(buffer, _
                                           ImageStamp, _
                                           Color.White, _
                                           0, _
                                           opacity, _
                                           Plocation, _
                                           repeat_bg, _
                                           center_bg)

    End Function

    ''' <summary>
    ''' Embossed counterpart of ApplyFittedTextWatermark. It runs the same font-size search against
    ''' fitPercent of the photo, then builds the same white-keyed, alpha-10 stamp and
    ''' BlendEdgesSmooth pass as ApplyFloatTextWatermark. Antialiasing is always on, for measuring
    ''' as well as drawing.
    ''' </summary>
    Public Function ApplyFittedEmbossedTextWatermark(ByRef buffer As Bitmap, _
                               ByVal text As String, _
                               ByVal rotation As Integer, _
                               ByVal Fontname As String, _
                               ByVal fitPercent As Integer, _
                               ByVal Plocation As watermarkLocation, _
                               ByVal opacity As Integer, _
                               ByVal FontBold As Boolean, _
                               ByVal FontItalic As Boolean, _
                               ByVal FontUnderline As Boolean, _
                               ByVal repeat_bg As Boolean, _
                               ByVal center_bg As Boolean) As Bitmap

        Dim ImageStamp As Bitmap = New Bitmap(1, 1, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        Dim imageStamp_Width As Integer = 0
        Dim imageStamp_Height As Integer = 0

        Dim FontsizeF As Single = 0.1
        Dim sizeIsAcceptable As Boolean = False

        Dim fontold As Font = CreateFont(Fontname, FontsizeF, FontBold, FontItalic, FontUnderline)
        Dim grFoo As Graphics = Nothing

        Dim rotatedImageStamp_Width As Integer = 0
        Dim rotatedImageStamp_Height As Integer = 0

        Dim degrees As Integer = rotation
        Dim delta As Double = (degrees Mod 360) / 180 * Math.PI

        Dim sizeLoopCounter As Integer = 0

        Dim ScratchPad_Width As Integer = 0
        Dim ScratchPad_Height As Integer = 0

        ScratchPad_Width = (buffer.Width * fitPercent) / 100
        ScratchPad_Height = (buffer.Height * fitPercent) / 100

        ' The search stops at the first round in which either rotated dimension reaches 98% of its
        ' target, or after 5000 rounds, and it uses the same step sizes as
        ' ApplyFittedTextWatermark.
        While sizeIsAcceptable = False And sizeLoopCounter < 5000 ' Grow the font until the text nearly fills the canvas
            sizeLoopCounter = sizeLoopCounter + 1

            fontold.Dispose()
            fontold = Nothing
            fontold = CreateFont(Fontname, FontsizeF, FontBold, FontItalic, FontUnderline)

            If grFoo IsNot Nothing Then
                grFoo.Dispose()
            End If
            grFoo = Nothing
            grFoo = Graphics.FromImage(ImageStamp)
            grFoo.PageUnit = GraphicsUnit.Pixel

            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

            Dim stringFormat As Drawing.StringFormat = New Drawing.StringFormat(StringFormatFlags.MeasureTrailingSpaces)
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Center
            ' measure the final text width/height
            imageStamp_Width = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Width)
            imageStamp_Height = Convert.ToInt32(grFoo.MeasureString(text, fontold, 10000, stringFormat).Height)
            grFoo.Dispose()

            If imageStamp_Width < 1 Then imageStamp_Width = 1
            If imageStamp_Height < 1 Then imageStamp_Height = 1

            ImageStamp.Dispose()
            ImageStamp = Nothing

            ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
            ImageStamp.SetResolution(72, 72)

            grFoo = Graphics.FromImage(ImageStamp)
            grFoo.PageUnit = GraphicsUnit.Pixel

            grFoo.SmoothingMode = SmoothingMode.AntiAlias
            grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

            ' we need to translate the graphics class to account for any rotation
            ' [this positions the (0,0) coordinate to a place that will ensure the text is rotated into view]
            grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                                Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
            grFoo.RotateTransform(degrees)

            Dim width As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
            Dim height As Integer = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

            grFoo.Dispose()
            grFoo = Nothing
            GC.Collect()

            sizeIsAcceptable = True

            If width < ScratchPad_Width * 0.98 Then ' Allow room to fit the canvas
                sizeIsAcceptable = False
            End If

            If sizeIsAcceptable = False Then
                sizeIsAcceptable = True

                If height < ScratchPad_Height * 0.98 Then ' Allow room to fit the canvas
                    sizeIsAcceptable = False
                End If
            End If

            If sizeIsAcceptable = True Then Exit While

            Dim sizeModifier As Single = Convert.ToSingle(0.1) ' Start with a minute amount to increase

            If height + 100 < ScratchPad_Height AndAlso width + 100 < ScratchPad_Width Then sizeModifier = Convert.ToSingle(1)
            If height + 500 < ScratchPad_Height AndAlso width + 500 < ScratchPad_Width Then sizeModifier = Convert.ToSingle(10)
            If height + 1000 < ScratchPad_Height AndAlso width + 1000 < ScratchPad_Width Then sizeModifier = Convert.ToSingle(25)

            FontsizeF = FontsizeF + CSng(sizeModifier)

        End While

        If grFoo IsNot Nothing Then grFoo.Dispose()
        grFoo = Nothing
        If ImageStamp IsNot Nothing Then ImageStamp.Dispose()
        ImageStamp = Nothing

        If imageStamp_Width < 1 Then imageStamp_Width = 1
        If imageStamp_Height < 1 Then imageStamp_Height = 1

        ImageStamp = New Bitmap(imageStamp_Width, imageStamp_Height, PixelFormat.Format32bppArgb)
        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        grFoo.Clear(Color.White)

        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        grFoo.TranslateTransform(Convert.ToInt32((imageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((imageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))
        grFoo.RotateTransform(degrees)

        ' re-measure the actual final textwidth/height
        rotatedImageStamp_Width = Convert.ToInt32(grFoo.VisibleClipBounds.Width)
        rotatedImageStamp_Height = Convert.ToInt32(grFoo.VisibleClipBounds.Height)

        If grFoo IsNot Nothing Then grFoo.Dispose()
        grFoo = Nothing

        If ImageStamp IsNot Nothing Then
            ImageStamp.Dispose()
        End If
        ImageStamp = Nothing

        ImageStamp = New Bitmap(rotatedImageStamp_Width, rotatedImageStamp_Height, PixelFormat.Format32bppArgb)
        ImageStamp.SetResolution(72, 72)

        grFoo = Graphics.FromImage(ImageStamp)
        grFoo.PageUnit = GraphicsUnit.Pixel
        grFoo.Clear(Color.White)
        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        grFoo.TranslateTransform(Convert.ToInt32((rotatedImageStamp_Width + imageStamp_Height * Math.Sin(delta) - imageStamp_Width * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((rotatedImageStamp_Height - imageStamp_Height * Math.Cos(delta) - imageStamp_Width * Math.Sin(delta)) / 2))

        grFoo.RotateTransform(degrees)

        grFoo.SmoothingMode = SmoothingMode.AntiAlias
        grFoo.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' Same nearly transparent text as ApplyFloatTextWatermark; once white is keyed out, these
        ' glyph pixels form the relief that BlendEdgesSmooth reads.
        grFoo.DrawString(text, fontold, New SolidBrush(Color.FromArgb(10, 10, 10, 10)), 0, 0)

        grFoo.Flush()

        buffer.SetResolution(72, 72)

        ImageStamp.MakeTransparent(ImageStamp.GetPixel(1, 1))
        Return OverlayAtLocationWithColorKey(buffer, _
                                           ImageStamp, _
                                           Color.White, _
                                           0, _
                                           opacity, _
                                           Plocation, _
                                           repeat_bg, _
                                           center_bg)
    End Function

    ''' <summary>
    ''' These null guards are shared by all Overlay* entry points: a missing photo returns Nothing,
    ''' and a missing stamp returns the photo unchanged. Otherwise both bitmaps are set to 72 DPI,
    ''' and the stamp is drawn at coord through OverlayTiled, which may repeat it.
    ''' </summary>
    Public Function OverlayAtOffsets(ByRef srcBitmap As Bitmap, _
                                     ByVal destBitmap As System.Drawing.Bitmap, _
                                     ByVal coord As Offset, _
                                     ByVal opacity As Integer, _
                                     ByVal repeat_bg As Boolean, _
                                     ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            retBitmap = OverlayTiled(srcBitmap, destBitmap, opacity, coord.X, coord.Y, repeat_bg, center_bg)
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Same as OverlayAtOffsets, but it calls OverlayAtPosition directly and takes no opacity; the
    ''' stamp's own alpha decides how strongly it shows.
    ''' </summary>
    Public Function OverlayAtOffsetsTiled(ByRef srcBitmap As Bitmap, _
                                          ByVal destBitmap As System.Drawing.Bitmap, _
                                          ByVal coord As Offset, _
                                          ByVal repeat_bg As Boolean, _
                                          ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            retBitmap = OverlayAtPosition(srcBitmap, destBitmap, coord.X, coord.Y, repeat_bg, center_bg)
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Draws the stamp (destBitmap) onto the photo (srcBitmap), which is modified in place and
    ''' returned. Without tiling flags it makes one DrawImage at (x, y). With both flags it tiles a
    ''' full grid from (0,0) and ignores x and y. repeat_bg alone repeats along the row at y
    ''' starting from x = 0; center_bg alone repeats down the column at x starting from y = 0.
    ''' </summary>
    Public Function OverlayAtPosition(ByRef srcBitmap As Bitmap, _
                                   ByVal destBitmap As System.Drawing.Bitmap, _
                                   ByVal x As Long, _
                                   ByVal y As Long, _
                                   ByVal repeat_bg As Boolean, _
                                   ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            ' Drawing uses pixel units and both bitmaps are at 72 DPI, so the stamp keeps its
            ' pixel size; any part beyond the photo's edges is clipped by GDI+.
            Dim gr2 As Drawing.Graphics
            gr2 = Drawing.Graphics.FromImage(srcBitmap)

            gr2.PageUnit = GraphicsUnit.Pixel

            If repeat_bg Or center_bg Then
                ' A stamp with zero width or height would never advance the tiling loops, so
                ' tiling is skipped for it.
                If destBitmap.Width > 0 AndAlso destBitmap.Height > 0 Then
                    Dim orgX As Long = x
                    Dim orgy As Long = y

                    If repeat_bg And center_bg Then
                        orgX = 0
                        orgy = 0

                        ' The grid is filled column by column. For example, a 1000×700 photo and a
                        ' 300×250 stamp get x = 0, 300, 600, 900 and y = 0, 250, 500: twelve
                        ' tiles, with those on the right and bottom edges clipped.
                        While (orgX < srcBitmap.Width)

                            While (orgy < srcBitmap.Height)
                                gr2.DrawImage(destBitmap, orgX, orgy)
                                orgy = orgy + (destBitmap.Height)
                            End While

                            orgy = 0
                            orgX = orgX + destBitmap.Width
                        End While

                    Else
                        If repeat_bg Then
                            orgX = 0

                            ' One row at the caller's y; x restarts from 0, so the anchor's x does
                            ' not shift the row.
                            While orgX < srcBitmap.Width
                                gr2.DrawImage(destBitmap, orgX, orgy)
                                orgX += destBitmap.Width
                            End While
                        End If

                        If center_bg Then
                            orgy = 0

                            ' One column at the caller's x; y restarts from 0, so the anchor's y
                            ' does not shift the column.
                            While orgy < srcBitmap.Height
                                gr2.DrawImage(destBitmap, orgX, orgy)
                                orgy += destBitmap.Height
                            End While
                        End If
                    End If
                End If
            Else
                gr2.DrawImage(destBitmap, x, y)
            End If

            retBitmap = srcBitmap
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Returns a new 32bpp ARGB copy of img in which every pixel's alpha is multiplied by
    ''' recentAlphaValue. It does this with a ColorMatrix whose only non-identity entry is Matrix33,
    ''' alpha to alpha; colour channels pass through unchanged. A factor of 0.5 turns alpha 255 into
    ''' about 128, and alpha 0 stays 0. The source image is only read, never changed.
    ''' </summary>
    Public Function CreateOpacityBitmap(ByVal img As Image, ByVal recentAlphaValue As Single) As Bitmap
        Dim btm As Bitmap
        Dim cm As ColorMatrix
        Dim ia As ImageAttributes

        Try
            btm = New Bitmap(img.Width, img.Height, PixelFormat.Format32bppArgb)
            Using gr As Graphics = Graphics.FromImage(btm)
                cm = New ColorMatrix
                cm.Matrix33 = recentAlphaValue
                ia = New ImageAttributes
                ia.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
                gr.DrawImage(img, New Rectangle(0, 0, btm.Width, btm.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
            End Using
            Return btm
        Catch ex As Exception
            ' Errors are shown in a MessageBox and not rethrown. A Nothing result makes
            ' OverlayAtOffsets return the photo without any stamp.
            Call MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a new ARGB bitmap in which each pixel of srcBitmap loses Int(SourceOpacity × 2.55) of
    ''' alpha, floored at 0. Pixels that are already fully transparent become Color.Transparent.
    ''' Pixels equal to Sourcecolortotransparent are not written at all, so they keep the new
    ''' bitmap's initial content. Of srcBitmap itself, only the resolution changes. Each pixel goes
    ''' through GetPixel and SetPixel, so the cost grows with the image area.
    ''' </summary>
    Public Function ApplyOpacity(ByRef srcBitmap As System.Drawing.Bitmap, _
                                 ByVal SourceOpacity As Long, _
                                 ByVal Sourcecolortotransparent As Color) As Bitmap
        If (srcBitmap Is Nothing) Then
            Return Nothing
        End If

        ' Clamping to 0..100 keeps deNom within 0..255, so Convert.ToByte below cannot overflow.
        If SourceOpacity < 0 Then SourceOpacity = 0
        If SourceOpacity > 100 Then SourceOpacity = 100

        Dim deNom As Byte
        ' deNom = 255 − Int(opacity × 2.55). For 50 that is 255 − 127 = 128.
        deNom = Convert.ToByte(255 - Int(SourceOpacity * 2.55))

        Dim srcColor As Color
        Dim sourceBitmap As New Bitmap(srcBitmap.Width, srcBitmap.Height, PixelFormat.Format32bppArgb)
        srcBitmap.SetResolution(72, 72)
        sourceBitmap.SetResolution(72, 72)
        For row As Integer = 0 To srcBitmap.Height - 1
            For column As Integer = 0 To srcBitmap.Width - 1
                srcColor = srcBitmap.GetPixel(column, row)
                If srcColor <> Sourcecolortotransparent Then
                    If srcColor.A <> 0 Then
                        Dim substituteA As Integer

                        ' 255 − deNom is the same Int(opacity × 2.55) amount. At opacity 50, an
                        ' alpha of 255 becomes 128, while an alpha of 100 would drop to −27 and is
                        ' clamped to 0.
                        substituteA = srcColor.A - (255 - deNom)

                        If (substituteA < 0) Then
                            substituteA = 0
                        End If

                        Dim tempColor As Color = Color.FromArgb(substituteA, CInt(srcColor.R), CInt(srcColor.G), CInt(srcColor.B))
                        sourceBitmap.SetPixel(column, row, tempColor)
                    Else
                        sourceBitmap.SetPixel(column, row, Color.Transparent)
                    End If
                End If
            Next
        Next

        Return sourceBitmap

    End Function

    ''' <summary>
    ''' Applies the null guards and the 72 DPI reset, then does the drawing or tiling in
    ''' OverlayAtPosition at (x, y).
    ''' </summary>
    Public Function OverlayTiled(ByRef srcBitmap As Bitmap, _
                                 ByVal destBitmap As System.Drawing.Bitmap, _
                                 ByVal Opacity As Long, _
                                 ByVal x As Long, _
                                 ByVal y As Long, _
                                 ByVal repeat_bg As Boolean, _
                                 ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            retBitmap = OverlayAtPosition(srcBitmap, destBitmap, x, y, repeat_bg, center_bg)
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Resolves a watermarkLocation to a pixel anchor with ComputeWatermarkOffset, using the photo
    ''' and stamp sizes, and then draws through OverlayTiled.
    ''' </summary>
    Public Function OverlayAtLocation(ByRef srcBitmap As Bitmap, _
                                      ByVal destBitmap As System.Drawing.Bitmap, _
                                      ByVal Opacity As Long, _
                                      ByVal position As watermarkLocation, _
                                      ByVal repeat_bg As Boolean, _
                                      ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            Dim Coordinates As Offset
            Coordinates = ComputeWatermarkOffset(srcBitmap.Width, srcBitmap.Height, destBitmap.Width, destBitmap.Height, position)
            retBitmap = OverlayTiled(srcBitmap, destBitmap, Opacity, Coordinates.X, Coordinates.Y, repeat_bg, center_bg)
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Anchored plain overlay: OverlayAtPositionWithColorKey first makes colorKey transparent in
    ''' the stamp, then draws it with DrawImage, without embossing.
    ''' </summary>
    Public Function OverlayWithColorKey(ByRef srcBitmap As Bitmap, _
                                        ByVal destBitmap As System.Drawing.Bitmap, _
                                        ByVal colorKey As Color, _
                                        ByVal Opacity As Long, _
                                        ByVal position As watermarkLocation, _
                                        ByVal repeat_bg As Boolean, _
                                        ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            Dim Coordinates As Offset
            Coordinates = ComputeWatermarkOffset(srcBitmap.Width, srcBitmap.Height, destBitmap.Width, destBitmap.Height, position)
            retBitmap = OverlayAtPositionWithColorKey(srcBitmap, destBitmap, colorKey, Opacity, Coordinates.X, Coordinates.Y, repeat_bg, center_bg)
        End If

        Return retBitmap
    End Function

    Public Function OverlayAtPositionWithColorKey(ByRef srcBitmap As Bitmap, _
                                                  ByVal destBitmap As System.Drawing.Bitmap, _
                                                  ByVal colorKey As Color, _
                                                  ByVal Opacity As Long, _
                                                  ByVal x As Long, _
                                                  ByVal y As Long, _
                                                  ByVal repeat_bg As Boolean, _
                                                  ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)
            ' MakeTransparent changes the caller's stamp bitmap itself, so the key colour stays
            ' transparent in that bitmap after the call returns.
            destBitmap.MakeTransparent(colorKey)

            retBitmap = OverlayTiled(srcBitmap, destBitmap, Opacity, x, y, repeat_bg, center_bg)
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Embosses the photo with the stamp's shape instead of drawing the stamp. Each interior stamp
    ''' pixel with alpha that lands inside the photo at (x + column, y + row) is processed. Its
    ''' vertical gradient is the row above weighted 1, 2, 1 minus the row below weighted 1, 2, 1,
    ''' averaged over R, G and B. Brightness × 2.55 is added and the result scaled by (100 −
    ''' Opacity)/100. The photo pixel's RGB is then reduced by the result, or raised when lighten is
    ''' True, while the photo's alpha is kept.
    ''' </summary>
    Private Function BlendEdges(ByRef srcBitmap As Bitmap, _
                                ByVal destBitmap As System.Drawing.Bitmap, _
                                ByVal Brightness As Long, _
                                ByVal Opacity As Long, _
                                ByVal x As Long, _
                                ByVal y As Long, _
                                ByVal lighten As Boolean) As Bitmap
        Dim retBitmap As Bitmap
        Dim colorBG As Color

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            ' Clamping keeps the factors in range: Brightness 100 adds 255 before scaling, and
            ' Opacity 100 scales the whole effect to zero.
            If Opacity < 0 Then Opacity = 0
            If Opacity > 100 Then Opacity = 100
            If Brightness < -100 Then Brightness = -100
            If Brightness > 100 Then Brightness = 100

            Dim p00 As Color
            Dim p01 As Color
            Dim p02 As Color
            Dim p10 As Color
            Dim p11 As Color
            Dim p12 As Color

            ' Only the photo's pixel format is tested; on the locked path the stamp is wrapped in
            ' a BitmapLocker too, whatever its own format.
            Dim bitsPerPixel As Integer = Image.GetPixelFormatSize(srcBitmap.PixelFormat)

            ' 8, 24 and 32 bit images are processed through locked bits,
            ' everything else pixel by pixel.
            If (bitsPerPixel = 8 OrElse bitsPerPixel = 24 OrElse bitsPerPixel = 32) Then
                Try
                    ' Both bitmaps stay locked for the whole pass and are unlocked in the Finally
                    ' even if a step throws. An exception is written to the temp log by qLogging,
                    ' and the photo keeps whatever pixels were already changed.
                    Dim bAll As New BitmapLocker(destBitmap)
                    bAll.LockBits()

                    Dim bImg As New BitmapLocker(srcBitmap) ' -- original
                    bImg.LockBits()

                    Try
                        ' The loops stop one pixel short of every stamp edge, so column ± 1 and
                        ' row ± 1 stay inside the stamp. A stamp narrower or shorter than 3 pixels
                        ' gives no iterations and leaves the photo unchanged.
                        For row As Integer = 1 To destBitmap.Height - 2
                            For column As Integer = 1 To destBitmap.Width - 2
                                ' Stamp pixels that land past any edge of the photo are skipped.
                                If ((x + column) >= 0 AndAlso (y + row) >= 0 AndAlso (x + column) < srcBitmap.Width AndAlso (y + row) < srcBitmap.Height) Then
                                    Dim pixel As Color
                                    pixel = bAll.GetPixel(column, row)
                                    ' Only pixels with alpha are embossed; after colour keying,
                                    ' the keyed background has alpha 0 and leaves the matching
                                    ' photo pixels untouched.
                                    If (pixel.A <> 0) Then

                                        ' 0 | 0 | 0
                                        ' 0 | 1 | 0
                                        ' 0 | 0 | 0
                                        ' Get color of each pixel of the overlay but without the alpha component.
                                        p00 = bAll.GetPixel(column - 1, row - 1)
                                        p01 = bAll.GetPixel(column + 0, row - 1)
                                        p02 = bAll.GetPixel(column + 1, row - 1)

                                        p10 = bAll.GetPixel(column - 1, row + 1)
                                        p11 = bAll.GetPixel(column + 0, row + 1)
                                        p12 = bAll.GetPixel(column + 1, row + 1)

                                        Try
                                            ' If this read throws, colorBG keeps the colour from
                                            ' the previously processed pixel, and that colour is
                                            ' what gets shifted and written.
                                            colorBG = bImg.GetPixel(x + column, y + row)
                                        Catch ex As Exception
                                        End Try

                                        Dim TotalBG_R As Int16 = colorBG.R
                                        Dim TotalBG_G As Int16 = colorBG.G
                                        Dim TotalBG_B As Int16 = colorBG.B

                                        Try
                                            ' Worked example: a row above of 200 and a row below
                                            ' of 10 in every channel give 4×200 − 4×10 = 760 per
                                            ' channel; the average, 760, is capped at 255. With
                                            ' Brightness 0 and Opacity 80 the shift is 255 ×
                                            ' 20/100 = 51, so a photo pixel (100, 120, 140)
                                            ' darkens to (49, 69, 89). A flat area gives 0 and is
                                            ' left unchanged unless Brightness is non-zero.
                                            Dim GradientRed As Integer = ((p00.R * 1) + (p01.R * 2) + (p02.R * 1)) + ((p10.R * -1) + (p11.R * -2) + (p12.R * -1))
                                            Dim GradientGreen As Integer = ((p00.G * 1) + (p01.G * 2) + (p02.G * 1)) + ((p10.G * -1) + (p11.G * -2) + (p12.G * -1))
                                            Dim GradientBlue As Integer = ((p00.B * 1) + (p01.B * 2) + (p02.B * 1)) + ((p10.B * -1) + (p11.B * -2) + (p12.B * -1))

                                            Dim TotalBoth As Integer = GradientRed + GradientGreen + GradientBlue
                                            TotalBoth = TotalBoth / 3

                                            TotalBoth = TotalBoth
                                            ' Only the top is capped. Lower edges give negative
                                            ' totals, which brighten when darkening and darken
                                            ' when lightening, so the two sides of a stroke move
                                            ' in opposite directions.
                                            If TotalBoth > 255 Then TotalBoth = 255

                                            ' Assigning to Int16 rounds the Double. Brightness is
                                            ' added before the opacity scaling, so Opacity weakens
                                            ' the brightness offset as well as the gradient.
                                            Dim Total_Gradient_And_Opacity As Int16 = TotalBoth + (Brightness * 2.55)
                                            Total_Gradient_And_Opacity = Total_Gradient_And_Opacity * (100 - Opacity) / 100

                                            ' lighten comes straight from the caller through
                                            ' OverlayTiledWithColorKeyBlend.
                                            If lighten = True Then
                                                TotalBG_R = TotalBG_R + Total_Gradient_And_Opacity
                                                TotalBG_G = TotalBG_G + Total_Gradient_And_Opacity
                                                TotalBG_B = TotalBG_B + Total_Gradient_And_Opacity
                                            Else
                                                TotalBG_R = TotalBG_R - Total_Gradient_And_Opacity
                                                TotalBG_G = TotalBG_G - Total_Gradient_And_Opacity
                                                TotalBG_B = TotalBG_B - Total_Gradient_And_Opacity
                                            End If

                                            ' Sanity checks
                                            If TotalBG_R < 0 Then TotalBG_R = 0
                                            If TotalBG_R > 255 Then TotalBG_R = 255
                                            If TotalBG_G < 0 Then TotalBG_G = 0
                                            If TotalBG_G > 255 Then TotalBG_G = 255
                                            If TotalBG_B < 0 Then TotalBG_B = 0
                                            If TotalBG_B > 255 Then TotalBG_B = 255

                                            ' The photo pixel's own alpha is kept; only R, G and B
                                            ' change, each clamped to 0..255 just above.
                                            colorBG = Color.FromArgb(colorBG.A, TotalBG_R, TotalBG_G, TotalBG_B)
                                        Catch ex As Exception
                                        End Try

                                        ' Written back through the photo's locker. Gradients read
                                        ' only stamp pixels, so earlier writes never feed into
                                        ' later results, and the order of processing does not
                                        ' matter.
                                        bImg.SetPixel(x + column, y + row, colorBG)
                                    End If
                                End If
                            Next
                        Next
                    Finally
                        bAll.UnlockBits()
                        bImg.UnlockBits()
                    End Try
                Catch ex As Exception
                    qLogging(ex)
                End Try
            Else
                Try
                    ' Per-pixel fallback for the other photo formats, with the same window and
                    ' clipping. It uses Bitmap.GetPixel and SetPixel; SetPixel throws for indexed
                    ' formats, and the outer Catch then logs the exception and ends the pass.
                    For row As Integer = 1 To destBitmap.Height - 2
                        For column As Integer = 1 To destBitmap.Width - 2
                            If ((x + column) >= 0 AndAlso (y + row) >= 0 AndAlso (x + column) < srcBitmap.Width AndAlso (y + row) < srcBitmap.Height) Then
                                Dim pixel As Color
                                pixel = destBitmap.GetPixel(column, row)
                                If (pixel.A <> 0) Then
                                    ' 0 | 0 | 0
                                    ' 0 | 1 | 0
                                    ' 0 | 0 | 0
                                    ' Get color of each pixel of the overlay but without the alpha component.
                                    p00 = destBitmap.GetPixel(column - 1, row - 1)
                                    p01 = destBitmap.GetPixel(column + 0, row - 1)
                                    p02 = destBitmap.GetPixel(column + 1, row - 1)

                                    p10 = destBitmap.GetPixel(column - 1, row + 1)
                                    p11 = destBitmap.GetPixel(column + 0, row + 1)
                                    p12 = destBitmap.GetPixel(column + 1, row + 1)

                                    Try
                                        colorBG = srcBitmap.GetPixel(x + column, y + row)
                                    Catch ex As Exception

                                    End Try

                                    Dim TotalBG_R As Int16 = colorBG.R
                                    Dim TotalBG_G As Int16 = colorBG.G
                                    Dim TotalBG_B As Int16 = colorBG.B

                                    Try
                                        Dim GradientRed As Integer = ((p00.R * 1) + (p01.R * 2) + (p02.R * 1)) + ((p10.R * -1) + (p11.R * -2) + (p12.R * -1))
                                        Dim GradientGreen As Integer = ((p00.G * 1) + (p01.G * 2) + (p02.G * 1)) + ((p10.G * -1) + (p11.G * -2) + (p12.G * -1))
                                        Dim GradientBlue As Integer = ((p00.B * 1) + (p01.B * 2) + (p02.B * 1)) + ((p10.B * -1) + (p11.B * -2) + (p12.B * -1))

                                        Dim TotalBoth As Integer = GradientRed + GradientGreen + GradientBlue
                                        TotalBoth = TotalBoth / 3

                                        TotalBoth = TotalBoth
                                        If TotalBoth > 255 Then TotalBoth = 255

                                        Dim Total_Gradient_And_Opacity As Int16 = TotalBoth + (Brightness * 2.55)
                                        Total_Gradient_And_Opacity = Total_Gradient_And_Opacity * (100 - Opacity) / 100

                                        ' On this path the shift is always subtracted, whatever
                                        ' lighten says.
                                        TotalBG_R = TotalBG_R - Total_Gradient_And_Opacity
                                        TotalBG_G = TotalBG_G - Total_Gradient_And_Opacity
                                        TotalBG_B = TotalBG_B - Total_Gradient_And_Opacity

                                        ' Sanity checks
                                        If TotalBG_R < 0 Then TotalBG_R = 0
                                        If TotalBG_R > 255 Then TotalBG_R = 255
                                        If TotalBG_G < 0 Then TotalBG_G = 0
                                        If TotalBG_G > 255 Then TotalBG_G = 255
                                        If TotalBG_B < 0 Then TotalBG_B = 0
                                        If TotalBG_B > 255 Then TotalBG_B = 255

                                        colorBG = Color.FromArgb(colorBG.A, TotalBG_R, TotalBG_G, TotalBG_B)
                                    Catch ex As Exception
                                    End Try

                                    srcBitmap.SetPixel(x + column, y + row, colorBG)
                                End If
                            End If
                        Next
                    Next
                Catch ex As Exception
                    qLogging(ex)
                End Try
            End If
            retBitmap = srcBitmap
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Softer, wider variant of BlendEdges. The gradient adds a second pair of rows two pixels
    ''' away, weighted by multi2, to the first pair, weighted by multi. The lighten or darken choice
    ''' comes from the instance flag through IsEnabled() instead of a parameter. The weights are
    ''' smaller for photos narrower than 1200 pixels and differ by path: 0.4/0.2 or 0.2/0.1 on the
    ''' locked path, 0.5/0.3 or 0.3/0.1 on the per-pixel path.
    ''' </summary>
    Private Function BlendEdgesSmooth(ByRef srcBitmap As Bitmap, _
                                      ByVal destBitmap As System.Drawing.Bitmap, _
                                      ByVal Brightness As Long, _
                                      ByVal Opacity As Long, _
                                      ByVal x As Long, _
                                      ByVal y As Long) As Bitmap
        Dim retBitmap As Bitmap

        Dim colorTop_Left As Color
        Dim colorTop_Mid As Color
        Dim colorTop_Right As Color
        Dim colorLow_Left As Color
        Dim colorLow_Mid As Color
        Dim colorLow_Right As Color

        Dim colorTop2_Left As Color
        Dim colorTop2_Mid As Color
        Dim colorTop2_Right As Color
        Dim colorLow2_Left As Color
        Dim colorLow2_Mid As Color
        Dim colorLow2_Right As Color

        Dim colorBG As Color

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            If Opacity < 0 Then Opacity = 0
            If Opacity > 100 Then Opacity = 100
            If Brightness < -100 Then Brightness = -100
            If Brightness > 100 Then Brightness = 100

            Dim bitsPerPixel As Integer = Image.GetPixelFormatSize(srcBitmap.PixelFormat)

            ' 8, 24 and 32 bit images are processed through locked bits,
            ' everything else pixel by pixel.
            If (bitsPerPixel = 8 OrElse bitsPerPixel = 24 OrElse bitsPerPixel = 32) Then
                Try
                    Dim bAll As New BitmapLocker(destBitmap)
                    bAll.LockBits()

                    Dim bImg As New BitmapLocker(srcBitmap) ' -- original
                    bImg.LockBits()

                    Try
                        For row As Integer = 1 To destBitmap.Height - 2
                            For column As Integer = 1 To destBitmap.Width - 2
                                If ((x + column) >= 0 AndAlso (y + row) >= 0 AndAlso (x + column) < srcBitmap.Width AndAlso (y + row) < srcBitmap.Height) Then
                                    Dim pixel As Color
                                    pixel = bAll.GetPixel(column, row)
                                    If (pixel.A <> 0) Then

                                        '     0   ABOVE     0
                                        ' LEFT     MID   RIGHT
                                        '     0   BELOW     0

                                        Try
                                            colorTop_Left = bAll.GetPixel(column - 1, row - 1)
                                            colorTop_Mid = bAll.GetPixel(column + 0, row - 1)
                                            colorTop_Right = bAll.GetPixel(column + 1, row - 1)

                                            colorLow_Left = bAll.GetPixel(column - 1, row + 1)
                                            colorLow_Mid = bAll.GetPixel(column + 0, row + 1)
                                            colorLow_Right = bAll.GetPixel(column + 1, row + 1)

                                            ' On the first processed row, row − 2 would be −1, so
                                            ' the outer upper row falls back to the row directly
                                            ' above.
                                            If row > 1 Then
                                                colorTop2_Left = bAll.GetPixel(column - 1, row - 2)
                                                colorTop2_Mid = bAll.GetPixel(column + 0, row - 2)
                                                colorTop2_Right = bAll.GetPixel(column + 1, row - 2)
                                            Else
                                                colorTop2_Left = bAll.GetPixel(column - 1, row - 1)
                                                colorTop2_Mid = bAll.GetPixel(column + 0, row - 1)
                                                colorTop2_Right = bAll.GetPixel(column + 1, row - 1)
                                            End If

                                            colorLow2_Left = bAll.GetPixel(column - 1, row + 2)
                                            colorLow2_Mid = bAll.GetPixel(column + 0, row + 2)
                                            colorLow2_Right = bAll.GetPixel(column + 1, row + 2)

                                            ' All neighbour reads and the photo read share one
                                            ' Try. If any of them throws, the colours left over
                                            ' from the previous pixel stay in use for this one.
                                            colorBG = bImg.GetPixel(x + column, y + row)
                                        Catch ex As Exception
                                        End Try

                                        Dim TotalBG_R As Int16 = colorBG.R
                                        Dim TotalBG_G As Int16 = colorBG.G
                                        Dim TotalBG_B As Int16 = colorBG.B

                                        Try
                                            Dim multi As Double = 0.4
                                            Dim multi2 As Double = 0.2

                                            ' The width threshold chooses the strength: a
                                            ' 1000-pixel-wide photo uses 0.2 and 0.1 here, and a
                                            ' 1600-pixel-wide one uses 0.4 and 0.2.
                                            If srcBitmap.Width < 1200 Then
                                                multi = 0.2
                                                multi2 = 0.1
                                            End If

                                            ' Worked example for an 800-wide photo (0.2 and 0.1):
                                            ' inner rows of 200 above and 10 below give 0.2 × 760
                                            ' = 152, and outer rows with the same values give 0.1
                                            ' × 760 = 76, for a total of 228. With Brightness 0
                                            ' and Opacity 50 the shift is 114. With IsEnabled()
                                            ' False, a grey of 180 therefore becomes 66.
                                            Dim TextGradientRed As Integer = CInt(multi * (((colorTop_Left.R * 1) + (colorTop_Mid.R * 2) + (colorTop_Right.R * 1)) + ((colorLow_Left.R * -1) + (colorLow_Mid.R * -2) + (colorLow_Right.R * -1))))
                                            Dim TextGradientGreen As Integer = CInt(multi * (((colorTop_Left.G * 1) + (colorTop_Mid.G * 2) + (colorTop_Right.G * 1)) + ((colorLow_Left.G * -1) + (colorLow_Mid.G * -2) + (colorLow_Right.G * -1))))
                                            Dim TextGradientBlue As Integer = CInt(multi * (((colorTop_Left.B * 1) + (colorTop_Mid.B * 2) + (colorTop_Right.B * 1)) + ((colorLow_Left.B * -1) + (colorLow_Mid.B * -2) + (colorLow_Right.B * -1))))

                                            Dim GradientRed As Integer = TextGradientRed + CInt(multi2 * (((colorTop2_Left.R * 1) + (colorTop2_Mid.R * 2) + (colorTop2_Right.R * 1)) + ((colorLow2_Left.R * -1) + (colorLow2_Mid.R * -2) + (colorLow2_Right.R * -1))))
                                            Dim GradientGreen As Integer = TextGradientGreen + CInt(multi2 * (((colorTop2_Left.G * 1) + (colorTop2_Mid.G * 2) + (colorTop2_Right.G * 1)) + ((colorLow2_Left.G * -1) + (colorLow2_Mid.G * -2) + (colorLow2_Right.G * -1))))
                                            Dim GradientBlue As Integer = TextGradientBlue + CInt(multi2 * (((colorTop2_Left.B * 1) + (colorTop2_Mid.B * 2) + (colorTop2_Right.B * 1)) + ((colorLow2_Left.B * -1) + (colorLow2_Mid.B * -2) + (colorLow2_Right.B * -1))))

                                            Dim TotalBoth As Integer = GradientRed + GradientGreen + GradientBlue
                                            TotalBoth = TotalBoth / 3

                                            TotalBoth = TotalBoth
                                            If TotalBoth > 255 Then TotalBoth = 255

                                            Dim Total_Gradient_And_Opacity As Int16 = TotalBoth + (Brightness * 2.55)
                                            Total_Gradient_And_Opacity = Total_Gradient_And_Opacity * (100 - Opacity) / 100

                                            ' The instance flag, set with SetEnabled, decides the
                                            ' direction: True adds the shift and lightens, False
                                            ' subtracts it and darkens.
                                            If IsEnabled() = True Then
                                                TotalBG_R = TotalBG_R + Total_Gradient_And_Opacity
                                                TotalBG_G = TotalBG_G + Total_Gradient_And_Opacity
                                                TotalBG_B = TotalBG_B + Total_Gradient_And_Opacity
                                            Else
                                                TotalBG_R = TotalBG_R - Total_Gradient_And_Opacity
                                                TotalBG_G = TotalBG_G - Total_Gradient_And_Opacity
                                                TotalBG_B = TotalBG_B - Total_Gradient_And_Opacity
                                            End If

                                            ' Sanity checks
                                            If TotalBG_R < 0 Then TotalBG_R = 0
                                            If TotalBG_R > 255 Then TotalBG_R = 255
                                            If TotalBG_G < 0 Then TotalBG_G = 0
                                            If TotalBG_G > 255 Then TotalBG_G = 255
                                            If TotalBG_B < 0 Then TotalBG_B = 0
                                            If TotalBG_B > 255 Then TotalBG_B = 255

                                            colorBG = Color.FromArgb(colorBG.A, TotalBG_R, TotalBG_G, TotalBG_B)
                                        Catch ex As Exception
                                        End Try

                                        ' Only the photo is written, and neighbours always come
                                        ' from the stamp, so results do not depend on the order in
                                        ' which pixels are processed.
                                        bImg.SetPixel(x + column, y + row, colorBG)
                                    End If
                                End If
                            Next
                        Next
                    Finally
                        bAll.UnlockBits()
                        bImg.UnlockBits()
                    End Try
                Catch ex As Exception
                    qLogging(ex)
                End Try
            Else
                Try
                    ' Per-pixel fallback with stronger weights, 0.5/0.3 or 0.3/0.1. Here only the
                    ' photo read has its own Try, so an exception from a stamp read reaches the
                    ' outer Catch and ends the pass.
                    For row As Integer = 1 To destBitmap.Height - 2
                        For column As Integer = 1 To destBitmap.Width - 2
                            If ((x + column) >= 0 AndAlso (y + row) >= 0 AndAlso (x + column) < srcBitmap.Width AndAlso (y + row) < srcBitmap.Height) Then
                                Dim pixel As Color
                                pixel = destBitmap.GetPixel(column, row)
                                If (pixel.A <> 0) Then
                                    '     0   ABOVE     0
                                    ' LEFT     MID   RIGHT
                                    '     0   BELOW     0

                                    colorTop_Left = destBitmap.GetPixel(column - 1, row - 1)
                                    colorTop_Mid = destBitmap.GetPixel(column + 0, row - 1)
                                    colorTop_Right = destBitmap.GetPixel(column + 1, row - 1)

                                    colorLow_Left = destBitmap.GetPixel(column - 1, row + 1)
                                    colorLow_Mid = destBitmap.GetPixel(column + 0, row + 1)
                                    colorLow_Right = destBitmap.GetPixel(column + 1, row + 1)

                                    If row > 1 Then
                                        colorTop2_Left = destBitmap.GetPixel(column - 1, row - 2)
                                        colorTop2_Mid = destBitmap.GetPixel(column + 0, row - 2)
                                        colorTop2_Right = destBitmap.GetPixel(column + 1, row - 2)
                                    Else
                                        colorTop2_Left = destBitmap.GetPixel(column - 1, row - 1)
                                        colorTop2_Mid = destBitmap.GetPixel(column + 0, row - 1)
                                        colorTop2_Right = destBitmap.GetPixel(column + 1, row - 1)
                                    End If

                                    colorLow2_Left = destBitmap.GetPixel(column - 1, row + 2)
                                    colorLow2_Mid = destBitmap.GetPixel(column + 0, row + 2)
                                    colorLow2_Right = destBitmap.GetPixel(column + 1, row + 2)

                                    Try
                                        colorBG = srcBitmap.GetPixel(x + column, y + row)
                                    Catch ex As Exception

                                    End Try

                                    Dim TotalBG_R As Int16 = colorBG.R
                                    Dim TotalBG_G As Int16 = colorBG.G
                                    Dim TotalBG_B As Int16 = colorBG.B

                                    Try
                                        Dim multi As Double = 0.5
                                        Dim multi2 As Double = 0.3

                                        If srcBitmap.Width < 1200 Then
                                            multi = 0.3
                                            multi2 = 0.1
                                        End If

                                        Dim TextGradientRed As Integer = CInt(multi * (((colorTop_Left.R * 1) + (colorTop_Mid.R * 2) + (colorTop_Right.R * 1)) + ((colorLow_Left.R * -1) + (colorLow_Mid.R * -2) + (colorLow_Right.R * -1))))
                                        Dim TextGradientGreen As Integer = CInt(multi * (((colorTop_Left.G * 1) + (colorTop_Mid.G * 2) + (colorTop_Right.G * 1)) + ((colorLow_Left.G * -1) + (colorLow_Mid.G * -2) + (colorLow_Right.G * -1))))
                                        Dim TextGradientBlue As Integer = CInt(multi * (((colorTop_Left.B * 1) + (colorTop_Mid.B * 2) + (colorTop_Right.B * 1)) + ((colorLow_Left.B * -1) + (colorLow_Mid.B * -2) + (colorLow_Right.B * -1))))

                                        Dim GradientRed As Integer = TextGradientRed + CInt(multi2 * (((colorTop2_Left.R * 1) + (colorTop2_Mid.R * 2) + (colorTop2_Right.R * 1)) + ((colorLow2_Left.R * -1) + (colorLow2_Mid.R * -2) + (colorLow2_Right.R * -1))))
                                        Dim GradientGreen As Integer = TextGradientGreen + CInt(multi2 * (((colorTop2_Left.G * 1) + (colorTop2_Mid.G * 2) + (colorTop2_Right.G * 1)) + ((colorLow2_Left.G * -1) + (colorLow2_Mid.G * -2) + (colorLow2_Right.G * -1))))
                                        Dim GradientBlue As Integer = TextGradientBlue + CInt(multi2 * (((colorTop2_Left.B * 1) + (colorTop2_Mid.B * 2) + (colorTop2_Right.B * 1)) + ((colorLow2_Left.B * -1) + (colorLow2_Mid.B * -2) + (colorLow2_Right.B * -1))))

                                        Dim TotalBoth As Integer = GradientRed + GradientGreen + GradientBlue
                                        TotalBoth = TotalBoth / 3

                                        TotalBoth = TotalBoth
                                        If TotalBoth > 255 Then TotalBoth = 255

                                        Dim Total_Gradient_And_Opacity As Int16 = TotalBoth + (Brightness * 2.55)
                                        Total_Gradient_And_Opacity = Total_Gradient_And_Opacity * (100 - Opacity) / 100

                                        If IsEnabled() = True Then
                                            TotalBG_R = TotalBG_R + Total_Gradient_And_Opacity
                                            TotalBG_G = TotalBG_G + Total_Gradient_And_Opacity
                                            TotalBG_B = TotalBG_B + Total_Gradient_And_Opacity
                                        Else
                                            TotalBG_R = TotalBG_R - Total_Gradient_And_Opacity
                                            TotalBG_G = TotalBG_G - Total_Gradient_And_Opacity
                                            TotalBG_B = TotalBG_B - Total_Gradient_And_Opacity
                                        End If

                                        ' Sanity checks
                                        If TotalBG_R < 0 Then TotalBG_R = 0
                                        If TotalBG_R > 255 Then TotalBG_R = 255
                                        If TotalBG_G < 0 Then TotalBG_G = 0
                                        If TotalBG_G > 255 Then TotalBG_G = 255
                                        If TotalBG_B < 0 Then TotalBG_B = 0
                                        If TotalBG_B > 255 Then TotalBG_B = 255

                                        colorBG = Color.FromArgb(colorBG.A, TotalBG_R, TotalBG_G, TotalBG_B)
                                    Catch ex As Exception
                                    End Try

                                    srcBitmap.SetPixel(x + column, y + row, colorBG)
                                End If
                            End If
                        Next
                    Next
                Catch ex As Exception
                    qLogging(ex)
                End Try
            End If

            retBitmap = srcBitmap
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Embossing entry point used by the float and fitted-embossed text methods. It anchors the
    ''' stamp with ComputeWatermarkOffset, then OverlayTiledWithColorKey keys out colorKey and runs
    ''' BlendEdgesSmooth once or across tiles.
    ''' </summary>
    Public Function OverlayAtLocationWithColorKey(ByRef srcBitmap As Bitmap, _
                                                  ByVal destBitmap As System.Drawing.Bitmap, _
                                                  ByVal colorKey As Color, _
                                                  ByVal Brightness As Long, _
                                                  ByVal Opacity As Long, _
                                                  ByVal position As watermarkLocation, _
                                                  ByVal repeat_bg As Boolean, _
                                                  ByVal center_bg As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            Dim Coordinates As Offset
            Coordinates = ComputeWatermarkOffset(srcBitmap.Width, srcBitmap.Height, destBitmap.Width, destBitmap.Height, position)
            retBitmap = OverlayTiledWithColorKey(srcBitmap, destBitmap, colorKey, Brightness, Opacity, Coordinates.X, Coordinates.Y, repeat_bg, center_bg)
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Same as OverlayAtLocationWithColorKey, but it goes through BlendEdges, so the lighten
    ''' argument, not the instance flag, sets the direction.
    ''' </summary>
    Public Function OverlayAtLocationWithColorKeyTiled(ByRef srcBitmap As Bitmap, _
                                                       ByVal destBitmap As System.Drawing.Bitmap, _
                                                       ByVal colorKey As Color, _
                                                       ByVal Brightness As Long, _
                                                       ByVal Opacity As Long, _
                                                       ByVal position As watermarkLocation, _
                                                       ByVal repeat_bg As Boolean, _
                                                       ByVal center_bg As Boolean, _
                                                       ByVal lighten As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)

            Dim Coordinates As Offset
            Coordinates = ComputeWatermarkOffset(srcBitmap.Width, srcBitmap.Height, destBitmap.Width, destBitmap.Height, position)
            retBitmap = OverlayTiledWithColorKeyBlend(srcBitmap, destBitmap, colorKey, Brightness, Opacity, Coordinates.X, Coordinates.Y, repeat_bg, center_bg, lighten)
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' The tiling rules match OverlayAtPosition: xFromCenter acts like repeat_bg (a row at y) and
    ''' yFromCenter like center_bg (a column at x). Each tile position gets its own BlendEdgesSmooth
    ''' pass over the photo, which is modified in place. The reassignment keeps the same object,
    ''' because BlendEdgesSmooth returns Nothing only for a Nothing photo.
    ''' </summary>
    Public Function OverlayTiledWithColorKey(ByRef srcBitmap As Bitmap, _
                                             ByVal destBitmap As System.Drawing.Bitmap, _
                                             ByVal colorKey As Color, _
                                             ByVal Brightness As Long, _
                                             ByVal Opacity As Long, _
                                             ByVal x As Long, _
                                             ByVal y As Long, _
                                             ByVal xFromCenter As Boolean, _
                                             ByVal yFromCenter As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)
            ' Keying runs before any pass, so keyed pixels get alpha 0 and are skipped by
            ' BlendEdgesSmooth's alpha test; the caller's stamp is altered as well.
            destBitmap.MakeTransparent(colorKey)

            If xFromCenter Or yFromCenter Then
                If destBitmap.Width > 0 AndAlso destBitmap.Height > 0 Then
                    Dim tx As Long = x
                    Dim ty As Long = y
                    If xFromCenter And yFromCenter Then
                        tx = 0
                        ty = 0

                        ' Grid example: a 1000×700 photo and a 400×300 stamp run passes at x = 0,
                        ' 400, 800 and y = 0, 300, 600, nine in all. Parts of tiles beyond the
                        ' photo are skipped pixel by pixel inside BlendEdgesSmooth.
                        While (tx < srcBitmap.Width)

                            While (ty < srcBitmap.Height)
                                srcBitmap = BlendEdgesSmooth(srcBitmap, destBitmap, Brightness, Opacity, tx, ty)
                                ty = ty + (destBitmap.Height)
                            End While

                            ty = 0
                            tx = tx + destBitmap.Width
                        End While

                    Else
                        If xFromCenter Then
                            tx = 0

                            While tx < srcBitmap.Width
                                srcBitmap = BlendEdgesSmooth(srcBitmap, destBitmap, Brightness, Opacity, tx, ty)
                                tx += destBitmap.Width
                            End While
                        End If

                        If yFromCenter Then
                            ty = 0

                            While ty < srcBitmap.Height
                                srcBitmap = BlendEdgesSmooth(srcBitmap, destBitmap, Brightness, Opacity, tx, ty)
                                ty += destBitmap.Height
                            End While
                        End If
                    End If
                End If
                retBitmap = srcBitmap
            Else
                retBitmap = BlendEdgesSmooth(srcBitmap, destBitmap, Brightness, Opacity, x, y)
            End If
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Same keying and tiling as OverlayTiledWithColorKey, but each pass calls BlendEdges with the
    ''' caller's lighten flag.
    ''' </summary>
    Public Function OverlayTiledWithColorKeyBlend(ByRef srcBitmap As Bitmap, _
                                                  ByVal destBitmap As System.Drawing.Bitmap, _
                                                  ByVal colorKey As Color, _
                                                  ByVal Brightness As Long, _
                                                  ByVal Opacity As Long, _
                                                  ByVal x As Long, _
                                                  ByVal y As Long, _
                                                  ByVal xFromCenter As Boolean, _
                                                  ByVal yFromCenter As Boolean, _
                                                  ByVal lighten As Boolean) As Bitmap
        Dim retBitmap As Bitmap

        If srcBitmap Is Nothing Then
            retBitmap = Nothing
        ElseIf destBitmap Is Nothing Then
            retBitmap = srcBitmap
        Else
            srcBitmap.SetResolution(72, 72)
            destBitmap.SetResolution(72, 72)
            destBitmap.MakeTransparent(colorKey)

            If xFromCenter Or yFromCenter Then
                If destBitmap.Width > 0 AndAlso destBitmap.Height > 0 Then
                    Dim tx As Long = x
                    Dim ty As Long = y
                    If xFromCenter And yFromCenter Then
                        tx = 0
                        ty = 0

                        While (tx < srcBitmap.Width)

                            While (ty < srcBitmap.Height)
                                srcBitmap = BlendEdges(srcBitmap, destBitmap, Brightness, Opacity, tx, ty, lighten)
                                ty = ty + (destBitmap.Height)
                            End While

                            ty = 0
                            tx = tx + destBitmap.Width
                        End While

                    Else
                        If xFromCenter Then
                            tx = 0

                            While tx < srcBitmap.Width
                                srcBitmap = BlendEdges(srcBitmap, destBitmap, Brightness, Opacity, tx, ty, lighten)
                                tx += destBitmap.Width
                            End While
                        End If

                        If yFromCenter Then
                            ty = 0

                            While ty < srcBitmap.Height
                                srcBitmap = BlendEdges(srcBitmap, destBitmap, Brightness, Opacity, tx, ty, lighten)
                                ty += destBitmap.Height
                            End While
                        End If
                    End If
                End If
                retBitmap = srcBitmap
            Else
                retBitmap = BlendEdges(srcBitmap, destBitmap, Brightness, Opacity, x, y, lighten)
            End If
        End If

        Return retBitmap
    End Function

    ''' <summary>
    ''' Builds a Font whose size is in pixels, combining Bold, Italic and Underline as requested.
    ''' The Font constructor throws when the family lacks the requested style or the size is not
    ''' positive. The Catch then retries in regular style, and if that also throws, the exception
    ''' reaches the caller.
    ''' </summary>
    Public Function CreateFont(ByVal Fontname As String, _
                               ByVal FontsizeF As Single, _
                               ByVal FontBold As Boolean, _
                               ByVal FontItalic As Boolean, _
                               ByVal FontUnderline As Boolean) As Font
        Try
            ' Underline alone gets its own branch because the Bold and Italic branches below add
            ' Underline only on top of a bold or italic style.
            If FontItalic = False And FontBold = False And FontUnderline = True Then
                Return New Font(Fontname, FontsizeF, FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel)
            ElseIf FontItalic = True And FontBold = True Then
                If FontUnderline = True Then
                    Return New Font(Fontname, FontsizeF, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel)
                Else
                    Return New Font(Fontname, FontsizeF, FontStyle.Bold Or FontStyle.Italic, System.Drawing.GraphicsUnit.Pixel)
                End If
            ElseIf FontBold = True Or FontItalic = True Then
                If FontBold = True Then
                    If FontUnderline = True Then
                        Return New Font(Fontname, FontsizeF, FontStyle.Bold Or FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel)
                    Else
                        Return New Font(Fontname, FontsizeF, FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
                    End If
                ElseIf FontItalic = True Then
                    If FontUnderline = True Then
                        Return New Font(Fontname, FontsizeF, FontStyle.Italic Or FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel)
                    Else
                        Return New Font(Fontname, FontsizeF, FontStyle.Italic, System.Drawing.GraphicsUnit.Pixel)
                    End If
                End If
            Else
                Return New Font(Fontname, FontsizeF, FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
            End If
        Catch ex As Exception
            Return New Font(Fontname, FontsizeF, System.Drawing.GraphicsUnit.Pixel)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the text straight onto b as a vector path instead of going through a stamp. The string
    ''' is added to a GraphicsPath at em size 100. The path's bounds supply w and h for the same
    ''' centre-keeping rotation offset that the stamp methods use. The path is then filled in the
    ''' colour Instring, with alpha from WithOpacity. It sits at b's top-left corner, shifted only
    ''' by that rotation offset.
    ''' </summary>
    Public Sub ApplyFittedTextWatermarkSimple(ByRef b As Bitmap, _
            ByVal Text As String, _
            ByVal rotation As Integer, _
            ByVal Fontname As String, _
            ByVal Instring As Integer, _
            ByVal fontsize As Integer, _
            ByVal Location As watermarkLocation, _
            ByVal opacity As Integer, _
            ByVal antialias As Boolean, _
            ByVal FontBold As Boolean, _
            ByVal FontItalic As Boolean)

        Dim g As Graphics = Graphics.FromImage(b)

        If antialias = True Then
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Without antialias, the Graphics keeps its default smoothing, so the filled glyph
            ' edges come out hard.
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
        End If

        Dim sformat As StringFormat = New StringFormat(StringFormatFlags.MeasureTrailingSpaces)
        Dim ff As FontFamily = New FontFamily(Fontname)

        Dim gp As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath

        ' Style 0 is FontStyle.Regular and 100 is the em size in path units, so the glyphs come
        ' out with an em size of about 100 pixels on b.
        gp.AddString(Text, ff, 0, 100, New Point(0, 0), sformat)
        Dim rect As RectangleF = gp.GetBounds
        Dim w As Integer = Convert.ToInt32(rect.Width)
        Dim h As Integer = Convert.ToInt32(rect.Height)
        Dim degrees As Integer = rotation
        Dim delta As Double = (degrees Mod 360) / 180 * Math.PI

        ' With w = 400 and h = 100 at 90 degrees this shifts by (250, −150), which keeps the point
        ' (w/2, h/2) in place while RotateTransform turns the path about it.
        g.TranslateTransform(Convert.ToInt32((w + h * Math.Sin(delta) - w * Math.Cos(delta)) / 2), _
                                            Convert.ToInt32((h - h * Math.Cos(delta) - w * Math.Sin(delta)) / 2))
        g.TranslateTransform(0, 0)

        g.RotateTransform(degrees)
        ' Instring is an ARGB Integer whose own alpha is replaced: opacity 0 gives alpha 255, and
        ' 50 gives 128.
        Dim sbrush As SolidBrush = New SolidBrush(WithOpacity(Color.FromArgb(Instring), opacity))

        g.FillPath(sbrush, gp)
        gp.Dispose()
    End Sub

    ''' <summary>
    ''' Returns instring's RGB with secondvalue as the alpha; for example, red with 64 gives red at
    ''' about a quarter of full opacity.
    ''' </summary>
    Public Function WithAlpha(ByVal instring As Color, ByVal secondvalue As Byte) As Color
        Dim incolor As Color = instring
        Return Color.FromArgb(CInt(secondvalue), CInt(incolor.R), CInt(incolor.G), CInt(incolor.B))
    End Function

    ''' <summary>
    ''' Treats value as a transparency percentage: alpha = 255 − Int(value × 2.55), so 0 gives 255
    ''' and 50 gives 128. A value above 100 makes the result negative, and a negative value pushes
    ''' it above 255 (−1 gives 258); in both cases Convert.ToByte throws an OverflowException.
    ''' </summary>
    Public Function WithOpacity(ByVal instring As Color, ByVal value As Integer) As Color
        Dim incolor As Color = instring
        Return Color.FromArgb(CInt(Convert.ToByte(255 - Int((value) * 2.55))), CInt(incolor.R), CInt(incolor.G), CInt(incolor.B))
    End Function

    ''' <summary>
    ''' Logs an exception as four separate lines: message, target site, source and stack trace. One
    ''' failure therefore shows up as a group of entries in the log.
    ''' </summary>
    Private Sub qLogging(ByVal ex As Exception)
        qLogging("Message-> " & ex.Message)
        qLogging("TargetSite-> " & ex.TargetSite.ToString)
        qLogging("Source-> " & ex.Source)
        qLogging("StackTrace-> " & ex.StackTrace)
    End Sub

    ''' <summary>
    ''' Appends one line to qDebugText.log in the temp folder, ASCII-encoded, so non-ASCII
    ''' characters are written as "?". Embedded CRLF pairs are removed first, so each call stays on
    ''' one line. In VB, Nothing compares equal to String.Empty, so a Nothing text skips the
    ''' Replace. Write errors are swallowed, so a failed log write never interrupts image
    ''' processing.
    ''' </summary>
    Private Sub qLogging(ByVal sLogText As String)
        If (sLogText <> String.Empty) Then
            sLogText = sLogText.Replace(vbCrLf, String.Empty)
        End If

        Try
            My.Computer.FileSystem.WriteAllText(System.IO.Path.GetTempPath & "qDebugText.log", sLogText & vbCrLf, True, System.Text.Encoding.ASCII)
        Catch ex As Exception

        End Try
    End Sub

End Class
