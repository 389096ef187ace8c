Imports System.Windows.Forms

Public Class SetupFilesTests
    ''' <summary>
    ''' The start opens the default setup file; File > Save writes it there and the next start reads
    ''' the same values back into the controls.
    ''' </summary>
    <Fact>
    Public Sub SaveWritesTheSetupAndTheNextStartOpensItIntoTheControls()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Dim setupFile As String = String.Empty
        Try
            form.GetWatermarkTextBox().Text = "setup round trip"
            form.SaveToolStripMenuItem.PerformClick()
            MainFormHost.Pump(100)
            setupFile = FileIO.SpecialDirectories.MyDocuments & StringDecoder.ResolveString(512099206)
            Assert.Contains("setup round trip", File.ReadAllText(setupFile))
            Assert.Contains(setupFile, form.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try

        Dim again As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Assert.Equal("setup round trip", again.GetWatermarkTextBox().Text)
        Finally
            MainFormHost.CloseMainForm(again)
        End Try
    End Sub

    ''' <summary>
    ''' File > New replaces the setup with an empty one: the controls go back to their defaults and
    ''' the title no longer names the old file.
    ''' </summary>
    <Fact>
    Public Sub NewEmptiesTheSetupAndTheTitle()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.GetWatermarkTextBox().Text = "to be dropped"
            Assert.Contains(StringDecoder.ResolveString(512099206), form.Text)

            form.NewToolStripMenuItem.PerformClick()
            MainFormHost.Pump(100)

            Assert.NotEqual("to be dropped", form.GetWatermarkTextBox().Text)
            Assert.DoesNotContain(StringDecoder.ResolveString(512099206), form.Text)
            Assert.EndsWith(StringDecoder.ResolveString(512099144) & StringDecoder.ResolveString(512105043), form.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
