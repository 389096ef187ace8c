' Loads saved settings from the _setup store into the form's checkboxes, labels and two checked
' lists, then keeps that store in step as the user changes controls, redrawing the preview after
' most changes. Each handler writes one value with SetKeyValuePair, scoped either to the list
' entry named by _selectedOutputType or to the one named by _selectedWatermark, so those fields
' must be set before the handlers run. The two colour pickers share a comma-separated custom
' colour list kept in My.Settings. The registration handler reads a registry value, picks the
' status text from its first two characters and sets the licence flags that
' CheckShareUseAgainstLicense and the link handler use afterwards. Errors and output entries are
' appended to a text file in the temp folder, and output entries can also be echoed to a list box.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Xml

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form


#Region "GLOBAL VARIABLES"

#End Region

    
#Region "WORKING WITH XML BASED FUNCTION"
    
    ''' <summary>
    ''' Rebuilds every settings control from _setup in a fixed order: source list, flag checkboxes,
    ''' labels, watermark list, folder list, then dependent enablement, preview images and the
    ''' preview itself. The whole body sits in one Try, so an exception partway through leaves every
    ''' later control as it was and only gets logged.
    ''' </summary>
    Private Sub LoadSettingsIntoControls()
        ' Reused for both checked lists and reset to -1 before each, so a list with no matching
        ' key keeps no row picked from the other list.
        Dim selectedIndexitemIndexWatermark As Integer
        Try
        
            ' Cleared before re-adding so that calling this again does not duplicate source
            ' entries.
            ListView1.Items.Clear()
          
            ' GetKeyValueXML gives either Nothing or a set of elements. Each element's child,
            ' looked up by the resolved name, supplies the text passed to
            ' AddFileOrDirectoryToSourceList.
            If _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151)) IsNot Nothing Then
                For Each singleNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151))
                    AddFileOrDirectoryToSourceList(singleNode(StringDecoder.ResolveString(512103613)).InnerText)
                Next
            End If
            
            ' Each flag checkbox is checked only when the stored text exactly equals one resolved
            ' value. Any other value, including an empty or missing one, leaves it unchecked.
            If _setup.GetKeyValue(StringDecoder.ResolveString(513161041)) = StringDecoder.ResolveString(513152454) Then
                GetCheckBox1.Checked = True
            Else
                GetCheckBox1.Checked = False
            End If
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513149100)) = StringDecoder.ResolveString(513152454) Then
                GetCheckBox56.Checked = True
            Else
                GetCheckBox56.Checked = False
            End If
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513149263)) = StringDecoder.ResolveString(513152454) Then
                GetOptionCheckBox.Checked = True
            Else
                GetOptionCheckBox.Checked = False
            End If
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513160918)) = StringDecoder.ResolveString(513152454) Then
                CheckBox7.Checked = True
            Else
                CheckBox7.Checked = False
            End If
            
            ' The _setup flag is raised only around this assignment and lowered straight after.
            ' GetCheckBox56 is usable only while GetCheckBox1 is checked, and this runs after both
            ' have been loaded, so it follows the stored values.
            _setup.WriteWhileInitializing = True
            GetCheckBox56.Enabled = GetCheckBox1.Checked
            _setup.WriteWhileInitializing = False
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513161134)) = StringDecoder.ResolveString(513152454) Then
                GetCheckBox88.Checked = True
            Else
                GetCheckBox88.Checked = False
            End If
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513161093)) = StringDecoder.ResolveString(513152454) Then
                GetCheckBox86.Checked = True
            Else
                GetCheckBox86.Checked = False
            End If
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513156300)) = StringDecoder.ResolveString(513152454) Then
                GetCheckBox102.Checked = True
            Else
                GetCheckBox102.Checked = False
            End If
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513156399)) = StringDecoder.ResolveString(513152454) Then
                GetCheckBox104.Checked = True
            Else
                GetCheckBox104.Checked = False
            End If
            
            If _setup.GetKeyValue(StringDecoder.ResolveString(513156363)) = StringDecoder.ResolveString(513152454) Then
                GetCheckBox100.Checked = True
            Else
                GetCheckBox100.Checked = False
            End If
            
            ' All three labels show the same stored value.
            GetLabel1.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512112110))
            GetOutputFolderLabel.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512112110))
            
            GetLabel2.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512112110))

            ' Rebuilt from scratch so that rows for entries since removed from the store do not
            ' linger.
            GetCheckedListBox24.Items.Clear()
            
            selectedIndexitemIndexWatermark = -1
            
            ' Read before the loop because each entry's key is compared with it to decide which
            ' row to select.
            _selectedOutputType = _setup.GetKeyValue(StringDecoder.ResolveString(512112023))
            
            If _setup.GetKeyValueXML(StringDecoder.ResolveString(512105065)) IsNot Nothing Then
            
            
                Dim nodeList As XmlNodeList = _setup.GetRootElement().SelectNodes("ImageWatermark")
                For f = 0 To nodeList.Count - 1
                    Dim ar As String = nodeList.Item(f).Item("name").InnerText    
                Next
                
                
                For Each singleNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))
                    ' Items.Add returns the index of the new row, and that index is used for both
                    ' the selection and SetItemChecked below.
                    Dim itemChoice As Integer = GetCheckedListBox24.Items.Add(singleNode(StringDecoder.ResolveString(513147183)).InnerText)
                    If _selectedOutputType = singleNode(StringDecoder.ResolveString(512103613)).InnerText Then
                        
                        selectedIndexitemIndexWatermark = itemChoice
                    End If
                    
                    ' An entry with no stored checked state (empty text) first gets the same value
                    ' the flag checkboxes treat as on. For example, a newly added entry reads
                    ' empty, gets that value written, and is then read back below as checked.
                    ' During initialisation the write is wrapped in the WriteWhileInitializing
                    ' flag; otherwise it is written plainly.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(512105065), singleNode(StringDecoder.ResolveString(512103613)).InnerText) = String.Empty Then
                        If _setup.isInitialising Then
                            _setup.WriteWhileInitializing = True
                            _setup.SetKeyValuePair(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(512105065), singleNode(StringDecoder.ResolveString(512103613)).InnerText)
                            _setup.WriteWhileInitializing = False
                        Else
                            _setup.SetKeyValuePair(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(512105065), singleNode(StringDecoder.ResolveString(512103613)).InnerText)
                        End If
                    End If
                    
                    
                    ' Only an exact match with one resolved value unchecks the row. Every other
                    ' value, including the default just written, checks it.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(512105065), singleNode(StringDecoder.ResolveString(512103613)).InnerText) = StringDecoder.ResolveString(512103557) Then
                        GetCheckedListBox24.SetItemChecked(itemChoice, False)
                    Else
                        GetCheckedListBox24.SetItemChecked(itemChoice, True)
                    End If
                    
                Next
                
                ' A value of -1 means no entry's key matched _selectedOutputType, so the list's
                ' selection is left untouched.
                If selectedIndexitemIndexWatermark > -1 Then
                    GetCheckedListBox24.SelectedIndex = selectedIndexitemIndexWatermark
                End If
            End If
            
            ' Runs after the watermark list has been filled and its row selected, so it sees the
            ' restored selection.
            LoadSelectedWatermarkSettings()
            
            OutputFolderCheckedListBox.Items.Clear()
            
            selectedIndexitemIndexWatermark = -1
            
            ' Read from its own stored key and compared with each folder entry's key, in the same
            ' way as the watermark list above.
            _selectedWatermark = _setup.GetKeyValue(StringDecoder.ResolveString(512111959))
            
            If _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143)) IsNot Nothing Then
            
                Dim folderNodeList As XmlNodeList = _setup.GetRootElement().SelectNodes(StringDecoder.ResolveString(512111991))
                For g = 0 To folderNodeList.Count - 1
                    Dim folderName As String = folderNodeList.Item(g).Item("name").InnerText
                Next
                
                For Each folderNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                    Dim folderItem As Integer = OutputFolderCheckedListBox.Items.Add(folderNode(StringDecoder.ResolveString(513147183)).InnerText)
                    If _selectedWatermark = folderNode(StringDecoder.ResolveString(512103613)).InnerText Then
                        selectedIndexitemIndexWatermark = folderItem
                    End If
                    
                    ' Same default-on rule as the watermark list, except that here the write is
                    ' always wrapped in WriteWhileInitializing, whether or not _setup is
                    ' initialising.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513147143), folderNode(StringDecoder.ResolveString(512103613)).InnerText) = String.Empty Then
                        _setup.WriteWhileInitializing = True
                        _setup.SetKeyValuePair(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(513147143), folderNode(StringDecoder.ResolveString(512103613)).InnerText)
                        _setup.WriteWhileInitializing = False
                    End If
                    
                    If _setup.GetKeyValue(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513147143), folderNode(StringDecoder.ResolveString(512103613)).InnerText) = StringDecoder.ResolveString(512103557) Then
                        OutputFolderCheckedListBox.SetItemChecked(folderItem, False)
                    Else
                        OutputFolderCheckedListBox.SetItemChecked(folderItem, True)
                    End If
                Next
                
                If selectedIndexitemIndexWatermark > -1 Then
                    OutputFolderCheckedListBox.SelectedIndex = selectedIndexitemIndexWatermark
                End If
            End If
            
            ' Both lists are filled by now, so these recompute enablement, border state and
            ' start-button state from the loaded values rather than the previous ones.
            RefreshWatermarkOptions()
            RefreshOutputOptions()
            setStartButtonStatus()
            setBorderControls()
            UpdateRemoveButtonState()
            SetBorderControlsEnabled()
            
            ' Disposes the images currently shown before the boxes are given the placeholder
            ' below. The Image check skips boxes that show nothing.
            If GetPictureBox1.Image IsNot Nothing Then : GetPictureBox1.Image.Dispose() : End If
            If GetPreviewBox.Image IsNot Nothing Then : GetPreviewBox.Image.Dispose() : End If
            If GetPictureBox6.Image IsNot Nothing Then : GetPictureBox6.Image.Dispose() : End If
            If PictureBox4.Image IsNot Nothing Then : PictureBox4.Image.Dispose() : End If
            
            'lets try and stop the memory leak for larger images
            If GetPictureBox1 IsNot Nothing Then : GetPictureBox1.Image = LocalizedResources.ImageMissing : End If
            If GetPreviewBox IsNot Nothing Then : GetPreviewBox.Image = LocalizedResources.ImageMissing : End If
            If GetPictureBox6 IsNot Nothing Then : GetPictureBox6.Image = LocalizedResources.ImageMissing : End If
            If PictureBox4 IsNot Nothing Then : PictureBox4.Image = LocalizedResources.ImageMissing : End If
            
            ' Forces a full collection straight after the four images are released and replaced,
            ' before the preview is rendered again.
            GC.Collect()
            
            UpdateFolderControls()
            
            ' Rendered last, once every control holds its loaded value.
            renderPreviewOfWatermarkImage() 
    
        Catch ex As Exception
            ' The second argument is only the label that LogException writes on the first log line
            ' for this error.
            LogException(ex, "Xml_LoadGlobalSettings")
        End Try
    End Sub
    
    
    ''' <summary>
    ''' Stores GetImageScaleInput's value as text on the folder entry, then redraws the preview.
    ''' </summary>
    Private Sub OnOpacityChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Per-folder values are keyed by _selectedWatermark and per-watermark values by _selectedOutputType, so each
        ' handler writes to the entry selected when it fires.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112464), GetImageScaleInput.Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub
    
    ''' <summary>
    ''' Stores the combo's index as text on the watermark entry. It then recomputes which format
    ''' controls are usable and whether Start is enabled.
    ''' </summary>
    Private Sub OnOutputFormatChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512100839), GetComboBox44.SelectedIndex.ToString, StringDecoder.ResolveString(512105065), _selectedOutputType)
        
        updateOutputFormats()
        setStartButtonStatus()
    End Sub
    
    ''' <summary>
    ''' When GetCheckBox32 is checked it takes over from the combo: the combo is disabled,
    ''' GetNumericUpDown40 and GetCheckBox46 are enabled, and GetTileCheck is left as it is.
    ''' Otherwise enablement follows the combo index: 0 enables all three, 1 to 4 disable all three,
    ''' and any other index, such as -1 with nothing selected, changes none of them.
    ''' </summary>
    Public Sub updateOutputFormats()
        If GetCheckBox32.Checked Then
            GetNumericUpDown40.Enabled = True
            GetComboBox44.Enabled = False
            GetCheckBox46.Enabled = True
        Else
            GetComboBox44.Enabled = True
            Select Case GetComboBox44.SelectedIndex
                Case 0
                    GetCheckBox46.Enabled = True
                    GetTileCheck.Enabled = True
                    GetNumericUpDown40.Enabled = True
                Case 1
                    GetCheckBox46.Enabled = False
                    GetTileCheck.Enabled = False
                    GetNumericUpDown40.Enabled = False
                Case 2
                    GetCheckBox46.Enabled = False
                    GetTileCheck.Enabled = False
                    GetNumericUpDown40.Enabled = False
                Case 3
                    GetCheckBox46.Enabled = False
                    GetTileCheck.Enabled = False
                    GetNumericUpDown40.Enabled = False
                Case 4
                    GetCheckBox46.Enabled = False
                    GetTileCheck.Enabled = False
                    GetNumericUpDown40.Enabled = False
            End Select
            ' Start-button state is refreshed here only in the combo branch. In the GetCheckBox32
            ' branch it is left to the caller, as OnOutputFormatChanged does.
            setStartButtonStatus()
        End If
    End Sub
    
    ''' <summary>
    ''' The Boolean Checked value is passed straight to SetKeyValuePair for the watermark entry.
    ''' </summary>
    Private Sub OnSourceOptionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149060), GetCheckBox46.Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        setStartButtonStatus()
    End Sub
    
    ''' <summary>
    ''' Stores the numeric value as text on the watermark entry.
    ''' </summary>
    Private Sub OnSizeValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512101704), GetNumericUpDown40.Value.ToString, StringDecoder.ResolveString(512105065), _selectedOutputType)
        setStartButtonStatus()
    End Sub
    
    ''' <summary>
    ''' Uses reflection to find a parameterless constructor, public or non-public, and invokes it.
    ''' If no such constructor exists, GetConstructor returns Nothing and the Invoke call throws.
    ''' </summary>
    Private Function CreatePropertyItem() As PropertyItem
        Return CType(GetType(PropertyItem).GetConstructor(   _
            Reflection.BindingFlags.NonPublic Or   _
            Reflection.BindingFlags.Instance Or   _
            Reflection.BindingFlags.Public, Nothing, New Type() {}, Nothing).Invoke(Nothing), PropertyItem)
    End Function

    
    
    ''' <summary>
    ''' The preview is redrawn before the new value is stored, so the redraw happens even if the
    ''' store write throws.
    ''' </summary>
    Private Sub OnPreviewOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        renderPreviewOfWatermarkImage()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149186), GetCheckBox36.Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
    End Sub
    
    
    ''' <summary>
    ''' The tile flag is stored on the folder entry, although updateOutputFormats controls its
    ''' enablement from the watermark entry's format.
    ''' </summary>
    Private Sub OnOutputOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149386), GetTileCheck.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        setStartButtonStatus()
    End Sub
    
    ''' <summary>
    ''' Converter used when loading the saved custom colours. A token that does not parse as Int32
    ''' becomes 16777215 (hex FFFFFF, white), so "12,abc" loads as 12 and 16777215 instead of
    ''' failing the whole array.
    ''' </summary>
    Private Function ParseColourValue(TrimString As String) As Integer
            
            If Int32.TryParse(TrimString, 0) Then
                ParseColourValue = CType(TrimString, Integer)
            Else
                ParseColourValue = 16777215
            End If
            
            
        End Function
    
    ''' <summary>
    ''' Seeds the dialog with the saved custom colours and the button's current fore colour, then
    ''' applies whatever Color the dialog holds afterwards. The dialog result is not checked, and on
    ''' Cancel the dialog keeps the seeded colour, so the current colour is written back unchanged.
    ''' </summary>
    Private Sub OnTextColourClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SelectColorChooser As New ColorDialog
        
        SelectColorChooser.AnyColor = True
        If Not String.IsNullOrEmpty(My.Settings.CustomColours) Then
            ' A saved list is loaded only when it contains a comma. Empty tokens are dropped by
            ' RemoveEmptyEntries.
            If My.Settings.CustomColours.Contains(",") = True Then
                Dim outputArray() As Integer = Array.ConvertAll(Of String, Integer)(My.Settings.CustomColours.Split(New Char() {CChar(",")}, System.StringSplitOptions.RemoveEmptyEntries), New Converter(Of String, Integer)(AddressOf ParseColourValue))
                SelectColorChooser.CustomColors = outputArray
            End If
        End If
        SelectColorChooser.Color = GetBrowseImageButton.ForeColor
        
        SelectColorChooser.ShowDialog()
        
        GetBrowseImageButton.ForeColor = SelectColorChooser.Color

        Dim CustomColoursArray() As Integer = SelectColorChooser.CustomColors

        ' Saved as comma-joined decimal integers, so {255, 16777215} becomes "255,16777215", the
        ' same form the loading code splits.
        My.Settings.CustomColours = String.Join(",", Array.ConvertAll(Of Integer, String)(CustomColoursArray, Function(number) number.ToString))
        
        ' The colour is stored as its ARGB integer in text on the folder entry. For example,
        ' opaque red is stored as -65536.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112506), SelectColorChooser.Color.ToArgb.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        updateWatermarkTextPreviewColour()
        renderPreviewOfWatermarkImage()
    End Sub
    
    
    ''' <summary>
    ''' Opens a web page with both flags added as query values. CType of a Boolean to Double gives
    ''' -1 for True and 0 for False, so each value is either -1 or 0.
    ''' </summary>
    Private Sub OnLinkLabelClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
       
        If _hasCheckedExpiry = False Then
            Process.Start("http://www.vendor.example/license_watermark.aspx?iu=" & CType(_helpFlagB, Double) & "&isu=" & CType(_helpFlagC, Double))
        Else
            Process.Start("http://www.vendor.example/license_watermark.aspx?iu=" & CType(_helpFlagB, Double) & "&isu=" & CType(_helpFlagC, Double))
        End If
        
        
    End Sub
    
    ''' <summary>
    ''' GetEnableImageCheck, WatermarkBehind_BorderAroundCheckbox and GetCheckBox6 are kept mutually
    ''' exclusive. Checking this one clears the other two before its own state is stored on the
    ''' folder entry.
    ''' </summary>
    Private Sub OnBorderStyleOneChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GetEnableImageCheck.Checked Then
            WatermarkBehind_BorderAroundCheckbox.Checked = False
            GetCheckBox6.Checked = False
            setBorderControls()
        End If
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149204), GetEnableImageCheck.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub
    
    ''' <summary>
    ''' The same exclusivity rule as OnBorderStyleOneChanged, applied from the second option.
    ''' </summary>
    Private Sub OnBorderStyleTwoChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If WatermarkBehind_BorderAroundCheckbox.Checked Then
            GetEnableImageCheck.Checked = False
            GetCheckBox6.Checked = False
            setBorderControls()
        End If
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149345), WatermarkBehind_BorderAroundCheckbox.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub
    
    Private Sub OnCloseClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    
    
    Private Sub OnRegisterClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        
        Dim appdatas As DialogResult = My.Forms.Registration.ShowDialog(Me)
        
        
        If appdatas = Windows.Forms.DialogResult.OK Then
            Dim iValue As String = String.Empty
            Dim lValue As Long = Long.Parse(My.Application.Info.Version.ToString.Replace(".", String.Empty))
            lValue *= 267250366L
            iValue = lValue.ToString
            
            DeleteSetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), iValue)
        End If
        
        
        ' Read again after the dialog, whatever its result, so the labels and flags always reflect
        ' what is now stored. Trim removes surrounding whitespace before the length and prefix
        ' checks.
        Dim tmpString As String = GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513151702)).Trim
        
        ' Default text and flags are set before evaluation, so an empty or short stored value
        ' leaves the unlicensed state. _helpFlagC is not reset here and keeps its earlier value
        ' unless a case below changes it.
        GetLabel5.Text = StringDecoder.ResolveString(512099470)
        
        GetLabel12.Text = GetLabel5.Text
        GetLabel10.Text = GetLabel5.Text
        
        _hasCheckedExpiry = False
        _helpFlagB = True
    
        ' Only values longer than 10 characters are examined. Their first two characters choose
        ' the label text: "02", "20", "10" and "01" set both _hasCheckedExpiry and _helpFlagC, and
        ' the last three also append another registry value. Any other prefix keeps the default
        ' text.
        If tmpString <> String.Empty Then
            If tmpString.Length > 10 Then
            
                ' Hidden as soon as a long value is present, whichever prefix it has.
                GetMenuItem44.Visible = False
                GetMenuItem44.Text = LocalizedResources.ExpiredNoText


                Select Case tmpString.Substring(0, 2)
                Case "02"
                    GetLabel5.Text = StringDecoder.ResolveString(512099662)
                            
                    _hasCheckedExpiry = True
                    _helpFlagC = True
                Case "20"
                    GetLabel5.Text = StringDecoder.ResolveString(512111702) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513260096))

                    _hasCheckedExpiry = True
                    _helpFlagC = True
                Case "10"
                    GetLabel5.Text = StringDecoder.ResolveString(512111724) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513260096))

                    _hasCheckedExpiry = True
                    _helpFlagC = True
                Case "01"
                    GetLabel5.Text = StringDecoder.ResolveString(512099530) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513260096))

                    _hasCheckedExpiry = True
                    _helpFlagC = True
                Case Else
                    GetLabel5.Text = StringDecoder.ResolveString(512099470)
                End Select
                
                GetLabel12.Text = GetLabel5.Text
                GetLabel10.Text = GetLabel5.Text
            End If
        End If
        
        
        ' The message depends on _hasCheckedExpiry as computed above, so clicking OK with a value
        ' that has an unrecognised prefix shows the failure message.
        If appdatas = Windows.Forms.DialogResult.OK Then
            If _hasCheckedExpiry Then
                MessageBox.Show(LocalizedResources.LicenceAddedMessage, "Licence Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(LocalizedResources.LicenceFailedMessage, "Licence Added", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        
        
        ' The menu item's text and icon reflect only _hasCheckedExpiry.
        If _hasCheckedExpiry = False Then
            GetMenuItem37.Text = LocalizedResources.LicenceNotSetText
            GetMenuItem37.Image = LocalizedResources.StatusOkIcon
        Else
            GetMenuItem37.Text = LocalizedResources.LicenceSetText
            GetMenuItem37.Image = LocalizedResources.WatermarkLockIcon
        End If
        
        
        ' Each of these exact matches forces _helpFlagC to False. Because they run after the
        ' prefix switch, they override a True set there.
        If tmpString = StringDecoder.ResolveString(513166267) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513166188) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513166117) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165982) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165911) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165832) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513576001) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165761) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165754) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165683) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513167947) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513167719) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513168303) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165604) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165469) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165398) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513168089) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513171444) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513165327) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513167932) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513167576) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177536) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177529) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177458) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177387) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177244) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177173) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177102) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513168018) Then : _helpFlagC = False : End If
        If tmpString = StringDecoder.ResolveString(513177031) Then : _helpFlagC = False : End If
        
        ' IsShareLicense is consulted only while the flag is still True, so it can clear the flag
        ' but never set it.
        If _helpFlagC Then
            _helpFlagC = PlaceholderType.IsShareLicense(tmpString)
        End If
        
        _helpFlagB = True
        ' Only the licensed state changes the timestamp box's colour and text, and hides the menu
        ' item again.
        If _hasCheckedExpiry Then
            WatermarkTimeStampPictureBox.BackColor = _borderColor
            GetMenuItem44.Visible = False
            WatermarkTimeStampPictureBox.Text = LocalizedResources.WatermarkOverlayErrorText
        End If
        
        
        ' Called after all three flags have their final values.
        CheckShareUseAgainstLicense(False)
        renderPreviewOfWatermarkImage()
    End Sub
    
    
    ''' <summary>
    ''' Redraws the preview, stores the border flag on the folder entry, then lets setBorderControls
    ''' enable the related controls and clear the other two border options.
    ''' </summary>
    Private Sub OnBorderEnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        renderPreviewOfWatermarkImage()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149371), GetCheckBox6.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        setBorderControls()
    End Sub
    
    ''' <summary>
    ''' When unchecked, this disables GetButton13 and GetNumericUpDown5.
    ''' </summary>
    Public Sub setBorderControls()
        
        ' When checked, the colour button and GetNumericUpDown5 are enabled and the other two
        ' border options are cleared. This is the third side of the exclusivity kept by the two
        ' border-style handlers.
        If GetCheckBox6.Checked Then
            GetButton13.Enabled = True
            GetNumericUpDown5.Enabled = True
            
            WatermarkBehind_BorderAroundCheckbox.Checked = False
            GetEnableImageCheck.Checked = False
     
        Else
            GetButton13.Enabled = False
            GetNumericUpDown5.Enabled = False
        End If
        
    End Sub
     
    ''' <summary>
    ''' Follows the same flow as OnTextColourClick, but seeds the dialog from GetButton13 and writes
    ''' to a different folder key. It does not set AnyColor, and it also refreshes the Start button.
    ''' </summary>
    Private Sub OnBorderColourClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
      
        Dim SelectColorChooser As New ColorDialog

        If Not String.IsNullOrEmpty(My.Settings.CustomColours) Then
            If My.Settings.CustomColours.Contains(",") = True Then
                Dim outputArray() As Integer = Array.ConvertAll(Of String, Integer)(My.Settings.CustomColours.Split(New Char() {CChar(",")}, System.StringSplitOptions.RemoveEmptyEntries), New Converter(Of String, Integer)(AddressOf ParseColourValue))
                SelectColorChooser.CustomColors = outputArray
            End If
        End If
        SelectColorChooser.Color = GetButton13.ForeColor

        SelectColorChooser.ShowDialog()

        GetButton13.ForeColor = SelectColorChooser.Color

        
        Dim CustomColoursArray() As Integer = SelectColorChooser.CustomColors

        My.Settings.CustomColours = String.Join(",", Array.ConvertAll(Of Integer, String)(CustomColoursArray, Function(number) number.ToString))
        
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161973), SelectColorChooser.Color.ToArgb.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        updateWatermarkTextPreviewColour()
        renderPreviewOfWatermarkImage()
        setStartButtonStatus()
    End Sub
    
    ''' <summary>
    ''' Writes five log lines, each starting with its own resolved label. When TargetSite is
    ''' Nothing, the ?. operator yields Nothing and that line holds only its label.
    ''' </summary>
    Private Sub LogException(e As Exception, f As String)
        WriteLogLine(StringDecoder.ResolveString(512111664) & f)
        WriteLogLine(StringDecoder.ResolveString(512102843) & e.Message)
        WriteLogLine(StringDecoder.ResolveString(512102821) & e.TargetSite?.ToString)
        WriteLogLine(StringDecoder.ResolveString(512102739) & e.Source)
        WriteLogLine(StringDecoder.ResolveString(512102780) & e.StackTrace)
    End Sub
    
    ''' <summary>
    ''' Removes every occurrence of one resolved substring, then appends a timestamped line to a
    ''' file in the temp folder. ASCII encoding turns non-ASCII characters into '?'. An empty
    ''' message skips the Replace but is still written.
    ''' </summary>
    Private Sub WriteLogLine(sError As String)
        If sError <> String.Empty Then
            sError = sError.Replace(StringDecoder.ResolveString(512102761), String.Empty)
        End If
        
        Try
            ' Write failures are swallowed, so logging never throws into LogException or its
            ' callers.
            My.Computer.FileSystem.WriteAllText(System.IO.Path.GetTempPath & StringDecoder.ResolveString(512102696), Now.ToString & StringDecoder.ResolveString(512111651) & sError & StringDecoder.ResolveString(513151849), True, System.Text.Encoding.ASCII)
        Catch ex As Exception

        End Try
    End Sub
    
    
    ''' <summary>
    ''' Appends the entry to the same temp file as the error log, stamped with the date only. It
    ''' then echoes the entry to GetListBox108 if the checkbox for that target is checked.
    ''' OutputTarget values other than the three handled are only written to the file.
    ''' </summary>
    Private Sub AddOutputEntry(e As String, f As OutputTarget)
        
        If e <> String.Empty Then
            e = e.Replace(StringDecoder.ResolveString(512102761), String.Empty)
        End If
        
        Try
            ' The file is written before the list is updated. If the write fails, the list entry
            ' is still added.
            Try
                ' The file write has its own Try, so a failed write does not stop the list-box
                ' step.
                My.Computer.FileSystem.WriteAllText(System.IO.Path.GetTempPath & StringDecoder.ResolveString(512102696), Now.Date & StringDecoder.ResolveString(512111575) & e & StringDecoder.ResolveString(513151665), True, System.Text.Encoding.ASCII)
            Catch writeEx As Exception

            End Try
            
            ' Watermark entries are listed as they are, while crop and resize entries get the same
            ' resolved prefix. Each target has its own checkbox, GetCheckBox102, GetCheckBox104 or
            ' GetCheckBox100.
            Select Case f
                Case OutputTarget.watermark
                    If GetCheckBox102.Checked Then
                        GetListBox108.Items.Add(e)
                    End If
                Case OutputTarget.crop
                    If GetCheckBox104.Checked Then
                        GetListBox108.Items.Add(StringDecoder.ResolveString(512111560) & e)
                    End If
                Case OutputTarget.resize
                    If GetCheckBox100.Checked Then
                        GetListBox108.Items.Add(StringDecoder.ResolveString(512111560) & e)
                    End If
            End Select
        Catch ex As Exception

        End Try
    End Sub
    

    
    
#End Region
 
End Class
End Namespace
