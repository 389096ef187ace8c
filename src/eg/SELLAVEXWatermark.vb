Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Namespace eg
''' <summary>
''' This is used to add customised watermarks to an image.
''' </summary>
Public Class SELLAVEXWatermark

    ''' <summary>
    ''' The image file to add the watermark to.
    ''' </summary>
    Private Watermarkingbitmap As Bitmap = Nothing

    ''' <summary>
    ''' The name of the file that was used to create the Watermarkingbitmap.
    ''' </summary>
    Private WatermarkingFileName As String = String.Empty

    ''' <summary>
    ''' The size of the watermark font - pixels or points.
    ''' </summary>
    Private WatermarkIsFontSizeInPoints As Boolean = True

    ''' <summary>
    ''' Should the watermark text be antialiased.
    ''' </summary>
    Private WatermarkAntialiseText As Boolean = True

    ''' <summary>
    ''' Should the watermark fond be bold.
    ''' </summary>
    Private WatermarkBoldText As Boolean = False

    ''' <summary>
    ''' Should the watermark font be italicised.
    ''' </summary>
    Private WatermarkItalicText As Boolean = False

    ''' <summary>
    ''' Is the image tiled on the x axis.
    ''' </summary>
    Private WatermarkTiledX As Boolean = False

    ''' <summary>
    ''' Is the image tiled on the y axis.
    ''' </summary>
    Private WatermarkTiledY As Boolean = False

    ''' <summary>
    ''' Location picks one of nine anchor points. OffsetX and OffsetY are pixel shifts added after
    ''' alignment.
    ''' </summary>
    Public Structure WatermarkPlacement
        Dim Location As WatermarkLocationConstants
        Dim OffsetX As Integer
        Dim OffsetY As Integer
    End Structure

    ''' <summary>
    ''' Returns the top-left corner for a box of the given size, aligned to the edges or centre of
    ''' the image and then shifted by the offsets. Centring uses "/" (Double), and Convert.ToInt32
    ''' rounds halves to even, so 101/2 gives 50 and 103/2 gives 52. Example: an 800 by 600 image
    ''' with a 200 by 50 box at MiddleMiddle gives (300, 275). A box larger than the image, or the
    ''' offsets, can give a negative or off-image corner, and nothing clamps it.
    ''' </summary>
    Public Function GetWatermarkPlacementFromLocation(ByVal imageWidth As Integer, _
                                                      ByVal imageHeight As Integer, _
                                                      ByVal watermarkWidth As Integer, _
                                                      ByVal watermarkHeight As Integer, _
                                                      ByVal watermarkLocation As WatermarkPlacement) As System.Drawing.Point

        ' A Location that matches no constant, including the default 0 of a new
        ' WatermarkPlacement, leaves the corner at (0, 0) just like TopLeft.
        Dim watermarkCornerPoint As New System.Drawing.Point()
        watermarkCornerPoint.X = 0
        watermarkCornerPoint.Y = 0

        If (watermarkLocation.Location = WatermarkLocationConstants.TopLeft) Then
            watermarkCornerPoint.X = 0
            watermarkCornerPoint.Y = 0
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.MiddleLeft) Then
            watermarkCornerPoint.X = 0
            watermarkCornerPoint.Y = Convert.ToInt32((imageHeight - watermarkHeight) / 2)
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.BottomLeft) Then
            watermarkCornerPoint.X = 0
            watermarkCornerPoint.Y = Convert.ToInt32(imageHeight - watermarkHeight)
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.TopMiddle) Then
            watermarkCornerPoint.X = Convert.ToInt32((imageWidth - watermarkWidth) / 2)
            watermarkCornerPoint.Y = 0
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.MiddleMiddle) Then
            watermarkCornerPoint.X = Convert.ToInt32((imageWidth - watermarkWidth) / 2)
            watermarkCornerPoint.Y = Convert.ToInt32((imageHeight - watermarkHeight) / 2)
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.BottomMiddle) Then
            watermarkCornerPoint.X = Convert.ToInt32((imageWidth - watermarkWidth) / 2)
            watermarkCornerPoint.Y = Convert.ToInt32(imageHeight - watermarkHeight)
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.TopRight) Then
            watermarkCornerPoint.X = Convert.ToInt32(imageWidth - watermarkWidth)
            watermarkCornerPoint.Y = 0
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.MiddleRight) Then
            watermarkCornerPoint.X = Convert.ToInt32(imageWidth - watermarkWidth)
            watermarkCornerPoint.Y = Convert.ToInt32((imageHeight - watermarkHeight) / 2)
        End If

        If (watermarkLocation.Location = WatermarkLocationConstants.BottomRight) Then
            watermarkCornerPoint.X = Convert.ToInt32(imageWidth - watermarkWidth)
            watermarkCornerPoint.Y = Convert.ToInt32(imageHeight - watermarkHeight)
        End If

        watermarkCornerPoint.X = watermarkCornerPoint.X + watermarkLocation.OffsetX
        watermarkCornerPoint.Y = watermarkCornerPoint.Y + watermarkLocation.OffsetY

        Return watermarkCornerPoint
    End Function

#Region "Add Glowing Text Watermark"
    ''' <summary>
    ''' Watermark the image file with the given glowing text information.
    ''' </summary>
    ''' <param name="WatermarkText">The watermark</param>
    ''' <param name="WatermarkTextColor">The color to draw the watermark text in (the text itself).</param>
    ''' <param name="WatermarkGlowColor">The color to draw the watermark glow in.</param>
    ''' <param name="WatermarkGlowSize">The amount of glow to apply in pixels.</param>
    ''' <param name="WatermarkFontName">The font to use to draw the watermark e.g. Arial.</param>
    ''' <param name="WatermarkSize">The size in pixels or points of the watermark font (see WatermarkIsFontSizeInPoints for more details).</param>
    ''' <param name="WatermarkAngleInDegrees">The angle of the watermark text in degrees (anti-clockwise).</param>
    ''' <param name="WatermarkTransparency">How transparent the watermark text and glow is.</param>
    ''' <param name="WatermarkLocation">The location of the watermark on the image.</param>
    ''' <returns>Returns true if watermarking was successful, false if not.</returns>
    Public Function AddGlowingTextWatermark(ByVal WatermarkText As String, _
                                            ByVal WatermarkTextColor As System.Drawing.Color, _
                                            ByVal WatermarkGlowColor As System.Drawing.Color, _
                                            ByVal WatermarkGlowSize As Integer, _
                                            ByVal WatermarkFontName As String, _
                                            ByVal WatermarkSize As Integer, _
                                            ByVal WatermarkAngleInDegrees As Integer, _
                                            ByVal WatermarkTransparency As Integer, _
                                            ByVal WatermarkLocation As WatermarkPlacement) As Boolean

        ' In percent mode this reads the current bitmap size, so a bitmap must be set first.
        Dim watermarkFontSize As Single = GetFontSizeByHowManyLinesOfTextWillFill(WatermarkText, _
                                                                                  WatermarkFontName, _
                                                                                  WatermarkAngleInDegrees, _
                                                                                  WatermarkSize)
        Dim objFont As Font = GetFontFromFontName(WatermarkFontName, watermarkFontSize)
        Dim textSize As Size = GetWatermarkTextSize(WatermarkText, objFont)
        Dim bitmapSize As Size = GetWatermarkBitmapSizeAfterRotateAndTranslateTransform(WatermarkAngleInDegrees, textSize)
        Dim objGraphics As Graphics = Graphics.FromImage(Watermarkingbitmap)
        ' Makes world units equal image pixels, so the pixel-sized font, the measured sizes and
        ' the placement point share one unit.
        objGraphics.PageUnit = GraphicsUnit.Pixel

        ' VB Mod keeps the sign, so -30 stays -30. Sine and cosine give the same values either
        ' way.
        Dim AngleInRadians As Double = (WatermarkAngleInDegrees Mod 360) / 180 * Math.PI

        'Set the rendering quality of the watermark text
        If (WatermarkAntialiseText) Then
            objGraphics.SmoothingMode = SmoothingMode.AntiAlias
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Else
            objGraphics.SmoothingMode = SmoothingMode.HighQuality
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        Dim watermarkCornerPoint As System.Drawing.Point = GetWatermarkPlacementFromLocation(Watermarkingbitmap.Width, _
                                                                                             Watermarkingbitmap.Height, _
                                                                                             bitmapSize.Width, _
                                                                                             bitmapSize.Height, _
                                                                                             WatermarkLocation)

        ' Because the rotation below is prepended, the path is rotated about the local origin
        ' first and then moved by this shift. The path spans about 0..width by 0..height of
        ' textSize, and this offset places its rotated corners inside the box from the placement
        ' call. Example: text 200 by 50 at 90 degrees gives a 50 by 200 box and a shift of (50,
        ' 0), so the rotated path covers x 0..50 and y 0..200 of the box. At 0 degrees both extra
        ' terms cancel and the shift is (0, 0).
        objGraphics.TranslateTransform(watermarkCornerPoint.X + CInt((bitmapSize.Width + _
                                                                      textSize.Height * Math.Sin(AngleInRadians) - _
                                                                      textSize.Width * Math.Cos(AngleInRadians)) / 2), _
                                       watermarkCornerPoint.Y + CInt((bitmapSize.Height - _
                                                                      textSize.Height * Math.Cos(AngleInRadians) - _
                                                                      textSize.Width * Math.Sin(AngleInRadians)) / 2))

        ' In GDI+ the y axis points down, so a positive angle turns the text clockwise on screen.
        objGraphics.RotateTransform(WatermarkAngleInDegrees)

        ' Maps a transparency of 0..100 onto an alpha of 255..0. Example: 40 gives 255 - 102 =
        ' 153. Int floors, so values above 100 or below 0 fall outside a byte and Convert.ToByte
        ' throws OverflowException.
        Dim alpha As Byte = Convert.ToByte(255 - Int(WatermarkTransparency * 2.55))
        Dim fntFontFamily As FontFamily = Nothing
        Try
            fntFontFamily = New FontFamily(WatermarkFontName)
        Catch
            objFont.Dispose()
            objGraphics.Dispose()
            Throw
        End Try
        Dim fmtStringFormat As New StringFormat(StringFormatFlags.MeasureTrailingSpaces)

        fmtStringFormat.Alignment = StringAlignment.Center
        fmtStringFormat.LineAlignment = StringAlignment.Center

        ' With centred alignment the string is laid out around this point, so the path fills
        ' roughly 0..width by 0..height. The shift above assumes this layout.
        Dim nPoint As New System.Drawing.Point(CInt(textSize.Width / 2), CInt(textSize.Height / 2))
        Dim whitePath As GraphicsPath = New GraphicsPath()
        ' The emSize here is in world units, which PageUnit Pixel makes image pixels. That matches
        ' the pixel font used to measure textSize, so the path and the measured size agree.
        whitePath.AddString(WatermarkText, _
                            fntFontFamily, _
                            GetFontStyleFromEnum(), _
                            watermarkFontSize, _
                            nPoint, _
                            fmtStringFormat)

        ' Draw the glow sequentially with increasing pen width
        For p As Integer = 1 To WatermarkGlowSize
            ' Each pass draws at a fixed alpha of 12 and reaches p/2 pixels either side of the
            ' outline, so the layers pile up nearer the glyph edge. Example: with a glow size of
            ' 10, a pixel 1 pixel outside the outline is covered by the passes of width 2 to 10,
            ' which is nine layers, while the outermost ring gets only one. The glow does not use
            ' WatermarkTransparency, and a glow size below 1 draws no glow.
            Dim pen As New Pen(Color.FromArgb(12, WatermarkGlowColor), p)
            pen.LineJoin = LineJoin.Round
            objGraphics.DrawPath(pen, whitePath)
            pen.Dispose()
        Next


        Dim brush As New SolidBrush(Color.FromArgb(alpha, WatermarkTextColor))
        ' Filled after the glow so the text covers the inner half of every glow stroke.
        objGraphics.FillPath(brush, whitePath)

        objGraphics.Flush()

        'Dispose off the disposable objects
        objFont.Dispose()
        nPoint = Nothing
        fntFontFamily.Dispose()
        fmtStringFormat.Dispose()
        whitePath.Dispose()
        brush.Dispose()

        objGraphics.Dispose()

        System.GC.Collect()

        ' Always returns True. Failures, including having no bitmap set, come out as exceptions.
        Return True

    End Function
#End Region

#Region "Add Double Bordered Text Watermark"
    ''' <summary>
    ''' Watermark the image file with the given double bordered text information.
    ''' </summary>
    ''' <param name="WatermarkText">The watermark</param>
    ''' <param name="WatermarkTextColor">The color to draw the watermark text in (the text itself).</param>
    ''' <param name="WatermarkBordercolor">The color to draw the inner watermark border in.</param>
    ''' <param name="WatermarkBorderSize">The size of the inner border in pixels.</param>
    ''' <param name="WatermarkOuterBordercolor">The color to draw the outer watermark border in.</param>
    ''' <param name="WatermarkOuterBorderSize">The size of the outer border in pixels.</param>
    ''' <param name="WatermarkFontName">The font to use to draw the watermark e.g. Arial.</param>
    ''' <param name="WatermarkSize">The size in pixels or points of the watermark font (see WatermarkIsFontSizeInPoints for more details).</param>
    ''' <param name="WatermarkAngleInDegrees">The angle of the watermark text in degrees (anti-clockwise).</param>
    ''' <param name="WatermarkTransparency">How transparent the watermark text and border is.</param>
    ''' <param name="WatermarkLocation">The location of the watermark on the image.</param>
    ''' <returns>Returns true if watermarking was successful, false if not.</returns>
    Public Function AddDoubleBorderedTextWatermark(ByVal WatermarkText As String, _
                                                   ByVal WatermarkTextColor As System.Drawing.Color, _
                                                   ByVal WatermarkBordercolor As System.Drawing.Color, _
                                                   ByVal WatermarkBorderSize As Integer, _
                                                   ByVal WatermarkOuterBordercolor As System.Drawing.Color, _
                                                   ByVal WatermarkOuterBorderSize As Integer, _
                                                   ByVal WatermarkFontName As String, _
                                                   ByVal WatermarkSize As Integer, _
                                                   ByVal WatermarkAngleInDegrees As Integer, _
                                                   ByVal WatermarkTransparency As Integer, _
                                                   ByVal WatermarkLocation As WatermarkPlacement) As Boolean

        Dim watermarkFontSize As Single = GetFontSizeByHowManyLinesOfTextWillFill(WatermarkText, _
                                                                                  WatermarkFontName, _
                                                                                  WatermarkAngleInDegrees, _
                                                                                  WatermarkSize)
        Dim objFont As Font = GetFontFromFontName(WatermarkFontName, watermarkFontSize)
        Dim textSize As Size = GetWatermarkTextSize(WatermarkText, objFont)
        Dim bitmapSize As Size = GetWatermarkBitmapSizeAfterRotateAndTranslateTransform(WatermarkAngleInDegrees, textSize)

        Dim objGraphics As Graphics = Graphics.FromImage(Watermarkingbitmap)

        objGraphics.PageUnit = GraphicsUnit.Pixel

        Dim AngleInRadians As Double = (WatermarkAngleInDegrees Mod 360) / 180 * Math.PI

        'Set the rendering quality of the watermark text
        If (WatermarkAntialiseText) Then
            objGraphics.SmoothingMode = SmoothingMode.AntiAlias
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Else
            objGraphics.SmoothingMode = SmoothingMode.HighQuality
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        Dim watermarkCornerPoint As System.Drawing.Point = GetWatermarkPlacementFromLocation(Watermarkingbitmap.Width, _
                                                                                             Watermarkingbitmap.Height, _
                                                                                             bitmapSize.Width, _
                                                                                             bitmapSize.Height, _
                                                                                             WatermarkLocation)
        objGraphics.TranslateTransform(watermarkCornerPoint.X + CInt((bitmapSize.Width + _
                                                                      textSize.Height * Math.Sin(AngleInRadians) - _
                                                                      textSize.Width * Math.Cos(AngleInRadians)) / 2), _
                                       watermarkCornerPoint.Y + CInt((bitmapSize.Height - _
                                                                      textSize.Height * Math.Cos(AngleInRadians) - _
                                                                      textSize.Width * Math.Sin(AngleInRadians)) / 2))

        objGraphics.RotateTransform(WatermarkAngleInDegrees)

        Dim alpha As Byte = Convert.ToByte(255 - Int(WatermarkTransparency * 2.55))
        Dim fntFontFamily As New FontFamily(WatermarkFontName)
        Dim fmtStringFormat As New StringFormat(StringFormatFlags.MeasureTrailingSpaces)

        fmtStringFormat.Alignment = StringAlignment.Center
        fmtStringFormat.LineAlignment = StringAlignment.Center

        Dim nPoint As New System.Drawing.Point(CInt(textSize.Width / 2), CInt(textSize.Height / 2))
        Dim whitePath As GraphicsPath = New GraphicsPath()
        whitePath.AddString(WatermarkText, _
                            fntFontFamily, _
                            GetFontStyleFromEnum(), _
                            watermarkFontSize, _
                            nPoint, _
                            fmtStringFormat)

        'Draw the borders with decreasing pen width from outside to inside
        Dim objPenOuter As New Pen(WatermarkOuterBordercolor, WatermarkOuterBorderSize + WatermarkBorderSize)
        objPenOuter.LineJoin = LineJoin.Round
        ' The outer pen is as wide as both borders together and is drawn first, so the inner pen
        ' and the fill then cover its middle. Each pen reaches half its width either side of the
        ' outline. Example: with an inner size of 4 and an outer size of 6, the inner colour shows
        ' 0..2 pixels outside the glyph and the outer colour shows 2..5 pixels. This pen uses its
        ' colour as given, without the transparency alpha.
        objGraphics.DrawPath(objPenOuter, whitePath)

        ' The inner border and the fill share the transparency alpha.
        Dim objPen As New Pen(Color.FromArgb(alpha, WatermarkBordercolor), WatermarkBorderSize)
        objPen.LineJoin = LineJoin.Round
        objGraphics.DrawPath(objPen, whitePath)

        Dim whiteBrush As New SolidBrush(Color.FromArgb(alpha, WatermarkTextColor))
        objGraphics.FillPath(whiteBrush, whitePath)

        objGraphics.Flush()

        'Dispose off the disposable objects
        objFont.Dispose()
        nPoint = Nothing
        fntFontFamily.Dispose()
        fmtStringFormat.Dispose()
        whitePath.Dispose()
        objPen.Dispose()
        objPenOuter.Dispose()
        whiteBrush.Dispose()

        objGraphics.Dispose()

        System.GC.Collect()

        Return True

    End Function
#End Region

#Region "Add Bordered Text Watermark"
    ''' <summary>
    ''' Watermark the image file with the given bordered text information.
    ''' </summary>
    ''' <param name="WatermarkText">The watermark</param>
    ''' <param name="WatermarkTextColor">The color to draw the watermark text in (the text itself).</param>
    ''' <param name="WatermarkBordercolor">The color to draw the inner watermark border in.</param>
    ''' <param name="WatermarkBorderSize">The size of the inner border in pixels.</param>
    ''' <param name="WatermarkFontName">The font to use to draw the watermark e.g. Arial.</param>
    ''' <param name="WatermarkSize">The size in pixels or points of the watermark font (see WatermarkIsFontSizeInPoints for more details).</param>
    ''' <param name="WatermarkAngleInDegrees">The angle of the watermark text in degrees (anti-clockwise).</param>
    ''' <param name="WatermarkTransparency">How transparent the watermark text and border is.</param>
    ''' <param name="WatermarkLocation">The location of the watermark on the image.</param>
    ''' <returns>Returns true if watermarking was successful, false if not.</returns>
    Public Function AddBorderedTextWatermark(ByVal WatermarkText As String, _
                                             ByVal WatermarkTextColor As System.Drawing.Color, _
                                             ByVal WatermarkBordercolor As System.Drawing.Color, _
                                             ByVal WatermarkBorderSize As Integer, _
                                             ByVal WatermarkFontName As String, _
                                             ByVal WatermarkSize As Integer, _
                                             ByVal WatermarkAngleInDegrees As Integer, _
                                             ByVal WatermarkTransparency As Integer, _
                                             ByVal WatermarkLocation As WatermarkPlacement) As Boolean

        Dim watermarkFontSize As Single = GetFontSizeByHowManyLinesOfTextWillFill(WatermarkText, _
                                                                                  WatermarkFontName, _
                                                                                  WatermarkAngleInDegrees, _
                                                                                  WatermarkSize)
        Dim objFont As Font = GetFontFromFontName(WatermarkFontName, watermarkFontSize)
        Dim textSize As Size = GetWatermarkTextSize(WatermarkText, objFont)
        Dim bitmapSize As Size = GetWatermarkBitmapSizeAfterRotateAndTranslateTransform(WatermarkAngleInDegrees, textSize)

        Dim objGraphics As Graphics = Graphics.FromImage(Watermarkingbitmap)

        objGraphics.PageUnit = GraphicsUnit.Pixel

        Dim AngleInRadians As Double = (WatermarkAngleInDegrees Mod 360) / 180 * Math.PI

        'Set the rendering quality of the watermark text
        If (WatermarkAntialiseText) Then
            objGraphics.SmoothingMode = SmoothingMode.AntiAlias
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Else
            objGraphics.SmoothingMode = SmoothingMode.HighQuality
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        Dim watermarkCornerPoint As System.Drawing.Point = GetWatermarkPlacementFromLocation(Watermarkingbitmap.Width, _
                                                                                             Watermarkingbitmap.Height, _
                                                                                             bitmapSize.Width, _
                                                                                             bitmapSize.Height, _
                                                                                             WatermarkLocation)
        objGraphics.TranslateTransform(watermarkCornerPoint.X + CInt((bitmapSize.Width + _
                                                                      textSize.Height * Math.Sin(AngleInRadians) - _
                                                                      textSize.Width * Math.Cos(AngleInRadians)) / 2), _
                                       watermarkCornerPoint.Y + CInt((bitmapSize.Height - _
                                                                      textSize.Height * Math.Cos(AngleInRadians) - _
                                                                      textSize.Width * Math.Sin(AngleInRadians)) / 2))
        objGraphics.RotateTransform(WatermarkAngleInDegrees)

        Dim alpha As Byte = Convert.ToByte(255 - Int(WatermarkTransparency * 2.55))
        Dim fntFontFamily As New FontFamily(WatermarkFontName)
        Dim fmtStringFormat As New StringFormat(StringFormatFlags.MeasureTrailingSpaces)

        fmtStringFormat.Alignment = StringAlignment.Center
        fmtStringFormat.LineAlignment = StringAlignment.Center

        Dim nPoint As New System.Drawing.Point(CInt(textSize.Width / 2), CInt(textSize.Height / 2))
        Dim whitePath As GraphicsPath = New GraphicsPath()
        whitePath.AddString(WatermarkText, _
                            fntFontFamily, _
                            GetFontStyleFromEnum(), _
                            watermarkFontSize, _
                            nPoint, _
                            fmtStringFormat)

        Dim objPen As New Pen(Color.FromArgb(alpha, WatermarkBordercolor), WatermarkBorderSize)
        objPen.LineJoin = LineJoin.Round
        ' Only the outer half of this stroke stays visible, since the fill drawn next covers the
        ' inner half. A border size of 4 shows 2 pixels.
        objGraphics.DrawPath(objPen, whitePath)

        ' The gradient runs top to bottom over textSize.Height pixels from local y 0, in the same
        ' untransformed coordinates as the path.
        Dim linearGraBrush As New LinearGradientBrush(New Rectangle(0, 0, 1, textSize.Height), _
                                                      Color.FromArgb(alpha, WatermarkTextColor), _
                                                      Color.FromArgb(alpha, WatermarkTextColor), _
                                                      LinearGradientMode.Vertical)
        objGraphics.FillPath(linearGraBrush, whitePath)
        'end fill linear gradient rectangle

        objGraphics.Flush()

        'Dispose off the disposable objects
        objFont.Dispose()
        nPoint = Nothing
        fntFontFamily.Dispose()
        fmtStringFormat.Dispose()
        whitePath.Dispose()
        objPen.Dispose()
        linearGraBrush.Dispose()

        objGraphics.Dispose()

        System.GC.Collect()

        Return True

    End Function
#End Region

#Region "Add Plain Text Watermark"
    ''' <summary>
    ''' Watermark the image file with the given plain text information.
    ''' </summary>
    ''' <param name="WatermarkText">The watermark</param>
    ''' <param name="WatermarkTextColor">The color to draw the watermark text in (the text itself).</param>
    ''' <param name="WatermarkFontName">The font to use to draw the watermark e.g. Arial.</param>
    ''' <param name="WatermarkSize">The size in pixels or points of the watermark font (see WatermarkIsFontSizeInPoints for more details).</param>
    ''' <param name="WatermarkAngleInDegrees">The angle of the watermark text in degrees (anti-clockwise).</param>
    ''' <param name="WatermarkTransparency">How transparent the watermark text and border is.</param>
    ''' <param name="WatermarkLocation">The location of the watermark on the image.</param>
    ''' <returns>Returns true if watermarking was successful, false if not.</returns>
    Public Function AddTextWatermark(ByVal WatermarkText As String, _
                                     ByVal WatermarkTextColor As System.Drawing.Color, _
                                     ByVal WatermarkFontName As String, _
                                     ByVal WatermarkSize As Integer, _
                                     ByVal WatermarkAngleInDegrees As Integer, _
                                     ByVal WatermarkTransparency As Integer, _
                                     ByVal WatermarkLocation As WatermarkPlacement) As Boolean

        Dim watermarkFontSize As Single = GetFontSizeByHowManyLinesOfTextWillFill(WatermarkText, _
                                                                                  WatermarkFontName, _
                                                                                  WatermarkAngleInDegrees, _
                                                                                  WatermarkSize)
        Dim objFont As Font = GetFontFromFontName(WatermarkFontName, watermarkFontSize)
        Dim textSize As Size = GetWatermarkTextSize(WatermarkText, objFont)
        Dim bitmapSize As Size = GetWatermarkBitmapSizeAfterRotateAndTranslateTransform(WatermarkAngleInDegrees, textSize)

        Dim objGraphics As Graphics = Graphics.FromImage(Watermarkingbitmap)

        objGraphics.PageUnit = GraphicsUnit.Pixel

        Dim AngleInRadians As Double = (WatermarkAngleInDegrees Mod 360) / 180

        'Set the rendering quality of the watermark text
        If (WatermarkAntialiseText) Then
            objGraphics.SmoothingMode = SmoothingMode.AntiAlias
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Else
            objGraphics.SmoothingMode = SmoothingMode.HighQuality
            objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        Dim alpha As Byte = Convert.ToByte(255 - Int(WatermarkTransparency * 2.55))
        Dim fntFontFamily As New FontFamily(WatermarkFontName)
        Dim fmtStringFormat As New StringFormat(StringFormatFlags.MeasureTrailingSpaces)

        fmtStringFormat.Alignment = StringAlignment.Center
        fmtStringFormat.LineAlignment = StringAlignment.Center

        ' The path is centred on the origin here, unlike the other styles, because
        ' DealWithTranslateAndRotateForWatermarking moves the origin to the centre of the box.
        Dim nPoint As New System.Drawing.Point(0, 0)
        Dim whitePath As GraphicsPath = New GraphicsPath()
        whitePath.AddString(WatermarkText, _
                            fntFontFamily, _
                            GetFontStyleFromEnum(), _
                            watermarkFontSize, _
                            nPoint, _
                            fmtStringFormat)

        Dim myBrush = New SolidBrush(Color.FromArgb(alpha, _
                                                    WatermarkTextColor))

        ' The path itself is not changed by this transform; only the FillPath call below uses it.
        DealWithTranslateAndRotateForWatermarking(objGraphics, _
                                                  bitmapSize, _
                                                  WatermarkLocation, _
                                                  WatermarkAngleInDegrees)

        objGraphics.FillPath(myBrush, whitePath)

        objGraphics.Flush()

        'Dispose off the disposables
        objFont.Dispose()
        nPoint = Nothing
        fntFontFamily.Dispose()
        fmtStringFormat.Dispose()
        whitePath.Dispose()
        myBrush.Dispose()
        objGraphics.Dispose()

        System.GC.Collect()

        Return True

    End Function
#End Region

#Region "Inner drawing utilities"

    ''' <summary>
    ''' Moves the origin to the centre of the placement box and rotates about it, so a path centred
    ''' on the origin stays centred in the box at any angle. The half sizes are not rounded here,
    ''' unlike the corner shift in the other styles. The ByRef parameters are only read.
    ''' </summary>
    Private Sub DealWithTranslateAndRotateForWatermarking(ByRef objGraphics As Graphics, _
                                                          ByRef bitmapSize As Size, _
                                                          ByRef WatermarkLocation As WatermarkPlacement, _
                                                          ByRef WatermarkAngleInDegrees As Integer)

        Dim watermarkCornerPoint As System.Drawing.Point = GetWatermarkPlacementFromLocation(Watermarkingbitmap.Width, _
                                                                                             Watermarkingbitmap.Height, _
                                                                                             bitmapSize.Width, _
                                                                                             bitmapSize.Height, _
                                                                                             WatermarkLocation)

        ' Example: a 300 by 80 box with its corner at (10, 20) gives a centre of (160, 60).
        objGraphics.TranslateTransform(watermarkCornerPoint.X + bitmapSize.Width / 2, _
                                       watermarkCornerPoint.Y + bitmapSize.Height / 2)

        'Set the watermark angle
        objGraphics.RotateTransform(WatermarkAngleInDegrees)

    End Sub

#End Region

    ''' <summary>
    ''' Set the file to watermark from file name.
    ''' </summary>
    ''' <param name="FileNameAndFullPath">The full path and file name of the file to be watermarked.</param>
    ''' <returns>True if bitmap created, false if not.</returns>
    Public Function SetWatermarkingBitmapFromFile(ByRef FileNameAndFullPath As String) As Boolean

        ' FileName is set once the file exists, even if both loads then fail.
        Dim sucessFlag As Boolean = True

        ' Resets bold, italic, antialiasing and the size mode, so those must be set after loading.
        DisposeOfBitmap()
        ResetWatermarkingProperties()
        FileName = String.Empty

        If (Not (My.Computer.FileSystem.FileExists(FileNameAndFullPath))) Then
            Return False
        Else
            FileName = FileNameAndFullPath
        End If

        Try
            ' A Bitmap built from a path keeps the file open for as long as the bitmap lives.
            Watermarkingbitmap = New Bitmap(FileNameAndFullPath)
        Catch objException As Exception
            sucessFlag = False
        End Try

        If Not sucessFlag Then
            sucessFlag = True

            ' Fallback: decode with Image.FromFile and copy into a new Bitmap, so the decoded
            ' image and its file can be released at once.
            Try
                Dim objImage As Image = Image.FromFile(FileNameAndFullPath)
                Watermarkingbitmap = New Bitmap(objImage)
                objImage.Dispose()
                objImage = Nothing

                System.GC.Collect()
            Catch objException As Exception
                sucessFlag = False
            End Try
        End If

        Return sucessFlag

    End Function

    ''' <summary>
    ''' Set the file to watermark from bitmap.
    ''' <param name="BitmapForWatermarking">The bitmap to be watermarked.</param>
    ''' <returns>True if bitmap passed in, false if not.</returns>
    ''' </summary>
    Public Function SetWatermarkingBitmap(ByRef BitmapForWatermarking As Bitmap) As Boolean

        ' The current bitmap is dropped and the settings reset before the null check, so passing
        ' Nothing leaves no bitmap.
        DisposeOfBitmap()
        ResetWatermarkingProperties()

        If BitmapForWatermarking Is Nothing Then
            Return False
        End If

        ' Works on a copy; the caller keeps, and must dispose, its own bitmap.
        Watermarkingbitmap = New Bitmap(BitmapForWatermarking)

        Return True

    End Function

    ''' <summary>
    ''' Set the file to watermark from image.
    ''' <param name="ImageForWatermarking">The bitmap to be watermarked.</param>
    ''' <returns>True if bitmap created, false if not.</returns>
    ''' </summary>
    Public Function SetWatermarkingBitmap(ByRef ImageForWatermarking As System.Drawing.Image) As Boolean

        DisposeOfBitmap()
        ResetWatermarkingProperties()

        If ImageForWatermarking Is Nothing Then
            Return False
        End If

        ' Works on a copy; the caller keeps, and must dispose, its own image.
        Watermarkingbitmap = New Bitmap(ImageForWatermarking)

        Return True

    End Function

    ''' <summary>
    ''' Resets the watermarking properties.
    ''' </summary>
    Public Sub ResetWatermarkingProperties()

        ' The tiling flags are not reset here.
        FileName = String.Empty
        IsFontSizeInPoints = True
        AntialiseText = True
        BoldText = False
        ItalicText = False

    End Sub

    Private Sub DisposeOfBitmap()
        If Not (Watermarkingbitmap Is Nothing) Then
            Watermarkingbitmap.Dispose()
            Watermarkingbitmap = Nothing

            System.GC.Collect()
        End If
    End Sub

    ''' <summary>
    ''' Returns Integer because GraphicsPath.AddString takes the style as an Integer. It mirrors the
    ''' style choice in GetFontFromFontName, and the two must stay in step so the measured text and
    ''' the drawn path match.
    ''' </summary>
    Private Function GetFontStyleFromEnum() As Integer

        Try
            If (BoldText And ItalicText) = True Then
                Return FontStyle.Bold Or FontStyle.Italic
            ElseIf (BoldText Or ItalicText) = True Then
                If BoldText Then
                    Return FontStyle.Bold
                ElseIf ItalicText Then
                    Return FontStyle.Italic
                End If
            Else
                Return FontStyle.Regular
            End If
        Catch objException As Exception

        End Try

        Return FontStyle.Regular

    End Function

    ''' <summary>
    ''' The font is always built in pixels, matching PageUnit Pixel on the drawing and measuring
    ''' surfaces.
    ''' </summary>
    Private Function GetFontFromFontName(ByVal fontName As String, _
                                         ByVal watermarkFontSize As Single) As Font

        Dim objFont As Font = Nothing
        Try
            If (BoldText And ItalicText) = True Then
                objFont = New Font(fontName, _
                                              watermarkFontSize, _
                                              FontStyle.Bold Or FontStyle.Italic, _
                                              GraphicsUnit.Pixel)
            ElseIf (BoldText Or ItalicText) = True Then
                If BoldText Then
                    objFont = New Font(fontName, _
                                                           watermarkFontSize, _
                                                           FontStyle.Bold, _
                                                           GraphicsUnit.Pixel)
                ElseIf ItalicText Then
                    objFont = New Font(fontName, _
                                                           watermarkFontSize, _
                                                           FontStyle.Italic, _
                                                           GraphicsUnit.Pixel)
                End If
            Else
                objFont = New Font(fontName, _
                                               watermarkFontSize, _
                                               FontStyle.Regular, _
                                               GraphicsUnit.Pixel)
            End If
        Catch objException As Exception
            ' If the font cannot be made in the requested style, this retries with the constructor
            ' that takes no style. An error here is not caught.
            objFont = New Font(fontName, _
                                           watermarkFontSize, _
                                           GraphicsUnit.Pixel)
        End Try

        Return objFont

    End Function

    ''' <summary>
    ''' Measures with the same rendering hints as the drawing code, since the hint changes the
    ''' measured widths.
    ''' </summary>
    Private Function GetWatermarkTextSize(ByVal WatermarkText As String, _
                                          ByVal objFont As System.Drawing.Font) As Size

        Dim WatermarkingTextSize As New Size(0, 0)
        Dim objMeasurementGraphics As Graphics = Nothing
        Dim measurementBitmap As New Bitmap(1, 1, PixelFormat.Format32bppArgb)
        objMeasurementGraphics = Graphics.FromImage(measurementBitmap)
        objMeasurementGraphics.PageUnit = GraphicsUnit.Pixel

        If (WatermarkAntialiseText) Then
            objMeasurementGraphics.SmoothingMode = SmoothingMode.AntiAlias
            objMeasurementGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objMeasurementGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Else
            objMeasurementGraphics.SmoothingMode = SmoothingMode.HighQuality
            objMeasurementGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            objMeasurementGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        End If

        Dim fmtStringFormat As New StringFormat(StringFormatFlags.MeasureTrailingSpaces)
        fmtStringFormat.Alignment = StringAlignment.Center
        fmtStringFormat.LineAlignment = StringAlignment.Center

        ' 10000 is the layout width, so lines longer than 10000 pixels wrap onto more lines.
        ' ToSize truncates, so 120.7 by 30.9 becomes 120 by 30.
        Dim textSize As Size = CType(objMeasurementGraphics.MeasureString(WatermarkText, _
                                                                          objFont, _
                                                                          10000, _
                                                                          fmtStringFormat), System.Drawing.SizeF).ToSize()

        objMeasurementGraphics.Dispose()
        measurementBitmap.Dispose()
        fmtStringFormat.Dispose()
        Return textSize

    End Function

    ''' <summary>
    ''' Returns the width and height of the box that a text-size rectangle covers once rotated.
    ''' Example: 200 by 50 at 90 degrees gives 50 by 200, and at 45 degrees about 177 by 177.
    ''' </summary>
    Private Function GetWatermarkBitmapSizeAfterRotateAndTranslateTransform(ByVal WatermarkAngleInDegrees As Integer, _
                                                                            ByVal WatermarkingTextSize As Size) As Size

        ' Only 0 and 360 skip the measuring. Other multiples of 360 go through the bitmap route.
        If WatermarkAngleInDegrees = 0 OrElse WatermarkAngleInDegrees = 360 Then
            Return WatermarkingTextSize
        End If

        Dim miniBMPSize As Size = New Size(0, 0)
        ' An empty measurement gives (0, 0).
        If (WatermarkingTextSize.Width < 1 OrElse WatermarkingTextSize.Height < 1) Then
            Return miniBMPSize
        End If

        'Create a bitmap the size of the text
        Dim newBMPWidth As Integer = WatermarkingTextSize.Width
        Dim newBMPHeight As Integer = WatermarkingTextSize.Height
        If (newBMPHeight < 1) Then newBMPHeight = 1
        If (newBMPWidth < 1) Then newBMPWidth = 1

        Dim miniBMP As Bitmap = New Bitmap(newBMPWidth, _
                                           newBMPHeight, _
                                           PixelFormat.Format32bppArgb)
        Dim miniBMPGraphics As Graphics = Graphics.FromImage(miniBMP)
        miniBMPGraphics.PageUnit = GraphicsUnit.Pixel

        'Apply the transform
        Dim AngleInRadians As Double = (WatermarkAngleInDegrees Mod 360) / 180 * Math.PI

        miniBMPGraphics.TranslateTransform(CInt((WatermarkingTextSize.Width + _
                                                 WatermarkingTextSize.Height * Math.Sin(AngleInRadians) - _
                                                 WatermarkingTextSize.Width * Math.Cos(AngleInRadians)) / 2), _
                                           CInt((WatermarkingTextSize.Height - _
                                                 WatermarkingTextSize.Height * Math.Cos(AngleInRadians) - _
                                                 WatermarkingTextSize.Width * Math.Sin(AngleInRadians)) / 2))

        miniBMPGraphics.RotateTransform(WatermarkAngleInDegrees)

        ' VisibleClipBounds is the bitmap area mapped back into world coordinates, so its size is
        ' the bounds of the rotated rectangle. The translation moves that area but does not change
        ' its size.
        miniBMPSize = miniBMPGraphics.VisibleClipBounds.Size.ToSize

        miniBMP.Dispose()
        miniBMP = Nothing
        miniBMPGraphics.Dispose()

        System.GC.Collect()

        Return miniBMPSize

    End Function

    ''' <summary>
    ''' In points mode WatermarkSize is returned as the font size itself. Otherwise it is a
    ''' percentage, clamped to 1..100, of the image width and height. The font is then scaled so the
    ''' rotated text fits inside that area, assuming the text size grows in proportion to the font
    ''' size.
    ''' </summary>
    Private Function GetFontSizeByHowManyLinesOfTextWillFill(ByVal watermarkText As String, _
                                                             ByVal watermarkFontName As String, _
                                                             ByVal watermarkAngleInDegrees As Integer, _
                                                             ByVal WatermarkSize As Integer) As Single

        If WatermarkIsFontSizeInPoints Then
            Return WatermarkSize
        End If

        If (WatermarkSize > 100) Then WatermarkSize = 100
        If (WatermarkSize < 1) Then WatermarkSize = 1

        'Create 100% size graphics
        Dim WatermarkMaxWidth As Integer = Convert.ToInt32((Watermarkingbitmap.Width * WatermarkSize) / 100)
        Dim WatermarkMaxHeight As Integer = Convert.ToInt32((Watermarkingbitmap.Height * WatermarkSize) / 100)

        'Calc how big the watermark will be to fill the requested area
        'at 100% font size
        Dim perfectFontSize As Single = 100.0
        Dim measurementFont As Font = GetFontFromFontName(watermarkFontName, perfectFontSize)
        Dim textSize As Size = GetWatermarkTextSize(watermarkText, measurementFont)
        Dim StringBMPSize As Size = GetWatermarkBitmapSizeAfterRotateAndTranslateTransform(watermarkAngleInDegrees, textSize)
        measurementFont.Dispose()

        'Font Scaling 
        Dim WidthScale As Double = (WatermarkMaxWidth / StringBMPSize.Width) * perfectFontSize
        Dim HeightScale As Double = (WatermarkMaxHeight / StringBMPSize.Height) * perfectFontSize
        If (WidthScale < HeightScale) Then
            Return CType(WidthScale, Single)
        Else
            Return CType(HeightScale, Single)
        End If

    End Function

#Region "Image Properties"

    ''' <summary>
    ''' Enum to define the location of the watermark on the image.
    ''' </summary>
    Public Enum WatermarkLocationConstants
        ''' <summary>
        ''' The tens digit is the grid cell number shown in the comments, read left to right and top
        ''' to bottom.
        ''' </summary>
        TopLeft = 10        ' 1 2 3
        MiddleLeft = 40     ' 4 5 6
        BottomLeft = 70     ' 7 8 9
        TopMiddle = 20
        MiddleMiddle = 50
        BottomMiddle = 80
        TopRight = 30
        MiddleRight = 60
        BottomRight = 90
    End Enum


    ''' <summary>
    ''' The name of the file that was used to create the Watermarkingbitmap.
    ''' </summary>
    ''' <value>Returns a value containing the watermarking full path and file name.</value>
    ''' <returns>Returns a value containing the watermarking full path and file name.</returns>
    Public Property FileName() As String
        Get
            Return WatermarkingFileName
        End Get
        Set(ByVal Value As String)
            WatermarkingFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Is the watermark font size in points or pixels. 
    ''' </summary>
    ''' <value>Whether the watermark font size is in points.</value>
    ''' <returns>Whether the watermark font size is in points.</returns>
    ''' <remarks>
    ''' true if points (screen independant), false if pixels.
    ''' </remarks>
    Public Property IsFontSizeInPoints() As Boolean
        Get
            Return WatermarkIsFontSizeInPoints
        End Get
        Set(ByVal Value As Boolean)
            WatermarkIsFontSizeInPoints = Value
        End Set
    End Property

    ''' <summary>
    ''' Antialias the watermark text or not.
    ''' </summary>
    ''' <value>Whether or not to antialias the watermark (true if yes, false if not).</value>
    ''' <returns>Returns whether or not the watermark is antialised (true if yes, false if not).</returns>
    Public Property AntialiseText() As Boolean
        Get
            Return WatermarkAntialiseText
        End Get
        Set(ByVal Value As Boolean)
            WatermarkAntialiseText = Value
        End Set
    End Property

    ''' <summary>
    ''' Make the watermark bold or not.
    ''' </summary>
    ''' <value>Whether or not to make the watermark bold or not (true if yes, false if not).</value>
    ''' <returns>Returns whether or not the watermark text is bold (true if yes, false if not).</returns>
    Public Property BoldText() As Boolean
        Get
            Return WatermarkBoldText
        End Get
        Set(ByVal Value As Boolean)
            WatermarkBoldText = Value
        End Set
    End Property

    ''' <summary>
    ''' Make the watermark text itialicised or not.
    ''' </summary>
    ''' <value>Whether or not to make the watermark text itialicised or not (true if yes, false if not).</value>
    ''' <returns>Returns whether or not the watermark text is italicised (true if yes, false if not).</returns>
    Public Property ItalicText() As Boolean
        Get
            Return WatermarkItalicText
        End Get
        Set(ByVal Value As Boolean)
            WatermarkItalicText = Value
        End Set
    End Property

    ''' <summary>
    ''' Is the watermark tiled on the x axis.
    ''' </summary>
    ''' <value>Whether or not the watermark text is tiled on the x axis.</value>
    ''' <returns>Whether or not the watermark text is tiled on the x axis.</returns>
    Public Property bTiledX() As Boolean
        Get
            Return WatermarkTiledX
        End Get
        Set(ByVal Value As Boolean)
            WatermarkTiledX = Value
        End Set
    End Property

    ''' <summary>
    ''' Is the watermark tiled on the y axis.
    ''' </summary>
    ''' <value>Whether or not the watermark text is tiled on the y axis.</value>
    ''' <returns>Whether or not the watermark text is tiled on the y axis.</returns>
    Public Property bTiledY() As Boolean
        Get
            Return WatermarkTiledY
        End Get
        Set(ByVal Value As Boolean)
            WatermarkTiledY = Value
        End Set
    End Property

#End Region

#Region "Image Methods"

    ''' <summary>
    ''' Get a bitmap containing the watermarking image.
    ''' </summary>
    ''' <returns>Returns a bitmap containing the watermarking image.</returns>
    Public Function GetWatermarkingImage() As Bitmap
        ' Returns the held bitmap itself, not a copy. The next Set call disposes it, so a caller
        ' that keeps it must copy it first.
        Return Watermarkingbitmap
    End Function

#End Region

End Class
End Namespace
