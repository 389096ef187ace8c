Namespace eg
Partial Public Class WatermarkImage_MainForm

    ''' <summary>Output key 513149133 (text bgy) gates the FTP/FTPS upload after a run (6.vb); unchecked for basic licences</summary>
    Friend ReadOnly Property CheckBox2() As System.Windows.Forms.CheckBox
        Get
            Return CheckBox_FTPUpload
        End Get
    End Property

    ''' <summary>Output key 513160937 (text eo) gates the WordPress upload after a run (6.vb)</summary>
    Friend ReadOnly Property CheckBox3() As System.Windows.Forms.CheckBox
        Get
            Return CheckBox_WordPressUpload
        End Get
    End Property

    ''' <summary>Output key 512104660 turns the output grayscale (preMarking, preview)</summary>
    Friend ReadOnly Property CheckBox5() As System.Windows.Forms.CheckBox
        Get
            Return CheckBox_GrayScaleOutput
        End Get
    End Property

    ''' <summary>Global key 513160918 (text en): Image.FromFile(..., True) applies the embedded colour profile</summary>
    Friend ReadOnly Property CheckBox7() As System.Windows.Forms.CheckBox
        Get
            Return CheckBox_UseEmbeddedColorInformation
        End Get
    End Property

    ''' <summary>Key 513149086 (text bha) is the italic flag of CreateFont in ApplyStoredFont</summary>
    Friend Function GetAlignTopCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_Italic
    End Function

    ''' <summary>Key 513158524; second of the nine style handlers (UL, UC, UR, CL, CC, CR, LL, LC, LR); resource GetStringLx between LR and UL</summary>
    Friend Function GetBottomLeftRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_UC
    End Function

    ''' <summary>Key 513158627; wizard LowerRight; 8.vb LowerRight</summary>
    Friend Function GetBottomRightRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_LR
    End Function

    ''' <summary>Key 513158724; sixth style handler; 8.vb CenterRight</summary>
    Friend Function GetCenterRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_CR
    End Function

    ''' <summary>Wizard CenterRight</summary>
    Friend Function GetCenterRightRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_CR
    End Function

    ''' <summary>Global key 513161041 (bhl); picks SearchAllSubDirectories when adding a folder</summary>
    Friend Function GetCheckBox1() As System.Windows.Forms.CheckBox
        Return CheckBox_SourceIncludeSubDir
    End Function

    ''' <summary>Log key 513156363 (ju); the three log texts ju, jv, jw sort as AllErrors, FileErrors, Watermarks.</summary>
    Friend Function GetCheckBox100() As System.Windows.Forms.CheckBox
        Return LogAllErrors_CheckBox
    End Function

    ''' <summary>Log key 513156300 (jw); lists watermark entries in AddOutputEntry</summary>
    Friend Function GetCheckBox102() As System.Windows.Forms.CheckBox
        Return LogWatermarks_CheckBox
    End Function

    ''' <summary>Log key 513156399 (jv)</summary>
    Friend Function GetCheckBox104() As System.Windows.Forms.CheckBox
        Return LogFileErrors_CheckBox
    End Function

    ''' <summary>Output key 513149024; enables the rename text, counter and increment; text shows the name pattern</summary>
    Friend Function GetCheckBox126() As System.Windows.Forms.CheckBox
        Return CheckBox_RenameOutput
    End Function

    ''' <summary>Watermark key 513161189 (bhi); keeps the counter numbers after a run (6.vb)</summary>
    Friend Function GetCheckBox2() As System.Windows.Forms.CheckBox
        Return CheckBox_SaveCounterValue
    End Function

    ''' <summary>Saves key 513153277, the same key as GetDefaultOptionRadio</summary>
    Friend Function GetCheckBox3() As System.Windows.Forms.RadioButton
        Return RadioButton_UseImageTransperancy
    End Function

    ''' <summary>Output key 513161156 (bhh); disables the format combo when checked</summary>
    Friend Function GetCheckBox32() As System.Windows.Forms.CheckBox
        Return CheckBox_SaveAsInputFormat
    End Function

    ''' <summary>Output key 513149186 (bgw); applies the EXIF orientation (ApplyPropertyItems)</summary>
    Friend Function GetCheckBox36() As System.Windows.Forms.CheckBox
        Return CheckBox_EXIFRotate
    End Function

    ''' <summary>Key 513149327 (bgq) is the bold flag; font-style checks with FontStyle.Bold</summary>
    Friend Function GetCheckBox4() As System.Windows.Forms.CheckBox
        Return CheckBox_Bold
    End Function

    ''' <summary>Output key 513149060 (bhb); JPEG-only like the quality input; wizard sets it</summary>
    Friend Function GetCheckBox46() As System.Windows.Forms.CheckBox
        Return CheckBox_KeepEXIF
    End Function

    ''' <summary>Key 513149418 (bgp) = antialias argument of the text watermark; default on for new watermarks; hidden for 3D text</summary>
    Friend Function GetCheckBox5() As System.Windows.Forms.CheckBox
        Return CheckBox_AntialiseText
    End Function

    ''' <summary>Key 513149100 (bhc); usable only while include-subfolders is checked</summary>
    Friend Function GetCheckBox56() As System.Windows.Forms.CheckBox
        Return CheckBox_MaintainDirStructure
    End Function

    ''' <summary>Key 513149371 (bgr) = Embossed-style border; enables border colour button and border width</summary>
    Friend Function GetCheckBox6() As System.Windows.Forms.CheckBox
        Return CheckBox_Border
    End Function

    ''' <summary>Output key 513148932 (bhf); resize step in preMarking</summary>
    Friend Function GetCheckBox80() As System.Windows.Forms.CheckBox
        Return CheckBox_ResizeImages
    End Function

    ''' <summary>Output key 513148968 (bhg); keep-aspect argument of ResizeBitmapSmooth, default on</summary>
    Friend Function GetCheckBox82() As System.Windows.Forms.CheckBox
        Return CheckBox_ResizeMaintainAspect
    End Function

    ''' <summary>Global key 513161093 (bhj); opens each output folder after the run</summary>
    Friend Function GetCheckBox86() As System.Windows.Forms.CheckBox
        Return CheckBox_ShowFiles
    End Function

    ''' <summary>Global key 513161134 (bhk); shows each image in the preview during the run</summary>
    Friend Function GetCheckBox88() As System.Windows.Forms.CheckBox
        Return CheckBox_ShowPreview
    End Function

    ''' <summary>Items are the 512105065 (output) entries; selection becomes _selectedOutputType</summary>
    Friend Function GetCheckedListBox24() As System.Windows.Forms.CheckedListBox
        Return ListBox_OutputProfiles
    End Function

    ''' <summary>Key 513153277 (text md between UseImage mc and UserDefinedColor me); default of the three; 8.vb: no key colour</summary>
    Friend Function GetDefaultOptionRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_UseImageTransperancy
    End Function

    ''' <summary>A guess: only .Enabled in run lock, after the output list; the image-size radio pair is otherwise never locked</summary>
    Friend Function GetDeleteOption1() As System.Windows.Forms.RadioButton
        Return RadioButton_ImageWatermarkInPixel
    End Function

    ''' <summary>A guess: second of that pair</summary>
    Friend Function GetDeleteOption2() As System.Windows.Forms.RadioButton
        Return RadioButton_ImageWatermarkInPct
    End Function

    ''' <summary>Key 513149204 (bgv); exclusive with border and chisel; TextEffect for the text watermark</summary>
    Friend Function GetEnableImageCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_Emboss
    End Function

    ''' <summary>Run lock lists Bold, this, Underlined: italic is otherwise missing from it</summary>
    Friend Function GetFontStyleCheckBox1() As System.Windows.Forms.CheckBox
        Return CheckBox_Italic
    End Function

    ''' <summary>A guess: only .Enabled in run lock after the font styles; the 3D-text style box is otherwise not locked</summary>
    Friend Function GetFontStyleCheckBox2() As System.Windows.Forms.CheckBox
        Return CheckBox_Dented
    End Function

    ''' <summary>Key 513153051 (text me after UseImageTransperancy); 8.vb: key colour from the hex text box</summary>
    Friend Function GetHighQualityRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_UserDefinedColor
    End Function

    ''' <summary>Key 513149294 (bgu, after Chisel bgs and ClearSourceList bgt); shown only for 3D text, sets _fontBuilder.SetEnabled</summary>
    Friend Function GetImageAsTileCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_Dented
    End Function

    ''' <summary>Loads key 513158524, the UC position key</summary>
    Friend Function GetImageBackgroundTextCheck() As System.Windows.Forms.RadioButton
        Return RadioButton_UC
    End Function

    ''' <summary>Key 513161068 = extraFlagB = center_bg, which repeats the stamp down a column (OverlayAtPosition)</summary>
    Friend Function GetImageOptionCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_TiledVertically
    End Function

    ''' <summary>Text hj between WatermarkEffect (hh) and WatermarkProfiles (hk); enabled for image/text/3D text, not cross/effect</summary>
    Friend Function GetImageOptionsGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_WatermarkLocation
    End Function

    ''' <summary>Run lock lists Emboss, this, Border: chisel is otherwise missing from it</summary>
    Friend Function GetImageWatermarkOption() As System.Windows.Forms.CheckBox
        Return CheckBox_Chisel
    End Function

    Friend Function GetInvert3DCheckBox() As System.Windows.Forms.CheckBox
        Return CheckBox_Invert3D
    End Function

    Friend Function GetItalicCheckBox() As System.Windows.Forms.CheckBox
        Return CheckBox_Italic
    End Function

    ''' <summary>Key 513148895 (text mh after UseText3D mg); 8.vb: key colour sampled from the watermark at (1,1)</summary>
    Friend Function GetJpegFormatRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_WatermarkTransperancy
    End Function

    ''' <summary>Locked with the two other transparency radios; wizard sets this default</summary>
    Friend Function GetMetadataRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_UseImageTransperancy
    End Function

    ''' <summary>Key 513149345 (bgs, between Border and ClearSourceList) = Outline effect; same as WatermarkBehind_BorderAroundCheckbox</summary>
    Friend Function GetMultilineCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_Chisel
    End Function

    ''' <summary>Global key 513149263 (bgt)</summary>
    Friend Function GetOptionCheckBox() As System.Windows.Forms.CheckBox
        Return CheckBox_ClearSourceList
    End Function

    ''' <summary>Text ha shared by the three preview groups (GetAdvancedGroup = Preview3); first of them</summary>
    Friend Function GetOptionsGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_Preview
    End Function

    ''' <summary>Key 513158751; wizard CenterLeft</summary>
    Friend Function GetPercentRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_CL
    End Function

    ''' <summary>Key 513158505; wizard UpperLeft; first style handler</summary>
    Friend Function GetPixelRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_UL
    End Function

    ''' <summary>Type key 513148750 (text mb); shows GroupBox_Effect / SimpleUseEffect</summary>
    Friend Function GetRadioButton1() As System.Windows.Forms.RadioButton
        Return RadioButton_UseEffect
    End Function

    ''' <summary>Type key 513148632 (text ma); shows the cross groups</summary>
    Friend Function GetRadioButton2() As System.Windows.Forms.RadioButton
        Return RadioButton_UseCross
    End Function

    ''' <summary>Type key 513148570 (text mc); shows the image groups and loads the watermark image</summary>
    Friend Function GetRadioButton3() As System.Windows.Forms.RadioButton
        Return RadioButton_UseImage
    End Function

    ''' <summary>Output key 513158572 (text lv); pairs with KeepDPI</summary>
    Friend Function GetRadioButton34() As System.Windows.Forms.RadioButton
        Return RadioButton_SetDPI
    End Function

    ''' <summary>Output key 513158695 (text lq between ImageWatermarkInPixel lp and LC); default of the pair</summary>
    Friend Function GetRadioButton38() As System.Windows.Forms.RadioButton
        Return RadioButton_KeepDPI
    End Function

    ''' <summary>Type key 513148531 (text mf); default type; wizard sets it</summary>
    Friend Function GetRadioButton4() As System.Windows.Forms.RadioButton
        Return RadioButton_UseText
    End Function

    ''' <summary>Output key 513158485 (text lw, after SetDPI); pairs with Overwrite</summary>
    Friend Function GetRadioButton52() As System.Windows.Forms.RadioButton
        Return RadioButton_Skip
    End Function

    ''' <summary>Output key 513158536 (text lu, after LR); default of the pair</summary>
    Friend Function GetRadioButton58() As System.Windows.Forms.RadioButton
        Return RadioButton_Overwrite
    End Function

    ''' <summary>Output key 513158805 (text lk); resize runs in preMarking only with it</summary>
    Friend Function GetRadioButton66() As System.Windows.Forms.RadioButton
        Return RadioButton_BeforeWatermarking
    End Function

    ''' <summary>Output key 513158905 (text lj)</summary>
    Friend Function GetRadioButton68() As System.Windows.Forms.RadioButton
        Return RadioButton_AfterWatermarking
    End Function

    ''' <summary>Key 513149400 (bgn, first CheckBox_ text); 8.vb takes the tiled 3D overlay path; enables Invert3D</summary>
    Friend Function GetReplaceExistingCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_3D
    End Function

    ''' <summary>Run lock lists it right after GrayScaleOutput; the grayscale-watermark box is otherwise not locked</summary>
    Friend Function GetScriptOption() As System.Windows.Forms.CheckBox
        Return CheckBox_GrayScaleWatermarkImage
    End Function

    ''' <summary>Key 513160973 = extraFlagA = repeat_bg, which repeats the stamp along a row (OverlayAtPosition)</summary>
    Friend Function GetShadowCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_TiledHorizontally
    End Function

    ''' <summary>A guess: only .Enabled in run lock next to the source options and ListView_Sources</summary>
    Friend Function GetSourceOption1() As System.Windows.Forms.Button
        Return Button_AddSourceDir
    End Function

    ''' <summary>A guess: second source-tab button never locked otherwise</summary>
    Friend Function GetSourceOption2() As System.Windows.Forms.Button
        Return Button_RemoveAll
    End Function

    ''' <summary>Key 513158646; wizard LowerLeft</summary>
    Friend Function GetStretchRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_LL
    End Function

    ''' <summary>Text ha shared by the three preview groups; second of them</summary>
    Friend Function GetTextOptionsGroup() As System.Windows.Forms.GroupBox
        Return GroupBox_Preview2
    End Function

    ''' <summary>Loads key 513158724, the CR position key</summary>
    Friend Function GetTextOutlineCheck() As System.Windows.Forms.RadioButton
        Return RadioButton_CR
    End Function

    ''' <summary>Watermark key 513149386 (bgo); adds the watermark text to the JPEG comment; JPEG-only</summary>
    Friend Function GetTileCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_AddToEXIFComment
    End Function

    ''' <summary>Key 513158422; wizard UpperRight</summary>
    Friend Function GetTiledRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_UR
    End Function

    ''' <summary>Wizard UpperCenter</summary>
    Friend Function GetTopCenterRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_UC
    End Function

    ''' <summary>Key 513158601; wizard LowerCenter</summary>
    Friend Function GetTopLeftRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_LC
    End Function

    ''' <summary>Key 513158834; wizard CenterCenter</summary>
    Friend Function GetTopRightRadio() As System.Windows.Forms.RadioButton
        Return RadioButton_CC
    End Function

    Friend Function GetUnderlinedCheckBox() As System.Windows.Forms.CheckBox
        Return CheckBox_Underlined
    End Function

    ''' <summary>Run lock toggles it with TextBox1 and GetNumericUpDown124, the rename trio (as GetFolderTextBox)</summary>
    Friend Function GetUploadOption() As System.Windows.Forms.TextBox
        Return TextBox_NewFilename
    End Function

    ''' <summary>Watermark key 512104889 makes the overlay grayscale (8.vb)</summary>
    Friend Function GetXYResizeCheck() As System.Windows.Forms.CheckBox
        Return CheckBox_GrayScaleWatermarkImage
    End Function

    ''' <summary>Items are the 513147143 (watermark) entries; selection becomes _selectedWatermark</summary>
    Friend ReadOnly Property OutputFolderCheckedListBox() As System.Windows.Forms.CheckedListBox
        Get
            Return ListBox_WatermarkProfiles
        End Get
    End Property

    ''' <summary>Watermark key 513158671 (text lp after InPct lo)</summary>
    Friend ReadOnly Property RadioButton1() As System.Windows.Forms.RadioButton
        Get
            Return RadioButton_ImageWatermarkInPixel
        End Get
    End Property

    ''' <summary>Watermark key 513158769 (text lo); 8.vb sizes the overlay in percent; default of the pair</summary>
    Friend ReadOnly Property RadioButton2() As System.Windows.Forms.RadioButton
        Get
            Return RadioButton_ImageWatermarkInPct
        End Get
    End Property

    ''' <summary>Checked when key 512112557 is set; then ApplyTextWatermark takes a point size</summary>
    Friend ReadOnly Property RadioButton3() As System.Windows.Forms.RadioButton
        Get
            Return RadioButton_SizeInPt
        End Get
    End Property

    ''' <summary>Checked when key 512112557 is not set; then ApplyFittedTextWatermark fits a percentage</summary>
    Friend ReadOnly Property RadioButton4() As System.Windows.Forms.RadioButton
        Get
            Return RadioButton_SizeInPct
        End Get
    End Property

    ''' <summary>Type key 513158403 (text mg); hides border/antialias/colour controls, shows Dented</summary>
    Friend ReadOnly Property RadioButton5() As System.Windows.Forms.RadioButton
        Get
            Return RadioButton_UseText3D
        End Get
    End Property

    ''' <summary>Key 513149345 (text bgs); exclusive with emboss and border</summary>
    Friend ReadOnly Property WatermarkBehind_BorderAroundCheckbox() As System.Windows.Forms.CheckBox
        Get
            Return CheckBox_Chisel
        End Get
    End Property

    ''' <summary>Enabled with Destination and OutputFormat when an output entry is selected; the other options group loaded from it</summary>
    Friend ReadOnly Property groupbox_folder_options() As System.Windows.Forms.GroupBox
        Get
            Return GroupBox_ResizeImages
        End Get
    End Property

End Class
End Namespace
