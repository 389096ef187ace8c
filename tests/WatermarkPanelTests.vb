Imports System.Windows.Forms

''' <summary>
''' The watermark panels follow the kind flags that SetupClass writes.
''' </summary>
Public Class WatermarkPanelTests
    <Fact>
    Public Sub SelectingAWatermarkShowsThePanelsOfItsKind()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            Dim list As CheckedListBox = form.ListBox_WatermarkProfiles
            Dim first As Integer = list.SelectedIndex
            WatermarkListTests.AddWatermarkThroughDialogs(form, "Image " & Guid.NewGuid().ToString("N").Substring(0, 6))
            Assert.True(form.GroupBox_UseImage.Visible)
            Assert.False(form.GroupBox_UseText.Visible)
            list.SelectedIndex = first
            Assert.True(form.GroupBox_UseText.Visible)
            Assert.False(form.GroupBox_UseImage.Visible)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    ''' <summary>
    ''' The border's colour and width can be set only while the border is on.
    ''' </summary>
    <Fact>
    Public Sub BorderColourAndWidthFollowTheBorderBox()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            form.GetCheckBox6().Checked = True
            Assert.True(form.GetButton13().Enabled)
            Assert.True(form.GetNumericUpDown5().Enabled)
            form.GetCheckBox6().Checked = False
            Assert.False(form.GetButton13().Enabled)
            Assert.False(form.GetNumericUpDown5().Enabled)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    ''' <summary>
    ''' Dented, grayscale image, size in pixels, text size in points, a typed text size and invert
    ''' 3D, set on one watermark, come back after another one was shown, stored under the keys the
    ''' run reads.
    ''' </summary>
    <Fact>
    Public Sub OptionsSetOnAWatermarkStickAndReachTheSetup()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            Dim list As CheckedListBox = form.ListBox_WatermarkProfiles
            Dim first As Integer = list.SelectedIndex
            WatermarkListTests.AddWatermarkThroughDialogs(form, "Options " & Guid.NewGuid().ToString("N").Substring(0, 6))
            Dim added As Integer = list.SelectedIndex
            form.CheckBox_3D.Checked = True
            Dim boxes As CheckBox() = {form.CheckBox_Dented, form.CheckBox_GrayScaleWatermarkImage, form.CheckBox_Invert3D}
            For Each box As CheckBox In boxes
                box.Checked = True
            Next
            form.RadioButton_ImageWatermarkInPixel.Checked = True
            form.RadioButton_SizeInPt.Checked = True
            ' A size typed below the box's range is taken as its minimum, shown and stored alike.
            form.NumericUpDown_TextSize.Text = "5"
            GetType(NumericUpDown).GetMethod("ValidateEditText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.NumericUpDown_TextSize, Nothing)

            list.SelectedIndex = first
            Assert.DoesNotContain(boxes, Function(box) box.Checked)
            Assert.True(form.RadioButton_ImageWatermarkInPct.Checked)
            Assert.True(form.RadioButton_SizeInPct.Checked)

            list.SelectedIndex = added
            Assert.All(boxes, Sub(box) Assert.True(box.Checked, box.Name))
            Assert.True(form.RadioButton_ImageWatermarkInPixel.Checked)
            Assert.True(form.RadioButton_SizeInPt.Checked)
            Assert.Equal(form.NumericUpDown_TextSize.Value.ToString(), ScreensTests.WatermarkValue(form, 512100001))
            For Each id As Integer In {513149294, 512104889, 513158671, 512112557, 513149174}
                Assert.Equal(ScreensTests.Checked, ScreensTests.WatermarkValue(form, id))
            Next
            Assert.NotEqual(ScreensTests.Checked, ScreensTests.WatermarkValue(form, 513158769))
            ' Each tile box shows its own text.
            Assert.Equal(StringDecoder.ResolveString(513161068), form.CheckBox_TiledVertically.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
