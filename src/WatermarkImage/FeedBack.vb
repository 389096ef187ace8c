' Lets a user send feedback through helpers.QuickSendEmail, along with the full text of chosen
' files and a value read back from the registry. The caller sets strVersion and calls
' addFileToMessage for each file before the send button is clicked. The click handler reads the
' collected text once and then closes the form, whether or not sending succeeded.
Namespace WatermarkImage
Public Class Feedback
    Public strVersion As String = String.Empty
    Private MyMailMessage As New System.Net.Mail.MailMessage

    Private mAttachmentFilesList As String = String.Empty
    ''' <summary>
    ''' Holds the full text of each accepted file, with the same RM_sep_file header written before
    ''' and after it; only this field goes into the message.
    ''' </summary>
    Private mAttachmentFiles As String = String.Empty

    Private Sub Button_HelpSendEmail_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles Button_HelpSendEmail.Click
        Try
            ' The inputs stay locked while sending so the text cannot change and a second click
            ' cannot start another send; Finally unlocks them even on failure.
            Me.TextBoxHelpEmail.Enabled = False
            Me.TextBoxHelpName.Enabled = False
            Me.TextBoxHelpProblem.Enabled = False
            Me.Button_HelpSendEmail.Enabled = False

            Dim strBody As String = String.Empty
            strBody = Prompt.sGetResource("RM_email_body1") & strVersion

            ' The message text is the typed problem, then the file dump, then the sLastRegKey
            ' value from the WatermarkPlugin options section, which is empty when nothing is
            ' stored.
            helpers.QuickSendEmail(Me.TextBoxHelpEmail.Text, _
                                   Me.TextBoxHelpName.Text, _
                                   strBody, _
                                   Me.TextBoxHelpProblem.Text & _
                                       Prompt.sGetResource("RM_sep_linefeed") & _
                                       mAttachmentFiles & _
                                       Prompt.sGetResource("RM_sep_registry") & _
                                       GetSetting("WatermarkPlugin", "options", "sLastRegKey", String.Empty), _
                                   True)
        Catch ex As Exception
            ' A failure is only reported here, and the form still closes below.
            MessageBox.Show(ex.Message, Prompt.sGetResource("RM_email_subject"), MessageBoxButtons.OK)
        Finally
            Me.TextBoxHelpEmail.Enabled = True
            Me.TextBoxHelpName.Enabled = True
            Me.TextBoxHelpProblem.Enabled = True
            Me.Button_HelpSendEmail.Enabled = True
        End Try
        Me.Close()
    End Sub

    Sub addFileToMessage(ByVal strFileName As String)
        ' An empty name or a path that does not exist adds nothing.
        If strFileName <> String.Empty Then
            If My.Computer.FileSystem.FileExists(strFileName) = True Then
                If mAttachmentFilesList <> String.Empty Then
                    mAttachmentFilesList = mAttachmentFilesList & _
                    Prompt.sGetResource("RM_sep_linefeed")
                End If
                mAttachmentFilesList = mAttachmentFilesList & strFileName

                mAttachmentFiles = mAttachmentFiles & vbCrLf & _
                                    Prompt.sGetResource("RM_sep_file") & strFileName & _
                                    Prompt.sGetResource("RM_sep_file_end")

                ' ReadAllText is not guarded here, so a file that cannot be read throws to the
                ' caller after its header was already added.
                mAttachmentFiles = mAttachmentFiles & _
                                          My.Computer.FileSystem.ReadAllText(strFileName) & _
                                          Prompt.sGetResource("RM_sep_file_eol")

                mAttachmentFiles = mAttachmentFiles & vbCrLf & _
                                   Prompt.sGetResource("RM_sep_file") & strFileName & _
                                      Prompt.sGetResource("RM_sep_file_end")

            End If
        End If
    End Sub

End Class
End Namespace
