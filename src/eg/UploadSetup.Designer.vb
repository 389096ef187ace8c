Namespace eg
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadSetup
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadSetup))
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.OK_Button = New System.Windows.Forms.Button()
    Me.Cancel_Button = New System.Windows.Forms.Button()
    Me.TextBox_FTPHostName = New System.Windows.Forms.TextBox()
    Me.Label_FTPHostName = New System.Windows.Forms.Label()
    Me.Label_FTPUserName = New System.Windows.Forms.Label()
    Me.TextBox_FTPUsername = New System.Windows.Forms.TextBox()
    Me.Label_FTPPassword = New System.Windows.Forms.Label()
    Me.TextBox_FTPPassword = New System.Windows.Forms.TextBox()
    Me.Label_FTPInitalRemoteDirectory = New System.Windows.Forms.Label()
    Me.TextBox_FTPInitalRemoteDirectory = New System.Windows.Forms.TextBox()
    Me.Label_FTPPort = New System.Windows.Forms.Label()
    Me.TextBox_FTPPort = New System.Windows.Forms.TextBox()
    Me.CheckBox_FTPSecure = New System.Windows.Forms.CheckBox()
    Me.TabControl_Upload = New System.Windows.Forms.TabControl()
    Me.TabPage_Wordpress = New System.Windows.Forms.TabPage()
    Me.TextBox_WordpressUsername = New System.Windows.Forms.TextBox()
    Me.TextBox_WordpressPassword = New System.Windows.Forms.TextBox()
    Me.Label_WordpressPassword = New System.Windows.Forms.Label()
    Me.Label_WordpressUsername = New System.Windows.Forms.Label()
    Me.TextBox_WordpressHostname = New System.Windows.Forms.TextBox()
    Me.Label_WordpressHostname = New System.Windows.Forms.Label()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.TabPage_Ebay = New System.Windows.Forms.TabPage()
    Me.Button_eBayGetToken = New System.Windows.Forms.Button()
    Me.TextBox_eBayUsername = New System.Windows.Forms.TextBox()
    Me.Label_EbayUsername = New System.Windows.Forms.Label()
    Me.Button_EbayLaunchAuth = New System.Windows.Forms.Button()
    Me.TextBox_eBayToken = New System.Windows.Forms.TextBox()
    Me.Label_EbayToken = New System.Windows.Forms.Label()
    Me.ImageList_UploadSetup = New System.Windows.Forms.ImageList(Me.components)
    Me.TableLayoutPanel1.SuspendLayout()
    Me.TabControl_Upload.SuspendLayout()
    Me.TabPage_Wordpress.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.TabPage_Ebay.SuspendLayout()
    Me.SuspendLayout()
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TableLayoutPanel1.ColumnCount = 2
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(293, 259)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 1
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
    Me.TableLayoutPanel1.TabIndex = 1
    '
    'OK_Button
    '
    Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.OK_Button.Location = New System.Drawing.Point(3, 3)
    Me.OK_Button.Name = "OK_Button"
    Me.OK_Button.Size = New System.Drawing.Size(67, 23)
    Me.OK_Button.TabIndex = 1
    Me.OK_Button.Text = "OK"
    '
    'Cancel_Button
    '
    Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
    Me.Cancel_Button.Name = "Cancel_Button"
    Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
    Me.Cancel_Button.TabIndex = 1
    Me.Cancel_Button.Text = "Cancel"
    '
    'TextBox_FTPHostName
    '
    Me.TextBox_FTPHostName.Location = New System.Drawing.Point(6, 34)
    Me.TextBox_FTPHostName.Name = "TextBox_FTPHostName"
    Me.TextBox_FTPHostName.Size = New System.Drawing.Size(285, 20)
    Me.TextBox_FTPHostName.TabIndex = 0
    '
    'Label_FTPHostName
    '
    Me.Label_FTPHostName.AutoSize = True
    Me.Label_FTPHostName.Location = New System.Drawing.Point(6, 18)
    Me.Label_FTPHostName.Name = "Label_FTPHostName"
    Me.Label_FTPHostName.Size = New System.Drawing.Size(268, 13)
    Me.Label_FTPHostName.TabIndex = 2
    Me.Label_FTPHostName.Text = "Label1"
    '
    'Label_FTPUserName
    '
    Me.Label_FTPUserName.AutoSize = True
    Me.Label_FTPUserName.Location = New System.Drawing.Point(6, 57)
    Me.Label_FTPUserName.Name = "Label_FTPUserName"
    Me.Label_FTPUserName.Size = New System.Drawing.Size(55, 13)
    Me.Label_FTPUserName.TabIndex = 4
    Me.Label_FTPUserName.Text = "Username"
    '
    'TextBox_FTPUsername
    '
    Me.TextBox_FTPUsername.Location = New System.Drawing.Point(6, 73)
    Me.TextBox_FTPUsername.Name = "TextBox_FTPUsername"
    Me.TextBox_FTPUsername.Size = New System.Drawing.Size(193, 20)
    Me.TextBox_FTPUsername.TabIndex = 2
    '
    'Label_FTPPassword
    '
    Me.Label_FTPPassword.AutoSize = True
    Me.Label_FTPPassword.Location = New System.Drawing.Point(6, 96)
    Me.Label_FTPPassword.Name = "Label_FTPPassword"
    Me.Label_FTPPassword.Size = New System.Drawing.Size(53, 13)
    Me.Label_FTPPassword.TabIndex = 6
    Me.Label_FTPPassword.Text = "Password"
    '
    'TextBox_FTPPassword
    '
    Me.TextBox_FTPPassword.Location = New System.Drawing.Point(6, 112)
    Me.TextBox_FTPPassword.Name = "TextBox_FTPPassword"
    Me.TextBox_FTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.TextBox_FTPPassword.Size = New System.Drawing.Size(193, 20)
    Me.TextBox_FTPPassword.TabIndex = 3
    Me.TextBox_FTPPassword.UseSystemPasswordChar = True
    '
    'Label_FTPInitalRemoteDirectory
    '
    Me.Label_FTPInitalRemoteDirectory.AutoSize = True
    Me.Label_FTPInitalRemoteDirectory.Location = New System.Drawing.Point(6, 135)
    Me.Label_FTPInitalRemoteDirectory.Name = "Label_FTPInitalRemoteDirectory"
    Me.Label_FTPInitalRemoteDirectory.Size = New System.Drawing.Size(109, 13)
    Me.Label_FTPInitalRemoteDirectory.TabIndex = 8
    Me.Label_FTPInitalRemoteDirectory.Text = "Initial remote directory"
    '
    'TextBox_FTPInitalRemoteDirectory
    '
    Me.TextBox_FTPInitalRemoteDirectory.Location = New System.Drawing.Point(6, 151)
    Me.TextBox_FTPInitalRemoteDirectory.Name = "TextBox_FTPInitalRemoteDirectory"
    Me.TextBox_FTPInitalRemoteDirectory.Size = New System.Drawing.Size(285, 20)
    Me.TextBox_FTPInitalRemoteDirectory.TabIndex = 4
    '
    'Label_FTPPort
    '
    Me.Label_FTPPort.AutoSize = True
    Me.Label_FTPPort.Location = New System.Drawing.Point(312, 18)
    Me.Label_FTPPort.Name = "Label_FTPPort"
    Me.Label_FTPPort.Size = New System.Drawing.Size(26, 13)
    Me.Label_FTPPort.TabIndex = 10
    Me.Label_FTPPort.Text = "Port"
    '
    'TextBox_FTPPort
    '
    Me.TextBox_FTPPort.Location = New System.Drawing.Point(315, 34)
    Me.TextBox_FTPPort.Name = "TextBox_FTPPort"
    Me.TextBox_FTPPort.Size = New System.Drawing.Size(53, 20)
    Me.TextBox_FTPPort.TabIndex = 1
    '
    'CheckBox_FTPSecure
    '
    Me.CheckBox_FTPSecure.AutoSize = True
    Me.CheckBox_FTPSecure.Location = New System.Drawing.Point(6, 186)
    Me.CheckBox_FTPSecure.Name = "CheckBox_FTPSecure"
    Me.CheckBox_FTPSecure.Size = New System.Drawing.Size(141, 17)
    Me.CheckBox_FTPSecure.TabIndex = 5
    Me.CheckBox_FTPSecure.Text = "Use FTP over SSL/TIS"
    Me.CheckBox_FTPSecure.UseVisualStyleBackColor = True
    '
    'TabControl_Upload
    '
    Me.TabControl_Upload.Controls.Add(Me.TabPage_Wordpress)
    Me.TabControl_Upload.Controls.Add(Me.TabPage2)
    Me.TabControl_Upload.Controls.Add(Me.TabPage_Ebay)
    Me.TabControl_Upload.ImageList = Me.ImageList_UploadSetup
    Me.TabControl_Upload.Location = New System.Drawing.Point(12, 12)
    Me.TabControl_Upload.Name = "TabControl_Upload"
    Me.TabControl_Upload.SelectedIndex = 0
    Me.TabControl_Upload.Size = New System.Drawing.Size(428, 236)
    Me.TabControl_Upload.TabIndex = 2
    '
    'TabPage_Wordpress
    '
    Me.TabPage_Wordpress.Controls.Add(Me.TextBox_WordpressUsername)
    Me.TabPage_Wordpress.Controls.Add(Me.TextBox_WordpressPassword)
    Me.TabPage_Wordpress.Controls.Add(Me.Label_WordpressPassword)
    Me.TabPage_Wordpress.Controls.Add(Me.Label_WordpressUsername)
    Me.TabPage_Wordpress.Controls.Add(Me.TextBox_WordpressHostname)
    Me.TabPage_Wordpress.Controls.Add(Me.Label_WordpressHostname)
    Me.TabPage_Wordpress.ImageKey = "Manage_16x16.png"
    Me.TabPage_Wordpress.Location = New System.Drawing.Point(4, 23)
    Me.TabPage_Wordpress.Name = "TabPage_Wordpress"
    Me.TabPage_Wordpress.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage_Wordpress.Size = New System.Drawing.Size(420, 209)
    Me.TabPage_Wordpress.TabIndex = 0
    Me.TabPage_Wordpress.Text = "Wordpress"
    Me.TabPage_Wordpress.UseVisualStyleBackColor = True
    '
    'TextBox_WordpressUsername
    '
    Me.TextBox_WordpressUsername.Location = New System.Drawing.Point(9, 73)
    Me.TextBox_WordpressUsername.Name = "TextBox_WordpressUsername"
    Me.TextBox_WordpressUsername.Size = New System.Drawing.Size(193, 20)
    Me.TextBox_WordpressUsername.TabIndex = 7
    '
    'TextBox_WordpressPassword
    '
    Me.TextBox_WordpressPassword.Location = New System.Drawing.Point(9, 112)
    Me.TextBox_WordpressPassword.Name = "TextBox_WordpressPassword"
    Me.TextBox_WordpressPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.TextBox_WordpressPassword.Size = New System.Drawing.Size(193, 20)
    Me.TextBox_WordpressPassword.TabIndex = 8
    Me.TextBox_WordpressPassword.UseSystemPasswordChar = True
    '
    'Label_WordpressPassword
    '
    Me.Label_WordpressPassword.AutoSize = True
    Me.Label_WordpressPassword.Location = New System.Drawing.Point(9, 96)
    Me.Label_WordpressPassword.Name = "Label_WordpressPassword"
    Me.Label_WordpressPassword.Size = New System.Drawing.Size(107, 13)
    Me.Label_WordpressPassword.TabIndex = 9
    Me.Label_WordpressPassword.Text = "Password/Wordkey:"
    '
    'Label_WordpressUsername
    '
    Me.Label_WordpressUsername.AutoSize = True
    Me.Label_WordpressUsername.Location = New System.Drawing.Point(9, 57)
    Me.Label_WordpressUsername.Name = "Label_WordpressUsername"
    Me.Label_WordpressUsername.Size = New System.Drawing.Size(109, 13)
    Me.Label_WordpressUsername.TabIndex = 2
    Me.Label_WordpressUsername.Text = "Username"
    '
    'TextBox_WordpressHostname
    '
    Me.TextBox_WordpressHostname.Location = New System.Drawing.Point(9, 34)
    Me.TextBox_WordpressHostname.Name = "TextBox_WordpressHostname"
    Me.TextBox_WordpressHostname.Size = New System.Drawing.Size(405, 20)
    Me.TextBox_WordpressHostname.TabIndex = 1
    '
    'Label_WordpressHostname
    '
    Me.Label_WordpressHostname.AutoSize = True
    Me.Label_WordpressHostname.Location = New System.Drawing.Point(9, 17)
    Me.Label_WordpressHostname.Name = "Label_WordpressHostname"
    Me.Label_WordpressHostname.Size = New System.Drawing.Size(239, 13)
    Me.Label_WordpressHostname.TabIndex = 0
    Me.Label_WordpressHostname.Text = "Label Hostname to a Wordpress install and login::"
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.CheckBox_FTPSecure)
    Me.TabPage2.Controls.Add(Me.TextBox_FTPHostName)
    Me.TabPage2.Controls.Add(Me.Label_FTPPort)
    Me.TabPage2.Controls.Add(Me.Label_FTPHostName)
    Me.TabPage2.Controls.Add(Me.TextBox_FTPPort)
    Me.TabPage2.Controls.Add(Me.TextBox_FTPUsername)
    Me.TabPage2.Controls.Add(Me.Label_FTPInitalRemoteDirectory)
    Me.TabPage2.Controls.Add(Me.Label_FTPUserName)
    Me.TabPage2.Controls.Add(Me.TextBox_FTPInitalRemoteDirectory)
    Me.TabPage2.Controls.Add(Me.TextBox_FTPPassword)
    Me.TabPage2.Controls.Add(Me.Label_FTPPassword)
    Me.TabPage2.ImageIndex = 1
    Me.TabPage2.Location = New System.Drawing.Point(4, 23)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(420, 209)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Normal FTP"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'TabPage_Ebay
    '
    Me.TabPage_Ebay.Controls.Add(Me.Button_eBayGetToken)
    Me.TabPage_Ebay.Controls.Add(Me.TextBox_eBayUsername)
    Me.TabPage_Ebay.Controls.Add(Me.Label_EbayUsername)
    Me.TabPage_Ebay.Controls.Add(Me.Button_EbayLaunchAuth)
    Me.TabPage_Ebay.Controls.Add(Me.TextBox_eBayToken)
    Me.TabPage_Ebay.Controls.Add(Me.Label_EbayToken)
    Me.TabPage_Ebay.ImageKey = "eBay.png"
    Me.TabPage_Ebay.Location = New System.Drawing.Point(4, 23)
    Me.TabPage_Ebay.Name = "TabPage_eBay"
    Me.TabPage_Ebay.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage_Ebay.Size = New System.Drawing.Size(420, 209)
    Me.TabPage_Ebay.TabIndex = 2
    Me.TabPage_Ebay.Text = "eBay"
    Me.TabPage_Ebay.UseVisualStyleBackColor = True
    '
    'Button_eBayGetToken
    '
    Me.Button_eBayGetToken.Location = New System.Drawing.Point(214, 74)
    Me.Button_eBayGetToken.Name = "Button_eBayGetToken"
    Me.Button_eBayGetToken.Size = New System.Drawing.Size(166, 23)
    Me.Button_eBayGetToken.TabIndex = 10
    Me.Button_eBayGetToken.Text = "Get eBay Token"
    Me.Button_eBayGetToken.UseVisualStyleBackColor = True
    '
    'TextBox_eBayUsername
    '
    Me.TextBox_eBayUsername.Location = New System.Drawing.Point(6, 35)
    Me.TextBox_eBayUsername.Name = "TextBox_eBayUsername"
    Me.TextBox_eBayUsername.Size = New System.Drawing.Size(193, 20)
    Me.TextBox_eBayUsername.TabIndex = 9
    '
    'Label_EbayUsername
    '
    Me.Label_EbayUsername.AutoSize = True
    Me.Label_EbayUsername.Location = New System.Drawing.Point(6, 19)
    Me.Label_EbayUsername.Name = "Label_eBayUsername"
    Me.Label_EbayUsername.Size = New System.Drawing.Size(82, 13)
    Me.Label_EbayUsername.TabIndex = 8
    Me.Label_EbayUsername.Text = "Ebay Username"
    '
    'Button_EbayLaunchAuth
    '
    Me.Button_EbayLaunchAuth.Location = New System.Drawing.Point(6, 74)
    Me.Button_EbayLaunchAuth.Name = "Button_eBayLaunchAuth"
    Me.Button_EbayLaunchAuth.Size = New System.Drawing.Size(202, 23)
    Me.Button_EbayLaunchAuth.TabIndex = 5
    Me.Button_EbayLaunchAuth.Text = "Launch Ebay Authentication webpage"
    Me.Button_EbayLaunchAuth.UseVisualStyleBackColor = True
    '
    'TextBox_eBayToken
    '
    Me.TextBox_eBayToken.Location = New System.Drawing.Point(6, 103)
    Me.TextBox_eBayToken.Name = "TextBox_eBayToken"
    Me.TextBox_eBayToken.Size = New System.Drawing.Size(374, 20)
    Me.TextBox_eBayToken.TabIndex = 3
    '
    'Label_EbayToken
    '
    Me.Label_EbayToken.AutoSize = True
    Me.Label_EbayToken.Location = New System.Drawing.Point(6, 58)
    Me.Label_EbayToken.Name = "Label_eBayToken"
    Me.Label_EbayToken.Size = New System.Drawing.Size(61, 13)
    Me.Label_EbayToken.TabIndex = 4
    Me.Label_EbayToken.Text = "eBay Token"
    '
    'ImageList_UploadSetup
    '
    Me.ImageList_UploadSetup.ImageStream = CType(resources.GetObject("ImageList_UploadSetup.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList_UploadSetup.TransparentColor = System.Drawing.Color.Transparent
    ' The image strip is missing from the resources; three blank images stand in for it.
    Me.ImageList_UploadSetup.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
    Me.ImageList_UploadSetup.Images.SetKeyName(0, "Manage_16x16.png")
    Me.ImageList_UploadSetup.Images.SetKeyName(1, "FileTypes_Html_Help_32x32.png")
    Me.ImageList_UploadSetup.Images.SetKeyName(2, "eBay.png")
    '
    'UploadSetup
    '
    Me.AcceptButton = Me.OK_Button
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.Cancel_Button
    Me.ClientSize = New System.Drawing.Size(451, 300)
    Me.Controls.Add(Me.TabControl_Upload)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "UploadSetup"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Uploading Setup"
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TabControl_Upload.ResumeLayout(False)
    Me.TabPage_Wordpress.ResumeLayout(False)
    Me.TabPage_Wordpress.PerformLayout()
    Me.TabPage2.ResumeLayout(False)
    Me.TabPage2.PerformLayout()
    Me.TabPage_Ebay.ResumeLayout(False)
    Me.TabPage_Ebay.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
	Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents OK_Button As System.Windows.Forms.Button
	Friend WithEvents Cancel_Button As System.Windows.Forms.Button
	Friend WithEvents Label_FTPHostName As System.Windows.Forms.Label
	Friend WithEvents Label_FTPUserName As System.Windows.Forms.Label
	Friend WithEvents Label_FTPPassword As System.Windows.Forms.Label
	Friend WithEvents Label_FTPInitalRemoteDirectory As System.Windows.Forms.Label
	Friend WithEvents Label_FTPPort As System.Windows.Forms.Label
  Public WithEvents TextBox_FTPHostName As System.Windows.Forms.TextBox
  Public WithEvents TextBox_FTPUsername As System.Windows.Forms.TextBox
  Public WithEvents TextBox_FTPPassword As System.Windows.Forms.TextBox
  Public WithEvents TextBox_FTPInitalRemoteDirectory As System.Windows.Forms.TextBox
  Public WithEvents TextBox_FTPPort As System.Windows.Forms.TextBox
  Public WithEvents CheckBox_FTPSecure As System.Windows.Forms.CheckBox
  Friend WithEvents TabControl_Upload As System.Windows.Forms.TabControl
  Friend WithEvents TabPage_Wordpress As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents ImageList_UploadSetup As System.Windows.Forms.ImageList
  Friend WithEvents Label_WordpressHostname As System.Windows.Forms.Label
  Friend WithEvents Label_WordpressUsername As System.Windows.Forms.Label
  Public WithEvents TextBox_WordpressUsername As System.Windows.Forms.TextBox
  Public WithEvents TextBox_WordpressPassword As System.Windows.Forms.TextBox
  Friend WithEvents Label_WordpressPassword As System.Windows.Forms.Label
  Public WithEvents TextBox_WordpressHostname As System.Windows.Forms.TextBox
  Friend WithEvents TabPage_Ebay As System.Windows.Forms.TabPage
  Public WithEvents TextBox_eBayToken As System.Windows.Forms.TextBox
  Friend WithEvents Label_EbayToken As System.Windows.Forms.Label
  Friend WithEvents Button_EbayLaunchAuth As System.Windows.Forms.Button
  Public WithEvents TextBox_eBayUsername As System.Windows.Forms.TextBox
  Friend WithEvents Label_EbayUsername As System.Windows.Forms.Label
  Friend WithEvents Button_eBayGetToken As System.Windows.Forms.Button

End Class
End Namespace
