Imports System.Drawing.Imaging

''' <summary>
''' Tests the Watermarker engine directly on solid test bitmaps, with no form involved. Each test
''' applies a text, image, colour-key, tiled or relief watermark and counts or samples pixels to
''' check where the mark landed and how its colour was blended. At builds the placement value that
''' each call takes, and Text fixes every text argument except position and opacity. The final test
''' checks the anchor arithmetic of ComputeWatermarkOffset with worked sizes.
''' </summary>
Public Class WatermarkerTests
    ''' <summary>
    ''' xUnit creates a new test class instance for each test, so each test gets its own engine.
    ''' </summary>
    Private ReadOnly engine As New Watermarker

    Private Function At(ByVal position As Watermarker.watermarkPositionEnum) As Watermarker.watermarkLocation
        ' watermarkLocation is a value type, since its field is set without New, so offsets stay
        ' zero unless a test sets them.
        Dim place As Watermarker.watermarkLocation
        place.watermarkPosition = position
        Return place
    End Function

    Private Function Text(ByVal photo As Bitmap, ByVal position As Watermarker.watermarkPositionEnum, ByVal opacity As Integer) As Bitmap
        ' The text and every other argument stay fixed, so only position and opacity change
        ' between tests.
        Return engine.ApplyTextWatermark(photo, "WWW", 0, FontFamily.GenericSansSerif.Name, Color.Black.ToArgb(), 0, _
                                         Watermarker.TextEffect.Normal, 0, 30, At(position), opacity, False, True, False, False, False, False)
    End Function

    <Fact>
    Public Sub TextWatermarkMarksOnlyWhereItsPositionSays()
        Dim photo As Bitmap = Text(Filled(300, 200, Color.White), Watermarker.watermarkPositionEnum.LowerRight, 0)
        ' With LowerRight on 300×200, the text must fall inside the lower-right quadrant: more
        ' than 50 pixels change there, and the top half and the left half stay white.
        Assert.True(CountDiffering(photo, New Rectangle(150, 100, 150, 100), Color.White) > 50)
        Assert.Equal(0, CountDiffering(photo, New Rectangle(0, 0, 300, 100), Color.White))
        Assert.Equal(0, CountDiffering(photo, New Rectangle(0, 0, 150, 200), Color.White))
    End Sub

    <Fact>
    Public Sub TextWatermarkOpacityLightensTheText()
        Dim solid As Bitmap = Text(Filled(300, 200, Color.White), Watermarker.watermarkPositionEnum.CenterCenter, 0)
        Dim faded As Bitmap = Text(Filled(300, 200, Color.White), Watermarker.watermarkPositionEnum.CenterCenter, 50)
        Dim darkestSolid As Integer = 255
        Dim darkestFaded As Integer = 255
        For y As Integer = 0 To 199
            For x As Integer = 0 To 299
                darkestSolid = Math.Min(darkestSolid, CInt(solid.GetPixel(x, y).R))
                darkestFaded = Math.Min(darkestFaded, CInt(faded.GetPixel(x, y).R))
            Next
        Next
        ' At opacity 0 the text is near black, so its darkest red is below 20.
        Assert.True(darkestSolid < 20)
        ' At opacity 50, black over white ends up near the middle, about 128, so the darkest red
        ' must lie between 110 and 145.
        Assert.InRange(darkestFaded, 110, 145)
    End Sub

    <Fact>
    Public Sub ImageOverlayWithOpacityBlendsAtItsPosition()
        Dim stamp As Bitmap = engine.ApplyOpacity(Filled(20, 20, Color.Red), 40, Color.Blue)
        Dim photo As Bitmap = engine.OverlayAtLocation(Filled(100, 100, Color.White), stamp, 40, At(Watermarker.watermarkPositionEnum.CenterCenter), False, False)
        ' 40 % transparency keeps alpha 153: white under red gives about 255 × 102 / 255 = 102 green.
        Dim inside As Color = photo.GetPixel(50, 50)
        Assert.Equal(255, CInt(inside.R))
        Assert.InRange(CInt(inside.G), 95, 110)
        ' A 20 px stamp centred in 100 px starts at (100 − 20) / 2 = 40, so rows 0 to 39 stay
        ' white and exactly 20 × 20 = 400 pixels change.
        Assert.Equal(0, CountDiffering(photo, New Rectangle(0, 0, 100, 40), Color.White))
        Assert.Equal(400, CountDiffering(photo, New Rectangle(0, 0, 100, 100), Color.White))
    End Sub

    <Fact>
    Public Sub ImageOverlayWithColorKeyLeavesKeyedPixelsOut()
        Dim key As Color = Color.FromArgb(255, 0, 255)
        Dim stamp As Bitmap = Filled(20, 10, key)
        Using g As Graphics = Graphics.FromImage(stamp)
            g.FillRectangle(Brushes.Blue, 0, 0, 10, 10)
        End Using
        ' UpperRight on a 60 px width puts the 20 px stamp at columns 40 to 59 and rows 0 to 9.
        Dim photo As Bitmap = engine.OverlayWithColorKey(Filled(60, 40, Color.White), stamp, key, 0, At(Watermarker.watermarkPositionEnum.UpperRight), False, False)
        ' Column 45 lies in the stamp's blue left half, and column 55 lies in its keyed right
        ' half, which leaves the white photo showing.
        Assert.True(SameColor(Color.Blue, photo.GetPixel(45, 5)))
        Assert.True(SameColor(Color.White, photo.GetPixel(55, 5)))
        ' Only the 10×10 blue half is drawn, so exactly 100 pixels change.
        Assert.Equal(100, CountDiffering(photo, New Rectangle(0, 0, 60, 40), Color.White))
    End Sub

    <Fact>
    Public Sub TiledOverlayCoversTheWholePhoto()
        ' Tiling in both directions covers the 50×30 photo exactly, with 5 × 3 tiles of 10 px, so
        ' all 1500 pixels turn green.
        Dim photo As Bitmap = engine.OverlayAtLocation(Filled(50, 30, Color.White), Filled(10, 10, Color.Green), 0, At(Watermarker.watermarkPositionEnum.UserDefined), True, True)
        Assert.Equal(50 * 30, CountDiffering(photo, New Rectangle(0, 0, 50, 30), Color.White))
    End Sub

    <Theory>
    <InlineData(PixelFormat.Format24bppRgb)>
    <InlineData(PixelFormat.Format32bppArgb)>
    Public Sub ReliefOverlayBrightensOnlyUnderTheKeptShape(ByVal format As PixelFormat)
        ' A white stamp keyed out on white leaves a black square; its flat inside gets
        ' Brightness 20 × 2.55 = 51 added, and nothing outside the square changes.
        Dim stamp As Bitmap = Filled(30, 30, Color.White)
        Using g As Graphics = Graphics.FromImage(stamp)
            g.FillRectangle(Brushes.Black, 10, 10, 10, 10)
        End Using
        Dim photo As Bitmap = engine.OverlayAtLocationWithColorKeyTiled(Filled(60, 50, Color.FromArgb(120, 90, 60), format), stamp, Color.White, 20, 0, _
                                                                        At(Watermarker.watermarkPositionEnum.UpperLeft), False, False, True)
        ' The result keeps the photo's pixel format, for both the 24-bit and the 32-bit case.
        Assert.Equal(format, photo.PixelFormat)
        ' Inside the black square each channel gains 51: 120 + 51 = 171, 90 + 51 = 141 and 60 + 51
        ' = 111.
        Assert.True(SameColor(Color.FromArgb(171, 141, 111), photo.GetPixel(15, 15)))
        ' Pixel (5,5) sits in the stamp's keyed white border, so it keeps the photo colour.
        Assert.True(SameColor(Color.FromArgb(120, 90, 60), photo.GetPixel(5, 5)))
        ' Columns 30 and beyond, and rows 30 and beyond, lie outside the 30×30 stamp at the upper
        ' left, so none of them may change.
        Assert.Equal(0, CountDiffering(photo, New Rectangle(30, 0, 30, 50), Color.FromArgb(120, 90, 60)))
        Assert.Equal(0, CountDiffering(photo, New Rectangle(0, 30, 60, 20), Color.FromArgb(120, 90, 60)))
    End Sub

    <Fact>
    Public Sub ReliefOverlayDarkensWithoutLighten()
        Dim stamp As Bitmap = Filled(30, 30, Color.White)
        Using g As Graphics = Graphics.FromImage(stamp)
            g.FillRectangle(Brushes.Black, 10, 10, 10, 10)
        End Using
        Dim photo As Bitmap = engine.OverlayAtLocationWithColorKeyTiled(Filled(60, 50, Color.FromArgb(128, 128, 128), PixelFormat.Format24bppRgb), stamp, Color.White, 20, 50, _
                                                                        At(Watermarker.watermarkPositionEnum.UpperLeft), False, False, False)
        ' Opacity 50 halves the 51 to 25.5, which the Int16 rounds to 26: 128 - 26 = 102.
        Assert.True(SameColor(Color.FromArgb(102, 102, 102), photo.GetPixel(15, 15)))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ReliefOverlayPartlyOffThePhotoBlendsThePartOnIt(ByVal smooth As Boolean)
        ' A black stamp keyed on white is kept whole; moved 5 px past the left edge, its columns
        ' left of the photo are skipped and the rest still gets the 51 of Brightness 20.
        Dim place As Watermarker.watermarkLocation = At(Watermarker.watermarkPositionEnum.UpperLeft)
        place.offsetX = -5
        Dim photo As Bitmap
        If smooth Then
            photo = engine.OverlayAtLocationWithColorKey(Filled(60, 50, Color.FromArgb(120, 90, 60), PixelFormat.Format24bppRgb), Filled(30, 30, Color.Black), Color.White, 20, 0, place, False, False)
        Else
            photo = engine.OverlayAtLocationWithColorKeyTiled(Filled(60, 50, Color.FromArgb(120, 90, 60), PixelFormat.Format24bppRgb), Filled(30, 30, Color.Black), Color.White, 20, 0, place, False, False, True)
        End If
        ' The smooth method darkens by 51 (120 − 51 = 69, 90 − 51 = 39, 60 − 51 = 9), while the
        ' tiled method with lighten on brightens by 51.
        Dim expected As Color = If(smooth, Color.FromArgb(69, 39, 9), Color.FromArgb(171, 141, 111))
        ' Column 0 shows that the part of the stamp on the photo is blended even though its
        ' leftmost columns are cut off.
        Assert.True(SameColor(expected, photo.GetPixel(0, 5)))
        Assert.True(SameColor(expected, photo.GetPixel(23, 20)))
        ' Column 23 is the last one changed, and column 24 keeps the photo colour.
        Assert.True(SameColor(Color.FromArgb(120, 90, 60), photo.GetPixel(24, 20)))
    End Sub

    <Fact>
    Public Sub ComputeWatermarkOffsetAddsOffsetsToTheAnchor()
        Dim place As Watermarker.watermarkLocation = At(Watermarker.watermarkPositionEnum.CenterCenter)
        place.offsetX = 5
        place.offsetY = -5
        ' Centre on 800×600 with a 200×50 mark gives (800 − 200) / 2 + 5 = 305 and (600 − 50) / 2
        ' − 5 = 270.
        Dim coord As Watermarker.Offset = engine.ComputeWatermarkOffset(800, 600, 200, 50, place)
        Assert.Equal(305, coord.X)
        Assert.Equal(270, coord.Y)
        coord = engine.ComputeWatermarkOffset(800, 600, 200, 50, At(Watermarker.watermarkPositionEnum.LowerRight))
        ' LowerRight puts the mark flush with the corner: 800 − 200 = 600 and 600 − 50 = 550.
        Assert.Equal(600, coord.X)
        Assert.Equal(550, coord.Y)
    End Sub
End Class
