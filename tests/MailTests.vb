Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' E-mail: the Help and Feedback dialogs send through the SMTP server the settings name.
''' SmtpHost and SmtpPort are application-scoped, so the test's own receiver listens where they point
''' (127.0.0.1:2525) and keeps the message text of one delivery.
''' </summary>
Public Class MailTests

    ''' <summary>
    ''' Accepts one SMTP delivery on a thread of its own; Message waits for it and returns the
    ''' message text (headers and body) as sent.
    ''' </summary>
    Private Class SmtpReceiver
        ''' <summary>
        ''' The listener is bound to loopback only, and its port comes from the same setting the
        ''' program uses to connect.
        ''' </summary>
        Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, My.Settings.SmtpPort)
        Private ReadOnly _worker As Thread
        ''' <summary>
        ''' Written by the worker thread when a DATA block ends and read by Message after the Join;
        ''' it stays empty when no delivery arrives.
        ''' </summary>
        Private _message As String = String.Empty

        ''' <summary>
        ''' Listening starts before the worker thread, so a client that connects right after
        ''' construction is queued rather than refused; the background thread cannot keep the test
        ''' process alive if no mail ever comes.
        ''' </summary>
        Public Sub New()
            _listener.Start()
            _worker = New Thread(AddressOf Receive) With {.IsBackground = True}
            _worker.Start()
        End Sub

        ''' <summary>
        ''' Speaks just enough SMTP for a single session: a 220 greeting, 354 after DATA, 250 once
        ''' the message ends, 221 on QUIT, and 250 OK for every other command.
        ''' </summary>
        Private Sub Receive()
            Try
                Using client As TcpClient = _listener.AcceptTcpClient()
                    Dim stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 localhost")
                    Dim line As String = reader.ReadLine()
                    ' The session ends when the client closes the connection, which makes ReadLine
                    ' return Nothing, or after QUIT.
                    Do While line IsNot Nothing
                        ' Commands are matched on an upper-cased copy, so lower-case verbs are
                        ' recognized as well.
                        Dim command As String = line.ToUpperInvariant()
                        If command.StartsWith("DATA") Then
                            writer.WriteLine("354 end with .")
                            Dim text As New Text.StringBuilder
                            line = reader.ReadLine()
                            ' Collects lines up to the lone dot that ends the DATA block, or up to
                            ' the end of the stream.
                            Do While line IsNot Nothing AndAlso line <> "."
                                text.AppendLine(line)
                                line = reader.ReadLine()
                            Loop
                            _message = text.ToString()
                            writer.WriteLine("250 queued")
                        ElseIf command.StartsWith("QUIT") Then
                            writer.WriteLine("221 bye")
                            Exit Do
                        Else
                            writer.WriteLine("250 OK")
                        End If
                        line = reader.ReadLine()
                    Loop
                End Using
            Catch ex As Exception
            Finally
                ' Stopping here frees the port for the next test's receiver; the tests run one at
                ' a time.
                _listener.Stop()
            End Try
        End Sub

        Public Function Message() As String
            ' Waits at most five seconds. If no DATA block has ended by then, stopping the
            ' listener releases a pending accept and the empty text is returned, so a missing
            ' delivery fails the Contains asserts instead of hanging the test.
            _worker.Join(5000)
            _listener.Stop()
            Return _message
        End Function
    End Class

    ''' <summary>A quoted-printable or base64 body is decoded the way a mail reader would.</summary>
    Private Shared Function BodyOf(ByVal message As String) As String
        ' Headers and body are split at the first blank line; with no blank line, the whole text
        ' counts as the body.
        Dim parts As String() = message.Split(New String() {vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
        Dim body As String = parts(parts.Length - 1)
        ' Base64 is assumed whenever the word appears anywhere, headers included; a body that does
        ' not decode falls through to the quoted-printable handling below.
        If message.IndexOf("base64", StringComparison.OrdinalIgnoreCase) >= 0 Then
            Try
                Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(body.Replace(vbCrLf, String.Empty)))
            Catch ex As FormatException
            End Try
        End If
        ' Removes soft line breaks ("=" at the end of a line) and turns "=3D" back into "="; other
        ' escapes stay as they are.
        Return body.Replace("=" & vbCrLf, String.Empty).Replace("=3D", "=")
    End Function

    <Fact>
    Public Sub HelpDialogSendsTheUsersTextAndTheFileList()
        ' The receiver is created before the form, so it is already listening when the dialog
        ' sends.
        Dim receiver As New SmtpReceiver
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim logFile As String = Path.GetTempPath() & StringDecoder.ResolveString(512102696)
            ' A file under the name the test later looks for in the message must exist in the temp
            ' folder; an existing file is left untouched.
            If Not File.Exists(logFile) Then File.WriteAllText(logFile, "log line")
            ' The Help dialog is opened from the log tab's button and filled once it is visible;
            ' every other modal window is answered with OK.
            RegistrationTests.WhileFilling(Of eg.Help)(Sub(dialog)
                                                           dialog.HelpNameTextBox.Text = "Ann Example"
                                                           dialog.HelpEmailTextBox.Text = "ann@mail.example"
                                                           dialog.HelpProblemTextBox.Text = "The preview stays blank"
                                                           dialog.HelpSendEmailButton.PerformClick()
                                                       End Sub,
                                                       Sub()
                                                           form.TabControl_Main.SelectedTab = form.TabPage_Log
                                                           form.Button_EmailLog.PerformClick()
                                                           MainFormHost.Pump()
                                                       End Sub)
            ' Blocks for up to five seconds until the delivery finishes.
            Dim message As String = receiver.Message()
            Assert.Contains("ann@mail.example", message)
            ' The support address from the settings must appear in the message too.
            Assert.Contains(My.Settings.SupportEmail, message)
            Assert.Contains("The preview stays blank", message)
            ' The log file goes as an attachment and is listed in the body.
            Assert.Contains(StringDecoder.ResolveString(512102696), message)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub FeedbackDialogSendsTheUsersText()
        Dim receiver As New SmtpReceiver
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            RegistrationTests.WhileFilling(Of eg.Feedback)(Sub(dialog)
                                                               dialog.TextBoxHelpName.Text = "Ben Example"
                                                               dialog.TextBoxHelpEmail.Text = "ben@mail.example"
                                                               dialog.TextBoxHelpProblem.Text = "Please add a PDF output"
                                                               dialog.ButtonHelpSendEmail.PerformClick()
                                                           End Sub,
                                                           Sub()
                                                               form.EmailSupportToolStripMenuItem.PerformClick()
                                                               MainFormHost.Pump()
                                                           End Sub)
            Dim message As String = receiver.Message()
            Assert.Contains("ben@mail.example", message)
            ' The problem text is checked in the decoded body, since the message may carry it
            ' base64 or quoted-printable encoded.
            Assert.Contains("Please add a PDF output", BodyOf(message))
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    ''' <summary>
    ''' The e-mail field is optional: left empty, the mail goes from the support address with the
    ''' name typed.
    ''' </summary>
    <Fact>
    Public Sub FeedbackWithNoAddressListsEachAddedFileWithItsText()
        Dim receiver As New SmtpReceiver
        Dim listed As String = Path.Combine(Path.GetTempPath(), "feedback-setup.xml")
        File.WriteAllText(listed, "<setup>text</setup>")
        ' The dialog is built and shown on its own, without the main form; only the send click
        ' runs under WhileAnswering, so any modal window it raises is closed with OK.
        Dim dialog As New eg.Feedback
        Try
            ' One file that exists and one that does not are added; the body is expected to list
            ' only the one that exists.
            dialog.addFileToMessage(listed)
            dialog.addFileToMessage(Path.Combine(Path.GetTempPath(), "missing-file.xml"))
            dialog.Show()
            dialog.TextBoxHelpName.Text = "Cy Example"
            dialog.TextBoxHelpProblem.Text = "Crash on save"
            MainFormHost.WhileAnswering(DialogResult.OK, Sub() dialog.ButtonHelpSendEmail.PerformClick())
            Dim message As String = receiver.Message()
            ' Splitting on line feeds leaves a carriage return at the end of each line, which
            ' StartsWith and Contains do not mind; Single also requires exactly one From header.
            Dim from As String = message.Split(ChrW(10)).Single(Function(line) line.StartsWith("From:"))
            Assert.Contains("Cy Example", from)
            Assert.Contains(My.Settings.SupportEmail, from)
            Dim body As String = BodyOf(message)
            Assert.Contains("Crash on save", body)
            Assert.Contains(listed, body)
            ' The HTML body shows the file's markup as text.
            Assert.Contains("&lt;setup&gt;text&lt;/setup&gt;", body)
            Assert.DoesNotContain("missing-file.xml", body)
        Finally
            dialog.Dispose()
        End Try
    End Sub
End Class
