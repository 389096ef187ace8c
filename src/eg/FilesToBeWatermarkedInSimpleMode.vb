' Shows a form whose OK button only closes it.
Namespace eg
Public Class FilesToBeWatermarkedInSimpleMode

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub

End Class
End Namespace
