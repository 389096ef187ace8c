' Declares Friend WithEvents fields for the controls of the main watermarking form: preview,
' version labels, output profiles, output format, destination, resizing, run and progress, the log
' tab, language menu items and renaming. Because each field is WithEvents, any Handles clause on
' this partial class binds to whichever control instance the field currently holds, and storing a
' new instance moves those handlers to it.
Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _previewImage3Label As System.Windows.Forms.Label
    Friend WithEvents _panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Third preview picture box; its Image property holds one bitmap at a time, and replacing it
    ''' does not dispose the previous image.
    ''' </summary>
    Friend WithEvents _preview3PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _registeredVersion3Label As System.Windows.Forms.Label
    Friend WithEvents _homepage3LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _softwareVersion3Label As System.Windows.Forms.Label
    Friend WithEvents _outputProfilesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _outputExplainedLabel As System.Windows.Forms.Label
    Friend WithEvents _outputProfileRemoveButton As System.Windows.Forms.Button
    Friend WithEvents _outputProfileAddButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Each item's check state is separate from its selection, so checked profiles are read through
    ''' CheckedItems or GetItemChecked rather than the selected index.
    ''' </summary>
    Friend WithEvents _outputProfilesListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents _freeLinkBuy2LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _freeVersion2Label As System.Windows.Forms.Label
    Friend WithEvents _outputFormatGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _saveAsInputFormatCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Keep DPI and set DPI are radio buttons; those sharing a container are mutually exclusive, so
    ''' checking one clears the other.
    ''' </summary>
    Friend WithEvents _setDpiRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _exifRotateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _keepDpiRadioButton As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' NumericUpDown stores a Decimal clamped between Minimum and Maximum, so quality needs
    ''' converting before use as an integer.
    ''' </summary>
    Friend WithEvents _outputQualityNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _outputQualityLabel As System.Windows.Forms.Label
    Friend WithEvents _outputFormatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _keepExifCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _outputFormatLabel As System.Windows.Forms.Label
    Friend WithEvents _destinationGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Skip and overwrite form one radio group, so at most one is checked once the user picks.
    ''' </summary>
    Friend WithEvents _skipRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _destinationOverwriteRenameLabel As System.Windows.Forms.Label
    Friend WithEvents _maintainDirStructureCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _overwriteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _destinationDirSelectButton As System.Windows.Forms.Button
    Friend WithEvents _destinationPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _resizeImagesGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Before and after watermarking choose when resizing happens and exclude each other as radio
    ''' buttons.
    ''' </summary>
    Friend WithEvents _beforeWatermarkingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _afterWatermarkingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _pixelLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared as TextBox, which accepts any text, so the height must be parsed and may fail on
    ''' non-numeric input.
    ''' </summary>
    Friend WithEvents _resizeHeightMaskedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _resizeHeightLabel As System.Windows.Forms.Label
    Friend WithEvents _resizeWidthMaskedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _resizeWidthLabel As System.Windows.Forms.Label
    Friend WithEvents _resizeImagesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _resizeMaintainAspectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _runCancelButton As System.Windows.Forms.Button
    Friend WithEvents _showFilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _showPreviewCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _mainProgressStatusLabel As System.Windows.Forms.Label
    Friend WithEvents _totalProgressLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Value outside Minimum to Maximum throws ArgumentOutOfRangeException, so progress
    ''' counts must be kept within that range.
    ''' </summary>
    Friend WithEvents _mainProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents _logTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _openLogFileButton As System.Windows.Forms.Button
    Friend WithEvents _logAllErrorsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _logWatermarksCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _logFileErrorsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _copyToClipboardButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds log entries as list items; copying them out means joining the Items collection into
    ''' text.
    ''' </summary>
    Friend WithEvents _logErrorTextListBox As System.Windows.Forms.ListBox
    Friend WithEvents _ukrainianMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _koreanMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _emailLogButton As System.Windows.Forms.Button
    Friend WithEvents _incrementCounterValueLabel As System.Windows.Forms.Label
    Friend WithEvents _addCounterValueLabel As System.Windows.Forms.Label
    Friend WithEvents _renameFileNameLabel As System.Windows.Forms.Label
    Friend WithEvents _newFilenameTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Increment step for the renamed file counter, bounded like every NumericUpDown by its Minimum
    ''' and Maximum.
    ''' </summary>
    Friend WithEvents _newFilenameIncrementNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _renameOutputCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
