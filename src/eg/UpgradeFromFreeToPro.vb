' Upgrade-offer dialog: clicking the upgrade picture opens a pricing page and closes the form,
' while the decline picture and cancel button only close it. On load, a countdown label over the
' upgrade picture shows the time left until a fixed deadline.
Namespace eg
Public Class UpgradeFromFreeToPro

    Private Sub PictureBox_Upgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Upgrade.Click
        System.Diagnostics.Process.Start("http://www.watermark-studio.example/watermarkimage/pricing/")
        Me.Close()
    End Sub

    Private Sub PictureBox_NoThanks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_NoThanks.Click
        Me.Close()
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Private Sub PictureBox_NoThanks_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_NoThanks.Click
    End Sub

    Private Sub UpgradeFromFreeToPro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Parenting the label to the picture box lets Transparent show the picture behind it
        ' rather than the form.
        Label_TimeLeft.Parent = PictureBox_Upgrade
        Label_TimeLeft.BackColor = Color.Transparent

        Dim endOffer As New DateTime(2014, 10, 3, 23, 59, 59)
        Dim dif As TimeSpan = endOffer.Subtract(DateTime.Now)
        ' Only the largest nonzero unit is shown: 1 day 5 hours gives "1 Days left", 0 days 3
        ' hours gives "3 Hours left"; under a minute or past the deadline, the label text is left
        ' unchanged.
        If dif.Days > 0 Then
            Label_TimeLeft.Text = dif.Days.ToString + " Days left"
        ElseIf dif.Hours > 0 Then
            Label_TimeLeft.Text = dif.Hours.ToString + " Hours left"
        ElseIf dif.Minutes > 0 Then
            Label_TimeLeft.Text = dif.Minutes.ToString + " Minutes left"
        End If
    End Sub
End Class
End Namespace
