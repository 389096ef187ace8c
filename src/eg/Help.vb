' Runs a help form that emails a support request built from the user's address, name and problem
' text. addFileToMessage must be called before sending for a file to be included: it records the
' path in strAttach for attaching and copies the file's text into strText for the body. SendEmail
' checks the fields, asks for confirmation and then calls sendMail. The message subject gets
' strVersion appended, and the body includes strRegs.
Imports System.Net.Mail
Imports System.Configuration
Imports System.Reflection

Namespace eg
Public Class Help
    Public strVersion As String = String.Empty
    Dim mm As New MailMessage
    Dim strAttach As String = String.Empty
    Dim strText As String = String.Empty
    Public strRegs As String = String.Empty

    ''' <summary>
    ''' Missing keys return an empty string. The indexer gives Nothing for an unknown key, so
    ''' reading .Value throws, and the exception is swallowed.
    ''' </summary>
    Public Function ReadSetting(ByVal key As String) As String
        Dim strResult As String = String.Empty
        Try
            strResult = ConfigurationManager.OpenExeConfiguration(Assembly.GetEntryAssembly.Location).AppSettings.Settings(key).Value
            If IsNothing(strResult) Then
                strResult = String.Empty
            End If
        Catch ex As Exception
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' The registry store is tried first. If it gives nothing, the fallback key joins the three
    ''' parts with no separator, so "A", "B", "C" becomes appSettings key "ABC".
    ''' </summary>
    Private Function ReadSetting(ByVal appName As String, ByVal section As String, ByVal key As String) As String
        Dim strResult As String = String.Empty
        Try
            strResult = GetSetting(appName, section, key, String.Empty)
        Catch ex As Exception
        End Try
        If strResult = String.Empty Then
            strResult = ReadSetting(appName & section & key)
        End If
        Return strResult
    End Function

    Private Sub SendEmail(ByVal sender As Object, ByVal E As System.EventArgs) Handles HelpSendEmailButton.Click
        Dim cur_color As Color
        ' All three fields are required. Or evaluates every operand, which is harmless here.
        If HelpEmailTextBox.Text = String.Empty Or HelpNameTextBox.Text = String.Empty Or HelpProblemTextBox.Text = String.Empty Then
            MessageBox.Show(My.Resources.Help_Message_RequiredFields, My.Resources.stringMsgBox_InputError, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Starts True, so cancelling the attachment prompt closes the form without sending. Only a
        ' send that throws leaves the form open.
        Dim bolClose As Boolean = True
        If MessageBox.Show(My.Resources.Help_Message_AttachCheck & strAttach, My.Resources.Help_Message_AttachCheck_Title, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            Try
                HelpEmailTextBox.Enabled = False
                HelpNameTextBox.Enabled = False
                HelpProblemTextBox.Enabled = False
                HelpSendEmailButton.Enabled = False
                ' Saves the label colour so the Finally block can restore it after the label turns
                ' red while sending.
                cur_color = HelpTimeLabel.ForeColor
                HelpTimeLabel.ForeColor = Drawing.Color.Red
                Dim Subj As String = String.Empty
                Subj = My.Resources.Help_Message_Subject & strVersion
                ' The body is the problem text, a stored setting, strRegs and the collected file
                ' text, joined by CRLF and sent as HTML.
                bolClose = sendMail(HelpEmailTextBox.Text, HelpNameTextBox.Text, Subj, HelpProblemTextBox.Text & vbCrLf & ReadSetting(My.Resources.stringRegistry_KeyWatermark, My.Resources.stringRegistry_KeyWatermark_SettingsText, My.Resources.stringRegistry_KeyWatermark_Email) & vbCrLf & strRegs & vbCrLf & strText, True)
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Resources.stringMsgBox_StandardError, MessageBoxButtons.OK)
                bolClose = False
            Finally
                HelpTimeLabel.ForeColor = cur_color
                HelpEmailTextBox.Enabled = True
                HelpNameTextBox.Enabled = True
                HelpProblemTextBox.Enabled = True
                HelpSendEmailButton.Enabled = True
            End Try
        End If

        If bolClose Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Sends the report from the user's address to the support address through the SMTP server the
    ''' settings name, with the files listed in strAttach attached. A failure throws to the caller.
    ''' </summary>
    Private Function sendMail(ByVal strFromEmail As String, ByVal strFromName As String, ByVal strSubject As String, ByVal strBody As String, ByVal bolHtml As Boolean) As Boolean
        ' A fresh message is built on each send, so a retry after a failure starts clean.
        mm = New MailMessage
        mm.From = New MailAddress(strFromEmail, strFromName)
        mm.To.Add(My.Settings.SupportEmail)
        mm.Subject = strSubject
        mm.Body = strBody
        mm.IsBodyHtml = bolHtml
        ' Splitting on CRLF with RemoveEmptyEntries means an empty strAttach adds no attachments.
        For Each strFile As String In strAttach.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            mm.Attachments.Add(New Attachment(strFile))
        Next
        Using smtp As New SmtpClient(My.Settings.SmtpHost, My.Settings.SmtpPort)
            smtp.Send(mm)
        End Using
        mm.Dispose()
        Return True
    End Function
    Sub addFileToMessage(ByVal strFileName As String)
        Try
            ' Empty names and missing files are skipped silently, as are read errors.
            If strFileName <> String.Empty AndAlso My.Computer.FileSystem.FileExists(strFileName) Then
                ' The text is read before anything is appended. A file that cannot be read
                ' therefore adds nothing to strAttach or strText.
                Dim strData As String = My.Computer.FileSystem.ReadAllText(strFileName)
                ' Separates paths with CRLF, matching the split in sendMail.
                If strAttach <> String.Empty Then
                    strAttach &= vbCrLf
                End If
                strAttach &= strFileName
                ' Markers before and after the contents mark where each file's text begins and
                ' ends in the body.
                strText &= "File Data::: " & strFileName & vbCrLf
                strText &= strData & vbCrLf
                strText &= "File Data::: " & strFileName & vbCrLf
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CloseButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
End Namespace
