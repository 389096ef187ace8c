' Declares the main watermarking window as a Form: references to every control and menu item,
' followed by private working state. The controls fall into a menu bar, four TabPage fields
' (sources, watermarks, destination and log) and a progress strip. The state covers file lists,
' three background Thread fields, two Shared semaphores, preview and result images, and the
' current watermark and output profiles. No field is given a value here, so each stays Nothing,
' False or zero until other code in the class assigns it.
Namespace WatermarkImage

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    'Windows Form Designer generated code

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control and component below is declared WithEvents. Any method of this class can
    ''' therefore attach to its events with a Handles clause, and assigning a new object to the
    ''' field moves those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
    Friend WithEvents Panel_Image As System.Windows.Forms.Panel
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' The menu items are kept as separate fields. One handler can serve several items by listing
    ''' them in a single Handles clause, and each item can also have its own handler.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The language entries under this item are spread through the declarations, continuing down to
    ''' the Ukranian and Korean items near the end. A change meant for every language entry has to
    ''' cover all of those fields, not just this block.
    ''' </summary>
    Friend WithEvents SelectLanguageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DanskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItalianoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EspanolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NederlandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrançaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndonesiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortuguesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so a new field named ToolStripSeparator would
    ''' collide with toolStripSeparator here. ToolStripSeparator2 is distinct only because of its
    ''' numeric suffix.
    ''' </summary>
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChineseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortuguesBrazilianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChineseTraditionelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HungarianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RussianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JapaneseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CzechToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItemHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RomaniaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinnishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WatermarkImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VietnameseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArmenianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FarsiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerbianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HebrewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PolishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem_Register2 and RegistrationToolStripMenuItem are two separate objects.
    ''' Handling the events of one does not handle the other.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem_Register2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwedishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TurkishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlovakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LithuanianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A single ToolTip component can supply tips for any number of controls. Each tip is keyed by
    ''' control, so one field is enough for all the tabs.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EmailSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NorskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpgradeToThePROVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GreekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents TabControl_Main As System.Windows.Forms.TabControl 'Page 1
    Friend WithEvents TabPage_Source As System.Windows.Forms.TabPage

    ''' <summary>
    ''' From here to the next tab page the fields belong to the source list page: adding files or
    ''' folders, an include-subfolders option, removal, and a preview box.
    ''' </summary>
    Friend WithEvents CheckBox_ClearSourceList As System.Windows.Forms.CheckBox

    Friend WithEvents Button_GotoPage2 As System.Windows.Forms.Button

    ''' <summary>
    ''' Each of the first three tab pages declares its own preview group, select button, save
    ''' button, picture box and label: Preview, Preview2 and Preview3. These are distinct controls,
    ''' so behaviour added to one preview is not shared with the others unless it is wired to all
    ''' three.
    ''' </summary>
    Friend WithEvents GroupBox_Preview As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SavePreview2 As System.Windows.Forms.Button
    Friend WithEvents Button_ClearPreview As System.Windows.Forms.Button
    Friend WithEvents Button_SelectPreviewImage As System.Windows.Forms.Button
    Friend WithEvents Label_PreviewImage As System.Windows.Forms.Label
    Friend WithEvents Panel_ImageBottom As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Preview As System.Windows.Forms.PictureBox

    Friend WithEvents Label_RemoveSelectedSource As System.Windows.Forms.Label
    Friend WithEvents Label_ImagesToWatermark As System.Windows.Forms.Label
    Friend WithEvents Button_RemoveAll As System.Windows.Forms.Button
    Friend WithEvents Label_AddSource As System.Windows.Forms.Label
    ''' <summary>
    ''' The version-information group is repeated on the watermarks page (GroupBox_VersionInfo2) and
    ''' the destination page (GroupBox2). Each has its own labels and link label, so text set on one
    ''' set of labels does not appear on the others.
    ''' </summary>
    Friend WithEvents GroupBox_VersionInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label_RegisteredVersion As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_Homepage As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_SoftwareVersion As System.Windows.Forms.Label

    Friend WithEvents CheckBox_SourceIncludeSubDir As System.Windows.Forms.CheckBox
    Friend WithEvents Button_AddSourceDir As System.Windows.Forms.Button
    ''' <summary>
    ''' ListBox_Sources is a plain ListBox. Its Items collection holds Object entries, so items
    ''' added here come back as Object and need converting to String when read.
    ''' </summary>
    Friend WithEvents ListBox_Sources As System.Windows.Forms.ListBox
    Friend WithEvents Button_RemoveSource As System.Windows.Forms.Button
    Friend WithEvents Button_AddSourceFile As System.Windows.Forms.Button

    Friend WithEvents TabPage_Watermarks As System.Windows.Forms.TabPage  'Page 2

    Friend WithEvents GroupBox_Effect As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_ImageOutput As System.Windows.Forms.GroupBox
    Friend WithEvents Label_ImageBorderTransparency As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is Decimal, so reading it into Integer or Single needs a conversion.
    ''' Assigning a Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so restored
    ''' settings must lie within the range configured for each numeric control on this page.
    ''' </summary>
    Friend WithEvents NumericUpDown_BorderTransparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Pixel3 As System.Windows.Forms.Label
    Friend WithEvents Label_BorderWidthPct As System.Windows.Forms.Label
    Friend WithEvents Label_OutputBorderDistance As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_OutputImageBorderDistance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_OutputBorderWidth As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_OutputImageBorder As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_SelectImageBorderColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox_VersionInfo2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_RegisteredVersion2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_Homepage2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_SoftwareVersion2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_WatermarkProfiles As System.Windows.Forms.GroupBox
    Friend WithEvents Label_WatermarksExplained As System.Windows.Forms.Label
    ''' <summary>
    ''' The field name says ListBox, but its type is CheckedListBox. Code can use CheckedItems,
    ''' GetItemChecked and the ItemCheck event. ItemCheck fires before the check state changes, so
    ''' the new state has to be taken from the event's NewValue.
    ''' </summary>
    Friend WithEvents ListBox_WatermarkProfiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox_WatermarkEffect As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' In Windows Forms, radio buttons that share a parent container are mutually exclusive. These
    ''' four switch against each other only if they sit in the same container, and setting Checked
    ''' on one clears the others there and raises CheckedChanged for both.
    ''' </summary>
    Friend WithEvents RadioButton_UseEffect As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UseCross As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UseImage As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UseText As System.Windows.Forms.RadioButton
    Friend WithEvents Button_WatermarkProfileRemove As System.Windows.Forms.Button
    Friend WithEvents Button_WatermarkProfileAdd As System.Windows.Forms.Button
    Friend WithEvents LinkLabel_FreeLinkBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_FreeVersion As System.Windows.Forms.Label
    ''' <summary>
    ''' The text, image and cross settings each have their own group box. Whatever decides which
    ''' group is in use, the controls inside every group stay declared, so their values persist when
    ''' another group is shown.
    ''' </summary>
    Friend WithEvents GroupBox_UseText As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_UseEXIF As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_TextCounter As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_SaveCounterValue As System.Windows.Forms.CheckBox
    Friend WithEvents Label_IncrementCounter As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_IncrementCounter As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Insert buttons for counter, file and symbol tags sit beside TextBox_WatermarkText. The
    ''' counter value is held in a TextBox, not a NumericUpDown, so it arrives as a String and must
    ''' be parsed before any arithmetic.
    ''' </summary>
    Friend WithEvents Button_InsertCounterTag As System.Windows.Forms.Button
    Friend WithEvents Label_CounterValue As System.Windows.Forms.Label
    Friend WithEvents TextBox_CounterValue As System.Windows.Forms.TextBox
    Friend WithEvents Label_TextBorderWidth As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_TextBorderWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_InsertFileTag As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Italic As System.Windows.Forms.CheckBox
    Friend WithEvents Label_WidthInPct2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Bold As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_AntialiseText As System.Windows.Forms.CheckBox
    Friend WithEvents Button_InsertSymbol As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Border As System.Windows.Forms.CheckBox
    Friend WithEvents Button_BorderColor As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Chisel As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_TextSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_Emboss As System.Windows.Forms.CheckBox
    Friend WithEvents Button_ChangeTextColor As System.Windows.Forms.Button
    Friend WithEvents CheckBox_AddToEXIFComment As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Angle As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Angle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Font As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Font As System.Windows.Forms.ComboBox
    Friend WithEvents Label_EnterText As System.Windows.Forms.Label
    Friend WithEvents TextBox_WatermarkText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Preview2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SavePreviewImage As System.Windows.Forms.Button
    Friend WithEvents Label_GeneratingPreview As System.Windows.Forms.Label
    Friend WithEvents Button_GotoPage3 As System.Windows.Forms.Button
    Friend WithEvents Button_SelectPreviewImage2 As System.Windows.Forms.Button
    Friend WithEvents Label_PreviewImage2 As System.Windows.Forms.Label
    Friend WithEvents Panel_ImageBottom2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Preview2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_WatermarkLocation As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_TiledHorizontally As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_TiledVertically As System.Windows.Forms.CheckBox
    Friend WithEvents Label_SelectedLocation As System.Windows.Forms.Label
    ''' <summary>
    ''' The two offset controls use a suffix naming pattern (yOffset_NumericUpDown,
    ''' xOffset_NumericUpDown) instead of the NumericUpDown_ prefix used elsewhere in this class, so
    ''' a search by prefix misses them.
    ''' </summary>
    Friend WithEvents yOffset_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents xOffset_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_RelativeOffset As System.Windows.Forms.Label
    Friend WithEvents Label_Vertical As System.Windows.Forms.Label
    Friend WithEvents Label_Horizontal As System.Windows.Forms.Label
    ''' <summary>
    ''' Nine radio buttons are declared together here. As with any radio buttons, only those sharing
    ''' one parent control exclude each other.
    ''' </summary>
    Friend WithEvents RadioButton_LC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_LR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_LL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UL As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_Transparency As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The transparency group combines three radio buttons, a percentage NumericUpDown and a
    ''' TextBox for a colour. The colour therefore arrives as free text, not as a Color value.
    ''' </summary>
    Friend WithEvents RadioButton_UseImageTransperancy As System.Windows.Forms.RadioButton
    Friend WithEvents Label_TransparencyPct As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_WatermarkTransperancyPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_WatermarkTransperancyColor As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_UserDefinedColor As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_WatermarkTransperancy As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_UseCross As System.Windows.Forms.GroupBox
    Friend WithEvents Label_CrossLineWidth As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_CrossLineWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_CrossColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox_UseImage As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_ImageSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_3DOffset As System.Windows.Forms.Label
    ''' <summary>
    ''' PictureBox_WatermarkImage displays whatever Image is assigned to its Image property.
    ''' Disposing that image while it is still assigned makes the box fail when it next paints.
    ''' </summary>
    Friend WithEvents PictureBox_WatermarkImage As System.Windows.Forms.PictureBox
    Friend WithEvents NumericUpDown_3DOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_WatermarkImageSelect As System.Windows.Forms.Button
    Friend WithEvents CheckBox_3D As System.Windows.Forms.CheckBox
    Friend WithEvents Label_WatermarkSelectImage As System.Windows.Forms.Label
    Friend WithEvents TextBox_WatermarkImagePath As System.Windows.Forms.TextBox
    Friend WithEvents Label_WidthInPct As System.Windows.Forms.Label

    Friend WithEvents TabPage_Destination As System.Windows.Forms.TabPage 'Page 3

    ''' <summary>
    ''' Destination page: output profiles, output format and quality, destination folder with
    ''' overwrite or skip choice, resizing options, and the run or cancel button.
    ''' </summary>
    Friend WithEvents Label_RunCancel3 As System.Windows.Forms.Label
    Friend WithEvents Label_RunCancelHeading As System.Windows.Forms.Label
    Friend WithEvents Label_RunCancel2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Preview3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SavePreview3 As System.Windows.Forms.Button
    Friend WithEvents Button_SelectPreviewImage3 As System.Windows.Forms.Button
    Friend WithEvents Label_PreviewImage3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Preview3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_RegisteredVersion3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_Homepage3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_SoftwareVersion3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_OutputProfiles As System.Windows.Forms.GroupBox
    Friend WithEvents Label_OutputExplained As System.Windows.Forms.Label
    Friend WithEvents Button_OutputProfileRemove As System.Windows.Forms.Button
    Friend WithEvents Button_OutputProfileAdd As System.Windows.Forms.Button
    ''' <summary>
    ''' Like the watermark profile list, this ListBox-named field is a CheckedListBox. The same
    ''' CheckedItems and ItemCheck rules apply.
    ''' </summary>
    Friend WithEvents ListBox_OutputProfiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents LinkLabel_FreeLinkBuy2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_FreeVersion2 As System.Windows.Forms.Label

    Friend WithEvents GroupBox_OutputFormat As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_SaveAsInputFormat As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_SetDPI As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_EXIFRotate As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_KeepDPI As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_OutputQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_OutputQuality As System.Windows.Forms.Label
    Friend WithEvents ComboBox_OutputFormat As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_KeepEXIF As System.Windows.Forms.CheckBox
    Friend WithEvents Label_OutputFormat As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Destination As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButton_Skip and RadioButton_Overwrite exclude each other only while they share a parent
    ''' container.
    ''' </summary>
    Friend WithEvents RadioButton_Skip As System.Windows.Forms.RadioButton
    Friend WithEvents Label_DestinationOverwriteRename As System.Windows.Forms.Label
    Friend WithEvents CheckBox_MaintainDirStructure As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_Overwrite As System.Windows.Forms.RadioButton
    Friend WithEvents Button_DestinationDirSelect As System.Windows.Forms.Button
    Friend WithEvents TextBox_DestinationPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_ResizeImages As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_BeforeWatermarking As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_AfterWatermarking As System.Windows.Forms.RadioButton
    Friend WithEvents Label_Pixel As System.Windows.Forms.Label
    ''' <summary>
    ''' MaskedTextBox.Text depends on its TextMaskFormat setting and may include prompt or literal
    ''' characters. Parsing the width or height from it relies on how that mask is configured.
    ''' </summary>
    Friend WithEvents MaskedTextBox_ResizeHeight As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label_ResizeHeight As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox_ResizeWidth As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label_ResizeWidth As System.Windows.Forms.Label
    Friend WithEvents CheckBox_ResizeImages As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ResizeMaintainAspect As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A single button covers both starting and cancelling, which is why the page carries separate
    ''' run/cancel heading and explanation labels.
    ''' </summary>
    Friend WithEvents Button_RunCancel As System.Windows.Forms.Button

    ''' <summary>
    ''' The progress fields (show files, show preview, status label, progress bar) are declared
    ''' outside any tab page block and are not tied to one tab.
    ''' </summary>
    Friend WithEvents Panel_ImageTop As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_ShowFiles As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ShowPreview As System.Windows.Forms.CheckBox
    Friend WithEvents Label_MainProgressStatus As System.Windows.Forms.Label
    Friend WithEvents Label_TotalProgress As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_Main As System.Windows.Forms.ProgressBar

    ''' <summary>
    ''' The log page offers a list of error text, three logging options, and buttons to open the
    ''' log, copy it to the clipboard or e-mail it.
    ''' </summary>
    Friend WithEvents TabPage_Log As System.Windows.Forms.TabPage
    Friend WithEvents OpenLogFile_Button As System.Windows.Forms.Button
    Friend WithEvents LogAllErrors_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LogWatermarks_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LogFileErrors_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CopyToClipboard_Button As System.Windows.Forms.Button
    ''' <summary>
    ''' LogErrorText_ListBox is a plain ListBox. Copying its contents means reading each Items entry
    ''' and converting it to String.
    ''' </summary>
    Friend WithEvents LogErrorText_ListBox As System.Windows.Forms.ListBox
    Friend WithEvents UkranianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KoreanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents Button_EmailLog As System.Windows.Forms.Button

    Private _lastDirectory As String
    ''' <summary>
    ''' These Booleans start False, and _fileCount starts at 0, until some method assigns them.
    ''' </summary>
    Private _isRunning As Boolean
    Private _cancelRequested As Boolean
    Private _formLoaded As Boolean
    Private _fileCount As Long
    ''' <summary>
    ''' _processor is only declared, not created, so it is Nothing until assigned and any member
    ''' access before then throws NullReferenceException.
    ''' </summary>
    Private _processor As ImageProcessor
    ''' <summary>
    ''' Two separate file containers are kept: a fixed String array and a growable Collection(Of
    ''' String). Filling one does not update the other.
    ''' </summary>
    Private _sourceFiles As String()
    Private _fileList As System.Collections.ObjectModel.Collection(Of String)
    ''' <summary>
    ''' Windows Forms controls may only be touched from the thread that created them. Code running
    ''' on any of these three Thread objects has to reach the form's controls through Invoke or
    ''' BeginInvoke.
    ''' </summary>
    Private _workerThread As System.Threading.Thread
    Private _previewThread As System.Threading.Thread
    Private _fileScanThread As System.Threading.Thread
    ''' <summary>
    ''' Being Shared, each semaphore belongs to the class, not to one form. Every
    ''' WatermarkImage_MainForm instance sees the same two objects, and a count taken by one
    ''' instance is visible to all. Semaphore counts are set when the object is constructed, and
    ''' each WaitOne needs a matching Release.
    ''' </summary>
    Private Shared _previewSemaphore As System.Threading.Semaphore
    Private Shared _processSemaphore As System.Threading.Semaphore
    Private _previewPending As Boolean
    ''' <summary>
    ''' Bitmap and Image implement IDisposable and hold GDI+ resources until disposed. When one of
    ''' these fields is given a new image, the previous one keeps its resources unless disposed, and
    ''' it must not be disposed while a PictureBox still displays it.
    ''' </summary>
    Private _previewBitmap As System.Drawing.Bitmap
    Private _watermarkBitmap As System.Drawing.Bitmap
    ''' <summary>
    ''' Each PropertyItem carries one image metadata tag as Id, Type, Len and a Value byte array. An
    ''' array like this can be written back to another image one item at a time with
    ''' Image.SetPropertyItem.
    ''' </summary>
    Private _propertyItems As System.Drawing.Imaging.PropertyItem()
    Private _sourceImage As System.Drawing.Image
    Private _resultImage As System.Drawing.Image
    Private _updatingControls As Boolean
    Private _settingsChanged As Boolean
    Private _previewValid As Boolean
    Private _logOpened As Boolean
    ''' <summary>
    ''' These String fields start as Nothing, not as an empty string, so a test with
    ''' String.IsNullOrEmpty covers both unset and blank values.
    ''' </summary>
    Private _settingsPath As String
    Private _logFilePath As String
    Private _languageCode As String
    Private _previewPath As String
    Private _destinationPath As String
    ''' <summary>
    ''' The two profile fields start as Nothing, and the name fields after them are separate
    ''' Strings. Changing which profile object is held does not change the stored names, or the
    ''' reverse.
    ''' </summary>
    Private _watermarkProfile As WatermarkProfile
    Private _outputProfile As OutputProfile
    Private _currentProfileName As String
    Private _currentOutputName As String
    ''' <summary>
    ''' Single matches the type of Image.HorizontalResolution and Image.VerticalResolution, so
    ''' values read from an image fit these fields without conversion. Until assigned, both are 0.
    ''' </summary>
    Private _dpiX As Single
    Private _dpiY As Single
End Class
End Namespace
