Imports System.Drawing.Imaging
Imports System.Runtime.Serialization

Public Class ImageToolsTests
    Private ReadOnly tools As New ImageTools

    ''' <summary>
    ''' Builds the one-item property list that ApplyExifOrientation reads, with the orientation
    ''' value in the first of the two bytes and zero in the second.
    ''' </summary>
    Private Function Orientation(ByVal value As Byte) As PropertyItem()
        ' PropertyItem has no public constructor, so an uninitialized instance is made and its
        ' fields are set by hand.
        Dim item As PropertyItem = CType(FormatterServices.GetUninitializedObject(GetType(PropertyItem)), PropertyItem)
        item.Id = 274
        item.Type = 3
        item.Len = 2
        item.Value = New Byte() {value, 0}
        Return New PropertyItem() {item}
    End Function

    Private Function MarkedCorner(Optional ByVal format As PixelFormat = PixelFormat.Format32bppArgb) As Bitmap
        ' 40 x 20, white with a red top-left pixel.
        Dim b As Bitmap = Filled(40, 20, Color.White, format)
        ' The single red pixel shows where the original top-left corner ends up after each
        ' transform.
        b.SetPixel(0, 0, Color.Red)
        Return b
    End Function

    <Fact>
    Public Sub ResizeKeepingAspectFitsTheLargerSide()
        ' Fitting 400 x 200 into 100 x 100 scales by the larger side, 100 / 400 = 0.25, which
        ' gives 100 x 50; the centre pixel (50, 25) must keep the fill color.
        Dim result As Bitmap = tools.ResizeBitmap(Filled(400, 200, Color.Blue), 100, 100, True, True)
        Assert.Equal(New Size(100, 50), result.Size)
        Assert.True(SameColor(Color.Blue, result.GetPixel(50, 25)))
    End Sub

    <Fact>
    Public Sub ResizeWithoutAspectStretchesToTheLimits()
        Dim result As Bitmap = tools.ResizeBitmap(Filled(400, 200, Color.Blue), 100, 100, False, False)
        Assert.Equal(New Size(100, 100), result.Size)
        ' A limit of 0 is no limit: that side keeps its size.
        Assert.Equal(New Size(100, 200), tools.ResizeBitmap(Filled(400, 200, Color.Blue), 100, 0, False, False).Size)
    End Sub

    <Fact>
    Public Sub ResizeKeepingAspectNeverEnlarges()
        Dim small As Bitmap = Filled(50, 40, Color.Blue)
        ' A 50 x 40 image already fits in 100 x 100, so the same instance comes back rather than
        ' an enlarged copy.
        Assert.Same(small, tools.ResizeBitmap(small, 100, 100, True, True))
        Assert.Equal(New Size(50, 40), small.Size)
    End Sub

    <Fact>
    Public Sub ResizeReplacingKeepsTheOriginalWhenAsked()
        Dim original As Bitmap = Filled(300, 300, Color.Blue)
        ' With a width limit of 0 and a height limit of 150, keeping aspect gives 150 x 150; the
        ' last argument decides whether the caller's variable keeps the original, and the second
        ' call with False sets it to Nothing.
        Dim result As Bitmap = tools.ResizeBitmapReplacing(original, 0, 150, True, False, True)
        Assert.Equal(New Size(150, 150), result.Size)
        Assert.NotNull(original)
        Assert.Equal(300, original.Width)
        tools.ResizeBitmapReplacing(original, 0, 150, True, False, False)
        Assert.Null(original)
    End Sub

    <Fact>
    Public Sub ExifOrientationSixTurnsClockwise()
        ' Orientation 6 is a quarter turn clockwise: 40 x 20 becomes 20 x 40, and the red corner
        ' at (0, 0) moves to the top-right pixel (19, 0).
        Dim result As Bitmap = tools.ApplyExifOrientation(MarkedCorner(), Orientation(6))
        Assert.Equal(New Size(20, 40), result.Size)
        Assert.True(SameColor(Color.Red, result.GetPixel(19, 0)))
    End Sub

    ' Mono's libgdiplus leaves 32 bpp images unflipped and fails turning 24 bpp ones, so the
    ' mirror cases use 24 bpp and the turning cases 32 bpp.
    <Theory>
    <InlineData(2, 39, 0, PixelFormat.Format24bppRgb)>
    <InlineData(3, 39, 19, PixelFormat.Format32bppArgb)>
    <InlineData(4, 0, 19, PixelFormat.Format24bppRgb)>
    Public Sub ExifOrientationMirrorsAndTurnsKeepingTheSize(ByVal value As Byte, ByVal x As Integer, ByVal y As Integer, ByVal format As PixelFormat)
        ' Traced on the 40 x 20 image: 2 mirrors left-right, so (0, 0) goes to (39, 0); 3 turns
        ' half way, giving (39, 19); 4 mirrors top-bottom, giving (0, 19).
        Dim result As Bitmap = tools.ApplyExifOrientation(MarkedCorner(format), Orientation(value))
        Assert.Equal(New Size(40, 20), result.Size)
        Assert.True(SameColor(Color.Red, result.GetPixel(x, y)))
    End Sub

    <Theory>
    <InlineData(5, 0, 0)>
    <InlineData(7, 19, 39)>
    <InlineData(8, 0, 39)>
    Public Sub ExifOrientationTransposesAndTurns(ByVal value As Byte, ByVal x As Integer, ByVal y As Integer)
        ' The sides swap to 20 x 40: 5 transposes, so (0, 0) stays put; 7 sends it to the far
        ' corner (19, 39); 8 turns counter-clockwise, giving the bottom-left pixel (0, 39).
        Dim result As Bitmap = tools.ApplyExifOrientation(MarkedCorner(), Orientation(value))
        Assert.Equal(New Size(20, 40), result.Size)
        Assert.True(SameColor(Color.Red, result.GetPixel(x, y)))
    End Sub

    <Fact>
    Public Sub ExifOrientationOneLeavesTheSameImage()
        Dim image As Bitmap = MarkedCorner()
        ' Orientation 1 needs no change, so the same instance is returned.
        Assert.Same(image, tools.ApplyExifOrientation(image, Orientation(1)))
    End Sub

    <Fact>
    Public Sub GrayscaleCopyUsesLumaWeights()
        ' Pure red weighted for luma is about 0.299 x 255 = 76, and the range 74 to 80 allows for
        ' rounding and slightly different weight sets.
        Dim result As Bitmap = tools.ToGrayscaleCopy(Filled(4, 4, Color.FromArgb(255, 0, 0)))
        Dim p As Color = result.GetPixel(2, 2)
        Assert.Equal(p.R, p.G)
        Assert.Equal(p.G, p.B)
        Assert.InRange(CInt(p.R), 74, 80)
    End Sub

    <Fact>
    Public Sub GrayscaleThresholdGivesBlackOrWhite()
        ' The black-or-white cut lies between 200 and 230: a gray of 200 turns black and a gray of
        ' 230 turns white.
        Assert.True(SameColor(Color.Black, tools.ToGrayscale(Filled(4, 4, Color.FromArgb(200, 200, 200))).GetPixel(1, 1)))
        Assert.True(SameColor(Color.White, tools.ToGrayscale(Filled(4, 4, Color.FromArgb(230, 230, 230))).GetPixel(1, 1)))
    End Sub
End Class
