' Offers a form of symbol buttons and hands the chosen symbol back to the caller. Each symbol
' button writes its text into retVal and sets the OK result, so the caller should read retVal
' after an OK result. Cancel sets the Cancel result and leaves retVal untouched.
Namespace eg
Public Class Symbols

    ''' <summary>
    ''' Empty until a symbol button is clicked; Cancel never clears it, so a reused instance keeps
    ''' the last symbol chosen.
    ''' </summary>
    Public retVal As String = String.Empty

#Region "Event Handlers"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_Copyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Copyright.Click
        retVal = "©"
        ' Setting DialogResult closes a form shown with ShowDialog, so no Close call is needed
        ' here.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_Registered_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Registered.Click
        retVal = "®"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_Trademark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Trademark.Click
        retVal = "™"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_sm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sm.Click
        ' This value is three characters with a leading space, unlike the single-character symbols
        ' from the other buttons.
        retVal = " sm"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_No_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_No.Click
        retVal = "№"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_Euro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Euro.Click
        retVal = "€"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#End Region

End Class 'Symbols
End Namespace
