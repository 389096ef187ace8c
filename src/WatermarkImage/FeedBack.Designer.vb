Namespace WatermarkImage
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
        Me.Label_HelpName = New System.Windows.Forms.Label()
        Me.TextBoxHelpName = New System.Windows.Forms.TextBox()
        Me.TextBoxHelpEmail = New System.Windows.Forms.TextBox()
        Me.Label_HelpEmail = New System.Windows.Forms.Label()
        Me.TextBoxHelpProblem = New System.Windows.Forms.TextBox()
        Me.Label_HelpProblem = New System.Windows.Forms.Label()
        Me.Label_HelpWarning = New System.Windows.Forms.Label()
        Me.Button_HelpSendEmail = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_HelpName
        '
        Me.Label_HelpName.AutoSize = True
        Me.Label_HelpName.Location = New System.Drawing.Point(12, 9)
        Me.Label_HelpName.Name = "Label_HelpName"
        Me.Label_HelpName.Size = New System.Drawing.Size(108, 13)
        Me.Label_HelpName.TabIndex = 0
        Me.Label_HelpName.Text = "Your name (optional):"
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
        'Label_HelpEmail
        '
        Me.Label_HelpEmail.AutoSize = True
        Me.Label_HelpEmail.Location = New System.Drawing.Point(12, 48)
        Me.Label_HelpEmail.Name = "Label_HelpEmail"
        Me.Label_HelpEmail.Size = New System.Drawing.Size(105, 13)
        Me.Label_HelpEmail.TabIndex = 2
        Me.Label_HelpEmail.Text = "Your email address:"
        '
        'TextBoxHelpProblem
        '
        Me.TextBoxHelpProblem.Location = New System.Drawing.Point(15, 103)
        Me.TextBoxHelpProblem.Multiline = True
        Me.TextBoxHelpProblem.Name = "TextBoxHelpProblem"
        Me.TextBoxHelpProblem.Size = New System.Drawing.Size(476, 112)
        Me.TextBoxHelpProblem.TabIndex = 4
        '
        'Label_HelpProblem
        '
        Me.Label_HelpProblem.AutoSize = True
        Me.Label_HelpProblem.Location = New System.Drawing.Point(12, 87)
        Me.Label_HelpProblem.Name = "Label_HelpProblem"
        Me.Label_HelpProblem.Size = New System.Drawing.Size(207, 13)
        Me.Label_HelpProblem.TabIndex = 5
        Me.Label_HelpProblem.Text = "What is the problem or your comments?"
        '
        'Label_HelpWarning
        '
        Me.Label_HelpWarning.Location = New System.Drawing.Point(57, 218)
        Me.Label_HelpWarning.Name = "Label_HelpWarning"
        Me.Label_HelpWarning.Size = New System.Drawing.Size(345, 38)
        Me.Label_HelpWarning.TabIndex = 6
        Me.Label_HelpWarning.Text = "IMPORTANT: Please ensure you have IE6 + SP1 or above. If you have the older versi" & _
            "on of IE you will get an empty message box."
        '
        'Button_HelpSendEmail
        '
        Me.Button_HelpSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_HelpSendEmail.Location = New System.Drawing.Point(408, 225)
        Me.Button_HelpSendEmail.Name = "Button_HelpSendEmail"
        Me.Button_HelpSendEmail.Size = New System.Drawing.Size(83, 28)
        Me.Button_HelpSendEmail.TabIndex = 7
        Me.Button_HelpSendEmail.Text = "Send Email"
        Me.Button_HelpSendEmail.UseVisualStyleBackColor = True
        '
        'Feedback
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 265)
        Me.Controls.Add(Me.Button_HelpSendEmail)
        Me.Controls.Add(Me.Label_HelpWarning)
        Me.Controls.Add(Me.Label_HelpProblem)
        Me.Controls.Add(Me.TextBoxHelpProblem)
        Me.Controls.Add(Me.TextBoxHelpEmail)
        Me.Controls.Add(Me.Label_HelpEmail)
        Me.Controls.Add(Me.TextBoxHelpName)
        Me.Controls.Add(Me.Label_HelpName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Feedback"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Feedback"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_HelpName As System.Windows.Forms.Label
    Friend WithEvents TextBoxHelpName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHelpEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label_HelpEmail As System.Windows.Forms.Label
    Friend WithEvents TextBoxHelpProblem As System.Windows.Forms.TextBox
    Friend WithEvents Label_HelpProblem As System.Windows.Forms.Label
    Friend WithEvents Label_HelpWarning As System.Windows.Forms.Label
    Friend WithEvents Button_HelpSendEmail As System.Windows.Forms.Button
End Class
End Namespace
