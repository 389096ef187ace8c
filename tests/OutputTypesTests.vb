Imports System.Windows.Forms

''' <summary>
''' The output type's rename rule, set on the output tab and applied by the run: the new name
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
            Assert.True(form.TextBox_NewFilename.Enabled)
            Dim output As String = Path.Combine(pictures, "wm_" & BatchRunTests.SourceName & "_007." & StringDecoder.ResolveString(512100623))
            Assert.Equal(StringDecoder.ResolveString(512101353) & output, Assert.Single(BatchRunTests.SavedEntries(form)))
            BatchRunTests.AssertImageFile(output)
        Finally
            BatchRunTests.CloseAfterRun(form)
        End Try
    End Sub
End Class
