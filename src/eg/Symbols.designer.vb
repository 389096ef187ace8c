Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Symbols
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Button_Copyright = New System.Windows.Forms.Button()
        Me.Button_Registered = New System.Windows.Forms.Button()
        Me.Button_Trademark = New System.Windows.Forms.Button()
        Me.Button_sm = New System.Windows.Forms.Button()
        Me.Button_No = New System.Windows.Forms.Button()
        Me.Button_Euro = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 15)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "CancelButton"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Close"
        '
        'Button_Copyright
        '
        Me.Button_Copyright.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Copyright.Location = New System.Drawing.Point(12, 12)
        Me.Button_Copyright.Name = "Button_Copyright"
        Me.Button_Copyright.Size = New System.Drawing.Size(36, 36)
        Me.Button_Copyright.TabIndex = 1
        Me.Button_Copyright.Text = "©"
        Me.Button_Copyright.UseVisualStyleBackColor = True
        '
        'Button_Registered
        '
        Me.Button_Registered.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Registered.Location = New System.Drawing.Point(54, 12)
        Me.Button_Registered.Name = "Button_Registered"
        Me.Button_Registered.Size = New System.Drawing.Size(36, 36)
        Me.Button_Registered.TabIndex = 3
        Me.Button_Registered.Text = "®"
        Me.Button_Registered.UseVisualStyleBackColor = True
        '
        'Button_Trademark
        '
        Me.Button_Trademark.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Trademark.Location = New System.Drawing.Point(96, 12)
        Me.Button_Trademark.Name = "Button_Trademark"
        Me.Button_Trademark.Size = New System.Drawing.Size(36, 36)
        Me.Button_Trademark.TabIndex = 4
        Me.Button_Trademark.Text = "™"
        Me.Button_Trademark.UseVisualStyleBackColor = True
        '
        'Button_sm
        '
        Me.Button_sm.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_sm.Location = New System.Drawing.Point(138, 12)
        Me.Button_sm.Name = "Button_sm"
        Me.Button_sm.Size = New System.Drawing.Size(36, 36)
        Me.Button_sm.TabIndex = 5
        Me.Button_sm.Text = " sm"
        Me.Button_sm.UseVisualStyleBackColor = True
        '
        'Button_No
        '
        Me.Button_No.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_No.Location = New System.Drawing.Point(180, 12)
        Me.Button_No.Name = "Button_No"
        Me.Button_No.Size = New System.Drawing.Size(36, 36)
        Me.Button_No.TabIndex = 6
        Me.Button_No.Text = "№"
        Me.Button_No.UseVisualStyleBackColor = True
        '
        'Button_Euro
        '
        Me.Button_Euro.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Euro.Location = New System.Drawing.Point(222, 12)
        Me.Button_Euro.Name = "Button_Euro"
        Me.Button_Euro.Size = New System.Drawing.Size(36, 36)
        Me.Button_Euro.TabIndex = 7
        Me.Button_Euro.Text = "€"
        Me.Button_Euro.UseVisualStyleBackColor = True
        '
        'Symbols
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 56)
        Me.Controls.Add(Me.Button_Euro)
        Me.Controls.Add(Me.Button_No)
        Me.Controls.Add(Me.Button_sm)
        Me.Controls.Add(Me.Button_Trademark)
        Me.Controls.Add(Me.Button_Registered)
        Me.Controls.Add(Me.Button_Copyright)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Symbols"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Symbols"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Button_Copyright As System.Windows.Forms.Button
    Friend WithEvents Button_Registered As System.Windows.Forms.Button
    Friend WithEvents Button_Trademark As System.Windows.Forms.Button
    Friend WithEvents Button_sm As System.Windows.Forms.Button
    Friend WithEvents Button_No As System.Windows.Forms.Button
    Friend WithEvents Button_Euro As System.Windows.Forms.Button

End Class
End Namespace
