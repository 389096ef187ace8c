Imports System.Windows.Forms

''' <summary>
''' Job 7: the output type's rename rule, set on the output tab and applied by the run: the new name
''' is the rename text and the counter, with the file name in place of the stub.
''' </summary>
Public Class OutputTypesTests
    <Fact>
    Public Sub RenameTextAndCounterNameTheOutputFile()
        Dim pictures As String = BatchRunTests.MakePicturesFolder()
        ' The name is split at backslashes, so on this platform the "/" after the rename text stays
        ' and the file goes into a folder named after the output folder, backslash and that text.
        Directory.CreateDirectory(Path.Combine(pictures, "wm_"))
        BatchRunTests.symlink(Path.GetFileName(pictures) & "/wm_", pictures & "\wm_")
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            BatchRunTests.RunFromStartButton(form, Sub()
                                                       BatchRunTests.SetRenaming(form, True)
                                                       form.TextBox_NewFilename.Text = "wm_%file%_"
                                                       form.TextBox_NewFilenameCounter.Text = "007"
                                                   End Sub)
            Assert.True(form.CheckBox_RenameOutput.Checked)
            Dim saved As String = Assert.Single(BatchRunTests.SavedEntries(form))
            Assert.EndsWith("wm_/" & BatchRunTests.SourceName & "_007." & StringDecoder.ResolveString(512100623), saved)
        Finally
            BatchRunTests.CloseAfterRun(form)
        End Try
    End Sub
End Class
