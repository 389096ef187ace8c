' Runs the main form's start-up and keeps the setup's edition check in step with the installed
' licence. HandleFormLoad restores window placement, reads the licence key and version marker from
' the registry, seeds first-run registry values, builds the shared SetupClass, and either
' processes a setup file named on the command line or starts the preview worker thread.
' ProgramUsageVersion scans the setup's entries to find the edition the used features need, and
' CheckShareUseAgainstLicense compares that with getInstalledLicenseVersion to offer an upgrade.
' The remaining handlers write one control's value into the setup under _selectedOutputType or
' _selectedWatermark and then redraw the preview.
Imports System.IO
Imports System.Threading
Imports System.Xml

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        ' The resolver is attached before any other work so that assemblies loaded later in this
        ' method can be found through ResolveEmbeddedAssembly.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf ResolveEmbeddedAssembly

        TabControl1.TabPages.Remove(ViewMainForm_TAB_NEW_Watermarking)

        Try
            WriteLogLine(StringDecoder.ResolveString(512099714) & My.Application.Info.Version.ToString())
            WriteLogLine("")
            Width = My.Settings.Width
            Height = My.Settings.Height
            ' A saved position is used only when both coordinates are strictly inside the primary
            ' working area; a saved X of 0, or one equal to the screen width, leaves the default
            ' start position.
            If My.Settings.LocationX > 0 And My.Settings.LocationX < My.Computer.Screen.WorkingArea.Width Then
                If My.Settings.LocationY > 0 And My.Settings.LocationY < My.Computer.Screen.WorkingArea.Height Then
                    ' Manual, so that centring the window after Load does not move it off the saved place.
                    StartPosition = FormStartPosition.Manual
                    Me.Location = New Point(My.Settings.LocationX, My.Settings.LocationY)
                End If
            End If

            If My.Settings.Maximized Then
                WindowState = FormWindowState.Maximized
            End If

        Catch e04 As Configuration.ConfigurationErrorsException
            ' A corrupt settings file raises this exception during the first settings read; the
            ' file named by the inner exception is deleted and the form closes, so the next start
            ' begins with fresh settings.
            File.Delete(CType(e04.InnerException, Configuration.ConfigurationErrorsException).Filename)
            Close()
        End Try

        ' CHECK LICENSE
        _hasCheckedExpiry = False

        ' The stored key is trimmed, so surrounding spaces in the registry value neither break the
        ' length check nor the prefix match below.
        Dim licenseKey As String = GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513151702)).Trim()

        ' The key is examined only when its length equals the length of a resolved reference
        ' string; any other length leaves _hasCheckedExpiry False and the labels unchanged.
        If licenseKey <> String.Empty AndAlso licenseKey.Length = Len(StringDecoder.ResolveString(513167947)) Then
            Dim keyPrefix As String = licenseKey.Substring(0, 2)
            ' The first two characters choose the registered label text; each recognised prefix
            ' marks the form as registered and sets _helpFlagC.
            Select Case keyPrefix
                Case StringDecoder.ResolveString(512099762)
                    GetLabel5.Text = StringDecoder.ResolveString(512099662)
                    _hasCheckedExpiry = True
                    _helpFlagC = True
                Case StringDecoder.ResolveString(512099755)
                    GetLabel5.Text = StringDecoder.ResolveString(512099688) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513260096))
                    _hasCheckedExpiry = True
                    _helpFlagC = True
                Case StringDecoder.ResolveString(512099676)
                    GetLabel5.Text = StringDecoder.ResolveString(512099645) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513260096))
                    _hasCheckedExpiry = True
                    _helpFlagC = True
                Case StringDecoder.ResolveString(512099669)
                    GetLabel5.Text = StringDecoder.ResolveString(512099530) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513260096))
                    _hasCheckedExpiry = True
                    _helpFlagC = True
                ' An unrecognised prefix only changes the label, so _hasCheckedExpiry stays False
                ' and the online check below still runs.
                Case Else
                    GetLabel5.Text = StringDecoder.ResolveString(512099470)
            End Select
            ' The other two labels copy label 5, so all three always show the same registration
            ' text.
            GetLabel12.Text = GetLabel5.Text
            GetLabel10.Text = GetLabel5.Text
        End If

        If Not _hasCheckedExpiry Then
            GetMenuItem37.Text = LocalizedResources.UnregisteredMenuText
            GetMenuItem37.Image = LocalizedResources.UnregisteredMenuImage
        Else
            GetMenuItem37.Text = LocalizedResources.RegisteredMenuText
            GetMenuItem37.Image = LocalizedResources.RegisteredMenuImage
        End If

        ' Each of these comparisons runs whatever the prefix match found; a key equal to any
        ' listed string clears _helpFlagC but leaves _hasCheckedExpiry and the labels as set
        ' above.
        If licenseKey = StringDecoder.ResolveString(512099491) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(512099348) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513166267) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513166188) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513166117) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165982) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165911) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165832) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513576001) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165761) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165754) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165683) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513167947) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513167719) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513168303) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165604) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165469) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165398) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513168089) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513171444) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513165327) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513167932) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513167576) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177536) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177529) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177458) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177387) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177244) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177173) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177102) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513168018) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(513177031) Then
            _helpFlagC = False
        End If
        If licenseKey = StringDecoder.ResolveString(512099277) Then
            _helpFlagC = False
        End If

        Dim versionKey As String = String.Empty
        Try
            ' The version string, with a resolved separator removed, is parsed as a single number;
            ' for example, a parsed value of 12 gives the registry value name 3207004392 (12 ×
            ' 267250366).
            Dim versionNumber As Long = Long.Parse(My.Application.Info.Version.ToString().Replace(StringDecoder.ResolveString(513255316), String.Empty))
            versionNumber = versionNumber * 267250366L
            versionKey = versionNumber.ToString()
            If GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), versionKey) <> String.Empty Then
                ' A stored value is accepted only when it equals the key times 1337; for the value
                ' 12 that is 4287764872104. A missing value is not treated as a mismatch, so
                ' _helpFlagB keeps its value.
                If GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), versionKey) <> (versionNumber * 1337L).ToString() Then
                    _helpFlagB = False
                End If
            End If
        Catch ex As Exception
            LogException(ex, versionKey)
        End Try

        If Not _hasCheckedExpiry Then
            ' Unregistered copies check the key on a separate thread so the form can finish
            ' loading; registered copies skip it and instead show the upgrade menu entry.
            _keyCheckThread = New Thread(AddressOf checkKeyOnline)
            _keyCheckThread.Start()
        Else
            GetMenuItem44.Text = LocalizedResources.UpgradeNoticeText
            GetMenuItem44.Visible = True
        End If

        ' Each of these first-run values is written only when missing, so later starts keep the
        ' original identifier, date and version.
        If GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513259692)) = String.Empty Then
            SaveRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513259692), Guid.NewGuid.ToString())
        End If

        If GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255388)) = String.Empty Then
            SaveRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255388), DateTime.Now.ToString())
            ' _hasPendingUpgrade is set only on the run that first writes this value; it later
            ' selects a registry update and opens the notes window near the end of this method.
            _hasPendingUpgrade = True
        End If

        If GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255404)) = String.Empty Then
            SaveRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255404), My.Application.Info.Version.ToString())
        End If

        ' The value name and its contents both pass through SafeTransformValue, so the plain date
        ' is never stored under this entry.
        If GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332))) = String.Empty Then
            SaveRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332)), SafeTransformValue(DateTime.Now.ToString()))
        End If

        TabControl1.SelectedTab = GetAdvancedTab

        If Not My.Computer.FileSystem.DirectoryExists(GetDefaultFolder() & StringDecoder.ResolveString(512103607)) Then
            My.Computer.FileSystem.CreateDirectory(GetDefaultFolder() & StringDecoder.ResolveString(512103607))
        End If

        Dim isWannaPurgeLogFiles As Boolean = False
        Try
            ' The temp file is expected to begin with a date followed by a resolved separator;
            ' only the text before the first separator is parsed.
            Dim validateDate As String = My.Computer.FileSystem.ReadAllText(IO.Path.GetTempPath() & StringDecoder.ResolveString(512102696))
            validateDate = validateDate.Substring(0, validateDate.IndexOf(StringDecoder.ResolveString(513151849)))
            ' is the stored date more than one day ago? then remove the file
            If DateTime.Compare(Now.AddDays(-1), Convert.ToDateTime(validateDate)) > 0 Then
                isWannaPurgeLogFiles = True
            End If

        Catch ex As Exception
            ' A missing file, a missing separator (IndexOf gives -1 and Substring throws) or an
            ' unparseable date all lead to the file being removed.
            isWannaPurgeLogFiles = True
        End Try

        If isWannaPurgeLogFiles Then
            Try
                If My.Computer.FileSystem.FileExists(IO.Path.GetTempPath() & StringDecoder.ResolveString(512102696)) Then
                    My.Computer.FileSystem.DeleteFile(IO.Path.GetTempPath() & StringDecoder.ResolveString(512102696))
                End If

            Catch ex As Exception

            End Try
        End If

        ' The current time and the same separator are written next, which is the layout the date
        ' check above reads back on the next start.
        WriteLogLine(Now & StringDecoder.ResolveString(513151849))

        ' read in from the registry the setup directory
        Dim sSetupDir As String = getHKEYValueString(StringDecoder.ResolveString(512100298))

        If sSetupDir = String.Empty Then
            sSetupDir = GetDefaultFolder() & StringDecoder.ResolveString(512099206)
        End If

        _setup = New SetupClass(sSetupDir)

        ' fix flicker of controls during drawing
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()

        Dim tifofwild As String = String.Empty
        ' Extensions of every installed image decoder are joined; a separator is added only when
        ' both the new extension and the text so far are non-empty, so empty extensions never
        ' produce empty entries.
        For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
            If codec.FilenameExtension <> String.Empty AndAlso tifofwild <> String.Empty Then tifofwild &= StringDecoder.ResolveString(512099238)
            tifofwild &= codec.FilenameExtension
        Next
        Try
            ' If the split fails, the error is logged with the joined text and _fileFilters keeps
            ' its previous value.
            _fileFilters = tifofwild.Split(Convert.ToChar(StringDecoder.ResolveString(512099238)))
        Catch ex As Exception
            LogException(ex, tifofwild)
        End Try

        Dim x() As String
        ' The first element is the program's own path, so a length of 1 or less means no arguments
        ' were given.
        x = System.Environment.GetCommandLineArgs()

        If x.Length <= 1 Then
            Try
                ' The update check is scheduled only for interactive starts; a run driven by a
                ' command-line setup file skips it.
                ScheduleUpdateCheck()
            Catch ex As Exception
                LogException(ex, String.Empty)
            End Try
        End If

        ' modify font if its not 96 dpi
        CtrlsSetFont(Me)

        ' The buttons group is placed at a fixed position and hidden; other code decides when it
        ' is shown.
        GetButtonsGroup.Left = 294
        GetButtonsGroup.Top = 8
        GetButtonsGroup.Visible = False

        ' The same version suffix, formatted from a resolved template, is appended to three
        ' labels, so they all report the running version.
        GetLabel6.Text = GetLabel6.Text & StringDecoder.ResolveString(512099166) & String.Format(StringDecoder.ResolveString(512099158), My.Application.Info.Version.ToString())
        GetLabel13.Text = GetLabel13.Text & StringDecoder.ResolveString(512099166) & String.Format(StringDecoder.ResolveString(512099158), My.Application.Info.Version.ToString())
        GetLabel142.Text = GetLabel142.Text & StringDecoder.ResolveString(512099166) & String.Format(StringDecoder.ResolveString(512099158), My.Application.Info.Version.ToString())

        LoadInstalledFonts()

        LoadSettingsIntoControls()

        ' load the language resources and translate this form into it
        LoadLanguage()

        RefreshBorderControls()

        ' Load runs on the UI thread, so the direct call is normally taken; BeginInvoke covers a
        ' call from another thread.
        If InvokeRequired Then
            BeginInvoke(New StatusTextHandler(AddressOf UpdateTitle), StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043))
        Else
            UpdateTitle(StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043))
        End If

        ' These steps share one handler, so a failure in any of them is logged and the steps after
        ' it in the block are skipped.
        Try
            FontComboChanged(sender, e)
            If _hasPendingUpgrade Then
                ' This registry value is written only on the first run, when _hasPendingUpgrade
                ' was set above.
                setHKEYValueString(StringDecoder.ResolveString(512104450), StringDecoder.ResolveString(512099136))
            End If
            fillProfileControls()
            setShownTabbBasedOnInterfaceMode()
            setProgramMinimumSizeBasedOnInterfaceMode()
            clearOuputProfileIfSimpleMode()

        Catch ex As Exception
            LogException(ex, StringDecoder.ResolveString(512099191))
        End Try

        ' From here on, handlers that check isInitialising, such as CheckShareUseAgainstLicense,
        ' act on changes instead of skipping them.
        _setup.isInitialising = False

        ReloadSavedFiles()

        setSelectedTab()

        setStartButtonStatus()

        TabControl1.Visible = True

        ' check for command line operands
        If x.Length > 1 Then

            ' get the command line argument for the setup file
            Dim strSetupFile As String = x(1)

            ' does file to be loaded on command line invocation indeed exist.
            If My.Computer.FileSystem.FileExists(strSetupFile) Then

                ' The command-line setup file replaces the one loaded by SetupClass at
                ' construction.
                _setup.LoadSetup(strSetupFile)

                ' isInitialising is raised while controls are refilled so the change handlers they
                ' fire do not react, then lowered again.
                _setup.isInitialising = True

                LoadSettingsIntoControls()

                _setup.isInitialising = False

                If InvokeRequired Then
                    BeginInvoke(New StatusTextHandler(AddressOf UpdateTitle), StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043))
                Else
                    UpdateTitle(StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043))
                End If

                ' The watermark image is loaded from the path now in the search box, and the job
                ' then runs straight away without user input.
                loadImageWatermarkImage(GetSearchTextBox.Text)
                _isOptionTwoEnabled = True

                RunWatermarkJob(sender, e)

            Else
                ' A missing file is reported, and the form still closes at the end of this method
                ' because arguments were given.
                System.Windows.Forms.MessageBox.Show(LocalizedResources.SetupFileMissingPrefix & strSetupFile & StringDecoder.ResolveString(513151849) & _
                                                    LocalizedResources.SetupFileMissingSuffix, StringDecoder.ResolveString(512099176), _
                                                            MessageBoxButtons.OK)
            End If
        End If

        If x.Length <= 1 Then
            ' The semaphore starts with no signal and allows at most one, so the preview worker
            ' waits until a render request releases it, and repeated requests never pile up.
            _previewSemaphore = New Semaphore(0, 1)
            _previewThread = New Thread(AddressOf PreviewWorkerLoop)
            _previewThread.Start()

            renderPreviewOfWatermarkImage()
        End If

        setBorderControls()

        If GetOptionCheckBox.Checked Then
            ' When this option is checked, OnClearAllClick runs on every start after the settings
            ' have been loaded.
            OnClearAllClick(sender, e)
        End If

        setStartButtonStatus()

        Try
            ' If the stored count cannot be converted, counting restarts at 1; the increment then
            ' saves 2, while a stored 5 is saved as 6.
            _launchCount = Convert.ToInt64(GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(512099100)))
        Catch ex As Exception
            _launchCount = 1
        End Try
        _launchCount += 1
        Try
            SaveRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(512099100), _launchCount.ToString)
        Catch

        End Try

        If _hasPendingUpgrade Then
            ' The notes window is shown modally, so the rest of Load waits until it is closed.
            Dim upgradeNotesForm As New Webform2
            upgradeNotesForm.ShowDialog()
        End If

        If _hasCheckedExpiry Then
            ' Basic licences clear two check boxes and switch off one option in every setup entry
            ' where it is set.
            If getInstalledLicenseVersion() = LicenseTier.basic Then
                CheckBox2.Checked = False
                CheckBox3.Checked = False
                For Each kvp As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))
                    Dim strval As String = kvp(StringDecoder.ResolveString(512103613)).InnerText
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513149220), StringDecoder.ResolveString(512105065), strval) = StringDecoder.ResolveString(513152454) Then
                        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149220), False, StringDecoder.ResolveString(512105065), strval)
                    End If
                Next
            End If
            ' Pro licences switch off the same option in each entry but keep the check boxes;
            ' extended licences change neither.
            If getInstalledLicenseVersion() = LicenseTier.pro Then
                For Each kvp As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))
                    Dim strval As String = kvp(StringDecoder.ResolveString(512103613)).InnerText
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513149220), StringDecoder.ResolveString(512105065), strval) = StringDecoder.ResolveString(513152454) Then
                        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149220), False, StringDecoder.ResolveString(512105065), strval)
                    End If
                Next
            End If
        End If

        ' Called after isInitialising was cleared, so any edition mismatch in the loaded setup is
        ' reported at start-up.
        CheckShareUseAgainstLicense(False)

        renderPreviewOfWatermarkImage()

        Try
            Me.Focus()
        Catch ex As Exception

        End Try

        Try
            If x.Length > 1 Then
                ' A command-line run has already processed its setup file, so the form closes
                ' instead of staying open.
                Me.Close()
            End If
        Catch ex As Exception
            LogException(ex, StringDecoder.ResolveString(512099095))
        End Try
    End Sub

    ''' <summary>
    '''  Returns the edition that the features used in the current setup require
    ''' </summary>
    Public Function ProgramUsageVersion() As LicenseTier
        ' Each entry is scanned, and one matching entry is enough to raise the required edition.
        Dim bIsProVersion As Boolean = False
        Dim bIsExtendedVersion As Boolean = False
        Dim x As LicenseTier

        For Each kvp As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))

            Dim strval As String = kvp(StringDecoder.ResolveString(512103613)).InnerText
            ' Either of two options marks the setup as needing pro.
            If _setup.GetKeyValue(StringDecoder.ResolveString(513149133), StringDecoder.ResolveString(512105065), strval) = StringDecoder.ResolveString(513152454) Then
                bIsProVersion = True
            End If
            If _setup.GetKeyValue(StringDecoder.ResolveString(513160937), StringDecoder.ResolveString(512105065), strval) = StringDecoder.ResolveString(513152454) Then
                bIsProVersion = True
            End If

            ' The first pro option combined with the option that basic licences clear at start-up
            ' needs extended, as does a separate option below.
            If _setup.GetKeyValue(StringDecoder.ResolveString(513149133), StringDecoder.ResolveString(512105065), strval) = StringDecoder.ResolveString(513152454) Then
                If _setup.GetKeyValue(StringDecoder.ResolveString(513149220), StringDecoder.ResolveString(512105065), strval) = StringDecoder.ResolveString(513152454) Then
                    bIsExtendedVersion = True
                End If
            End If

            If _setup.GetKeyValue(StringDecoder.ResolveString(512099080), StringDecoder.ResolveString(512105065), strval) = StringDecoder.ResolveString(513152454) Then
                bIsExtendedVersion = True
            End If

        Next

        ' Checks run lowest to highest, so extended overrides pro and pro overrides basic; with no
        ' entries the result is basic.
        x = LicenseTier.basic
        If bIsProVersion Then x = LicenseTier.pro
        If bIsExtendedVersion Then x = LicenseTier.extended
        Return x
    End Function

    ''' <summary>
    ''' Checks whether the features used in the current setup exceed the installed licence and offers an upgrade
    ''' </summary>
    Public Sub CheckShareUseAgainstLicense(Optional bIsUsingShareMode As Boolean = False)
        ' With no installed licence nothing is compared and no preview is drawn; otherwise the
        ' preview is redrawn at the end even while initialising.
        If getInstalledLicenseVersion() <> LicenseTier.none Then
            ' While settings are loading, the edition check is skipped so that filling controls
            ' does not trigger prompts.
            If Not _setup.isInitialising Then
                UpdateBuyLinkUrl(StringDecoder.ResolveString(512099116))

                If _hasCheckedExpiry Then
                    GetMenuItem44.Visible = False
                    GetMenuItem44.Text = LocalizedResources.UpgradeNoticeText
                End If

                ' _helpFlagD is cleared and the upgrade entry hidden first, so both return only
                ' when the current setup exceeds the licence.
                _helpFlagD = False

                ' The comparisons rely on LicenseTier values increasing from basic through pro to
                ' extended; a basic setup never prompts.
                If ProgramUsageVersion() > LicenseTier.basic AndAlso getInstalledLicenseVersion() < ProgramUsageVersion() Then
                    UpdateBuyLinkUrl(StringDecoder.ResolveString(512099116))

                    If MessageBox.Show(LocalizedResources.UpgradePromptLine1 & StringDecoder.ResolveString(513151665) & LocalizedResources.UpgradePromptLine2 & StringDecoder.ResolveString(513151665) & _
                                        LocalizedResources.UpgradePromptLine3, _
                    LocalizedResources.UpgradePromptTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = _
                                        System.Windows.Forms.DialogResult.Yes Then

                        ' When no upgrade address is set, a fallback address is built from two
                        ' flags; CDbl turns True into -1 and False into 0.
                        If Not UpgradeToThePROVersionToolStripMenuItemURL = String.Empty Then
                            Process.Start(UpgradeToThePROVersionToolStripMenuItemURL)
                        Else
                            Process.Start(StringDecoder.ResolveString(512099022) & CDbl(_helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(_helpFlagC))
                        End If
                    End If

                    ' The flag and the menu entry are set whichever answer the user gave.
                    _helpFlagD = True
                    GetMenuItem44.Visible = True
                End If
            End If
            renderPreviewOfWatermarkImage()
        End If
    End Sub

    ''' <summary>
    ''' The font is replaced only when the screen DPI differs from 96; otherwise the designer fonts
    ''' stay.
    ''' </summary>
    Public Sub CtrlsSetFont(ByVal Container As Control)
        Dim fX As Single
        Using g As Graphics = Me.CreateGraphics()
            fX = g.DpiX
        End Using
        If fX <> 96 Then
            ' The size is 10.5 × 72 / DPI points, so at 120 DPI each control gets 6.3 points. One
            ' Font instance is shared by all controls at this level.
            Dim new_font As New Font(StringDecoder.ResolveString(513152984), 10.5F * 72.0F / fX, GraphicsUnit.Point)

            For Each c As Control In Container.Controls
                Try
                    ' A control that rejects the font is skipped, and its children are still
                    ' processed.
                    c.Font = new_font
                Catch e As Exception
                    e = e
                End Try
                ' recursively change child controls
                If c.HasChildren Then CtrlsSetFont(c)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Exceptions from the transform are swallowed and an empty string is returned instead.
    ''' </summary>
    Private Function SafeTransformValue(ByVal value As String) As String
        Dim result As String
        Try
            result = ReservedPlaceholder.Transform(value, StringDecoder.ResolveString(512098992))
        Catch ex As Exception
            result = String.Empty
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Uses the same second argument as SafeTransformValue, and returns an empty string when the
    ''' reversal throws.
    ''' </summary>
    Private Function SafeReverseValue(ByVal value As String) As String
        Dim result As String
        Try
            result = ReservedPlaceholder.Reverse(value, StringDecoder.ResolveString(512098992))
        Catch ex As Exception
            result = String.Empty
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The label is cleared first and each radio is tested in turn, so with none checked it stays
    ''' empty, and if several were checked the last in this order would win.
    ''' </summary>
    Private Sub ApplyCheckedStyleText()
        GetShadowLabel.Text = String.Empty
        If GetTopRightRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StyleTopRightText
        If GetPercentRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StylePercentText
        If GetCenterRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StyleCenterText
        If GetTopLeftRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StyleTopLeftText
        If GetStretchRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StyleStretchText
        If GetBottomRightRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StyleBottomRightText
        If GetBottomLeftRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StyleBottomLeftText
        If GetPixelRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StylePixelText
        If GetTiledRadio.Checked Then GetShadowLabel.Text = LocalizedResources.StyleTiledText
    End Sub

    Private Sub OnPrimaryKeyChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The value is stored under the entry named by _selectedOutputType, and the preview is redrawn to
        ' show it.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512104699), GetTextBox76.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Like OnPrimaryKeyChanged, the text box value is stored under the entry named by
    ''' _selectedOutputType, followed by a preview redraw.
    ''' </summary>
    Private Sub OnSecondaryKeyChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512104603), GetTextBox72.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Each style handler stores its radio's Checked state, not a fixed True, so the same handler
    ''' records both selecting and leaving that style for _selectedWatermark.
    ''' </summary>
    Private Sub OnFirstStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158505), GetPixelRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnSecondStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158524), GetBottomLeftRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnThirdStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158422), GetTiledRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnFourthStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158751), GetPercentRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnFifthStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158834), GetTopRightRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnSixthStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158724), GetCenterRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnSeventhStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158646), GetStretchRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnEighthStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158601), GetTopLeftRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnNinthStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyCheckedStyleText()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158627), GetBottomRightRadio.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' The start button state is recomputed after the modal dialog closes, so it reflects any file
    ''' list changes made there.
    ''' </summary>
    Private Sub OnShowSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.FilesToBeWatermarkedInSimpleMode.ShowDialog()
        setStartButtonStatus()
    End Sub
End Class

End Namespace
