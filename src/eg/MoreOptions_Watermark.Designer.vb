Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MoreOptions_Watermark
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MoreOptions_Watermark))
        Me.ButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelActionButton = New System.Windows.Forms.Button()
        Me.UseEffectRadio = New System.Windows.Forms.RadioButton()
        Me.UseCrossRadio = New System.Windows.Forms.RadioButton()
        Me.UseImageRadio = New System.Windows.Forms.RadioButton()
        Me.UseTextRadio = New System.Windows.Forms.RadioButton()
        Me.TextPicture = New System.Windows.Forms.PictureBox()
        Me.ImagePicture = New System.Windows.Forms.PictureBox()
        Me.BorderPicture = New System.Windows.Forms.PictureBox()
        Me.CrossPicture = New System.Windows.Forms.PictureBox()
        Me.Text3DPicture = New System.Windows.Forms.PictureBox()
        Me.Use3DTextRadio = New System.Windows.Forms.RadioButton()
        Me.Image3DPicture = New System.Windows.Forms.PictureBox()
        Me.Use3DImageRadio = New System.Windows.Forms.RadioButton()
        Me.TextWatermarkLabel = New System.Windows.Forms.Label()
        Me.Text3DWatermarkLabel = New System.Windows.Forms.Label()
        Me.ImageWatermarkLabel = New System.Windows.Forms.Label()
        Me.Image3DWatermarkLabel = New System.Windows.Forms.Label()
        Me.AddBorderLabel = New System.Windows.Forms.Label()
        Me.CrossEffectLabel = New System.Windows.Forms.Label()
        Me.ButtonsLayout.SuspendLayout()
        CType(Me.TextPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BorderPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CrossPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text3DPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3DPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonsLayout.ColumnCount = 2
        Me.ButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonsLayout.Controls.Add(Me.OkButton, 0, 0)
        Me.ButtonsLayout.Controls.Add(Me.CancelActionButton, 1, 0)
        Me.ButtonsLayout.Location = New System.Drawing.Point(726, 435)
        Me.ButtonsLayout.Name = "TableLayoutPanel1"
        Me.ButtonsLayout.RowCount = 1
        Me.ButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonsLayout.Size = New System.Drawing.Size(146, 29)
        Me.ButtonsLayout.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OkButton.Location = New System.Drawing.Point(3, 3)
        Me.OkButton.Name = "OK_Button"
        Me.OkButton.Size = New System.Drawing.Size(67, 23)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "OK"
        '
        'CancelActionButton
        '
        Me.CancelActionButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CancelActionButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelActionButton.Location = New System.Drawing.Point(76, 3)
        Me.CancelActionButton.Name = "Cancel_Button"
        Me.CancelActionButton.Size = New System.Drawing.Size(67, 23)
        Me.CancelActionButton.TabIndex = 1
        Me.CancelActionButton.Text = "Cancel"
        '
        'UseEffectRadio
        '
        Me.UseEffectRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.UseEffectRadio.Location = New System.Drawing.Point(449, 180)
        Me.UseEffectRadio.Name = "RadioButton_UseEffect"
        Me.UseEffectRadio.Size = New System.Drawing.Size(219, 75)
        Me.UseEffectRadio.TabIndex = 3
        Me.UseEffectRadio.Text = "Use Border Effect Watermark"
        Me.UseEffectRadio.UseVisualStyleBackColor = True
        '
        'UseCrossRadio
        '
        Me.UseCrossRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.UseCrossRadio.Location = New System.Drawing.Point(449, 319)
        Me.UseCrossRadio.Name = "RadioButton_UseCross"
        Me.UseCrossRadio.Size = New System.Drawing.Size(219, 75)
        Me.UseCrossRadio.TabIndex = 2
        Me.UseCrossRadio.Text = "Use Cross Effect Watermark"
        Me.UseCrossRadio.UseVisualStyleBackColor = True
        '
        'UseImageRadio
        '
        Me.UseImageRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.UseImageRadio.Location = New System.Drawing.Point(14, 319)
        Me.UseImageRadio.Name = "RadioButton_UseImage"
        Me.UseImageRadio.Size = New System.Drawing.Size(219, 75)
        Me.UseImageRadio.TabIndex = 0
        Me.UseImageRadio.Text = "Use Image Watermark"
        Me.UseImageRadio.UseVisualStyleBackColor = True
        '
        'UseTextRadio
        '
        Me.UseTextRadio.Checked = True
        Me.UseTextRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.UseTextRadio.Location = New System.Drawing.Point(14, 41)
        Me.UseTextRadio.Name = "RadioButton_UseText"
        Me.UseTextRadio.Size = New System.Drawing.Size(219, 75)
        Me.UseTextRadio.TabIndex = 0
        Me.UseTextRadio.TabStop = True
        Me.UseTextRadio.Text = "Use Text Watermark"
        Me.UseTextRadio.UseVisualStyleBackColor = True
        '
        'TextPicture
        '
        Me.TextPicture.Image = CType(resources.GetObject("PictureBox_Text.Image"), System.Drawing.Image)
        Me.TextPicture.InitialImage = CType(resources.GetObject("PictureBox_Text.InitialImage"), System.Drawing.Image)
        Me.TextPicture.Location = New System.Drawing.Point(237, 12)
        Me.TextPicture.Name = "PictureBox_Text"
        Me.TextPicture.Size = New System.Drawing.Size(200, 133)
        Me.TextPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.TextPicture.TabIndex = 5
        Me.TextPicture.TabStop = False
        '
        'ImagePicture
        '
        Me.ImagePicture.Image = CType(resources.GetObject("PictureBox_Image.Image"), System.Drawing.Image)
        Me.ImagePicture.Location = New System.Drawing.Point(237, 290)
        Me.ImagePicture.Name = "PictureBox_Image"
        Me.ImagePicture.Size = New System.Drawing.Size(200, 133)
        Me.ImagePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImagePicture.TabIndex = 6
        Me.ImagePicture.TabStop = False
        '
        'BorderPicture
        '
        Me.BorderPicture.Image = CType(resources.GetObject("PictureBox_Border.Image"), System.Drawing.Image)
        Me.BorderPicture.Location = New System.Drawing.Point(672, 151)
        Me.BorderPicture.Name = "PictureBox_Border"
        Me.BorderPicture.Size = New System.Drawing.Size(200, 133)
        Me.BorderPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BorderPicture.TabIndex = 7
        Me.BorderPicture.TabStop = False
        '
        'CrossPicture
        '
        Me.CrossPicture.Image = CType(resources.GetObject("PictureBox_Cross.Image"), System.Drawing.Image)
        Me.CrossPicture.Location = New System.Drawing.Point(672, 290)
        Me.CrossPicture.Name = "PictureBox_Cross"
        Me.CrossPicture.Size = New System.Drawing.Size(200, 133)
        Me.CrossPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CrossPicture.TabIndex = 8
        Me.CrossPicture.TabStop = False
        '
        'Text3DPicture
        '
        Me.Text3DPicture.Image = CType(resources.GetObject("PictureBox_3DText.Image"), System.Drawing.Image)
        Me.Text3DPicture.Location = New System.Drawing.Point(237, 151)
        Me.Text3DPicture.Name = "PictureBox_3DText"
        Me.Text3DPicture.Size = New System.Drawing.Size(200, 133)
        Me.Text3DPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Text3DPicture.TabIndex = 10
        Me.Text3DPicture.TabStop = False
        '
        'Use3DTextRadio
        '
        Me.Use3DTextRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Use3DTextRadio.Location = New System.Drawing.Point(14, 180)
        Me.Use3DTextRadio.Name = "RadioButton_Use3DText"
        Me.Use3DTextRadio.Size = New System.Drawing.Size(219, 75)
        Me.Use3DTextRadio.TabIndex = 9
        Me.Use3DTextRadio.Text = "Use 3D Text Watermark"
        Me.Use3DTextRadio.UseVisualStyleBackColor = True
        '
        'Image3DPicture
        '
        Me.Image3DPicture.Image = CType(resources.GetObject("PictureBox_3DImage.Image"), System.Drawing.Image)
        Me.Image3DPicture.Location = New System.Drawing.Point(672, 12)
        Me.Image3DPicture.Name = "PictureBox_3DImage"
        Me.Image3DPicture.Size = New System.Drawing.Size(200, 133)
        Me.Image3DPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image3DPicture.TabIndex = 12
        Me.Image3DPicture.TabStop = False
        '
        'Use3DImageRadio
        '
        Me.Use3DImageRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Use3DImageRadio.Location = New System.Drawing.Point(449, 41)
        Me.Use3DImageRadio.Name = "RadioButton_Use3DImage"
        Me.Use3DImageRadio.Size = New System.Drawing.Size(219, 75)
        Me.Use3DImageRadio.TabIndex = 11
        Me.Use3DImageRadio.Text = "Use 3D Image Watermark"
        Me.Use3DImageRadio.UseVisualStyleBackColor = True
        '
        'TextWatermarkLabel
        '
        Me.TextWatermarkLabel.AutoSize = True
        Me.TextWatermarkLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextWatermarkLabel.Location = New System.Drawing.Point(53, 18)
        Me.TextWatermarkLabel.Name = "Label_TextWatermark"
        Me.TextWatermarkLabel.Size = New System.Drawing.Size(135, 20)
        Me.TextWatermarkLabel.TabIndex = 13
        Me.TextWatermarkLabel.Text = "Text Watermark"
        '
        'Text3DWatermarkLabel
        '
        Me.Text3DWatermarkLabel.AutoSize = True
        Me.Text3DWatermarkLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3DWatermarkLabel.Location = New System.Drawing.Point(39, 157)
        Me.Text3DWatermarkLabel.Name = "Label_3DTextWatermark"
        Me.Text3DWatermarkLabel.Size = New System.Drawing.Size(163, 20)
        Me.Text3DWatermarkLabel.TabIndex = 14
        Me.Text3DWatermarkLabel.Text = "3D Text Watermark"
        '
        'ImageWatermarkLabel
        '
        Me.ImageWatermarkLabel.AutoSize = True
        Me.ImageWatermarkLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageWatermarkLabel.Location = New System.Drawing.Point(45, 296)
        Me.ImageWatermarkLabel.Name = "Label_ImageWatermark"
        Me.ImageWatermarkLabel.Size = New System.Drawing.Size(151, 20)
        Me.ImageWatermarkLabel.TabIndex = 15
        Me.ImageWatermarkLabel.Text = "Image Watermark"
        '
        'Image3DWatermarkLabel
        '
        Me.Image3DWatermarkLabel.AutoSize = True
        Me.Image3DWatermarkLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Image3DWatermarkLabel.Location = New System.Drawing.Point(468, 18)
        Me.Image3DWatermarkLabel.Name = "Label_3DImageWatermark"
        Me.Image3DWatermarkLabel.Size = New System.Drawing.Size(179, 20)
        Me.Image3DWatermarkLabel.TabIndex = 16
        Me.Image3DWatermarkLabel.Text = "3D Image Watermark"
        '
        'AddBorderLabel
        '
        Me.AddBorderLabel.AutoSize = True
        Me.AddBorderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddBorderLabel.Location = New System.Drawing.Point(507, 157)
        Me.AddBorderLabel.Name = "Label_AddBorder"
        Me.AddBorderLabel.Size = New System.Drawing.Size(100, 20)
        Me.AddBorderLabel.TabIndex = 17
        Me.AddBorderLabel.Text = "Add Border"
        '
        'CrossEffectLabel
        '
        Me.CrossEffectLabel.AutoSize = True
        Me.CrossEffectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CrossEffectLabel.Location = New System.Drawing.Point(504, 296)
        Me.CrossEffectLabel.Name = "Label_CrossEffect"
        Me.CrossEffectLabel.Size = New System.Drawing.Size(107, 20)
        Me.CrossEffectLabel.TabIndex = 18
        Me.CrossEffectLabel.Text = "Cross Effect"
        '
        'MoreOptions_Watermark
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelActionButton
        Me.ClientSize = New System.Drawing.Size(884, 476)
        Me.Controls.Add(Me.CrossEffectLabel)
        Me.Controls.Add(Me.AddBorderLabel)
        Me.Controls.Add(Me.Image3DWatermarkLabel)
        Me.Controls.Add(Me.ImageWatermarkLabel)
        Me.Controls.Add(Me.Text3DWatermarkLabel)
        Me.Controls.Add(Me.TextWatermarkLabel)
        Me.Controls.Add(Me.Image3DPicture)
        Me.Controls.Add(Me.Use3DImageRadio)
        Me.Controls.Add(Me.Text3DPicture)
        Me.Controls.Add(Me.Use3DTextRadio)
        Me.Controls.Add(Me.CrossPicture)
        Me.Controls.Add(Me.BorderPicture)
        Me.Controls.Add(Me.ImagePicture)
        Me.Controls.Add(Me.TextPicture)
        Me.Controls.Add(Me.UseEffectRadio)
        Me.Controls.Add(Me.UseCrossRadio)
        Me.Controls.Add(Me.UseImageRadio)
        Me.Controls.Add(Me.ButtonsLayout)
        Me.Controls.Add(Me.UseTextRadio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MoreOptions_Watermark"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Watermark"
        Me.ButtonsLayout.ResumeLayout(False)
        CType(Me.TextPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BorderPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CrossPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text3DPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3DPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelActionButton As System.Windows.Forms.Button
    Friend WithEvents UseEffectRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UseCrossRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UseImageRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UseTextRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TextPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ImagePicture As System.Windows.Forms.PictureBox
    Friend WithEvents BorderPicture As System.Windows.Forms.PictureBox
    Friend WithEvents CrossPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Text3DPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Use3DTextRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Image3DPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Use3DImageRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TextWatermarkLabel As System.Windows.Forms.Label
    Friend WithEvents Text3DWatermarkLabel As System.Windows.Forms.Label
    Friend WithEvents ImageWatermarkLabel As System.Windows.Forms.Label
    Friend WithEvents Image3DWatermarkLabel As System.Windows.Forms.Label
    Friend WithEvents AddBorderLabel As System.Windows.Forms.Label
    Friend WithEvents CrossEffectLabel As System.Windows.Forms.Label
End Class
End Namespace
