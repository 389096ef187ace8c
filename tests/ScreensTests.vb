Imports System.Windows.Forms

''' <summary>
''' Screens joined to the main form's own controls: the upload settings dialog and the upload flags
''' of an output type, and the more-transparency-options dialog of a watermark.
''' </summary>
Public Class ScreensTests
    ''' <summary>The value the program's readers take as a checked flag.</summary>
    Friend Shared ReadOnly Checked As String = StringDecoder.ResolveString(513152454)

    ''' <summary>
    ''' Reads the form's private _setup field by reflection, so the asserts check values in the very
    ''' SetupClass instance the form works with rather than in its controls.
    ''' </summary>
    Friend Shared Function SetupOf(ByVal form As eg.WatermarkImage_MainForm) As eg.SetupClass
        Return CType(GetType(eg.WatermarkImage_MainForm).GetField("_setup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), eg.SetupClass)
    End Function

    ''' <summary>The value the run reads for the selected output type.</summary>
    Private Shared Function OutputValue(ByVal form As eg.WatermarkImage_MainForm, ByVal id As Integer) As String
        ' Looks up a resolved key for the output profile selected in the list; with no selection,
        ' SelectedItem is Nothing and ToString throws.
        Return SetupOf(form).GetKeyValue(StringDecoder.ResolveString(id), StringDecoder.ResolveString(512105065), form.ListBox_OutputProfiles.SelectedItem.ToString())
    End Function

    Friend Shared Function WatermarkValue(ByVal form As eg.WatermarkImage_MainForm, ByVal id As Integer) As String
        ' Same lookup, but under a different resolved second argument and for the selected
        ' watermark profile.
        Return SetupOf(form).GetKeyValue(StringDecoder.ResolveString(id), StringDecoder.ResolveString(513147143), form.ListBox_WatermarkProfiles.SelectedItem.ToString())
    End Function

    ''' <summary>
    ''' Opens the upload setup dialog through the Destination tab's button and hands the visible
    ''' dialog to fill once; other modal windows get OK.
    ''' </summary>
    Private Shared Sub OpenUploadSetup(ByVal form As eg.WatermarkImage_MainForm, ByVal fill As Action(Of eg.UploadSetup))
        RegistrationTests.WhileFilling(Of eg.UploadSetup)(fill, Sub()
                                                                    form.Button_SetupUpload.PerformClick()
                                                                    MainFormHost.Pump()
                                                                End Sub)
    End Sub

    <Fact>
    Public Sub UploadSettingsReachTheKeysTheRunReadsAndComeBack()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.TabControl_Main.SelectedTab = form.TabPage_Destination
            MainFormHost.Pump(100)
            OpenUploadSetup(form, Sub(dialog)
                                      dialog.TextBox_FTPHostName.Text = "127.0.0.1"
                                      dialog.TextBox_FTPPort.Text = "2121"
                                      dialog.TextBox_FTPUsername.Text = "user"
                                      dialog.TextBox_FTPPassword.Text = "pass"
                                      dialog.TextBox_FTPInitalRemoteDirectory.Text = "/up"
                                      dialog.CheckBox_FTPSecure.Checked = True
                                      dialog.TextBox_WordpressHostname.Text = "http://127.0.0.1:8085/"
                                      dialog.TextBox_WordpressUsername.Text = "blogger"
                                      dialog.TextBox_WordpressPassword.Text = "blogpw"
                                      dialog.OK_Button.PerformClick()
                                  End Sub)
            ' Fetched once for the DecryptString calls below.
            Dim setup As eg.SetupClass = SetupOf(form)
            Assert.Equal("127.0.0.1", OutputValue(form, 512106253))
            Assert.Equal("2121", OutputValue(form, 512106006))
            Assert.Equal("user", OutputValue(form, 512106218))
            Assert.Equal("/up", OutputValue(form, 512106052))
            ' The secure box is stored as the shared Checked flag value, the same value the run
            ' compares against.
            Assert.Equal(Checked, OutputValue(form, 513149220))
            Assert.Equal("http://127.0.0.1:8085/", OutputValue(form, 512105735))
            Assert.Equal("blogger", OutputValue(form, 512105909))
            ' The passwords are kept encrypted; the run decrypts them.
            Assert.NotEqual("pass", OutputValue(form, 512106115))
            ' Decrypting the stored value must give back the typed password, so storing and
            ' reading round-trip.
            Assert.Equal("pass", setup.DecryptString(OutputValue(form, 512106115)))
            Assert.Equal("blogpw", setup.DecryptString(OutputValue(form, 512105813)))

            ' Opened again, the dialog shows what is stored; Cancel keeps the stored values.
            Dim shown As New List(Of String)
            ' Captured inside the fill callback, which runs on the UI thread while the dialog is
            ' still open.
            Dim secure As Boolean = False
            OpenUploadSetup(form, Sub(dialog)
                                      secure = dialog.CheckBox_FTPSecure.Checked
                                      shown.AddRange({dialog.TextBox_FTPHostName.Text, dialog.TextBox_FTPPort.Text, dialog.TextBox_FTPUsername.Text, dialog.TextBox_FTPPassword.Text, dialog.TextBox_FTPInitalRemoteDirectory.Text, dialog.TextBox_WordpressHostname.Text, dialog.TextBox_WordpressUsername.Text, dialog.TextBox_WordpressPassword.Text})
                                      ' Changing the host and then cancelling must leave the
                                      ' stored host as it was, which the last assert checks.
                                      dialog.TextBox_FTPHostName.Text = "ftp.example"
                                      dialog.Cancel_Button.PerformClick()
                                  End Sub)
            ' Same order as the AddRange above: FTP host, port, user, password and folder, then
            ' the blog host, user and password; both passwords come back decrypted.
            Assert.Equal({"127.0.0.1", "2121", "user", "pass", "/up", "http://127.0.0.1:8085/", "blogger", "blogpw"}, shown.ToArray())
            Assert.True(secure)
            Assert.Equal("127.0.0.1", OutputValue(form, 512106253))
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub UploadCheckBoxesWriteTheFlagsTheRunReadsAndOfferTheUpgrade()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.TabControl_Main.SelectedTab = form.TabPage_Destination
            MainFormHost.Pump(100)
            Dim titles As New List(Of String)
            ' A 20 ms watcher records the title of every modal window before the 150 ms answering
            ' timer closes it with No; a window seen on several ticks adds its title several
            ' times, which Contains allows.
            Dim watcher As New Timer With {.Interval = 20}
            AddHandler watcher.Tick, Sub() titles.AddRange(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).Select(Function(f) f.Text))
            watcher.Start()
            MainFormHost.WhileAnswering(DialogResult.No, Sub()
                                                             form.CheckBox_FTPUpload.Checked = True
                                                             form.CheckBox_WordPressUpload.Checked = True
                                                             MainFormHost.Pump(100)
                                                         End Sub)
            watcher.Dispose()
            ' Uploads need more than the installed licence, so ticking one offers the upgrade.
            Assert.Contains(LocalizedResources.UpgradePromptTitle, titles)
            ' Both upload flags are written even though the upgrade offer was declined.
            Assert.Equal(Checked, OutputValue(form, 513149133))
            Assert.Equal(Checked, OutputValue(form, 513160937))
            ' The buy item offers the price of the edition the setup needs: pro for uploads,
            ' extended for secure FTP, basic for none.
            Assert.Equal(LocalizedResources.BuyLinkLicence288USDText, form.UpgradeToThePROVersionToolStripMenuItem.Text)
            ' Both upload flags are still set here, so ticking secure FTP moves the offer from the
            ' upload price to the secure-FTP price.
            OpenUploadSetup(form, Sub(dialog)
                                      dialog.CheckBox_FTPSecure.Checked = True
                                      dialog.OK_Button.PerformClick()
                                  End Sub)
            Assert.Equal(LocalizedResources.BuyLinkLicence576USDText, form.UpgradeToThePROVersionToolStripMenuItem.Text)
            ' Each box is cleared on its own and its flag checked at once: clearing the first
            ' leaves the second set, so the two flags are stored independently.
            MainFormHost.WhileAnswering(DialogResult.No, Sub()
                                                             form.CheckBox_FTPUpload.Checked = False
                                                             Assert.NotEqual(Checked, OutputValue(form, 513149133))
                                                             Assert.Equal(Checked, OutputValue(form, 513160937))
                                                             form.CheckBox_WordPressUpload.Checked = False
                                                             Assert.NotEqual(Checked, OutputValue(form, 513160937))
                                                         End Sub)
            ' With neither upload ticked, the offer drops to the lowest price even though secure
            ' FTP is still stored as checked.
            Assert.Equal(LocalizedResources.BuyLinkLicence145USDText, form.UpgradeToThePROVersionToolStripMenuItem.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub TransparencyChoiceLandsOnTheFormsTransparencySettings()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            MainFormHost.Pump(100)
            Dim enabled As Boolean = False
            Dim opened As Boolean = False
            ' The fill first records whether the dialog opened with the same image and watermark
            ' transparency choices as the form, then picks a user-defined color and confirms with
            ' OK.
            RegistrationTests.WhileFilling(Of eg.MoreOptions_Transparency)(Sub(dialog)
                                                                               opened = dialog.RadioButton_UseImageTransperancy.Checked = form.RadioButton_UseImageTransperancy.Checked AndAlso dialog.RadioButton_WatermarkTransperancy.Checked = form.RadioButton_WatermarkTransperancy.Checked
                                                                               dialog.RadioButton_UserDefinedColor.Checked = True
                                                                               dialog.TextBox_WatermarkTransperancyColor.Text = "ff00ff"
                                                                               dialog.OkButton.PerformClick()
                                                                           End Sub,
                                                                           Sub()
                                                                               ' The button is enabled in image mode.
                                                                               form.RadioButton_UseImage.Checked = True
                                                                               MainFormHost.Pump(100)
                                                                               ' Enabled is read before the click, because
                                                                               ' PerformClick on a disabled button does nothing and
                                                                               ' the dialog would never open.
                                                                               enabled = form.Button_MoreTransparencyOptions.Enabled
                                                                               form.Button_MoreTransparencyOptions.PerformClick()
                                                                               MainFormHost.Pump()
                                                                           End Sub)
            Assert.True(enabled)
            Assert.True(opened, "the dialog did not show the form's choice")
            ' OK copies the dialog's choice back onto the form's own radio buttons and color box.
            Assert.True(form.RadioButton_UserDefinedColor.Checked)
            Assert.False(form.RadioButton_UseImageTransperancy.Checked)
            Assert.Equal("ff00ff", form.TextBox_WatermarkTransperancyColor.Text)
            ' In the stored values one flag is set and another cleared, and the color is kept
            ' upper-cased, so ff00ff becomes FF00FF.
            Assert.Equal(Checked, WatermarkValue(form, 513153051))
            Assert.NotEqual(Checked, WatermarkValue(form, 513153277))
            Assert.Equal("FF00FF", WatermarkValue(form, 513153100))
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
