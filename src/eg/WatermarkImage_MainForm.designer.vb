Namespace eg
Partial Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents panelBottom As Panel
    Friend WithEvents panelImage As Panel
    Friend WithEvents folderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mainMenuStrip As MenuStrip
    Friend WithEvents helpMenuItem As ToolStripMenuItem
    Friend WithEvents aboutMenuItem As ToolStripMenuItem
    Friend WithEvents saveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents registrationMenuItem As ToolStripMenuItem
    Friend WithEvents languageMenuItem As ToolStripMenuItem
    Friend WithEvents danskMenuItem As ToolStripMenuItem
    Friend WithEvents englishMenuItem As ToolStripMenuItem
    Friend WithEvents italianoMenuItem As ToolStripMenuItem
    Friend WithEvents deutchMenuItem As ToolStripMenuItem
    Friend WithEvents espanolMenuItem As ToolStripMenuItem
    Friend WithEvents nederlandsMenuItem As ToolStripMenuItem
    Friend WithEvents francaisMenuItem As ToolStripMenuItem
    Friend WithEvents indonesiaMenuItem As ToolStripMenuItem
    Friend WithEvents portuguesMenuItem As ToolStripMenuItem
    Friend WithEvents fileMenuItem As ToolStripMenuItem
    Friend WithEvents newMenuItem As ToolStripMenuItem
    Friend WithEvents openMenuItem As ToolStripMenuItem
    Friend WithEvents separator As ToolStripSeparator
    Friend WithEvents saveMenuItem As ToolStripMenuItem
    Friend WithEvents saveAsMenuItem As ToolStripMenuItem
    Friend WithEvents separator1 As ToolStripSeparator
    Friend WithEvents exitMenuItem As ToolStripMenuItem
    Friend WithEvents chineseMenuItem As ToolStripMenuItem
    Friend WithEvents portuguesBrazilianMenuItem As ToolStripMenuItem
    Friend WithEvents chineseTraditionelMenuItem As ToolStripMenuItem
    Friend WithEvents hungarianMenuItem As ToolStripMenuItem
    Friend WithEvents russianMenuItem As ToolStripMenuItem
    Friend WithEvents japaneseMenuItem As ToolStripMenuItem
    Friend WithEvents czechMenuItem As ToolStripMenuItem
    Friend WithEvents helpHelpMenuItem As ToolStripMenuItem
    Friend WithEvents romaniaMenuItem As ToolStripMenuItem
    Friend WithEvents finnishMenuItem As ToolStripMenuItem
    Friend WithEvents separator2 As ToolStripSeparator
    Friend WithEvents watermarkImagesMenuItem As ToolStripMenuItem
    Friend WithEvents vietnameseMenuItem As ToolStripMenuItem
    Friend WithEvents armenianMenuItem As ToolStripMenuItem
    Friend WithEvents farsiMenuItem As ToolStripMenuItem
    Friend WithEvents serbianMenuItem As ToolStripMenuItem
    Friend WithEvents hebrewMenuItem As ToolStripMenuItem
    Friend WithEvents polishMenuItem As ToolStripMenuItem
    Friend WithEvents registerMenuItem2 As ToolStripMenuItem
    Friend WithEvents swedishMenuItem As ToolStripMenuItem
    Friend WithEvents turkishMenuItem As ToolStripMenuItem
    Friend WithEvents slovakMenuItem As ToolStripMenuItem
    Friend WithEvents lithuanianMenuItem As ToolStripMenuItem
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents emailSupportMenuItem As ToolStripMenuItem
    Friend WithEvents norskMenuItem As ToolStripMenuItem
    Friend WithEvents upgradeMenuItem As ToolStripMenuItem
    Friend WithEvents greekMenuItem As ToolStripMenuItem
    Friend WithEvents sourceTabPage As TabPage
    Friend WithEvents clearSourceListCheckBox As CheckBox
    Friend WithEvents gotoPage2Button As Button
    Friend WithEvents previewGroupBox As GroupBox
    Friend WithEvents browseDestinationButton As Button
End Class
End Namespace
