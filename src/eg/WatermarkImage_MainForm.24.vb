Imports System.Drawing.Imaging
Imports System.Text

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

#Region "   Output profile keys   "

    ' Section and keys ResolveOutputPath reads for an output type, and the values it compares: the
    ' ones the output tab writes (folder, rename text and counter, format, same-as-source format).
    Private ReadOnly config_file_sect_core As String = StringDecoder.ResolveString(512105065)
    Private ReadOnly config_file_datstring As String = StringDecoder.ResolveString(512105035)
    Private Const config_file_key_user_subfolder As String = "userSubfolder"
    Private ReadOnly config_file_key_user_folder_mode As String = StringDecoder.ResolveString(513149024)
    Private ReadOnly config_file_key_sub_folder As String = StringDecoder.ResolveString(512100827)
    Private ReadOnly config_file_key_system_slash As String = StringDecoder.ResolveString(512101254)
    Private Const config_file_value_system_slash_stub As String = "%file%"
    Private ReadOnly config_file_key_resize_longest_axis As String = StringDecoder.ResolveString(512100839)
    Private ReadOnly config_file_key_file_type_conversion As String = StringDecoder.ResolveString(513161156)
    Private ReadOnly config_file_value_yes As String = StringDecoder.ResolveString(513152454)

#End Region

    ''' <summary>
    ''' One html table row per saved file, filled while a run saves its files.
    ''' </summary>
    Private _htmlTableArray As New System.Collections.ObjectModel.Collection(Of String)

#Region "   Source list   "

    ''' <summary>
    ''' Shows a file or a folder as one entry of the source list (name, date, type) and keeps it in
    ''' the setup. A folder stays one entry: AddFileOrDirectoryToSourceList2 finds its image files,
    ''' with subfolders when that option is on. Paths that are neither an existing file nor an
    ''' existing folder are ignored, and a path already listed is not added twice.
    ''' </summary>
    Private Sub AddFileOrDirectoryToSourceList(ByVal strFolder As String)
        Dim isFile As Boolean = My.Computer.FileSystem.FileExists(strFolder)
        If Not isFile AndAlso Not My.Computer.FileSystem.DirectoryExists(strFolder) Then Exit Sub

        For Each listed As ListViewItem In ListView_Sources.Items
            If listed.Text = strFolder Then Exit Sub
        Next

        Dim item As New ListViewItem(strFolder)
        If isFile Then
            item.SubItems.Add(My.Computer.FileSystem.GetFileInfo(strFolder).LastWriteTime.ToString)
            item.SubItems.Add(strFolder.Substring(strFolder.LastIndexOf(".") + 1).ToUpper)
        Else
            item.SubItems.Add(My.Computer.FileSystem.GetDirectoryInfo(strFolder).LastWriteTime.ToString)
            item.SubItems.Add(String.Empty)
        End If
        ListView_Sources.Items.Add(item)

        ' the setup keeps the list; entries read back on load are already there
        _setup.AddBranch(StringDecoder.ResolveString(512105151))
        Dim sourceSection As XmlElement = _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151))
        If sourceSection IsNot Nothing Then
            For Each itemData As XmlElement In sourceSection
                If itemData.Item(StringDecoder.ResolveString(512103613)) IsNot Nothing AndAlso itemData.Item(StringDecoder.ResolveString(512103613)).InnerText = strFolder Then Exit Sub
            Next
            Dim entry As XmlElement = sourceSection.OwnerDocument.CreateElement("file")
            Dim pathElement As XmlElement = sourceSection.OwnerDocument.CreateElement(StringDecoder.ResolveString(512103613))
            pathElement.InnerText = strFolder
            entry.AppendChild(pathElement)
            sourceSection.AppendChild(entry)
            _setup.SetAsUnsaved()
        End If
    End Sub

    ''' <summary>
    ''' The clear-all button is only of use while the source list holds something.
    ''' </summary>
    Private Sub setIgnoreButton()
        Button_RemoveAll.Enabled = ListView_Sources.Items.Count > 0
    End Sub

#End Region

#Region "   Preview and progress   "

    ''' <summary>
    ''' Saves the rendered preview to fileName, in the format its extension names (JPEG when the
    ''' extension is none of the others).
    ''' </summary>
    Private Sub AddSelectedFile(ByVal fileName As String, ByVal extension As String)
        Select Case extension.ToUpper
            Case "PNG"
                _previewBitmap.Save(fileName, ImageFormat.Png)
            Case "GIF"
                _previewBitmap.Save(fileName, ImageFormat.Gif)
            Case "BMP"
                _previewBitmap.Save(fileName, ImageFormat.Bmp)
            Case "TIF", "TIFF"
                _previewBitmap.Save(fileName, ImageFormat.Tiff)
            Case Else
                _previewBitmap.Save(fileName, ImageFormat.Jpeg)
        End Select
    End Sub

    ''' <summary>
    ''' Moves the bar of the progress window to percent (0 to 100) and lets it repaint.
    ''' </summary>
    Private Sub UpdateProgress(ByVal percent As Integer)
        _loadProgress.ProgressBar_Progress.Value = percent
        Application.DoEvents()
    End Sub

    Private Sub HandleProgress(ByVal percent As Integer)
        UpdateProgress(percent)
    End Sub

    ''' <summary>
    ''' Shows the selected watermark's text colour on the text box, on its border colour.
    ''' </summary>
    Private Sub updateWatermarkTextPreviewColour()
        TextBox_WatermarkText.ForeColor = Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(512112506), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.Black.ToArgb))
        TextBox_WatermarkText.BackColor = Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513161973), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.White.ToArgb))
    End Sub

    ''' <summary>
    ''' Sets the colour buttons and the text preview from the selected watermark's stored colours.
    ''' </summary>
    Private Sub doColorCalculations()
        GetButton13().ForeColor = Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513161973), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.Black.ToArgb))
        GetBrowseImageButton().ForeColor = Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(512112506), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.Black.ToArgb))
        GetApplyButton().ForeColor = Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513150316), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.Black.ToArgb))
        updateWatermarkTextPreviewColour()
    End Sub

#End Region

#Region "   Watermark and output options   "

    ''' <summary>
    ''' Fills the option controls from the selected watermark, then shows the panels of its kind.
    ''' The initialising flag is kept as the caller had it.
    ''' </summary>
    Private Sub RefreshWatermarkOptions()
        Dim wasInitialising As Boolean = _setup.isInitialising
        _setup.isInitialising = True
        InitControlStatus()
        _setup.isInitialising = wasInitialising
        setControlStatus()
    End Sub

    Private Sub RefreshOutputOptions()
        updateOutputFormats()
    End Sub

    ''' <summary>
    ''' Called once the watermark kind has been stored: shows the panels of that kind.
    ''' </summary>
    Private Sub UpdateStyleSettings()
        setControlStatus()
    End Sub

    Private Sub UpdateBorderRadioLabels()
        setControlStatus()
    End Sub

    ''' <summary>
    ''' A new font family may have forced bold or italic on; the style flags are stored again and
    ''' the text box font rebuilt from them.
    ''' </summary>
    Private Sub UpdateFontSettings()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149327), CheckBox_Bold.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149086), CheckBox_Italic.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161004), CheckBox_Underlined.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        ApplyStoredFont()
    End Sub

    ''' <summary>
    ''' The more-options button for image transparency is of use only for an image watermark.
    ''' </summary>
    Private Sub setMoreInfoForImageControls()
        Button_MoreTransparencyOptions.Enabled = (_setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454))
    End Sub

    ''' <summary>
    ''' Takes the watermark now selected in the list as the current one and loads its settings.
    ''' </summary>
    Private Sub folder_watermark_index_changed()
        _selectedWatermark = String.Empty
        If ListBox_WatermarkProfiles.SelectedIndex > -1 Then
            _selectedWatermark = ListBox_WatermarkProfiles.SelectedItem.ToString
        End If
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512111959), _selectedWatermark)
        InitControlStatus()
        setControlStatus()
    End Sub

#End Region

#Region "   Interface mode   "

    Private Function isSimpleMode() As Boolean
        Return getHKEYValueString(StringDecoder.ResolveString(512104450)) = StringDecoder.ResolveString(512104492)
    End Function

    ''' <summary>
    ''' Simple mode shows the simple tab in place of the source, watermark and output tabs.
    ''' </summary>
    Private Sub setShownTabbBasedOnInterfaceMode()
        If isSimpleMode() Then
            TabControl_Main.TabPages.Remove(TabPage_Source)
            TabControl_Main.TabPages.Remove(TabPage_Watermarks)
            TabControl_Main.TabPages.Remove(TabPage_Destination)
        Else
            TabControl_Main.TabPages.Remove(TabPage_Simple)
        End If
    End Sub

    Private Sub setProgramMinimumSizeBasedOnInterfaceMode()
        If isSimpleMode() Then
            Me.MinimumSize = New Size(640, 480)
        Else
            Me.MinimumSize = New Size(800, 600)
        End If
    End Sub

    ''' <summary>
    ''' In simple mode no output profile is selected for editing.
    ''' </summary>
    Private Sub clearOuputProfileIfSimpleMode()
        If isSimpleMode() Then
            ListBox_OutputProfiles.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' The simple tab's transparency follows the transparency the run applies to the selected
    ''' watermark, a percentage spread over the track bar's range.
    ''' </summary>
    Private Sub fillProfileControls()
        Dim transparency As Integer = _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), _selectedWatermark, 0)
        TrackBar_SimpleTransperancy.Value = TrackBar_SimpleTransperancy.Minimum + (TrackBar_SimpleTransperancy.Maximum - TrackBar_SimpleTransperancy.Minimum) * transparency \ 100
    End Sub

    ''' <summary>
    ''' Opens the tab last used (its name is kept in the registry), or the simple tab in simple
    ''' mode.
    ''' </summary>
    Private Sub setSelectedTab()
        If isSimpleMode() Then
            TabControl_Main.SelectedTab = TabPage_Simple
        Else
            For Each page As TabPage In TabControl_Main.TabPages
                If page.Name = getHKEYValueString(StringDecoder.ResolveString(512104464)) Then TabControl_Main.SelectedTab = page
            Next
        End If
    End Sub

#End Region

#Region "   Batch steps   "

    Private Function getMultiPageCount(ByVal image As Image) As Integer
        Return image.GetFrameCount(FrameDimension.Page)
    End Function

    ''' <summary>
    ''' True for an image with more than one page (a multi-page TIFF). Formats without pages are
    ''' not asked for a page count, because GDI+ can throw for them.
    ''' </summary>
    Private Function isMultiPageImage(ByVal image As Image) As Boolean
        For Each dimensionId As Guid In image.FrameDimensionsList
            If dimensionId = FrameDimension.Page.Guid Then Return getMultiPageCount(image) > 1
        Next
        Return False
    End Function

    ''' <summary>
    ''' Steps of the output type before the watermark: grayscale, EXIF orientation, and the resize
    ''' when it is set to come first. The same steps as the preview renders.
    ''' </summary>
    Private Sub preMarking(ByRef bitmap As Bitmap, ByVal propertyItems() As PropertyItem, ByVal outputType As String)
        If _setup.GetKeyValue(StringDecoder.ResolveString(512104660), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) Then
            Dim grayBitmap As Bitmap = _imageEditor.ToGrayscaleCopy(bitmap)
            bitmap.Dispose()
            bitmap = grayBitmap
        End If
        If _setup.GetKeyValueInt(StringDecoder.ResolveString(513149186), StringDecoder.ResolveString(512105065), outputType, 0) = 1 Then
            ApplyPropertyItems(bitmap, propertyItems)
        End If
        If _setup.GetKeyValue(StringDecoder.ResolveString(513148932), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) And _setup.GetKeyValue(StringDecoder.ResolveString(513158805), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) Then
            bitmap = ResizeForOutputType(bitmap, outputType)
        End If
    End Sub

    ''' <summary>
    ''' Step of the output type after the watermark: the resize when it is not set to come first.
    ''' </summary>
    Private Sub postMarking(ByRef bitmap As Bitmap, ByVal outputType As String)
        If _setup.GetKeyValue(StringDecoder.ResolveString(513148932), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) And _setup.GetKeyValue(StringDecoder.ResolveString(513158805), StringDecoder.ResolveString(512105065), outputType) <> StringDecoder.ResolveString(513152454) Then
            bitmap = ResizeForOutputType(bitmap, outputType)
        End If
    End Sub

    ''' <summary>
    ''' Width and height of the output type, each falling back to the bitmap's own; the aspect is
    ''' kept when that option is on.
    ''' </summary>
    Private Function ResizeForOutputType(ByVal bitmap As Bitmap, ByVal outputType As String) As Bitmap
        Return _imageEditor.ResizeBitmapSmooth(bitmap, _setup.GetKeyValueInt(StringDecoder.ResolveString(512104699), StringDecoder.ResolveString(512105065), outputType, bitmap.Width), _setup.GetKeyValueInt(StringDecoder.ResolveString(512104603), StringDecoder.ResolveString(512105065), outputType, bitmap.Height), _setup.GetKeyValue(StringDecoder.ResolveString(513148968), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454))
    End Function

    Private Sub addHtmlToTableArray(ByVal sourceFile As String, ByVal outputFile As String)
        _htmlTableArray.Add("<tr><td>" & sourceFile & "</td><td>" & outputFile & "</td></tr>")
    End Sub

    ''' <summary>
    ''' The short (8.3) form of a path, through GetShortPathName. Where there is none, or the call
    ''' is not available, the path is returned as given.
    ''' </summary>
    Private Function brt(ByVal longPath As String) As String
        Try
            Dim shortPath As New StringBuilder(260)
            Dim length As Integer = GetShortPathName(longPath, shortPath, shortPath.Capacity)
            If length > shortPath.Capacity Then
                shortPath = New StringBuilder(length)
                length = GetShortPathName(longPath, shortPath, shortPath.Capacity)
            End If
            If length > 0 Then Return shortPath.ToString
        Catch ex As Exception
        End Try
        Return longPath
    End Function

    ''' <summary>
    ''' The name the script gets for a saved file: its short form.
    ''' </summary>
    Private Function EasyGetFile(ByVal fileName As String) As String
        Return brt(fileName)
    End Function

    ''' <summary>
    ''' Gives the file at sourceFile the name newName again, unless a file of that name is already
    ''' there (the short name then still points at it). A failed rename throws to the caller.
    ''' </summary>
    Private Sub renameFileSafe(ByVal sourceFile As String, ByVal newName As String)
        If My.Computer.FileSystem.FileExists(sourceFile) AndAlso Not My.Computer.FileSystem.FileExists(Path.Combine(Path.GetDirectoryName(sourceFile), newName)) Then
            My.Computer.FileSystem.RenameFile(sourceFile, newName)
        End If
    End Sub

#End Region

End Class
End Namespace
