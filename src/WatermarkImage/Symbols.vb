' Presents a dialog of symbol buttons: each symbol click stores one character in retVal and sets
' DialogResult to OK, so a caller reads retVal once the dialog returns OK.
Namespace WatermarkImage
Public Class Symbols
    ''' <summary>
    ''' Starts empty and is overwritten by every symbol click; Cancel does not clear it.
    ''' </summary>
    Public retVal As String = String.Empty

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_Dollar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Copyright.Click
        retVal = "©"
        ' No Close call is needed here, because when the form is shown with ShowDialog, assigning
        ' DialogResult alone ends the dialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Cent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Registered.Click
        retVal = "®"
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Per_Thousand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Trademark.Click
        retVal = "™"
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Math_Not_Equal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sm.Click
        retVal = "℠"
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Currency_Yen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_No.Click
        retVal = "№"
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Currency_Pound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Euro.Click
        ' Handler names differ from the buttons they serve, so the Handles clause decides which
        ' button sets which symbol.
        retVal = "€"
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
