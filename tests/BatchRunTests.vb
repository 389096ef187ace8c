Imports System.Drawing.Imaging
Imports System.Windows.Forms

''' <summary>
''' The batch run from the main form's start button. The source and output folders are chosen
''' through the folder picker, which starts in My Pictures. The folder's files are found through the
''' program's file filter, a hidden value, so the image is named after that value's token.
''' </summary>
Public Class BatchRunTests
    Friend Shared ReadOnly SourceName As String = StringDecoder.ResolveString(512105270)
    Friend Shared ReadOnly PngOutputName As String = SourceName & "." & StringDecoder.ResolveString(512100623)

    Friend Shared Function MakePicturesFolder() As String
        Dim pictures As String = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        If Directory.Exists(pictures) Then Directory.Delete(pictures, True)
        Directory.CreateDirectory(pictures)
        Using source As New Bitmap(60, 40)
            Using g As Graphics = Graphics.FromImage(source)
                g.Clear(Color.SkyBlue)
            End Using
            source.Save(Path.Combine(pictures, SourceName), ImageFormat.Png)
        End Using
        Return pictures
    End Function

    ''' <summary>
    ''' Adds My Pictures as source and output folder, picks PNG, lists watermarked files in the log
    ''' tab, runs the option step and then the start button.
    ''' </summary>
    Friend Shared Sub RunFromStartButton(ByVal form As eg.WatermarkImage_MainForm, ByVal setOptions As Action)
        MainFormHost.WhileAnswering(DialogResult.OK, Sub()
                                                         form.TabControl_Main.SelectedTab = form.TabPage_Source
                                                         MainFormHost.Pump(100)
                                                         form.Button_AddSourceDir.PerformClick()
                                                         form.TabControl_Main.SelectedTab = form.TabPage_Destination
                                                         MainFormHost.Pump(100)
                                                         form.ComboBox_OutputFormat.SelectedIndex = 1
                                                         form.Button_DestinationDirSelect.PerformClick()
                                                         form.LogWatermarks_CheckBox.Checked = True
                                                         setOptions()
                                                         form.button_start.PerformClick()
                                                         MainFormHost.Pump()
                                                     End Sub)
    End Sub

    ''' <summary>
    ''' Leaves the setup, which the next start reads again, as the form wrote it: no sources, no
    ''' renaming. Then closes the form.
    ''' </summary>
    Friend Shared Sub CloseAfterRun(ByVal form As eg.WatermarkImage_MainForm)
        SetRenaming(form, False)
        form.TabControl_Main.SelectedTab = form.TabPage_Source
        MainFormHost.Pump(100)
        form.Button_RemoveAll.PerformClick()
        MainFormHost.CloseMainForm(form)
    End Sub

    ''' <summary>
    ''' A click on the rename box turns renaming on or off; the setup keeps it between starts.
    ''' </summary>
    Friend Shared Sub SetRenaming(ByVal form As eg.WatermarkImage_MainForm, ByVal renaming As Boolean)
        If form.CheckBox_RenameOutput.Checked <> renaming Then
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.CheckBox_RenameOutput, {EventArgs.Empty})
        End If
    End Sub

    Friend Shared Function SavedEntries(ByVal form As eg.WatermarkImage_MainForm) As List(Of String)
        Return form.LogErrorText_ListBox.Items.Cast(Of String)().Where(Function(item) item.StartsWith(StringDecoder.ResolveString(512101353))).ToList()
    End Function

    ''' <summary>Reads the file back as the 60 x 40 source image the run watermarked.</summary>
    Friend Shared Sub AssertImageFile(ByVal fileName As String)
        Using saved As Image = Image.FromFile(fileName)
            Assert.Equal(New Size(60, 40), saved.Size)
        End Using
    End Sub

    <Fact>
    Public Sub StartButtonSavesEachSourceImageUnderTheOutputTypesFolderAndFormat()
        Dim pictures As String = MakePicturesFolder()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            RunFromStartButton(form, Sub() SetRenaming(form, False))
            Dim saved As String = Assert.Single(SavedEntries(form))
            Assert.Equal(StringDecoder.ResolveString(512101353) & Path.Combine(pictures, PngOutputName), saved)
            Assert.Equal(1, form.ProgressBar_Main.Maximum)
            AssertImageFile(Path.Combine(pictures, PngOutputName))
        Finally
            CloseAfterRun(form)
        End Try
    End Sub

    <Fact>
    Public Sub AnOutputFileThatExistsIsSkippedAndKept()
        Dim pictures As String = MakePicturesFolder()
        Dim existing As String = Path.Combine(pictures, PngOutputName)
        File.WriteAllText(existing, "kept")
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            RunFromStartButton(form, Sub() SetRenaming(form, False))
            Assert.Empty(SavedEntries(form))
            Assert.Equal("kept", File.ReadAllText(existing))
        Finally
            CloseAfterRun(form)
        End Try
    End Sub
End Class
