' Handles the watermark form's licence check, border and colour controls, logging, and reading RDF
' metadata from files. Most control handlers do the same few things: they store the new value
' through ohWell.saveSetting, redraw the preview with renderPreviewOfWatermarkImage, and often
' refresh the start button with setStartButtonStatus. The licence handler reads a stored short
' code and sets filesHaveMetaData and codeIsValid, which drive the status picture. Log messages
' are appended to a text file in the temp folder, and each message is echoed to ListBox3 only when
' its level's checkbox is ticked.
Imports System.Web
Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only when the stored short code passes the length test and starts with "01" or
    ''' "02"; it chooses the message and the PictureBox2 text and image.
    ''' </summary>
    Private filesHaveMetaData As Boolean
    Private processingFiles As Boolean
    ''' <summary>
    ''' Set True by a recognised prefix, cleared by the exact-match list, and finally confirmed by
    ''' isCodeAndSettingMatch.
    ''' </summary>
    Private codeIsValid As Boolean
    ''' <summary>
    ''' Settings store used by every handler; most calls also pass ProductCodeMain and appPath, but
    ''' the debug-level handlers use the two-argument overload.
    ''' </summary>
    Private ohWell As mySettings
    Private appPath As String
    ''' <summary>
    ''' Shows the licence dialog and updates the licence status from the stored short code
    ''' </summary>
    Private Sub licenseCheck_Click(sender As Object, e As EventArgs)
        ' The dialog result is kept until the status has been worked out, so the message reflects
        ' the code read after the dialog closes.
        Dim iHourGlass As DialogResult = My.Forms.OpenFileDialog2.ShowDialog(Me)
        ' Stored under the key CreatePerson1Label & "shortCode"; a missing value comes back empty,
        ' and the code is trimmed before any comparison.
        Dim ShortCodeFromSettings As String = GetSetting(ProductCodeMain, ProductCodeMain, CreatePerson1Label & "shortCode", String.Empty).Trim
        ' The labels get the default text first, so a missing or short code leaves them on
        ' CreatePerson1Label.
        Me.PictureBox3.Text = CreatePerson1Label
        Me.PictureBox3LP1.Text = Me.PictureBox3.Text
        Me.PictureBox3LP2.Text = Me.PictureBox3.Text
        ' Reset on each click; codeIsValid is not reset here, so it keeps its earlier value unless
        ' a branch below sets it.
        filesHaveMetaData = False
        ' Only codes longer than ten characters are examined; for example, a 12-character code
        ' beginning "02" gives the prefix "02" and selects premium_1.
        If ShortCodeFromSettings <> String.Empty AndAlso ShortCodeFromSettings.Length > 10 Then
            Me.Label10.Visible = False
            Me.Label10.Text = "Is already embed by product"
            Dim ShortCodeSub As String = ShortCodeFromSettings.Substring(0, 2)
            Select Case ShortCodeSub
                Case "02" : Me.PictureBox3.Text = "premium_1"
                    filesHaveMetaData = True
                    codeIsValid = True

                Case "01" : Me.PictureBox3.Text = "productPhoto_1"
                    filesHaveMetaData = True
                    codeIsValid = True
                Case Else
                    Me.PictureBox3.Text = CreatePerson1Label
            End Select
            ' The two extra labels mirror whatever text the Select Case chose.
            Me.PictureBox3LP1.Text = Me.PictureBox3.Text
            Me.PictureBox3LP2.Text = Me.PictureBox3.Text
        End If
        ' A message is shown only when the user closes the dialog with OK.
        If iHourGlass = Windows.Forms.DialogResult.OK Then
            If filesHaveMetaData Then
                MessageBox.Show(My.Resources.getTextLocation1Licensed, LanguageResourceString101, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.getTextLocation1UnLicensed, LanguageResourceString102, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        If filesHaveMetaData = False Then
            Me.PictureBox2.Text = My.Resources.ConstantProductLicensedTextPerson1
            Me.PictureBox2.Image = My.Resources.ProductLicensedPerson1BRIGHTHILIGHT
        Else
            Me.PictureBox2.Text = My.Resources.ConstantProductUnlicensedTextPerson1
            Me.PictureBox2.Image = My.Resources.ProductUnLicensedPerson1BRIGHTHILIGHT
        End If

        ' Each line clears codeIsValid on an exact match. A listed code of ten characters or
        ' fewer, such as "person1", never passes the length test above, so for it the line only
        ' overrides a value left from an earlier click.
        If ShortCodeFromSettings = "Default" & CreatePerson1Label Then codeIsValid = False
        If ShortCodeFromSettings = "defaultPerson1" Then codeIsValid = False
        If ShortCodeFromSettings = "defaultPerson1_" Then codeIsValid = False
        If ShortCodeFromSettings = "default_Person1" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_3" Then codeIsValid = False
        If ShortCodeFromSettings = "person1" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_100" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_101" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_34F" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_12S" Then codeIsValid = False

        If ShortCodeFromSettings = "premium_13" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_46A" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_12A" Then codeIsValid = False

        If ShortCodeFromSettings = "premium_46B" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_12B" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_12C" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_46D" Then codeIsValid = False

        If ShortCodeFromSettings = "premium_123T" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_123" Then codeIsValid = False

        If ShortCodeFromSettings = "premium_46C" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_123T2" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_456T" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_123AT" Then codeIsValid = False
        If ShortCodeFromSettings = "premiumL_123AT" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_123AT2" Then codeIsValid = False

        If ShortCodeFromSettings = "premium_46C2" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_123M" Then codeIsValid = False
        If ShortCodeFromSettings = "premium_123TC" Then codeIsValid = False

        If ShortCodeFromSettings = "premiumL_123TC" Then codeIsValid = False
        If ShortCodeFromSettings = "premiumL_123T" Then codeIsValid = False

        ' The external match check runs only for codes still valid after the list, and its result
        ' replaces the flag.
        If codeIsValid Then codeIsValid = isCodeAndSettingMatch(ShortCodeFromSettings)
        ' processingFiles is set before the preview is redrawn.
        processingFiles = True
        renderPreviewOfWatermarkImage()
    End Sub
    ''' <summary>
    ''' The preview is drawn before the setting is saved and the border controls are updated.
    ''' </summary>
    Private Sub borderCheckBox_CheckedChanged(sender As Object, e As EventArgs)
        renderPreviewOfWatermarkImage()
        ohWell.saveSetting("BorderChangedOn1CB", Me.CheckBox11.Checked, ProductCodeMain, appPath)
        setBorderControls()
    End Sub
    ''' <summary>
    ''' Turning the border on clears CheckBox8 and CheckBox9; turning it off disables only Button3
    ''' and leaves NumericUpDown1 as it was.
    ''' </summary>
    Public Sub setBorderControls()
        If Me.CheckBox11.Checked Then
            Me.Button3.Enabled = True
            Me.NumericUpDown1.Enabled = True
            Me.CheckBox8.Checked = False
            Me.CheckBox9.Checked = False
        Else
            Me.Button3.Enabled = False
        End If
    End Sub
    Private Sub borderColorButton_Click(sender As Object, e As EventArgs)
        Dim custom_Color_Picker As New ColorDialog
        Dim customized_color_code As Integer()
        ' Saved custom colours are restored only when the stored string contains a comma;
        ' Integer.Parse throws on any entry that is not a number.
        If Not String.IsNullOrEmpty(My.Settings.CustomColours) Then
            If My.Settings.CustomColours.Contains(",") Then
                ' When saved in the settings, the colors will be saved as string separated by commas
                customized_color_code = Array.ConvertAll(My.Settings.CustomColours.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries), Function(word) Integer.Parse(word))
                custom_Color_Picker.CustomColors = customized_color_code
            End If
        End If

        ' The dialog starts on the current border colour. Its result is not checked, so the
        ' colour, custom colours, preview and setting are all written back after Cancel too.
        custom_Color_Picker.Color = Me.Button3.ForeColor
        custom_Color_Picker.ShowDialog()
        Me.Button3.ForeColor = custom_Color_Picker.Color
        customized_color_code = custom_Color_Picker.CustomColors
        ' Saving the custom colours in the settings file as string separated by commas
        My.Settings.CustomColours = String.Join(",", Array.ConvertAll(Of Integer, String)(customized_color_code, Function(i) i.ToString()))
        renderPreviewOfWatermarkImage()

        ' Stored as the ARGB integer in text; for example, opaque red is saved as "-65536".
        ohWell.saveSetting("BorderFontChanged1", custom_Color_Picker.Color.ToArgb.ToString, ProductCodeMain, appPath)
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Writes the details of an exception to the error log file in the temp folder
    ''' </summary>
    Private Sub writeDebugLog(ByVal e As Exception)
        writelog(LanguageResourceString84 & e.Message)
        writelog(LanguageResourceString85 & e.TargetSite.ToString)
        writelog(LanguageResourceString86 & e.Source)
        writelog(LanguageResourceString87 & e.StackTrace)
    End Sub
    'writes a text to the error log file in the temp folder
    Public Sub writelog(ByVal stringtowrite As String)
        ' Form-feed characters are removed, and the text is appended in ASCII encoding, so any
        ' non-ASCII character is written as "?".
        If stringtowrite <> String.Empty Then
            stringtowrite = stringtowrite.Replace(vbFormFeed, String.Empty)
        End If
        Try
            My.Computer.FileSystem.WriteAllText(System.IO.Path.GetTempPath & actualErrorLogFileName, stringtowrite & vbNewLine, True, System.Text.Encoding.ASCII)
        Catch ex As Exception
            Dim message As String = "Unable to write to the error log."
            message = message & LanguageResourceString88 & My.Computer.FileSystem.SpecialDirectories.MyDocuments & LanguageResourceString89
            message = message & " Log text: " & stringtowrite
            Call MessageBox.Show(message, LanguageResourceString90, MessageBoxButtons.OK)
        End Try
    End Sub
    'writes to the error log file in the temp folder and shows the message in the log list for the chosen level
    Private Sub writeDebugLog(ByVal messageForDebugLogFile As String, ByVal logLevelSetting As LogThisMessageAt)
        If messageForDebugLogFile <> String.Empty Then
            messageForDebugLogFile = messageForDebugLogFile.Replace(vbFormFeed, String.Empty)
        End If
        Try
            My.Computer.FileSystem.WriteAllText(System.IO.Path.GetTempPath & actualErrorLogFileName, CStr(Now.Date) & vbTab & messageForDebugLogFile & vbNewLine, True, System.Text.Encoding.ASCII)
        Catch ex As Exception

        End Try
        ' Each level is shown only when its own checkbox is ticked; the two deeper levels are
        ' indented with a tab.
        Select Case logLevelSetting
            Case LogThisMessageAt.LogKeyMessage
                If Me.CheckBox13.Checked Then Me.ListBox3.Items.Add(messageForDebugLogFile)
            Case LogThisMessageAt.LogVTabMessage
                If Me.CheckBox14.Checked Then Me.ListBox3.Items.Add(vbTab & messageForDebugLogFile)
            Case LogThisMessageAt.LogVTabAndVTabMessage
                If Me.CheckBox15.Checked Then Me.ListBox3.Items.Add(vbTab & messageForDebugLogFile)
        End Select
    End Sub
    ''' <summary>
    ''' Joins every list entry with a newline, including a trailing one, and puts the text on the
    ''' clipboard.
    ''' </summary>
    Private Sub copyLogButton_Click(sender As Object, e As EventArgs)
        Dim CommandToCopySomethingToClipboard As String = String.Empty
        Dim itmCurrent As String
        For Each itmCurrent In Me.ListBox3.Items
            CommandToCopySomethingToClipboard += itmCurrent & vbNewLine
        Next
        Clipboard.SetDataObject(CommandToCopySomethingToClipboard)
        setStartButtonStatus()
    End Sub

    Private Sub borderWidth_ValueChanged(sender As Object, e As EventArgs)
        ohWell.saveSetting("BorderWidth", Me.NumericUpDown3.Value.ToString, ProductCodeMain, appPath)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub borderHeight_ValueChanged(sender As Object, e As EventArgs)
        ohWell.saveSetting("BorderHeight", Me.NumericUpDown2.Value.ToString, ProductCodeMain, appPath)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' CheckBox13 controls key-level log display but is saved under "tooltips_show" through the
    ''' two-argument overload.
    ''' </summary>
    Private Sub debugLevel1CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ohWell.saveSetting("tooltips_show", Me.CheckBox13.Checked)
        setStartButtonStatus()
    End Sub

    Private Sub debugLevel2CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ohWell.saveSetting("debugging_show2", Me.CheckBox14.Checked)
        setStartButtonStatus()
    End Sub

    Private Sub debugLevel3CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ohWell.saveSetting("debugging_show3", Me.CheckBox15.Checked)
        setStartButtonStatus()
    End Sub
    ''' <summary>
    ''' The shift controls are updated before the preview is redrawn, so the preview uses their new
    ''' state.
    ''' </summary>
    Private Sub borderShiftCheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ohWell.saveSetting("BorderShift1CB", Me.CheckBox10.Checked, ProductCodeMain, appPath)
        updateBorderShiftControls()
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub borderSlider_ValueChanged(sender As Object, e As EventArgs)
        ohWell.saveSetting("BorderGreenSlider1", Me.NumericUpDown4.Value.ToString, ProductCodeMain, appPath)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' The log is opened with the program associated with its file type, and only if the file
    ''' exists.
    ''' </summary>
    Private Sub openLogButton_Click(sender As Object, e As EventArgs)
        Dim filepath As String = System.IO.Path.GetTempPath & actualErrorLogFileName
        If System.IO.File.Exists(filepath) Then Process.Start(filepath)
        setStartButtonStatus()
    End Sub
    ''' <summary>
    ''' Returns the RDF section of the file's metadata, or an empty string if none is found
    ''' </summary>
    ''' <param name="filenameString">The file to read</param>
    Public Function getRDFXML(ByVal filenameString As String) As String
        ' Reads the whole file as text and returns everything from the first RDF start tag through
        ' the end of the first closing tag.
        Dim OldObfuscateMetaData As String = String.Empty
        Dim objReader As New System.IO.StreamReader(filenameString)
        Dim sLine As String = objReader.ReadToEnd()
        objReader.Close()
        Dim strStartText As String = "<rdf:RDF xmlns:rdf='http://www.w3.org/1999/02/22-rdf-syntax-ns#'>"
        Dim strEndText As String = "</rdf:RDF>"
        Dim lStartLocation As Long = sLine.IndexOf(strStartText)
        Dim lEndLocation As Long = sLine.IndexOf(strEndText)
        'take that string from the start to the end 
        If lEndLocation > lStartLocation AndAlso lEndLocation > -1 AndAlso lStartLocation > -1 Then
            OldObfuscateMetaData = sLine.Substring(Convert.ToInt32(lStartLocation), Convert.ToInt32(lEndLocation - lStartLocation + strEndText.Length))
        End If
        Return OldObfuscateMetaData
    End Function
End Class
End Namespace
