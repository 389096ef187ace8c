' Builds and sends a problem report from the user's name, email and description. Each
' addFileToMessage call appends to two shared strings, so it must run before the send button is
' clicked for the consent prompt to list the files and the body to carry their text. The click
' handler checks the fields, asks for consent, locks the form while Form_UserHelp.sendMessage
' runs, and closes the form unless sending returns False or throws.
Imports System.Net.Mail

Namespace WatermarkImage
Public Class Help

    ''' <summary>
    ''' Set by the caller before sending; it is prefixed with "Watermark Image " and passed as
    ''' sendMessage's third argument.
    ''' </summary>
    Public strVersion As String = String.Empty
    Private mm As New MailMessage
    Private strAttachmentNames As String = String.Empty
    Private strAttachmentBodies As String = String.Empty

    Private Sub Button_HelpSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_HelpSendEmail.Click
        Dim drawing As Color
        ' Any single empty field blocks sending; whitespace-only text still passes.
        If TextBoxHelpEmail.Text = String.Empty Or TextBoxHelpName.Text = String.Empty Or TextBoxHelpProblem.Text = String.Empty Then
            MessageBox.Show("To send a problem report you need to enter your name, your real email address and the problem that you are having.", "Problem Report", MessageBoxButtons.OK)
        Else
            ' Starts True, so choosing Cancel in the consent prompt also closes the form.
            Dim boolClose As Boolean = True
            If MessageBox.Show("To help the software writer fix the problem, you agree to include with the report configuration information necessary to help solve the problem." + vbCrLf + "Included files: " + strAttachmentNames, "Send problem report", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                Try
                    TextBoxHelpEmail.Enabled = False
                    TextBoxHelpName.Enabled = False
                    TextBoxHelpProblem.Enabled = False
                    Button_HelpSendEmail.Enabled = False
                    ' Saves the label colour so the Finally block can restore it after the red
                    ' sending state.
                    drawing = Label_HelpTime.ForeColor
                    Label_HelpTime.ForeColor = Color.Red
                    Dim strVersion2 As String = String.Empty
                    strVersion2 = "Watermark Image " + strVersion
                    ' The body is the problem text, the gathered file contents, then "Help Files"
                    ' and the last help file stored in the registry settings.
                    boolClose = Form_UserHelp.sendMessage(TextBoxHelpEmail.Text, TextBoxHelpName.Text, strVersion2, TextBoxHelpProblem.Text + vbCrLf + strAttachmentBodies + vbCrLf + "Help Files" + GetSetting("WaterBatchImage", "PageSetup", "LastHelpFile", String.Empty), True)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "System error", MessageBoxButtons.OK)
                    ' Keeps the form open so the user can try again.
                    boolClose = False
                Finally
                    Label_HelpTime.ForeColor = drawing
                    TextBoxHelpEmail.Enabled = True
                    TextBoxHelpName.Enabled = True
                    TextBoxHelpProblem.Enabled = True
                    Button_HelpSendEmail.Enabled = True
                End Try
            End If
            If boolClose = True Then
                Me.Close()
            End If
        End If
    End Sub

    Public Sub addFileToMessage(ByVal strFileName As String)
        If strFileName <> String.Empty Then
            If My.Computer.FileSystem.FileExists(strFileName) = True Then
                ' Names are joined by CRLF, so adding a.txt then b.txt lists them on two lines in
                ' the prompt.
                If strAttachmentNames <> String.Empty Then strAttachmentNames = strAttachmentNames + vbCrLf
                strAttachmentNames = strAttachmentNames + strFileName
                ' Nothing checks for duplicates, so adding the same file twice embeds its text
                ' twice.
                strAttachmentBodies = strAttachmentBodies + "Code" + strFileName + "*" + "<Code>"
                strAttachmentBodies = strAttachmentBodies + My.Computer.FileSystem.ReadAllText(strFileName) + "</Code>"
                strAttachmentBodies = strAttachmentBodies + "Code" + strFileName + "*" + "<Code>"
            End If
        End If
    End Sub

End Class
End Namespace
