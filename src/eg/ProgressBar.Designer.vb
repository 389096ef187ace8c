Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressBar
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
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label_ProgressText = New System.Windows.Forms.Label()
        Me.ProgressBar_Progress = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'Label_ProgressText
        '
        Me.Label_ProgressText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ProgressText.Location = New System.Drawing.Point(12, 9)
        Me.Label_ProgressText.Name = "Label_ProgressText"
        Me.Label_ProgressText.Size = New System.Drawing.Size(472, 146)
        Me.Label_ProgressText.TabIndex = 0
        Me.Label_ProgressText.Text = "Please Wait" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Processing Images..."
        Me.Label_ProgressText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar_Progress
        '
        Me.ProgressBar_Progress.Location = New System.Drawing.Point(12, 172)
        Me.ProgressBar_Progress.Name = "ProgressBar_Progress"
        Me.ProgressBar_Progress.Size = New System.Drawing.Size(472, 32)
        Me.ProgressBar_Progress.TabIndex = 1
        '
        'ProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(496, 212)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar_Progress)
        Me.Controls.Add(Me.Label_ProgressText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProgressBar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents ProgressBar_Progress As System.Windows.Forms.ProgressBar
    Public WithEvents Label_ProgressText As System.Windows.Forms.Label
End Class
End Namespace
