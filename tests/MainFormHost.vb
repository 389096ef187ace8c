Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main form the way the program does (its constructor, then Show, which raises Load),
''' pumps its messages, and closes the dialogs that it opens by itself, such as the first-run notes.
''' </summary>
Public Module MainFormHost
    Public Function StartMainForm() As eg.WatermarkImage_MainForm
        Dim form As eg.WatermarkImage_MainForm = Nothing
        WhileAnswering(DialogResult.Cancel, Sub()
                                                 form = New eg.WatermarkImage_MainForm()
                                                 form.Show()
                                                 Pump()
                                             End Sub)
        Return form
    End Function

    ''' <summary>
    ''' Runs the action while every modal window that opens is closed with the given result.
    ''' </summary>
    Public Sub WhileAnswering(ByVal answer As DialogResult, ByVal action As Action)
        WhileWindowsOpen(Sub(window)
                             If window.Modal Then window.DialogResult = answer
                         End Sub, action)
    End Sub

    ''' <summary>
    ''' Runs the action while a timer hands every open window to tick, every 150 ms; modal windows
    ''' run their own message loop, so the timer reaches them too.
    ''' </summary>
    Public Sub WhileWindowsOpen(ByVal tick As Action(Of Form), ByVal action As Action)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       tick(window)
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
    End Sub

    Public Sub Pump(Optional ByVal milliseconds As Integer = 400)
        Dim untilTime As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < untilTime
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub CloseMainForm(ByVal form As eg.WatermarkImage_MainForm)
        WhileAnswering(DialogResult.No, Sub()
                                            form.Close()
                                            Pump(100)
                                        End Sub)
        form.Dispose()
    End Sub
End Module
