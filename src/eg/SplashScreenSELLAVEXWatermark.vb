Namespace eg
Public NotInheritable Class SplashScreenSELLAVEXWatermark

    Private Sub SplashScreenSELLAVEXWatermark_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set up the dialog text at runtime according to the application's assembly information.  

        If My.Application.Info.Title <> String.Empty Then
            ' When no title is set, the assembly name is used instead.
            ApplicationTitleLabel.Text = My.Application.Info.Title
        Else
            ApplicationTitleLabel.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' VersionLabel's design-time text is the format string, with {0} and {1} taking the major
        ' and minor version.
        VersionLabel.Text = String.Format(VersionLabel.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        CopyrightLabel.Text = My.Application.Info.Copyright

    End Sub

End Class
End Namespace
