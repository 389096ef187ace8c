Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ' Builds every control of the form. The texts come at run time from LocalizedResources.
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me.ToolTip1 = New ToolTip(Me._components)
        Me.OpenFileDialog_Input = New OpenFileDialog
        Me.SaveFileDialog_Preview = New SaveFileDialog
        Me.SaveFileDialog_Setup = New SaveFileDialog
        Me.MenuStrip1 = New MenuStrip With {.Name = "MenuStrip1", .Dock = DockStyle.Top}
        Me.FileToolStripMenuItem = New ToolStripMenuItem With {.Name = "FileToolStripMenuItem"}
        Me.NewToolStripMenuItem = New ToolStripMenuItem With {.Name = "NewToolStripMenuItem"}
        Me.OpenToolStripMenuItem = New ToolStripMenuItem With {.Name = "OpenToolStripMenuItem"}
        Me.toolStripSeparator = New ToolStripSeparator With {.Name = "toolStripSeparator"}
        Me.SaveToolStripMenuItem = New ToolStripMenuItem With {.Name = "SaveToolStripMenuItem"}
        Me.SaveAsToolStripMenuItem = New ToolStripMenuItem With {.Name = "SaveAsToolStripMenuItem"}
        Me.toolStripSeparator1 = New ToolStripSeparator With {.Name = "toolStripSeparator1"}
        Me.WatermarkImagesToolStripMenuItem = New ToolStripMenuItem With {.Name = "WatermarkImagesToolStripMenuItem"}
        Me.SwitchInterfaceModeToolStripMenuItem = New ToolStripMenuItem With {.Name = "SwitchInterfaceModeToolStripMenuItem"}
        Me.ToolStripSeparator2 = New ToolStripSeparator With {.Name = "ToolStripSeparator2"}
        Me.ExitToolStripMenuItem = New ToolStripMenuItem With {.Name = "ExitToolStripMenuItem"}
        Me.SelectLanguageToolStripMenuItem1 = New ToolStripMenuItem With {.Name = "SelectLanguageToolStripMenuItem1", .Text = "Language"}
        Me.EnglishToolStripMenuItem = New ToolStripMenuItem With {.Name = "EnglishToolStripMenuItem", .Text = "English"}
        Me.ArabicToolStripMenuItem = New ToolStripMenuItem With {.Name = "ArabicToolStripMenuItem", .Text = "Arabic"}
        Me.ArmenianToolStripMenuItem = New ToolStripMenuItem With {.Name = "ArmenianToolStripMenuItem", .Text = "Armenian"}
        Me.ChineseToolStripMenuItem = New ToolStripMenuItem With {.Name = "ChineseToolStripMenuItem", .Text = "Chinese"}
        Me.ChineseTraditionelToolStripMenuItem = New ToolStripMenuItem With {.Name = "ChineseTraditionelToolStripMenuItem", .Text = "Chinese Traditional"}
        Me.CzechToolStripMenuItem = New ToolStripMenuItem With {.Name = "CzechToolStripMenuItem", .Text = "Czech"}
        Me.DanskToolStripMenuItem = New ToolStripMenuItem With {.Name = "DanskToolStripMenuItem", .Text = "Dansk"}
        Me.DeutchToolStripMenuItem = New ToolStripMenuItem With {.Name = "DeutchToolStripMenuItem", .Text = "Deutsch"}
        Me.EspanolToolStripMenuItem = New ToolStripMenuItem With {.Name = "EspanolToolStripMenuItem", .Text = "Español"}
        Me.FarsiToolStripMenuItem = New ToolStripMenuItem With {.Name = "FarsiToolStripMenuItem", .Text = "Farsi"}
        Me.FinnishToolStripMenuItem = New ToolStripMenuItem With {.Name = "FinnishToolStripMenuItem", .Text = "Finnish"}
        Me.FrançaisToolStripMenuItem = New ToolStripMenuItem With {.Name = "FrançaisToolStripMenuItem", .Text = "Français"}
        Me.GreekToolStripMenuItem = New ToolStripMenuItem With {.Name = "GreekToolStripMenuItem", .Text = "Greek"}
        Me.HebrewToolStripMenuItem = New ToolStripMenuItem With {.Name = "HebrewToolStripMenuItem", .Text = "Hebrew"}
        Me.HungarianToolStripMenuItem = New ToolStripMenuItem With {.Name = "HungarianToolStripMenuItem", .Text = "Hungarian"}
        Me.IndonesiaToolStripMenuItem = New ToolStripMenuItem With {.Name = "IndonesiaToolStripMenuItem", .Text = "Indonesia"}
        Me.ItalianoToolStripMenuItem = New ToolStripMenuItem With {.Name = "ItalianoToolStripMenuItem", .Text = "Italiano"}
        Me.JapaneseToolStripMenuItem = New ToolStripMenuItem With {.Name = "JapaneseToolStripMenuItem", .Text = "Japanese"}
        Me.KoreanToolStripMenuItem = New ToolStripMenuItem With {.Name = "KoreanToolStripMenuItem", .Text = "Korean"}
        Me.LithuanianToolStripMenuItem = New ToolStripMenuItem With {.Name = "LithuanianToolStripMenuItem", .Text = "Lithuanian"}
        Me.NederlandsToolStripMenuItem = New ToolStripMenuItem With {.Name = "NederlandsToolStripMenuItem", .Text = "Nederlands"}
        Me.NorskToolStripMenuItem = New ToolStripMenuItem With {.Name = "NorskToolStripMenuItem", .Text = "Norsk"}
        Me.PolishToolStripMenuItem = New ToolStripMenuItem With {.Name = "PolishToolStripMenuItem", .Text = "Polish"}
        Me.PortuguesToolStripMenuItem = New ToolStripMenuItem With {.Name = "PortuguesToolStripMenuItem", .Text = "Português"}
        Me.PortuguesBrazilianToolStripMenuItem = New ToolStripMenuItem With {.Name = "PortuguesBrazilianToolStripMenuItem", .Text = "Português Brazilian"}
        Me.RomaniaToolStripMenuItem = New ToolStripMenuItem With {.Name = "RomaniaToolStripMenuItem", .Text = "Romania"}
        Me.RussianToolStripMenuItem = New ToolStripMenuItem With {.Name = "RussianToolStripMenuItem", .Text = "Russian"}
        Me.SerbianToolStripMenuItem = New ToolStripMenuItem With {.Name = "SerbianToolStripMenuItem", .Text = "Serbian"}
        Me.SlovakToolStripMenuItem = New ToolStripMenuItem With {.Name = "SlovakToolStripMenuItem", .Text = "Slovak"}
        Me.SwedishToolStripMenuItem = New ToolStripMenuItem With {.Name = "SwedishToolStripMenuItem", .Text = "Swedish"}
        Me.TurkishToolStripMenuItem = New ToolStripMenuItem With {.Name = "TurkishToolStripMenuItem", .Text = "Turkish"}
        Me.UkranianToolStripMenuItem = New ToolStripMenuItem With {.Name = "UkranianToolStripMenuItem", .Text = "Ukrainian"}
        Me.VietnameseToolStripMenuItem = New ToolStripMenuItem With {.Name = "VietnameseToolStripMenuItem", .Text = "Vietnamese"}
        Me.HelpToolStripMenuItem = New ToolStripMenuItem With {.Name = "HelpToolStripMenuItem"}
        Me.HelpToolStripMenuItemHelp = New ToolStripMenuItem With {.Name = "HelpToolStripMenuItemHelp"}
        Me.WatchInstructionalvideoToolStripMenuItem = New ToolStripMenuItem With {.Name = "WatchInstructionalvideoToolStripMenuItem"}
        Me.EmailSupportToolStripMenuItem = New ToolStripMenuItem With {.Name = "EmailSupportToolStripMenuItem"}
        Me.ToolStripSeparator3 = New ToolStripSeparator With {.Name = "ToolStripSeparator3"}
        Me.CheckForUpdatesToolStripMenuItem = New ToolStripMenuItem With {.Name = "CheckForUpdatesToolStripMenuItem"}
        Me.ToolStripSeparator4 = New ToolStripSeparator With {.Name = "ToolStripSeparator4"}
        Me.RegistrationToolStripMenuItem = New ToolStripMenuItem With {.Name = "RegistrationToolStripMenuItem"}
        Me.UpgradeToThePROVersionToolStripMenuItem = New ToolStripMenuItem With {.Name = "UpgradeToThePROVersionToolStripMenuItem"}
        Me.ToolStripSeparator5 = New ToolStripSeparator With {.Name = "ToolStripSeparator5"}
        Me.AboutToolStripMenuItem = New ToolStripMenuItem With {.Name = "AboutToolStripMenuItem"}
        Me.ToolStripMenuItem_Register2 = New ToolStripMenuItem With {.Name = "ToolStripMenuItem_Register2"}
        Me.TabControl_Main = New TabControl With {.Name = "TabControl_Main", .Dock = DockStyle.Fill}
        Me.TabPage_Source = New TabPage With {.Name = "TabPage_Source", .AutoScroll = True, .UseVisualStyleBackColor = True}
        Me.TabPage_Watermarks = New TabPage With {.Name = "TabPage_Watermarks", .AutoScroll = True, .UseVisualStyleBackColor = True}
        Me.TabPage_Destination = New TabPage With {.Name = "TabPage_Destination", .AutoScroll = True, .UseVisualStyleBackColor = True}
        Me.TabPage_Log = New TabPage With {.Name = "TabPage_Log", .AutoScroll = True, .UseVisualStyleBackColor = True}
        Me.TabPage_Simple = New TabPage With {.Name = "TabPage_Simple", .AutoScroll = True, .UseVisualStyleBackColor = True}
        Me.Label_AddSource = New Label With {.Name = "Label_AddSource", .Location = New Point(8, 8), .Size = New Size(600, 20)}
        Me.Button_AddSourceFile = New Button With {.Name = "Button_AddSourceFile", .Location = New Point(8, 34), .Size = New Size(140, 25)}
        Me.Button_AddSourceDir = New Button With {.Name = "Button_AddSourceDir", .Location = New Point(154, 34), .Size = New Size(140, 25)}
        Me.CheckBox_SourceIncludeSubDir = New CheckBox With {.Name = "CheckBox_SourceIncludeSubDir", .Location = New Point(300, 34), .Size = New Size(150, 22)}
        Me.CheckBox_ClearSourceList = New CheckBox With {.Name = "CheckBox_ClearSourceList", .Location = New Point(456, 34), .Size = New Size(150, 22)}
        Me.Label_ImagesToWatermark = New Label With {.Name = "Label_ImagesToWatermark", .Location = New Point(8, 65), .Size = New Size(600, 20)}
        Me.ListView_Sources = New ListView With {.Name = "ListView_Sources", .Location = New Point(8, 91), .Size = New Size(600, 290), .View = View.Details, .FullRowSelect = True, .HideSelection = False, .AllowDrop = True}
        Me.ListBox_Sources = New ListBox With {.Name = "ListBox_Sources", .Location = New Point(8, 387), .Size = New Size(600, 50), .AllowDrop = True}
        Me.Label_RemoveSelectedSource = New Label With {.Name = "Label_RemoveSelectedSource", .Location = New Point(8, 443), .Size = New Size(600, 20)}
        Me.Button_RemoveSource = New Button With {.Name = "Button_RemoveSource", .Location = New Point(8, 469), .Size = New Size(140, 25)}
        Me.Button_RemoveAll = New Button With {.Name = "Button_RemoveAll", .Location = New Point(154, 469), .Size = New Size(140, 25)}
        Me.Button_GotoPage2 = New Button With {.Name = "Button_GotoPage2", .Location = New Point(300, 469), .Size = New Size(140, 25)}
        Me.GroupBox_Preview = New GroupBox With {.Name = "GroupBox_Preview", .Location = New Point(620, 8), .Size = New Size(350, 371)}
        Me.Label_PreviewImage = New Label With {.Name = "Label_PreviewImage", .Location = New Point(8, 20), .Size = New Size(318, 20)}
        Me.Button_SelectPreviewImage = New Button With {.Name = "Button_SelectPreviewImage", .Location = New Point(8, 46), .Size = New Size(102, 25)}
        Me.Button_ClearPreview = New Button With {.Name = "Button_ClearPreview", .Location = New Point(116, 46), .Size = New Size(102, 25)}
        Me.Button_SavePreview2 = New Button With {.Name = "Button_SavePreview2", .Location = New Point(224, 46), .Size = New Size(102, 25)}
        Me.Panel_ImageBottom = New Panel With {.Name = "Panel_ImageBottom", .Location = New Point(8, 77), .Size = New Size(318, 260)}
        Me.PictureBox_Preview = New PictureBox With {.Name = "PictureBox_Preview", .Location = New Point(8, 4), .Size = New Size(310, 252), .SizeMode = PictureBoxSizeMode.CenterImage}
        Me.Label_GeneratingPreview1 = New Label With {.Name = "Label_GeneratingPreview1", .Location = New Point(8, 343), .Size = New Size(318, 20)}
        Me.GroupBox_VersionInfo = New GroupBox With {.Name = "GroupBox_VersionInfo", .Location = New Point(620, 385), .Size = New Size(350, 100)}
        Me.Label_RegisteredVersion = New Label With {.Name = "Label_RegisteredVersion", .Location = New Point(8, 20), .Size = New Size(334, 20)}
        Me.Label_SoftwareVersion = New Label With {.Name = "Label_SoftwareVersion", .Location = New Point(8, 46), .Size = New Size(334, 20)}
        Me.LinkLabel_Homepage = New LinkLabel With {.Name = "LinkLabel_Homepage", .Location = New Point(8, 72), .Size = New Size(334, 20)}
        Me.GroupBox_WatermarkProfiles = New GroupBox With {.Name = "GroupBox_WatermarkProfiles", .Location = New Point(8, 8), .Size = New Size(275, 287)}
        Me.Label_WatermarksExplained = New Label With {.Name = "Label_WatermarksExplained", .Location = New Point(8, 20), .Size = New Size(259, 20)}
        Me.ListBox_WatermarkProfiles = New CheckedListBox With {.Name = "ListBox_WatermarkProfiles", .Location = New Point(8, 46), .Size = New Size(259, 90), .CheckOnClick = True}
        Me.GroupBox_WatermarkEffect = New GroupBox With {.Name = "GroupBox_WatermarkEffect", .Location = New Point(8, 142), .Size = New Size(259, 106)}
        Me.RadioButton_UseText = New RadioButton With {.Name = "RadioButton_UseText", .Location = New Point(8, 20), .Size = New Size(118, 22)}
        Me.RadioButton_UseText3D = New RadioButton With {.Name = "RadioButton_UseText3D", .Location = New Point(132, 20), .Size = New Size(118, 22)}
        Me.RadioButton_UseImage = New RadioButton With {.Name = "RadioButton_UseImage", .Location = New Point(8, 48), .Size = New Size(118, 22)}
        Me.RadioButton_UseCross = New RadioButton With {.Name = "RadioButton_UseCross", .Location = New Point(132, 48), .Size = New Size(118, 22)}
        Me.RadioButton_UseEffect = New RadioButton With {.Name = "RadioButton_UseEffect", .Location = New Point(8, 76), .Size = New Size(118, 22)}
        Me.Button_WatermarkProfileAdd = New Button With {.Name = "Button_WatermarkProfileAdd", .Location = New Point(8, 254), .Size = New Size(126, 25)}
        Me.Button_WatermarkProfileRemove = New Button With {.Name = "Button_WatermarkProfileRemove", .Location = New Point(140, 254), .Size = New Size(126, 25)}
        Me.GroupBox_Preview2 = New GroupBox With {.Name = "GroupBox_Preview2", .Location = New Point(8, 301), .Size = New Size(275, 211)}
        Me.Label_PreviewImage2 = New Label With {.Name = "Label_PreviewImage2", .Location = New Point(8, 20), .Size = New Size(243, 20)}
        Me.Button_SelectPreviewImage2 = New Button With {.Name = "Button_SelectPreviewImage2", .Location = New Point(8, 46), .Size = New Size(118, 25)}
        Me.Button_SavePreviewImage = New Button With {.Name = "Button_SavePreviewImage", .Location = New Point(132, 46), .Size = New Size(118, 25)}
        Me.Panel_ImageBottom2 = New Panel With {.Name = "Panel_ImageBottom2", .Location = New Point(8, 77), .Size = New Size(243, 100)}
        Me.PictureBox_Preview2 = New PictureBox With {.Name = "PictureBox_Preview2", .Location = New Point(8, 4), .Size = New Size(235, 92), .SizeMode = PictureBoxSizeMode.CenterImage}
        Me.Label_GeneratingPreview = New Label With {.Name = "Label_GeneratingPreview", .Location = New Point(8, 183), .Size = New Size(243, 20)}
        Me.GroupBox_UseText = New GroupBox With {.Name = "GroupBox_UseText", .Location = New Point(291, 8), .Size = New Size(690, 228)}
        Me.Label_EnterText = New Label With {.Name = "Label_EnterText", .Location = New Point(8, 20), .Size = New Size(90, 20)}
        Me.TextBox_WatermarkText = New TextBox With {.Name = "TextBox_WatermarkText", .Location = New Point(104, 20), .Size = New Size(300, 22)}
        Me.Button_InsertSymbol = New Button With {.Name = "Button_InsertSymbol", .Location = New Point(410, 20), .Size = New Size(80, 25)}
        Me.Button_InsertFileTag = New Button With {.Name = "Button_InsertFileTag", .Location = New Point(496, 20), .Size = New Size(80, 25)}
        Me.Button_ChangeTextColor = New Button With {.Name = "Button_ChangeTextColor", .Location = New Point(582, 20), .Size = New Size(80, 25)}
        Me.Label_Font = New Label With {.Name = "Label_Font", .Location = New Point(8, 51), .Size = New Size(90, 20)}
        Me.ComboBox_Font = New ComboBox With {.Name = "ComboBox_Font", .Location = New Point(104, 51), .Size = New Size(200, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.NumericUpDown_TextSize = New NumericUpDown With {.Name = "NumericUpDown_TextSize", .Location = New Point(310, 51), .Size = New Size(60, 22), .Maximum = 100, .Minimum = 10}
        Me.RadioButton_SizeInPt = New RadioButton With {.Name = "RadioButton_SizeInPt", .Location = New Point(376, 51), .Size = New Size(60, 22)}
        Me.RadioButton_SizeInPct = New RadioButton With {.Name = "RadioButton_SizeInPct", .Location = New Point(442, 51), .Size = New Size(60, 22)}
        Me.Label_WidthInPct2 = New Label With {.Name = "Label_WidthInPct2", .Location = New Point(508, 51), .Size = New Size(60, 20)}
        Me.CheckBox_Bold = New CheckBox With {.Name = "CheckBox_Bold", .Location = New Point(8, 79), .Size = New Size(70, 22)}
        Me.CheckBox_Italic = New CheckBox With {.Name = "CheckBox_Italic", .Location = New Point(84, 79), .Size = New Size(70, 22)}
        Me.CheckBox_Underlined = New CheckBox With {.Name = "CheckBox_Underlined", .Location = New Point(160, 79), .Size = New Size(70, 22)}
        Me.Button_Bold = New Button With {.Name = "Button_Bold", .Location = New Point(236, 79), .Size = New Size(40, 25)}
        Me.Button_Italic = New Button With {.Name = "Button_Italic", .Location = New Point(282, 79), .Size = New Size(40, 25)}
        Me.CheckBox_AntialiseText = New CheckBox With {.Name = "CheckBox_AntialiseText", .Location = New Point(328, 79), .Size = New Size(120, 22)}
        Me.Label_Angle = New Label With {.Name = "Label_Angle", .Location = New Point(454, 79), .Size = New Size(60, 20)}
        Me.NumericUpDown_Angle = New NumericUpDown With {.Name = "NumericUpDown_Angle", .Location = New Point(520, 79), .Size = New Size(60, 22), .Maximum = 360, .Minimum = -360}
        Me.CheckBox_Border = New CheckBox With {.Name = "CheckBox_Border", .Location = New Point(8, 110), .Size = New Size(80, 22)}
        Me.Button_BorderColor = New Button With {.Name = "Button_BorderColor", .Location = New Point(94, 110), .Size = New Size(80, 25)}
        Me.Label_TextBorderWidth = New Label With {.Name = "Label_TextBorderWidth", .Location = New Point(180, 110), .Size = New Size(100, 20)}
        Me.NumericUpDown_TextBorderWidth = New NumericUpDown With {.Name = "NumericUpDown_TextBorderWidth", .Location = New Point(286, 110), .Size = New Size(60, 22), .Maximum = 100, .Minimum = 0}
        Me.CheckBox_AddToEXIFComment = New CheckBox With {.Name = "CheckBox_AddToEXIFComment", .Location = New Point(352, 110), .Size = New Size(200, 22)}
        Me.Panel_BorderEffect = New Panel With {.Name = "Panel_BorderEffect", .Location = New Point(8, 141), .Size = New Size(480, 26)}
        Me.CheckBox_Emboss = New CheckBox With {.Name = "CheckBox_Emboss", .Location = New Point(8, 4), .Size = New Size(110, 22)}
        Me.CheckBox_Chisel = New CheckBox With {.Name = "CheckBox_Chisel", .Location = New Point(124, 4), .Size = New Size(110, 22)}
        Me.CheckBox_Dented = New CheckBox With {.Name = "CheckBox_Dented", .Location = New Point(240, 4), .Size = New Size(110, 22)}
        Me.CheckBox_Invert3D = New CheckBox With {.Name = "CheckBox_Invert3D", .Location = New Point(356, 4), .Size = New Size(110, 22)}
        Me.GroupBox_TextCounter = New GroupBox With {.Name = "GroupBox_TextCounter", .Location = New Point(8, 173), .Size = New Size(672, 53)}
        Me.Label_CounterValue = New Label With {.Name = "Label_CounterValue", .Location = New Point(8, 20), .Size = New Size(90, 20)}
        Me.TextBox_CounterValue = New TextBox With {.Name = "TextBox_CounterValue", .Location = New Point(104, 20), .Size = New Size(90, 22)}
        Me.Label_IncrementCounter = New Label With {.Name = "Label_IncrementCounter", .Location = New Point(200, 20), .Size = New Size(90, 20)}
        Me.NumericUpDown_IncrementCounter = New NumericUpDown With {.Name = "NumericUpDown_IncrementCounter", .Location = New Point(296, 20), .Size = New Size(70, 22), .Maximum = 100000, .Minimum = 0}
        Me.Button_InsertCounterTag = New Button With {.Name = "Button_InsertCounterTag", .Location = New Point(372, 20), .Size = New Size(100, 25)}
        Me.CheckBox_SaveCounterValue = New CheckBox With {.Name = "CheckBox_SaveCounterValue", .Location = New Point(478, 20), .Size = New Size(160, 22)}
        Me.GroupBox_UseImage = New GroupBox With {.Name = "GroupBox_UseImage", .Location = New Point(291, 8), .Size = New Size(690, 228)}
        Me.Label_WatermarkSelectImage = New Label With {.Name = "Label_WatermarkSelectImage", .Location = New Point(8, 20), .Size = New Size(120, 20)}
        Me.TextBox_WatermarkImagePath = New TextBox With {.Name = "TextBox_WatermarkImagePath", .Location = New Point(134, 20), .Size = New Size(400, 22)}
        Me.Button_WatermarkImageSelect = New Button With {.Name = "Button_WatermarkImageSelect", .Location = New Point(540, 20), .Size = New Size(100, 25)}
        Me.PictureBox_WatermarkImage = New PictureBox With {.Name = "PictureBox_WatermarkImage", .Location = New Point(8, 51), .Size = New Size(160, 120), .SizeMode = PictureBoxSizeMode.Zoom, .BorderStyle = BorderStyle.FixedSingle}
        Me.Label_WidthIn = New Label With {.Name = "Label_WidthIn", .Location = New Point(180, 51), .Size = New Size(100, 20)}
        Me.NumericUpDown_ImageSize = New NumericUpDown With {.Name = "NumericUpDown_ImageSize", .Location = New Point(286, 51), .Size = New Size(70, 22), .Maximum = 100, .Minimum = 10}
        Me.RadioButton_ImageWatermarkInPct = New RadioButton With {.Name = "RadioButton_ImageWatermarkInPct", .Location = New Point(362, 51), .Size = New Size(80, 22)}
        Me.RadioButton_ImageWatermarkInPixel = New RadioButton With {.Name = "RadioButton_ImageWatermarkInPixel", .Location = New Point(448, 51), .Size = New Size(80, 22)}
        Me.CheckBox_3D = New CheckBox With {.Name = "CheckBox_3D", .Location = New Point(180, 79), .Size = New Size(100, 22)}
        Me.Label_3DOffset = New Label With {.Name = "Label_3DOffset", .Location = New Point(286, 79), .Size = New Size(100, 20)}
        Me.NumericUpDown_3DOffset = New NumericUpDown With {.Name = "NumericUpDown_3DOffset", .Location = New Point(392, 79), .Size = New Size(70, 22), .Maximum = 100, .Minimum = -100}
        Me.CheckBox_GrayScaleWatermarkImage = New CheckBox With {.Name = "CheckBox_GrayScaleWatermarkImage", .Location = New Point(180, 107), .Size = New Size(300, 22)}
        Me.GroupBox_UseCross = New GroupBox With {.Name = "GroupBox_UseCross", .Location = New Point(291, 8), .Size = New Size(690, 228)}
        Me.Label_CrossLineWidth = New Label With {.Name = "Label_CrossLineWidth", .Location = New Point(8, 20), .Size = New Size(120, 20)}
        Me.NumericUpDown_CrossLineWidth = New NumericUpDown With {.Name = "NumericUpDown_CrossLineWidth", .Location = New Point(134, 20), .Size = New Size(70, 22), .Maximum = 1000, .Minimum = 1}
        Me.Button_CrossColor = New Button With {.Name = "Button_CrossColor", .Location = New Point(210, 20), .Size = New Size(100, 25)}
        Me.GroupBox_Effect = New GroupBox With {.Name = "GroupBox_Effect", .Location = New Point(291, 8), .Size = New Size(690, 228)}
        Me.Button_SelectImageBorderColor = New Button With {.Name = "Button_SelectImageBorderColor", .Location = New Point(8, 20), .Size = New Size(140, 25)}
        Me.Label_OutputBorderWidth = New Label With {.Name = "Label_OutputBorderWidth", .Location = New Point(8, 51), .Size = New Size(160, 20)}
        Me.NumericUpDown_OutputImageBorder = New NumericUpDown With {.Name = "NumericUpDown_OutputImageBorder", .Location = New Point(174, 51), .Size = New Size(70, 22), .Maximum = 1000, .Minimum = 0}
        Me.Label_BorderWidthPct = New Label With {.Name = "Label_BorderWidthPct", .Location = New Point(250, 51), .Size = New Size(60, 20)}
        Me.Label_OutputBorderDistance = New Label With {.Name = "Label_OutputBorderDistance", .Location = New Point(8, 79), .Size = New Size(160, 20)}
        Me.NumericUpDown_OutputImageBorderDistance = New NumericUpDown With {.Name = "NumericUpDown_OutputImageBorderDistance", .Location = New Point(174, 79), .Size = New Size(70, 22), .Maximum = 10000, .Minimum = 0}
        Me.Label_Pixel3 = New Label With {.Name = "Label_Pixel3", .Location = New Point(250, 79), .Size = New Size(60, 20)}
        Me.Label_ImageBorderTransparency = New Label With {.Name = "Label_ImageBorderTransparency", .Location = New Point(8, 107), .Size = New Size(160, 20)}
        Me.NumericUpDown_BorderTransparency = New NumericUpDown With {.Name = "NumericUpDown_BorderTransparency", .Location = New Point(174, 107), .Size = New Size(70, 22), .Maximum = 100, .Minimum = 0}
        Me.GroupBox_UseEXIF = New GroupBox With {.Name = "GroupBox_UseEXIF", .Location = New Point(291, 8), .Size = New Size(690, 228)}
        Me.GroupBox_WatermarkLocation = New GroupBox With {.Name = "GroupBox_WatermarkLocation", .Location = New Point(291, 244), .Size = New Size(340, 168)}
        Me.Panel_WatermarkLocation = New Panel With {.Name = "Panel_WatermarkLocation", .Location = New Point(8, 20), .Size = New Size(146, 84)}
        Me.RadioButton_UL = New RadioButton With {.Name = "RadioButton_UL", .Location = New Point(8, 4), .Size = New Size(40, 22)}
        Me.RadioButton_UC = New RadioButton With {.Name = "RadioButton_UC", .Location = New Point(54, 4), .Size = New Size(40, 22)}
        Me.RadioButton_UR = New RadioButton With {.Name = "RadioButton_UR", .Location = New Point(100, 4), .Size = New Size(40, 22)}
        Me.RadioButton_CL = New RadioButton With {.Name = "RadioButton_CL", .Location = New Point(8, 32), .Size = New Size(40, 22)}
        Me.RadioButton_CC = New RadioButton With {.Name = "RadioButton_CC", .Location = New Point(54, 32), .Size = New Size(40, 22)}
        Me.RadioButton_CR = New RadioButton With {.Name = "RadioButton_CR", .Location = New Point(100, 32), .Size = New Size(40, 22)}
        Me.RadioButton_LL = New RadioButton With {.Name = "RadioButton_LL", .Location = New Point(8, 60), .Size = New Size(40, 22)}
        Me.RadioButton_LC = New RadioButton With {.Name = "RadioButton_LC", .Location = New Point(54, 60), .Size = New Size(40, 22)}
        Me.RadioButton_LR = New RadioButton With {.Name = "RadioButton_LR", .Location = New Point(100, 60), .Size = New Size(40, 22)}
        Me.Label_SelectedLocation = New Label With {.Name = "Label_SelectedLocation", .Location = New Point(154, 20), .Size = New Size(170, 20)}
        Me.CheckBox_TiledHorizontally = New CheckBox With {.Name = "CheckBox_TiledHorizontally", .Location = New Point(154, 46), .Size = New Size(170, 22)}
        Me.CheckBox_TiledVertically = New CheckBox With {.Name = "CheckBox_TiledVertically", .Location = New Point(154, 74), .Size = New Size(170, 22)}
        Me.Label_RelativeOffset = New Label With {.Name = "Label_RelativeOffset", .Location = New Point(8, 112), .Size = New Size(316, 20)}
        Me.Label_Horizontal = New Label With {.Name = "Label_Horizontal", .Location = New Point(8, 138), .Size = New Size(76, 20)}
        Me.xOffset_NumericUpDown = New NumericUpDown With {.Name = "xOffset_NumericUpDown", .Location = New Point(90, 138), .Size = New Size(70, 22), .Maximum = 10000, .Minimum = -10000}
        Me.Label_Vertical = New Label With {.Name = "Label_Vertical", .Location = New Point(166, 138), .Size = New Size(76, 20)}
        Me.yOffset_NumericUpDown = New NumericUpDown With {.Name = "yOffset_NumericUpDown", .Location = New Point(248, 138), .Size = New Size(70, 22), .Maximum = 10000, .Minimum = -10000}
        Me.GroupBox_Transparency = New GroupBox With {.Name = "GroupBox_Transparency", .Location = New Point(637, 244), .Size = New Size(332, 137)}
        Me.RadioButton_WatermarkTransperancy = New RadioButton With {.Name = "RadioButton_WatermarkTransperancy", .Location = New Point(8, 20), .Size = New Size(180, 22)}
        Me.NumericUpDown_WatermarkTransperancyPercent = New NumericUpDown With {.Name = "NumericUpDown_WatermarkTransperancyPercent", .Location = New Point(194, 20), .Size = New Size(70, 22), .Maximum = 100, .Minimum = 0}
        Me.Label_TransparencyPct = New Label With {.Name = "Label_TransparencyPct", .Location = New Point(270, 20), .Size = New Size(40, 20)}
        Me.RadioButton_UseImageTransperancy = New RadioButton With {.Name = "RadioButton_UseImageTransperancy", .Location = New Point(8, 48), .Size = New Size(300, 22)}
        Me.RadioButton_UserDefinedColor = New RadioButton With {.Name = "RadioButton_UserDefinedColor", .Location = New Point(8, 76), .Size = New Size(180, 22)}
        Me.TextBox_WatermarkTransperancyColor = New TextBox With {.Name = "TextBox_WatermarkTransperancyColor", .Location = New Point(194, 76), .Size = New Size(116, 22)}
        Me.Button_MoreTransparencyOptions = New Button With {.Name = "Button_MoreTransparencyOptions", .Location = New Point(8, 104), .Size = New Size(160, 25)}
        Me.Label_FreeVersion = New Label With {.Name = "Label_FreeVersion", .Location = New Point(631, 400), .Size = New Size(340, 20)}
        Me.LinkLabel_FreeLinkBuy = New LinkLabel With {.Name = "LinkLabel_FreeLinkBuy", .Location = New Point(631, 426), .Size = New Size(340, 20)}
        Me.Button_GotoPage3 = New Button With {.Name = "Button_GotoPage3", .Location = New Point(631, 452), .Size = New Size(140, 25)}
        Me.GroupBox_VersionInfo2 = New GroupBox With {.Name = "GroupBox_VersionInfo2", .Location = New Point(291, 420), .Size = New Size(330, 100)}
        Me.Label_RegisteredVersion2 = New Label With {.Name = "Label_RegisteredVersion2", .Location = New Point(8, 20), .Size = New Size(314, 20)}
        Me.Label_SoftwareVersion2 = New Label With {.Name = "Label_SoftwareVersion2", .Location = New Point(8, 46), .Size = New Size(314, 20)}
        Me.LinkLabel_Homepage2 = New LinkLabel With {.Name = "LinkLabel_Homepage2", .Location = New Point(8, 72), .Size = New Size(314, 20)}
        Me.GroupBox_OutputProfiles = New GroupBox With {.Name = "GroupBox_OutputProfiles", .Location = New Point(8, 8), .Size = New Size(300, 185)}
        Me.Label_OutputExplained = New Label With {.Name = "Label_OutputExplained", .Location = New Point(8, 20), .Size = New Size(284, 20)}
        Me.ListBox_OutputProfiles = New CheckedListBox With {.Name = "ListBox_OutputProfiles", .Location = New Point(8, 46), .Size = New Size(284, 100), .CheckOnClick = True}
        Me.Button_OutputProfileAdd = New Button With {.Name = "Button_OutputProfileAdd", .Location = New Point(8, 152), .Size = New Size(139, 25)}
        Me.Button_OutputProfileRemove = New Button With {.Name = "Button_OutputProfileRemove", .Location = New Point(153, 152), .Size = New Size(139, 25)}
        Me.Label_FreeVersion2 = New Label With {.Name = "Label_FreeVersion2", .Location = New Point(8, 199), .Size = New Size(300, 20)}
        Me.LinkLabel_FreeLinkBuy2 = New LinkLabel With {.Name = "LinkLabel_FreeLinkBuy2", .Location = New Point(8, 225), .Size = New Size(300, 20)}
        Me.GroupBox_Preview3 = New GroupBox With {.Name = "GroupBox_Preview3", .Location = New Point(8, 251), .Size = New Size(300, 165)}
        Me.Label_PreviewImage3 = New Label With {.Name = "Label_PreviewImage3", .Location = New Point(8, 20), .Size = New Size(284, 20)}
        Me.Button_SelectPreviewImage3 = New Button With {.Name = "Button_SelectPreviewImage3", .Location = New Point(8, 46), .Size = New Size(139, 25)}
        Me.Button_SavePreview3 = New Button With {.Name = "Button_SavePreview3", .Location = New Point(153, 46), .Size = New Size(139, 25)}
        Me.Panel1 = New Panel With {.Name = "Panel1", .Location = New Point(8, 77), .Size = New Size(284, 80)}
        Me.PictureBox_Preview3 = New PictureBox With {.Name = "PictureBox_Preview3", .Location = New Point(8, 4), .Size = New Size(276, 72), .SizeMode = PictureBoxSizeMode.CenterImage}
        Me.GroupBox2 = New GroupBox With {.Name = "GroupBox2", .Location = New Point(8, 422), .Size = New Size(300, 100)}
        Me.Label_RegisteredVersion3 = New Label With {.Name = "Label_RegisteredVersion3", .Location = New Point(8, 20), .Size = New Size(284, 20)}
        Me.Label_SoftwareVersion3 = New Label With {.Name = "Label_SoftwareVersion3", .Location = New Point(8, 46), .Size = New Size(284, 20)}
        Me.LinkLabel_Homepage3 = New LinkLabel With {.Name = "LinkLabel_Homepage3", .Location = New Point(8, 72), .Size = New Size(284, 20)}
        Me.GroupBox_Destination = New GroupBox With {.Name = "GroupBox_Destination", .Location = New Point(316, 8), .Size = New Size(660, 109)}
        Me.TextBox_DestinationPath = New TextBox With {.Name = "TextBox_DestinationPath", .Location = New Point(8, 20), .Size = New Size(530, 22)}
        Me.Button_DestinationDirSelect = New Button With {.Name = "Button_DestinationDirSelect", .Location = New Point(544, 20), .Size = New Size(100, 25)}
        Me.CheckBox_MaintainDirStructure = New CheckBox With {.Name = "CheckBox_MaintainDirStructure", .Location = New Point(8, 51), .Size = New Size(200, 22)}
        Me.Label_DestinationOverwriteRename = New Label With {.Name = "Label_DestinationOverwriteRename", .Location = New Point(214, 51), .Size = New Size(150, 20)}
        Me.RadioButton_Overwrite = New RadioButton With {.Name = "RadioButton_Overwrite", .Location = New Point(370, 51), .Size = New Size(130, 22)}
        Me.RadioButton_Skip = New RadioButton With {.Name = "RadioButton_Skip", .Location = New Point(506, 51), .Size = New Size(130, 22)}
        Me.CheckBox_RenameOutput = New CheckBox With {.Name = "CheckBox_RenameOutput", .Location = New Point(8, 79), .Size = New Size(150, 22), .AutoCheck = False}
        Me.Label_RenameFileName = New Label With {.Name = "Label_RenameFileName", .Location = New Point(164, 79), .Size = New Size(90, 20)}
        Me.TextBox_NewFilename = New TextBox With {.Name = "TextBox_NewFilename", .Location = New Point(260, 79), .Size = New Size(120, 22)}
        Me.Label_AddCounterValue = New Label With {.Name = "Label_AddCounterValue", .Location = New Point(386, 79), .Size = New Size(70, 20)}
        Me.TextBox_NewFilenameCounter = New TextBox With {.Name = "TextBox_NewFilenameCounter", .Location = New Point(462, 79), .Size = New Size(50, 22)}
        Me.Label_IncrementCounterValue = New Label With {.Name = "Label_IncrementCounterValue", .Location = New Point(518, 79), .Size = New Size(60, 20)}
        Me.NumericUpDown_NewFilenameIncrement = New NumericUpDown With {.Name = "NumericUpDown_NewFilenameIncrement", .Location = New Point(584, 79), .Size = New Size(50, 22), .Maximum = 100000, .Minimum = 0}
        Me.GroupBox_OutputFormat = New GroupBox With {.Name = "GroupBox_OutputFormat", .Location = New Point(316, 123), .Size = New Size(660, 106)}
        Me.Label_OutputFormat = New Label With {.Name = "Label_OutputFormat", .Location = New Point(8, 20), .Size = New Size(90, 20)}
        Me.ComboBox_OutputFormat = New ComboBox With {.Name = "ComboBox_OutputFormat", .Location = New Point(104, 20), .Size = New Size(110, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.Label_OutputQuality = New Label With {.Name = "Label_OutputQuality", .Location = New Point(220, 20), .Size = New Size(90, 20)}
        Me.NumericUpDown_OutputQuality = New NumericUpDown With {.Name = "NumericUpDown_OutputQuality", .Location = New Point(316, 20), .Size = New Size(60, 22), .Maximum = 100, .Minimum = 0}
        Me.CheckBox_SaveAsInputFormat = New CheckBox With {.Name = "CheckBox_SaveAsInputFormat", .Location = New Point(382, 20), .Size = New Size(250, 22)}
        Me.CheckBox_KeepEXIF = New CheckBox With {.Name = "CheckBox_KeepEXIF", .Location = New Point(8, 48), .Size = New Size(150, 22)}
        Me.CheckBox_EXIFRotate = New CheckBox With {.Name = "CheckBox_EXIFRotate", .Location = New Point(164, 48), .Size = New Size(150, 22)}
        Me.RadioButton_KeepDPI = New RadioButton With {.Name = "RadioButton_KeepDPI", .Location = New Point(320, 48), .Size = New Size(150, 22)}
        Me.RadioButton_SetDPI = New RadioButton With {.Name = "RadioButton_SetDPI", .Location = New Point(476, 48), .Size = New Size(150, 22)}
        Me.CheckBox_GrayScaleOutput = New CheckBox With {.Name = "CheckBox_GrayScaleOutput", .Location = New Point(8, 76), .Size = New Size(300, 22)}
        Me.CheckBox_UseEmbeddedColorInformation = New CheckBox With {.Name = "CheckBox_UseEmbeddedColorInformation", .Location = New Point(314, 76), .Size = New Size(300, 22)}
        Me.GroupBox_ResizeImages = New GroupBox With {.Name = "GroupBox_ResizeImages", .Location = New Point(316, 235), .Size = New Size(660, 78)}
        Me.CheckBox_ResizeImages = New CheckBox With {.Name = "CheckBox_ResizeImages", .Location = New Point(8, 20), .Size = New Size(200, 22)}
        Me.CheckBox_ResizeMaintainAspect = New CheckBox With {.Name = "CheckBox_ResizeMaintainAspect", .Location = New Point(214, 20), .Size = New Size(200, 22)}
        Me.RadioButton_BeforeWatermarking = New RadioButton With {.Name = "RadioButton_BeforeWatermarking", .Location = New Point(420, 20), .Size = New Size(110, 22)}
        Me.RadioButton_AfterWatermarking = New RadioButton With {.Name = "RadioButton_AfterWatermarking", .Location = New Point(536, 20), .Size = New Size(110, 22)}
        Me.Label_ResizeWidth = New Label With {.Name = "Label_ResizeWidth", .Location = New Point(8, 48), .Size = New Size(80, 20)}
        Me.MaskedTextBox_ResizeWidth = New TextBox With {.Name = "MaskedTextBox_ResizeWidth", .Location = New Point(94, 48), .Size = New Size(70, 22)}
        Me.Label_ResizeHeight = New Label With {.Name = "Label_ResizeHeight", .Location = New Point(170, 48), .Size = New Size(80, 20)}
        Me.MaskedTextBox_ResizeHeight = New TextBox With {.Name = "MaskedTextBox_ResizeHeight", .Location = New Point(256, 48), .Size = New Size(70, 22)}
        Me.Label_Pixel = New Label With {.Name = "Label_Pixel", .Location = New Point(332, 48), .Size = New Size(60, 20)}
        Me.GroupBox_AfterWatermarking = New GroupBox With {.Name = "GroupBox_AfterWatermarking", .Location = New Point(316, 319), .Size = New Size(660, 53)}
        Me.PictureBox_FTPUpload = New PictureBox With {.Name = "PictureBox_FTPUpload", .Location = New Point(8, 20), .Size = New Size(22, 22)}
        Me.CheckBox_FTPUpload = New CheckBox With {.Name = "CheckBox_FTPUpload", .Location = New Point(36, 20), .Size = New Size(130, 22)}
        Me.PictureBox_WordPressUpload = New PictureBox With {.Name = "PictureBox_WordPressUpload", .Location = New Point(172, 20), .Size = New Size(22, 22)}
        Me.CheckBox_WordPressUpload = New CheckBox With {.Name = "CheckBox_WordPressUpload", .Location = New Point(200, 20), .Size = New Size(130, 22)}
        Me.PictureBox_UploadToEbay = New PictureBox With {.Name = "PictureBox_UploadToEbay", .Location = New Point(336, 20), .Size = New Size(22, 22)}
        Me.CheckBox_UploadToEbay = New CheckBox With {.Name = "CheckBox_UploadToEbay", .Location = New Point(364, 20), .Size = New Size(130, 22)}
        Me.Button_SetupUpload = New Button With {.Name = "Button_SetupUpload", .Location = New Point(500, 20), .Size = New Size(120, 25)}
        Me.GroupBox3 = New GroupBox With {.Name = "GroupBox3", .Location = New Point(316, 378), .Size = New Size(660, 53)}
        Me.Label_SharePreviewTo = New Label With {.Name = "Label_SharePreviewTo", .Location = New Point(8, 20), .Size = New Size(200, 20)}
        Me.Button_SharePreviewToFTP = New Button With {.Name = "Button_SharePreviewToFTP", .Location = New Point(214, 20), .Size = New Size(120, 25)}
        Me.Button_SharePreviewToWordpress = New Button With {.Name = "Button_SharePreviewToWordpress", .Location = New Point(340, 20), .Size = New Size(120, 25)}
        Me.Label_RunCancelHeading = New Label With {.Name = "Label_RunCancelHeading", .Location = New Point(316, 437), .Size = New Size(216, 20)}
        Me.Label_RunCancel2 = New Label With {.Name = "Label_RunCancel2", .Location = New Point(538, 437), .Size = New Size(216, 20)}
        Me.Label_RunCancel3 = New Label With {.Name = "Label_RunCancel3", .Location = New Point(760, 437), .Size = New Size(216, 20)}
        Me.Button_RunCancel = New Button With {.Name = "Button_RunCancel", .Location = New Point(316, 463), .Size = New Size(160, 25)}
        Me.CheckBox_ShowFiles = New CheckBox With {.Name = "CheckBox_ShowFiles", .Location = New Point(482, 463), .Size = New Size(150, 22)}
        Me.CheckBox_ShowPreview = New CheckBox With {.Name = "CheckBox_ShowPreview", .Location = New Point(638, 463), .Size = New Size(150, 22)}
        Me.Label_RunCancelWarning = New Label With {.Name = "Label_RunCancelWarning", .Location = New Point(794, 463), .Size = New Size(182, 25)}
        Me.Label_TotalProgress = New Label With {.Name = "Label_TotalProgress", .Location = New Point(316, 494), .Size = New Size(100, 20)}
        Me.ProgressBar_Main = New System.Windows.Forms.ProgressBar With {.Name = "ProgressBar_Main", .Location = New Point(422, 494), .Size = New Size(554, 23)}
        Me.Label_MainProgressStatus = New Label With {.Name = "Label_MainProgressStatus", .Location = New Point(316, 523), .Size = New Size(327, 20)}
        Me.Label_WorkingOn = New Label With {.Name = "Label_WorkingOn", .Location = New Point(649, 523), .Size = New Size(327, 20)}
        Me.Label_LogExplained = New Label With {.Name = "Label_LogExplained", .Location = New Point(8, 8), .Size = New Size(960, 20)}
        Me.LogFileErrors_CheckBox = New CheckBox With {.Name = "LogFileErrors_CheckBox", .Location = New Point(8, 34), .Size = New Size(180, 22)}
        Me.LogWatermarks_CheckBox = New CheckBox With {.Name = "LogWatermarks_CheckBox", .Location = New Point(194, 34), .Size = New Size(180, 22)}
        Me.LogAllErrors_CheckBox = New CheckBox With {.Name = "LogAllErrors_CheckBox", .Location = New Point(380, 34), .Size = New Size(180, 22)}
        Me.CopyToClipboard_Button = New Button With {.Name = "CopyToClipboard_Button", .Location = New Point(8, 62), .Size = New Size(150, 25)}
        Me.OpenLogFile_Button = New Button With {.Name = "OpenLogFile_Button", .Location = New Point(164, 62), .Size = New Size(150, 25)}
        Me.Button_EmailLog = New Button With {.Name = "Button_EmailLog", .Location = New Point(320, 62), .Size = New Size(150, 25)}
        Me.Button_Test = New Button With {.Name = "Button_Test", .Location = New Point(476, 62), .Size = New Size(150, 25)}
        Me.LogErrorText_ListBox = New ListBox With {.Name = "LogErrorText_ListBox", .Location = New Point(8, 93), .Size = New Size(960, 420), .HorizontalScrollbar = True, .DrawMode = DrawMode.OwnerDrawFixed}
        Me.GroupBox_SimpleFilesToWatermark = New GroupBox With {.Name = "GroupBox_SimpleFilesToWatermark", .Location = New Point(8, 8), .Size = New Size(420, 53)}
        Me.Button_SimpleFiles = New Button With {.Name = "Button_SimpleFiles", .Location = New Point(8, 20), .Size = New Size(190, 25)}
        Me.Button_SimpleRemoveAll = New Button With {.Name = "Button_SimpleRemoveAll", .Location = New Point(204, 20), .Size = New Size(190, 25)}
        Me.GroupBox_SimpleWatermarks = New GroupBox With {.Name = "GroupBox_SimpleWatermarks", .Location = New Point(8, 67), .Size = New Size(420, 203)}
        Me.Button_ConfigureWatermark = New Button With {.Name = "Button_ConfigureWatermark", .Location = New Point(8, 20), .Size = New Size(190, 25)}
        Me.GroupBox_SimpleUseText = New GroupBox With {.Name = "GroupBox_SimpleUseText", .Location = New Point(8, 52), .Size = New Size(400, 90)}
        Me.Button_SimpleWatermarkTextColor = New Button With {.Name = "Button_SimpleWatermarkTextColor", .Location = New Point(8, 20), .Size = New Size(180, 25)}
        Me.Button_SimpleWatermarkTextBorderColor = New Button With {.Name = "Button_SimpleWatermarkTextBorderColor", .Location = New Point(194, 20), .Size = New Size(180, 25)}
        Me.GroupBox_SimpleUseImage = New GroupBox With {.Name = "GroupBox_SimpleUseImage", .Location = New Point(8, 52), .Size = New Size(400, 90)}
        Me.NumericUpDown1 = New NumericUpDown With {.Name = "NumericUpDown1", .Location = New Point(8, 20), .Size = New Size(70, 22), .Maximum = 10000, .Minimum = 1}
        Me.Button_SimpleImageWatermarkSelectImage = New Button With {.Name = "Button_SimpleImageWatermarkSelectImage", .Location = New Point(84, 20), .Size = New Size(180, 25)}
        Me.GroupBox_SimpleUseCross = New GroupBox With {.Name = "GroupBox_SimpleUseCross", .Location = New Point(8, 52), .Size = New Size(400, 90)}
        Me.GroupBox_SimpleUseEffect = New GroupBox With {.Name = "GroupBox_SimpleUseEffect", .Location = New Point(8, 52), .Size = New Size(400, 90)}
        Me.Label_SimpleTransperancy = New Label With {.Name = "Label_SimpleTransperancy", .Location = New Point(8, 150), .Size = New Size(120, 20)}
        Me.TrackBar_SimpleTransperancy = New TrackBar With {.Name = "TrackBar_SimpleTransperancy", .Location = New Point(134, 150), .Size = New Size(220, 45), .Maximum = 100, .TickFrequency = 10}
        Me.Label_SimpleTransparencyPct = New Label With {.Name = "Label_SimpleTransparencyPct", .Location = New Point(360, 150), .Size = New Size(50, 20)}
        Me.GroupBox_SimpleLocation = New GroupBox With {.Name = "GroupBox_SimpleLocation", .Location = New Point(8, 276), .Size = New Size(420, 48)}
        Me.Label_SimpleWatermarkLocation = New Label With {.Name = "Label_SimpleWatermarkLocation", .Location = New Point(8, 20), .Size = New Size(404, 20)}
        Me.GroupBox_SimpleSaveWatermark = New GroupBox With {.Name = "GroupBox_SimpleSaveWatermark", .Location = New Point(8, 330), .Size = New Size(420, 115)}
        Me.Button_SimpleConfigureOutput = New Button With {.Name = "Button_SimpleConfigureOutput", .Location = New Point(8, 20), .Size = New Size(190, 25)}
        Me.Button_SimpleSaveAll = New Button With {.Name = "Button_SimpleSaveAll", .Location = New Point(204, 20), .Size = New Size(190, 25)}
        Me.Button_SimpleSavePreviewImage = New Button With {.Name = "Button_SimpleSavePreviewImage", .Location = New Point(8, 51), .Size = New Size(190, 25)}
        Me.Button_SimpleFTP = New Button With {.Name = "Button_SimpleFTP", .Location = New Point(204, 51), .Size = New Size(190, 25)}
        Me.Button_SimpleWordPress = New Button With {.Name = "Button_SimpleWordPress", .Location = New Point(8, 82), .Size = New Size(190, 25)}
        Me.Button_SimpleFacebook = New Button With {.Name = "Button_SimpleFacebook", .Location = New Point(204, 82), .Size = New Size(190, 25)}
        Me.Panel_SimpleWatermarkPreview = New Panel With {.Name = "Panel_SimpleWatermarkPreview", .Location = New Point(444, 8), .Size = New Size(530, 420), .BorderStyle = BorderStyle.FixedSingle}
        Me.PictureBox_SimplePreviewImage = New PictureBox With {.Name = "PictureBox_SimplePreviewImage", .Location = New Point(8, 4), .Size = New Size(520, 410), .SizeMode = PictureBoxSizeMode.Zoom}
        Me.ColumnHeader_FileName = New ColumnHeader With {.Name = "ColumnHeader_FileName", .Width = 330}
        Me.ColumnHeader_FileDate = New ColumnHeader With {.Name = "ColumnHeader_FileDate", .Width = 150}
        Me.ColumnHeader_FileType = New ColumnHeader With {.Name = "ColumnHeader_FileType", .Width = 100}
        Me.Panel_Bottom = New Panel With {.Name = "Panel_Bottom", .Dock = DockStyle.Bottom, .Height = 0}
        Me.Panel_Image = New Panel With {.Name = "Panel_Image", .Dock = DockStyle.Fill}

        Me.ListView_Sources.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader_FileName, Me.ColumnHeader_FileDate, Me.ColumnHeader_FileType})
        Me.ComboBox_OutputFormat.Items.AddRange(New Object() {"JPEG", "PNG", "TIFF", "BMP", "GIF"})
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.WatermarkImagesToolStripMenuItem, Me.SwitchInterfaceModeToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.SelectLanguageToolStripMenuItem1.DropDownItems.AddRange(New ToolStripItem() {Me.EnglishToolStripMenuItem, Me.ArabicToolStripMenuItem, Me.ArmenianToolStripMenuItem, Me.ChineseToolStripMenuItem, Me.ChineseTraditionelToolStripMenuItem, Me.CzechToolStripMenuItem, Me.DanskToolStripMenuItem, Me.DeutchToolStripMenuItem, Me.EspanolToolStripMenuItem, Me.FarsiToolStripMenuItem, Me.FinnishToolStripMenuItem, Me.FrançaisToolStripMenuItem, Me.GreekToolStripMenuItem, Me.HebrewToolStripMenuItem, Me.HungarianToolStripMenuItem, Me.IndonesiaToolStripMenuItem, Me.ItalianoToolStripMenuItem, Me.JapaneseToolStripMenuItem, Me.KoreanToolStripMenuItem, Me.LithuanianToolStripMenuItem, Me.NederlandsToolStripMenuItem, Me.NorskToolStripMenuItem, Me.PolishToolStripMenuItem, Me.PortuguesToolStripMenuItem, Me.PortuguesBrazilianToolStripMenuItem, Me.RomaniaToolStripMenuItem, Me.RussianToolStripMenuItem, Me.SerbianToolStripMenuItem, Me.SlovakToolStripMenuItem, Me.SwedishToolStripMenuItem, Me.TurkishToolStripMenuItem, Me.UkranianToolStripMenuItem, Me.VietnameseToolStripMenuItem})
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.HelpToolStripMenuItemHelp, Me.WatchInstructionalvideoToolStripMenuItem, Me.EmailSupportToolStripMenuItem, Me.ToolStripSeparator3, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator4, Me.RegistrationToolStripMenuItem, Me.UpgradeToThePROVersionToolStripMenuItem, Me.ToolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.SelectLanguageToolStripMenuItem1, Me.HelpToolStripMenuItem, Me.ToolStripMenuItem_Register2})
        Me.TabControl_Main.TabPages.AddRange(New TabPage() {Me.TabPage_Source, Me.TabPage_Watermarks, Me.TabPage_Destination, Me.TabPage_Log, Me.TabPage_Simple})
        Me.TabPage_Simple.Controls.AddRange(New Control() {Me.GroupBox_SimpleFilesToWatermark, Me.GroupBox_SimpleWatermarks, Me.GroupBox_SimpleLocation, Me.GroupBox_SimpleSaveWatermark, Me.Panel_SimpleWatermarkPreview})
        Me.Panel_SimpleWatermarkPreview.Controls.AddRange(New Control() {Me.PictureBox_SimplePreviewImage})
        Me.GroupBox_SimpleSaveWatermark.Controls.AddRange(New Control() {Me.Button_SimpleConfigureOutput, Me.Button_SimpleSaveAll, Me.Button_SimpleSavePreviewImage, Me.Button_SimpleFTP, Me.Button_SimpleWordPress, Me.Button_SimpleFacebook})
        Me.GroupBox_SimpleLocation.Controls.AddRange(New Control() {Me.Label_SimpleWatermarkLocation})
        Me.GroupBox_SimpleWatermarks.Controls.AddRange(New Control() {Me.Button_ConfigureWatermark, Me.GroupBox_SimpleUseText, Me.GroupBox_SimpleUseImage, Me.GroupBox_SimpleUseCross, Me.GroupBox_SimpleUseEffect, Me.Label_SimpleTransperancy, Me.TrackBar_SimpleTransperancy, Me.Label_SimpleTransparencyPct})
        Me.GroupBox_SimpleUseImage.Controls.AddRange(New Control() {Me.NumericUpDown1, Me.Button_SimpleImageWatermarkSelectImage})
        Me.GroupBox_SimpleUseText.Controls.AddRange(New Control() {Me.Button_SimpleWatermarkTextColor, Me.Button_SimpleWatermarkTextBorderColor})
        Me.GroupBox_SimpleFilesToWatermark.Controls.AddRange(New Control() {Me.Button_SimpleFiles, Me.Button_SimpleRemoveAll})
        Me.TabPage_Log.Controls.AddRange(New Control() {Me.Label_LogExplained, Me.LogFileErrors_CheckBox, Me.LogWatermarks_CheckBox, Me.LogAllErrors_CheckBox, Me.CopyToClipboard_Button, Me.OpenLogFile_Button, Me.Button_EmailLog, Me.Button_Test, Me.LogErrorText_ListBox})
        Me.TabPage_Destination.Controls.AddRange(New Control() {Me.GroupBox_OutputProfiles, Me.Label_FreeVersion2, Me.LinkLabel_FreeLinkBuy2, Me.GroupBox_Preview3, Me.GroupBox2, Me.GroupBox_Destination, Me.GroupBox_OutputFormat, Me.GroupBox_ResizeImages, Me.GroupBox_AfterWatermarking, Me.GroupBox3, Me.Label_RunCancelHeading, Me.Label_RunCancel2, Me.Label_RunCancel3, Me.Button_RunCancel, Me.CheckBox_ShowFiles, Me.CheckBox_ShowPreview, Me.Label_RunCancelWarning, Me.Label_TotalProgress, Me.ProgressBar_Main, Me.Label_MainProgressStatus, Me.Label_WorkingOn})
        Me.GroupBox3.Controls.AddRange(New Control() {Me.Label_SharePreviewTo, Me.Button_SharePreviewToFTP, Me.Button_SharePreviewToWordpress})
        Me.GroupBox_AfterWatermarking.Controls.AddRange(New Control() {Me.PictureBox_FTPUpload, Me.CheckBox_FTPUpload, Me.PictureBox_WordPressUpload, Me.CheckBox_WordPressUpload, Me.PictureBox_UploadToEbay, Me.CheckBox_UploadToEbay, Me.Button_SetupUpload})
        Me.GroupBox_ResizeImages.Controls.AddRange(New Control() {Me.CheckBox_ResizeImages, Me.CheckBox_ResizeMaintainAspect, Me.RadioButton_BeforeWatermarking, Me.RadioButton_AfterWatermarking, Me.Label_ResizeWidth, Me.MaskedTextBox_ResizeWidth, Me.Label_ResizeHeight, Me.MaskedTextBox_ResizeHeight, Me.Label_Pixel})
        Me.GroupBox_OutputFormat.Controls.AddRange(New Control() {Me.Label_OutputFormat, Me.ComboBox_OutputFormat, Me.Label_OutputQuality, Me.NumericUpDown_OutputQuality, Me.CheckBox_SaveAsInputFormat, Me.CheckBox_KeepEXIF, Me.CheckBox_EXIFRotate, Me.RadioButton_KeepDPI, Me.RadioButton_SetDPI, Me.CheckBox_GrayScaleOutput, Me.CheckBox_UseEmbeddedColorInformation})
        Me.GroupBox_Destination.Controls.AddRange(New Control() {Me.TextBox_DestinationPath, Me.Button_DestinationDirSelect, Me.CheckBox_MaintainDirStructure, Me.Label_DestinationOverwriteRename, Me.RadioButton_Overwrite, Me.RadioButton_Skip, Me.CheckBox_RenameOutput, Me.Label_RenameFileName, Me.TextBox_NewFilename, Me.Label_AddCounterValue, Me.TextBox_NewFilenameCounter, Me.Label_IncrementCounterValue, Me.NumericUpDown_NewFilenameIncrement})
        Me.GroupBox2.Controls.AddRange(New Control() {Me.Label_RegisteredVersion3, Me.Label_SoftwareVersion3, Me.LinkLabel_Homepage3})
        Me.GroupBox_Preview3.Controls.AddRange(New Control() {Me.Label_PreviewImage3, Me.Button_SelectPreviewImage3, Me.Button_SavePreview3, Me.Panel1})
        Me.Panel1.Controls.AddRange(New Control() {Me.PictureBox_Preview3})
        Me.GroupBox_OutputProfiles.Controls.AddRange(New Control() {Me.Label_OutputExplained, Me.ListBox_OutputProfiles, Me.Button_OutputProfileAdd, Me.Button_OutputProfileRemove})
        Me.TabPage_Watermarks.Controls.AddRange(New Control() {Me.GroupBox_WatermarkProfiles, Me.GroupBox_Preview2, Me.GroupBox_UseText, Me.GroupBox_UseImage, Me.GroupBox_UseCross, Me.GroupBox_Effect, Me.GroupBox_UseEXIF, Me.GroupBox_WatermarkLocation, Me.GroupBox_Transparency, Me.Label_FreeVersion, Me.LinkLabel_FreeLinkBuy, Me.Button_GotoPage3, Me.GroupBox_VersionInfo2})
        Me.GroupBox_VersionInfo2.Controls.AddRange(New Control() {Me.Label_RegisteredVersion2, Me.Label_SoftwareVersion2, Me.LinkLabel_Homepage2})
        Me.GroupBox_Transparency.Controls.AddRange(New Control() {Me.RadioButton_WatermarkTransperancy, Me.NumericUpDown_WatermarkTransperancyPercent, Me.Label_TransparencyPct, Me.RadioButton_UseImageTransperancy, Me.RadioButton_UserDefinedColor, Me.TextBox_WatermarkTransperancyColor, Me.Button_MoreTransparencyOptions})
        Me.GroupBox_WatermarkLocation.Controls.AddRange(New Control() {Me.Panel_WatermarkLocation, Me.Label_SelectedLocation, Me.CheckBox_TiledHorizontally, Me.CheckBox_TiledVertically, Me.Label_RelativeOffset, Me.Label_Horizontal, Me.xOffset_NumericUpDown, Me.Label_Vertical, Me.yOffset_NumericUpDown})
        Me.Panel_WatermarkLocation.Controls.AddRange(New Control() {Me.RadioButton_UL, Me.RadioButton_UC, Me.RadioButton_UR, Me.RadioButton_CL, Me.RadioButton_CC, Me.RadioButton_CR, Me.RadioButton_LL, Me.RadioButton_LC, Me.RadioButton_LR})
        Me.GroupBox_Effect.Controls.AddRange(New Control() {Me.Button_SelectImageBorderColor, Me.Label_OutputBorderWidth, Me.NumericUpDown_OutputImageBorder, Me.Label_BorderWidthPct, Me.Label_OutputBorderDistance, Me.NumericUpDown_OutputImageBorderDistance, Me.Label_Pixel3, Me.Label_ImageBorderTransparency, Me.NumericUpDown_BorderTransparency})
        Me.GroupBox_UseCross.Controls.AddRange(New Control() {Me.Label_CrossLineWidth, Me.NumericUpDown_CrossLineWidth, Me.Button_CrossColor})
        Me.GroupBox_UseImage.Controls.AddRange(New Control() {Me.Label_WatermarkSelectImage, Me.TextBox_WatermarkImagePath, Me.Button_WatermarkImageSelect, Me.PictureBox_WatermarkImage, Me.Label_WidthIn, Me.NumericUpDown_ImageSize, Me.RadioButton_ImageWatermarkInPct, Me.RadioButton_ImageWatermarkInPixel, Me.CheckBox_3D, Me.Label_3DOffset, Me.NumericUpDown_3DOffset, Me.CheckBox_GrayScaleWatermarkImage})
        Me.GroupBox_UseText.Controls.AddRange(New Control() {Me.Label_EnterText, Me.TextBox_WatermarkText, Me.Button_InsertSymbol, Me.Button_InsertFileTag, Me.Button_ChangeTextColor, Me.Label_Font, Me.ComboBox_Font, Me.NumericUpDown_TextSize, Me.RadioButton_SizeInPt, Me.RadioButton_SizeInPct, Me.Label_WidthInPct2, Me.CheckBox_Bold, Me.CheckBox_Italic, Me.CheckBox_Underlined, Me.Button_Bold, Me.Button_Italic, Me.CheckBox_AntialiseText, Me.Label_Angle, Me.NumericUpDown_Angle, Me.CheckBox_Border, Me.Button_BorderColor, Me.Label_TextBorderWidth, Me.NumericUpDown_TextBorderWidth, Me.CheckBox_AddToEXIFComment, Me.Panel_BorderEffect, Me.GroupBox_TextCounter})
        Me.GroupBox_TextCounter.Controls.AddRange(New Control() {Me.Label_CounterValue, Me.TextBox_CounterValue, Me.Label_IncrementCounter, Me.NumericUpDown_IncrementCounter, Me.Button_InsertCounterTag, Me.CheckBox_SaveCounterValue})
        Me.Panel_BorderEffect.Controls.AddRange(New Control() {Me.CheckBox_Emboss, Me.CheckBox_Chisel, Me.CheckBox_Dented, Me.CheckBox_Invert3D})
        Me.GroupBox_Preview2.Controls.AddRange(New Control() {Me.Label_PreviewImage2, Me.Button_SelectPreviewImage2, Me.Button_SavePreviewImage, Me.Panel_ImageBottom2, Me.Label_GeneratingPreview})
        Me.Panel_ImageBottom2.Controls.AddRange(New Control() {Me.PictureBox_Preview2})
        Me.GroupBox_WatermarkProfiles.Controls.AddRange(New Control() {Me.Label_WatermarksExplained, Me.ListBox_WatermarkProfiles, Me.GroupBox_WatermarkEffect, Me.Button_WatermarkProfileAdd, Me.Button_WatermarkProfileRemove})
        Me.GroupBox_WatermarkEffect.Controls.AddRange(New Control() {Me.RadioButton_UseText, Me.RadioButton_UseText3D, Me.RadioButton_UseImage, Me.RadioButton_UseCross, Me.RadioButton_UseEffect})
        Me.TabPage_Source.Controls.AddRange(New Control() {Me.Label_AddSource, Me.Button_AddSourceFile, Me.Button_AddSourceDir, Me.CheckBox_SourceIncludeSubDir, Me.CheckBox_ClearSourceList, Me.Label_ImagesToWatermark, Me.ListView_Sources, Me.ListBox_Sources, Me.Label_RemoveSelectedSource, Me.Button_RemoveSource, Me.Button_RemoveAll, Me.Button_GotoPage2, Me.GroupBox_Preview, Me.GroupBox_VersionInfo})
        Me.GroupBox_VersionInfo.Controls.AddRange(New Control() {Me.Label_RegisteredVersion, Me.Label_SoftwareVersion, Me.LinkLabel_Homepage})
        Me.GroupBox_Preview.Controls.AddRange(New Control() {Me.Label_PreviewImage, Me.Button_SelectPreviewImage, Me.Button_ClearPreview, Me.Button_SavePreview2, Me.Panel_ImageBottom, Me.Label_GeneratingPreview1})
        Me.Panel_ImageBottom.Controls.AddRange(New Control() {Me.PictureBox_Preview})
        Me.Panel_Bottom.Controls.Add(Me.Panel_Image)

        Me.Name = "WatermarkImage_MainForm"
        Me.AllowDrop = True
        Me.ClientSize = New Size(984, 582)
        Me.MinimumSize = New Size(1000, 620)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Controls.Add(Me.TabControl_Main)
        Me.Controls.Add(Me.Panel_Bottom)
        Me.Controls.Add(Me.MenuStrip1)
    End Sub

End Class
End Namespace
