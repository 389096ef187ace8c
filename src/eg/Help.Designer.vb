Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Help))
        Me.HelpNameLabel = New System.Windows.Forms.Label
        Me.HelpNameTextBox = New System.Windows.Forms.TextBox
        Me.HelpEmailTextBox = New System.Windows.Forms.TextBox
        Me.HelpEmailLabel = New System.Windows.Forms.Label
        Me.HelpProblemTextBox = New System.Windows.Forms.TextBox
        Me.HelpProblemLabel = New System.Windows.Forms.Label
        Me.HelpWarningLabel = New System.Windows.Forms.Label
        Me.HelpSendEmailButton = New System.Windows.Forms.Button
        Me.HelpTimeLabel = New System.Windows.Forms.Label
        Me.CloseButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'HelpNameLabel
        '
        Me.HelpNameLabel.AutoSize = True
        Me.HelpNameLabel.Location = New System.Drawing.Point(12, 9)
        Me.HelpNameLabel.Name = "Label_HelpName"
        Me.HelpNameLabel.Size = New System.Drawing.Size(60, 13)
        Me.HelpNameLabel.TabIndex = 0
        Me.HelpNameLabel.Text = "&Your Name"
        '
        'HelpNameTextBox
        '
        Me.HelpNameTextBox.Location = New System.Drawing.Point(15, 25)
        Me.HelpNameTextBox.Name = "TextBoxHelpName"
        Me.HelpNameTextBox.Size = New System.Drawing.Size(476, 20)
        Me.HelpNameTextBox.TabIndex = 1
        '
        'HelpEmailTextBox
        '
        Me.HelpEmailTextBox.Location = New System.Drawing.Point(15, 64)
        Me.HelpEmailTextBox.Name = "TextBoxHelpEmail"
        Me.HelpEmailTextBox.Size = New System.Drawing.Size(476, 20)
        Me.HelpEmailTextBox.TabIndex = 3
        '
        'HelpEmailLabel
        '
        Me.HelpEmailLabel.AutoSize = True
        Me.HelpEmailLabel.Location = New System.Drawing.Point(12, 48)
        Me.HelpEmailLabel.Name = "Label_HelpEmail"
        Me.HelpEmailLabel.Size = New System.Drawing.Size(57, 13)
        Me.HelpEmailLabel.TabIndex = 2
        Me.HelpEmailLabel.Text = "&Your Email"
        '
        'HelpProblemTextBox
        '
        Me.HelpProblemTextBox.Location = New System.Drawing.Point(15, 103)
        Me.HelpProblemTextBox.Multiline = True
        Me.HelpProblemTextBox.Name = "TextBoxHelpProblem"
        Me.HelpProblemTextBox.Size = New System.Drawing.Size(476, 112)
        Me.HelpProblemTextBox.TabIndex = 4
        '
        'HelpProblemLabel
        '
        Me.HelpProblemLabel.AutoSize = True
        Me.HelpProblemLabel.Location = New System.Drawing.Point(12, 87)
        Me.HelpProblemLabel.Name = "Label_HelpProblem"
        Me.HelpProblemLabel.Size = New System.Drawing.Size(112, 13)
        Me.HelpProblemLabel.TabIndex = 5
        Me.HelpProblemLabel.Text = "&Description of Problem"
        '
        'HelpWarningLabel
        '
        Me.HelpWarningLabel.Location = New System.Drawing.Point(57, 218)
        Me.HelpWarningLabel.Name = "Label_HelpWarning"
        Me.HelpWarningLabel.Size = New System.Drawing.Size(345, 58)
        Me.HelpWarningLabel.TabIndex = 6
        Me.HelpWarningLabel.Text = resources.GetString("Label_HelpWarning.Text")
        '
        'HelpSendEmailButton
        '
        Me.HelpSendEmailButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpSendEmailButton.Location = New System.Drawing.Point(317, 299)
        Me.HelpSendEmailButton.Name = "Button_HelpSendEmail"
        Me.HelpSendEmailButton.Size = New System.Drawing.Size(83, 23)
        Me.HelpSendEmailButton.TabIndex = 7
        Me.HelpSendEmailButton.Text = "S&end Email"
        Me.HelpSendEmailButton.UseVisualStyleBackColor = True
        '
        'HelpTimeLabel
        '
        Me.HelpTimeLabel.Location = New System.Drawing.Point(60, 276)
        Me.HelpTimeLabel.Name = "Label_HelpTime"
        Me.HelpTimeLabel.Size = New System.Drawing.Size(431, 19)
        Me.HelpTimeLabel.TabIndex = 8
        Me.HelpTimeLabel.Text = "Please allow 48 hours for a reply."
        Me.HelpTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(406, 299)
        Me.CloseButton.Name = "Cancel_Button"
        Me.CloseButton.Size = New System.Drawing.Size(83, 23)
        Me.CloseButton.TabIndex = 9
        Me.CloseButton.Text = "Cancel"
        '
        'Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(501, 334)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.HelpTimeLabel)
        Me.Controls.Add(Me.HelpSendEmailButton)
        Me.Controls.Add(Me.HelpWarningLabel)
        Me.Controls.Add(Me.HelpProblemLabel)
        Me.Controls.Add(Me.HelpProblemTextBox)
        Me.Controls.Add(Me.HelpEmailTextBox)
        Me.Controls.Add(Me.HelpEmailLabel)
        Me.Controls.Add(Me.HelpNameTextBox)
        Me.Controls.Add(Me.HelpNameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(507, 362)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(507, 362)
        Me.Name = "Help"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpNameLabel As System.Windows.Forms.Label
    Friend WithEvents HelpNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HelpEmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HelpEmailLabel As System.Windows.Forms.Label
    Friend WithEvents HelpProblemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HelpProblemLabel As System.Windows.Forms.Label
    Friend WithEvents HelpWarningLabel As System.Windows.Forms.Label
    Friend WithEvents HelpSendEmailButton As System.Windows.Forms.Button
    Friend WithEvents HelpTimeLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
End Namespace
