' Declares, inside a partial class that extends the Windows Forms Form, the fields that hold many
' of the window's controls: text and numeric inputs, buttons, labels, picture boxes, radio
' buttons, check boxes, group boxes, link labels, a panel, a tab page and a checked list box. Each
' field is Friend, so any code in the same assembly can reach the control. Each is also
' WithEvents, so a handler declared with Handles on a field follows whichever control is currently
' assigned to it. Every field holds Nothing until a control is assigned, so handlers and other
' members must not touch these fields before then.
Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new TextBox to this WithEvents field detaches any Handles-bound handlers from
    ''' the old box and attaches them to the new one. Code that swaps controls at run time keeps its
    ''' event wiring without calling AddHandler.
    ''' </summary>
    Friend WithEvents txtAlternateText As System.Windows.Forms.TextBox
    Friend WithEvents gbTextInfo As System.Windows.Forms.GroupBox
    Friend WithEvents btnTextFont As System.Windows.Forms.Button
    Friend WithEvents lblSelectedFont As System.Windows.Forms.Label
    Friend WithEvents btnTextColor As System.Windows.Forms.Button
    Friend WithEvents btnTextShadowColor As System.Windows.Forms.Button
    Friend WithEvents lblTextHeight As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox only draws the Image assigned to it, placed or scaled according to its
    ''' SizeMode. Whatever is meant to appear here has to be set through that Image property.
    ''' </summary>
    Friend WithEvents pctAlpha As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cbWebShadows As System.Windows.Forms.CheckBox
    Friend WithEvents cbWebEffectBlur As System.Windows.Forms.CheckBox
    Friend WithEvents lblHintColon As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum. Setting it in code to a
    ''' number outside that range throws ArgumentOutOfRangeException instead of clamping it. Code
    ''' that copies stored settings into this box or the other up-down boxes must keep each value
    ''' inside the box's range.
    ''' </summary>
    Friend WithEvents udTextAlpha As System.Windows.Forms.NumericUpDown
    Friend WithEvents udTextSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFontHeight As System.Windows.Forms.Label
    Friend WithEvents lblFontHeightL As System.Windows.Forms.Label
    Friend WithEvents lblAlphaHint As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons clear each other automatically only when they share the same parent control.
    ''' These nine position choices stay mutually exclusive only while all of them sit in one
    ''' container holding no other radio buttons.
    ''' </summary>
    Friend WithEvents ntrbTextPositionEastSouth As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionCenter As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionEast As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionNorthEast As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionNorth As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionSouth As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionSouthWest As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionWest As System.Windows.Forms.RadioButton
    Friend WithEvents ntrbTextPositionNorthWest As System.Windows.Forms.RadioButton
    Friend WithEvents gbTextPosition As System.Windows.Forms.GroupBox
    Friend WithEvents rbWebWatermark As System.Windows.Forms.RadioButton
    Friend WithEvents lblAlpha As System.Windows.Forms.Label
    Friend WithEvents udWatermarkAlphaPercentage As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbAlternateText As System.Windows.Forms.TextBox
    Friend WithEvents rbTextWatermark As System.Windows.Forms.RadioButton
    Friend WithEvents rbImageWatermark As System.Windows.Forms.RadioButton
    Friend WithEvents gbWatermarkType As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents udTextMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnResetTextWatermarkPositionMargin As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents udIWatermarkMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents pctIWatermark2 As System.Windows.Forms.PictureBox
    Friend WithEvents udIWatermarkSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnResetIWatermarkPositionMargin As System.Windows.Forms.Button
    Friend WithEvents cbUnlockProportions As System.Windows.Forms.CheckBox
    Friend WithEvents lblRecheckMaxSize As System.Windows.Forms.Label
    Friend WithEvents HtmlPrefixField As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblWatermarkPreviewImage As System.Windows.Forms.Label
    Friend WithEvents gbWebInfo As System.Windows.Forms.GroupBox
    Friend WithEvents btnWebTextFont As System.Windows.Forms.Button
    Friend WithEvents btnWebTextShadowColor As System.Windows.Forms.Button
    Friend WithEvents lblWebSelectedFont As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents gbWatermarkedImageParameters As System.Windows.Forms.GroupBox
    Friend WithEvents lblDefaultPosition As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel raises LinkClicked only when the link area is clicked. Its ordinary Click event
    ''' is a separate event.
    ''' </summary>
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWatermarkedImageListHint As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents btnWmiAddFiles As System.Windows.Forms.Button
    Friend WithEvents btnWmiRemove As System.Windows.Forms.Button
    ''' <summary>
    ''' A CheckedListBox tracks checked state apart from selection, so CheckedItems and
    ''' SelectedItems can differ. By default the first click selects an item and a second click
    ''' toggles its check box, unless CheckOnClick is set.
    ''' </summary>
    Friend WithEvents cbWatermarkedImageList As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblWatermarkedImageListMessage As System.Windows.Forms.LinkLabel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents gbWatermarkedImageListLoadOptions As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents rbWebWatermarkModeResized As System.Windows.Forms.RadioButton
End Class
End Namespace
