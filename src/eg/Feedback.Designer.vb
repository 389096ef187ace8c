Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Feedback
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Feedback))
        Me.LabelHelpName = New System.Windows.Forms.Label
        Me.TextBoxHelpName = New System.Windows.Forms.TextBox
        Me.TextBoxHelpEmail = New System.Windows.Forms.TextBox
        Me.LabelHelpEmail = New System.Windows.Forms.Label
        Me.TextBoxHelpProblem = New System.Windows.Forms.TextBox
        Me.LabelHelpProblem = New System.Windows.Forms.Label
        Me.LabelHelpWarning = New System.Windows.Forms.Label
        Me.ButtonHelpSendEmail = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelHelpName
        '
        Me.LabelHelpName.AutoSize = True
        Me.LabelHelpName.Location = New System.Drawing.Point(12, 9)
        Me.LabelHelpName.Name = "Label_HelpName"
        Me.LabelHelpName.Size = New System.Drawing.Size(108, 13)
        Me.LabelHelpName.TabIndex = 0
        Me.LabelHelpName.Text = "Your name (optional)"
        '
        'TextBoxHelpName
        '
        Me.TextBoxHelpName.Location = New System.Drawing.Point(15, 25)
        Me.TextBoxHelpName.Name = "TextBoxHelpName"
        Me.TextBoxHelpName.Size = New System.Drawing.Size(476, 20)
        Me.TextBoxHelpName.TabIndex = 1
        '
        'TextBoxHelpEmail
        '
        Me.TextBoxHelpEmail.Location = New System.Drawing.Point(15, 64)
        Me.TextBoxHelpEmail.Name = "TextBoxHelpEmail"
        Me.TextBoxHelpEmail.Size = New System.Drawing.Size(476, 20)
        Me.TextBoxHelpEmail.TabIndex = 3
        '
        'LabelHelpEmail
        '
        Me.LabelHelpEmail.AutoSize = True
        Me.LabelHelpEmail.Location = New System.Drawing.Point(12, 48)
        Me.LabelHelpEmail.Name = "Label_HelpEmail"
        Me.LabelHelpEmail.Size = New System.Drawing.Size(105, 13)
        Me.LabelHelpEmail.TabIndex = 2
        Me.LabelHelpEmail.Text = "Your e-mail (optional)"
        '
        'TextBoxHelpProblem
        '
        Me.TextBoxHelpProblem.Location = New System.Drawing.Point(15, 103)
        Me.TextBoxHelpProblem.Multiline = True
        Me.TextBoxHelpProblem.Name = "TextBoxHelpProblem"
        Me.TextBoxHelpProblem.Size = New System.Drawing.Size(476, 112)
        Me.TextBoxHelpProblem.TabIndex = 4
        '
        'LabelHelpProblem
        '
        Me.LabelHelpProblem.AutoSize = True
        Me.LabelHelpProblem.Location = New System.Drawing.Point(12, 87)
        Me.LabelHelpProblem.Name = "Label_HelpProblem"
        Me.LabelHelpProblem.Size = New System.Drawing.Size(207, 13)
        Me.LabelHelpProblem.TabIndex = 5
        Me.LabelHelpProblem.Text = "Please describe your problem or suggestion:"
        '
        'LabelHelpWarning
        '
        Me.LabelHelpWarning.Location = New System.Drawing.Point(57, 218)
        Me.LabelHelpWarning.Name = "Label_HelpWarning"
        Me.LabelHelpWarning.Size = New System.Drawing.Size(345, 38)
        Me.LabelHelpWarning.TabIndex = 6
        Me.LabelHelpWarning.Text = "Please don't write to ask whether I can put your copyright-protected image (-fil" & _
            "e) online."
        '
        'ButtonHelpSendEmail
        '
        Me.ButtonHelpSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelpSendEmail.Location = New System.Drawing.Point(408, 225)
        Me.ButtonHelpSendEmail.Name = "Button_HelpSendEmail"
        Me.ButtonHelpSendEmail.Size = New System.Drawing.Size(83, 28)
        Me.ButtonHelpSendEmail.TabIndex = 7
        Me.ButtonHelpSendEmail.Text = "Send e-mail"
        Me.ButtonHelpSendEmail.UseVisualStyleBackColor = True
        '
        'Feedback
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 265)
        Me.Controls.Add(Me.ButtonHelpSendEmail)
        Me.Controls.Add(Me.LabelHelpWarning)
        Me.Controls.Add(Me.LabelHelpProblem)
        Me.Controls.Add(Me.TextBoxHelpProblem)
        Me.Controls.Add(Me.TextBoxHelpEmail)
        Me.Controls.Add(Me.LabelHelpEmail)
        Me.Controls.Add(Me.TextBoxHelpName)
        Me.Controls.Add(Me.LabelHelpName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Feedback"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Feedback"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelHelpName As System.Windows.Forms.Label
    Friend WithEvents TextBoxHelpName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHelpEmail As System.Windows.Forms.TextBox
    Friend WithEvents LabelHelpEmail As System.Windows.Forms.Label
    Friend WithEvents TextBoxHelpProblem As System.Windows.Forms.TextBox
    Friend WithEvents LabelHelpProblem As System.Windows.Forms.Label
    Friend WithEvents LabelHelpWarning As System.Windows.Forms.Label
    Friend WithEvents ButtonHelpSendEmail As System.Windows.Forms.Button
End Class
End Namespace
