' Shows a dialog for choosing one of six watermark types and, when requested, a name for a new
' watermark. The chosen type is held in selectedType, which Load presets from the caller's value
' and which picture clicks and radio CheckedChanged handlers keep updated. OK, or a double-click
' on any picture or radio button, runs FinishForm. FinishForm sets DialogResult to OK and, if
' bNewWatermark is set, either builds the first unused numbered name from the watermark entries in
' MainSetup or asks the user for one. MainSetup must be assigned before finishing when automatic
' naming is on, since FinishForm calls into it.
Imports System.Windows.Forms

Namespace eg
Public Class MoreOptions_Watermark

    ''' <summary>
    ''' Starts at None. Load checks the radio button matching a preset value, and every picture
    ''' click or radio change overwrites it.
    ''' </summary>
    Public selectedType As WatermarkImage_MainForm.WatermarkType = WatermarkImage_MainForm.WatermarkType.None
    ''' <summary>
    ''' Written by FinishForm only when bNewWatermark is True, holding either the generated name or
    ''' the typed one.
    ''' </summary>
    Public strNewName As String = String.Empty
    Public bNewWatermark As Boolean = False
    ''' <summary>
    ''' Used only together with bNewWatermark: True selects automatic numbering and False selects
    ''' the InputBox prompt.
    ''' </summary>
    Public bAutoNameWatermark As Boolean = False
    ''' <summary>
    ''' Supplies the stored watermark entries that automatic naming checks for name clashes.
    ''' </summary>
    Public MainSetup As SetupClass
    
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        FinishForm()
    End Sub

    Private Sub FinishForm()

        ' Set first so every exit below, including the early Exit Sub, leaves the result as OK.
        ' When the form is shown modally, this closes it after the handler returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        If bNewWatermark Then
            If bAutoNameWatermark Then 'Automatically generate new watermark name
                Dim number As Integer = 1
                ' Tries suffixes 1, 2, 3 and so on, stopping at the first free one. For example,
                ' if the type's prefix followed by 1 and by 2 are both taken, the new name ends in
                ' 3.
                For number = 1 To Int32.MaxValue
                    Dim bNameAvailable As Boolean = True
                    Dim newName As String = String.Empty
                    ' Each type has its own resolved prefix, so numbering is counted separately
                    ' for each type.
                    Select Case selectedType
                        Case WatermarkImage_MainForm.WatermarkType.Border
                            newName = StringDecoder.ResolveString(513147324) & number
                        Case WatermarkImage_MainForm.WatermarkType.Cross
                            newName = StringDecoder.ResolveString(513147314) & number
                        Case WatermarkImage_MainForm.WatermarkType.Image
                            newName = StringDecoder.ResolveString(513147303) & number
                        Case WatermarkImage_MainForm.WatermarkType.Image3D
                            newName = StringDecoder.ResolveString(513147214) & number
                        Case WatermarkImage_MainForm.WatermarkType.Text
                            newName = StringDecoder.ResolveString(513147248) & number
                        Case WatermarkImage_MainForm.WatermarkType.Text3D
                            newName = StringDecoder.ResolveString(513147166) & number
                    End Select
                    ' Compares the candidate with the name child of every stored watermark
                    ' element. Any match marks the candidate as taken, and the outer loop moves on
                    ' to the next number.
                    For Each watermarkXMLElement As Xml.XmlElement In MainSetup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                        If watermarkXMLElement.Item(StringDecoder.ResolveString(513147183)).InnerText = newName Then
                            bNameAvailable = False 'The name is already existed
                        End If
                    Next
                    If bNameAvailable Then
                        strNewName = newName
                        Exit Sub 'Found new name, exit sub
                    End If
                Next
            Else
                ' The typed name is stored as returned, without the comparison against stored
                ' names that the automatic branch performs.
                strNewName = InputBox(LocalizedResources.GetStringBfh(), LocalizedResources.bfi()) 'manual type new watermark's name
            End If
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelActionButton.Click
        ' Leaves strNewName unchanged, so the caller gets only the Cancel result.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

   
    Private Sub MoreOptions_Watermark_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LocalizedResources.la()
        Me.TextWatermarkLabel.Text = LocalizedResources.ks()
        Me.UseTextRadio.Text = LocalizedResources.ky()
        Me.Text3DWatermarkLabel.Text = LocalizedResources.ko()
        Me.Use3DTextRadio.Text = LocalizedResources.ku()
        Me.ImageWatermarkLabel.Text = LocalizedResources.kr()
        Me.UseImageRadio.Text = LocalizedResources.kx()
        Me.Image3DWatermarkLabel.Text = LocalizedResources.kn()
        Me.Use3DImageRadio.Text = LocalizedResources.kt()
        Me.AddBorderLabel.Text = LocalizedResources.kp()
        Me.UseEffectRadio.Text = LocalizedResources.kw()
        Me.CrossEffectLabel.Text = LocalizedResources.kq()
        Me.UseCrossRadio.Text = LocalizedResources.kv()

        ' Preselects the radio button for the type preset by the caller, and None matches no case,
        ' leaving all of them unchecked. Checking a radio here also raises its CheckedChanged
        ' handler, which writes the same value back to selectedType.
        Select Case selectedType
            Case WatermarkImage_MainForm.WatermarkType.Border
                Me.UseEffectRadio.Checked = True
            Case WatermarkImage_MainForm.WatermarkType.Cross
                Me.UseCrossRadio.Checked = True
            Case WatermarkImage_MainForm.WatermarkType.Image
                Me.UseImageRadio.Checked = True
            Case WatermarkImage_MainForm.WatermarkType.Image3D
                Me.Use3DImageRadio.Checked = True
            Case WatermarkImage_MainForm.WatermarkType.Text
                Me.UseTextRadio.Checked = True
            Case WatermarkImage_MainForm.WatermarkType.Text3D
                Me.Use3DTextRadio.Checked = True
        End Select

        ' Looks up a non-public instance method of RadioButton by a resolved name and, only if it
        ' is found, invokes it on each of the six radios with the StandardClick and
        ' StandardDoubleClick style flags and True. If the lookup fails, the radios are left as
        ' they are, and the double-click handlers below are still attached.
        Dim mi As System.Reflection.MethodInfo = GetType(System.Windows.Forms.RadioButton).GetMethod(StringDecoder.ResolveString(513147170), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        If mi IsNot Nothing Then
            mi.Invoke(Me.UseEffectRadio, New Object() {ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True})
            mi.Invoke(Me.UseCrossRadio, New Object() {ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True})
            mi.Invoke(Me.UseImageRadio, New Object() {ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True})
            mi.Invoke(Me.Use3DImageRadio, New Object() {ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True})
            mi.Invoke(Me.UseTextRadio, New Object() {ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True})
            mi.Invoke(Me.Use3DTextRadio, New Object() {ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True})
        End If

        ' Routes a double-click on each radio button to the same handler as its matching picture,
        ' so double-clicking either one finishes the dialog with that type.
        AddHandler Me.UseEffectRadio.MouseDoubleClick, AddressOf PictureBox_Border_DoubleClick
        AddHandler Me.UseCrossRadio.MouseDoubleClick, AddressOf PictureBox_Cross_DoubleClick
        AddHandler Me.UseImageRadio.MouseDoubleClick, AddressOf PictureBox_Image_DoubleClick
        AddHandler Me.Use3DImageRadio.MouseDoubleClick, AddressOf PictureBox_3DImage_DoubleClick
        AddHandler Me.UseTextRadio.MouseDoubleClick, AddressOf PictureBox_Text_DoubleClick
        AddHandler Me.Use3DTextRadio.MouseDoubleClick, AddressOf PictureBox_3DText_DoubleClick
    End Sub

    ''' <summary>
    ''' Each picture's Click handler checks its radio and also sets selectedType directly. Both
    ''' paths write the same value, so the order in which the handlers run does not matter.
    ''' </summary>
    Private Sub PictureBox_3DText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3DPicture.Click
        Me.Use3DTextRadio.Checked = True
        selectedType = WatermarkImage_MainForm.WatermarkType.Text3D
    End Sub

    ''' <summary>
    ''' The first click of a double-click has already run the picture's Click handler, so
    ''' selectedType holds this picture's type when FinishForm runs.
    ''' </summary>
    Private Sub PictureBox_3DText_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text3DPicture.MouseDoubleClick
        FinishForm()
    End Sub

    Private Sub PictureBox_Text_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPicture.Click
        Me.UseTextRadio.Checked = True
        selectedType = WatermarkImage_MainForm.WatermarkType.Text
    End Sub

    Private Sub PictureBox_Text_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextPicture.MouseDoubleClick
        FinishForm()
    End Sub

    Private Sub PictureBox_Image_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImagePicture.Click
        Me.UseImageRadio.Checked = True
        selectedType = WatermarkImage_MainForm.WatermarkType.Image
    End Sub

    Private Sub PictureBox_Image_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImagePicture.MouseDoubleClick
        FinishForm()
    End Sub

    Private Sub PictureBox_Border_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorderPicture.Click
        Me.UseEffectRadio.Checked = True
        selectedType = WatermarkImage_MainForm.WatermarkType.Border
    End Sub

    Private Sub PictureBox_Border_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BorderPicture.MouseDoubleClick
        FinishForm()
    End Sub

    Private Sub PictureBox_Cross_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrossPicture.Click
        Me.UseCrossRadio.Checked = True
        selectedType = WatermarkImage_MainForm.WatermarkType.Cross
    End Sub

    Private Sub PictureBox_Cross_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrossPicture.MouseDoubleClick
        FinishForm()
    End Sub

    ''' <summary>
    ''' Raises the picture on hover by giving it a 3D border and moving it 2 pixels up and left.
    ''' MouseLeave undoes both changes, so each enter must be paired with a leave for the picture to
    ''' return to its original location.
    ''' </summary>
    Private Sub PictureBox_Image_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImagePicture.MouseEnter, TextPicture.MouseEnter, Image3DPicture.MouseEnter, Text3DPicture.MouseEnter, CrossPicture.MouseEnter, BorderPicture.MouseEnter
        CType(sender, PictureBox).BorderStyle = BorderStyle.Fixed3D
        CType(sender, PictureBox).Location = New Point(CType(sender, PictureBox).Location.X - 2, CType(sender, PictureBox).Location.Y - 2)
    End Sub

    Private Sub PictureBox_Image_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImagePicture.MouseLeave, TextPicture.MouseLeave, Image3DPicture.MouseLeave, Text3DPicture.MouseLeave, CrossPicture.MouseLeave, BorderPicture.MouseLeave
        CType(sender, PictureBox).BorderStyle = BorderStyle.None
        CType(sender, PictureBox).Location = New Point(CType(sender, PictureBox).Location.X + 2, CType(sender, PictureBox).Location.Y + 2)
    End Sub

    Private Sub PictureBox_3DImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image3DPicture.Click
        Me.Use3DImageRadio.Checked = True
        selectedType = WatermarkImage_MainForm.WatermarkType.Image3D
    End Sub

    Private Sub PictureBox_3DImage_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Image3DPicture.MouseDoubleClick
        FinishForm()
    End Sub

    ''' <summary>
    ''' Updates selectedType only when this radio becomes checked. The previously selected radio
    ''' also raises CheckedChanged as it is unchecked, and that event is ignored here.
    ''' </summary>
    Private Sub RadioButton_UseText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseTextRadio.CheckedChanged
        If Me.UseTextRadio.Checked = True Then
            selectedType = WatermarkImage_MainForm.WatermarkType.Text
        End If
    End Sub

    Private Sub RadioButton_Use3DText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Use3DTextRadio.CheckedChanged
        If Me.Use3DTextRadio.Checked = True Then
            selectedType = WatermarkImage_MainForm.WatermarkType.Text3D
        End If
    End Sub
    Private Sub RadioButton_UseImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseImageRadio.CheckedChanged
        If Me.UseImageRadio.Checked = True Then
            selectedType = WatermarkImage_MainForm.WatermarkType.Image
        End If
    End Sub

    Private Sub RadioButton_Use3DImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Use3DImageRadio.CheckedChanged
        If Me.Use3DImageRadio.Checked = True Then
            selectedType = WatermarkImage_MainForm.WatermarkType.Image3D
        End If
    End Sub

    ''' <summary>
    ''' UseEffectRadio maps to the Border type, matching the BorderPicture click handler and the
    ''' Border case in Load.
    ''' </summary>
    Private Sub RadioButton_UseEffect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseEffectRadio.CheckedChanged
        If Me.UseEffectRadio.Checked = True Then
            selectedType = WatermarkImage_MainForm.WatermarkType.Border
        End If
    End Sub

    ''' <summary>
    ''' Maps to the Cross type, the same value CrossPicture's click sets, so the radio and picture
    ''' paths stay consistent.
    ''' </summary>
    Private Sub RadioButton_UseCross_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseCrossRadio.CheckedChanged
        If Me.UseCrossRadio.Checked = True Then
            selectedType = WatermarkImage_MainForm.WatermarkType.Cross
        End If
    End Sub
End Class
End Namespace
