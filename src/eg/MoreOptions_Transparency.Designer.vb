Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MoreOptions_Transparency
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
        Me.ButtonLayoutPanel = New System.Windows.Forms.TableLayoutPanel
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelDialogButton = New System.Windows.Forms.Button
        Me.RadioButton_UseImageTransperancy = New System.Windows.Forms.RadioButton
        Me.TextBox_WatermarkTransperancyColor = New System.Windows.Forms.TextBox
        Me.RadioButton_UserDefinedColor = New System.Windows.Forms.RadioButton
        Me.RadioButton_WatermarkTransperancy = New System.Windows.Forms.RadioButton
        Me.ButtonLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonLayoutPanel
        '
        Me.ButtonLayoutPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLayoutPanel.ColumnCount = 2
        Me.ButtonLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayoutPanel.Controls.Add(Me.OkButton, 0, 0)
        Me.ButtonLayoutPanel.Controls.Add(Me.CancelDialogButton, 1, 0)
        Me.ButtonLayoutPanel.Location = New System.Drawing.Point(249, 85)
        Me.ButtonLayoutPanel.Name = "TableLayoutPanel1"
        Me.ButtonLayoutPanel.RowCount = 1
        Me.ButtonLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayoutPanel.Size = New System.Drawing.Size(146, 29)
        Me.ButtonLayoutPanel.TabIndex = 0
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
        'CancelDialogButton
        '
        Me.CancelDialogButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Location = New System.Drawing.Point(76, 3)
        Me.CancelDialogButton.Name = "Cancel_Button"
        Me.CancelDialogButton.Size = New System.Drawing.Size(67, 23)
        Me.CancelDialogButton.TabIndex = 1
        Me.CancelDialogButton.Text = "Cancel"
        '
        'RadioButton_UseImageTransperancy
        '
        Me.RadioButton_UseImageTransperancy.AutoSize = True
        Me.RadioButton_UseImageTransperancy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.RadioButton_UseImageTransperancy.Location = New System.Drawing.Point(12, 12)
        Me.RadioButton_UseImageTransperancy.Name = "RadioButton_UseImageTransperancy"
        Me.RadioButton_UseImageTransperancy.Size = New System.Drawing.Size(368, 17)
        Me.RadioButton_UseImageTransperancy.TabIndex = 9
        Me.RadioButton_UseImageTransperancy.Text = "Use transparency in watermark file (convert white to transparent)"
        Me.RadioButton_UseImageTransperancy.UseVisualStyleBackColor = True
        '
        'TextBox_WatermarkTransperancyColor
        '
        Me.TextBox_WatermarkTransperancyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.TextBox_WatermarkTransperancyColor.Location = New System.Drawing.Point(33, 77)
        Me.TextBox_WatermarkTransperancyColor.Name = "TextBox_WatermarkTransperancyColor"
        Me.TextBox_WatermarkTransperancyColor.Size = New System.Drawing.Size(74, 22)
        Me.TextBox_WatermarkTransperancyColor.TabIndex = 8
        Me.TextBox_WatermarkTransperancyColor.Text = "FFFFFF"
        '
        'RadioButton_UserDefinedColor
        '
        Me.RadioButton_UserDefinedColor.AutoSize = True
        Me.RadioButton_UserDefinedColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.RadioButton_UserDefinedColor.Location = New System.Drawing.Point(12, 54)
        Me.RadioButton_UserDefinedColor.Name = "RadioButton_UserDefinedColor"
        Me.RadioButton_UserDefinedColor.Size = New System.Drawing.Size(120, 17)
        Me.RadioButton_UserDefinedColor.TabIndex = 7
        Me.RadioButton_UserDefinedColor.Text = "Defined transparent color"
        Me.RadioButton_UserDefinedColor.UseVisualStyleBackColor = True
        '
        'RadioButton_WatermarkTransperancy
        '
        Me.RadioButton_WatermarkTransperancy.AutoSize = True
        Me.RadioButton_WatermarkTransperancy.Checked = True
        Me.RadioButton_WatermarkTransperancy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.RadioButton_WatermarkTransperancy.Location = New System.Drawing.Point(12, 33)
        Me.RadioButton_WatermarkTransperancy.Name = "RadioButton_WatermarkTransperancy"
        Me.RadioButton_WatermarkTransperancy.Size = New System.Drawing.Size(183, 17)
        Me.RadioButton_WatermarkTransperancy.TabIndex = 6
        Me.RadioButton_WatermarkTransperancy.TabStop = True
        Me.RadioButton_WatermarkTransperancy.Text = "Use watermark slider transparent"
        Me.RadioButton_WatermarkTransperancy.UseVisualStyleBackColor = True
        '
        'MoreOptions_Transparency
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelDialogButton
        Me.ClientSize = New System.Drawing.Size(407, 126)
        Me.Controls.Add(Me.RadioButton_UseImageTransperancy)
        Me.Controls.Add(Me.TextBox_WatermarkTransperancyColor)
        Me.Controls.Add(Me.RadioButton_UserDefinedColor)
        Me.Controls.Add(Me.RadioButton_WatermarkTransperancy)
        Me.Controls.Add(Me.ButtonLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MoreOptions_Transparency"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transparency Options"
        Me.ButtonLayoutPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
    Public WithEvents RadioButton_UseImageTransperancy As System.Windows.Forms.RadioButton
    Public WithEvents TextBox_WatermarkTransperancyColor As System.Windows.Forms.TextBox
    Public WithEvents RadioButton_UserDefinedColor As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton_WatermarkTransperancy As System.Windows.Forms.RadioButton
End Class
End Namespace
