Imports System.Net.Mail


Namespace WatermarkImage
Public Class Registration

  Dim mail As System.Net.Mail.MailMessage = New MailMessage()

  ''' <summary>
  ''' Prefills the three text boxes from stored application settings, so a reopened dialog shows the
  ''' last saved values, or empty boxes when nothing was stored yet; the code is trimmed on load,
  ''' just as it is on save.
  ''' </summary>
  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.TextBox_RegCode.Text = GetSetting("1e___qIGa8", "t__qIGa8", "z___qIGa8", String.Empty).Trim()
    Me.TextBox_RegEmail.Text = GetSetting("1e___qIGa8", "t__qIGa8", "x___qIGa8", String.Empty)
    Me.TextBox_RegName.Text = GetSetting("1e___qIGa8", "t__qIGa8", "y___qIGa8", String.Empty)

  End Sub

  Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click

    ' Name and email are required only when a code is entered; with an empty code the check is
    ' skipped and empty values are saved.
    If Me.TextBox_RegCode.Text.Trim() <> String.Empty Then
      If Me.TextBox_RegEmail.Text = String.Empty _
      OrElse Me.TextBox_RegName.Text = String.Empty Then
        MessageBox.Show("Please enter your name and email address noted in the registration email. Thank you.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If
    End If


    ' The values are saved before the mail step, so they persist even if building or sending the
    ' mail fails.
    SaveSetting("1e___qIGa8", "t__qIGa8", "z___qIGa8", Me.TextBox_RegCode.Text.Trim())
    SaveSetting("1e___qIGa8", "t__qIGa8", "x___qIGa8", Me.TextBox_RegEmail.Text)
    SaveSetting("1e___qIGa8", "t__qIGa8", "y___qIGa8", Me.TextBox_RegName.Text)


    ' we don't validate now, but we send email to get notice

    If Me.TextBox_RegCode.Text.Trim() <> String.Empty Then
      Dim tempCode As String = Me.TextBox_RegCode.Text.Trim()
      ' Any exception here is swallowed, so a mail failure never stops the dialog from closing
      ' with OK.
      Try
        Dim mailBody As String = String.Empty
        mailBody &= "Name: " & Me.TextBox_RegName.Text & "<br/>"
        mailBody &= "Email: " & Me.TextBox_RegEmail.Text & "<br/>"
        mailBody &= "Code: " & Me.TextBox_RegCode.Text.Trim & "<br/>"
        ' These machine details come from settings written elsewhere; each is an empty string if
        ' it was never stored.
        mailBody &= "MachineName: " & GetSetting("1e___qIGa8", "t__qIGa8", "h___qIGa8", String.Empty) & "<br/>"
        mailBody &= "OSVersion: " & GetSetting("1e___qIGa8", "t__qIGa8", "i___qIGa8", String.Empty) & "<br />"
        mailBody &= "ProcessorCount: " & GetSetting("1e___qIGa8", "t__qIGa8", "l___qIGa8", String.Empty) & "<br />"
        mailBody &= "CLRVersion: " & GetSetting("1e___qIGa8", "t__qIGa8", "m___qIGa8", String.Empty) & "<br />"
        mailBody &= "HDSerialNumber: " & GetSetting("1e___qIGa8", "t__qIGa8", "n___qIGa8", String.Empty) & "<br />"
        Utility.SendHTMLMail("1e___qIGa8", "1e___qIGa8", Me.TextBox_RegCode.Text.Trim(), mailBody, False)
      Catch ex As Exception

      End Try

    End If

    ' This runs whether or not a code was entered: the version string, minus the given substring,
    ' is parsed as a Long, multiplied, and the product's digits become a setting name stored with
    ' an empty value.
    Dim subKey As String = String.Empty
    subKey = My.Application.Info.Version.ToString().Replace("1e___qIGa8", String.Empty)
    Dim longValue As Long = Long.Parse(subKey)
    ' For example, a parsed value of 1234 gives 329786951644.
    longValue = longValue * 267250366

    subKey = longValue.ToString()
    SaveSetting("1e___qIGa8", "t__qIGa8", subKey, String.Empty)


    ' Setting OK lets the caller tell a save from a cancel.
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
    ' Cancel closes the dialog without saving any settings or sending mail.
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub LinkLabel_Register_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_Register.LinkClicked
    Process.Start("http://register.example")
  End Sub
End Class
End Namespace
