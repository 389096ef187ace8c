Namespace eg
Partial Public Class WatermarkImage_MainForm

    ''' <summary>No declared label fits these two; the layout creates them (see extras).</summary>
    Friend WithEvents Label_RunCancelWarning As System.Windows.Forms.Label
    Friend WithEvents Label_LogExplained As System.Windows.Forms.Label

    ''' <summary>MenuItemNN follow the declaration order of the menu items (01-03 Help, About, Registration).</summary>
    Friend Function GetMenuItem01() As System.Windows.Forms.ToolStripMenuItem
        Return HelpToolStripMenuItem
    End Function

    ''' <summary>Declaration order, between Help and Registration.</summary>
    Friend Function GetMenuItem02() As System.Windows.Forms.ToolStripMenuItem
        Return AboutToolStripMenuItem
    End Function

    Friend Function GetMenuItem03() As System.Windows.Forms.ToolStripMenuItem
        Return RegistrationToolStripMenuItem
    End Function

    ''' <summary>Parent of the language items; takes the checked language's flag image.</summary>
    Friend Function GetMenuItem04() As System.Windows.Forms.ToolStripMenuItem
        Return SelectLanguageToolStripMenuItem1
    End Function

    ''' <summary>05-13 are the nine languages declared after SelectLanguage.</summary>
    Friend Function GetMenuItem05() As System.Windows.Forms.ToolStripMenuItem
        Return DanskToolStripMenuItem
    End Function

    ''' <summary>Checked for the empty (default) language value.</summary>
    Friend Function GetMenuItem06() As System.Windows.Forms.ToolStripMenuItem
        Return EnglishToolStripMenuItem
    End Function

    Friend Function GetMenuItem07() As System.Windows.Forms.ToolStripMenuItem
        Return ItalianoToolStripMenuItem
    End Function

    Friend Function GetMenuItem08() As System.Windows.Forms.ToolStripMenuItem
        Return DeutchToolStripMenuItem
    End Function

    Friend Function GetMenuItem09() As System.Windows.Forms.ToolStripMenuItem
        Return EspanolToolStripMenuItem
    End Function

    Friend Function GetMenuItem10() As System.Windows.Forms.ToolStripMenuItem
        Return NederlandsToolStripMenuItem
    End Function

    Friend Function GetMenuItem11() As System.Windows.Forms.ToolStripMenuItem
        Return FrançaisToolStripMenuItem
    End Function

    Friend Function GetMenuItem12() As System.Windows.Forms.ToolStripMenuItem
        Return IndonesiaToolStripMenuItem
    End Function

    Friend Function GetMenuItem13() As System.Windows.Forms.ToolStripMenuItem
        Return PortuguesToolStripMenuItem
    End Function

    ''' <summary>14-19 are the six File items; texts jz..ke sort File, Exit, New, Open, Save, SaveAs.</summary>
    Friend Function GetMenuItem14() As System.Windows.Forms.ToolStripMenuItem
        Return FileToolStripMenuItem
    End Function

    Friend Function GetMenuItem15() As System.Windows.Forms.ToolStripMenuItem
        Return NewToolStripMenuItem
    End Function

    Friend Function GetMenuItem16() As System.Windows.Forms.ToolStripMenuItem
        Return OpenToolStripMenuItem
    End Function

    Friend Function GetMenuItem17() As System.Windows.Forms.ToolStripMenuItem
        Return SaveToolStripMenuItem
    End Function

    Friend Function GetMenuItem18() As System.Windows.Forms.ToolStripMenuItem
        Return SaveAsToolStripMenuItem
    End Function

    ''' <summary>Declaration order; its text (ka) sorts right after File's.</summary>
    Friend Function GetMenuItem19() As System.Windows.Forms.ToolStripMenuItem
        Return ExitToolStripMenuItem
    End Function

    ''' <summary>20-26 are the seven languages declared after Exit.</summary>
    Friend Function GetMenuItem20() As System.Windows.Forms.ToolStripMenuItem
        Return ChineseToolStripMenuItem
    End Function

    Friend Function GetMenuItem21() As System.Windows.Forms.ToolStripMenuItem
        Return PortuguesBrazilianToolStripMenuItem
    End Function

    Friend Function GetMenuItem22() As System.Windows.Forms.ToolStripMenuItem
        Return ChineseTraditionelToolStripMenuItem
    End Function

    Friend Function GetMenuItem23() As System.Windows.Forms.ToolStripMenuItem
        Return HungarianToolStripMenuItem
    End Function

    Friend Function GetMenuItem24() As System.Windows.Forms.ToolStripMenuItem
        Return RussianToolStripMenuItem
    End Function

    Friend Function GetMenuItem25() As System.Windows.Forms.ToolStripMenuItem
        Return JapaneseToolStripMenuItem
    End Function

    Friend Function GetMenuItem26() As System.Windows.Forms.ToolStripMenuItem
        Return CzechToolStripMenuItem
    End Function

    ''' <summary>Non-language item declared after Czech, gets a menu text.</summary>
    Friend Function GetMenuItem27() As System.Windows.Forms.ToolStripMenuItem
        Return HelpToolStripMenuItemHelp
    End Function

    Friend Function GetMenuItem28() As System.Windows.Forms.ToolStripMenuItem
        Return RomaniaToolStripMenuItem
    End Function

    Friend Function GetMenuItem29() As System.Windows.Forms.ToolStripMenuItem
        Return FinnishToolStripMenuItem
    End Function

    ''' <summary>Non-language item declared after Finnish, gets a menu text.</summary>
    Friend Function GetMenuItem30() As System.Windows.Forms.ToolStripMenuItem
        Return WatermarkImagesToolStripMenuItem
    End Function

    Friend Function GetMenuItem31() As System.Windows.Forms.ToolStripMenuItem
        Return VietnameseToolStripMenuItem
    End Function

    Friend Function GetMenuItem32() As System.Windows.Forms.ToolStripMenuItem
        Return ArmenianToolStripMenuItem
    End Function

    Friend Function GetMenuItem33() As System.Windows.Forms.ToolStripMenuItem
        Return FarsiToolStripMenuItem
    End Function

    Friend Function GetMenuItem34() As System.Windows.Forms.ToolStripMenuItem
        Return SerbianToolStripMenuItem
    End Function

    Friend Function GetMenuItem35() As System.Windows.Forms.ToolStripMenuItem
        Return HebrewToolStripMenuItem
    End Function

    Friend Function GetMenuItem36() As System.Windows.Forms.ToolStripMenuItem
        Return PolishToolStripMenuItem
    End Function

    ''' <summary>Licence state text and icon; declared between Polish and Swedish.</summary>
    Friend Function GetMenuItem37() As System.Windows.Forms.ToolStripMenuItem
        Return ToolStripMenuItem_Register2
    End Function

    Friend Function GetMenuItem38() As System.Windows.Forms.ToolStripMenuItem
        Return SwedishToolStripMenuItem
    End Function

    Friend Function GetMenuItem39() As System.Windows.Forms.ToolStripMenuItem
        Return TurkishToolStripMenuItem
    End Function

    Friend Function GetMenuItem40() As System.Windows.Forms.ToolStripMenuItem
        Return SlovakToolStripMenuItem
    End Function

    Friend Function GetMenuItem41() As System.Windows.Forms.ToolStripMenuItem
        Return LithuanianToolStripMenuItem
    End Function

    ''' <summary>Non-language item declared after Lithuanian.</summary>
    Friend Function GetMenuItem42() As System.Windows.Forms.ToolStripMenuItem
        Return EmailSupportToolStripMenuItem
    End Function

    Friend Function GetMenuItem43() As System.Windows.Forms.ToolStripMenuItem
        Return NorskToolStripMenuItem
    End Function

    ''' <summary>Upgrade/buy text, shown only for the free version.</summary>
    Friend Function GetMenuItem44() As System.Windows.Forms.ToolStripMenuItem
        Return UpgradeToThePROVersionToolStripMenuItem
    End Function

    Friend Function GetMenuItem45() As System.Windows.Forms.ToolStripMenuItem
        Return GreekToolStripMenuItem
    End Function

    ''' <summary>Even numbers run in declaration order (ListBox108=LogErrorText_ListBox, 110, 112).</summary>
    Friend Function GetToolStripMenuItem110() As System.Windows.Forms.ToolStripMenuItem
        Return UkranianToolStripMenuItem
    End Function

    ''' <summary>Declared after Ukranian.</summary>
    Friend Function GetToolStripMenuItem112() As System.Windows.Forms.ToolStripMenuItem
        Return KoreanToolStripMenuItem
    End Function

    Friend Function GetArabicMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return ArabicToolStripMenuItem
    End Function

    ''' <summary>Remaining text-bearing menu item; its text (jx) sorts before EmailSupport's.</summary>
    Friend ReadOnly Property ToolStripMenuItem2() As System.Windows.Forms.ToolStripMenuItem
        Get
            Return CheckForUpdatesToolStripMenuItem
        End Get
    End Property

    ''' <summary>Remaining text-bearing menu item; text (kk) sorts just before WatermarkImages'.</summary>
    Friend ReadOnly Property ToolStripMenuItem3() As System.Windows.Forms.ToolStripMenuItem
        Get
            Return WatchInstructionalvideoToolStripMenuItem
        End Get
    End Property

    ''' <summary>Path of the preview image (first Label declared).</summary>
    Friend Function GetLabel1() As System.Windows.Forms.Label
        Return Label_PreviewImage
    End Function

    ''' <summary>Always set to the same preview path as GetLabel1.</summary>
    Friend Function GetOutputFolderLabel() As System.Windows.Forms.Label
        Return Label_PreviewImage2
    End Function

    ''' <summary>Third copy of the preview path (even numbering: PictureBox6=PictureBox_Preview3).</summary>
    Friend Function GetLabel2() As System.Windows.Forms.Label
        Return Label_PreviewImage3
    End Function

    ''' <summary>Per-kind label count 3; text ij sorts after ImageBorderTransparency's.</summary>
    Friend Function GetLabel3() As System.Windows.Forms.Label
        Return Label_ImagesToWatermark
    End Function

    ''' <summary>Per-kind count 4; text bkr sorts right after AddCounterValue's.</summary>
    Friend Function GetLabel4() As System.Windows.Forms.Label
        Return Label_AddSource
    End Function

    ''' <summary>Licence state text, copied to Label12 and Label10.</summary>
    Friend Function GetLabel5() As System.Windows.Forms.Label
        Return Label_RegisteredVersion
    End Function

    ''' <summary>Version appended.</summary>
    Friend Function GetLabel6() As System.Windows.Forms.Label
        Return Label_SoftwareVersion
    End Function

    ''' <summary>Per-kind count 7; text ii.</summary>
    Friend Function GetLabel7() As System.Windows.Forms.Label
        Return Label_ImageBorderTransparency
    End Function

    ''' <summary>Per-kind count 8; copies the text of the border width label beside it.</summary>
    Friend Function GetLabel8() As System.Windows.Forms.Label
        Return Label_Pixel3
    End Function

    ''' <summary>Copy of Label5 (even numbering 10).</summary>
    Friend Function GetLabel10() As System.Windows.Forms.Label
        Return Label_RegisteredVersion3
    End Function

    ''' <summary>Per-kind count 11; text io.</summary>
    Friend Function GetLabel11() As System.Windows.Forms.Label
        Return Label_OutputBorderWidth
    End Function

    ''' <summary>Copy of Label5 (per-kind 12).</summary>
    Friend Function GetLabel12() As System.Windows.Forms.Label
        Return Label_RegisteredVersion2
    End Function

    ''' <summary>Version appended (per-kind 13).</summary>
    Friend Function GetLabel13() As System.Windows.Forms.Label
        Return Label_SoftwareVersion2
    End Function

    ''' <summary>Per-kind count 14; text ji.</summary>
    Friend Function GetLabel14() As System.Windows.Forms.Label
        Return Label_WatermarksExplained
    End Function

    ''' <summary>Version appended; third version label (even 14, renamed on clash).</summary>
    Friend Function GetLabel142() As System.Windows.Forms.Label
        Return Label_SoftwareVersion3
    End Function

    ''' <summary>Per-kind 16; text ik sorts just before IncrementCounterValue's (il).</summary>
    Friend Function GetLabel16() As System.Windows.Forms.Label
        Return Label_IncrementCounter
    End Function

    ''' <summary>Per-kind 17; text bkv.</summary>
    Friend Function GetLabel17() As System.Windows.Forms.Label
        Return Label_CounterValue
    End Function

    ''' <summary>Hidden with the border controls in 3D-text mode; per-kind 18.</summary>
    Friend Function GetLabel18() As System.Windows.Forms.Label
        Return Label_TextBorderWidth
    End Function

    ''' <summary>Per-kind 19; shares text jj with the width label.</summary>
    Friend Function GetLabel19() As System.Windows.Forms.Label
        Return Label_WidthInPct2
    End Function

    ''' <summary>Per-kind 2 (renamed on clash); text iv sorts between Pixel and RenameFileName.</summary>
    Friend Function GetLabel22() As System.Windows.Forms.Label
        Return Label_RemoveSelectedSource
    End Function

    ''' <summary>Even numbering 42 (NumericUpDown40=quality).</summary>
    Friend Function GetLabel42() As System.Windows.Forms.Label
        Return Label_OutputQuality
    End Function

    ''' <summary>Even numbering 48 (ComboBox44=format).</summary>
    Friend Function GetLabel48() As System.Windows.Forms.Label
        Return Label_OutputFormat
    End Function

    ''' <summary>Even numbering 54.</summary>
    Friend Function GetLabel54() As System.Windows.Forms.Label
        Return Label_DestinationOverwriteRename
    End Function

    ''' <summary>Even numbering 70.</summary>
    Friend Function GetLabel70() As System.Windows.Forms.Label
        Return Label_Pixel
    End Function

    ''' <summary>Even numbering 74 (TextBox72).</summary>
    Friend Function GetLabel74() As System.Windows.Forms.Label
        Return Label_ResizeHeight
    End Function

    ''' <summary>Even numbering 78 (TextBox76).</summary>
    Friend Function GetLabel78() As System.Windows.Forms.Label
        Return Label_ResizeWidth
    End Function

    ''' <summary>File counts during the run; even 90.</summary>
    Friend Function GetLabel90() As System.Windows.Forms.Label
        Return Label_MainProgressStatus
    End Function

    ''' <summary>Even 92 (ProgressBar94).</summary>
    Friend Function GetLabel92() As System.Windows.Forms.Label
        Return Label_TotalProgress
    End Function

    ''' <summary>Even 116.</summary>
    Friend Function GetLabel116() As System.Windows.Forms.Label
        Return Label_IncrementCounterValue
    End Function

    ''' <summary>Even 118.</summary>
    Friend Function GetLabel118() As System.Windows.Forms.Label
        Return Label_AddCounterValue
    End Function

    ''' <summary>Even 120.</summary>
    Friend Function GetLabel120() As System.Windows.Forms.Label
        Return Label_RenameFileName
    End Function

    ''' <summary>Shows the file being worked on.</summary>
    Friend Function GetWorkingOnLabel() As System.Windows.Forms.Label
        Return Label_WorkingOn
    End Function

    ''' <summary>Text names the checked position radio.</summary>
    Friend Function GetShadowLabel() As System.Windows.Forms.Label
        Return Label_SelectedLocation
    End Function

    ''' <summary>Preview ready/error status, red on error.</summary>
    Friend Function GetFontLabel() As System.Windows.Forms.Label
        Return Label_GeneratingPreview
    End Function

    ''' <summary>Second preview status label, set with GetFontLabel.</summary>
    Friend ReadOnly Property Label1() As System.Windows.Forms.Label
        Get
            Return Label_GeneratingPreview1
        End Get
    End Property

    ''' <summary>Text bkp is the first Label text, before AddCounterValue's.</summary>
    Friend Function GetMarginLabel() As System.Windows.Forms.Label
        Return Label_3DOffset
    End Function

    ''' <summary>Text bks sorts between AddSource and CounterValue.</summary>
    Friend Function GetImagePathLabel() As System.Windows.Forms.Label
        Return Label_Angle
    End Function

    ''' <summary>Text bku sorts between Angle and CounterValue; Pixel3 copies it.</summary>
    Friend Function GetFfmpegPathLabel() As System.Windows.Forms.Label
        Return Label_BorderWidthPct
    End Function

    ''' <summary>Text bkw sorts between CounterValue and DestinationOverwriteRename.</summary>
    Friend Function GetFormatLabel() As System.Windows.Forms.Label
        Return Label_CrossLineWidth
    End Function

    ''' <summary>Text bkz sorts right after DestinationOverwriteRename.</summary>
    Friend Function GetFillSpaceLabel() As System.Windows.Forms.Label
        Return Label_EnterText
    End Function

    ''' <summary>Turned red when a text watermark has no text.</summary>
    Friend ReadOnly Property label_watermark_text() As System.Windows.Forms.Label
        Get
            Return Label_EnterText
        End Get
    End Property

    ''' <summary>Text bla sorts between EnterText and GeneratingPreview.</summary>
    Friend Function GetImageScaleLabel() As System.Windows.Forms.Label
        Return Label_Font
    End Function

    ''' <summary>Text ih sorts between GeneratingPreview and ImageBorderTransparency.</summary>
    Friend Function GetQualityLabel() As System.Windows.Forms.Label
        Return Label_Horizontal
    End Function

    ''' <summary>Text ip sorts between OutputBorderWidth and OutputFormat.</summary>
    Friend Function GetInfoLabel() As System.Windows.Forms.Label
        Return Label_OutputExplained
    End Function

    ''' <summary>Text iu sorts between Pixel and RemoveSelectedSource.</summary>
    Friend Function GetRotationLabel() As System.Windows.Forms.Label
        Return Label_RelativeOffset
    End Function

    ''' <summary>Text jf sorts between TotalProgress and WatermarkSelectImage.</summary>
    Friend Function GetSizeLabel() As System.Windows.Forms.Label
        Return Label_TransparencyPct
    End Function

    ''' <summary>Text jg sorts between TransparencyPct and WatermarkSelectImage.</summary>
    Friend Function GetOpacityLabel() As System.Windows.Forms.Label
        Return Label_Vertical
    End Function

    ''' <summary>Turned red when an image watermark has no file.</summary>
    Friend Function GetNameLabel() As System.Windows.Forms.Label
        Return Label_WatermarkSelectImage
    End Function

    ''' <summary>Text iz sorts after ResizeWidth; the heading over the run button.</summary>
    Friend ReadOnly Property Label2() As System.Windows.Forms.Label
        Get
            Return Label_RunCancelHeading
        End Get
    End Property

    ''' <summary>Label of the start button, red while no images are listed.</summary>
    Friend ReadOnly Property label_startbutton_action() As System.Windows.Forms.Label
        Get
            Return Label_RunCancelHeading
        End Get
    End Property

    ''' <summary>First fault message under the run button.</summary>
    Friend Function GetAdvancedLabel() As System.Windows.Forms.Label
        Return Label_RunCancel2
    End Function

    ''' <summary>"more info" hint under the fault message.</summary>
    Friend Function GetHintLabel() As System.Windows.Forms.Label
        Return Label_RunCancel3
    End Function

    ''' <summary>List of entries with faults; no declared label left there.</summary>
    Friend Function GetWarningLabel() As System.Windows.Forms.Label
        Return Label_RunCancelWarning
    End Function

    ''' <summary>Text jt sorts among the Log tab texts, which has no label.</summary>
    Friend Function GetMirrorHelpLabel() As System.Windows.Forms.Label
        Return Label_LogExplained
    End Function

    ''' <summary>Run/Cancel text during the batch (texts bfz/bga/bgb sort after RemoveSource).</summary>
    Friend Function GetStatusLabel() As System.Windows.Forms.Button
        Return Button_RunCancel
    End Function

    ''' <summary>Text bfy sorts between RemoveSource and the run/cancel texts.</summary>
    Friend Function GetResizePercentLabel() As System.Windows.Forms.Button
        Return Button_RunCancel
    End Function

    ''' <summary>Text bfj is the first Button text (before the colour buttons bfl/bfm/bfo).</summary>
    Friend Function GetLoadPreviewLabel() As System.Windows.Forms.Button
        Return Button_AddSourceDir
    End Function

    ''' <summary>Text bfk, second Button text.</summary>
    Friend Function GetWatermarkPreviewLabel() As System.Windows.Forms.Button
        Return Button_AddSourceFile
    End Function

    ''' <summary>Text bfn sorts between ChangeTextColor and CrossColor.</summary>
    Friend Function GetFeaturesLabel() As System.Windows.Forms.Button
        Return Button_ClearPreview
    End Function

    ''' <summary>Same text (bfw) as Button7, the other remove-all button.</summary>
    Friend Function GetKeywordsLabel() As System.Windows.Forms.Button
        Return Button_SimpleRemoveAll
    End Function

    ''' <summary>Text bgs: the nine CheckBox texts before EXIFRotate (36) sort 3D..Emboss, Bold=CheckBox4.</summary>
    Friend Function GetVerticalIntervalLabel() As System.Windows.Forms.CheckBox
        Return CheckBox_Chisel
    End Function

    ''' <summary>Text bgu, same run as above.</summary>
    Friend Function GetRenameLabel() As System.Windows.Forms.CheckBox
        Return CheckBox_Dented
    End Function

    ''' <summary>Text bha sorts after Invert3D, before KeepEXIF (46).</summary>
    Friend Function GetPerspectiveLabel() As System.Windows.Forms.CheckBox
        Return CheckBox_Italic
    End Function

    ''' <summary>Text bhm, resource 513161068: the key of the vertical tile box (GetImageOptionCheck).</summary>
    Friend Function GetDeleteOnHostLabel() As System.Windows.Forms.CheckBox
        Return CheckBox_TiledVertically
    End Function

    ''' <summary>Text hi sorts among GroupBox texts.</summary>
    Friend Function GetLoadPreviewHintLabel() As System.Windows.Forms.GroupBox
        Return GroupBox_TextCounter
    End Function

End Class
End Namespace
