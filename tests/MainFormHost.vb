Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main form the way the program does (its constructor, then Show, which raises Load),
''' pumps its messages, and closes the dialogs that it opens by itself, such as the first-run notes.
''' </summary>
Public Module MainFormHost
    Private _answer As DialogResult = DialogResult.Cancel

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
        Dim closer As New Timer With {.Interval = 150}
        _answer = answer
        AddHandler closer.Tick, AddressOf CloseModalWindows
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
            closer.Dispose()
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

    Private Sub CloseModalWindows(ByVal sender As Object, ByVal e As EventArgs)
        For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If window.Modal Then
                window.DialogResult = _answer
            End If
        Next
    End Sub
End Module
