' Declares part of a Windows Forms form class, holding control fields and no logic: buttons,
' labels, a panel, a picture box, list boxes, group boxes, numeric up-down boxes, check boxes,
' radio buttons, link labels, a text box and a tab page. Every field starts as Nothing, so each
' must be assigned a control before it is read or shown. Because each field is WithEvents, any
' method whose Handles clause names it is wired to whichever control the field currently holds.
Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend access lets any code in the same assembly read or replace these controls. Assigning a
    ''' new object to a WithEvents field moves Handles-bound methods from the old control to the new
    ''' one.
    ''' </summary>
    Friend WithEvents clearPreviewButton As System.Windows.Forms.Button
    Friend WithEvents selectPreviewImageButton As System.Windows.Forms.Button
    Friend WithEvents previewImageLabel As System.Windows.Forms.Label
    Friend WithEvents imageBottomPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' A PictureBox does not dispose an Image assigned to it, so code that swaps the image is
    ''' responsible for the old one.
    ''' </summary>
    Friend WithEvents previewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents removeSelectedSourceLabel As System.Windows.Forms.Label
    Friend WithEvents imagesToWatermarkLabel As System.Windows.Forms.Label
    Friend WithEvents removeAllButton As System.Windows.Forms.Button
    Friend WithEvents addSourceLabel As System.Windows.Forms.Label
    Friend WithEvents versionInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents registeredVersionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Clicking a LinkLabel only raises LinkClicked; nothing opens unless a handler acts on that
    ''' event.
    ''' </summary>
    Friend WithEvents homepageLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents softwareVersionLabel As System.Windows.Forms.Label
    Friend WithEvents sourceIncludeSubDirCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents addSourceDirButton As System.Windows.Forms.Button
    ''' <summary>
    ''' SelectedIndex is -1 when no entry is selected, so code acting on the selection must allow
    ''' for that value.
    ''' </summary>
    Friend WithEvents sourcesListBox As System.Windows.Forms.ListBox
    Friend WithEvents removeSourceButton As System.Windows.Forms.Button
    Friend WithEvents addSourceFileButton As System.Windows.Forms.Button
    Friend WithEvents watermarksTabPage As System.Windows.Forms.TabPage
    Friend WithEvents effectGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents imageBorderTransparencyLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal bounded by Minimum and Maximum; setting it outside that range throws
    ''' ArgumentOutOfRangeException instead of clamping.
    ''' </summary>
    Friend WithEvents borderTransparencyNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents pixel3Label As System.Windows.Forms.Label
    Friend WithEvents borderWidthPctLabel As System.Windows.Forms.Label
    Friend WithEvents outputBorderDistanceLabel As System.Windows.Forms.Label
    Friend WithEvents outputImageBorderDistanceNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents outputBorderWidthLabel As System.Windows.Forms.Label
    Friend WithEvents outputImageBorderNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents selectImageBorderColorButton As System.Windows.Forms.Button
    Friend WithEvents versionInfo2GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents registeredVersion2Label As System.Windows.Forms.Label
    Friend WithEvents homepage2LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents softwareVersion2Label As System.Windows.Forms.Label
    Friend WithEvents watermarkProfilesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents watermarksExplainedLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' In a CheckedListBox, an item's checked state is separate from its selection, so CheckedItems
    ''' and SelectedItem can differ.
    ''' </summary>
    Friend WithEvents watermarkProfilesListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents watermarkEffectGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With AutoCheck on, checking a RadioButton unchecks the RadioButtons that share its parent
    ''' container, so only buttons in the same container act as one exclusive group.
    ''' </summary>
    Friend WithEvents useEffectRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents useCrossRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents useImageRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents useTextRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents watermarkProfileRemoveButton As System.Windows.Forms.Button
    Friend WithEvents watermarkProfileAddButton As System.Windows.Forms.Button
    Friend WithEvents freeLinkBuyLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents freeVersionLabel As System.Windows.Forms.Label
    Friend WithEvents useTextGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents useExifGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents textCounterGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents saveCounterValueCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents incrementCounterLabel As System.Windows.Forms.Label
    Friend WithEvents incrementCounterNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents insertCounterTagButton As System.Windows.Forms.Button
    Friend WithEvents counterValueLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is a string, so using it as a number needs parsing that can fail on empty or
    ''' non-numeric input.
    ''' </summary>
    Friend WithEvents counterValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents textBorderWidthLabel As System.Windows.Forms.Label
    Friend WithEvents textBorderWidthNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents insertFileTagButton As System.Windows.Forms.Button
    Friend WithEvents italicCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents widthInPct2Label As System.Windows.Forms.Label
    Friend WithEvents boldCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents antialiseTextCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents insertSymbolButton As System.Windows.Forms.Button
    Friend WithEvents borderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents borderColorButton As System.Windows.Forms.Button
    Friend WithEvents chiselCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
