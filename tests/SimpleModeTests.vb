Imports System.Windows.Forms

Public Class SimpleModeTests
    ''' <summary>
    ''' The start shows the advanced tabs and keeps the advanced minimum size, since the stored mode
    ''' is not simple; the simple tab's files button opens its files dialog.
    ''' </summary>
    <Fact>
    Public Sub AdvancedModeTabsSizeAndTheSimpleFilesDialog()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim tabs As List(Of TabPage) = form.TabControl_Main.TabPages.Cast(Of TabPage)().ToList()
            Assert.Contains(form.TabPage_Watermarks, tabs)
            Assert.Contains(form.TabPage_Destination, tabs)
            Assert.Equal(New Size(800, 600), form.MinimumSize)

            Dim shown As New List(Of String)
            Dim watcher As New Timer With {.Interval = 20}
            AddHandler watcher.Tick, Sub() shown.AddRange(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).Select(Function(f) f.GetType().Name))
            watcher.Start()
            MainFormHost.WhileAnswering(DialogResult.OK, Sub()
                                                             ' The simple tab is not shown in advanced mode, so its button's Click is raised.
                                                             GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.Button_SimpleFiles, {EventArgs.Empty})
                                                             MainFormHost.Pump(100)
                                                         End Sub)
            watcher.Dispose()
            Assert.Contains("FilesToBeWatermarkedInSimpleMode", shown)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    ''' <summary>
    ''' A text size above 100 kept in the setup, as a setup file from elsewhere may hold it, does
    ''' not stop the start: the simple tab's slider takes the watermark's transparency, and the
    ''' start steps after it run.
    ''' </summary>
    <Fact>
    Public Sub StartWithATextSizeAbove100SetsTheSliderToTheTransparency()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        ScreensTests.SetupOf(form).SetKeyValuePair(StringDecoder.ResolveString(512100001), "150", StringDecoder.ResolveString(513147143), form.ListBox_WatermarkProfiles.SelectedItem.ToString())
        form.NumericUpDown_WatermarkTransperancyPercent.Value = 40
        MainFormHost.CloseMainForm(form)

        Dim again As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Assert.Equal("150", ScreensTests.WatermarkValue(again, 512100001))
            Assert.Equal(40, again.TrackBar_SimpleTransperancy.Value)
            Assert.Equal(New Size(800, 600), again.MinimumSize)
            Assert.DoesNotContain(again.TabPage_Simple, again.TabControl_Main.TabPages.Cast(Of TabPage)())
        Finally
            MainFormHost.CloseMainForm(again)
        End Try
    End Sub
End Class
