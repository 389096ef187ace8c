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
End Class
