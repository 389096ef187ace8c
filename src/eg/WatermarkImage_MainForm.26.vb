Namespace eg
Partial Public Class WatermarkImage_MainForm

    ''' <summary>
    ''' Shows the upload settings of the selected output type. On OK they are stored under the keys
    ''' the run reads after watermarking; the passwords are kept encrypted.
    ''' </summary>
    Private Sub OnSetupUploadClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim uploadDialog As New UploadSetup
        ' Each setting is read under its own first id, with the same second id and
        ' _selectedOutputType, so the dialog shows only the values stored for the output type
        ' selected now. The save block below writes each field under the same first id, which is
        ' what lets a value come back the next time the dialog opens.
        uploadDialog.TextBox_FTPHostName.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512106253), StringDecoder.ResolveString(512105065), _selectedOutputType)
        uploadDialog.TextBox_FTPPort.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512106006), StringDecoder.ResolveString(512105065), _selectedOutputType)
        uploadDialog.TextBox_FTPUsername.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512106218), StringDecoder.ResolveString(512105065), _selectedOutputType)
        ' The stored password is decrypted for editing here and encrypted again when saved, so
        ' only the encrypted form is ever written to the setup.
        uploadDialog.TextBox_FTPPassword.Text = _setup.DecryptString(_setup.GetKeyValue(StringDecoder.ResolveString(512106115), StringDecoder.ResolveString(512105065), _selectedOutputType))
        uploadDialog.TextBox_FTPInitalRemoteDirectory.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512106052), StringDecoder.ResolveString(512105065), _selectedOutputType)
        ' The box is ticked only when the stored text equals this one token; a missing or any
        ' other value leaves the box as the dialog built it, so unchecked means "not secure".
        If _setup.GetKeyValue(StringDecoder.ResolveString(513149220), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) Then
            uploadDialog.CheckBox_FTPSecure.Checked = True
        End If
        uploadDialog.TextBox_WordpressHostname.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512105735), StringDecoder.ResolveString(512105065), _selectedOutputType)
        uploadDialog.TextBox_WordpressUsername.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512105909), StringDecoder.ResolveString(512105065), _selectedOutputType)
        uploadDialog.TextBox_WordpressPassword.Text = _setup.DecryptString(_setup.GetKeyValue(StringDecoder.ResolveString(512105813), StringDecoder.ResolveString(512105065), _selectedOutputType))

        ' On Cancel nothing is written and no licence check is run, so the stored settings stay
        ' exactly as they were.
        If uploadDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512106253), uploadDialog.TextBox_FTPHostName.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512106006), uploadDialog.TextBox_FTPPort.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512106218), uploadDialog.TextBox_FTPUsername.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512106115), _setup.EncryptString(uploadDialog.TextBox_FTPPassword.Text), StringDecoder.ResolveString(512105065), _selectedOutputType)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512106052), uploadDialog.TextBox_FTPInitalRemoteDirectory.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
            ' The Checked value is stored here, and the next opening reads it back through the
            ' token comparison above.
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513149220), uploadDialog.CheckBox_FTPSecure.Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512105735), uploadDialog.TextBox_WordpressHostname.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512105909), uploadDialog.TextBox_WordpressUsername.Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512105813), _setup.EncryptString(uploadDialog.TextBox_WordpressPassword.Text), StringDecoder.ResolveString(512105065), _selectedOutputType)
            ' Secure FTP counts toward the edition the setup needs.
            CheckShareUseAgainstLicense()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' its values have been copied out.
        uploadDialog.Dispose()
    End Sub

    ' The upload flags count toward the edition the setup needs, so each change is checked
    ' against the licence.
    Private Sub OnFtpUploadCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The new state is stored for the selected output type only; each output type keeps its
        ' own upload flags.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149133), CheckBox2().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        CheckShareUseAgainstLicense()
    End Sub

    Private Sub OnWordPressUploadCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This works like the FTP handler, but stores under the key for the blog upload.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513160937), CheckBox3().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        CheckShareUseAgainstLicense()
    End Sub

    ''' <summary>
    ''' Shows the transparency choice of the watermark and, on OK, sets it on the transparency
    ''' controls of this form, whose handlers store it.
    ''' </summary>
    Private Sub OnMoreTransparencyOptionsClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim transparencyDialog As New MoreOptions_Transparency
        ' The dialog's three radios and its text box are filled from this form's controls in a
        ' fixed pairing, despite the differing names. The write-back below must keep the same
        ' pairing, or a choice would land on the wrong control.
        transparencyDialog.RadioButton_WatermarkTransperancy.Checked = GetJpegFormatRadio().Checked
        transparencyDialog.RadioButton_UseImageTransperancy.Checked = GetDefaultOptionRadio().Checked
        transparencyDialog.RadioButton_UserDefinedColor.Checked = GetHighQualityRadio().Checked
        transparencyDialog.TextBox_WatermarkTransperancyColor.Text = GetOutputNameTextBox().Text
        If transparencyDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The text is set before the radios, so any radio handler that stores the choice finds
            ' the colour text already updated.
            GetOutputNameTextBox().Text = transparencyDialog.TextBox_WatermarkTransperancyColor.Text
            GetJpegFormatRadio().Checked = transparencyDialog.RadioButton_WatermarkTransperancy.Checked
            GetDefaultOptionRadio().Checked = transparencyDialog.RadioButton_UseImageTransperancy.Checked
            GetHighQualityRadio().Checked = transparencyDialog.RadioButton_UserDefinedColor.Checked
        End If
        transparencyDialog.Dispose()
    End Sub

    Private Sub OnEmailSupportClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim feedbackDialog As New Feedback()
        ' The version passed in is the running assembly's version, taken from My.Application.Info.
        feedbackDialog.strVersion = My.Application.Info.Version.ToString()
        feedbackDialog.ShowDialog()
        feedbackDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Help menu: the update check that is not threaded, with its progress.
    ''' </summary>
    Private Sub OnCheckForUpdatesClick(ByVal sender As Object, ByVal e As System.EventArgs)
        doUpdateCheckThreaded(False)
    End Sub

End Class
End Namespace
