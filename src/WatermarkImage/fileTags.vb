' Shows a modal picker of eight file-name tags and hands back the short tag text for the chosen
' entry. Load fills the combo box with long descriptions, and Insert maps the selected position to
' the matching short tag resource in retVal. The caller reads retVal once the dialog returns OK.
Imports System.Windows.Forms

Namespace WatermarkImage
Public Class FileTags
    ''' <summary>
    ''' Set only when the dialog ends with OK, so the caller should ignore it after Cancel.
    ''' </summary>
    Public retVal As String = String.Empty
    Private Sub Button_Insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Insert.Click
        ' Each case must match the position of its item added in FileTags_Load, so reorder both
        ' together. With no selection the dialog stays open and retVal keeps its earlier value.
        Select Case Me.ComboBox_FileTags.SelectedIndex
            Case 0
                retVal = Prompt.sGetResource("TAG_file_path")
            Case 1
                retVal = Prompt.sGetResource("TAG_file_name")
            Case 2
                retVal = Prompt.sGetResource("TAG_file_ext")
            Case 3
                retVal = Prompt.sGetResource("TAG_back_slash")
            Case 4
                retVal = Prompt.sGetResource("TAG_open_square_bracket")
            Case 5
                retVal = Prompt.sGetResource("TAG_close_square_bracket")
            Case 6
                retVal = Prompt.sGetResource("TAG_half_colon")
            Case 7
                retVal = Prompt.sGetResource("TAG_percent_sign")
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.None
                Return
        End Select
        ' Setting DialogResult on a form shown modally closes it, so Insert needs no Close call.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Leaves retVal as it was; the Cancel result alone tells the caller nothing was chosen.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Returns the TAG_no_tag resource instead of a list entry, still with an OK result.
        retVal = Prompt.sGetResource("TAG_no_tag")
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
 
    Private Sub FileTags_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clearing first keeps exactly eight entries, matching the eight cases in Insert, if Load
        ' runs again on this instance.
        Me.ComboBox_FileTags.Items.Clear()
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_file_path_full"))
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_file_name_full"))
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_file_ext_full"))
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_back_slash_full"))
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_open_square_bracket_full"))
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_close_square_bracket_full"))
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_half_colon_full"))
        Me.ComboBox_FileTags.Items.Add(Prompt.sGetResource("TAG_percent_sign_full"))
        ' Starting with the first entry selected means Insert returns the file-path tag unless the
        ' user picks another.
        Me.ComboBox_FileTags.SelectedIndex = 0
    End Sub
End Class
End Namespace
