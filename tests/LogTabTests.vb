Imports System.Windows.Forms

''' <summary>
''' The log tab lists what the run logs, and its button copies the list to the clipboard.
''' </summary>
Public Class LogTabTests
    <Fact>
    Public Sub CopyButtonPutsTheRunsLogLinesOnTheClipboard()
        BatchRunTests.MakePicturesFolder()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            BatchRunTests.RunFromStartButton(form, Sub() BatchRunTests.SetRenaming(form, False))
            Dim saved As String = Assert.Single(BatchRunTests.SavedEntries(form))
            form.TabControl_Main.SelectedTab = form.TabPage_Log
            Clipboard.Clear()
            form.CopyToClipboard_Button.PerformClick()
            Assert.Contains(saved & StringDecoder.ResolveString(513151849), Clipboard.GetText())
        Finally
            BatchRunTests.CloseAfterRun(form)
        End Try
    End Sub
End Class
