Namespace eg
Partial Public Class WatermarkImage_MainForm

    ' Controls the code reaches by other names. Each returns the declared control it stands for;
    ' the dialogs below are declared here because no other file declares them.

    ''' <summary>Shared by the watermark image, setup, source files and preview image browsers; callers set Multiselect.</summary>
    Friend WithEvents OpenFileDialog_Input As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Both save dialogs are declared WithEvents, so any Handles clause on them follows whatever
    ''' instance the field holds; storing another instance in the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents SaveFileDialog_Preview As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveFileDialog_Setup As System.Windows.Forms.SaveFileDialog

    Friend Function GetInputFileDialog() As System.Windows.Forms.OpenFileDialog
        ' Every caller receives this one instance, so a Filter, FileName or InitialDirectory left
        ' by one browse is still set when the next caller opens it, as Multiselect is.
        Return OpenFileDialog_Input
    End Function

    Friend Function GetOpenFileDialog() As System.Windows.Forms.SaveFileDialog
        ' The result is the preview SaveFileDialog, the same object SaveFileDialog_Preview holds,
        ' so settings a caller changes on it remain for the next caller.
        Return SaveFileDialog_Preview
    End Function

    Friend Function GetSaveSetupDialog() As System.Windows.Forms.SaveFileDialog
        ' The field itself is returned, not a fresh dialog, so a FileName chosen on one save is
        ' still set when this accessor is next used.
        Return SaveFileDialog_Setup
    End Function

    ' Tabs
    Friend ReadOnly Property TabControl1() As System.Windows.Forms.TabControl
        Get
            ' setShownTabbBasedOnInterfaceMode removes pages from this control and setSelectedTab
            ' picks its SelectedTab, so any page returned below may be missing from its TabPages
            ' at run time.
            Return TabControl_Main
        End Get
    End Property

    Friend Function GetMainTab() As System.Windows.Forms.TabPage
        ' In simple mode setShownTabbBasedOnInterfaceMode takes this page out of TabControl_Main,
        ' as it does the two pages below, so code using them must not assume they are shown.
        Return TabPage_Source
    End Function

    Friend Function GetTabPage1() As System.Windows.Forms.TabPage
        Return TabPage_Watermarks
    End Function

    Friend Function GetAdvancedTab() As System.Windows.Forms.TabPage
        Return TabPage_Destination
    End Function

    ''' <summary>Taken off at load; shown again only in the simple interface.</summary>
    Friend ReadOnly Property ViewMainForm_TAB_NEW_Watermarking() As System.Windows.Forms.TabPage
        Get
            Return TabPage_Simple
        End Get
    End Property

    ' Source list
    Friend ReadOnly Property ListView1() As System.Windows.Forms.ListView
        Get
            ' Items are matched by their Text, the full path: AddFileOrDirectoryToSourceList skips
            ' a path already listed, and for a file fills the type column with the upper-cased
            ' text after the last dot, so "C:\pics\a.jpg" gives "JPG", while a folder gets an
            ' empty type.
            Return ListView_Sources
        End Get
    End Property

    Friend Function GetAddFilesButton() As System.Windows.Forms.Button
        Return Button_AddSourceFile
    End Function

    Friend Function GetButton5() As System.Windows.Forms.Button
        Return Button_RemoveSource
    End Function

    Friend ReadOnly Property Button7() As System.Windows.Forms.Button
        Get
            ' setIgnoreButton enables this button only while ListView_Sources holds at least one
            ' item, so its state is right only if setIgnoreButton runs after items are added or
            ' removed.
            Return Button_RemoveAll
        End Get
    End Property

    ' Previews: one picture box, select and save button per tab, and the simple one
    Friend Function GetPictureBox1() As System.Windows.Forms.PictureBox
        Return PictureBox_Preview
    End Function

    Friend Function GetPreviewBox() As System.Windows.Forms.PictureBox
        Return PictureBox_Preview2
    End Function

    Friend Function GetPictureBox6() As System.Windows.Forms.PictureBox
        Return PictureBox_Preview3
    End Function

    Friend ReadOnly Property PictureBox4() As System.Windows.Forms.PictureBox
        Get
            Return PictureBox_SimplePreviewImage
        End Get
    End Property

    Friend Function GetButton2() As System.Windows.Forms.Button
        Return Button_SelectPreviewImage
    End Function

    Friend Function GetBrowseOutputButton() As System.Windows.Forms.Button
        Return Button_SelectPreviewImage2
    End Function

    Friend Function GetHelpButton() As System.Windows.Forms.Button
        Return Button_SelectPreviewImage3
    End Function

    Friend Function GetChooseFontButton() As System.Windows.Forms.Button
        Return Button_SavePreview2
    End Function

    Friend Function GetSecondButton() As System.Windows.Forms.Button
        Return Button_SavePreviewImage
    End Function

    Friend Function GetResetButton() As System.Windows.Forms.Button
        Return Button_SavePreview3
    End Function

    Friend Function GetAdvancedGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_Preview3
    End Function

    Friend Function GetFirstButton() As System.Windows.Forms.Button
        Return Button_GotoPage2
    End Function

    Friend Function GetChooseColorButton() As System.Windows.Forms.Button
        Return Button_GotoPage3
    End Function

    ''' <summary>Shares the preview to the blog: needs the blog path and user.</summary>
    Friend ReadOnly Property Button3() As System.Windows.Forms.Button
        Get
            Return Button_SharePreviewToWordpress
        End Get
    End Property

    ''' <summary>Shares the preview by FTP: needs user, server and port.</summary>
    Friend ReadOnly Property Button4() As System.Windows.Forms.Button
        Get
            Return Button_SharePreviewToFTP
        End Get
    End Property

    ' Simple mode buttons that need a preview
    Friend ReadOnly Property Button9() As System.Windows.Forms.Button
        Get
            Return Button_SimpleFTP
        End Get
    End Property

    Friend ReadOnly Property Button10() As System.Windows.Forms.Button
        Get
            Return Button_SimpleWordPress
        End Get
    End Property

    Friend ReadOnly Property Button11() As System.Windows.Forms.Button
        Get
            Return Button_SimpleSavePreviewImage
        End Get
    End Property

    Friend ReadOnly Property Button12() As System.Windows.Forms.Button
        Get
            Return Button_SimpleFacebook
        End Get
    End Property

    ' Watermark list and type panels
    Friend ReadOnly Property listbox_left_watermarks() As System.Windows.Forms.CheckedListBox
        Get
            ' This property, GetProfileList, GetSourceListBox and GetWatermarkTypeListBox all
            ' return ListBox_WatermarkProfiles; folder_watermark_index_changed takes its
            ' SelectedItem text as _selectedWatermark, and with SelectedIndex -1 the current
            ' watermark becomes an empty string.
            Return ListBox_WatermarkProfiles
        End Get
    End Property

    Friend Function GetProfileList() As System.Windows.Forms.CheckedListBox
        Return ListBox_WatermarkProfiles
    End Function

    Friend Function GetSourceListBox() As System.Windows.Forms.CheckedListBox
        Return ListBox_WatermarkProfiles
    End Function

    Friend Function GetWatermarkTypeListBox() As System.Windows.Forms.CheckedListBox
        Return ListBox_WatermarkProfiles
    End Function

    Friend Function GetGroupBox4() As System.Windows.Forms.GroupBox
        Return GroupBox_WatermarkProfiles
    End Function

    Friend Function GetButton9() As System.Windows.Forms.Button
        Return Button_WatermarkProfileAdd
    End Function

    Friend Function GetButton8() As System.Windows.Forms.Button
        Return Button_WatermarkProfileRemove
    End Function

    Friend ReadOnly Property groupbox_watermark_types() As System.Windows.Forms.GroupBox
        Get
            ' groupbox_watermark_types and GetGroupBox1 give the same GroupBox_WatermarkEffect, so
            ' enabling or hiding it through one shows through the other.
            Return GroupBox_WatermarkEffect
        End Get
    End Property

    Friend Function GetGroupBox1() As System.Windows.Forms.GroupBox
        Return GroupBox_WatermarkEffect
    End Function

    Friend Function GetGroupBox6() As System.Windows.Forms.GroupBox
        Return GroupBox_UseText
    End Function

    ''' <summary>Placed with the type panels but never shown.</summary>
    Friend Function GetGroupBox7() As System.Windows.Forms.GroupBox
        Return GroupBox_UseEXIF
    End Function

    Friend Function GetButtonsGroup() As System.Windows.Forms.GroupBox
        ' GetButtonsGroup and GetBorderGroupBox both return GroupBox_UseImage, so a state set
        ' through either accessor is the state of both.
        Return GroupBox_UseImage
    End Function

    ''' <summary>Usable only while the image type is chosen.</summary>
    Friend Function GetBorderGroupBox() As System.Windows.Forms.GroupBox
        Return GroupBox_UseImage
    End Function

    Friend Function GetFormatGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_UseCross
    End Function

    Friend Function GetGroupBox2() As System.Windows.Forms.GroupBox
        Return GroupBox_Effect
    End Function

    Friend ReadOnly Property GroupBox7() As System.Windows.Forms.GroupBox
        Get
            Return GroupBox_SimpleUseText
        End Get
    End Property

    Friend ReadOnly Property GroupBox8() As System.Windows.Forms.GroupBox
        Get
            Return GroupBox_SimpleUseImage
        End Get
    End Property

    Friend ReadOnly Property GroupBox9() As System.Windows.Forms.GroupBox
        Get
            Return GroupBox_SimpleUseCross
        End Get
    End Property

    Friend Function GetSimpleUseEffectGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_SimpleUseEffect
    End Function

    ' Text watermark
    Friend Function GetWatermarkTextBox() As System.Windows.Forms.TextBox
        ' updateWatermarkTextPreviewColour colours this box from the selected watermark's stored
        ' ARGB integers through Color.FromArgb, passing black as the fallback for the fore colour
        ' and white for the back colour.
        Return TextBox_WatermarkText
    End Function

    Friend Function GetPositionCombo() As System.Windows.Forms.ComboBox
        Return ComboBox_Font
    End Function

    Friend Function GetTextOpacityInput() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_TextSize
    End Function

    Friend Function GetImageScaleInput() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_Angle
    End Function

    Friend Function GetBrowseImageButton() As System.Windows.Forms.Button
        ' doColorCalculations sets this button's ForeColor from the same stored key that gives the
        ' watermark text box its fore colour, with black as the fallback.
        Return Button_ChangeTextColor
    End Function

    Friend Function GetButton13() As System.Windows.Forms.Button
        ' doColorCalculations reads for this button the stored key that
        ' updateWatermarkTextPreviewColour uses for the text box's back colour, but here the
        ' fallback is black rather than white, so with nothing stored the button shows black while
        ' the box shows white.
        Return Button_BorderColor
    End Function

    Friend Function GetNumericUpDown5() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_TextBorderWidth
    End Function

    Friend Function GetButton11() As System.Windows.Forms.Button
        Return Button_InsertFileTag
    End Function

    Friend Function GetButton12() As System.Windows.Forms.Button
        Return Button_InsertSymbol
    End Function

    Friend Function GetGroupBox82() As System.Windows.Forms.GroupBox
        Return GroupBox_TextCounter
    End Function

    Friend Function GetButton10() As System.Windows.Forms.Button
        Return Button_InsertCounterTag
    End Function

    Friend Function GetTextBox1() As System.Windows.Forms.TextBox
        Return TextBox_CounterValue
    End Function

    Friend Function GetNumericUpDown4() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_IncrementCounter
    End Function

    ' Image watermark
    Friend Function GetSearchTextBox() As System.Windows.Forms.TextBox
        Return TextBox_WatermarkImagePath
    End Function

    Friend Function GetSaveButton() As System.Windows.Forms.Button
        Return Button_WatermarkImageSelect
    End Function

    Friend Function GetLogoBox() As System.Windows.Forms.PictureBox
        Return PictureBox_WatermarkImage
    End Function

    Friend Function GetHorizontalOpacityInput() As System.Windows.Forms.NumericUpDown
        ' GetHorizontalOpacityInput and GetNumericUpDown6 return the same NumericUpDown_ImageSize,
        ' so a Value or range set through one is read back through the other.
        Return NumericUpDown_ImageSize
    End Function

    Friend Function GetNumericUpDown6() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_ImageSize
    End Function

    Friend Function GetFontSizeInput() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_3DOffset
    End Function

    ' Cross and border effect
    Friend Function GetApplyButton() As System.Windows.Forms.Button
        ' doColorCalculations gives this button its ForeColor from a third stored colour of the
        ' selected watermark, black when none is stored, in the same pass as the two text colour
        ' buttons.
        Return Button_CrossColor
    End Function

    Friend Function GetQualityInput() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_CrossLineWidth
    End Function

    Friend Function GetButton7() As System.Windows.Forms.Button
        Return Button_SelectImageBorderColor
    End Function

    Friend Function GetNumericUpDown3() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_OutputImageBorder
    End Function

    Friend Function GetNumericUpDown2() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_OutputImageBorderDistance
    End Function

    Friend Function GetNumericUpDown7() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_BorderTransparency
    End Function

    Friend Function GetLearnMoreButton() As System.Windows.Forms.Label
        ' The result is typed Label, so button members such as PerformClick are not available to
        ' callers of this accessor.
        Return Label_OutputBorderDistance
    End Function

    ' Location and transparency
    Friend Function GetRotationInput() As System.Windows.Forms.NumericUpDown
        Return xOffset_NumericUpDown
    End Function

    Friend Function GetShadowOffsetInput() As System.Windows.Forms.NumericUpDown
        Return yOffset_NumericUpDown
    End Function

    Friend Function GetPositionGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_Transparency
    End Function

    Friend Function GetMarginInput() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_WatermarkTransperancyPercent
    End Function

    Friend Function GetOutputNameTextBox() As System.Windows.Forms.TextBox
        Return TextBox_WatermarkTransperancyColor
    End Function

    Friend Function GetBackupGroup() As System.Windows.Forms.RadioButton
        Return RadioButton_UseImageTransperancy
    End Function

    Friend ReadOnly Property Button1() As System.Windows.Forms.Button
        Get
            ' setMoreInfoForImageControls enables this button only when a stored setting of the
            ' selected watermark equals the value config_file_value_yes resolves from; any other
            ' value, or none stored, leaves it disabled.
            Return Button_MoreTransparencyOptions
        End Get
    End Property

    ' Output types
    Friend Function GetGroupBox16() As System.Windows.Forms.GroupBox
        Return GroupBox_OutputProfiles
    End Function

    Friend Function GetButton22() As System.Windows.Forms.Button
        Return Button_OutputProfileAdd
    End Function

    Friend Function GetButton20() As System.Windows.Forms.Button
        Return Button_OutputProfileRemove
    End Function

    Friend Function GetGroupBox50() As System.Windows.Forms.GroupBox
        Return GroupBox_Destination
    End Function

    Friend Function GetTextBox62() As System.Windows.Forms.TextBox
        Return TextBox_DestinationPath
    End Function

    Friend Function GetButton60() As System.Windows.Forms.Button
        Return Button_DestinationDirSelect
    End Function

    Friend Function GetGroupBox30() As System.Windows.Forms.GroupBox
        Return GroupBox_OutputFormat
    End Function

    Friend Function GetComboBox44() As System.Windows.Forms.ComboBox
        Return ComboBox_OutputFormat
    End Function

    Friend Function GetNumericUpDown40() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_OutputQuality
    End Function

    Friend Function GetColorizeGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_ResizeImages
    End Function

    Friend Function GetTextBox76() As System.Windows.Forms.TextBox
        Return MaskedTextBox_ResizeWidth
    End Function

    Friend Function GetTextBox72() As System.Windows.Forms.TextBox
        Return MaskedTextBox_ResizeHeight
    End Function

    Friend Function GetFolderTextBox() As System.Windows.Forms.TextBox
        ' GetFolderTextBox and textbox_watermark_text both return TextBox_NewFilename; the
        ' watermark's own text box is the one GetWatermarkTextBox returns.
        Return TextBox_NewFilename
    End Function

    Friend ReadOnly Property textbox_watermark_text() As System.Windows.Forms.TextBox
        Get
            Return TextBox_NewFilename
        End Get
    End Property

    Friend ReadOnly Property TextBox1() As System.Windows.Forms.TextBox
        Get
            Return TextBox_NewFilenameCounter
        End Get
    End Property

    Friend Function GetNumericUpDown124() As System.Windows.Forms.NumericUpDown
        Return NumericUpDown_NewFilenameIncrement
    End Function

    Friend ReadOnly Property Button2() As System.Windows.Forms.Button
        Get
            Return Button_SetupUpload
        End Get
    End Property

    ' Run and log
    Friend ReadOnly Property button_start() As System.Windows.Forms.Button
        Get
            ' button_start and WatermarkTimeStampPictureBox return the same Button_RunCancel, so a
            ' colour or text set through either is what the other shows.
            Return Button_RunCancel
        End Get
    End Property

    ''' <summary>Given back the start button's colour and text once registered.</summary>
    Friend ReadOnly Property WatermarkTimeStampPictureBox() As System.Windows.Forms.Button
        Get
            Return Button_RunCancel
        End Get
    End Property

    Friend Function GetProgressBar94() As System.Windows.Forms.ProgressBar
        Return ProgressBar_Main
    End Function

    Friend Function GetListBox108() As System.Windows.Forms.ListBox
        Return LogErrorText_ListBox
    End Function

    Friend Function GetButton106() As System.Windows.Forms.Button
        Return CopyToClipboard_Button
    End Function

    Friend Function GetButton98() As System.Windows.Forms.Button
        Return OpenLogFile_Button
    End Function

End Class
End Namespace
