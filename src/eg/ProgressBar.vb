Namespace eg
Public NotInheritable Class ProgressBar

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' CS_NOCLOSE greys out Close on the window menu. Together with ControlBox off, this stops the
    ''' user closing the window while images are still processing.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Const CS_NOCLOSE As Integer = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property


    ''' <summary>
    ''' This restores a minimised window and keeps it above other windows.
    ''' </summary>
    Public Sub restorewindow()
        'progress bar window is minimized
        Me.WindowState = FormWindowState.Normal
        Me.TopMost = True

    End Sub

    Private Sub ProgressBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
End Namespace
