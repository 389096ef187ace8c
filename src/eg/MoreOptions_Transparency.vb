' Runs a dialog for choosing how a watermark's transparency is set, reporting the choice through
' DialogResult. On load it sets the captions from resources. The colour text box is enabled only
' while the user-defined colour option is selected.
Namespace eg
Public Class MoreOptions_Transparency

    ''' <summary>
    ''' Setting DialogResult lets the code that showed the dialog tell OK from Cancel.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelDialogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelDialogButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TranparencyOptionsStartup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RadioButton_UseImageTransperancy.Text = My.Resources.MoreTransparancyOptions_WatermarkImageTransparent
        RadioButton_WatermarkTransperancy.Text = My.Resources.MoreTransparancyOptions_UseWatermarkSliderTransparancy
        RadioButton_UserDefinedColor.Text = My.Resources.MoreTransparancyOptions_TransparentColor
        Me.Text = My.Resources.MoreTransparancyOptions_FormCaption
        ' Applies the same rule as DefineTransColor, so the colour box matches whichever option
        ' the dialog opens with.
        If RadioButton_UserDefinedColor.Checked Then
            TextBox_WatermarkTransperancyColor.Enabled = True
        Else
            TextBox_WatermarkTransperancyColor.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Re-enables or disables the colour box each time the user-defined option is checked or
    ''' unchecked.
    ''' </summary>
    Private Sub DefineTransColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_UserDefinedColor.CheckedChanged
        If RadioButton_UserDefinedColor.Checked Then
            TextBox_WatermarkTransperancyColor.Enabled = True
        Else
            TextBox_WatermarkTransperancyColor.Enabled = False
        End If
    End Sub

    Private Sub TransparentPicture(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_UseImageTransperancy.CheckedChanged

    End Sub
End Class
End Namespace
