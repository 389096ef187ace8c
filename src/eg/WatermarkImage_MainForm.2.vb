' Runs the main watermarking window: its option handlers, saved folder paths, and a background
' thread that renders the preview. Most handlers write a control's state into _setup, keyed under
' the selected output type or watermark section, and then call renderPreviewOfWatermarkImage. That
' call sets _isSetupChecked and releases _previewSemaphore. PreviewWorkerLoop wakes once per
' release and rebuilds the preview from the file named in GetLabel1. It keeps the full-size result
' in _previewBitmap and marshals a thumbnail onto the UI thread with Invoke. Closing saves the
' window geometry and the setup, wakes the worker so it sees _isClosing and ends, and then waits
' for that thread before the form goes away.
Imports System.Text
Imports System.Collections.ObjectModel
Imports System.Drawing.Imaging
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Security
Imports WK.Libraries.BetterFolderBrowserNS

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form

    Public Watermark As New SELLAVEXWatermark


    Private _currentCulture As String = String.Empty
    Private _hasCheckedExpiry As Boolean = False
    Private _helpFlagB As Boolean = True
    Private _helpFlagC As Boolean = False
    Private _helpFlagD As Boolean = False
    Private _launchCount As Long = 0
    Private _setup As New SetupClass
    ''' <summary>
    ''' Split once when the form is constructed, cutting one resolved string at every occurrence of
    ''' a second resolved separator string.
    ''' </summary>
    Private _fileFilters() As String = Split(StringDecoder.ResolveString(512105270), StringDecoder.ResolveString(512105202))
    ''' <summary>
    ''' Shared so that the worker thread and FormClosing see one flag. The worker tests it only just
    ''' after each semaphore wake. FormClosing sets it and clears it again whenever the close is
    ''' cancelled.
    ''' </summary>
    Private Shared _isClosing As Boolean = False
    ''' <summary>
    ''' Shared, so the pattern is compiled once per type rather than once per form instance.
    ''' </summary>
    Private Shared _pathPattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex(StringDecoder.ResolveString(512105278))

    Private _logBuilder As New StringBuilder
    Private _pendingFiles As New Collection(Of String)
    Private _isSetupChecked As Boolean = False
    Private _previewPath As String = String.Empty
    ''' <summary>
    ''' Stays -1 until the first successful preview render, which sets it from the source image's
    ''' compression type.
    ''' </summary>
    Private _compressionType As Integer = -1
    ''' <summary>
    ''' While this is True, the worker skips whole passes and leaves the picture boxes alone, and
    ''' FormClosing refuses to close.
    ''' </summary>
    Private _isBusy As Boolean = False
    Private _isFreeVersion As Boolean = False

    Private _isOptionTwoEnabled As Boolean = False

    Private _isLogEnabled As Boolean = False
    ''' <summary>
    ''' Created as a standalone ProgressBar; it is Friend so that other code in the assembly can
    ''' reach it.
    ''' </summary>
    Friend _loadProgress As New ProgressBar
    Private _hasPendingUpgrade As Boolean = False
    Private _isSaving As Boolean = False
    Private _currentFileName As String = String.Empty
    Private _currentFilePath As String = String.Empty
    ''' <summary>
    ''' When this field is non-empty at close, FormClosing opens it as the purchase link instead of
    ''' building one from registry values.
    ''' </summary>
    Public UpgradeToThePROVersionToolStripMenuItemURL As String = String.Empty
    Private _isTrialExpired As Boolean = False
    Private _retryCount As Integer = -1
    Private _currentProfile As String = String.Empty
    ''' <summary>
    ''' Draws the fitted text banner that the preview worker adds under certain flag states.
    ''' </summary>
    Private _fontBuilder As New Watermarker
    ''' <summary>
    ''' Supplies the grayscale and smooth-resize operations used on both the watermark image and the
    ''' preview.
    ''' </summary>
    Private _imageEditor As New ImageTools
    Private _cookies As New System.Net.CookieContainer
    Private _errorCount As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before AttachEventHandlers
    ''' wires them up.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AttachEventHandlers()
    End Sub

    ''' <summary>
    ''' Reads the stored folder from the registry and always passes it through
    ''' verifyInitialDirectory. The setter writes the raw value without checking it.
    ''' </summary>
    Property lastSourceFolder As String
        Get
            Return verifyInitialDirectory(getHKEYValueString(StringDecoder.ResolveString(512105194)))
        End Get
        Set(value As String)
            setHKEYValueString(StringDecoder.ResolveString(512105194), value)
        End Set
    End Property

    ''' <summary>
    ''' Works the same way as lastSourceFolder but uses its own registry key, so source and
    ''' destination folders are remembered separately.
    ''' </summary>
    Property lastDestinationFolder As String
        Get
            Return verifyInitialDirectory(getHKEYValueString(StringDecoder.ResolveString(512105115)))
        End Get
        Set(value As String)
            setHKEYValueString(StringDecoder.ResolveString(512105115), value)
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds _sourceList from the saved XML list. It does nothing while _setup is still
    ''' initialising, but it refreshes the count label in every case.
    ''' </summary>
    Private Sub ReloadSavedFiles()
        If _setup.isInitialising = False Then
            ' The list is created lazily, so the first reload can run before anything else has
            ' created it.
            If _sourceList Is Nothing Then _sourceList = New Collection(Of String)
            _sourceList.Clear()
            ' GetKeyValueXML is called twice: once to test for Nothing and once to enumerate the
            ' result.
            If _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151)) IsNot Nothing Then
                For Each xe As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151))
                    ' Each element's child is looked up by the resolved name, and that child's
                    ' InnerText is passed through AddFileOrDirectoryToSourceList2. That method
                    ' decides how a file or folder entry expands into the list.
                    AddFileOrDirectoryToSourceList2(xe(StringDecoder.ResolveString(512103613)).InnerText)
                Next
            End If
        End If
        UpdateFileCountLabel()
    End Sub

    ''' <summary>
    ''' Updates the ignore button first. The label then shows a fixed text when there is no list, or
    ''' otherwise prefix, count and suffix; for example, 3 entries give prefix &amp; "3" &amp;
    ''' suffix.
    ''' </summary>
    Private Sub UpdateFileCountLabel()
        setIgnoreButton()

        If _sourceList Is Nothing Then
            GetLabel90().Text = StringDecoder.ResolveString(512105125)
        Else
            GetLabel90().Text = StringDecoder.ResolveString(512105049) & _sourceList.Count & StringDecoder.ResolveString(512105043)
        End If
    End Sub

    ''' <summary>
    ''' Keeps CheckBox56 enabled only while CheckBox1 is checked. CheckBox1's state is stored with
    ''' no section, so it applies to all output types.
    ''' </summary>
    Private Sub HandleWatermarkToggle(sender As Object, e As EventArgs)
        If GetCheckBox1().Checked Then
            GetCheckBox56().Enabled = True
        Else
            GetCheckBox56().Enabled = False
        End If

        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161041), GetCheckBox1().Checked)

        ' HandleOptionChecked saves CheckBox56 under the current output type and already refreshes
        ' the start button, so setStartButtonStatus runs twice on this path.
        HandleOptionChecked(sender, e)

        ReloadSavedFiles()
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Opens the folder browser at the last destination. The setup value is written from the text
    ''' box even when the dialog is cancelled, so a cancel re-saves the current text under the given
    ''' section.
    ''' </summary>
    Private Sub BrowseDestinationFolder(sectionName As String)
        Dim startFolder As String = lastDestinationFolder
        Dim bfb As New BetterFolderBrowser
        bfb.Multiselect = False
        If startFolder <> String.Empty Then
            Try
                ' If the stored folder cannot be used as the root, the text box is cleared and the
                ' dialog still opens with its default root.
                bfb.RootFolder = startFolder
            Catch ex As Exception
                GetTextBox62().Text = String.Empty
            End Try

        End If
        If bfb.ShowDialog = DialogResult.OK Then
            GetTextBox62().Text = bfb.SelectedPath
            ' Only a confirmed choice updates the remembered destination folder in the registry.
            lastDestinationFolder = bfb.SelectedPath
        End If
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512105035), GetTextBox62().Text, StringDecoder.ResolveString(512105065), sectionName)
    End Sub

    Private Sub BrowseDestinationFolderClick(sender As Object, e As EventArgs)
        ' Uses the current output type as the section name, so each output type keeps its own
        ' destination.
        BrowseDestinationFolder(_selectedOutputType)
        setStartButtonStatus()
    End Sub

    Private Sub HandleOptionChecked(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149100), GetCheckBox56().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' CheckBox80 gates its three dependent controls. This method only toggles their Enabled state
    ''' and never touches their values.
    ''' </summary>
    Private Sub UpdateOptionControlStates()
        If GetCheckBox80().Checked = True Then
            GetCheckBox82().Enabled = True
            GetTextBox72().Enabled = True
            GetTextBox76().Enabled = True
        Else
            GetCheckBox82().Enabled = False
            GetTextBox72().Enabled = False
            GetTextBox76().Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The render is queued before CheckBox80's state is saved under the output type. The worker
    ''' reads this same key later, when it decides whether to resize.
    ''' </summary>
    Private Sub HandleRenderOptionChanged(sender As Object, e As EventArgs)
        UpdateOptionControlStates()

        renderPreviewOfWatermarkImage()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148932), GetCheckBox80().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
    End Sub

    ''' <summary>
    ''' Prepares the open-file dialog and lets the user pick the watermark image. It then stores the
    ''' path, reloads the logo and queues a preview, even when the dialog is cancelled.
    ''' </summary>
    Private Sub BrowseSourceImage(sender As Object, e As EventArgs)
        GetInputFileDialog().Filter = StringDecoder.ResolveString(512104982)
        GetInputFileDialog().FileName = String.Empty
        ' By default the dialog starts in the remembered source folder. The current text box path
        ' overrides that below when it contains the separator.
        GetInputFileDialog().InitialDirectory = lastSourceFolder
        If GetSearchTextBox().Text <> String.Empty Then
            Try
                If GetSearchTextBox().Text <> String.Empty Then
                    ' The index must be greater than 0, so the separator must exist and must not
                    ' be the first character. For example, if its last occurrence is at index 7,
                    ' the first 7 characters become the start folder. Any exception keeps the
                    ' remembered folder.
                    If GetSearchTextBox().Text.IndexOf(StringDecoder.ResolveString(512104928)) > 0 Then
                        GetInputFileDialog().InitialDirectory = verifyInitialDirectory(GetSearchTextBox().Text.Substring(0, GetSearchTextBox().Text.LastIndexOf(StringDecoder.ResolveString(512104928))))
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

        If GetInputFileDialog().ShowDialog(Me) = DialogResult.OK Then
            GetSearchTextBox().Text = GetInputFileDialog().FileName
            ' The folder of the chosen file is remembered only when the separator appears after
            ' position 0, matching the rule above.
            If GetInputFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(512104928)) > 0 Then
                lastSourceFolder = GetInputFileDialog().FileName.Substring(0, GetInputFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(512104928)))
            End If
        End If
        ' The path is stored under the selected watermark section, so each watermark keeps its own
        ' image file.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512104856), GetSearchTextBox().Text, StringDecoder.ResolveString(513147143), _selectedWatermark)
        loadImageWatermarkImage(GetSearchTextBox().Text)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Loads the watermark image into _watermarkImage and shows a copy of it in the logo box. An
    ''' empty name or a missing file leaves the logo box cleared, and _watermarkImage keeps its
    ''' previous value.
    ''' </summary>
    Public Sub loadImageWatermarkImage(filename As String)
        Dim bx As Image = Nothing
        Try
            GetLogoBox().Image = Nothing
            GC.Collect()
            If filename = String.Empty Then
                Exit Sub
            Else

                If InstanceProvider.GetComputer().FileSystem.FileExists(filename) Then
                    ' A global setting picks between Image.FromFile with embedded colour
                    ' management and the plain overload.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513160918)) = StringDecoder.ResolveString(513152454) Then
                        bx = Image.FromFile(filename, True)
                    Else
                        bx = Image.FromFile(filename)
                    End If
                    ' The pixels are copied into a new Bitmap and the loaded image is disposed, so
                    ' the file handle that Image.FromFile holds open is released at once.
                    _watermarkImage = New Bitmap(bx)
                    If bx IsNot Nothing Then
                        bx.Dispose()
                    End If
                    bx = Nothing
                    GC.Collect()
                    If _watermarkImage IsNot Nothing Then
                        ' The grayscale choice is read from the watermark section. When it
                        ' matches, the grayscale copy replaces _watermarkImage.
                        If _setup.GetKeyValue(StringDecoder.ResolveString(512104889), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                            _watermarkImage = _imageEditor.ToGrayscaleCopyImage(_watermarkImage)
                        End If
                        ' The logo box gets its own copy, so disposing the box's image never
                        ' disposes _watermarkImage.
                        GetLogoBox().Image = New System.Drawing.Bitmap(_watermarkImage)
                    End If
                End If
            End If
        Catch exImageLoad As Exception
            ' Load failures are only logged, with the file name; the exception does not reach the
            ' caller.
            WriteLogLine(StringDecoder.ResolveString(512104784))
            WriteLogLine(StringDecoder.ResolveString(512104734) & filename)
            LogException(exImageLoad, StringDecoder.ResolveString(512104718))
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the working label and the action buttons from the preview state. Buttons 3, 4, 9
    ''' and 10 start out disabled on every call.
    ''' </summary>
    Public Sub UpdatePreviewButtonStatus()
        GetWorkingOnLabel().Text = StringDecoder.ResolveString(512104711) & GetLabel1().Text
        Button3.Enabled = False
        Button4.Enabled = False
        Button9.Enabled = False
        Button10.Enabled = False
        ' With no preview bitmap, every preview-dependent button stays disabled.
        If _previewBitmap Is Nothing Then
            Button3.Enabled = False
            Button4.Enabled = False
            GetChooseFontButton().Enabled = False
            GetSecondButton().Enabled = False
            GetResetButton().Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            Button11.Enabled = False
            Button12.Enabled = False
        Else
            GetChooseFontButton().Enabled = True
            GetSecondButton().Enabled = True
            GetResetButton().Enabled = True
            Button9.Enabled = True
            Button10.Enabled = True
            Button11.Enabled = True
            Button12.Enabled = True

            ' Button3 needs two settings under the current output type to be non-empty.
            If _setup.GetKeyValue(StringDecoder.ResolveString(512105735), StringDecoder.ResolveString(512105065), _selectedOutputType) <> String.Empty AndAlso _setup.GetKeyValue(StringDecoder.ResolveString(512105909), StringDecoder.ResolveString(512105065), _selectedOutputType) <> String.Empty Then
                Button3.Enabled = True
            End If

            ' Button4 needs three settings under the current output type to be non-empty; any
            ' empty one leaves it disabled.
            If _setup.GetKeyValue(StringDecoder.ResolveString(512106218), StringDecoder.ResolveString(512105065), _selectedOutputType) <> String.Empty AndAlso _setup.GetKeyValue(StringDecoder.ResolveString(512106253), StringDecoder.ResolveString(512105065), _selectedOutputType) <> String.Empty AndAlso _setup.GetKeyValue(StringDecoder.ResolveString(512106006), StringDecoder.ResolveString(512105065), _selectedOutputType) <> String.Empty Then
                Button4.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing is queued while _setup is initialising, so loading many settings does not start a
    ''' render for each one. Errors are logged and not raised.
    ''' </summary>
    Public Sub renderPreviewOfWatermarkImage()
        Try

            If _setup.isInitialising = False Then QueuePreviewRender()
        Catch ex As Exception
            LogException(ex, StringDecoder.ResolveString(512104754))
        End Try
    End Sub


    ''' <summary>
    ''' Removes a resolved prefix string and then needs at least six characters; shorter input gives
    ''' black. The first six characters are read as three two-character pairs for red, green and
    ''' blue. Anything after the sixth character is ignored.
    ''' </summary>
    Public Function HexToColor(HexColor As String) As Color
        Dim by As String = HexColor
        by = Replace(by, StringDecoder.ResolveString(512104747), String.Empty)
        If by Is Nothing Then
            Return Color.FromArgb(0, 0, 0)
        ElseIf by.Length < 6 Then
            Return Color.FromArgb(0, 0, 0)
        Else
            ' Each pair is prefixed with a resolved string and converted with Val. Color.FromArgb
            ' throws if a result falls outside 0 to 255.
            Dim r As Double = Val(StringDecoder.ResolveString(512104739) & by.Substring(0, 2))
            Dim g As Double = Val(StringDecoder.ResolveString(512104739) & by.Substring(2, 2))
            Dim b As Double = Val(StringDecoder.ResolveString(512104739) & by.Substring(4, 2))
            Return Color.FromArgb(Convert.ToInt32(r), Convert.ToInt32(g), Convert.ToInt32(b))
        End If
    End Function

    Private Sub ClearListItems()
        GetListBox108().Items.Clear()
    End Sub

    ''' <summary>
    ''' Runs on the background preview thread. It loops forever and does one pass per semaphore
    ''' release. It leaves the loop only when _isClosing is set at wake-up.
    ''' </summary>
    Private Sub PreviewWorkerLoop()
        ' These are declared outside the loop, so a pass whose registry mode matches none of the
        ' checks below reuses the previous pass's thumbnail size, or 0 on the first pass.
        Dim intThumbnailSize As Integer
        Dim intThumbnailSizeHeight As Integer

        While True

            _previewSemaphore.WaitOne()
            If WatermarkImage_MainForm._isClosing = True Then Exit While
            ' A wake that arrives while busy is used up without any work, so that request produces
            ' no render.
            If Me._isBusy = True Then
                Continue While
            End If
            Try
                Application.DoEvents()

                ' On the worker thread InvokeRequired is True, and the red status is set through
                ' the UI thread.
                If Me.InvokeRequired Then
                    Dim d As New UiInvoker(AddressOf ShowErrorStatus)
                    Me.Invoke(d)
                Else
                    ShowErrorStatus()
                End If
                Application.DoEvents()
                Thread.Sleep(100)
                Application.DoEvents()

                ' Both button refreshes run on the UI thread before the render starts, reflecting
                ' the previous preview.
                If Me.InvokeRequired Then
                    Dim d As New UiInvoker(AddressOf UpdatePreviewButtonStatus)
                    Me.Invoke(d)
                    Dim d2 As New UiInvoker(AddressOf setStartButtonStatus)
                    Me.Invoke(d2)
                Else
                    UpdatePreviewButtonStatus()
                    setStartButtonStatus()
                End If

                If _setup.isInitialising = False Then


                    ' The flag is cleared at once. Several releases queued before this check
                    ' therefore produce one render: for example, three quick edits give three
                    ' passes but only the first renders. An edit made during a render sets the
                    ' flag again, so the next pass renders.
                    If _isSetupChecked = True Then
                        _isSetupChecked = False
                        If GetLabel1().Text <> String.Empty Then
                            If InstanceProvider.GetComputer().FileSystem.FileExists(GetLabel1().Text) Then

                                Dim previewImage As Image = Nothing

                                If _setup.GetKeyValue(StringDecoder.ResolveString(513160918)) = StringDecoder.ResolveString(513152454) Then
                                    previewImage = Image.FromFile(GetLabel1().Text, True)
                                Else
                                    previewImage = Image.FromFile(GetLabel1().Text)
                                End If

                                ' Takes the text after the last separator. If there is no
                                ' separator, LastIndexOf returns -1 and the whole text is used.
                                _currentFileName = GetLabel1().Text.Substring(GetLabel1().Text.LastIndexOf(StringDecoder.ResolveString(512104928)) + 1)
                                _currentFilePath = GetLabel1().Text
                                Dim renderedPreview As Bitmap
                                Try
                                    ' All edits work on this copy. previewImage stays untouched so
                                    ' that its metadata and compression can still be read.
                                    renderedPreview = New Bitmap(previewImage)
                                    If _setup.GetKeyValue(StringDecoder.ResolveString(512104660), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                                        ' ToGrayscaleCopy leaves its input alone, so the colour copy is released here.
                                        Dim colourPreview As Bitmap = renderedPreview
                                        renderedPreview = _imageEditor.ToGrayscaleCopy(colourPreview)
                                        colourPreview.Dispose()
                                    End If

                                    ' Source metadata is copied onto the preview only when this
                                    ' integer setting is exactly 1; a missing setting defaults to
                                    ' 0.
                                    If _setup.GetKeyValueInt(StringDecoder.ResolveString(513149186), StringDecoder.ResolveString(512105065), _selectedOutputType, 0) = 1 Then
                                        Dim pi() As System.Drawing.Imaging.PropertyItem = previewImage.PropertyItems
                                        ApplyPropertyItems(renderedPreview, pi)
                                    End If

                                    ' Both conditions require CheckBox80's stored flag. A second
                                    ' flag chooses between resizing here, before the watermark,
                                    ' and resizing after it further down. The size defaults to the
                                    ' current dimensions when no value is stored.
                                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148932), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) And _setup.GetKeyValue(StringDecoder.ResolveString(513158805), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                                        renderedPreview = _imageEditor.ResizeBitmapSmooth(renderedPreview, _setup.GetKeyValueInt(StringDecoder.ResolveString(512104699), StringDecoder.ResolveString(512105065), _selectedOutputType, renderedPreview.Width), _setup.GetKeyValueInt(StringDecoder.ResolveString(512104603), StringDecoder.ResolveString(512105065), _selectedOutputType, renderedPreview.Height), _setup.GetKeyValue(StringDecoder.ResolveString(513148968), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454))
                                    End If

                                    ' The source metadata is passed along with the bitmap, so the
                                    ' watermark step can use the original image's properties.
                                    ApplyWatermark(renderedPreview, previewImage.PropertyItems)

                                    Dim oLocation As Watermarker.watermarkLocation
                                    ' A fixed text banner, white over black at the upper centre,
                                    ' is drawn whenever any one of these four flag conditions
                                    ' holds.
                                    If _hasCheckedExpiry = False Or _helpFlagC = False Or _helpFlagB = False Or _helpFlagD = True Then
                                        oLocation.watermarkPosition = Watermarker.watermarkPositionEnum.UpperCenter
                                        renderedPreview = _fontBuilder.ApplyFittedTextWatermark(renderedPreview, StringDecoder.ResolveString(512104628), 0, StringDecoder.ResolveString(512104476), Color.White.ToArgb, Color.Black.ToArgb, Watermarker.TextEffect.Six, 2, 100, oLocation, 85, True, False, False, False, False, False)
                                    End If

                                    Application.DoEvents()

                                    ' This is the other branch of the resize choice: with the
                                    ' second flag not matching, the resize happens after the
                                    ' watermark and banner, so they are scaled with the image.
                                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148932), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) And _setup.GetKeyValue(StringDecoder.ResolveString(513158805), StringDecoder.ResolveString(512105065), _selectedOutputType) <> StringDecoder.ResolveString(513152454) Then
                                        renderedPreview = _imageEditor.ResizeBitmapSmooth(renderedPreview, _setup.GetKeyValueInt(StringDecoder.ResolveString(512104699), StringDecoder.ResolveString(512105065), _selectedOutputType, renderedPreview.Width), _setup.GetKeyValueInt(StringDecoder.ResolveString(512104603), StringDecoder.ResolveString(512105065), _selectedOutputType, renderedPreview.Height), _setup.GetKeyValue(StringDecoder.ResolveString(513148968), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454))
                                    End If

                                    ' The old full-size preview is disposed before it is replaced.
                                    ' The new one is a clone, so the thumbnail resize and the
                                    ' picture box's later disposal do not affect it.
                                    If _previewBitmap IsNot Nothing Then
                                        _previewBitmap.Dispose()
                                    End If

                                    _previewPath = GetLabel1().Text
                                    _previewBitmap = renderedPreview.Clone
                                    ' Must be read before previewImage is disposed below.
                                    _compressionType = GetCompressionType(previewImage)

                                Finally
                                    ' This runs even when a step above throws, so the source file
                                    ' is never left open.
                                    If previewImage IsNot Nothing Then
                                        previewImage.Dispose()
                                    End If
                                    previewImage = Nothing
                                End Try
                                GC.Collect()

                                ' The registry mode decides which preview box sets the thumbnail
                                ' size. When several checks match, the last one wins.
                                If getHKEYValueString(StringDecoder.ResolveString(512104464)) = StringDecoder.ResolveString(513157540) Then
                                    intThumbnailSize = GetPictureBox1().Width
                                    intThumbnailSizeHeight = CInt(GetPictureBox1().Height)
                                End If
                                If getHKEYValueString(StringDecoder.ResolveString(512104464)) = StringDecoder.ResolveString(513157506) Then
                                    intThumbnailSize = GetPictureBox6().Width
                                    intThumbnailSizeHeight = CInt(GetPictureBox6().Height)
                                End If
                                If getHKEYValueString(StringDecoder.ResolveString(512104464)) = StringDecoder.ResolveString(513157457) Then
                                    intThumbnailSize = GetPreviewBox().Width
                                    intThumbnailSizeHeight = CInt(GetPreviewBox().Height)
                                End If


                                ' A separate setting makes PictureBox4's size override whichever
                                ' main box was chosen above.
                                If getHKEYValueString(StringDecoder.ResolveString(512104450)) = StringDecoder.ResolveString(512104492) Then
                                    intThumbnailSize = PictureBox4.Width
                                    intThumbnailSizeHeight = CInt(PictureBox4.Height)
                                End If


                                ' Scaled down to the chosen box size; this bitmap is the one
                                ' handed to the UI.
                                renderedPreview = _imageEditor.ResizeBitmapSmooth(renderedPreview, intThumbnailSize, intThumbnailSizeHeight, True)

                                ApplyPictureSizeMode(renderedPreview)
                                ' Invoke blocks the worker until the UI thread has swapped the
                                ' images, so picture boxes are only touched on their own thread.
                                ' The swap is skipped if the form became busy meanwhile.
                                Me.Invoke(New MethodInvoker(Sub()
                                    If _isBusy = False Then
                                        ' Only the box that matches the current mode receives the
                                        ' thumbnail, and that box's previous image is disposed
                                        ' first.
                                        Select Case getHKEYValueString(StringDecoder.ResolveString(512104464))
                                            Case StringDecoder.ResolveString(513157540)
                                                If GetPictureBox1().Image IsNot Nothing Then
                                                    GetPictureBox1().Image.Dispose()
                                                End If
                                                If GetPictureBox1() IsNot Nothing Then
                                                    GetPictureBox1().Image = renderedPreview
                                                End If
                                            Case StringDecoder.ResolveString(513157457)
                                                If GetPreviewBox().Image IsNot Nothing Then
                                                    GetPreviewBox().Image.Dispose()
                                                End If
                                                If GetPreviewBox() IsNot Nothing Then
                                                    GetPreviewBox().Image = renderedPreview
                                                End If
                                            Case StringDecoder.ResolveString(513157506)
                                                If GetPictureBox6().Image IsNot Nothing Then
                                                    GetPictureBox6().Image.Dispose()
                                                End If
                                                If GetPictureBox6() IsNot Nothing Then
                                                    GetPictureBox6().Image = renderedPreview
                                                End If
                                        End Select


                                        ' When its setting matches, PictureBox4 is given the same
                                        ' bitmap object as the main box.
                                        If getHKEYValueString(StringDecoder.ResolveString(512104450)) = StringDecoder.ResolveString(512104492) Then
                                            If PictureBox4.Image IsNot Nothing Then
                                                PictureBox4.Image.Dispose()
                                            End If
                                            If PictureBox4 IsNot Nothing Then
                                                PictureBox4.Image = renderedPreview
                                            End If
                                        End If
                                    End If
                                End Sub))
                            End If
                        End If
                    End If
                End If

            Catch exError As Exception
                exError = exError
                ' A failed pass is logged and the loop goes on waiting; one bad file does not stop
                ' the worker.
                LogException(exError, StringDecoder.ResolveString(512104481))
            End Try

            ' Called after every pass, so large bitmaps from the pass are reclaimed before the
            ' next wait.
            GC.Collect()

            ' The ready status is restored after every pass, including failed ones. Any exception
            ' here, for example an Invoke during shutdown, is discarded.
            Try

                If Me.InvokeRequired Then
                    Dim d As New UiInvoker(AddressOf ShowReadyStatus)
                    Me.Invoke(d)
                Else
                    ShowReadyStatus()
                End If
            Catch ex As Exception

            End Try
        End While

    End Sub


    ''' <summary>
    ''' Shows the same red text on both status labels while a pass is running.
    ''' </summary>
    Private Sub ShowErrorStatus()
        Label1.Text = LocalizedResources.ig()
        Label1.ForeColor = Color.Red
        GetFontLabel().Text = LocalizedResources.ig()
        GetFontLabel().ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Refreshes the buttons from the new preview before setting both labels back to the black
    ''' ready text.
    ''' </summary>
    Private Sub ShowReadyStatus()

        UpdatePreviewButtonStatus()
        GetFontLabel().Text = LocalizedResources.ie()
        GetFontLabel().ForeColor = Color.Black
        Label1.Text = LocalizedResources.ie()
        Label1.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Sets the render flag before releasing, so the pass that wakes always sees it. A thread is
    ''' recreated only when one exists and has ended; if _previewThread is Nothing, no thread is
    ''' started here.
    ''' </summary>
    Private Sub QueuePreviewRender()
        _isSetupChecked = True
        If _previewThread IsNot Nothing AndAlso _previewThread.IsAlive = False Then
            _previewThread = Nothing

            _previewThread = New Thread(AddressOf PreviewWorkerLoop)
            _previewThread.Start()
        End If
        Try
            If _previewSemaphore IsNot Nothing Then
                ' Any exception from Release is ignored. The flag set above still makes the next
                ' pass render.
                _previewSemaphore.Release()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closing steps, in order: mark the form as closing, save the geometry and the log flag,
    ''' refuse if busy, and confirm unsaved setup. Then store the setup path, wake and wait for the
    ''' worker, and pump messages. Any exception is logged, and the close goes ahead.
    ''' </summary>
    Private Sub SaveSettingsOnClose(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            WatermarkImage_MainForm._isClosing = True
            SettingsAccess.GetSettings().Width = Me.Width
            SettingsAccess.GetSettings().Height = Me.Height
            SettingsAccess.GetSettings().LocationX = Me.Location.X
            SettingsAccess.GetSettings().LocationY = Me.Location.Y
            ' The stored flag is True only for a maximized window; minimized and normal states
            ' both save False.
            SettingsAccess.GetSettings().Maximized = If(Me.WindowState = FormWindowState.Maximized, True, False)

            SettingsAccess.GetSettings().Save()

            ' CInt on a Boolean in VB gives -1 for True and 0 for False, so that is the stored
            ' value.
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512100314), CInt(_isLogEnabled))
            ' Closing while busy is cancelled, and _isClosing is reset so that the worker keeps
            ' serving requests.
            If _isBusy = True Then
                MessageBox.Show(LocalizedResources.gd())
                WatermarkImage_MainForm._isClosing = False
                e.Cancel = True
                Exit Sub
            End If

            ' SaveSetup is called on every close that gets this far, because it is the first
            ' operand. The prompt appears if saving fails or data is still marked changed.
            ' Answering No cancels the close; answering Yes closes without saving again.
            If _setup.SaveSetup = False OrElse _setup.dataChanged = True Then
                If MessageBox.Show(LocalizedResources.gh() & StringDecoder.ResolveString(513151665) & LocalizedResources.gi(), LocalizedResources.gj(), MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                    WatermarkImage_MainForm._isClosing = False
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' The setup file's path is written to the registry so that it can be found on the next
            ' start.
            setHKEYValueString(StringDecoder.ResolveString(512100298), _setup.FileName)

            _isBusy = False

            ' This release wakes the worker, which then sees _isClosing and leaves its loop.
            If IsNothing(_previewSemaphore) = False Then
                _previewSemaphore.Release()
            End If

            ' Checked only when _hasCheckedExpiry is False and the launch count is above 5. A
            ' stored first-use day is read back through SafeReverseValue and must parse as a date.
            If _hasCheckedExpiry = False And _launchCount > 5 Then
                If IsDate(SafeReverseValue(GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332))))) Then
                    Dim dateFirstUse As Date = Date.Parse(SafeReverseValue(GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332)))))
                    ' The prompt begins once 11 days have passed since first use: a first use on
                    ' day 1 gives prompts from day 12 onward.
                    dateFirstUse = dateFirstUse.AddDays(11)
                    If dateFirstUse < Date.Now Then
                        If MessageBox.Show(LocalizedResources.mj(), LocalizedResources.mk(), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' If the URL field is non-empty after this call, it is opened.
                            ' Otherwise a URL is built from a registry value and the flag values;
                            ' CType on a Boolean gives -1 or 0.
                            UpdateBuyLinkUrl(StringDecoder.ResolveString(512100251))
                            If UpgradeToThePROVersionToolStripMenuItemURL <> String.Empty Then
                                System.Diagnostics.Process.Start(UpgradeToThePROVersionToolStripMenuItemURL)
                            Else
                                System.Diagnostics.Process.Start(StringDecoder.ResolveString(512100229) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255388)) & StringDecoder.ResolveString(512100214) & _hasPendingUpgrade.ToString & StringDecoder.ResolveString(512100202) & CType(_helpFlagB, Integer) & StringDecoder.ResolveString(512100126) & CType(_helpFlagC, Integer))
                            End If
                        End If
                    End If
                End If
            End If

            Try
                If _previewThread IsNot Nothing AndAlso _previewThread.IsAlive Then
                    If _previewSemaphore IsNot Nothing Then
                        ' The pass under way ends first, with messages pumped for its Invoke
                        ' calls: under Mono an abort that lands in Font.Dispose leaves the freed
                        ' font to its finalizer, which frees it again and ends the process.
                        Do While Not _previewThread.Join(10)
                            Application.DoEvents()
                        Loop
                        _previewThread.Abort()
                    End If
                End If
            Catch exTh As Exception
                LogException(exTh, StringDecoder.ResolveString(512100115))
            End Try
            ' The form is disabled so that no new input arrives while the repeated DoEvents and
            ' Sleep calls drain the pending messages.
            Me.Enabled = False
            Application.DoEvents()
            Thread.Sleep(100)
            Application.DoEvents()
            Thread.Sleep(10)
            Application.DoEvents()
            Thread.Sleep(10)
            Application.DoEvents()
            ' This launch depends only on these two flags, so it can happen in addition to a link
            ' opened by the prompt above.
            If _hasPendingUpgrade = True AndAlso _hasCheckedExpiry = False Then
                Process.Start(StringDecoder.ResolveString(512100146) & CType(_helpFlagB, Integer) & StringDecoder.ResolveString(512100126) & CType(_helpFlagC, Integer))
            End If

        Catch ex As Exception
            LogException(ex, StringDecoder.ResolveString(512100080))
        End Try
    End Sub

    ''' <summary>
    ''' Fills GetPositionCombo with installed font family names. A family is kept if it offers a
    ''' regular, bold or italic style. An exception from one family is logged and that family is
    ''' skipped.
    ''' </summary>
    Private Sub LoadInstalledFonts()
        GetPositionCombo().Items.Clear()
        GetPositionCombo().SelectedItem = String.Empty
        GetPositionCombo().SelectedIndex = -1
        GetPositionCombo().Text = String.Empty

        Dim installedFontCollection1 As System.Drawing.Text.InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection()
        Dim fontFamilies() As FontFamily = installedFontCollection1.Families
        Dim intI, intL As Integer
        intL = fontFamilies.Length

        intI = 0
        While intI < intL

            Try
                If fontFamilies(intI).IsStyleAvailable(FontStyle.Regular) = True Or fontFamilies(intI).IsStyleAvailable(FontStyle.Bold) = True Or fontFamilies(intI).IsStyleAvailable(FontStyle.Italic) = True Then
                    GetPositionCombo().Items.Add(fontFamilies(intI).Name)
                End If
            Catch ex4 As Exception
                LogException(ex4, StringDecoder.ResolveString(512100066))
            End Try


            intI = intI + 1
        End While
        ' If fewer than 5 families pass the filter, the list is rebuilt from all families with no
        ' filter. For example, 3 qualifying families out of 40 give all 40.
        If GetPositionCombo().Items.Count < 5 Then
            intI = 0
            GetPositionCombo().Items.Clear()
            While intI < intL
                GetPositionCombo().Items.Add(fontFamilies(intI).Name)
                intI = intI + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Saves RadioButton58's state under the current output type and then refreshes the start
    ''' button.
    ''' </summary>
    Private Sub HandleTextOptionChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158536), GetRadioButton58().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        setStartButtonStatus()
    End Sub

    Private Sub HandleNoOpEvent(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Works like HandleTextOptionChanged but saves RadioButton52's state under its own key.
    ''' </summary>
    Private Sub HandleOptionThreeChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158485), GetRadioButton52().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Queues the render first and then saves the text under the selected watermark section.
    ''' HandleTextChangedSave does the same two steps in the opposite order.
    ''' </summary>
    Private Sub HandleTextChangedPreview(sender As Object, e As EventArgs)
        renderPreviewOfWatermarkImage()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512099985), GetWatermarkTextBox().Text, StringDecoder.ResolveString(513147143), _selectedWatermark)
    End Sub

    Private Sub HandleTextChangedSave(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512099985), GetWatermarkTextBox().Text, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

End Class
End Namespace
