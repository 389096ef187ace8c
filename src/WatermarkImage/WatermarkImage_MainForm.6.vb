Imports System.Threading
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Net

Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

#Region "Global variables"
    ''' <summary>
    ''' Set from the key prefix in form_load: true when the stored key starts with "02" or "08". It
    ''' decides which register button is shown, whether checkKeyOnline runs, and which update URL
    ''' Sub_doCheckUpdate opens.
    ''' </summary>
    Private isPro As Boolean
    ''' <summary>
    ''' Only ever cleared in the shown code: by form_load when the stored activation marker does not
    ''' match, and by checkKeyOnline when the server returns the bad-key code.
    ''' </summary>
    Private isOfflineActivation As Boolean
    ''' <summary>
    ''' Starts true together with isPro. It is then cleared for every listed key, and otherwise
    ''' replaced by LicenseCheck.IsKeyValid.
    ''' </summary>
    Private isProActivation As Boolean
    ''' <summary>
    ''' Launch counter kept in the "installcount" setting. checkKeyOnline reads the stored value and
    ''' only contacts the server once it is above 8.
    ''' </summary>
    Private runCount As Long
    Private _currentConfig As WatermarkConfiguration

    ''' <summary>
    ''' One entry per installed GDI+ decoder. Each entry is that decoder's own semicolon list of
    ''' patterns, such as "*.BMP;*.DIB;*.RLE".
    ''' </summary>
    Private _allowedExtensionsForImageWatermark() As String

    Private thrUpdate As Thread
    Private thrCheckProOnline As Thread
    Private thrMultiThrSemaphore As Thread
    ''' <summary>
    ''' Shared between form instances and rebuilt on every form_load, starting with a count of 0 and
    ''' a maximum of 9999.
    ''' </summary>
    Private Shared threadSemaphore As Semaphore
    ''' <summary>
    ''' Binary semaphore (initial 1, max 1) that works as a lock. It is created in form_load next to
    ''' threadSemaphore.
    ''' </summary>
    Private Shared semaphoreForSemaphore As Semaphore
    ''' <summary>
    ''' Set just before btnmarkImage_Click is called for a file passed on the command line, so that
    ''' handler can tell the run came from the command line.
    ''' </summary>
    Private commandAndOpenFile As Boolean
    ''' <summary>
    ''' True only on the launch that first writes the "installedOn" setting.
    ''' </summary>
    Private isFirstStart As Boolean
    Private watermarkPropertieValue As String
    Private watermarkPaintValue As String
#End Region

#Region "Form_Load"
    ''' <summary>
    ''' Load runs in this order: license state, one-time registry markers, a stale-log check,
    ''' configuration and codecs, background threads, UI loading, an optional command-line job, and
    ''' finally the run counter. Later steps read fields that the earlier steps set, so keep the
    ''' order intact.
    ''' </summary>
    Private Sub form_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        isPro = False


        Dim _keyFromUI As String = GetSetting("Watermarkimage", "Register", "key", String.Empty)
        _keyFromUI = _keyFromUI.Trim

        ' The key must be exactly as long as the sample key, which is 15 characters. Anything
        ' longer or shorter skips the prefix check entirely, and isPro stays false.
        If (_keyFromUI <> String.Empty AndAlso _keyFromUI.Length = Len("04-936-10001-01")) Then
            Dim pattern As String = _keyFromUI.Substring(0, 2)

            Select Case pattern
                Case "02"
                    lblHaveProVersion.Text = "]This is a valid imagestamp.example Pro license"
                    isPro = True
                    isProActivation = True
                Case "08"
                    lblHaveProVersion.Text = "]You are using an old imagestamp.example Pro license"
                    isPro = True
                    isProActivation = True
                Case Else
                    lblHaveProVersion.Text = "]This is not a valid imagestamp.example Home or Pro license"
            End Select

            btnStartCreate.Text = lblHaveProVersion.Text
            startCreateToolStripMenuItem.Text = lblHaveProVersion.Text
        End If

        ' Runs whether or not a key was stored, so the register button always matches isPro.
        If isPro = False Then
            btnRegisterWatermarkPro.Text = My.Resources.MainForm_idb_GetFullRetailPack
            btnRegisterWatermarkPro.Image = My.Resources.shoppingcart_add
        Else
            btnRegisterWatermarkPro.Text = My.Resources.MainForm_idb_PayWatermarkPro
            btnRegisterWatermarkPro.Image = My.Resources.key_link
        End If

        ' Each listed key only clears isProActivation. isPro and the labels set above stay as they
        ' were, so these keys still run as Pro but are never passed to LicenseCheck.IsKeyValid.
        If (_keyFromUI = "02-936-10001-01") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-10000-01") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113b-02") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113c-02") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113d-02") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-02") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-10005-02") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-03") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113b-03") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113c-03") Then
            isProActivation = False
        End If

        If (_keyFromUI = "04-936-10001-01") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113d-03") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-05") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113b-05") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113c-05") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113d-05") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-10") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-50") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-500") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-lifetime") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-10006-03") Then
            isProActivation = False
        End If

        If (_keyFromUI = "02-936-1113a-obom") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-23") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-24") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-25") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-26") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-27") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-28") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-29") Then
            isProActivation = False
        End If

        If (_keyFromUI = "REVOKED-KEY-30") Then
            isProActivation = False
        End If

        ' Only keys that got through the prefix check and the exclusion list are validated by
        ' LicenseCheck.
        If isProActivation Then
            isProActivation = LicenseCheck.IsKeyValid(_keyFromUI)
        End If


        Dim calculatedVersionNumber As String = String.Empty
        Dim longNumber As Long = Long.Parse(My.Application.Info.Version.ToString().Replace(".", String.Empty))
        longNumber = (longNumber * 267250366)
        calculatedVersionNumber = longNumber.ToString()

        ' checkKeyOnline stores either longNumber × 1337 or longNumber × 2670 under that name. Any
        ' stored value other than the × 1337 one clears the flag. A missing value leaves the flag
        ' unchanged.
        Dim ver81 As String = GetSetting("Watermarkimage", "Register", calculatedVersionNumber, String.Empty)
        If (ver81 <> String.Empty) Then
            If (ver81 <> (longNumber * 1337).ToString()) Then
                isOfflineActivation = False
            End If
        End If

        ' The online check runs on its own thread so Load is not blocked. That thread reads the
        ' installcount value that is stored when it runs, which can be before or after this Load
        ' saves the new count.
        If isPro = True Then
            thrCheckProOnline = New Thread(New ThreadStart(AddressOf checkKeyOnline))
            thrCheckProOnline.Start()
        Else
            lblCustomerVersion.Text = My.Resources.MainForm_homegreen64
            lblCustomerVersion.Visible = True
        End If

        ' A per-user GUID is generated once and never overwritten.
        Dim user_guid As String = GetSetting("Watermarkimage", "Register", "Guid", String.Empty)

        If (user_guid = String.Empty) Then
            SaveSetting("Watermarkimage", "Register", "Guid", System.Guid.NewGuid().ToString())

        End If


        ' The first launch records the install time and marks isFirstStart. Later launches find
        ' the value and skip this block.
        Dim firstTimeLoading As String = GetSetting("Watermarkimage", "Register", "installedOn", String.Empty)
        If (firstTimeLoading = String.Empty) Then
            SaveSetting("Watermarkimage", "Register", "installedOn", DateTime.Now.ToString())
            isFirstStart = True
        End If


        ' Only the version of the first run is stored. Upgrades do not update it.
        Dim vrq As String = GetSetting("Watermarkimage", "Register", "versionNr", String.Empty)
        If (vrq = String.Empty) Then
            SaveSetting("Watermarkimage", "Register", "versionNr", My.Application.Info.Version.ToString())
        End If

        ' Both the setting name and its value go through doCaesar. On first run the current time
        ' is stored in encoded form.
        Dim placinghdr1 As String = GetSetting("Watermarkimage", "Register", doCaesar(My.Resources.MainForm__0x022A_5_1), String.Empty)
        If (placinghdr1 = String.Empty) Then
            SaveSetting("Watermarkimage", "Register", doCaesar(My.Resources.MainForm__0x022A_5_1), doCaesar(DateTime.Now.ToString()))
        End If

        ' Default tab. The autostart choices further down may override it.
        tbctrlOptions.SelectedTab = tbCreateNow
        Dim cmd As String() = System.Environment.GetCommandLineArgs()

        ' The update check and the default zip folder both use this Documents subfolder, so it
        ' must exist before they run.
        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\imagestamp.example") Then
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\imagestamp.example")
        End If

        Dim hadWaterMarkCalled As Boolean = False
        Dim itemDate As String

        ' The temp file holds a timestamp followed by Logging.loggingSuffix. A missing file,
        ' missing suffix (IndexOf returns -1, so Substring throws) or unparseable date all land in
        ' the Catch, which also marks the file for deletion.
        Try
            itemDate = My.Computer.FileSystem.ReadAllText(System.IO.Path.GetTempPath & "\lastWatermarkCreated.dat")
            itemDate = itemDate.Substring(0, itemDate.IndexOf(Logging.loggingSuffix))

            ' True when the stored time is more than a day old. For example, a file written 25
            ' hours ago is earlier than Now minus 24 hours, so Compare returns a positive value.
            If (DateTime.Compare(Now.AddDays(-1), System.Convert.ToDateTime(itemDate)) > 0) Then
                hadWaterMarkCalled = True
            End If
        Catch ex As Exception
            hadWaterMarkCalled = True
        End Try

        If hadWaterMarkCalled Then
            Try

                If My.Computer.FileSystem.FileExists(System.IO.Path.GetTempPath & "\lastWatermarkCreated.dat") Then
                    My.Computer.FileSystem.DeleteFile(System.IO.Path.GetTempPath & "\lastWatermarkCreated.dat")
                End If
            Catch ex As Exception

            End Try
        End If

        ' A fresh timestamp with the same suffix is logged on every start.
        writelog(Now + Logging.loggingSuffix)

        Dim folderToCompress As String = getHKEYValueString("folder_to_compress")
        If (folderToCompress = String.Empty) Then
            folderToCompress = (My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\imagestamp.example\zIP")
        End If
        ' The configuration object is created here, before any of the loaders below use
        ' _currentConfig.
        _currentConfig = New WatermarkConfiguration(folderToCompress)
        Me.SetStyle((ControlStyles.UserPaint Or (ControlStyles.AllPaintingInWmPaint Or (ControlStyles.DoubleBuffer))), True)

        Me.UpdateStyles()
        Dim extensionFromCodecs As String = String.Empty
        ' Codec patterns are joined with "|". A separator is added only when the accumulated text
        ' and the current pattern are both non-empty. BMP followed by JPEG gives
        ' "*.BMP;*.DIB;*.RLE|*.JPG;*.JPEG;*.JPE;*.JFIF", and the Split below turns that back into
        ' one entry per codec.
        For Each encoderV As ImageCodecInfo In ImageCodecInfo.GetImageDecoders

            If (encoderV.FilenameExtension <> String.Empty) AndAlso extensionFromCodecs <> String.Empty Then
                extensionFromCodecs &= "|"
            End If

            extensionFromCodecs &= encoderV.FilenameExtension
        Next

        _allowedExtensionsForImageWatermark = extensionFromCodecs.Split(Convert.ToChar("|"))

        ' GetCommandLineArgs always includes the executable path. A length of 1 therefore means no
        ' file was passed, and only then is the update check offered.
        If (cmd.Length <= 1) Then

            doCheckUpdate()
        End If

        ' Both semaphores are assigned before the watcher thread is started, so they already exist
        ' when that thread runs.
        threadSemaphore = New Semaphore(0, 9999)
        semaphoreForSemaphore = New Semaphore(1, 1)

        thrMultiThrSemaphore = New Thread(New ThreadStart(AddressOf thrMultiThrSemaphoreWatch))
        thrMultiThrSemaphore.Start()


        ' Fonts are rescaled before the language and templates are loaded into the controls.
        CtrlsSetFont(Me)
        lblTimeToComplete.Left = 294
        lblTimeToComplete.Top = 8
        lblTimeToComplete.Visible = False
        lblVersionAbout.Text &= ControlChars.Quote & ControlChars.Quote & ControlChars.Quote & ControlChars.Quote & String.Format(My.Resources.MainForm_lblVersion_Text, My.Application.Info.Version.ToString())
        lblVersionAboutCTbitmap.Text &= ControlChars.Quote & ControlChars.Quote & ControlChars.Quote & ControlChars.Quote & String.Format(My.Resources.MainForm_lblVersion_Text, My.Application.Info.Version.ToString())
        lblVersion.Text &= ControlChars.Quote & ControlChars.Quote & ControlChars.Quote & ControlChars.Quote & String.Format(My.Resources.MainForm_lblVersion_Text, My.Application.Info.Version.ToString())

        ' Destination name, paint settings, language and templates are loaded in sequence, and
        ' then watch folders are switched off.
        loadWatermarkDestinationImageFileName()
        setWatermarkPaintFromXML()
        LoadLanguage()
        loadWatermarkTemplatesAndSettings()
        writeStatusLog((My.Resources.MainForm_MainForm_Load_Nr_folders & _currentConfig.getFolderCount() & My.Resources.MainForm_MainForm_Load_folders))
        _currentConfig.enableWatchFolders(False)


        ' With the log option on, only "start_min" is honoured. Otherwise any of the four known
        ' values chooses the tab, and an unknown or empty value keeps tbCreateNow.
        If (chkWindowsLog.Checked = True) Then
            Dim folderToAutoStart As String = getHKEYValueString("folder_to_autostart")
            If (folderToAutoStart = "start_min") Then
                tbctrlOptions.SelectedTab = tbConfigurePaste
            End If

        Else
            Dim folderToAutoStart As String = getHKEYValueString("folder_to_autostart")
            If (folderToAutoStart = "start_min") Then
                tbctrlOptions.SelectedTab = tbConfigurePaste
            End If

            If (folderToAutoStart = "start_images") Then
                tbctrlOptions.SelectedTab = tbCreateNow
            End If

            If (folderToAutoStart = "start_watch") Then
                tbctrlOptions.SelectedTab = tbWatchFolder
            End If

            If (folderToAutoStart = "start_register") Then
                tbctrlOptions.SelectedTab = tpRegisterTab
            End If

        End If


        setStartButtonStatus()
        renderPreviewOfWatermarkImage()
        LoadLanguageToControls()

        ' A file path given as the first argument is processed straight away. Watch folders are
        ' enabled only while the paint settings are reloaded, the image is then marked through the
        ' normal button handler, and the form closes whether the file existed or not.
        If (cmd.Length > 1) Then
            Dim fileImageToOpen As String = cmd(1)

            If My.Computer.FileSystem.FileExists(fileImageToOpen) Then
                _currentConfig.setFileToEditOrCreate(fileImageToOpen)

                _currentConfig.enableWatchFolders(True)

                setWatermarkPaintFromXML()
                writeStatusLog((My.Resources.MainForm_MainForm_Load_Nr_folders & _currentConfig.getFolderCount() & My.Resources.MainForm_MainForm_Load_folders))
                _currentConfig.enableWatchFolders(False)

                loadImageWatermarkImage(txtWatermarkImage.Text)
                commandAndOpenFile = True
                btnmarkImage_Click(sender, e)

            Else

                MessageBox.Show(My.Resources.CommandAndOpenFile_Error_Part1 & fileImageToOpen & Logging.loggingSuffix & My.Resources.CommandAndOpenFile_Error_Part2, My.Resources.CommandAndOpenFile_Error_Caption, MessageBoxButtons.OK)
            End If

            ' Close does not end this method, so the code below, including the run counter update,
            ' still runs.
            Me.Close()
        End If


        setBorderControls()

        ' Opens the log view at start when the option is saved as checked.
        If chkWindowsLog.Checked Then
            MainForm_LogButtonClicked(sender, e)

        End If

        setStartButtonStatus()

        ' A missing or non-numeric count counts as 1 and is then incremented. The first ever run
        ' therefore saves 2, and a stored "5" becomes "6".
        Try
            runCount = Convert.ToInt64(GetSetting("Watermarkimage", "Register", "installcount", String.Empty))
        Catch ex As Exception
            runCount = 1
        End Try

        runCount += 1

        Try

            SaveSetting("Watermarkimage", "Register", "installcount", runCount.ToString())
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Cached Tahoma font reused across calls. It is rebuilt only when the computed size changes.
    ''' </summary>
    Private dpiScaledFont As Font

    ''' <summary>
    ''' Recursively gives every control under Container one Tahoma font scaled to the screen DPI. At
    ''' 96 DPI nothing is changed. At 120 DPI the size is 10.5 × 72 / 120 = 6.3 pt, and at 144 DPI
    ''' it is 5.25 pt.
    ''' </summary>
    Public Sub CtrlsSetFont(ByVal Container As Control)
        Dim fDpi As Single
        Using g As Graphics = CreateGraphics()
            fDpi = g.DpiX
        End Using
        If Not fDpi = 96.0! Then

            Dim fLenghtEmSize As Single = 10.5F
            Dim fLenghtNewSize As Single = fLenghtEmSize * 72 / fDpi
            If dpiScaledFont Is Nothing OrElse dpiScaledFont.Size <> fLenghtNewSize Then
                dpiScaledFont = New Font("Tahoma", fLenghtNewSize, GraphicsUnit.Point)
            End If
            Dim NewFont = dpiScaledFont

            For Each ctl As Control In Container.Controls
                ' Exceptions from individual controls are swallowed so one failing control does
                ' not stop the rest from being updated.
                Try
                    ctl.Font = NewFont
                Catch ex As Exception
                End Try
                If ctl.HasChildren Then CtrlsSetFont(ctl)
            Next
        End If

    End Sub
#End Region

#Region "Helper functions"

    ''' <summary>
    ''' Decodes with EncryptHelper using the fixed key. Any exception gives String.Empty instead of
    ''' an error.
    ''' </summary>
    Private Function unDoCaesar(ByVal text As String) As String
        Try
            Return EncryptHelper.Decrypt_CaesarSafe(text, "CAESAR_SECRET_PLACEHOLDER")
        Catch ex As Exception

        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Counterpart of unDoCaesar, using the same key. Any exception gives String.Empty.
    ''' </summary>
    Private Function doCaesar(ByVal text As String) As String
        Try
            Return EncryptHelper.Encrypt_CaesarSafe(text, "CAESAR_SECRET_PLACEHOLDER")
        Catch ex As Exception

        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Rewrites the description box from the radio buttons. The box is cleared first, and the
    ''' checks run in order, so if several buttons were checked the last match would win. With none
    ''' checked the box stays empty.
    ''' </summary>
    Private Sub clickCheckbox()
        txtWatermarkPaintFromXMLFile.Text = String.Empty


        If rbAll.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.countThis__all
        End If

        If rbSubfolder.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.countThis__subfolder
        End If

        If rbSingle.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.countThis__registration_key
        End If

        If rbSubfolderall.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.countThis__sub_all
        End If

        If rbWatermarkEffect1.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.countThis__2nd
        End If

        If rbWatermarkEffect2.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.countThis__3rd
        End If

        If rbWatermarkEffect3.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.countThis__4th
        End If

        If rbSliceHorizontal.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.txt__4th_1
        End If

        If rbSliceVertical.Checked Then
            txtWatermarkPaintFromXMLFile.Text = My.Resources.txt__4th_legacy_ver
        End If
    End Sub

    ''' <summary>
    ''' Saves the logo text into the logo template root, then redraws the preview so it shows the
    ''' new text.
    ''' </summary>
    Private Sub watermark_HorizontalLogo_Input(ByVal sender As Object, ByVal e As EventArgs)
        _currentConfig.setWatermarkSetting(_currentConfig.xmlTemplateNameLogoRoot, txtWatermarkText.Text, "propertie", watermarkPropertieValue)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Same as the logo handler, but saves the slice text into the slice template root.
    ''' </summary>
    Private Sub watermark_HorizontalSlice_Input(ByVal sender As Object, ByVal e As EventArgs)
        _currentConfig.setWatermarkSetting(_currentConfig.xmlTemplateNameSliceRoot, txtInsertTextSlice.Text, "propertie", watermarkPropertieValue)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Each radio handler updates the description box first, then stores its own Checked state
    ''' under a fixed key, then redraws the preview.
    ''' </summary>
    Private Sub watermark_SliceHorizontal_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("sliceHorizontal", rbSliceHorizontal.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_Effect3_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("effect3", rbWatermarkEffect3.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_SliceVertical_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("sliceVertical", rbSliceVertical.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_Subfolder_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("subfolder", rbSubfolder.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_All_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("all", rbAll.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_Single_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("single", rbSingle.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_Effect1_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("effect1", rbWatermarkEffect1.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_Subfolderall_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("subfolderAll", rbSubfolderall.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub watermark_Effect2_Input(ByVal sender As Object, ByVal e As EventArgs)
        clickCheckbox()
        _currentConfig.setWatermarkSetting("effect2", rbWatermarkEffect2.Checked, "paint", watermarkPaintValue)
        renderPreviewOfWatermarkImage()
    End Sub

#End Region

#Region "Setup: Checkboxes & Textboxes"

    ''' <summary>
    ''' The register dialog is modal, so setStartButtonStatus runs only after it closes and can take
    ''' in a newly entered key.
    ''' </summary>
    Private Sub Regiter_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        My.Forms.frmRegister.ShowDialog()
        setStartButtonStatus()
    End Sub


#End Region

#Region "CheckForUpdate"
    ''' <summary>
    ''' Asks once whether to check for updates and stores the answer as DWORD s1 (1 = yes, 0 = no).
    ''' GetValue gives Nothing when the key is missing and the -1 default when only the value is
    ''' missing, and both cases trigger the question. Only s1 = 1 starts the download thread.
    ''' </summary>
    Private Sub doCheckUpdate()

        Dim s As String

        If (My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\imagestamp.example", "s1", -1) Is Nothing) OrElse (My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\imagestamp.example", "s1", -1).ToString() = "-1") Then

            s = My.Resources.CheckWatermarkDotComForUpdates_Q1
            s &= ControlChars.Quote & My.Resources.CheckWatermarkDotComForUpdates_Q2
            s &= ControlChars.Quote & My.Resources.CheckWatermarkDotComForUpdates_Q3

            If (MessageBox.Show(s, My.Resources.CheckWatermarkDotComForUpdates_Q5, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\imagestamp.example", "s1", 1, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\imagestamp.example", "s1", 0, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End If

        If (Not My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\imagestamp.example", "s1", 0) Is Nothing) AndAlso (My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\imagestamp.example", "s1", 0).ToString() = "1") Then
            thrUpdate = New Thread(New ThreadStart(AddressOf doUpdateCheckThreaded))
            thrUpdate.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It shows the downloaded text, and Yes opens the Pro or Home update
    ''' page and closes the form. No and Cancel do nothing. Read or display errors are logged rather
    ''' than thrown.
    ''' </summary>
    Private Sub Sub_doCheckUpdate()
        Try

            Dim updateTextLoadedFromWatermarkDotCom As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\imagestamp.example\updatetext.htm")

            If MessageBox.Show(updateTextLoadedFromWatermarkDotCom, My.Resources.CheckWatermarkDotComForUpdates_Q22, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                If isPro Then
                    Process.Start(My.Resources.CheckWatermarkDotComForUpdates_ProUpdateURL)
                Else
                    Process.Start(My.Resources.CheckWatermarkDotComForUpdates_HomeUpdateURL)
                End If

                Me.Close()
            End If
        Catch ex As Exception

            writeErrorLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Background check of the stored key. It runs only when no marker is stored yet and
    ''' installcount is above 8. The server's answer is saved as longNumber × 2670 (bad code) or ×
    ''' 1337 (anything else), and form_load compares against these on later starts. Any failure,
    ''' including an empty installcount, is silently ignored.
    ''' </summary>
    Public Sub checkKeyOnline()
        Try
            Dim calculatedVersionNumber As String = String.Empty
            Dim longNumber As Long = Long.Parse(My.Application.Info.Version.ToString().Replace(".", String.Empty))
            longNumber = (longNumber * 267250366)
            calculatedVersionNumber = longNumber.ToString()

            Dim test As String = GetSetting("Watermarkimage", "Register", calculatedVersionNumber, String.Empty)

            If test = String.Empty Then
                Dim wc As WebClient = New WebClient()

                If (Convert.ToInt64(GetSetting("Watermarkimage", "Register", "installcount", String.Empty)) > 8) Then

                    Dim cr As String = wc.DownloadString(My.Resources.OnlineCheckPro_URL & GetSetting("Watermarkimage", "Register", "key", String.Empty).Trim & My.Resources.OnlineCheckPro_URLadd)

                    ' A bad code also clears isOfflineActivation for the current session, without
                    ' waiting for the next start.
                    If (cr = My.Resources.OnlineCheckPro_URLCodeisBad) Then
                        isOfflineActivation = False

                        SaveSetting("Watermarkimage", "Register", calculatedVersionNumber, (longNumber * 2670).ToString())
                    Else
                        SaveSetting("Watermarkimage", "Register", calculatedVersionNumber, (longNumber * 1337).ToString())
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Downloads the update text for the current version into the Documents subfolder. When the
    ''' text is not blank, it is shown through Sub_doCheckUpdate on the UI thread, and the file is
    ''' then deleted.
    ''' </summary>
    Public Sub doUpdateCheckThreaded()
        Try
            Dim wc As WebClient = New WebClient()
            wc.DownloadFile(My.Resources.doUpdateCheck_Threaded_WebClient_URL & My.Application.Info.Version.ToString(), My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\imagestamp.example\updatetext.htm")

            Dim updateTextLoadedFromWatermarkDotCom As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\imagestamp.example\updatetext.htm")

            If (updateTextLoadedFromWatermarkDotCom.Trim <> String.Empty) Then

                ' Invoke is synchronous, so the file still exists while Sub_doCheckUpdate reads it
                ' and is deleted only after the dialog returns.
                If Me.InvokeRequired Then
                    Dim dlgtSubCheckUpdate As New DelegateUpdate(AddressOf Sub_doCheckUpdate)
                    Me.Invoke(dlgtSubCheckUpdate)
                Else
                    Sub_doCheckUpdate()
                End If

            End If

            ' Reached even for blank text, so no downloaded file is left behind on success.
            ' Failures, including a failed delete, go to the error log.
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\imagestamp.example\updatetext.htm")

        Catch ex As Exception

            writeErrorLog(ex)
        End Try
    End Sub

#End Region

End Class
End Namespace
