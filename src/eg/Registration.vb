' Registration dialog that loads the name, e-mail and code from the registry and, on OK, saves
' them through SaveSetting_my to both the registry and the executable's appSettings. A code is
' accepted only together with a name and an e-mail, and a non-empty code is then passed to
' ReservedStub.ValidateSerialCodeV5. A key derived from the application version is also written.
' The register link opens the main form's buy link, or a fixed URL when that link is empty.
Imports System.Net.Mail
Imports System.Configuration

Namespace eg
Public Class Registration

    Private RegEmailmsg As MailMessage = New MailMessage

    ' The main form, whose buy link the register link opens.
    Private ReadOnly Property frmMain() As WatermarkImage_MainForm
        Get
            Return My.Forms.WatermarkImage_MainForm
        End Get
    End Property

    Public Sub New()
        InitializeComponent()

        ' Only the registry is read here, not the appSettings copy; the code is trimmed to match
        ' how OK saves it.
        TextBox_RegCode.Text = GetSetting(Constants.strRegAppName, Constants.strRegSection, Constants.strRegCode, String.Empty).Trim
        TextBox_RegEmail.Text = GetSetting(Constants.strRegAppName, Constants.strRegSection, Constants.strRegEmail, String.Empty)
        TextBox_RegName.Text = GetSetting(Constants.strRegAppName, Constants.strRegSection, Constants.strRegName, String.Empty)

    End Sub

#Region "Application Settings"
    
    Public Function ReadSetting(ByVal key As String) As String
        'used to read values from App.Config file
        Dim result As String = String.Empty
        Try
            ' Opens the .config file beside the entry assembly on each call. A missing key makes
            ' Settings(key) Nothing, and the resulting exception is caught, so the function
            ' returns an empty string.
            result = ConfigurationManager.OpenExeConfiguration(System.Reflection.Assembly.GetEntryAssembly().Location()).AppSettings.Settings(key).Value

            If IsNothing(result) Then
                result = String.Empty
            End If


        Catch e As Exception
        End Try

        Return result
    End Function

    Public Sub AddUpdateAppSettings(ByVal key As String, ByVal value As String)

        'used to write values to App.config file
        Try

            Dim configFile As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(System.Reflection.Assembly.GetEntryAssembly().Location())
            Dim settings As KeyValueConfigurationCollection = configFile.AppSettings.Settings
            ' Adds the key on first write and overwrites it afterwards, so repeated saves create
            ' no duplicates.
            If IsNothing(settings(key)) Then
                settings.Add(key, value)
            Else
                settings(key).Value = value
            End If
            ' Modified mode writes only changed entries; RefreshSection then drops the cached
            ' section so that later ConfigurationManager.AppSettings reads see the new value.
            configFile.Save(ConfigurationSaveMode.Modified)
            ConfigurationManager.RefreshSection(configFile.AppSettings.SectionInformation.Name)
        Catch e As Exception

        End Try

    End Sub

#End Region

#Region "Save/Get Setting"

    ''' <summary>
    ''' Each store has its own Try, so a failure in the registry does not stop the appSettings
    ''' write. The appSettings key joins the three names, so "App", "Reg" and "Code" give
    ''' "AppRegCode".
    ''' </summary>
    Private Sub SaveSetting_my(ByVal appname As String, ByVal section As String, ByVal key As String, _
          ByVal value As String)
        Try
            'write to registry
            SaveSetting(appname, section, key, value)
        Catch exReg As Exception

            'nothing to do
        End Try

        'write to XML
        Try
            AddUpdateAppSettings(appname & section & key, value)
        Catch exXML As Exception

            'nothing to do
        End Try

    End Sub

    Private Function GetSetting_my(ByVal appname As String, ByVal section As String, ByVal key As String) As String
        'returns the value blank reg and xml
        'if registry fails it trys XML
        Dim tmp As String = String.Empty
        Try

            'read registry
            tmp = GetSetting(appname, section, key, String.Empty)

        Catch exReg As Exception

            'nothing to do

        End Try

        ' An empty registry result, from a failure or from a stored blank, triggers the
        ' appSettings fallback.
        If tmp = String.Empty Then
            'read XML
            tmp = ReadSetting(appname & section & key)
        End If

        Return tmp

    End Function

#End Region

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click

        ' Name and e-mail are required only when a code is entered; with a blank code, whatever is
        ' in the boxes is saved.
        If TextBox_RegCode.Text.Trim <> String.Empty Then
            If TextBox_RegEmail.Text = String.Empty OrElse TextBox_RegName.Text = String.Empty Then
                MessageBox.Show("Please check your Name and Email have both been entered.", "Invalid Name/Email", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' All three values are stored before the code is validated.
        Call SaveSetting_my(Constants.strRegAppName, Constants.strRegSection, Constants.strRegCode, TextBox_RegCode.Text.Trim)
        Call SaveSetting_my(Constants.strRegAppName, Constants.strRegSection, Constants.strRegEmail, TextBox_RegEmail.Text)
        Call SaveSetting_my(Constants.strRegAppName, Constants.strRegSection, Constants.strRegName, TextBox_RegName.Text)

        If TextBox_RegCode.Text.Trim <> String.Empty Then
            ReservedStub.ValidateSerialCodeV5(TextBox_RegCode.Text.Trim)
        End If

        Dim strCode As String = String.Empty
        Dim lNum As Long

        'remove .
        lNum = Long.Parse(My.Application.Info.Version.ToString.Replace(".", String.Empty))
        lNum = lNum * 267250366
        strCode = lNum.ToString

        ' Stores an empty value under that version-derived key in both stores.
        Call SaveSetting_my(Constants.strRegAppName, Constants.strRegSection, strCode, String.Empty)


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub LinkLabel_Register_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_Register.LinkClicked
        'user clicks on Upgrade to the PRO Version link

        'check if PRO url is empty
        frmMain.UpdateBuyLinkUrl(Constants.BUYLINK_URL_BACKUP)

        ' UpdateBuyLinkUrl runs first with the backup URL; if the main form's URL is still empty
        ' after that, the fixed registration URL opens instead.
        If frmMain.UpgradeToThePROVersionToolStripMenuItemURL <> String.Empty Then
            Process.Start(frmMain.UpgradeToThePROVersionToolStripMenuItemURL)
        Else
            Process.Start(Constants.TICKBOX_REG_URL)
        End If


    End Sub

    Private Sub TextBox_RegName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_RegName.TextChanged

    End Sub
End Class
End Namespace
