Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Wizard))
        Me.ImageOpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.DestinationFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.CloseWizardOneButton = New System.Windows.Forms.Button()
        Me.MainTabs = New QuietTabControl()
        Me.StepOneTab = New System.Windows.Forms.TabPage()
        Me.EighthLabel = New System.Windows.Forms.Label()
        Me.StepOneLargePreview = New System.Windows.Forms.PictureBox()
        Me.FourthHeadingLabel = New System.Windows.Forms.Label()
        Me.SecondHeadingLabel = New System.Windows.Forms.Label()
        Me.NextStepOneButton = New System.Windows.Forms.Button()
        Me.SelectImageButton = New System.Windows.Forms.Button()
        Me.StepOnePreview = New System.Windows.Forms.PictureBox()
        Me.StepOneExplainLabel = New System.Windows.Forms.Label()
        Me.StepOneLabel = New System.Windows.Forms.Label()
        Me.FirstArrowOne = New System.Windows.Forms.PictureBox()
        Me.FirstArrowTwo = New System.Windows.Forms.PictureBox()
        Me.StepTwoTab = New System.Windows.Forms.TabPage()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.StepTwoLargePreview = New System.Windows.Forms.PictureBox()
        Me.ThirdHeadingLabel = New System.Windows.Forms.Label()
        Me.StepTwoPreview = New System.Windows.Forms.PictureBox()
        Me.WatermarkSizeCaptionLabel = New System.Windows.Forms.Label()
        Me.WatermarkSizeUnitLabel = New System.Windows.Forms.Label()
        Me.WatermarkSizeUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LowerCenterRadio = New System.Windows.Forms.RadioButton()
        Me.CenterCenterRadio = New System.Windows.Forms.RadioButton()
        Me.UpperCenterRadio = New System.Windows.Forms.RadioButton()
        Me.LowerRightRadio = New System.Windows.Forms.RadioButton()
        Me.CenterRightRadio = New System.Windows.Forms.RadioButton()
        Me.UpperRightRadio = New System.Windows.Forms.RadioButton()
        Me.LowerLeftRadio = New System.Windows.Forms.RadioButton()
        Me.CenterLeftRadio = New System.Windows.Forms.RadioButton()
        Me.UpperLeftRadio = New System.Windows.Forms.RadioButton()
        Me.NextStepTwoButton = New System.Windows.Forms.Button()
        Me.CloseWizardTwoButton = New System.Windows.Forms.Button()
        Me.WatermarkTextBox = New System.Windows.Forms.TextBox()
        Me.StepTwoExplainLabel = New System.Windows.Forms.Label()
        Me.StepTwoLabel = New System.Windows.Forms.Label()
        Me.SecondArrowOne = New System.Windows.Forms.PictureBox()
        Me.SecondArrowTwo = New System.Windows.Forms.PictureBox()
        Me.StepThreeTab = New System.Windows.Forms.TabPage()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.StepThreeLargePreview = New System.Windows.Forms.PictureBox()
        Me.NinthLabel = New System.Windows.Forms.Label()
        Me.ThirdArrowOne = New System.Windows.Forms.PictureBox()
        Me.DestinationBrowseButton = New System.Windows.Forms.Button()
        Me.DestinationPathBox = New System.Windows.Forms.TextBox()
        Me.StepThreePreview = New System.Windows.Forms.PictureBox()
        Me.CloseWizardThreeButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.StepThreeLabel = New System.Windows.Forms.Label()
        Me.MainTabs.SuspendLayout()
        Me.StepOneTab.SuspendLayout()
        CType(Me.StepOneLargePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StepOnePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstArrowOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstArrowTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StepTwoTab.SuspendLayout()
        CType(Me.StepTwoLargePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StepTwoPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WatermarkSizeUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondArrowOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondArrowTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StepThreeTab.SuspendLayout()
        CType(Me.StepThreeLargePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdArrowOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StepThreePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageOpenDialog
        '
        Me.ImageOpenDialog.FileName = "OpenFileDialog1"
        '
        'CloseWizardOneButton
        '
        Me.CloseWizardOneButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseWizardOneButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseWizardOneButton.Location = New System.Drawing.Point(861, 524)
        Me.CloseWizardOneButton.Name = "Button_CloseWizard1"
        Me.CloseWizardOneButton.Size = New System.Drawing.Size(107, 23)
        Me.CloseWizardOneButton.TabIndex = 4
        Me.CloseWizardOneButton.Text = "Cancel"
        Me.CloseWizardOneButton.UseVisualStyleBackColor = True
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.StepOneTab)
        Me.MainTabs.Controls.Add(Me.StepTwoTab)
        Me.MainTabs.Controls.Add(Me.StepThreeTab)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Name = "MyTabControl_Wizard"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(984, 581)
        Me.MainTabs.TabIndex = 0
        '
        'StepOneTab
        '
        Me.StepOneTab.Controls.Add(Me.EighthLabel)
        Me.StepOneTab.Controls.Add(Me.StepOneLargePreview)
        Me.StepOneTab.Controls.Add(Me.FourthHeadingLabel)
        Me.StepOneTab.Controls.Add(Me.SecondHeadingLabel)
        Me.StepOneTab.Controls.Add(Me.NextStepOneButton)
        Me.StepOneTab.Controls.Add(Me.CloseWizardOneButton)
        Me.StepOneTab.Controls.Add(Me.SelectImageButton)
        Me.StepOneTab.Controls.Add(Me.StepOnePreview)
        Me.StepOneTab.Controls.Add(Me.StepOneExplainLabel)
        Me.StepOneTab.Controls.Add(Me.StepOneLabel)
        Me.StepOneTab.Controls.Add(Me.FirstArrowOne)
        Me.StepOneTab.Controls.Add(Me.FirstArrowTwo)
        Me.StepOneTab.Location = New System.Drawing.Point(4, 22)
        Me.StepOneTab.Name = "TabPage_Wizard1"
        Me.StepOneTab.Padding = New System.Windows.Forms.Padding(3)
        Me.StepOneTab.Size = New System.Drawing.Size(976, 555)
        Me.StepOneTab.TabIndex = 0
        Me.StepOneTab.Text = "TabPage1"
        Me.StepOneTab.UseVisualStyleBackColor = True
        '
        'EighthLabel
        '
        Me.EighthLabel.AutoSize = True
        Me.EighthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthLabel.Location = New System.Drawing.Point(608, 284)
        Me.EighthLabel.Name = "Label8"
        Me.EighthLabel.Size = New System.Drawing.Size(195, 18)
        Me.EighthLabel.TabIndex = 42
        Me.EighthLabel.Text = "ImageWatermark_Choose1"
        '
        'StepOneLargePreview
        '
        Me.StepOneLargePreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StepOneLargePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StepOneLargePreview.Image = LocalizedResources.WizardScreenshot1
        Me.StepOneLargePreview.Location = New System.Drawing.Point(12, 64)
        Me.StepOneLargePreview.Name = "PictureBox1"
        Me.StepOneLargePreview.Size = New System.Drawing.Size(590, 483)
        Me.StepOneLargePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StepOneLargePreview.TabIndex = 10
        Me.StepOneLargePreview.TabStop = False
        '
        'FourthHeadingLabel
        '
        Me.FourthHeadingLabel.AutoSize = True
        Me.FourthHeadingLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthHeadingLabel.Location = New System.Drawing.Point(9, 43)
        Me.FourthHeadingLabel.Name = "Label4"
        Me.FourthHeadingLabel.Size = New System.Drawing.Size(388, 18)
        Me.FourthHeadingLabel.TabIndex = 9
        Me.FourthHeadingLabel.Text = "ImageWatermark_WizardStepImageChoosePreview"
        '
        'SecondHeadingLabel
        '
        Me.SecondHeadingLabel.AutoSize = True
        Me.SecondHeadingLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondHeadingLabel.Location = New System.Drawing.Point(608, 18)
        Me.SecondHeadingLabel.Name = "Label2"
        Me.SecondHeadingLabel.Size = New System.Drawing.Size(144, 18)
        Me.SecondHeadingLabel.TabIndex = 8
        Me.SecondHeadingLabel.Text = "Label2"
        '
        'NextStepOneButton
        '
        Me.NextStepOneButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextStepOneButton.Enabled = False
        Me.NextStepOneButton.Location = New System.Drawing.Point(700, 524)
        Me.NextStepOneButton.Name = "Button_NextStep1"
        Me.NextStepOneButton.Size = New System.Drawing.Size(131, 23)
        Me.NextStepOneButton.TabIndex = 5
        Me.NextStepOneButton.Text = "NextStep"
        Me.NextStepOneButton.UseVisualStyleBackColor = True
        '
        'SelectImageButton
        '
        Me.SelectImageButton.BackColor = System.Drawing.Color.Transparent
        Me.SelectImageButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectImageButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectImageButton.Location = New System.Drawing.Point(611, 172)
        Me.SelectImageButton.Name = "Button_SelectImage"
        Me.SelectImageButton.Size = New System.Drawing.Size(131, 29)
        Me.SelectImageButton.TabIndex = 3
        Me.SelectImageButton.Text = "ImageWatermark_CloseWizard"
        Me.SelectImageButton.UseVisualStyleBackColor = False
        '
        'StepOnePreview
        '
        Me.StepOnePreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StepOnePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StepOnePreview.Image = LocalizedResources.Wasserzeichen
        Me.StepOnePreview.Location = New System.Drawing.Point(611, 305)
        Me.StepOnePreview.Name = "PictureBox_Wizard1"
        Me.StepOnePreview.Size = New System.Drawing.Size(357, 213)
        Me.StepOnePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StepOnePreview.TabIndex = 2
        Me.StepOnePreview.TabStop = False
        '
        'StepOneExplainLabel
        '
        Me.StepOneExplainLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!)
        Me.StepOneExplainLabel.Location = New System.Drawing.Point(608, 43)
        Me.StepOneExplainLabel.Name = "Label_WizardExplain1"
        Me.StepOneExplainLabel.Size = New System.Drawing.Size(360, 60)
        Me.StepOneExplainLabel.TabIndex = 1
        Me.StepOneExplainLabel.Text = "ImageWatermark_WizardStep_ImageChoosed"
        '
        'StepOneLabel
        '
        Me.StepOneLabel.AutoSize = True
        Me.StepOneLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.StepOneLabel.Location = New System.Drawing.Point(8, 14)
        Me.StepOneLabel.Name = "Label_WizardStep1"
        Me.StepOneLabel.Size = New System.Drawing.Size(302, 20)
        Me.StepOneLabel.TabIndex = 0
        Me.StepOneLabel.Text = "ImageWatermark_WizardExplain1"
        '
        'FirstArrowOne
        '
        Me.FirstArrowOne.Image = LocalizedResources.arrow_green_down
        Me.FirstArrowOne.Location = New System.Drawing.Point(611, 117)
        Me.FirstArrowOne.Name = "PictureBox_Arrow11"
        Me.FirstArrowOne.Size = New System.Drawing.Size(100, 59)
        Me.FirstArrowOne.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FirstArrowOne.TabIndex = 6
        Me.FirstArrowOne.TabStop = False
        '
        'FirstArrowTwo
        '
        Me.FirstArrowTwo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FirstArrowTwo.Image = LocalizedResources.arrow_green_right
        Me.FirstArrowTwo.Location = New System.Drawing.Point(632, 517)
        Me.FirstArrowTwo.Name = "PictureBox_Arrow12"
        Me.FirstArrowTwo.Size = New System.Drawing.Size(62, 38)
        Me.FirstArrowTwo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FirstArrowTwo.TabIndex = 7
        Me.FirstArrowTwo.TabStop = False
        Me.FirstArrowTwo.Visible = False
        '
        'StepTwoTab
        '
        Me.StepTwoTab.Controls.Add(Me.SeventhLabel)
        Me.StepTwoTab.Controls.Add(Me.SixthLabel)
        Me.StepTwoTab.Controls.Add(Me.StepTwoLargePreview)
        Me.StepTwoTab.Controls.Add(Me.ThirdHeadingLabel)
        Me.StepTwoTab.Controls.Add(Me.StepTwoPreview)
        Me.StepTwoTab.Controls.Add(Me.WatermarkSizeCaptionLabel)
        Me.StepTwoTab.Controls.Add(Me.WatermarkSizeUnitLabel)
        Me.StepTwoTab.Controls.Add(Me.WatermarkSizeUpDown)
        Me.StepTwoTab.Controls.Add(Me.LowerCenterRadio)
        Me.StepTwoTab.Controls.Add(Me.CenterCenterRadio)
        Me.StepTwoTab.Controls.Add(Me.UpperCenterRadio)
        Me.StepTwoTab.Controls.Add(Me.LowerRightRadio)
        Me.StepTwoTab.Controls.Add(Me.CenterRightRadio)
        Me.StepTwoTab.Controls.Add(Me.UpperRightRadio)
        Me.StepTwoTab.Controls.Add(Me.LowerLeftRadio)
        Me.StepTwoTab.Controls.Add(Me.CenterLeftRadio)
        Me.StepTwoTab.Controls.Add(Me.UpperLeftRadio)
        Me.StepTwoTab.Controls.Add(Me.NextStepTwoButton)
        Me.StepTwoTab.Controls.Add(Me.CloseWizardTwoButton)
        Me.StepTwoTab.Controls.Add(Me.WatermarkTextBox)
        Me.StepTwoTab.Controls.Add(Me.StepTwoExplainLabel)
        Me.StepTwoTab.Controls.Add(Me.StepTwoLabel)
        Me.StepTwoTab.Controls.Add(Me.SecondArrowOne)
        Me.StepTwoTab.Controls.Add(Me.SecondArrowTwo)
        Me.StepTwoTab.Location = New System.Drawing.Point(4, 22)
        Me.StepTwoTab.Name = "TabPage_Wizard2"
        Me.StepTwoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.StepTwoTab.Size = New System.Drawing.Size(976, 555)
        Me.StepTwoTab.TabIndex = 1
        Me.StepTwoTab.Text = "TabPage2"
        Me.StepTwoTab.UseVisualStyleBackColor = True
        '
        'SeventhLabel
        '
        Me.SeventhLabel.AutoSize = True
        Me.SeventhLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhLabel.Location = New System.Drawing.Point(608, 284)
        Me.SeventhLabel.Name = "Label7"
        Me.SeventhLabel.Size = New System.Drawing.Size(195, 18)
        Me.SeventhLabel.TabIndex = 41
        Me.SeventhLabel.Text = "ImageWatermark_Choose1"
        '
        'SixthLabel
        '
        Me.SixthLabel.AutoSize = True
        Me.SixthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthLabel.Location = New System.Drawing.Point(608, 18)
        Me.SixthLabel.Name = "Label6"
        Me.SixthLabel.Size = New System.Drawing.Size(159, 18)
        Me.SixthLabel.TabIndex = 40
        Me.SixthLabel.Text = "Show Original Image"
        '
        'StepTwoLargePreview
        '
        Me.StepTwoLargePreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StepTwoLargePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StepTwoLargePreview.Image = LocalizedResources.WizardScreenshot2
        Me.StepTwoLargePreview.Location = New System.Drawing.Point(12, 64)
        Me.StepTwoLargePreview.Name = "PictureBox2"
        Me.StepTwoLargePreview.Size = New System.Drawing.Size(590, 483)
        Me.StepTwoLargePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StepTwoLargePreview.TabIndex = 39
        Me.StepTwoLargePreview.TabStop = False
        '
        'ThirdHeadingLabel
        '
        Me.ThirdHeadingLabel.AutoSize = True
        Me.ThirdHeadingLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdHeadingLabel.Location = New System.Drawing.Point(9, 43)
        Me.ThirdHeadingLabel.Name = "Label5"
        Me.ThirdHeadingLabel.Size = New System.Drawing.Size(471, 18)
        Me.ThirdHeadingLabel.TabIndex = 38
        Me.ThirdHeadingLabel.Text = "Label5"
        '
        'StepTwoPreview
        '
        Me.StepTwoPreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StepTwoPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StepTwoPreview.Image = LocalizedResources.Wasserzeichen
        Me.StepTwoPreview.Location = New System.Drawing.Point(611, 305)
        Me.StepTwoPreview.Name = "PictureBox_Wizard2"
        Me.StepTwoPreview.Size = New System.Drawing.Size(357, 213)
        Me.StepTwoPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StepTwoPreview.TabIndex = 35
        Me.StepTwoPreview.TabStop = False
        '
        'WatermarkSizeCaptionLabel
        '
        Me.WatermarkSizeCaptionLabel.AutoSize = True
        Me.WatermarkSizeCaptionLabel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WatermarkSizeCaptionLabel.Location = New System.Drawing.Point(703, 181)
        Me.WatermarkSizeCaptionLabel.Name = "Label3"
        Me.WatermarkSizeCaptionLabel.Size = New System.Drawing.Size(51, 13)
        Me.WatermarkSizeCaptionLabel.TabIndex = 34
        Me.WatermarkSizeCaptionLabel.Text = "Position"
        '
        'WatermarkSizeUnitLabel
        '
        Me.WatermarkSizeUnitLabel.AutoSize = True
        Me.WatermarkSizeUnitLabel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WatermarkSizeUnitLabel.Location = New System.Drawing.Point(774, 181)
        Me.WatermarkSizeUnitLabel.Name = "Label_WidthInPct2"
        Me.WatermarkSizeUnitLabel.Size = New System.Drawing.Size(97, 13)
        Me.WatermarkSizeUnitLabel.TabIndex = 33
        Me.WatermarkSizeUnitLabel.Text = "TextSize in Pct"
        '
        'WatermarkSizeUpDown
        '
        Me.WatermarkSizeUpDown.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WatermarkSizeUpDown.Location = New System.Drawing.Point(798, 201)
        Me.WatermarkSizeUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.WatermarkSizeUpDown.Name = "NumericUpDown_WatermarkTextSize"
        Me.WatermarkSizeUpDown.Size = New System.Drawing.Size(56, 22)
        Me.WatermarkSizeUpDown.TabIndex = 32
        Me.WatermarkSizeUpDown.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'LowerCenterRadio
        '
        Me.LowerCenterRadio.AutoSize = True
        Me.LowerCenterRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.LowerCenterRadio.Location = New System.Drawing.Point(732, 245)
        Me.LowerCenterRadio.Name = "RadioButton_LC"
        Me.LowerCenterRadio.Size = New System.Drawing.Size(14, 13)
        Me.LowerCenterRadio.TabIndex = 18
        Me.LowerCenterRadio.UseVisualStyleBackColor = True
        '
        'CenterCenterRadio
        '
        Me.CenterCenterRadio.AutoSize = True
        Me.CenterCenterRadio.Checked = True
        Me.CenterCenterRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CenterCenterRadio.Location = New System.Drawing.Point(732, 222)
        Me.CenterCenterRadio.Name = "RadioButton_CC"
        Me.CenterCenterRadio.Size = New System.Drawing.Size(14, 13)
        Me.CenterCenterRadio.TabIndex = 15
        Me.CenterCenterRadio.TabStop = True
        Me.CenterCenterRadio.UseVisualStyleBackColor = True
        '
        'UpperCenterRadio
        '
        Me.UpperCenterRadio.AutoSize = True
        Me.UpperCenterRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.UpperCenterRadio.Location = New System.Drawing.Point(732, 199)
        Me.UpperCenterRadio.Name = "RadioButton_UC"
        Me.UpperCenterRadio.Size = New System.Drawing.Size(14, 13)
        Me.UpperCenterRadio.TabIndex = 12
        Me.UpperCenterRadio.UseVisualStyleBackColor = True
        '
        'LowerRightRadio
        '
        Me.LowerRightRadio.AutoSize = True
        Me.LowerRightRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.LowerRightRadio.Location = New System.Drawing.Point(756, 245)
        Me.LowerRightRadio.Name = "RadioButton_LR"
        Me.LowerRightRadio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LowerRightRadio.Size = New System.Drawing.Size(14, 13)
        Me.LowerRightRadio.TabIndex = 19
        Me.LowerRightRadio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LowerRightRadio.UseVisualStyleBackColor = True
        '
        'CenterRightRadio
        '
        Me.CenterRightRadio.AutoSize = True
        Me.CenterRightRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CenterRightRadio.Location = New System.Drawing.Point(756, 222)
        Me.CenterRightRadio.Name = "RadioButton_CR"
        Me.CenterRightRadio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CenterRightRadio.Size = New System.Drawing.Size(14, 13)
        Me.CenterRightRadio.TabIndex = 16
        Me.CenterRightRadio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CenterRightRadio.UseVisualStyleBackColor = True
        '
        'UpperRightRadio
        '
        Me.UpperRightRadio.AutoSize = True
        Me.UpperRightRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.UpperRightRadio.Location = New System.Drawing.Point(756, 199)
        Me.UpperRightRadio.Name = "RadioButton_UR"
        Me.UpperRightRadio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UpperRightRadio.Size = New System.Drawing.Size(14, 13)
        Me.UpperRightRadio.TabIndex = 13
        Me.UpperRightRadio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UpperRightRadio.UseVisualStyleBackColor = True
        '
        'LowerLeftRadio
        '
        Me.LowerLeftRadio.AutoSize = True
        Me.LowerLeftRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.LowerLeftRadio.Location = New System.Drawing.Point(706, 245)
        Me.LowerLeftRadio.Name = "RadioButton_LL"
        Me.LowerLeftRadio.Size = New System.Drawing.Size(14, 13)
        Me.LowerLeftRadio.TabIndex = 17
        Me.LowerLeftRadio.UseVisualStyleBackColor = True
        '
        'CenterLeftRadio
        '
        Me.CenterLeftRadio.AutoSize = True
        Me.CenterLeftRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CenterLeftRadio.Location = New System.Drawing.Point(706, 222)
        Me.CenterLeftRadio.Name = "RadioButton_CL"
        Me.CenterLeftRadio.Size = New System.Drawing.Size(14, 13)
        Me.CenterLeftRadio.TabIndex = 14
        Me.CenterLeftRadio.UseVisualStyleBackColor = True
        '
        'UpperLeftRadio
        '
        Me.UpperLeftRadio.AutoSize = True
        Me.UpperLeftRadio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.UpperLeftRadio.Location = New System.Drawing.Point(706, 199)
        Me.UpperLeftRadio.Name = "RadioButton_UL"
        Me.UpperLeftRadio.Size = New System.Drawing.Size(14, 13)
        Me.UpperLeftRadio.TabIndex = 11
        Me.UpperLeftRadio.UseVisualStyleBackColor = True
        '
        'NextStepTwoButton
        '
        Me.NextStepTwoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextStepTwoButton.Enabled = False
        Me.NextStepTwoButton.Location = New System.Drawing.Point(700, 524)
        Me.NextStepTwoButton.Name = "Button_NextStep2"
        Me.NextStepTwoButton.Size = New System.Drawing.Size(131, 23)
        Me.NextStepTwoButton.TabIndex = 10
        Me.NextStepTwoButton.Text = "NextStep"
        Me.NextStepTwoButton.UseVisualStyleBackColor = True
        '
        'CloseWizardTwoButton
        '
        Me.CloseWizardTwoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseWizardTwoButton.Location = New System.Drawing.Point(861, 524)
        Me.CloseWizardTwoButton.Name = "Button_CloseWizard2"
        Me.CloseWizardTwoButton.Size = New System.Drawing.Size(107, 23)
        Me.CloseWizardTwoButton.TabIndex = 9
        Me.CloseWizardTwoButton.Text = "Cancel"
        Me.CloseWizardTwoButton.UseVisualStyleBackColor = True
        '
        'WatermarkTextBox
        '
        Me.WatermarkTextBox.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.WatermarkTextBox.Location = New System.Drawing.Point(706, 119)
        Me.WatermarkTextBox.Multiline = True
        Me.WatermarkTextBox.Name = "TextBox_WatermarkText"
        Me.WatermarkTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.WatermarkTextBox.Size = New System.Drawing.Size(268, 59)
        Me.WatermarkTextBox.TabIndex = 8
        '
        'StepTwoExplainLabel
        '
        Me.StepTwoExplainLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!)
        Me.StepTwoExplainLabel.Location = New System.Drawing.Point(608, 43)
        Me.StepTwoExplainLabel.Name = "Label_WizardExplain2"
        Me.StepTwoExplainLabel.Size = New System.Drawing.Size(360, 60)
        Me.StepTwoExplainLabel.TabIndex = 3
        Me.StepTwoExplainLabel.Text = "Label3"
        '
        'StepTwoLabel
        '
        Me.StepTwoLabel.AutoSize = True
        Me.StepTwoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.StepTwoLabel.Location = New System.Drawing.Point(8, 14)
        Me.StepTwoLabel.Name = "Label_WizardStep2"
        Me.StepTwoLabel.Size = New System.Drawing.Size(302, 20)
        Me.StepTwoLabel.TabIndex = 2
        Me.StepTwoLabel.Text = "Input something for Watermark"
        '
        'SecondArrowOne
        '
        Me.SecondArrowOne.Image = LocalizedResources.arrow_green_right
        Me.SecondArrowOne.Location = New System.Drawing.Point(614, 119)
        Me.SecondArrowOne.Name = "PictureBox_Arrow21"
        Me.SecondArrowOne.Size = New System.Drawing.Size(86, 59)
        Me.SecondArrowOne.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SecondArrowOne.TabIndex = 36
        Me.SecondArrowOne.TabStop = False
        '
        'SecondArrowTwo
        '
        Me.SecondArrowTwo.Image = LocalizedResources.arrow_green_right
        Me.SecondArrowTwo.Location = New System.Drawing.Point(600, 199)
        Me.SecondArrowTwo.Name = "PictureBox_Arrow22"
        Me.SecondArrowTwo.Size = New System.Drawing.Size(100, 59)
        Me.SecondArrowTwo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SecondArrowTwo.TabIndex = 37
        Me.SecondArrowTwo.TabStop = False
        Me.SecondArrowTwo.Visible = False
        '
        'StepThreeTab
        '
        Me.StepThreeTab.Controls.Add(Me.EleventhLabel)
        Me.StepThreeTab.Controls.Add(Me.TenthLabel)
        Me.StepThreeTab.Controls.Add(Me.StepThreeLargePreview)
        Me.StepThreeTab.Controls.Add(Me.NinthLabel)
        Me.StepThreeTab.Controls.Add(Me.ThirdArrowOne)
        Me.StepThreeTab.Controls.Add(Me.DestinationBrowseButton)
        Me.StepThreeTab.Controls.Add(Me.DestinationPathBox)
        Me.StepThreeTab.Controls.Add(Me.StepThreePreview)
        Me.StepThreeTab.Controls.Add(Me.CloseWizardThreeButton)
        Me.StepThreeTab.Controls.Add(Me.TitleLabel)
        Me.StepThreeTab.Controls.Add(Me.StepThreeLabel)
        Me.StepThreeTab.Location = New System.Drawing.Point(4, 22)
        Me.StepThreeTab.Name = "TabPage_Wizard3"
        Me.StepThreeTab.Padding = New System.Windows.Forms.Padding(3)
        Me.StepThreeTab.Size = New System.Drawing.Size(976, 555)
        Me.StepThreeTab.TabIndex = 2
        Me.StepThreeTab.Text = "TabPage3"
        Me.StepThreeTab.UseVisualStyleBackColor = True
        '
        'EleventhLabel
        '
        Me.EleventhLabel.AutoSize = True
        Me.EleventhLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhLabel.Location = New System.Drawing.Point(608, 284)
        Me.EleventhLabel.Name = "Label11"
        Me.EleventhLabel.Size = New System.Drawing.Size(195, 18)
        Me.EleventhLabel.TabIndex = 43
        Me.EleventhLabel.Text = "ImageWatermark_Choose1"
        '
        'TenthLabel
        '
        Me.TenthLabel.AutoSize = True
        Me.TenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthLabel.Location = New System.Drawing.Point(608, 18)
        Me.TenthLabel.Name = "Label10"
        Me.TenthLabel.Size = New System.Drawing.Size(133, 18)
        Me.TenthLabel.TabIndex = 42
        Me.TenthLabel.Text = "Show all Images"
        '
        'StepThreeLargePreview
        '
        Me.StepThreeLargePreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StepThreeLargePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StepThreeLargePreview.Image = LocalizedResources.WizardScreenshot3
        Me.StepThreeLargePreview.Location = New System.Drawing.Point(12, 64)
        Me.StepThreeLargePreview.Name = "PictureBox3"
        Me.StepThreeLargePreview.Size = New System.Drawing.Size(590, 483)
        Me.StepThreeLargePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StepThreeLargePreview.TabIndex = 41
        Me.StepThreeLargePreview.TabStop = False
        '
        'NinthLabel
        '
        Me.NinthLabel.AutoSize = True
        Me.NinthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NinthLabel.Location = New System.Drawing.Point(9, 43)
        Me.NinthLabel.Name = "Label9"
        Me.NinthLabel.Size = New System.Drawing.Size(425, 18)
        Me.NinthLabel.TabIndex = 40
        Me.NinthLabel.Text = "I.E. Select a Path to save or Show all Watermarks"
        '
        'ThirdArrowOne
        '
        Me.ThirdArrowOne.Image = LocalizedResources.arrow_green_down
        Me.ThirdArrowOne.Location = New System.Drawing.Point(838, 92)
        Me.ThirdArrowOne.Name = "PictureBox_Arrow31"
        Me.ThirdArrowOne.Size = New System.Drawing.Size(100, 59)
        Me.ThirdArrowOne.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ThirdArrowOne.TabIndex = 39
        Me.ThirdArrowOne.TabStop = False
        '
        'DestinationBrowseButton
        '
        Me.DestinationBrowseButton.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DestinationBrowseButton.Location = New System.Drawing.Point(839, 157)
        Me.DestinationBrowseButton.Name = "Button_DestinationDirSelect"
        Me.DestinationBrowseButton.Size = New System.Drawing.Size(129, 23)
        Me.DestinationBrowseButton.TabIndex = 38
        Me.DestinationBrowseButton.Text = "Destination Dir"
        Me.DestinationBrowseButton.UseVisualStyleBackColor = True
        '
        'DestinationPathBox
        '
        Me.DestinationPathBox.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DestinationPathBox.Location = New System.Drawing.Point(612, 186)
        Me.DestinationPathBox.Name = "TextBox_DestinationPath"
        Me.DestinationPathBox.ReadOnly = True
        Me.DestinationPathBox.Size = New System.Drawing.Size(356, 22)
        Me.DestinationPathBox.TabIndex = 37
        '
        'StepThreePreview
        '
        Me.StepThreePreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StepThreePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StepThreePreview.Image = LocalizedResources.Wasserzeichen
        Me.StepThreePreview.Location = New System.Drawing.Point(611, 305)
        Me.StepThreePreview.Name = "PictureBox_Wizard3"
        Me.StepThreePreview.Size = New System.Drawing.Size(357, 213)
        Me.StepThreePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StepThreePreview.TabIndex = 36
        Me.StepThreePreview.TabStop = False
        '
        'CloseWizardThreeButton
        '
        Me.CloseWizardThreeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseWizardThreeButton.Location = New System.Drawing.Point(861, 524)
        Me.CloseWizardThreeButton.Name = "Button_CloseWizard3"
        Me.CloseWizardThreeButton.Size = New System.Drawing.Size(107, 23)
        Me.CloseWizardThreeButton.TabIndex = 8
        Me.CloseWizardThreeButton.Text = "Ok"
        Me.CloseWizardThreeButton.UseVisualStyleBackColor = True
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!)
        Me.TitleLabel.Location = New System.Drawing.Point(608, 43)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(360, 60)
        Me.TitleLabel.TabIndex = 7
        Me.TitleLabel.Text = "Label1"
        '
        'StepThreeLabel
        '
        Me.StepThreeLabel.AutoSize = True
        Me.StepThreeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!)
        Me.StepThreeLabel.Location = New System.Drawing.Point(8, 14)
        Me.StepThreeLabel.Name = "Label_WizardStep3"
        Me.StepThreeLabel.Size = New System.Drawing.Size(302, 20)
        Me.StepThreeLabel.TabIndex = 6
        Me.StepThreeLabel.Text = "Label_WizardStep3"
        '
        'Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseWizardOneButton
        Me.ClientSize = New System.Drawing.Size(984, 581)
        Me.Controls.Add(Me.MainTabs)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 620)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1000, 620)
        Me.Name = "Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wizard"
        Me.MainTabs.ResumeLayout(False)
        Me.StepOneTab.ResumeLayout(False)
        Me.StepOneTab.PerformLayout()
        CType(Me.StepOneLargePreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StepOnePreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstArrowOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstArrowTwo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StepTwoTab.ResumeLayout(False)
        Me.StepTwoTab.PerformLayout()
        CType(Me.StepTwoLargePreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StepTwoPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WatermarkSizeUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondArrowOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondArrowTwo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StepThreeTab.ResumeLayout(False)
        Me.StepThreeTab.PerformLayout()
        CType(Me.StepThreeLargePreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdArrowOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StepThreePreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainTabs As QuietTabControl
    Friend WithEvents StepOneTab As System.Windows.Forms.TabPage
    Friend WithEvents StepTwoTab As System.Windows.Forms.TabPage
    Friend WithEvents StepOneLabel As System.Windows.Forms.Label
    Friend WithEvents StepOneExplainLabel As System.Windows.Forms.Label
    Friend WithEvents SelectImageButton As System.Windows.Forms.Button
    Friend WithEvents StepOnePreview As System.Windows.Forms.PictureBox
    Friend WithEvents NextStepOneButton As System.Windows.Forms.Button
    Friend WithEvents CloseWizardOneButton As System.Windows.Forms.Button
    Friend WithEvents StepTwoExplainLabel As System.Windows.Forms.Label
    Friend WithEvents StepTwoLabel As System.Windows.Forms.Label
    Friend WithEvents NextStepTwoButton As System.Windows.Forms.Button
    Friend WithEvents CloseWizardTwoButton As System.Windows.Forms.Button
    Friend WithEvents StepThreeTab As System.Windows.Forms.TabPage
    Friend WithEvents CloseWizardThreeButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents StepThreeLabel As System.Windows.Forms.Label
    Friend WithEvents LowerCenterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CenterCenterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UpperCenterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LowerRightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CenterRightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UpperRightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LowerLeftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CenterLeftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UpperLeftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents WatermarkSizeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents WatermarkSizeUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WatermarkSizeCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents StepTwoPreview As System.Windows.Forms.PictureBox
    Friend WithEvents ImageOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StepThreePreview As System.Windows.Forms.PictureBox
    Friend WithEvents FirstArrowOne As System.Windows.Forms.PictureBox
    Friend WithEvents SecondArrowOne As System.Windows.Forms.PictureBox
    Friend WithEvents WatermarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DestinationBrowseButton As System.Windows.Forms.Button
    Friend WithEvents DestinationPathBox As System.Windows.Forms.TextBox
    Friend WithEvents DestinationFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ThirdArrowOne As System.Windows.Forms.PictureBox
    Friend WithEvents SecondArrowTwo As System.Windows.Forms.PictureBox
    Friend WithEvents FirstArrowTwo As System.Windows.Forms.PictureBox
    Friend WithEvents SecondHeadingLabel As System.Windows.Forms.Label
    Friend WithEvents FourthHeadingLabel As System.Windows.Forms.Label
    Friend WithEvents StepOneLargePreview As System.Windows.Forms.PictureBox
    Friend WithEvents ThirdHeadingLabel As System.Windows.Forms.Label
    Friend WithEvents StepTwoLargePreview As System.Windows.Forms.PictureBox
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents StepThreeLargePreview As System.Windows.Forms.PictureBox
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
End Class
End Namespace
