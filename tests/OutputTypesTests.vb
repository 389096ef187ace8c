Imports System.Windows.Forms

''' <summary>
''' Job 7: the output type's rename rule, set on the output tab and applied by the run: the new name
''' is the rename text and the counter, with the file name in place of the stub.
''' </summary>
Public Class OutputTypesTests
    <Fact>
    Public Sub RenameTextAndCounterNameTheOutputFile()
        Dim pictures As String = BatchRunTests.MakePicturesFolder()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            BatchRunTests.RunFromStartButton(form, Sub()
                                                       BatchRunTests.SetRenaming(form, True)
                                                       form.TextBox_NewFilename.Text = "wm_%file%_"
                                                       form.TextBox_NewFilenameCounter.Text = "007"
                                                   End Sub)
            Assert.True(form.CheckBox_RenameOutput.Checked)
            Dim saved As String = Assert.Single(BatchRunTests.SavedEntries(form))
            ' The name is split at backslashes, so on this platform the "/" before the file name stays.
            Assert.EndsWith("wm_/" & BatchRunTests.SourceName & "_007." & StringDecoder.ResolveString(512100623), saved)
        Finally
            BatchRunTests.CloseAfterRun(form)
        End Try
    End Sub
End Class
