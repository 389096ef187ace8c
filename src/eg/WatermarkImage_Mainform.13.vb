' Checks the watermark and folder-watermark entries kept in the XML-backed settings object _setup,
' and lets the user add and remove them, on a partial WinForms form. setStartButtonStatus is the
' central check: it scans both setting branches, colours the controls of the selected entries,
' builds one error message plus lists of failing entry names, and enables or disables
' button_start. The add and remove handlers change the list boxes and the matching XML branch
' together, then call setStartButtonStatus and renderPreviewOfWatermarkImage to refresh.
' LoadSelectedWatermarkSettings copies the folder entry named by _selectedOutputType into its
' controls and writes defaults for settings that are missing.
Imports System.Text
Imports System.Xml

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form

#Region "Private Declaration Variables"

#End Region

#Region "Methods/Subs"


    ''' <summary>
    ''' Rebuilds start-button state from scratch on each call: colours are reset to black, then set
    ''' to red for failures. Only the first failing check sets the message shown in
    ''' GetAdvancedLabel, so the order of checks below sets which error the user sees.
    ''' </summary>
    Public Sub setStartButtonStatus()
        ' The whole body is skipped while _setup.isInitialising is True. OnRemoveWatermarkClick
        ' relies on this: it sets the flag around folder_watermark_index_changed and calls this
        ' method again afterwards.
        If Me._setup.isInitialising = False Then
            ' This is decided before a default watermark may be added below, so on that pass the
            ' group stays disabled; the nested call made from AddWatermark re-evaluates it.
            If Me.listbox_left_watermarks.Items.Count < 1 Then
                Me.groupbox_watermark_types.Enabled = False
            Else
                Me.groupbox_watermark_types.Enabled = True
            End If
            setMoreInfoForImageControls()
            ' Enabled first and only turned off at the end if any check recorded an error.
            Me.button_start.Enabled = True
            ' strReportError holds one message, assigned only while empty. strReportErrorDir
            ' collects failing watermark names and strReportErrorDirValue collects failing folder
            ' entry names; both are shown in GetWarningLabel.
            Dim strReportError As String = String.Empty
            Dim strReportErrorDirValue As String = String.Empty
            Dim strReportErrorDir As String = String.Empty
            Me.label_startbutton_action.ForeColor = Color.Black
            ' An empty image list is checked first, so its message wins over every later one.
            If Me.ListView1.Items.Count < 1 Then
                strReportError = LocalizedResources.ImagesListEmpty
                Me.label_startbutton_action.ForeColor = Color.Red
            End If
            Me.GetButton9.ForeColor = Color.Black
            ' When no watermark exists, a default text watermark is created. AddWatermark calls
            ' back into this method, and once the item has been added the list is no longer empty,
            ' so the nested call does not add a second one.
            If Me.listbox_left_watermarks.Items.Count < 1 Then
                Me.AddWatermark(StringDecoder.ResolveString(512110608), WatermarkType.Text)
                Me.GetRadioButton4.Checked = True
                Me.GetWatermarkTextBox.Text = StringDecoder.ResolveString(512110598)
            End If
            If Not Me._setup.GetKeyValueXML(StringDecoder.ResolveString(513147143)) Is Nothing Then
                ' Only entries whose enable key (the same key AddWatermark writes for a new entry)
                ' equals the ResolveString(513152454) value are checked; other entries add no
                ' error.
                For Each ndXMLItem As XmlElement In Me._setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                    Dim strXMLItem As String = ndXMLItem.Item(StringDecoder.ResolveString(512103613)).InnerText
                    If Me._setup.GetKeyValue(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513147143), strXMLItem) = StringDecoder.ResolveString(513152454) Then
                        ' The colour changes only apply when the entry is the one named by
                        ' _selectedWatermark, compared case-insensitively; errors from other
                        ' entries still count toward the message and name list.
                        If Me._selectedWatermark.ToLower = strXMLItem.ToLower Then
                            Me.groupbox_watermark_types.ForeColor = Color.Black
                        End If
                        ' Fails when none of the five type keys holds the marker value.
                        ' AddWatermark writes one of these keys for each WatermarkType, so an
                        ' entry whose type key is absent or holds another value lands here.
                        If Me._setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), strXMLItem) <> StringDecoder.ResolveString(513152454) AndAlso _
                            Me._setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), strXMLItem) <> StringDecoder.ResolveString(513152454) AndAlso _
                            Me._setup.GetKeyValue(StringDecoder.ResolveString(513158403), StringDecoder.ResolveString(513147143), strXMLItem) <> StringDecoder.ResolveString(513152454) AndAlso _
                            Me._setup.GetKeyValue(StringDecoder.ResolveString(513148750), StringDecoder.ResolveString(513147143), strXMLItem) <> StringDecoder.ResolveString(513152454) AndAlso _
                            Me._setup.GetKeyValue(StringDecoder.ResolveString(513148632), StringDecoder.ResolveString(513147143), strXMLItem) <> StringDecoder.ResolveString(513152454) Then

                            If strReportError = String.Empty Then
                                strReportError = LocalizedResources.WatermarkTypeMissing
                            End If
                            If Me._selectedWatermark.ToLower = strXMLItem.ToLower Then
                                Me.groupbox_watermark_types.ForeColor = Color.Red
                            End If
                            ' IndexOf is a substring test on the joined text, so a name already
                            ' appearing anywhere in strReportErrorDir is not appended a second
                            ' time; names after the first get the separator string in front.
                            If strReportErrorDir.IndexOf(ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText) = -1 Then
                                If strReportErrorDir <> String.Empty Then
                                    strReportErrorDir &= StringDecoder.ResolveString(512110642)
                                End If
                                strReportErrorDir &= ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText
                            End If
                        End If
                        If Me._selectedWatermark.ToLower = strXMLItem.ToLower Then
                            Me.GetImageScaleLabel.ForeColor = Color.Black
                        End If
                        If Me._selectedWatermark.ToLower = strXMLItem.ToLower Then
                            Me.label_watermark_text.ForeColor = Color.Black
                        End If
                        ' A text-type entry fails when its text key is empty. AddWatermark fills
                        ' that key with the entry's name, so a newly added text watermark passes.
                        If Me._setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), strXMLItem) = StringDecoder.ResolveString(513152454) AndAlso _
                            Me._setup.GetKeyValue(StringDecoder.ResolveString(512099985), StringDecoder.ResolveString(513147143), strXMLItem) = String.Empty Then
                            If strReportError = String.Empty Then
                                strReportError = LocalizedResources.TextWatermarkNeedsText
                            End If
                            If Me._selectedWatermark.ToLower = strXMLItem.ToLower Then
                                Me.label_watermark_text.ForeColor = Color.Red
                            End If
                            If strReportErrorDir.IndexOf(ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText) = -1 Then
                                If strReportErrorDir <> String.Empty Then
                                    strReportErrorDir &= StringDecoder.ResolveString(512110642)
                                End If
                                strReportErrorDir &= ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText
                            End If
                        End If
                        If Me._selectedWatermark.ToLower = strXMLItem.ToLower Then
                            Me.GetNameLabel.ForeColor = Color.Black
                        End If

                        ' Image-type entries (Image and Image3D both write this key in
                        ' AddWatermark) need a non-empty file path that exists; OrElse skips
                        ' FileExists when the path is empty.
                        If Me._setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), strXMLItem) = StringDecoder.ResolveString(513152454) Then
                            If Me._setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), strXMLItem) = String.Empty OrElse _
                                Not My.Computer.FileSystem.FileExists(Me._setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), strXMLItem)) Then
                                If strReportError = String.Empty Then
                                    strReportError = LocalizedResources.ImageWatermarkNeedsFile
                                End If
                                If Me._selectedWatermark.ToLower = strXMLItem.ToLower Then
                                    Me.GetNameLabel.ForeColor = Color.Red
                                End If
                                If strReportErrorDir.IndexOf(ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText) = -1 Then
                                    If strReportErrorDir <> String.Empty Then
                                        strReportErrorDir &= StringDecoder.ResolveString(512110642)
                                    End If
                                    strReportErrorDir &= ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' Folder entries follow the same pattern as watermarks: reset colour, add a default
            ' entry when the list is empty, then check each enabled entry.
            Me.GetButton22.ForeColor = Color.Black
            If Me.GetCheckedListBox24.Items.Count < 1 Then
                Me.AddBranchEntry(StringDecoder.ResolveString(512110608))
            End If
            ' These two messages apply only if nothing above has set one, and the folder check
            ' comes before the watermark check.
            If Me.GetCheckedListBox24.CheckedItems.Count = 0 AndAlso strReportError = String.Empty Then
                strReportError = LocalizedResources.FolderWatermarkNoneChecked
            End If
            If Me.listbox_left_watermarks.CheckedItems.Count = 0 AndAlso strReportError = String.Empty Then
                strReportError = LocalizedResources.WatermarkNoneChecked
            End If
            If Not Me._setup.GetKeyValueXML(StringDecoder.ResolveString(512105065)) Is Nothing Then
                For Each ndXMLItem As XmlElement In Me._setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))
                    Dim strXMLItem As String = ndXMLItem.Item(StringDecoder.ResolveString(512103613)).InnerText
                    If Me._setup.GetKeyValue(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(512105065), strXMLItem) = StringDecoder.ResolveString(513152454) Then
                        ' Folder entries are matched against _selectedOutputType, the selected folder entry,
                        ' not _selectedWatermark.
                        If Me._selectedOutputType.ToLower = strXMLItem.ToLower Then
                            Me.GetGroupBox50.ForeColor = Color.Black
                        End If
                        ' An empty folder path only turns GetGroupBox50 red for the selected
                        ' entry; it sets no message and adds no name.
                        If Me._setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), strXMLItem) = String.Empty AndAlso _
                            Me._selectedOutputType.ToLower = strXMLItem.ToLower Then
                            Me.GetGroupBox50.ForeColor = Color.Red
                        End If
                        ' A path that is set but not an existing directory sets the message when
                        ' none is set yet, but does not add the entry's name to
                        ' strReportErrorDirValue.
                        If Me._setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), strXMLItem) <> String.Empty AndAlso _
                            Not My.Computer.FileSystem.DirectoryExists(Me._setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), strXMLItem)) AndAlso _
                            strReportError = String.Empty Then
                            strReportError = LocalizedResources.WatermarkFolderNotFound
                        End If
                        If Me._selectedOutputType.ToLower = strXMLItem.ToLower Then
                            Me.GetGroupBox30.ForeColor = Color.Black
                        End If
                        ' The same integer key backs GetComboBox44.SelectedIndex in
                        ' LoadSelectedWatermarkSettings with default 0; a stored negative value
                        ' counts as a missing type. Only this check adds names to
                        ' strReportErrorDirValue.
                        If Me._setup.GetKeyValueInt(StringDecoder.ResolveString(512100839), StringDecoder.ResolveString(512105065), strXMLItem, 0) < 0 Then
                            If strReportError = String.Empty Then
                                strReportError = LocalizedResources.FolderWatermarkTypeMissing
                            End If
                            If Me._selectedOutputType.ToLower = strXMLItem.ToLower Then
                                Me.GetGroupBox30.ForeColor = Color.Red
                            End If
                            If strReportErrorDirValue.IndexOf(ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText) = -1 Then
                                If strReportErrorDirValue <> String.Empty Then
                                    strReportErrorDirValue &= StringDecoder.ResolveString(512110642)
                                End If
                                strReportErrorDirValue &= ndXMLItem.Item(StringDecoder.ResolveString(513147183)).InnerText
                            End If
                        End If
                    End If
                Next
            End If
            ' Any recorded message disables the start button set enabled above.
            If strReportError <> String.Empty Then
                Me.button_start.Enabled = False
            End If
            If strReportError <> String.Empty Then
                Me.GetAdvancedLabel.Text = strReportError
                Me.GetHintLabel.Text = LocalizedResources.MoreInfo
                ' The warning text lists folder entries first and then watermarks, each section
                ' built from a header resource and the name list wrapped in fixed strings.
                If strReportErrorDir <> String.Empty Or strReportErrorDirValue <> String.Empty Then
                    Me.GetHintLabel.Text = LocalizedResources.MoreInfo & StringDecoder.ResolveString(512110635) & LocalizedResources.MoreInfoMarked
                    Me.GetWarningLabel.Text = String.Empty
                    If strReportErrorDirValue <> String.Empty Then
                        Me.GetWarningLabel.Text &= StringDecoder.ResolveString(512099166) & LocalizedResources.FolderWatermarksWithErrors & StringDecoder.ResolveString(512114652) & strReportErrorDirValue & StringDecoder.ResolveString(512105043)
                    End If
                    If strReportErrorDir <> String.Empty Then
                        Me.GetWarningLabel.Text &= StringDecoder.ResolveString(512099166) & LocalizedResources.WatermarksWithErrors & StringDecoder.ResolveString(512114652) & strReportErrorDir & StringDecoder.ResolveString(512105043)
                    End If
                End If
            Else
                ' With no error all three labels are cleared, so text from an earlier failing pass
                ' does not remain.
                Me.GetWarningLabel.Text = String.Empty
                Me.GetAdvancedLabel.Text = String.Empty
                Me.GetHintLabel.Text = String.Empty
            End If

            ' Runs after the error checks, so when it applies it can enable button_start again
            ' even though an error was reported. Any exception thrown while reading or parsing is
            ' caught and ignored, leaving the button as set above.
            If Not Me._hasCheckedExpiry Then
                Try
                    ' The registry value is read with a transformed default and passed through
                    ' SafeReverseValue; only a result that IsDate accepts goes further.
                    If IsDate(SafeReverseValue(Me.GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332))))) Then
                        ' The stored time plus five days is compared to now: a value six days old
                        ' passes, a value four days old does not. The same registry value is read
                        ' and reversed a second time here.
                        If DateTime.Parse(SafeReverseValue(Me.GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332))))).AddDays(5) < DateTime.Now Then
                            Me.button_start.Enabled = True
                            Me.button_start.Text = LocalizedResources.CheckForUpdates & StringDecoder.ResolveString(513151849) & LocalizedResources.CheckForUpdatesHint
                            ' The current back colour is kept in _borderColor before the button is
                            ' painted PaleGreen.
                            Me._borderColor = Me.button_start.BackColor
                            Me.button_start.BackColor = Color.PaleGreen
                        End If
                    End If
                Catch xe As Exception
                End Try
            End If

            ' Decremented on every pass that gets past the isInitialising guard.
            Me._errorCount -= 1
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected entry of GetCheckedListBox24 and its XML element from the folder branch
    ''' after a Yes/No confirmation; nothing happens when no item is selected.
    ''' </summary>
    Private Sub OnRemoveImageClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.GetCheckedListBox24.SelectedIndex >= 0 Then
            If MessageBox.Show(LocalizedResources.RemoveFolderWatermarkQuestion, LocalizedResources.RemoveFolderWatermarkTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' _selectedOutputType is cleared before the list changes; if nothing sets it
                ' again, LoadSelectedWatermarkSettings disables the option groups.
                Me._selectedOutputType = String.Empty
                Dim selectedName As String = Me.GetCheckedListBox24.SelectedItem.ToString
                If Not Me._setup.GetKeyValueXML(StringDecoder.ResolveString(512105065)) Is Nothing Then
                    For Each ndXMLItem As XmlElement In Me._setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))
                        ' The XML element is found by comparing its name child text with the list
                        ' item's text, so list text and stored names have to match exactly.
                        If ndXMLItem(StringDecoder.ResolveString(512103613)).InnerText = selectedName Then
                            Me._setup.GetKeyValueXML(StringDecoder.ResolveString(512105065)).RemoveChild(ndXMLItem)
                            Me._setup.SetAsUnsaved()
                            Me.GetCheckedListBox24.Items.RemoveAt(Me.GetCheckedListBox24.SelectedIndex)
                        End If
                    Next
                End If

                ' After removal the first remaining entry is selected; an empty list keeps no
                ' selection.
                If Me.GetCheckedListBox24.Items.Count > 0 Then
                    Me.GetCheckedListBox24.SelectedIndex = 0
                End If
                LoadSelectedWatermarkSettings()
            End If

            ' The status and preview are refreshed even when the user answers No.
            Me.setStartButtonStatus()
            Me.renderPreviewOfWatermarkImage()
        End If
    End Sub

    ''' <summary>
    ''' Copies the stored settings of the folder entry named _selectedOutputType into the folder
    ''' option controls. Missing values get defaults: some are only shown in the controls, others
    ''' are written back to _setup with WriteWhileInitializing held True around the write.
    ''' </summary>
    Private Sub LoadSelectedWatermarkSettings()
        ' An empty _selectedOutputType means no folder entry is selected. The three option groups are
        ' disabled and no setting is read.
        If Me._selectedOutputType = String.Empty Then
            Me.GetGroupBox50.Enabled = False
            Me.GetGroupBox30.Enabled = False
            Me.groupbox_folder_options.Enabled = False
        Else
            Me.GetGroupBox50.Enabled = True
            Me.GetGroupBox30.Enabled = True
            Me.groupbox_folder_options.Enabled = True
            ' Each boolean setting is read as a string and a control is checked only when it
            ' equals the ResolveString(513152454) value; any other value, including empty, leaves
            ' it unchecked.
            Me.GetTextBox62.Text = Me._setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), Me._selectedOutputType)
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513149100), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetCheckBox56.Checked = True
            Else
                Me.GetCheckBox56.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513158536), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetRadioButton58.Checked = True
            Else
                Me.GetRadioButton58.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513158485), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetRadioButton52.Checked = True
            Else
                Me.GetRadioButton52.Checked = False
            End If
            ' If neither radio button of this pair is stored as selected, the first one is written
            ' to the setup and checked, so the pair always ends with one choice.
            If Me.GetRadioButton58.Checked = False AndAlso Me.GetRadioButton52.Checked = False Then
                Me._setup.WriteWhileInitializing = True
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513158536), True, StringDecoder.ResolveString(512105065), Me._selectedOutputType)
                Me._setup.WriteWhileInitializing = False
                Me.GetRadioButton58.Checked = True
            End If
            ' A stored -1 clears the combo selection, the case setStartButtonStatus reports as a
            ' missing type; a value past the item count, or a NumericUpDown value outside its
            ' range, makes the assignment throw ArgumentOutOfRangeException.
            Me.GetComboBox44.SelectedIndex = Me._setup.GetKeyValueInt(StringDecoder.ResolveString(512100839), StringDecoder.ResolveString(512105065), Me._selectedOutputType, 0)
            ' An absent value is shown as 90 here and 1 for GetNumericUpDown124 below; these
            ' defaults are not written to _setup.
            Me.GetNumericUpDown40.Value = Me._setup.GetKeyValueInt(StringDecoder.ResolveString(512101704), StringDecoder.ResolveString(512105065), Me._selectedOutputType, 90)
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(512104660), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.CheckBox5.Checked = True
            Else
                Me.CheckBox5.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513161156), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetCheckBox32.Checked = True
            Else
                Me.GetCheckBox32.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513149060), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetCheckBox46.Checked = True
            Else
                Me.GetCheckBox46.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513149186), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetCheckBox36.Checked = True
            Else
                Me.GetCheckBox36.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513148932), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetCheckBox80.Checked = True
            Else
                Me.GetCheckBox80.Checked = False
            End If
            ' An absent value for this key is written as the marker value, so GetCheckBox82 is
            ' checked the first time an entry is loaded.
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513148968), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = String.Empty Then
                Me._setup.WriteWhileInitializing = True
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513148968), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(512105065), Me._selectedOutputType)
                Me._setup.WriteWhileInitializing = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513148968), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetCheckBox82.Checked = True
            Else
                Me.GetCheckBox82.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513149133), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.CheckBox2.Checked = True
            Else
                Me.CheckBox2.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513160937), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.CheckBox3.Checked = True
            Else
                Me.CheckBox3.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetRadioButton38.Checked = True
            Else
                Me.GetRadioButton38.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513158572), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetRadioButton34.Checked = True
            Else
                Me.GetRadioButton34.Checked = False
            End If
            ' Same fallback as the earlier pair: GetRadioButton38 is written and checked when
            ' neither is stored.
            If Me.GetRadioButton38.Checked = False And Me.GetRadioButton34.Checked = False Then
                Me._setup.WriteWhileInitializing = True
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513158695), True, StringDecoder.ResolveString(512105065), Me._selectedOutputType)
                Me._setup.WriteWhileInitializing = False
                Me.GetRadioButton38.Checked = True
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513149024), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetCheckBox126.Checked = True
            Else
                Me.GetCheckBox126.Checked = False
            End If
            Me.textbox_watermark_text.Text = Me._setup.GetKeyValue(StringDecoder.ResolveString(512100827), StringDecoder.ResolveString(512105065), Me._selectedOutputType)
            Me.TextBox1.Text = Me._setup.GetKeyValue(StringDecoder.ResolveString(512101254), StringDecoder.ResolveString(512105065), Me._selectedOutputType)
            Me.GetNumericUpDown124.Value = Me._setup.GetKeyValueInt(StringDecoder.ResolveString(512101287), StringDecoder.ResolveString(512105065), Me._selectedOutputType, 1)

            ' An empty watermark text is replaced by a fixed default string, with
            ' WriteWhileInitializing held True around the assignment as it is around the default
            ' writes above.
            Me._setup.WriteWhileInitializing = True
            If Me.textbox_watermark_text.Text = String.Empty Then
                Me.textbox_watermark_text.Text = StringDecoder.ResolveString(512114645)
            End If
            Me._setup.WriteWhileInitializing = False

            ' Runs after the text fields are filled and before the last radio pair is loaded.
            UpdateFolderControls()

            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513158805), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetRadioButton66.Checked = True
            Else
                Me.GetRadioButton66.Checked = False
            End If
            If Me._setup.GetKeyValue(StringDecoder.ResolveString(513158905), StringDecoder.ResolveString(512105065), Me._selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                Me.GetRadioButton68.Checked = True
            Else
                Me.GetRadioButton68.Checked = False
            End If
            ' Here the second button, GetRadioButton68, is the one written and checked when
            ' neither is stored.
            If Me.GetRadioButton66.Checked = False And Me.GetRadioButton68.Checked = False Then
                Me._setup.WriteWhileInitializing = True
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513158905), True, StringDecoder.ResolveString(512105065), Me._selectedOutputType)
                Me._setup.WriteWhileInitializing = False
                Me.GetRadioButton68.Checked = True
            End If
            Me.GetTextBox76.Text = Me._setup.GetKeyValue(StringDecoder.ResolveString(512104699), StringDecoder.ResolveString(512105065), Me._selectedOutputType)
            Me.GetTextBox72.Text = Me._setup.GetKeyValue(StringDecoder.ResolveString(512104603), StringDecoder.ResolveString(512105065), Me._selectedOutputType)
        End If
    End Sub

    ''' <summary>
    ''' Creates a new watermark entry: a list item plus a branch record in _setup carrying its name,
    ''' enable flag, type key(s) and common defaults. An empty name adds nothing, and a name whose
    ''' branch already exists shows a message instead; in every case the status and preview are
    ''' refreshed.
    ''' </summary>
    Private Sub AddWatermark(ByVal strNewName As String, ByVal selectedType As WatermarkType)
        If strNewName <> String.Empty Then
            ' Duplicates are detected through the setup branch, not the list box.
            If Me._setup.CheckForBranch(StringDecoder.ResolveString(513147143), strNewName) = True Then
                MessageBox.Show(LocalizedResources.WatermarkAlreadyExists, LocalizedResources.WatermarkAlreadyExistsTitle, MessageBoxButtons.OK)
            Else
                ' Items.Add returns the new item's index, used below to select and check it.
                Dim intNewItem As Integer = Me.listbox_left_watermarks.Items.Add(strNewName)
                Me._setup.AddBranchRecord(StringDecoder.ResolveString(513147143), StringDecoder.ResolveString(512114684), strNewName)
                ' The name is stored under the key that setStartButtonStatus appends to its list
                ' of failing names.
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513147183), strNewName, StringDecoder.ResolveString(513147143), strNewName)
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(513147143), strNewName)
                ' Each WatermarkType writes its own type key, except Image and Image3D, which
                ' share one. These are the keys setStartButtonStatus tests when it looks for a
                ' missing type.
                Select Case selectedType
                  Case WatermarkType.Text
                      Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513148531), True, StringDecoder.ResolveString(513147143), strNewName)
                  Case WatermarkType.Text3D
                      Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513158403), True, StringDecoder.ResolveString(513147143), strNewName)
                  Case WatermarkType.Image
                      Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513148570), True, StringDecoder.ResolveString(513147143), strNewName)
                  Case WatermarkType.Image3D
                      ' Image3D is stored as an image entry plus one extra key.
                      Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513148570), True, StringDecoder.ResolveString(513147143), strNewName)
                      Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513149400), True, StringDecoder.ResolveString(513147143), strNewName)
                  Case WatermarkType.Border
                      Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513148750), True, StringDecoder.ResolveString(513147143), strNewName)
                  Case WatermarkType.Cross
                      Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513148632), True, StringDecoder.ResolveString(513147143), strNewName)
              End Select
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513158834), True, StringDecoder.ResolveString(513147143), strNewName)
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513149418), True, StringDecoder.ResolveString(513147143), strNewName)
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(512100021), StringDecoder.ResolveString(512104476), StringDecoder.ResolveString(513147143), strNewName)
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(512101704), StringDecoder.ResolveString(512114667), StringDecoder.ResolveString(513147143), strNewName)
                ' The text key starts as the entry's name, so a new text watermark passes the
                ' empty-text check.
                Me._setup.SetKeyValuePair(StringDecoder.ResolveString(512099985), strNewName, StringDecoder.ResolveString(513147143), strNewName)

                ' The new item is selected and checked, so it counts as a checked watermark in
                ' setStartButtonStatus.
                Me.listbox_left_watermarks.SelectedIndex = intNewItem
                Me.listbox_left_watermarks.SetItemChecked(intNewItem, True)
            End If
        End If
        ' This call is also how setStartButtonStatus's default-watermark creation finishes,
        ' re-entering that method.
        Me.setStartButtonStatus()
        Me.renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Opens MoreOptions_Watermark as a dialog for a new watermark and passes the name and type it
    ''' returns to AddWatermark only when the result is OK.
    ''' </summary>
    Private Sub OnAddWatermarkClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmNewMoreWatermark As MoreOptions_Watermark = New MoreOptions_Watermark
        frmNewMoreWatermark.bNewWatermark = True
        ' In simple mode the dialog gets the setup object and the flag for automatic naming.
        If isSimpleMode() Then
            frmNewMoreWatermark.bAutoNameWatermark = True
            frmNewMoreWatermark.MainSetup = Me._setup
        End If
        If frmNewMoreWatermark.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AddWatermark(frmNewMoreWatermark.strNewName, frmNewMoreWatermark.selectedType)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected watermark from the list and its XML element from the watermark branch
    ''' after a Yes/No confirmation, then makes sure that at least one remaining watermark is
    ''' checked.
    ''' </summary>
    Private Sub OnRemoveWatermarkClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.listbox_left_watermarks.SelectedIndex >= 0 Then
            If MessageBox.Show(LocalizedResources.RemoveWatermarkQuestion, LocalizedResources.RemoveWatermarkTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' _selectedWatermark is cleared first, so no leftover entry is matched by name
                ' while colours are set later.
                Me._selectedWatermark = String.Empty
                Dim selectedName As String = Me.listbox_left_watermarks.SelectedItem.ToString
                If Not Me._setup.GetKeyValueXML(StringDecoder.ResolveString(513147143)) Is Nothing Then
                    For Each ndXMLItem As XmlElement In Me._setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                        If ndXMLItem(StringDecoder.ResolveString(512103613)).InnerText = selectedName Then
                            Me._setup.GetKeyValueXML(StringDecoder.ResolveString(513147143)).RemoveChild(ndXMLItem)
                            Me._setup.SetAsUnsaved()
                            Me.listbox_left_watermarks.Items.RemoveAt(Me.listbox_left_watermarks.SelectedIndex)
                        End If
                    Next
                End If

                If Me.listbox_left_watermarks.Items.Count > 0 Then
                    Me.listbox_left_watermarks.SelectedIndex = 0
                End If
                ' If the removal left no checked item, the first item is enabled in the setup and
                ' checked, so the none-checked error in setStartButtonStatus does not appear only
                ' because of the removal.
                If Me.listbox_left_watermarks.Items.Count > 0 Then
                    Dim blnIndexChecked As Boolean = False

                    For i As Integer = 0 To Me.listbox_left_watermarks.Items.Count - 1 Step 1
                        If Me.listbox_left_watermarks.GetItemChecked(i) = True Then
                            blnIndexChecked = True
                            Exit For
                        End If
                    Next
                    If blnIndexChecked = False Then
                        Me._setup.SetKeyValuePair(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(513147143), Me.listbox_left_watermarks.Items(0).ToString)
                        Me.listbox_left_watermarks.SetItemChecked(0, True)
                    End If
                End If

                ' isInitialising is True during folder_watermark_index_changed, so
                ' setStartButtonStatus exits at its guard if reached from there; the status is
                ' then rebuilt once after the flag is reset.
                Me._setup.isInitialising = True
                folder_watermark_index_changed()
                Me._setup.isInitialising = False
            End If

            Me.setStartButtonStatus()
            Me.renderPreviewOfWatermarkImage()
        End If
    End Sub

#End Region

End Class
End Namespace
