' Collects a user's e-mail address, name and problem text, adds the contents of chosen files as
' HTML, and sends it all as one message. Files must be added with addFileToMessage before the send
' button is clicked, because the click handler builds the body from strFilesHtml and a from
' address found through the settings lookup chain.
Imports System.Configuration

Namespace eg
Public Class Feedback

    Public strVersion As String = String.Empty
    Private email As New System.Net.Mail.MailMessage()
    Private strFiles As String = String.Empty
    Private strFilesHtml As String = String.Empty

    Public Function ReadSetting(ByVal key As String) As String
        ' Any failure in the lookup leaves this empty result, such as a missing key, where
        ' Settings(key) yields Nothing and reading .Value throws.
        ReadSetting = String.Empty ' Default value if not found.
        Try
            ReadSetting = _
                ConfigurationManager.OpenExeConfiguration( _
                    System.Reflection.Assembly.GetEntryAssembly.Location). _
                    AppSettings.Settings(key).Value
            If IsNothing(ReadSetting) Then
                ReadSetting = String.Empty
            End If
        Catch ex As Exception
        End Try
    End Function
    Private Function ReadSetting(ByVal appName As String, _
                         ByVal section As String, _
                         ByVal key As String) As String
        ReadSetting = String.Empty ' Default value if not found.

        Try
            ReadSetting = GetSetting(appName, _
                                     section, _
                                     key)
        Catch ex As Exception
        End Try

        ' Falls back to the exe config file, keyed by the three parts run together: smtp, from,
        ' address looks up smtpfromaddress.
        If ReadSetting = String.Empty Then
            ReadSetting = ReadSetting(appName & section & key)
        End If
    End Function
    Private Sub SendEmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelpSendEmail.Click
        Try
            ' The inputs stay disabled while the send runs, and the Finally block turns them back
            ' on whether or not it failed.
            Me.TextBoxHelpEmail.Enabled = False
            Me.TextBoxHelpName.Enabled = False
            Me.TextBoxHelpProblem.Enabled = False
            Me.ButtonHelpSendEmail.Enabled = False

            Dim subject As String = String.Empty
            subject = "WatermarkImage " & strVersion
            ReservedStub.SendEmail(TextBoxHelpEmail.Text, TextBoxHelpName.Text, subject, Me.TextBoxHelpProblem.Text & vbCrLf & strFilesHtml & "<br />" & ReadSetting("smtp", "from", "address"), True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Send e-mail", MessageBoxButtons.OK)
        Finally
            Me.TextBoxHelpEmail.Enabled = True
            Me.TextBoxHelpName.Enabled = True
            Me.TextBoxHelpProblem.Enabled = True
            Me.ButtonHelpSendEmail.Enabled = True
        End Try

        ' Reached after a success and after a shown error alike, so the form closes either way.
        Me.Close()
    End Sub

    Public Sub addFileToMessage(ByVal strFileName As String)
        If strFileName <> String.Empty Then
            If My.Computer.FileSystem.FileExists(strFileName) Then
                ' strFiles keeps one name per line, with no break before the first name.
                If strFiles <> String.Empty Then
                    strFiles &= vbCrLf
                End If
                strFiles &= strFileName
                strFilesHtml &= "<br /><br /><p>>>" & strFileName & "<<</p>"

                ' CRLF is turned into LF before lone CR and LF are handled, so "a" CRLF "b"
                ' becomes "a<br />b" rather than getting two breaks.
                strFilesHtml &= System.Net.WebUtility.HtmlEncode(My.Computer.FileSystem.ReadAllText(strFileName)).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, "<br />") & "<br />"


                strFilesHtml &= "<br /><br /><p>>>" & strFileName & "<<</p>"
            End If
        End If
    End Sub

End Class
End Namespace
