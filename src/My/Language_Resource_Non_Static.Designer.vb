Option Strict On
Option Explicit On


Namespace My.Resources

    ''' <summary>
    ''' Language texts of the wizard, read from the program's resource file.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Language_Resource_Non_Static

        Friend Shared ReadOnly Property strWarning() As String
            Get
                Return Resources.ResourceManager.GetString("strWarning", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend Shared ReadOnly Property strWatermarking_OverwriteWarning() As String
            Get
                Return Resources.ResourceManager.GetString("strWatermarking_OverwriteWarning", Global.LocalizedResources.GetCulture())
            End Get
        End Property
    End Class
End Namespace
