Namespace eg
Partial Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _chiselCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _textSizeNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _embossCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _changeTextColorButton As System.Windows.Forms.Button
    Friend WithEvents _addToExifCommentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _angleLabel As System.Windows.Forms.Label
    Friend WithEvents _angleNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _fontLabel As System.Windows.Forms.Label
    Friend WithEvents _fontComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _enterTextLabel As System.Windows.Forms.Label
    Friend WithEvents _watermarkTextTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _preview2GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _savePreviewImageButton As System.Windows.Forms.Button
    Friend WithEvents _generatingPreviewLabel As System.Windows.Forms.Label
    Friend WithEvents _gotoPage3Button As System.Windows.Forms.Button
    Friend WithEvents _selectPreviewImage2Button As System.Windows.Forms.Button
    Friend WithEvents _previewImage2Label As System.Windows.Forms.Label
    Friend WithEvents _imageBottom2Panel As System.Windows.Forms.Panel
    Friend WithEvents _preview2PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _watermarkLocationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _tiledHorizontallyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _tiledVerticallyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _selectedLocationLabel As System.Windows.Forms.Label
    Friend WithEvents _yOffsetNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _xOffsetNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _relativeOffsetLabel As System.Windows.Forms.Label
    Friend WithEvents _verticalLabel As System.Windows.Forms.Label
    Friend WithEvents _horizontalLabel As System.Windows.Forms.Label
    Friend WithEvents _lowerCenterRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _centerCenterRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _upperCenterRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _lowerRightRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _centerRightRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _upperRightRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _lowerLeftRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _centerLeftRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _upperLeftRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _transparencyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _useImageTransparencyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _transparencyPctLabel As System.Windows.Forms.Label
    Friend WithEvents _watermarkTransparencyPercentNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _watermarkTransparencyColorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _userDefinedColorRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _watermarkTransparencyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _useCrossGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _crossLineWidthLabel As System.Windows.Forms.Label
    Friend WithEvents _crossLineWidthNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _crossColorButton As System.Windows.Forms.Button
    Friend WithEvents _useImageGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _imageSizeNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _threeDOffsetLabel As System.Windows.Forms.Label
    Friend WithEvents _watermarkImagePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _threeDOffsetNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _watermarkImageSelectButton As System.Windows.Forms.Button
    Friend WithEvents _threeDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _watermarkSelectImageLabel As System.Windows.Forms.Label
    Friend WithEvents _watermarkImagePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _widthInLabel As System.Windows.Forms.Label
    Friend WithEvents _destinationTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _runCancel3Label As System.Windows.Forms.Label
    Friend WithEvents _runCancelHeadingLabel As System.Windows.Forms.Label
    Friend WithEvents _runCancel2Label As System.Windows.Forms.Label
    Friend WithEvents _preview3GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _savePreview3Button As System.Windows.Forms.Button
    Friend WithEvents _selectPreviewImage3Button As System.Windows.Forms.Button

End Class
End Namespace
