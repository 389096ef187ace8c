' Switches the form between a busy state and an idle state, and saves, loads, creates and resets
' the watermarking setup held in the shared _setup object. DisableAllControls writes a start line
' to the log list box and locks the inputs. EnableControls unlocks them, re-runs helper routines
' that decide dependent enabled states, and only then clears _isBusy. The load and reset handlers
' do nothing while _isBusy is True, and they set _setup.isInitialising to True around
' LoadSettingsIntoControls. Whenever one of the handlers runs, it ends with a call to
' setStartButtonStatus.
Imports System.IO

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Private Methods "

#End Region

    ''' <summary>
    ''' Puts the form into its busy state. EnableControls reverses most of these lines, but
    ''' GetCheckBox46 and GetNumericUpDown40 are not set back directly there; it calls
    ''' updateOutputFormats and other helpers instead.
    ''' </summary>
    Private Sub DisableAllControls()
        ' The empty entry separates this run's log lines from those of the previous run.
        GetListBox108().Items.Add(String.Empty)
        ' Now is joined with & and so is turned into text in the current culture's date and time
        ' format.
        GetListBox108().Items.Add(LocalizedResources.StartedProcessingText & Now)
        GetAddFilesButton().Enabled = False
        GetButton9().Enabled = False
        GetButton8().Enabled = False
        GetButton22().Enabled = False
        GetButton20().Enabled = False
        GetButton11().Enabled = False
        GetButton106().Enabled = False
        GetTextBox62().Enabled = False
        GetSearchTextBox().Enabled = False
        GetCheckBox1().Enabled = False
        GetCheckBox56().Enabled = False
        GetOptionCheckBox().Enabled = False
        CheckBox7().Enabled = False
        GetSourceOption1().Enabled = False
        GetSourceOption2().Enabled = False
        ListView1().Enabled = False
        GetButton5().Enabled = False
        GetRadioButton58().Enabled = False
        GetRadioButton52().Enabled = False
        GetComboBox44().Enabled = False
        GetCheckBox46().Enabled = False
        GetCheckBox32().Enabled = False
        GetCheckBox36().Enabled = False
        GetTileCheck().Enabled = False
        GetNumericUpDown40().Enabled = False
        GetRadioButton34().Enabled = False
        GetRadioButton38().Enabled = False
        GetRadioButton66().Enabled = False
        GetRadioButton68().Enabled = False
        GetCheckBox80().Enabled = False
        GetCheckBox82().Enabled = False
        GetJpegFormatRadio().Enabled = False
        GetHighQualityRadio().Enabled = False
        GetMetadataRadio().Enabled = False
        GetRadioButton3().Enabled = False
        GetRadioButton4().Enabled = False
        RadioButton5().Enabled = False
        GetRadioButton1().Enabled = False
        GetRadioButton2().Enabled = False
        GetButton12().Enabled = False
        CheckBox2().Enabled = False
        CheckBox3().Enabled = False
        Button2().Enabled = False
        GetCheckBox88().Enabled = True
        GetCheckBox86().Enabled = True
        GetPixelRadio().Enabled = False
        GetPercentRadio().Enabled = False
        GetStretchRadio().Enabled = False
        GetTopCenterRadio().Enabled = False
        GetTopRightRadio().Enabled = False
        GetTopLeftRadio().Enabled = False
        GetTiledRadio().Enabled = False
        GetCenterRightRadio().Enabled = False
        GetBottomRightRadio().Enabled = False
        GetShadowOffsetInput().Enabled = False
        GetRotationInput().Enabled = False
        GetFontSizeInput().Enabled = False
        GetReplaceExistingCheck().Enabled = False
        GetInvert3DCheckBox().Enabled = False
        GetTextBox76().Enabled = False
        GetTextBox72().Enabled = False
        GetOutputNameTextBox().Enabled = False
        GetWatermarkTextBox().Enabled = False
        GetSearchTextBox().Enabled = False
        GetEnableImageCheck().Enabled = False
        GetImageWatermarkOption().Enabled = False
        GetCheckBox6().Enabled = False
        GetCheckBox5().Enabled = False
        GetCheckBox4().Enabled = False
        GetFontStyleCheckBox1().Enabled = False
        GetUnderlinedCheckBox().Enabled = False
        GetFontStyleCheckBox2().Enabled = False
        GetTextBox76().Enabled = False
        GetTextBox72().Enabled = False
        GetMarginInput().Enabled = False
        Button1().Enabled = False
        GetTextOpacityInput().Enabled = False
        GetNumericUpDown5().Enabled = False
        GetImageScaleInput().Enabled = False
        GetPositionCombo().Enabled = False
        GetButton60().Enabled = False
        GetSaveButton().Enabled = False
        GetButton13().Enabled = False
        GetBrowseImageButton().Enabled = False
        GetButton2().Enabled = False
        GetBrowseOutputButton().Enabled = False
        GetHelpButton().Enabled = False
        GetTextBox1().Enabled = False
        GetNumericUpDown4().Enabled = False
        GetCheckBox2().Enabled = False
        GetButton10().Enabled = False
        GetCheckBox126().Enabled = False
        GetUploadOption().Enabled = False
        TextBox1().Enabled = False
        GetNumericUpDown124().Enabled = False
        GetCheckBox86().Enabled = False
        GetResetButton().Enabled = False
        GetSecondButton().Enabled = False
        Button3().Enabled = False
        Button4().Enabled = False
        GetUploadOption().Enabled = False
        TextBox1().Enabled = False
        GetNumericUpDown124().Enabled = False
        GetCheckedListBox24().Enabled = False
        GetDeleteOption1().Enabled = False
        GetDeleteOption2().Enabled = False
        GetShadowCheck().Enabled = False
        CheckBox5().Enabled = False
        GetScriptOption().Enabled = False
        RadioButton4().Enabled = False
        RadioButton3().Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the form to its idle state: the status text shows ready and the progress bar goes
    ''' back to zero before the controls are unlocked.
    ''' </summary>
    Private Sub EnableControls()
        GetStatusLabel().Text = LocalizedResources.ReadyText
        GetProgressBar94().Value = 0
        GetAddFilesButton().Enabled = True
        GetButton9().Enabled = True
        GetButton8().Enabled = True
        GetButton22().Enabled = True
        GetButton20().Enabled = True
        GetButton11().Enabled = True
        GetButton106().Enabled = True
        GetTextBox62().Enabled = True
        GetSearchTextBox().Enabled = True
        GetCheckBox1().Enabled = True
        ' GetCheckBox56 is enabled only while GetCheckBox1 is checked, so a dependent option stays
        ' locked when its parent is off.
        If GetCheckBox1().Checked = True Then
            GetCheckBox56().Enabled = True
        Else
            GetCheckBox56().Enabled = False
        End If
        GetOptionCheckBox().Enabled = True
        CheckBox7().Enabled = True
        GetSourceOption1().Enabled = True
        GetSourceOption2().Enabled = True
        ListView1().Enabled = True
        GetButton5().Enabled = True
        ' The state of this button is not set to True here; UpdateRemoveButtonState decides it
        ' once the list is usable again.
        UpdateRemoveButtonState()
        GetRadioButton58().Enabled = True
        GetRadioButton52().Enabled = True
        GetComboBox44().Enabled = True
        GetCheckBox36().Enabled = True
        GetTileCheck().Enabled = True
        GetRadioButton34().Enabled = True
        GetRadioButton38().Enabled = True
        GetRadioButton66().Enabled = True
        GetRadioButton68().Enabled = True
        GetCheckBox32().Enabled = True
        ' Called in the middle of the list, after GetCheckBox32 and before the later enables, so
        ' the format-related controls it touches get their state at this point.
        updateOutputFormats()
        GetCheckBox80().Enabled = True
        GetCheckBox82().Enabled = True
        GetJpegFormatRadio().Enabled = True
        GetHighQualityRadio().Enabled = True
        GetMetadataRadio().Enabled = True
        GetRadioButton3().Enabled = True
        GetRadioButton4().Enabled = True
        RadioButton5().Enabled = True
        GetRadioButton1().Enabled = True
        GetRadioButton2().Enabled = True
        GetCheckBox88().Enabled = True
        GetCheckBox86().Enabled = True
        GetButton12().Enabled = True
        CheckBox2().Enabled = True
        CheckBox3().Enabled = True
        Button2().Enabled = True
        GetPixelRadio().Enabled = True
        GetPercentRadio().Enabled = True
        GetStretchRadio().Enabled = True
        GetTopCenterRadio().Enabled = True
        GetTopRightRadio().Enabled = True
        GetTopLeftRadio().Enabled = True
        GetTiledRadio().Enabled = True
        GetCenterRightRadio().Enabled = True
        GetBottomRightRadio().Enabled = True
        GetShadowOffsetInput().Enabled = True
        GetRotationInput().Enabled = True
        GetFontSizeInput().Enabled = True
        GetReplaceExistingCheck().Enabled = True
        ' GetInvert3DCheckBox is enabled only when GetReplaceExistingCheck is checked. Otherwise
        ' it keeps the disabled state DisableAllControls gave it.
        If GetReplaceExistingCheck().Checked = True Then
            GetInvert3DCheckBox().Enabled = True
        End If
        GetTextBox76().Enabled = True
        GetTextBox72().Enabled = True
        GetOutputNameTextBox().Enabled = True
        GetWatermarkTextBox().Enabled = True
        GetSearchTextBox().Enabled = True
        GetEnableImageCheck().Enabled = True
        GetImageWatermarkOption().Enabled = True
        GetCheckBox6().Enabled = True
        GetCheckBox5().Enabled = True
        GetCheckBox4().Enabled = True
        GetFontStyleCheckBox1().Enabled = True
        GetUnderlinedCheckBox().Enabled = True
        GetFontStyleCheckBox2().Enabled = True
        GetTextBox76().Enabled = True
        GetTextBox72().Enabled = True
        GetMarginInput().Enabled = True
        Button1().Enabled = True
        GetTextOpacityInput().Enabled = True
        GetNumericUpDown5().Enabled = True
        GetImageScaleInput().Enabled = True
        GetPositionCombo().Enabled = True
        GetButton60().Enabled = True
        GetSaveButton().Enabled = True
        GetButton13().Enabled = True
        GetBrowseImageButton().Enabled = True
        GetButton2().Enabled = True
        GetBrowseOutputButton().Enabled = True
        GetHelpButton().Enabled = True
        GetTextBox1().Enabled = True
        GetNumericUpDown4().Enabled = True
        GetCheckBox2().Enabled = True
        GetButton10().Enabled = True
        GetCheckBox126().Enabled = True
        ' Leaves the folder-related controls to UpdateFolderControls rather than enabling them
        ' outright.
        UpdateFolderControls()

        GetCheckBox86().Enabled = True
        GetResetButton().Enabled = True
        GetSecondButton().Enabled = True
        GetUploadOption().Enabled = True
        TextBox1().Enabled = True
        GetNumericUpDown124().Enabled = True
        GetCheckedListBox24().Enabled = True
        GetDeleteOption1().Enabled = True
        GetDeleteOption2().Enabled = True
        GetShadowCheck().Enabled = True
        CheckBox5().Enabled = True
        GetScriptOption().Enabled = True
        RadioButton4().Enabled = True
        RadioButton3().Enabled = True
        ' These three helpers run after all the blanket enables, so any control they disable stays
        ' disabled.
        UpdatePreviewButtonStatus()
        RefreshBorderControls()
        UpdateOptionControlStates()
        ' _isBusy is cleared last. The load and reset handlers that test it therefore stay blocked
        ' until every control has been restored.
        _isBusy = False
    End Sub

    ''' <summary>
    ''' Event handler that asks for a new setup file name with a save dialog and writes the current
    ''' setup there.
    ''' </summary>
    Private Sub SaveSetupAs(ByVal e As System.Object, ByVal f As System.EventArgs)
        GetSaveSetupDialog().Filter = StringDecoder.ResolveString(512112158)
        ' Creates the default setups folder if needed, so the dialog's starting folder always
        ' exists.
        If Not My.Computer.FileSystem.DirectoryExists(GetDefaultFolder() & StringDecoder.ResolveString(512103607)) Then
            My.Computer.FileSystem.CreateDirectory(GetDefaultFolder() & StringDecoder.ResolveString(512103607))
        End If
        GetSaveSetupDialog().InitialDirectory = GetDefaultFolder() & StringDecoder.ResolveString(512103607)
        ' If the current setup already has a file name, the dialog starts in that file's folder
        ' instead. Substring(0, LastIndexOf(separator)) keeps the text before the last separator:
        ' if the separator is last found at index 12, the first 12 characters are the folder. The
        ' > 0 test skips a separator at index 0, which would give an empty folder.
        If (_setup.FileName <> String.Empty) AndAlso (_setup.FileName.LastIndexOf(StringDecoder.ResolveString(512104928)) > 0) Then
            GetSaveSetupDialog().InitialDirectory = _setup.FileName.Substring(0, _setup.FileName.LastIndexOf(StringDecoder.ResolveString(512104928)))
        End If
        ' Nothing is saved unless the dialog returns OK with a non-empty file name.
        If (GetSaveSetupDialog().ShowDialog = Windows.Forms.DialogResult.OK) AndAlso Not (GetSaveSetupDialog().FileName = String.Empty) Then
            ' Stamps a fixed key/value pair into the setup before writing it. LoadSetupFromFile
            ' reads the same key back and warns when the value differs.
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512112133), StringDecoder.ResolveString(512112176))
            ' SaveSetup returns False on failure. The error is shown, but the title and start
            ' button are still updated below.
            If Not _setup.SaveSetup(GetSaveSetupDialog().FileName) Then
                MessageBox.Show(LocalizedResources.SaveSetupErrorText, StringDecoder.ResolveString(512099176), MessageBoxButtons.OK)
            End If
            UpdateTitle((StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043)))
        End If
        Call setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Saves through the parameterless SaveSetup overload, with no dialog, after writing the same
    ''' stamp as SaveSetupAs.
    ''' </summary>
    Private Sub SaveSetup(ByVal e As System.Object, ByVal f As System.EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112133), StringDecoder.ResolveString(512112176))
        If Not _setup.SaveSetup() Then
            MessageBox.Show(LocalizedResources.SaveSetupErrorText, StringDecoder.ResolveString(512099176), MessageBoxButtons.OK)
        End If
        UpdateTitle((StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043)))
        Call setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Opens a setup file and loads it into the controls. The whole body is skipped while a run is
    ''' in progress.
    ''' </summary>
    Private Sub LoadSetupFromFile(ByVal e As System.Object, ByVal f As System.EventArgs)
        If _isBusy = False Then
            GetInputFileDialog().Filter = StringDecoder.ResolveString(512112158)
            ' Clears the previous selection so the dialog does not offer the old file name.
            GetInputFileDialog().FileName = String.Empty
            If Not My.Computer.FileSystem.DirectoryExists(GetDefaultFolder() & StringDecoder.ResolveString(512103607)) Then
                My.Computer.FileSystem.CreateDirectory(GetDefaultFolder() & StringDecoder.ResolveString(512103607))
            End If
            GetInputFileDialog().InitialDirectory = GetDefaultFolder() & StringDecoder.ResolveString(512103607)
            If (_setup.FileName <> String.Empty) AndAlso (_setup.FileName.LastIndexOf(StringDecoder.ResolveString(512104928)) > 0) Then
                ' Unlike SaveSetupAs, the folder of the current setup is used only if it still
                ' exists; otherwise the default setups folder stays the starting point.
                If My.Computer.FileSystem.DirectoryExists(_setup.FileName.Substring(0, _setup.FileName.LastIndexOf(StringDecoder.ResolveString(512104928)))) Then
                    GetInputFileDialog().InitialDirectory = _setup.FileName.Substring(0, _setup.FileName.LastIndexOf(StringDecoder.ResolveString(512104928)))
                End If
            End If
            If GetInputFileDialog().ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not (GetInputFileDialog().FileName = String.Empty) Then
                    _setup.LoadSetup(GetInputFileDialog().FileName)
                    ' A stamp that differs from the expected value only produces a warning. The
                    ' settings are still loaded into the controls below.
                    If Not (_setup.GetKeyValue(StringDecoder.ResolveString(512112133)) = StringDecoder.ResolveString(512112176)) Then
                        MessageBox.Show(LocalizedResources.SetupVersionWarningText, LocalizedResources.SetupVersionWarningCaption, MessageBoxButtons.OK)
                    End If
                    ' isInitialising is True for the whole bulk load and is reset straight after
                    ' it.
                    _setup.isInitialising = True
                    LoadSettingsIntoControls()
                    _setup.isInitialising = False
                    UpdateTitle((StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043)))
                End If
            End If
            ' Reset again outside the If blocks, so it is also False after a cancelled dialog or
            ' an empty file name.
            _setup.isInitialising = False
            Call ReloadSavedFiles()
            Call setStartButtonStatus()
            'Also update the enabled/disabled status of buttons


            loadImageWatermarkImage(GetSearchTextBox().Text)
            ' The image watermark has just been reloaded from the path in GetSearchTextBox, and
            ' the preview is redrawn from it, even when no file was loaded.
            renderPreviewOfWatermarkImage()
        End If
    End Sub

    ''' <summary>
    ''' Shows the wizard and, on OK, fills the controls and _setup from its answers, then saves the
    ''' result as a new numbered setup file.
    ''' </summary>
    Private Sub RunWizard()

        Dim progressForm As New Dialogs.Wizard
        If progressForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Clears the source list so the wizard's path becomes the only source entry.
            ListView1().Items.Clear()
            AddFileOrDirectoryToSourceList(progressForm.WizardImagePath)
            GetLabel1().Text = progressForm.WizardImagePath

            GetRadioButton4().Checked = True

            GetWatermarkTextBox().Text = progressForm.WizardWatermarkText
            ' The four-argument SetKeyValuePair also passes a second key together with
            ' _selectedWatermark, so the text is stored with the watermark currently selected.
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512099985), GetWatermarkTextBox().Text, StringDecoder.ResolveString(513147143), _selectedWatermark)
            ' The wizard's size value is written into GetTextOpacityInput as it stands.
            GetTextOpacityInput().Value = progressForm.WizardWatermarkSize
            GetCheckBox6().Checked = True
            GetBrowseImageButton().ForeColor = Color.Black
            ' Colours are stored as the text of their ARGB integer. Color.Black.ToArgb is
            ' -16777216, so "-16777216" is stored, and white below gives "-1".
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512112506), Color.Black.ToArgb.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
            GetButton13().ForeColor = Color.White
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513161973), Color.White.ToArgb.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
            GetNumericUpDown5().Value = 2
            ' This table fixes which radio button stands for each of the nine positions; it does
            ' not follow the radio names. For example, CenterCenter checks GetTopRightRadio. A
            ' value outside the nine cases leaves the radios unchanged.
            Select Case progressForm.WizardWatermarkLocation.watermarkPosition
                Case Watermarker.watermarkPositionEnum.CenterCenter
                    GetTopRightRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.CenterLeft
                    GetPercentRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.CenterRight
                    GetCenterRightRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.LowerCenter
                    GetTopLeftRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.LowerLeft
                    GetStretchRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.LowerRight
                    GetBottomRightRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.UpperCenter
                    GetTopCenterRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.UpperLeft
                    GetPixelRadio().Checked = True
                Case Watermarker.watermarkPositionEnum.UpperRight
                    GetTiledRadio().Checked = True
            End Select
            GetTextBox62().Text = progressForm.WizardImageDestinationPath
            ' The destination path is stored with _selectedOutputType, in the same way as the
            ' watermark values are stored with _selectedWatermark.
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512105035), GetTextBox62().Text, StringDecoder.ResolveString(512105065), _selectedOutputType)

            ' Looks for the first unused number for the setup file name, starting at 0. If files
            ' numbered 0 and 1 already exist in that folder, the loop stops at 2.
            Dim NumberInt As Integer = 0
            Dim SetupFileName As String
            SetupFileName = StringDecoder.ResolveString(512112168) & NumberInt.ToString & StringDecoder.ResolveString(512103488)
            Do While My.Computer.FileSystem.FileExists(GetDefaultFolder() & StringDecoder.ResolveString(512112076) & SetupFileName)
                NumberInt = NumberInt + 1
                SetupFileName = StringDecoder.ResolveString(512112168) & NumberInt.ToString & StringDecoder.ResolveString(512103488)
            Loop

            GetCheckBox5().Checked = True
            GetMetadataRadio().Checked = True
            GetRadioButton58().Checked = True
            ' Index 0 is stored as the text "0" before updateOutputFormats refreshes the format
            ' controls.
            GetComboBox44().SelectedIndex = 0
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512100839), GetComboBox44().SelectedIndex.ToString, StringDecoder.ResolveString(512105065), _selectedOutputType)
            updateOutputFormats()
            GetCheckBox46().Checked = True
            ' Sets GetNumericUpDown40 to 95; the value must lie within that control's Minimum and
            ' Maximum or the assignment throws.
            GetNumericUpDown40().Value = 95
            GetCheckBox36().Checked = True
            GetRadioButton38().Checked = True

            GetCheckBox86().Checked = True
            GetPositionCombo().SelectedItem = StringDecoder.ResolveString(512112094)
            ' Creates the default setups folder if it is missing before the file is written.
            If Not My.Computer.FileSystem.DirectoryExists(GetDefaultFolder() & StringDecoder.ResolveString(512103607)) Then
                My.Computer.FileSystem.CreateDirectory(GetDefaultFolder() & StringDecoder.ResolveString(512103607))
            End If
            ' Saves to the path built the same way as the one checked in the loop, so the chosen
            ' number is the one that was free.
            _setup.SaveSetup(GetDefaultFolder() & StringDecoder.ResolveString(512112076) & SetupFileName)

            ' Switches to the advanced tab so the user sees the settings the wizard filled in.
            TabControl1().SelectedTab = GetAdvancedTab()

            MessageBox.Show((LocalizedResources.WizardCompleteText1 & StringDecoder.ResolveString(513151849) & LocalizedResources.WizardCompleteText2 & StringDecoder.ResolveString(512101405) & LocalizedResources.ReadyText & StringDecoder.ResolveString(512101405) & LocalizedResources.WizardCompleteText3), StringDecoder.ResolveString(512112121), MessageBoxButtons.OK)
            UpdateTitle((StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043)))

        End If
        ' These calls run whether or not the wizard was confirmed.
        Call setStartButtonStatus()
        Call ReloadSavedFiles()
        'Also update the enabled/disabled status of buttons


        renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' Resets the form to a fresh setup. It does nothing while a run is in progress.
    ''' </summary>
    Private Sub InitializeSetup(ByVal e As System.Object, ByVal f As System.EventArgs)
        If _isBusy = False Then
            ' A new SetupClass replaces _setup, so values not saved from the previous setup are
            ' dropped.
            _setup = New SetupClass
            _setup.isInitialising = False
            ' Set to True around LoadSettingsIntoControls, in the same way as in
            ' LoadSetupFromFile.
            _setup.isInitialising = True
            LoadSettingsIntoControls()
            _setup.isInitialising = False
            UpdateTitle((StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043)))
            ' Each existing picture is disposed before it is replaced, so its image resources are
            ' released.
            If Not GetPictureBox1().Image Is Nothing Then
                GetPictureBox1().Image.Dispose()
            End If
            If Not GetPreviewBox().Image Is Nothing Then
                GetPreviewBox().Image.Dispose()
            End If
            If Not GetPictureBox6().Image Is Nothing Then
                GetPictureBox6().Image.Dispose()
            End If
            If Not PictureBox4().Image Is Nothing Then
                PictureBox4().Image.Dispose()
            End If
            ' Each box then shows LocalizedResources.BlankImage instead of an empty image.
            If Not GetPictureBox1() Is Nothing Then
                GetPictureBox1().Image = LocalizedResources.BlankImage
            End If
            If Not GetPreviewBox() Is Nothing Then
                GetPreviewBox().Image = LocalizedResources.BlankImage
            End If
            If Not GetPictureBox6() Is Nothing Then
                GetPictureBox6().Image = LocalizedResources.BlankImage
            End If
            If Not PictureBox4() Is Nothing Then
                PictureBox4().Image = LocalizedResources.BlankImage
            End If
            ' Forces a garbage collection right after the images have been disposed.
            GC.Collect()
            ' Colour-dependent values are recalculated once the controls show the new setup.
            doColorCalculations()
            Call ReloadSavedFiles()
            Call setStartButtonStatus()
        End If
    End Sub
End Class
End Namespace
