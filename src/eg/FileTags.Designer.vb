Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileTags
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
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.InsertButton = New System.Windows.Forms.Button
        Me.FileTagsComboBox = New System.Windows.Forms.ComboBox
        Me.ExifTagsComboBox = New System.Windows.Forms.ComboBox
        Me.InsertExifButton = New System.Windows.Forms.Button
        Me.FileTagsLabel = New System.Windows.Forms.Label
        Me.ExifTagsLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CancelBtn
        '
        Me.CancelBtn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(356, 82)
        Me.CancelBtn.Name = "Cancel_Button"
        Me.CancelBtn.Size = New System.Drawing.Size(67, 23)
        Me.CancelBtn.TabIndex = 1
        Me.CancelBtn.Text = "Cancel"
        '
        'InsertButton
        '
        Me.InsertButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.InsertButton.Location = New System.Drawing.Point(277, 24)
        Me.InsertButton.Name = "Button_Insert"
        Me.InsertButton.Size = New System.Drawing.Size(67, 23)
        Me.InsertButton.TabIndex = 2
        Me.InsertButton.Text = "Insert"
        '
        'FileTagsComboBox
        '
        Me.FileTagsComboBox.FormattingEnabled = True
        Me.FileTagsComboBox.Location = New System.Drawing.Point(12, 25)
        Me.FileTagsComboBox.Name = "ComboBox_FileTags"
        Me.FileTagsComboBox.Size = New System.Drawing.Size(259, 21)
        Me.FileTagsComboBox.TabIndex = 1
        '
        'ExifTagsComboBox
        '
        Me.ExifTagsComboBox.FormattingEnabled = True
        Me.ExifTagsComboBox.Location = New System.Drawing.Point(12, 70)
        Me.ExifTagsComboBox.Name = "ComboBox_ExifTags"
        Me.ExifTagsComboBox.Size = New System.Drawing.Size(259, 21)
        Me.ExifTagsComboBox.TabIndex = 3
        '
        'InsertExifButton
        '
        Me.InsertExifButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.InsertExifButton.Location = New System.Drawing.Point(277, 69)
        Me.InsertExifButton.Name = "Button_InsertEXIF"
        Me.InsertExifButton.Size = New System.Drawing.Size(67, 23)
        Me.InsertExifButton.TabIndex = 4
        Me.InsertExifButton.Text = "Insert"
        '
        'FileTagsLabel
        '
        Me.FileTagsLabel.AutoSize = True
        Me.FileTagsLabel.Location = New System.Drawing.Point(12, 9)
        Me.FileTagsLabel.Name = "Label_FileTags"
        Me.FileTagsLabel.Size = New System.Drawing.Size(46, 13)
        Me.FileTagsLabel.TabIndex = 5
        Me.FileTagsLabel.Text = "File tags"
        '
        'ExifTagsLabel
        '
        Me.ExifTagsLabel.AutoSize = True
        Me.ExifTagsLabel.Location = New System.Drawing.Point(9, 54)
        Me.ExifTagsLabel.Name = "Label_ExifTags"
        Me.ExifTagsLabel.Size = New System.Drawing.Size(53, 13)
        Me.ExifTagsLabel.TabIndex = 6
        Me.ExifTagsLabel.Text = "EXIF tags"
        '
        'FileTags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(435, 117)
        Me.Controls.Add(Me.ExifTagsLabel)
        Me.Controls.Add(Me.FileTagsLabel)
        Me.Controls.Add(Me.ExifTagsComboBox)
        Me.Controls.Add(Me.InsertExifButton)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.FileTagsComboBox)
        Me.Controls.Add(Me.InsertButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FileTags"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Insert file tag"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents InsertButton As System.Windows.Forms.Button
    Friend WithEvents FileTagsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ExifTagsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents InsertExifButton As System.Windows.Forms.Button
    Friend WithEvents FileTagsLabel As System.Windows.Forms.Label
    Friend WithEvents ExifTagsLabel As System.Windows.Forms.Label
End Class
End Namespace
