Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Collections.ObjectModel
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Management
Imports System.Threading
Imports System.Net


Namespace eg
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collection(Of String) accepts duplicates and Nothing, so a file added twice is held twice
    ''' unless the caller checks with Contains first.
    ''' </summary>
    Private _sourceList As System.Collections.ObjectModel.Collection(Of String)
    ''' <summary>
    ''' Collection(Of String) is zero-based, and reading Item with an index at or beyond Count
    ''' throws ArgumentOutOfRangeException. Remove(value) deletes only the first matching entry and
    ''' returns False when none matches, so a path held twice needs two removals. Contains uses
    ''' String equality, which is case-sensitive, so C:\a.png and c:\A.png count as different
    ''' entries even where the file system treats them as one file.
    ''' </summary>
    Private _watermarkFiles As System.Collections.ObjectModel.Collection(Of String)
    ''' <summary>
    ''' Same rules as the source list: duplicates and Nothing are not rejected.
    ''' </summary>
    Private _outputFiles As System.Collections.ObjectModel.Collection(Of String)
    ''' <summary>
    ''' Controls may only be touched from the thread that created them. Any of these threads that
    ''' updates the form has to marshal back through Invoke or BeginInvoke.
    ''' </summary>
    Private _updateThread As System.Threading.Thread
    ''' <summary>
    ''' A Thread object runs only once. Calling Start a second time, even after the thread has
    ''' finished, throws ThreadStateException, so each new run needs a fresh Thread assigned here.
    ''' Overwriting the field does not stop the old thread, and IsAlive tells whether the previous
    ''' one is still working before it is replaced.
    ''' </summary>
    Private _keyCheckThread As System.Threading.Thread
    ''' <summary>
    ''' New threads are foreground threads unless IsBackground is set to True before Start. A
    ''' foreground thread still running when the form closes keeps the process alive, so work that
    ''' may outlast the form has to be marked as background or joined before the form goes away.
    ''' </summary>
    Private _previewThread As System.Threading.Thread
    ''' <summary>
    ''' Shared, so every instance of this form draws on one semaphore. Preview work started from two
    ''' open forms competes for the same count.
    ''' </summary>
    Private Shared _previewSemaphore As System.Threading.Semaphore
    ''' <summary>
    ''' Bitmap and Image hold unmanaged GDI+ resources. Dispose the old object before a field is
    ''' overwritten, or its memory and handles stay alive until finalization. An image opened with
    ''' Image.FromFile also keeps its file locked until disposed.
    ''' </summary>
    Private _previewBitmap As Bitmap
    ''' <summary>
    ''' Assigning an image to a PictureBox stores a reference to the same object and does not
    ''' dispose the image it replaces. The object can therefore be held here and shown by a control
    ''' at once. Dispose it only after no control still shows it, or the next repaint of that
    ''' control throws.
    ''' </summary>
    Private _previewImage As Image
    ''' <summary>
    ''' GDI+ images are not safe for use from several threads at once. Drawing the same Image from a
    ''' preview thread and from a UI repaint at the same moment can throw InvalidOperationException.
    ''' Give each thread its own clone, or serialize access, whenever this image is shared with
    ''' background work.
    ''' </summary>
    Private _watermarkImage As Image
    ''' <summary>
    ''' Color is a structure, so this field starts as Color.Empty, with IsEmpty True, rather than as
    ''' Nothing. Color equality also compares the name: Color.Red and Color.FromArgb(255, 0, 0) have
    ''' the same ARGB value but are not equal. Compare ToArgb results when only the channel values
    ''' matter.
    ''' </summary>
    Private _borderColor As Color
    ''' <summary>
    ''' Starts as Nothing, so calling a member such as Length or Trim on it before it is assigned
    ''' throws NullReferenceException. Color.FromName does not throw for a name that is not a known
    ''' color. It returns a color whose IsKnownColor is False.
    ''' </summary>
    Private _transparencyColorName As String
    ''' <summary>
    ''' Held per instance, unlike the shared preview semaphore, so two open copies of the form can
    ''' each hold a different value here.
    ''' </summary>
    Private _language As String
    ''' <summary>
    ''' Holds text rather than an index or a reference to a list entry. The value does not follow
    ''' later edits to any list, so it has to be looked up again before use, and a renamed entry
    ''' leaves it stale.
    ''' </summary>
    Private _selectedOutputType As String
    Private _selectedWatermark As String
    ''' <summary>
    ''' Single, so resolution values carry about seven significant digits. Round before comparing
    ''' two of them for equality.
    ''' </summary>
    Private _horizontalResolution As Single
    ''' <summary>
    ''' Same precision as the horizontal resolution above.
    ''' </summary>
    Private _verticalResolution As Single
    ''' <summary>
    ''' Each HttpWebResponse must be closed or disposed. Otherwise its connection is not returned to
    ''' the pool, and once the per-host connection limit is reached, later requests to that host
    ''' block until they time out.
    ''' </summary>
    Private _currentRequest As HttpWebRequest
    ''' <summary>
    ''' GetResponse throws WebException for error status codes such as 404 or 500. The failed
    ''' response is then reached through WebException.Response, and it holds a connection just like
    ''' a successful one, so it must be closed too. Closing the response also closes the stream
    ''' returned by GetResponseStream.
    ''' </summary>
    Private _currentResponse As HttpWebResponse
    ''' <summary>
    ''' An IContainer disposes every component added to it when the container itself is disposed.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this field. Assigning a new instance moves those
    ''' handlers to the new object and detaches them from the old one, and setting it to Nothing
    ''' detaches them entirely.
    ''' </summary>
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
    Friend WithEvents Panel_Image As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem has CheckOnClick False by default, so clicking a language entry does not
    ''' change its Checked mark by itself. To show one entry as the current choice, code has to set
    ''' Checked on that entry and clear it on every sibling.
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
    Friend WithEvents ToolStripMenuItem_Register2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwedishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TurkishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlovakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LithuanianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolTip text is not a property of each control. The text for a control is set and read with
    ''' SetToolTip and GetToolTip on this one object, and a single ToolTip can serve every control
    ''' on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EmailSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NorskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpgradeToThePROVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GreekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage_Source As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox_ClearSourceList As System.Windows.Forms.CheckBox
    Friend WithEvents Button_GotoPage2 As System.Windows.Forms.Button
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
    Friend WithEvents GroupBox_VersionInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label_RegisteredVersion As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel does not open anything by itself. Clicking it only raises LinkClicked, and the
    ''' visited color appears only once LinkVisited is set to True.
    ''' </summary>
    Friend WithEvents LinkLabel_Homepage As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_SoftwareVersion As System.Windows.Forms.Label
    Friend WithEvents CheckBox_SourceIncludeSubDir As System.Windows.Forms.CheckBox
    Friend WithEvents Button_AddSourceDir As System.Windows.Forms.Button
    ''' <summary>
    ''' SelectedIndex is -1 when no entry is selected. Removing items while looping forward over the
    ''' collection shifts the remaining indices, so remove from the end backwards.
    ''' </summary>
    Friend WithEvents ListBox_Sources As System.Windows.Forms.ListBox
    Friend WithEvents Button_RemoveSource As System.Windows.Forms.Button
    Friend WithEvents Button_AddSourceFile As System.Windows.Forms.Button
    Friend WithEvents TabPage_Watermarks As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox_Effect As System.Windows.Forms.GroupBox
    Friend WithEvents Label_ImageBorderTransparency As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal, and CInt rounds half to even, so a Value of 2.5 becomes 2 and 3.5
    ''' becomes 4. Use Math.Round with MidpointRounding.AwayFromZero, or Math.Floor, first when a
    ''' different rounding is wanted.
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
    ''' A CheckedListBox, so each entry carries a check state alongside its text, read through
    ''' CheckedItems or GetItemChecked.
    ''' </summary>
    Friend WithEvents ListBox_WatermarkProfiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox_WatermarkEffect As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_UseEffect As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UseCross As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UseImage As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UseText As System.Windows.Forms.RadioButton
    Friend WithEvents Button_WatermarkProfileRemove As System.Windows.Forms.Button
    Friend WithEvents Button_WatermarkProfileAdd As System.Windows.Forms.Button
    Friend WithEvents LinkLabel_FreeLinkBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_FreeVersion As System.Windows.Forms.Label
    Friend WithEvents GroupBox_UseText As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_UseEXIF As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_TextCounter As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_SaveCounterValue As System.Windows.Forms.CheckBox
    Friend WithEvents Label_IncrementCounter As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_IncrementCounter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_InsertCounterTag As System.Windows.Forms.Button
    Friend WithEvents Label_CounterValue As System.Windows.Forms.Label
    ''' <summary>
    ''' Plain text, so a value such as 007 parses to 7 and loses its leading zeros. If the width
    ''' matters, keep the digit count from the text and pad the next value with a format such as
    ''' ToString("D3"), which turns 8 into 008. Integer.TryParse returns False instead of throwing
    ''' on text like 12a.
    ''' </summary>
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
    ''' <summary>
    ''' The Font constructors throw ArgumentException for an em size of zero or less. If the Minimum
    ''' of this control allows 0, it lets through a value no font accepts. Value is Decimal and has
    ''' to be converted to Single for Font.
    ''' </summary>
    Friend WithEvents NumericUpDown_TextSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_Emboss As System.Windows.Forms.CheckBox
    Friend WithEvents Button_ChangeTextColor As System.Windows.Forms.Button
    Friend WithEvents CheckBox_AddToEXIFComment As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Angle As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is Decimal and stays within the control's range, which is 0 to 100 unless Minimum and
    ''' Maximum are changed. When the value is read as degrees, 0 and 360 give the same orientation.
    ''' </summary>
    Friend WithEvents NumericUpDown_Angle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Font As System.Windows.Forms.Label
    ''' <summary>
    ''' With the default DropDown style the user can type a name that is not in Items. SelectedItem
    ''' is then Nothing and SelectedIndex is -1 while Text still holds the typed name, so read Text
    ''' or check SelectedIndex before relying on a selection.
    ''' </summary>
    Friend WithEvents ComboBox_Font As System.Windows.Forms.ComboBox
    Friend WithEvents Label_EnterText As System.Windows.Forms.Label
    ''' <summary>
    ''' MaxLength defaults to 32767 characters. In multiline mode, Enter inserts a carriage return
    ''' plus line feed, so a two-line entry has a Length two greater than its visible characters,
    ''' and Lines splits the text back into separate strings.
    ''' </summary>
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
    ''' NumericUpDown has a default Minimum of 0, so a negative offset is only possible once Minimum
    ''' is set below zero. Increment only affects the arrow buttons and keys. Value set in code can
    ''' be any Decimal inside the range.
    ''' </summary>
    Friend WithEvents yOffset_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents xOffset_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_RelativeOffset As System.Windows.Forms.Label
    Friend WithEvents Label_Vertical As System.Windows.Forms.Label
    Friend WithEvents Label_Horizontal As System.Windows.Forms.Label
    ''' <summary>
    ''' With AutoCheck True, the default, radio buttons uncheck each other only when they share the
    ''' same parent container. The nine location buttons stay mutually exclusive only while all of
    ''' them sit in one container. Moving one into another panel lets two be checked at once.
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
    ''' The same parent-container rule as the location buttons governs whether this and the other
    ''' transparency choices exclude each other.
    ''' </summary>
    Friend WithEvents RadioButton_UseImageTransperancy As System.Windows.Forms.RadioButton
    Friend WithEvents Label_TransparencyPct As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal clamped to Minimum and Maximum. Setting it in code outside
    ''' that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents NumericUpDown_WatermarkTransperancyPercent As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Its text is free input. ColorTranslator.FromHtml accepts forms such as #FF0000 and known
    ''' color names but throws on text it cannot parse, so a conversion from this box needs to
    ''' handle that failure.
    ''' </summary>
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
    Friend WithEvents PictureBox_WatermarkImage As System.Windows.Forms.PictureBox
    Friend WithEvents NumericUpDown_3DOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_WatermarkImageSelect As System.Windows.Forms.Button
    Friend WithEvents CheckBox_3D As System.Windows.Forms.CheckBox
    Friend WithEvents Label_WatermarkSelectImage As System.Windows.Forms.Label
    ''' <summary>
    ''' Image.FromFile throws FileNotFoundException for a path that does not exist. For a file that
    ''' exists but is not an image format GDI+ can read, it throws OutOfMemoryException. Both have
    ''' to be handled when the path comes from this box.
    ''' </summary>
    Friend WithEvents TextBox_WatermarkImagePath As System.Windows.Forms.TextBox
    Friend WithEvents Label_WidthIn As System.Windows.Forms.Label
    Friend WithEvents TabPage_Destination As System.Windows.Forms.TabPage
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
    ''' A CheckedListBox as well: check states are kept separately from the item list.
    ''' </summary>
    Friend WithEvents ListBox_OutputProfiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents LinkLabel_FreeLinkBuy2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_FreeVersion2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_OutputFormat As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_SaveAsInputFormat As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_SetDPI As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_EXIFRotate As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_KeepDPI As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Value is Decimal within the control's range, which is 0 to 100 unless Minimum or Maximum is
    ''' changed.
    ''' </summary>
    Friend WithEvents NumericUpDown_OutputQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_OutputQuality As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected, so check it before indexing with it.
    ''' </summary>
    Friend WithEvents ComboBox_OutputFormat As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_KeepEXIF As System.Windows.Forms.CheckBox
    Friend WithEvents Label_OutputFormat As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Destination As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Skip As System.Windows.Forms.RadioButton
    Friend WithEvents Label_DestinationOverwriteRename As System.Windows.Forms.Label
    Friend WithEvents CheckBox_MaintainDirStructure As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_Overwrite As System.Windows.Forms.RadioButton
    Friend WithEvents Button_DestinationDirSelect As System.Windows.Forms.Button
    ''' <summary>
    ''' The text is unchecked input. Path.Combine discards its first argument when the second is
    ''' rooted: Path.Combine("C:\out", "\a.jpg") returns "\a.jpg". A relative part that starts with
    ''' a backslash therefore escapes this folder.
    ''' </summary>
    Friend WithEvents TextBox_DestinationPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_ResizeImages As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_BeforeWatermarking As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_AfterWatermarking As System.Windows.Forms.RadioButton
    Friend WithEvents Label_Pixel As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a plain TextBox, so any text can arrive here. Parse and range-check it before using
    ''' it as a pixel height.
    ''' </summary>
    Friend WithEvents MaskedTextBox_ResizeHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label_ResizeHeight As System.Windows.Forms.Label
    ''' <summary>
    ''' Also a plain TextBox. Parse and range-check it before using it as a pixel width.
    ''' </summary>
    Friend WithEvents MaskedTextBox_ResizeWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label_ResizeWidth As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is True both when CheckState is Checked and when it is Indeterminate, so code that
    ''' must tell the three states apart has to read CheckState.
    ''' </summary>
    Friend WithEvents CheckBox_ResizeImages As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ResizeMaintainAspect As System.Windows.Forms.CheckBox
    Friend WithEvents Button_RunCancel As System.Windows.Forms.Button
    Friend WithEvents CheckBox_ShowFiles As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ShowPreview As System.Windows.Forms.CheckBox
    Friend WithEvents Label_MainProgressStatus As System.Windows.Forms.Label
    Friend WithEvents Label_TotalProgress As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Value outside Minimum to Maximum throws ArgumentOutOfRangeException, and the
    ''' defaults are 0 and 100. Scaling with integer division keeps the value in range: after 37 of
    ''' 250 files, 37 * 100 \ 250 gives 14, and 250 of 250 gives exactly 100. A total of zero must
    ''' be handled before dividing.
    ''' </summary>
    Friend WithEvents ProgressBar_Main As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPage_Log As System.Windows.Forms.TabPage
    Friend WithEvents OpenLogFile_Button As System.Windows.Forms.Button
    Friend WithEvents LogAllErrors_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LogWatermarks_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LogFileErrors_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CopyToClipboard_Button As System.Windows.Forms.Button
    ''' <summary>
    ''' Adding many lines one by one repaints the list after each Add. Wrapping a batch in
    ''' BeginUpdate and EndUpdate makes it repaint once. Clipboard calls need a single-threaded
    ''' apartment thread, so copying these lines from a worker thread throws ThreadStateException.
    ''' </summary>
    Friend WithEvents LogErrorText_ListBox As System.Windows.Forms.ListBox
    Friend WithEvents UkranianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KoreanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_EmailLog As System.Windows.Forms.Button
    Friend WithEvents Label_IncrementCounterValue As System.Windows.Forms.Label
    Friend WithEvents Label_AddCounterValue As System.Windows.Forms.Label
    Friend WithEvents Label_RenameFileName As System.Windows.Forms.Label
    ''' <summary>
    ''' A file name taken from this box must not contain any character in
    ''' Path.GetInvalidFileNameChars, such as a question mark. File and Directory methods reject
    ''' such names with ArgumentException or NotSupportedException.
    ''' </summary>
    Friend WithEvents TextBox_NewFilename As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown_NewFilenameIncrement As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_RenameOutput As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_NewFilenameCounter As System.Windows.Forms.TextBox
    Friend WithEvents Label_GeneratingPreview1 As System.Windows.Forms.Label
    Friend WithEvents Button_MoreTransparencyOptions As System.Windows.Forms.Button
    Friend WithEvents RadioButton_ImageWatermarkInPixel As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ImageWatermarkInPct As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Changing SelectedIndex or SelectedTab in code raises the same Selecting and Selected events
    ''' as a user click. Selecting can be cancelled, so a tab switch made in code does not always
    ''' take effect.
    ''' </summary>
    Friend WithEvents TabControl_Main As System.Windows.Forms.TabControl
    Friend WithEvents Button_SetupUpload As System.Windows.Forms.Button
    Friend WithEvents CheckBox_FTPUpload As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WordPressUpload As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox_WordPressUpload As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_FTPUpload As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_AfterWatermarking As System.Windows.Forms.GroupBox
    Friend WithEvents Label_SharePreviewTo As System.Windows.Forms.Label
    Friend WithEvents Button_SharePreviewToWordpress As System.Windows.Forms.Button
    Friend WithEvents Button_SharePreviewToFTP As System.Windows.Forms.Button
    Friend WithEvents PictureBox_UploadToEbay As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox_UploadToEbay As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Sits alongside ListBox_Sources. Code that changes the source list has to keep both controls
    ''' in step if both are shown.
    ''' </summary>
    Friend WithEvents ListView_Sources As System.Windows.Forms.ListView
    ''' <summary>
    ''' Column 0 of the ListView shows the item's own Text, and SubItems(0) is that same text. The
    ''' value for the second column is therefore SubItems(1), and for the third it is SubItems(2).
    ''' </summary>
    Friend WithEvents ColumnHeader_FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_FileDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_FileType As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage_Simple As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox_SimpleFilesToWatermark As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SimpleFiles As System.Windows.Forms.Button
    Friend WithEvents SwitchInterfaceModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_SimpleWatermarks As System.Windows.Forms.GroupBox
    Friend WithEvents Label_SimpleTransparencyPct As System.Windows.Forms.Label
    Friend WithEvents GroupBox_SimpleLocation As System.Windows.Forms.GroupBox
    Friend WithEvents Label_SimpleWatermarkLocation As System.Windows.Forms.Label
    Friend WithEvents CheckBox_GrayScaleOutput As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_GrayScaleWatermarkImage As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_SizeInPt As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SizeInPct As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Test As System.Windows.Forms.Button
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Image.FromFile and Image.FromStream have overloads that take a Boolean telling GDI+ whether
    ''' to apply the color management information embedded in the image file.
    ''' </summary>
    Friend WithEvents CheckBox_UseEmbeddedColorInformation As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_UseText3D As System.Windows.Forms.RadioButton
    Friend WithEvents WatchInstructionalvideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox_Dented As System.Windows.Forms.CheckBox
    Friend WithEvents Button_SimpleRemoveAll As System.Windows.Forms.Button
    Friend WithEvents GroupBox_SimpleSaveWatermark As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SimpleSaveAll As System.Windows.Forms.Button
    Friend WithEvents Button_SimpleFTP As System.Windows.Forms.Button
    Friend WithEvents Button_SimpleWordPress As System.Windows.Forms.Button
    Friend WithEvents Button_SimpleFacebook As System.Windows.Forms.Button
    Friend WithEvents Button_SimpleSavePreviewImage As System.Windows.Forms.Button
    Friend WithEvents Button_SimpleConfigureOutput As System.Windows.Forms.Button
    Friend WithEvents Panel_SimpleWatermarkPreview As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_SimplePreviewImage As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A TrackBar only yields whole numbers between its Minimum and Maximum. Any finer transparency
    ''' step has to come from NumericUpDown_WatermarkTransperancyPercent.
    ''' </summary>
    Friend WithEvents TrackBar_SimpleTransperancy As System.Windows.Forms.TrackBar
    Friend WithEvents Label_SimpleTransperancy As System.Windows.Forms.Label
    Friend WithEvents GroupBox_SimpleUseText As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SimpleWatermarkTextColor As System.Windows.Forms.Button
    Friend WithEvents Button_SimpleWatermarkTextBorderColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox_SimpleUseImage As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Same clamping rule as the other NumericUpDown controls: values set in code must lie within
    ''' Minimum and Maximum.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_SimpleImageWatermarkSelectImage As System.Windows.Forms.Button
    Friend WithEvents GroupBox_SimpleUseCross As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_SimpleUseEffect As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ConfigureWatermark As System.Windows.Forms.Button
    Friend WithEvents Panel_WatermarkLocation As System.Windows.Forms.Panel
    ''' <summary>
    ''' FontStyle values are bit flags: Bold is 1, Italic is 2 and Underline is 4, so bold, italic
    ''' and underlined together is 1 Or 2 Or 4 = 7. Combine them with Or and test one flag with
    ''' (style And FontStyle.Italic) &lt;&gt; 0, because adding the same flag twice with + gives a
    ''' wrong value.
    ''' </summary>
    Friend WithEvents Button_Italic As System.Windows.Forms.Button
    Friend WithEvents Button_Bold As System.Windows.Forms.Button
    Friend WithEvents Panel_BorderEffect As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_Invert3D As System.Windows.Forms.CheckBox
    Friend WithEvents ArabicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox_Underlined As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Setting Text inside a long loop on the UI thread does not show each value in turn. The label
    ''' repaints only when the message loop runs, so only the last text appears once the loop
    ''' returns.
    ''' </summary>
    Friend WithEvents Label_WorkingOn As System.Windows.Forms.Label

    ''' <summary>
    ''' Binds to the Win32 GetShortPathName. DllImport defaults to the ANSI character set, so the
    ''' runtime resolves this to the ANSI export of kernel32. The StringBuilder needs a capacity of
    ''' at least cchBuffer characters. A return of 0 means failure, and because SetLastError is
    ''' True, Marshal.GetLastWin32Error then gives the cause. A return larger than cchBuffer means
    ''' the buffer was too small, and the value is the size needed including the terminating null,
    ''' so the call must be repeated with a larger buffer.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName", SetLastError:=True)>
    Private Shared Function GetShortPathName(ByVal lpszLongPath As String, ByVal lpszShortPath As StringBuilder, ByVal cchBuffer As Integer) As Integer
    End Function

End Class
End Namespace
