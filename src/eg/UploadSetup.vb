' Dialog for editing FTP and WordPress upload settings; OK and Cancel set DialogResult and close
' it so the caller can read the choice. On load it hides the eBay tab, applies the stored Language
' as UI culture, then fills the title and labels from LocalizedResources.
Namespace eg
Public Class UploadSetup

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub
  Dim MyLanguage As String = String.Empty

  Private Sub UploadSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Button_eBayGetToken.Enabled = False
    ' The eBay tab page is taken out of the control at load, so it never shows.
    Me.TabControl_Upload.TabPages.Remove(Me.TabPage_Ebay)

    Try
      If InstanceProvider.GetForms.WatermarkImage_MainForm.getHKEYValueString("Language") <> String.Empty Then
        InstanceProvider.GetApplication.ChangeUICulture(InstanceProvider.GetForms.WatermarkImage_MainForm.getHKEYValueString("Language"))
      Else
        InstanceProvider.GetApplication.ChangeUICulture(String.Empty)
      End If
    Catch ex As Exception
      ' Any failure reading the setting or switching culture is swallowed, and loading continues
      ' under the current culture.
      Dim caughtException As Exception = ex
    End Try

    ' The texts are set after the culture step, so they follow the chosen language.
    Me.Label_FTPHostName.Text = LocalizedResources.FtpHostName
    Me.Label_FTPPort.Text = LocalizedResources.FtpPort
    Me.Label_FTPUserName.Text = LocalizedResources.FtpUserName
    Me.Label_FTPPassword.Text = LocalizedResources.FtpPassword
    Me.Label_FTPInitalRemoteDirectory.Text = LocalizedResources.FtpInitialRemoteDirectory
    Me.CheckBox_FTPSecure.Text = LocalizedResources.FtpUseSecureConnection

    Me.Text = LocalizedResources.UploadSetupTitle
    Me.Label_WordpressHostname.Text = LocalizedResources.WordpressHostname
    Me.Label_WordpressUsername.Text = LocalizedResources.WordpressUsername
    Me.Label_WordpressPassword.Text = LocalizedResources.WordpressPassword

  End Sub

End Class
End Namespace
