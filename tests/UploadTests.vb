Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>
''' After a batch run the output files of a type with the FTP flag go to the FTP server that
''' the upload settings name. The server is Debian's pyftpdlib on 127.0.0.1.
''' </summary>
Public Class UploadTests
    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    ''' <summary>Starts pyftpdlib for user/pass on root and waits until it accepts.</summary>
    Private Shared Function StartFtpServer(ByVal root As String, ByVal port As Integer) As Process
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & port & " -w -d " & root & " -u user -P pass") With {.UseShellExecute = False})
        For attempt As Integer = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", port)
                End Using
                Return server
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        server.Kill()
        Throw New TimeoutException("pyftpdlib did not start")
    End Function

    ''' <summary>
    ''' The file's FTP name is cut from its path at a hidden separator, so it goes up under its
    ''' whole local path, below the server folder: the test gives the server those folders.
    ''' </summary>
    <Fact>
    Public Sub RunSendsItsOutputFileToTheFtpFolderOfTheUploadSettings()
        Dim pictures As String = BatchRunTests.MakePicturesFolder()
        Dim root As String = Path.Combine(Path.GetTempPath(), "ftproot")
        If Directory.Exists(root) Then Directory.Delete(root, True)
        Directory.CreateDirectory(Path.Combine(root, "up") & pictures)
        Dim port As Integer = FreePort()
        Dim server As Process = StartFtpServer(root, port)
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.TabControl_Main.SelectedTab = form.TabPage_Destination
            MainFormHost.Pump(100)
            RegistrationTests.WhileFilling(Of eg.UploadSetup)(Sub(dialog)
                                                                  dialog.TextBox_FTPHostName.Text = "127.0.0.1"
                                                                  dialog.TextBox_FTPPort.Text = port.ToString()
                                                                  dialog.TextBox_FTPUsername.Text = "user"
                                                                  dialog.TextBox_FTPPassword.Text = "pass"
                                                                  dialog.TextBox_FTPInitalRemoteDirectory.Text = "/up"
                                                                  dialog.OK_Button.PerformClick()
                                                              End Sub, Sub()
                                                                           form.Button_SetupUpload.PerformClick()
                                                                           MainFormHost.Pump()
                                                                       End Sub)
            MainFormHost.WhileAnswering(DialogResult.No, Sub() form.CheckBox_FTPUpload.Checked = True)
            BatchRunTests.RunFromStartButton(form, Sub() BatchRunTests.SetRenaming(form, False))
            Dim saved As String = Assert.Single(BatchRunTests.SavedEntries(form)).Substring(StringDecoder.ResolveString(512101353).Length)
            Dim uploaded As String = Path.Combine(root, "up") & saved
            Assert.True(File.Exists(uploaded), "not uploaded: " & saved)
            Assert.Equal(File.ReadAllBytes(Path.Combine(pictures, BatchRunTests.PngOutputName)), File.ReadAllBytes(uploaded))
        Finally
            MainFormHost.WhileAnswering(DialogResult.No, Sub() form.CheckBox_FTPUpload.Checked = False)
            BatchRunTests.CloseAfterRun(form)
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub
End Class
