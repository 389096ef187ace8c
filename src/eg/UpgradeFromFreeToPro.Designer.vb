Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpgradeFromFreeToPro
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
        Me.PictureBox_Upgrade = New System.Windows.Forms.PictureBox()
        Me.PictureBox_NoThanks = New System.Windows.Forms.PictureBox()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Label_TimeLeft = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Upgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_NoThanks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_Upgrade
        '
        Me.PictureBox_Upgrade.Image = Global.My.Resources.Resources.Special_Offers_screen2
        Me.PictureBox_Upgrade.Location = New System.Drawing.Point(-3, 0)
        Me.PictureBox_Upgrade.Name = "PictureBox_Upgrade"
        Me.PictureBox_Upgrade.Size = New System.Drawing.Size(729, 496)
        Me.PictureBox_Upgrade.TabIndex = 0
        Me.PictureBox_Upgrade.TabStop = False
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(568, 129)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancel.TabIndex = 2
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Label_TimeLeft
        '
        Me.Label_TimeLeft.BackColor = System.Drawing.Color.Transparent
        Me.Label_TimeLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TimeLeft.ForeColor = System.Drawing.Color.Red
        Me.Label_TimeLeft.Location = New System.Drawing.Point(507, 113)
        Me.Label_TimeLeft.Name = "Label_TimeLeft"
        Me.Label_TimeLeft.Size = New System.Drawing.Size(208, 79)
        Me.Label_TimeLeft.TabIndex = 3
        Me.Label_TimeLeft.Text = "Time left: 3 Months, 1 Day etc"
        Me.Label_TimeLeft.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UpgradeFromFreeToPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(727, 497)
        Me.Controls.Add(Me.Label_TimeLeft)
        Me.Controls.Add(Me.PictureBox_NoThanks)
        Me.Controls.Add(Me.PictureBox_Upgrade)
        Me.Controls.Add(Me.Button_Cancel)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(743, 536)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(743, 536)
        Me.Name = "UpgradeFromFreeToPro"
        Me.Text = "Image Watermark Studio"
        CType(Me.PictureBox_Upgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_NoThanks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox_Upgrade As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_NoThanks As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label_TimeLeft As System.Windows.Forms.Label
End Class
End Namespace
