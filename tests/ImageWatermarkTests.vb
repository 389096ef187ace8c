''' <summary>
''' Checks that a watermark image loaded from a file shows up in the watermark picture box at its
''' own size and color, and that loading a path whose file has since been deleted empties the box.
''' </summary>
Public Class ImageWatermarkTests
    <Fact>
    Public Sub ChosenImageIsShownAndAMissingOneClearsTheBox()
        ' A fresh GUID in the name keeps each run's temp file apart.
        Dim file As String = Path.Combine(Path.GetTempPath(), "logo" & Guid.NewGuid().ToString("N") & ".png")
        TestImages.Filled(40, 20, Color.Red).Save(file, Imaging.ImageFormat.Png)
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.loadImageWatermarkImage(file)
            Dim shown As Image = form.PictureBox_WatermarkImage.Image
            Assert.Equal(New Size(40, 20), shown.Size)
            Assert.True(TestImages.SameColor(Color.Red, CType(shown, Bitmap).GetPixel(5, 5)))
            ' The box holds a copy, so the file is not kept open.
            IO.File.Delete(file)
            form.loadImageWatermarkImage(file)
            Assert.Null(form.PictureBox_WatermarkImage.Image)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
