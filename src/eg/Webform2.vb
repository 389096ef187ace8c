' Once loaded, a 100 ms timer blanks the browser. One tick writes the text "(Empty)" as the
' document, and a later tick that finds it stops the timer and navigates to about:blank. The
' browser is disposed on OK and again on closing.
Namespace eg
Partial Public Class Webform2

    Private Sub Web_OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        WebBrowser_Primary.Dispose()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        WebBrowser_Primary.Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Interval = 100
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Until the written text is read back, each tick writes it again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If WebBrowser_Primary.DocumentText = "(Empty)" Then
            Timer1.Stop()
            WebBrowser_Primary.Navigate("about:blank")
        Else
            WebBrowser_Primary.DocumentText = "(Empty)"
        End If
    End Sub
End Class
End Namespace
