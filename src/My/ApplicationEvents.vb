Namespace My
    ''' <summary>
    ''' On Windows, an exception that an event handler lets through is shown in the
    ''' ThreadExceptionDialog, and the program goes on when Continue is clicked. Under Mono the
    ''' program would end instead; this shows the same dialog and ends only on Quit.
    ''' </summary>
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            e.ExitApplication = (New ThreadExceptionDialog(e.Exception).ShowDialog() = DialogResult.Abort)
        End Sub
    End Class
End Namespace
