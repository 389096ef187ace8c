Imports System.Windows.Forms

Public Class WindowPlacementTests
    ''' <summary>
    ''' Closing stores the window's size and place; the next start restores them.
    ''' </summary>
    <Fact>
    Public Sub SizeAndPlaceAreSavedOnCloseAndRestoredAtTheNextStart()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        form.Bounds = New Rectangle(33, 44, 910, 640)
        ' Lets the preview that the resize starts finish before the close.
        MainFormHost.Pump(1500)
        MainFormHost.CloseMainForm(form)
        Assert.Equal(910, SettingsAccess.GetSettings().Width)
        Assert.Equal(33, SettingsAccess.GetSettings().LocationX)

        Dim again As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Assert.Equal(New Rectangle(33, 44, 910, 640), again.Bounds)
            Assert.Equal(FormWindowState.Normal, again.WindowState)
        Finally
            MainFormHost.CloseMainForm(again)
            SettingsAccess.GetSettings().Reset()
        End Try
    End Sub

    ''' <summary>
    ''' A stored place outside the screen's working area is not used.
    ''' </summary>
    <Fact>
    Public Sub APlaceOffTheScreenIsNotRestored()
        SettingsAccess.GetSettings().LocationX = Screen.PrimaryScreen.WorkingArea.Width + 10
        SettingsAccess.GetSettings().LocationY = 44
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Assert.True(form.Left < Screen.PrimaryScreen.WorkingArea.Width)
        Finally
            MainFormHost.CloseMainForm(form)
            SettingsAccess.GetSettings().Reset()
        End Try
    End Sub
End Class
