Imports System.Windows.Forms

Public Class HelpTests
    ''' <summary>
    ''' The log tab's e-mail button opens the Help dialog with the program's version, one report
    ''' line per flag and the setup and log files attached.
    ''' </summary>
    <Fact>
    Public Sub EmailLogButtonOpensHelpWithTheReport()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            form.SaveToolStripMenuItem.PerformClick()
            Dim logTab As Control = form.Button_EmailLog
            ' Climbs the parent chain from the button until it reaches the tab page that holds it,
            ' so the log tab is selected without naming it; if no TabPage is above the button,
            ' Parent becomes Nothing and the next pass throws.
            Do Until TypeOf logTab Is TabPage
                logTab = logTab.Parent
            Loop
            form.TabControl1.SelectedTab = CType(logTab, TabPage)
            Dim help As eg.Help = Nothing
            ' This 20 ms watcher is served by the modal dialog's own message loop, so it normally
            ' finds the Help form before the 150 ms answering timer of WhileAnswering closes it
            ' with Cancel.
            Dim watcher As New Timer With {.Interval = 20}
            AddHandler watcher.Tick, Sub()
                                         ' Only the first Help form found is kept; later ticks
                                         ' leave the reference alone, so the asserts can still
                                         ' read its fields after it has closed.
                                         If help Is Nothing Then help = Application.OpenForms.OfType(Of eg.Help)().FirstOrDefault()
                                     End Sub
            watcher.Start()
            MainFormHost.WhileAnswering(DialogResult.Cancel, Sub()
                                                                 form.Button_EmailLog.PerformClick()
                                                                 MainFormHost.Pump(100)
                                                             End Sub)
            watcher.Dispose()

            Assert.NotNull(help)
            Assert.Equal(GetType(eg.WatermarkImage_MainForm).Assembly.GetName().Version.ToString(), help.strVersion)
            ' Four non-empty report lines are expected; RemoveEmptyEntries drops the empty piece
            ' that a trailing separator would leave.
            Assert.Equal(4, help.strRegs.Split({StringDecoder.ResolveString(513151849)}, StringSplitOptions.RemoveEmptyEntries).Length)
            Assert.StartsWith(StringDecoder.ResolveString(512114588), help.strRegs)
            Assert.True(help.IsDisposed)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
