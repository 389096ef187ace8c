Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports Microsoft.VisualBasic


''' <summary>
''' Shared helpers the dialogs call: the feedback e-mail, the serial check and a text window.
''' NotInheritable stops it serving as a base class.
''' </summary>
Public NotInheritable Class ReservedStub

    ''' <summary>
    ''' Sends the message from the user's address, or from the support address when the user gave
    ''' none, to the support address, through the SMTP server the settings name (SmtpHost,
    ''' SmtpPort). A failure throws to the caller.
    ''' </summary>
    Public Shared Sub SendEmail(ByVal fromEmail As String, ByVal fromName As String, ByVal subject As String, ByVal body As String, ByVal isHtml As Boolean)
        Using mail As New System.Net.Mail.MailMessage
            mail.From = New System.Net.Mail.MailAddress(If(fromEmail = String.Empty, My.Settings.SupportEmail, fromEmail), fromName)
            mail.To.Add(My.Settings.SupportEmail)
            mail.Subject = subject
            mail.Body = body
            mail.IsBodyHtml = isHtml
            Using smtp As New System.Net.Mail.SmtpClient(My.Settings.SmtpHost, My.Settings.SmtpPort)
                smtp.Send(mail)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The key rules are not in the source, so every key is refused.
    ''' </summary>
    Public Shared Function ValidateSerialCodeV5(ByVal code As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' A plain read-only window with the text: title in the caption bar, heading above the text
    ''' (none when empty), closeText on its close button; modal waits until it is closed.
    ''' </summary>
    Public Shared Sub ShowTextWindow(ByVal title As String, ByVal heading As String, ByVal closeText As String, ByVal text As String, ByVal modal As Boolean)
        Dim window As New Form
        window.Text = title
        window.Size = New Size(700, 500)
        window.StartPosition = FormStartPosition.CenterScreen
        Dim textBox As New TextBox
        textBox.Multiline = True
        textBox.ReadOnly = True
        textBox.ScrollBars = ScrollBars.Both
        textBox.WordWrap = False
        textBox.Dock = DockStyle.Fill
        textBox.Text = text
        Dim closeButton As New Button
        closeButton.Text = closeText
        closeButton.Dock = DockStyle.Bottom
        closeButton.DialogResult = DialogResult.OK
        AddHandler closeButton.Click, Sub() window.Close()
        window.Controls.Add(textBox)
        If heading <> String.Empty Then
            Dim headingLabel As New Label
            headingLabel.Text = heading
            headingLabel.Dock = DockStyle.Top
            window.Controls.Add(headingLabel)
        End If
        window.Controls.Add(closeButton)
        window.CancelButton = closeButton
        If modal Then
            window.ShowDialog()
            window.Dispose()
        Else
            window.Show()
        End If
    End Sub

End Class
