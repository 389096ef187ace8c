' Stand-in for the folder picker library WK.Libraries.BetterFolderBrowserNS, which no registry
' here serves: the members the program calls, handing on to FolderBrowserDialog.
Namespace WK.Libraries.BetterFolderBrowserNS
    Public Class BetterFolderBrowser
        Private ReadOnly _dialog As New System.Windows.Forms.FolderBrowserDialog

        Public Property Multiselect As Boolean

        Public Property RootFolder As String
            Get
                Return _dialog.SelectedPath
            End Get
            Set(ByVal value As String)
                _dialog.SelectedPath = value
            End Set
        End Property

        Public ReadOnly Property SelectedPath As String
            Get
                Return _dialog.SelectedPath
            End Get
        End Property

        Public Function ShowDialog(Optional ByVal owner As System.Windows.Forms.IWin32Window = Nothing) As System.Windows.Forms.DialogResult
            Return _dialog.ShowDialog(owner)
        End Function
    End Class
End Namespace
