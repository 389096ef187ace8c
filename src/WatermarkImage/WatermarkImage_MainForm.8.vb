' Keeps a watermarking form in step with its configuration object. It loads, imports, saves or
' replaces that configuration, then rebuilds the controls from it in makeConfigSaveLoad. Many
' handlers write single control values back into one entry of the position or transparency
' collection, so they depend on SelectedPositionWatermark and SelectedTransparencyWatermark having
' been set by makeConfigSaveLoad first. allowForm_controls undoes the disabled state used while
' processing runs and clears _processingInProgress as its last step.
Imports System.Xml

Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds every setting the handlers read and write. newConfig_Click replaces the whole
    ''' instance, so no other reference to the old one should be kept.
    ''' </summary>
    Private ConfigSettings As LoadSaveConfig

    ''' <summary>
    ''' Within this file it is read only by AboutLinkOpen, to choose which of two targets to launch.
    ''' </summary>
    Private RunningOnMono As Boolean
    ''' <summary>
    ''' Name of the entry in the position collection that the position handlers write into.
    ''' makeConfigSaveLoad loads it from a config item and then matches it against each entry's name
    ''' node to pick the selected list row.
    ''' </summary>
    Private SelectedPositionWatermark As String
    ''' <summary>
    ''' Name of the transparency entry that the colour, size-mode and percentage handlers write
    ''' into. It is loaded and matched in the same way as SelectedPositionWatermark.
    ''' </summary>
    Private SelectedTransparencyWatermark As String
    ''' <summary>
    ''' Cleared only at the very end of allowForm_controls, so it reads False only once every
    ''' control has been re-enabled and repainted.
    ''' </summary>
    Private _processingInProgress As Boolean


    ''' <summary>
    ''' Restores the form after a processing run: it shows the completion text, resets TrackBar1 to
    ''' 0 and re-enables the inputs. Dependent helpers run after the controls they read, so they can
    ''' switch off again whatever the current choices don't allow.
    ''' </summary>
    Private Sub allowForm_controls()
        Label23.Text = My.Resources.resourceFile.processingComplete
        TrackBar1.Value = 0
        ComboBox1.Enabled = True
        NumericUpDown1.Enabled = True
        NumericUpDown2.Enabled = True
        NumericUpDown12.Enabled = True
        CheckBox15.Enabled = True
        NumericUpDown17.Enabled = True
        CheckBox4.Enabled = True
        ComboBox5.Enabled = True
        ComboBox2.Enabled = True
        CheckBox7.Enabled = True
        RadioButton1.Enabled = True
        CheckBox2.Enabled = True
        ComboBox6.Enabled = True
        CheckBox29.Enabled = True
        ListBox1.Enabled = True
        NumericUpDown20.Enabled = True
        ' Runs after NumericUpDown20 and its neighbours are enabled, so it can re-disable
        ' whichever of them the semi-transparent setting rules out.
        switchSemiTransparent_Disabled()
        NumericUpDown21.Enabled = True
        CheckBox30.Enabled = True
        ComboBox3.Enabled = True
        RadioButton2.Enabled = True
        CheckBox6.Enabled = True
        NumericUpDown23.Enabled = True
        ComboBox7.Enabled = True
        CheckBox32.Enabled = True
        NumericUpDown24.Enabled = True
        CheckBox1.Enabled = True
        ' Placed after ComboBox3 and CheckBox6 are enabled on purpose. If CheckBox1 is checked, it
        ' disables ComboBox3 again, and a format index of 1 to 4 disables CheckBox6 again. Moving
        ' those enables below this call would leave them on for formats that don't support them.
        updateOutputFormats()
        CheckBox39.Enabled = True
        CheckBox9.Enabled = True
        CheckBox27.Enabled = True
        ComboBox10.Enabled = True
        NumericUpDown10.Enabled = True
        NumericUpDown11.Enabled = True
        NumericUpDown9.Enabled = True
        NumericUpDown8.Enabled = True
        Button1.Enabled = True
        CheckBox25.Enabled = True
        CheckBox22.Enabled = True
        Button4.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        TrackBar2.Enabled = True
        NumericUpDown4.Enabled = True
        PictureBox2.Enabled = True
        Panel1.Enabled = True
        Panel2.Enabled = True
        Panel3.Enabled = True
        Panel4.Enabled = True
        Panel5.Enabled = True
        Panel6.Enabled = True
        Panel7.Enabled = True
        Panel8.Enabled = True
        Panel9.Enabled = True
        Panel10.Enabled = True
        Panel11.Enabled = True
        Panel12.Enabled = True
        ComboBox2.Enabled = True
        CheckBox10.Enabled = True
        CheckBox11.Enabled = True
        CheckBox12.Enabled = True
        Panel13.Enabled = True
        Panel14.Enabled = True
        Panel15.Enabled = True
        Panel9.Enabled = True
        Panel10.Enabled = True
        Panel16.Enabled = True
        Panel17.Enabled = True
        Panel18.Enabled = True
        NumericUpDown5.Enabled = True
        Panel19.Enabled = True
        Panel20.Enabled = True
        Panel21.Enabled = True
        Panel22.Enabled = True
        TextBox3.Enabled = True
        Panel23.Enabled = True
        Panel24.Enabled = True
        Panel25.Enabled = True
        Panel26.Enabled = True
        Panel27.Enabled = True
        Panel28.Enabled = True
        Panel29.Enabled = True
        ' The font check and the repaint come last, so they see the final enabled state before the
        ' flag below is cleared.
        testFontExists()
        paintAfterProcessingFinished()
        _processingInProgress = False
    End Sub

    ''' <summary>
    ''' Lets the user pick a configuration file and load it. The event is reported with whatever
    ''' returnConfigFile gives, even when loading failed. The start button state is refreshed
    ''' whether or not the dialog was confirmed.
    ''' </summary>
    Private Sub importConfig_Click(sender As Object, e As EventArgs)
        OpenFileDialog1.Filter = BrisanexSharedProcedures.GetLangString(1406978436)
        ' The folder under My Documents is created first, so the dialog's InitialDirectory never
        ' points at a missing folder.
        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & BrisanexSharedProcedures.GetLangString(1406979492)) Then
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & BrisanexSharedProcedures.GetLangString(1406979492))
        End If
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & BrisanexSharedProcedures.GetLangString(1406979492)
        If ConfigSettings.returnConfigFile() <> String.Empty Then
            ' If the current config path has the separator, the dialog starts in the text before
            ' its last occurrence; a path of the form X<sep>name starts in X. A separator at index
            ' 0 gives an empty directory string, and the directory's existence is not checked
            ' here.
            If ConfigSettings.returnConfigFile().LastIndexOf(BrisanexSharedProcedures.GetLangString(1406979640)) > -1 Then
                OpenFileDialog1.InitialDirectory = ConfigSettings.returnConfigFile().Substring(0, ConfigSettings.returnConfigFile().LastIndexOf(BrisanexSharedProcedures.GetLangString(1406979640)))
            End If
        End If
        Dim dialogResult As DialogResult = OpenFileDialog1.ShowDialog
        If dialogResult = System.Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.FileName <> String.Empty Then
                ' The same pair is applied before both kinds of load (file and default), so
                ' loadConfig sees it.
                ConfigSettings.setOtherSettings(BrisanexSharedProcedures.GetLangString(1406978461), BrisanexSharedProcedures.GetLangString(1406978478))
                If Not ConfigSettings.loadConfig(OpenFileDialog1.FileName) Then
                    MessageBox.Show(My.Resources.resourceFile.configLoadError, BrisanexSharedProcedures.GetLangString(1406979582), MessageBoxButtons.OK)
                End If
                ReportEvent(BrisanexSharedProcedures.GetLangString(1406979574) & ConfigSettings.returnConfigFile() & BrisanexSharedProcedures.GetLangString(1406979755))
            End If
        End If

        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Loads the built-in default configuration, with the same pre-load setting and the same error
    ''' message as the file import. Unlike the file import, it reports no event.
    ''' </summary>
    Private Sub importConfigLib_Click(sender As Object, e As EventArgs)
        ConfigSettings.setOtherSettings(BrisanexSharedProcedures.GetLangString(1406978461), BrisanexSharedProcedures.GetLangString(1406978478))
        If Not ConfigSettings.loadDefaultConfig() Then
            MessageBox.Show(My.Resources.resourceFile.configLoadError, BrisanexSharedProcedures.GetLangString(1406979582), MessageBoxButtons.OK)
        End If

        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Saves the configuration under a chosen name. makeConfigSaveLoad runs while the save flag is
    ''' on, and the flag is turned off again afterwards whatever the dialog result.
    ''' </summary>
    Private Sub SaveConfig_click(sender As Object, e As EventArgs)
        SaveFileDialog1.Filter = BrisanexSharedProcedures.GetLangString(1406978436)
        ' Cleared so the dialog does not suggest the previous name.
        SaveFileDialog1.FileName = String.Empty

        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & BrisanexSharedProcedures.GetLangString(1406979492)) Then
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & BrisanexSharedProcedures.GetLangString(1406979492))
        End If
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & BrisanexSharedProcedures.GetLangString(1406979492)
        If ConfigSettings.returnConfigFile() <> String.Empty Then
            ' Stricter than the import dialog: the separator must be past index 0 and the folder
            ' must still exist; otherwise the My Documents folder is kept.
            If ConfigSettings.returnConfigFile().LastIndexOf(BrisanexSharedProcedures.GetLangString(1406979640)) > 0 Then
                If My.Computer.FileSystem.DirectoryExists(ConfigSettings.returnConfigFile().Substring(0, ConfigSettings.returnConfigFile().LastIndexOf(BrisanexSharedProcedures.GetLangString(1406979640)))) Then
                    SaveFileDialog1.InitialDirectory = ConfigSettings.returnConfigFile().Substring(0, ConfigSettings.returnConfigFile().LastIndexOf(BrisanexSharedProcedures.GetLangString(1406979640)))
                End If
            End If

        End If
        Dim answer As DialogResult = SaveFileDialog1.ShowDialog
        If answer = System.Windows.Forms.DialogResult.OK Then
            If SaveFileDialog1.FileName <> String.Empty Then
                ConfigSettings.setConfigFile(SaveFileDialog1.FileName)
                ' Turned on before makeConfigSaveLoad, whose fill-in writes turn it off around
                ' each write and back on again.
                ConfigSettings.setSaveFile(True)

                ' The notice appears when the stored item differs from the value both import
                ' handlers set through setOtherSettings.
                If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1406978461)) <> BrisanexSharedProcedures.GetLangString(1406978478) Then
                    MessageBox.Show(My.Resources.resourceFile.saveConfigNoticeText, My.Resources.resourceFile.saveConfigNoticeTitle, MessageBoxButtons.OK)
                End If
                makeConfigSaveLoad()
                ReportEvent(BrisanexSharedProcedures.GetLangString(1406979574) & ConfigSettings.returnConfigFile() & BrisanexSharedProcedures.GetLangString(1406979755))
            End If
        End If
        ' Reset unconditionally, so a cancelled dialog also leaves the flag off.
        ConfigSettings.setSaveFile(False)

        setStartButtonStatus()
        ' These refresh steps run even when the save dialog was cancelled, reloading the watermark
        ' image from the path text in ComboBox2.
        Dim watermarkLocation As String = ComboBox2.Text
        loadImageWatermarkImage(watermarkLocation)
        renderPreviewOfWatermarkImage()
        updateWatermarkPositioningSettings()
    End Sub

    ''' <summary>
    ''' Starts over with a fresh configuration object. The save flag is off, so makeConfigSaveLoad's
    ''' fill-in writes take the branch that doesn't toggle it.
    ''' </summary>
    Private Sub newConfig_Click(sender As Object, e As EventArgs)
        ConfigSettings = New LoadSaveConfig()
        ConfigSettings.setSaveFile(False)
        makeConfigSaveLoad()
        ReportEvent(BrisanexSharedProcedures.GetLangString(1406979574) & ConfigSettings.returnConfigFile() & BrisanexSharedProcedures.GetLangString(1406979755))
        updateWatermarkPositioningSettings()
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Rebuilds the form from ConfigSettings: the name list, checkboxes and text fields, then both
    ''' checked lists with their selection, then the dependent controls and blank previews. Any
    ''' exception is shown to the user, and controls already updated keep their new values.
    ''' </summary>
    Private Sub makeConfigSaveLoad()
        Try
            ListBox1.Items.Clear()
            ' getConfigItems can return Nothing when the collection is absent, so every use of it
            ' is guarded.
            If ConfigSettings.getConfigItems(BrisanexSharedProcedures.GetLangString(1406987550)) IsNot Nothing Then
                For Each node As XmlElement In ConfigSettings.getConfigItems(BrisanexSharedProcedures.GetLangString(1406987550))
                    ListBox1.Items.Add(node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText)
                Next
            End If
            ' Each checkbox is checked only when its item equals this one comparison string. Any
            ' other value, including an empty one, leaves it unchecked.
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407018115)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                CheckBox7.Checked = True
            Else
                CheckBox7.Checked = False
            End If
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407018955)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                RadioButton1.Checked = True
            Else
                RadioButton1.Checked = False
            End If
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407018580)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407018862)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                CheckBox25.Checked = True
            Else
                CheckBox25.Checked = False
            End If
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407018839)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                CheckBox22.Checked = True
            Else
                CheckBox22.Checked = False
            End If
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407019348)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                CheckBox23.Checked = True
            Else
                CheckBox23.Checked = False
            End If
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407019313)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                CheckBox35.Checked = True
            Else
                CheckBox35.Checked = False
            End If
            If ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1407019293)) = BrisanexSharedProcedures.GetLangString(1407022239) Then
                CheckBox37.Checked = True
            Else
                CheckBox37.Checked = False
            End If
            TextBox1.Text = ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1406987437))
            TextBox2.Text = ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1406987437))
            NumericUpDown3.Text = ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1406987437))
            CheckedListBox1.Items.Clear()
            ' -1 means no entry's name matched SelectedPositionWatermark, so no row gets selected.
            Dim selectedWatermarkID As Integer = -1
            SelectedPositionWatermark = ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1406983828))
            If ConfigSettings.getConfigItems(BrisanexSharedProcedures.GetLangString(1406979763)) IsNot Nothing Then
                Dim parent As XmlElement = ConfigSettings.getConfigItemNodes()
                Dim childPosition As XmlNodeList = parent.SelectNodes(BrisanexSharedProcedures.GetLangString(1406978486))
                For i As Integer = 0 To childPosition.Count - 1
                    Dim currentElement As XmlNode = childPosition.Item(i)
                    currentElement = currentElement.Item(BrisanexSharedProcedures.GetLangString(1406978515))
                    Dim text1 As String = currentElement.InnerText
                Next
                ' Each entry adds one row and keeps its returned index. If two entries share the
                ' selected name, the later one wins because the index is overwritten.
                For Each node As XmlElement In ConfigSettings.getConfigItems(BrisanexSharedProcedures.GetLangString(1406979763))
                    Dim listBoxID As Integer = CheckedListBox1.Items.Add(node.Item(BrisanexSharedProcedures.GetLangString(1406978515)).InnerText)
                    If SelectedPositionWatermark = node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText Then
                        selectedWatermarkID = listBoxID
                    End If
                    ' An entry with no stored value gets one written: the same string the checkbox
                    ' tests above compare against. When the save flag is on, it is switched off
                    ' just for this write and then restored.
                    If ConfigSettings.getConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978999), BrisanexSharedProcedures.GetLangString(1406979763), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText) = String.Empty Then
                        If ConfigSettings.isSaveFile() Then
                            ConfigSettings.setSaveFile(False)
                            ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978999), BrisanexSharedProcedures.GetLangString(1407022239), BrisanexSharedProcedures.GetLangString(1406979763), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText)
                            ConfigSettings.setSaveFile(True)
                        Else
                            ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978999), BrisanexSharedProcedures.GetLangString(1407022239), BrisanexSharedProcedures.GetLangString(1406979763), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText)
                        End If
                    End If
                    ' A row is unchecked only when the value equals this other string. For
                    ' example, an entry that was empty has just received the default value, which
                    ' doesn't match, so its row is checked.
                    If ConfigSettings.getConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978999), BrisanexSharedProcedures.GetLangString(1406979763), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText) = BrisanexSharedProcedures.GetLangString(1406987924) Then
                        CheckedListBox1.SetItemChecked(listBoxID, False)
                    Else
                        CheckedListBox1.SetItemChecked(listBoxID, True)
                    End If
                Next
                ' After Items.Clear, leaving SelectedIndex unset means no row is selected when
                ' nothing matched.
                If selectedWatermarkID > -1 Then
                    CheckedListBox1.SelectedIndex = selectedWatermarkID
                End If
            End If
            ' Runs only after the list and its selection are settled, so the panel reflects the
            ' chosen entry.
            updateWatermarkPositioningPanel()
            CheckedListBox2.Items.Clear()
            Dim selectedDimID As Integer = -1
            SelectedTransparencyWatermark = ConfigSettings.getConfigItem(BrisanexSharedProcedures.GetLangString(1406986378))
            If ConfigSettings.getConfigItems(BrisanexSharedProcedures.GetLangString(1406979648)) IsNot Nothing Then
                Dim parent As XmlElement = ConfigSettings.getConfigItemNodes()
                Dim childPosition As XmlNodeList = parent.SelectNodes(BrisanexSharedProcedures.GetLangString(1406978532))
                For i As Integer = 0 To childPosition.Count - 1
                    Dim currentElement As XmlNode = childPosition.Item(i)
                    currentElement = currentElement.Item(BrisanexSharedProcedures.GetLangString(1406978515))
                    Dim text1 As String = currentElement.InnerText
                Next
                ' Same steps as the position list, but using the transparency collection, its own
                ' stored key and SelectedTransparencyWatermark.
                For Each node As XmlElement In ConfigSettings.getConfigItems(BrisanexSharedProcedures.GetLangString(1406979648))
                    Dim listBoxID As Integer = CheckedListBox2.Items.Add(node.Item(BrisanexSharedProcedures.GetLangString(1406978515)).InnerText)
                    If SelectedTransparencyWatermark = node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText Then
                        selectedDimID = listBoxID
                    End If
                    If ConfigSettings.getConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978649), BrisanexSharedProcedures.GetLangString(1406979648), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText) = String.Empty Then
                        If ConfigSettings.isSaveFile() Then
                            ConfigSettings.setSaveFile(False)
                            ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978649), BrisanexSharedProcedures.GetLangString(1407022239), BrisanexSharedProcedures.GetLangString(1406979648), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText)
                            ConfigSettings.setSaveFile(True)
                        Else
                            ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978649), BrisanexSharedProcedures.GetLangString(1407022239), BrisanexSharedProcedures.GetLangString(1406979648), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText)
                        End If
                    End If
                    If ConfigSettings.getConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978649), BrisanexSharedProcedures.GetLangString(1406979648), node.Item(BrisanexSharedProcedures.GetLangString(1406987932)).InnerText) = BrisanexSharedProcedures.GetLangString(1406987924) Then
                        CheckedListBox2.SetItemChecked(listBoxID, False)
                    Else
                        CheckedListBox2.SetItemChecked(listBoxID, True)
                    End If
                Next
                If selectedDimID > -1 Then
                    CheckedListBox2.SelectedIndex = selectedDimID
                End If
            End If
            updateWatermarkTransparencySettings()
            updateWatermarkTransparencyControls()
            setStartButtonStatus()
            setBorderControls()
            switchSemiTransparent_Disabled()
            setProgessBarColour()
            ' The old images are disposed before the placeholders are assigned, so their drawing
            ' resources are freed at once.
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            If PictureBox3.Image IsNot Nothing Then PictureBox3.Image.Dispose()
            If PictureBox4.Image IsNot Nothing Then PictureBox4.Image.Dispose()
            If PictureBox1 IsNot Nothing Then PictureBox1.Image = My.Resources.resourceFile.whiteBG
            If PictureBox3 IsNot Nothing Then PictureBox3.Image = My.Resources.resourceFile.whiteBG
            If PictureBox4 IsNot Nothing Then PictureBox4.Image = My.Resources.resourceFile.whiteBG
            renderPreviewOfWatermarkImage()
        Catch ex As Exception
            displayErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the value as a string in the selected transparency entry, then redraws the preview.
    ''' </summary>
    Private Sub NumericUpDown5_ValueChanged(sender As Object, e As EventArgs)
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406981943), NumericUpDown5.Value.ToString, BrisanexSharedProcedures.GetLangString(1406979648), SelectedTransparencyWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' SelectedIndex is stored as its string form, so no selection is written as "-1".
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406983938), ComboBox3.SelectedIndex.ToString, BrisanexSharedProcedures.GetLangString(1406979763), SelectedPositionWatermark)
        updateOutputFormats()
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Enables or disables the quality and option controls for the chosen output format. When
    ''' CheckBox1 is checked, ComboBox3 is locked, NumericUpDown15 is enabled and CheckBox5 and
    ''' CheckBox6 are left as they are. Otherwise index 0 enables all three and indexes 1 to 4
    ''' disable them. Any other index, such as -1, changes nothing, and only this branch refreshes
    ''' the start button.
    ''' </summary>
    Public Sub updateOutputFormats()
        If CheckBox1.Checked Then
            NumericUpDown15.Enabled = True
            ComboBox3.Enabled = False
        Else
            ComboBox3.Enabled = True
            Select Case ComboBox3.SelectedIndex
                Case 0
                    CheckBox5.Enabled = True
                    CheckBox6.Enabled = True
                    NumericUpDown15.Enabled = True
                Case 1
                    CheckBox5.Enabled = False
                    CheckBox6.Enabled = False
                    NumericUpDown15.Enabled = False
                Case 2
                    CheckBox5.Enabled = False
                    CheckBox6.Enabled = False
                    NumericUpDown15.Enabled = False
                Case 3
                    CheckBox5.Enabled = False
                    CheckBox6.Enabled = False
                    NumericUpDown15.Enabled = False
                Case 4
                    CheckBox5.Enabled = False
                    CheckBox6.Enabled = False
                    NumericUpDown15.Enabled = False
            End Select
            setStartButtonStatus()
        End If
    End Sub

    Private Sub SaveTransparency(sender As Object, e As EventArgs)
        ' CheckBox5's state is stored in the selected position entry, not in a transparency entry.
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1407018931), CheckBox5.Checked, BrisanexSharedProcedures.GetLangString(1406979763), SelectedPositionWatermark)
        setStartButtonStatus()
    End Sub

    Private Sub SaveQuality(sender As Object, e As EventArgs)
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406984084), NumericUpDown15.Value.ToString, BrisanexSharedProcedures.GetLangString(1406979763), SelectedPositionWatermark)
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' PropertyItem has no public constructor, so reflection finds its parameterless one, including
    ''' non-public ones, and invokes it. The empty Type array asks for zero parameters. If no such
    ''' constructor exists, con is Nothing and the Invoke call throws.
    ''' </summary>
    Private Function createPropertyItem() As System.Drawing.Imaging.PropertyItem
        Dim con As Reflection.ConstructorInfo = GetType(System.Drawing.Imaging.PropertyItem) _
                .GetConstructor(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or _
                                Reflection.BindingFlags.NonPublic, Nothing, _
                                New Type(-1) {}, Nothing)
        Return con.Invoke(Nothing)
    End Function

    Private Sub SavePositionScheme(sender As Object, e As EventArgs)
        ' The preview is drawn before the RadioButton2 state is written to the position entry.
        renderPreviewOfWatermarkImage()
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1407018883), RadioButton2.Checked, BrisanexSharedProcedures.GetLangString(1406979763), SelectedPositionWatermark)
    End Sub

    Private Sub SaveTranspPercent(sender As Object, e As EventArgs)
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1407018705), CheckBox6.Checked, BrisanexSharedProcedures.GetLangString(1406979648), SelectedTransparencyWatermark)
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Converter for Array.ConvertAll on saved custom colours. A string that parses as an Integer
    ''' comes back as that number, for example "-16777216" gives -16777216. Text that doesn't parse
    ''' or overflows, such as "abc" or "99999999999", gives 16777215.
    ''' </summary>
    Private Function ColorArgbHex(index As String) As Integer
        Dim type As Integer = 0
        If Integer.TryParse(index, type) Then
            Return index
        End If
        Return 16777215 'white
    End Function

    ''' <summary>
    ''' Opens a colour picker preset to TextBox3's colour and seeded with the saved custom colours.
    ''' It then stores the custom colours back in My.Settings, redraws the preview and writes the
    ''' chosen colour's ARGB integer into the transparency entry.
    ''' </summary>
    Private Sub ProcessWatermarkColour(sender As Object, e As EventArgs)
        Dim colorArray As Integer()
        Dim colors As New ColorDialog()
        colors.AnyColor = True
        If Not String.IsNullOrEmpty(My.Settings.CustomColours) AndAlso My.Settings.CustomColours.Contains(BrisanexSharedProcedures.GetLangString(1406988200)) Then
            ' The saved text is split on commas and empty pieces are dropped, so a trailing comma
            ' adds no zero colour.
            colorArray = Array.ConvertAll(Of String, Integer)(My.Settings.CustomColours.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries), AddressOf ColorArgbHex)
            colors.CustomColors = colorArray
        End If
        colors.Color = TextBox3.ForeColor
        ' The dialog result is not checked. Because Color was preset to the current fore colour,
        ' closing it without a choice leaves that colour unchanged.
        colors.ShowDialog()
        TextBox3.ForeColor = colors.Color
        colorArray = colors.CustomColors

        My.Settings.CustomColours = String.Join(BrisanexSharedProcedures.GetLangString(1406988200), Array.ConvertAll(Of Integer, String)(colorArray, AddressOf ColorArgbString))
        renderPreviewOfWatermarkImage()

        ' ToArgb gives a signed Integer, so opaque colours are stored as negative numbers in text
        ' form.
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1406978158), colors.Color.ToArgb().ToString(), BrisanexSharedProcedures.GetLangString(1406979648), SelectedTransparencyWatermark)
    End Sub

    Private Sub AboutLinkOpen(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' RunningOnMono picks which of the two targets is passed to Process.Start.
        If Not RunningOnMono Then System.Diagnostics.Process.Start(BrisanexSharedProcedures.GetLangString(1406978707)) Else System.Diagnostics.Process.Start(BrisanexSharedProcedures.GetLangString(1406978319))
    End Sub

    ''' <summary>
    ''' CheckBox10, CheckBox11 and CheckBox12 act as exclusive choices: checking one clears the
    ''' other two and refreshes the border controls. Unchecking one only stores False, so all three
    ''' may end up unchecked.
    ''' </summary>
    Private Sub SaveSizeMode1(sender As Object, e As EventArgs)
        If CheckBox10.Checked Then
            CheckBox11.Checked = False
            CheckBox12.Checked = False
            setBorderControls()
        End If
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1407018613), CheckBox10.Checked, BrisanexSharedProcedures.GetLangString(1406979648), SelectedTransparencyWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Same as SaveSizeMode1 with CheckBox11 as the active choice, stored under its own key in the
    ''' transparency entry.
    ''' </summary>
    Private Sub SaveSizeMode2(sender As Object, e As EventArgs)
        If CheckBox11.Checked Then
            CheckBox10.Checked = False
            CheckBox12.Checked = False
            setBorderControls()
        End If
        ConfigSettings.setConfigItemSubValue(BrisanexSharedProcedures.GetLangString(1407018558), CheckBox11.Checked, BrisanexSharedProcedures.GetLangString(1406979648), SelectedTransparencyWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub closeApp(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

End Class
End Namespace
