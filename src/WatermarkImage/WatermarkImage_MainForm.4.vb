' Code-behind for the watermark form that reacts to option controls, keeps the watermark image
' loaded and previewed, and parses hex colour strings. Most handlers follow one order: update
' dependent control states, persist the new value through macro.saveVariableSetting, then call
' setStartButtonStatus so the start button reflects the change. The last source and destination
' folders go through the two properties, which seed the file and folder dialogs and are updated
' from the user's picks. Selection state in multiSelectionImageList is dropped on mode changes
' only while macro.isRunning() is false, so a run in progress keeps its images.
Namespace WatermarkImage

Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

#Region " Controls "

    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboboxDateFormatString As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents checkboxCopySourceToCopySourceFolderImages As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents buttonCopySourceFolderImages_FinalDestinationFolder As System.Windows.Forms.Button
    Friend WithEvents textboxCopySourceFolderImages_FinalDestinationFolder As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents checkboxEnableWatermarking As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents labelSelectImagesCount As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents listboxImageList As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button

#End Region

#Region " Properties "

    Public Property lastSourceFolder() As String
        Get
            ' The getter passes the stored value through ApplicationSettings before returning it,
            ' while the setter writes the raw value under the same key, so a value set here is not
            ' necessarily read back unchanged.
            Return (ApplicationSettings(getHKEYValueString("STRING_DEFAULT_SOURCE_FOLDER")))
        End Get
        Set(value As String)
            setHKEYValueString("STRING_DEFAULT_SOURCE_FOLDER", value)
        End Set
    End Property

    Public Property lastDestinationFolder() As String
        Get
            Return (ApplicationSettings(getHKEYValueString("STRING_DEFAULT_DESTINATION_FOLDER")))
        End Get
        Set(value As String)
            setHKEYValueString("STRING_DEFAULT_DESTINATION_FOLDER", value)
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub radioSelectImageMode_changed()
        ' A running macro owns the current selection, so it is cleared only when idle; Nothing is
        ' the "no selection" state that showSelectedImageCount reports.
        If macro.isRunning() = False Then
            multiSelectionImageList = Nothing
        End If
    End Sub

    Private Sub showSelectedImageCount()
        ' Nothing and a populated list are the only two states handled here; an empty non-Nothing
        ' list takes the count branch.
        If multiSelectionImageList Is Nothing Then
            labelSelectImagesCount.Text = "No Images Selected"
        Else
            labelSelectImagesCount.Text = "Selected Images" & multiSelectionImageList.Count & "images"
        End If
    End Sub

    ''' <summary>
    ''' Runs when the copy checkbox changes. The sub-option is enabled only while copying is on. That state is
    ''' set before the sub-option handler runs below, so both checkbox values are saved together.
    ''' </summary>
    Private Sub checkboxCopySourceFolderImages_checkedChanged(
        sender As Object,
        e As EventArgs) _
        Handles checkboxCopySourceFolderImages.CheckedChanged
        If checkboxCopySourceFolderImages.Checked = True Then
            checkboxCopySourceToCopySourceFolderImages.Enabled = True
        Else
            checkboxCopySourceToCopySourceFolderImages.Enabled = False
        End If

        ' Saved with only the key and value, unlike the sibling handlers, which also pass the
        ' default destination folder key and value.
        macro.saveVariableSetting("STRING_L440TZG",
                                  checkboxCopySourceFolderImages.Checked)

        ' Changing Enabled does not raise CheckedChanged on the sub-option, so its handler is
        ' called directly to save its value and refresh the start button.
        radioCopySourceToCopySourceFolderImages_checkedChanged(sender, e)

        radioSelectImageMode_changed()
        ' Runs after the selection may have been cleared, so the start button state sees the reset
        ' list.
        setStartButtonStatus()
    End Sub

    Private Sub buttonCopySourceFolderImages_FinalDestinationFolder_Click(
        sender As Object,
        e As EventArgs) _
        Handles buttonCopySourceFolderImages_FinalDestinationFolder.Click
        Dim dialogResult As DialogResult
        Dim currentFolder As String = lastDestinationFolder

        ' An empty stored folder leaves the dialog at its own default path.
        If currentFolder <> String.Empty Then
            Try
                folderBrowserDialog.SelectedPath = currentFolder
            Catch ex As Exception
                ' If the stored path is rejected by the dialog, the textbox is blanked rather than
                ' the stored folder, so the save below records an empty destination unless the
                ' user picks one.
                textboxCopySourceFolderImages_FinalDestinationFolder.Text = String.Empty
            End Try
        End If

        dialogResult = folderBrowserDialog.ShowDialog(Me)

        If dialogResult = Windows.Forms.DialogResult.OK Then
            textboxCopySourceFolderImages_FinalDestinationFolder.Text = (
                folderBrowserDialog.SelectedPath)

            ' Remembered only on OK, so cancelling keeps the previous folder for the next time the
            ' dialog opens.
            lastDestinationFolder = folderBrowserDialog.SelectedPath
        End If

        ' Saved whether or not the dialog was confirmed, so a cancel re-saves the current textbox
        ' text.
        macro.saveVariableSetting("STRING_L25E6CH",
                                  textboxCopySourceFolderImages_FinalDestinationFolder.Text,
                                  "STRING_DEFAULT_DESTINATION_FOLDER",
                                  defaultDestinationFolder)

        setStartButtonStatus()
    End Sub

    Private Sub radioCopySourceToCopySourceFolderImages_checkedChanged(
        sender As Object,
        e As EventArgs) _
        Handles checkboxCopySourceToCopySourceFolderImages.CheckedChanged
        ' Also called directly from the copy checkbox handler, so this save runs both on its own
        ' clicks and whenever the parent option toggles.
        macro.saveVariableSetting("STRING_L440TZO",
                                  checkboxCopySourceToCopySourceFolderImages.Checked,
                                  "STRING_DEFAULT_DESTINATION_FOLDER",
                                  defaultDestinationFolder)

        setStartButtonStatus()
    End Sub

    Private Sub checkboxEnableWatermarking_checkChanged()
        '-------------------------------------------------
        '  enable or disable all of the controls that 
        '  depend on watermarking being enabled
        '-------------------------------------------------
        If checkboxEnableWatermarking.Checked = True Then
            CheckBox3.Enabled = True
            MaskedTextBox1.Enabled = True
            MaskedTextBox2.Enabled = True

            ' The placeholder is only written into empty boxes; disabling leaves whatever text is
            ' there untouched.
            If MaskedTextBox1.Text = String.Empty Then
                MaskedTextBox1.Text = "Not selected"
            End If

            If MaskedTextBox2.Text = String.Empty Then
                MaskedTextBox2.Text = "Not selected"
            End If
        Else
            CheckBox3.Enabled = False
            MaskedTextBox1.Enabled = False
            MaskedTextBox2.Enabled = False
        End If
    End Sub

    Private Sub checkboxEnableWatermarking_checkedChanged(
        sender As Object,
        e As EventArgs) _
        Handles checkboxEnableWatermarking.CheckedChanged
        ' Control states are updated before the preview is redrawn, and the setting is saved last.
        checkboxEnableWatermarking_checkChanged()
        renderPreviewOfWatermarkImage()

        macro.saveVariableSetting("STRING_L26800U",
                                  checkboxEnableWatermarking.Checked,
                                  "STRING_DEFAULT_DESTINATION_FOLDER",
                                  defaultDestinationFolder)
    End Sub

    Private Sub buttonSelectWatermarkImageFilename_Click(
        sender As Object,
        e As EventArgs)
        Dim dialogResult As DialogResult

        ' Several image types share one filter entry, so all are listed together under a single
        ' label.
        openFileDialog.Filter = "JPEG Images|*.JPG;*.JPEG;*.ASP;*.JPE;*.GIF;*.PNG"
        openFileDialog.FileName = String.Empty
        openFileDialog.InitialDirectory = lastSourceFolder

        ' The folder of the current watermark path overrides lastSourceFolder; for
        ' "C:\wm\logo.png" LastIndexOf gives 5 and the substring is "C:\wm", which is then passed
        ' through ApplicationSettings.
        If [textboxWatermarkImageFilename].Text <> String.Empty Then
            Try
                ' A backslash at index 0 or none at all leaves InitialDirectory at
                ' lastSourceFolder; any error while deriving the folder is ignored with the same
                ' result.
                If [textboxWatermarkImageFilename].Text <>
                    String.Empty AndAlso
                    [textboxWatermarkImageFilename].Text.IndexOf(
                    "\") > 0 Then
                    openFileDialog.InitialDirectory =
                        ApplicationSettings([textboxWatermarkImageFilename].Text.Substring(
                        0,
                        [textboxWatermarkImageFilename].Text.LastIndexOf(
                        "\")))
                End If
            Catch ex As Exception

            End Try
        End If

        dialogResult = openFileDialog.ShowDialog(Me)

        If dialogResult = Windows.Forms.DialogResult.OK Then
            [textboxWatermarkImageFilename].Text = (
                openFileDialog.FileName)

            If openFileDialog.FileName.LastIndexOf(
                "\") > 0 Then
                ' Only the folder part of the chosen file is kept, using the same last-backslash
                ' split as above.
                lastSourceFolder = openFileDialog.FileName.Substring(
                    0,
                    openFileDialog.FileName.LastIndexOf(
                    "\"))
            End If
        End If

        ' Runs even when the dialog was cancelled, re-saving and reloading the unchanged filename.
        macro.saveVariableSetting("STRING_L2698H5",
                                  [textboxWatermarkImageFilename].Text,
                                  "STRING_DEFAULT_SOURCE_FOLDER",
                                  defaultSourceFolder)

        '----------------------------------------------------
        '  we have changed the filename of the watermark
        '  so let's preload it up for performance of the
        '  program in future iterations
        '----------------------------------------------------
        loadImageWatermarkImage(
            [textboxWatermarkImageFilename].Text)

        renderPreviewOfWatermarkImage()
    End Sub

    Public Sub loadImageWatermarkImage(filename As String)
        Try
            ' An empty name or a missing file returns without touching the currently loaded image
            ' or its preview.
            If filename = String.Empty Then
                Exit Sub
            Else
                If My.Computer.FileSystem.FileExists(filename) Then

                    Dim tempImage As Image = Image.FromFile(filename)
                    ' The image is copied into a new Bitmap so the one from Image.FromFile, which
                    ' keeps its file locked, can be disposed and the file released.
                    Dim newWatermarkImage As New Bitmap(tempImage)
                    If loadedImageWatermarkImage IsNot Nothing Then
                        ' The old image is disposed only after the new copy exists, so a failed
                        ' load keeps the previous watermark in place.
                        loadedImageWatermarkImage.Dispose()
                    End If
                    loadedImageWatermarkImage = newWatermarkImage
                    If tempImage IsNot Nothing Then
                        tempImage.Dispose()
                    End If
                    tempImage = Nothing
                    GC.Collect()

                    If Not loadedImageWatermarkImage Is Nothing Then
                        Dim oldPreviewImage As Image = imageWatermarkImage.Image
                        ' The preview box gets its own copy, so disposing either the loaded image
                        ' or the preview never invalidates the other; the previous preview image
                        ' is disposed only after it has been replaced.
                        imageWatermarkImage.Image = New Bitmap(loadedImageWatermarkImage)
                        If oldPreviewImage IsNot Nothing Then
                            oldPreviewImage.Dispose()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure while reading or copying the file is reported here instead of
            ' propagating to the caller.
            showSomethingWentWrongForDefect(ex)
        End Try
    End Sub

    Public Sub renderPreviewOfWatermarkImage()
        ' The size and operation labels follow previewImageWatermarkImage, a separate field from
        ' loadedImageWatermarkImage set by the loader above.
        If previewImageWatermarkImage Is Nothing Then
            labelWatermarkImageWidth.Enabled = False
            labelWatermarkImageHeight.Enabled = False
            labelWatermarkCommonOperations.Enabled = False
        Else
            labelWatermarkImageWidth.Enabled = True
            labelWatermarkImageHeight.Enabled = True
            labelWatermarkCommonOperations.Enabled = True
        End If

        Try
            setStartButtonStatus()

            ' Redrawing the source preview is skipped while a macro runs, but the start button
            ' status is still refreshed.
            If macro.isRunning() = False Then
                renderPreviewOfSourceImage()
            End If
        Catch ex As Exception
            showSomethingWentWrongForDefect(ex)
        End Try
    End Sub

    Public Function HexToColor(HexColor As String) As Color

        Dim redValue As Double
        Dim blueValue As Double
        Dim greenValue As Double

        Dim colorResult As Color

        ' Accepts "#RRGGBB" or "RRGGBB"; every "#" is removed before parsing.
        Dim hexColorAdjusted As String = HexColor
        hexColorAdjusted = Replace(
            hexColorAdjusted,
            "#",
            String.Empty)

        ' A Nothing result after the replace, or fewer than six characters, yields opaque black
        ' instead of an exception from Substring.
        If hexColorAdjusted Is Nothing Then
            Return Color.FromArgb(
                CInt(0),
                CInt(0),
                CInt(0))
        End If

        If hexColorAdjusted.Length < 6 Then
            Return Color.FromArgb(
                CInt(0),
                CInt(0),
                CInt(0))
        End If

        If hexColorAdjusted.Length < 6 Then
            Return Color.FromArgb(
                CInt(0),
                CInt(0),
                CInt(0))
        End If

        ' Each two-character pair is read as hex by Val with the "&H" prefix; for "#FF8000" the
        ' pairs give 255, 128 and 0, passed in order as the red, green and blue arguments,
        ' producing Color.FromArgb(255, 128, 0).
        redValue = Val("&H" +
                       hexColorAdjusted.Substring(0, 2))

        blueValue = Val("&H" +
                        hexColorAdjusted.Substring(2, 2))

        greenValue = Val("&H" +
                         hexColorAdjusted.Substring(4, 2))

        ' Characters after the sixth are ignored, so an eight-digit value never sets alpha and the
        ' result is always fully opaque.
        colorResult = System.Drawing.Color.FromArgb(
            Convert.ToInt32(redValue),
            Convert.ToInt32(blueValue),
            Convert.ToInt32(greenValue))

        Return colorResult
    End Function

    Private Sub resetListboxImageList()
        ' Only the visible list items are cleared; multiSelectionImageList is left as it is.
        listboxImageList.Items.Clear()
    End Sub

#End Region

End Class

End Namespace
