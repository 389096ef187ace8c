' Processes every queued image against each enabled output type. For each pair it loads the image,
' runs preMarking, ApplyWatermark and postMarking on a bitmap copy, saves the result in the format
' configured for that type, and records what happened. While saving, it appends script text to
' _logBuilder and renamed-file pairs to _pendingFiles. After the loop the script is written to a
' temporary file and run as a hidden process, the pending renames are applied, and the files
' collected in _outputFiles and _watermarkFiles are sent to a blog endpoint and an FTP server
' using the settings of the output type that was selected before the run. Per-type counters are
' snapshotted at the start and restored at the end unless a checkbox keeps them, and the _isBusy
' flag lets a second call, made while DoEvents is running, cancel the run.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading
Imports System.Xml

Namespace eg
    Partial Public Class WatermarkImage_MainForm
        Inherits Form

#Region "Methods: GOTHIC"

        ''' <summary>
        ''' Acts as both start and stop. When a run is already in progress, the call only clears
        ''' _isBusy and returns. The running loop yields through Application.DoEvents, sees the
        ''' cleared flag at its next source file, and jumps to Label_end.
        ''' </summary>
        Private Sub RunWatermarkJob(ByVal e As Object, ByVal f As System.EventArgs)
            '// set the HKEY value
            If Not ValidateTrialPeriod() Then Exit Sub
            setHKEYValueString(StringDecoder.ResolveString(512102116), StringDecoder.ResolveString(513152454))
            ' A true flag here means this call arrived during a run's DoEvents. Clearing the flag
            ' is the whole cancel signal; the running instance does the actual cleanup.
            If _isBusy = True Then
                _isBusy = False
                GetStatusLabel().Text = LocalizedResources.bgb()
                Exit Sub
            End If
            ' The saved queue is reloaded before the empty check, so that check sees the reloaded
            ' _sourceList rather than whatever it held before.
            Me.ReloadSavedFiles()
            Application.DoEvents()

            ' check we have atleast one image to watermark
            If _sourceList Is Nothing OrElse _sourceList.Count = 0 Then
                MessageBox.Show(LocalizedResources.mw().Replace(StringDecoder.ResolveString(512102131), StringDecoder.ResolveString(513151849)), LocalizedResources.ms(), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            ' DoEvents after setting the status text lets the label repaint before the long
            ' synchronous work starts.
            GetStatusLabel().Text = LocalizedResources.bfz()
            Application.DoEvents()
            ' Any exception in this block reaches the single Catch at its end, which only logs it.
            ' Execution then continues at Label_end, so controls are re-enabled and counters
            ' restored even after a failure.
            Try

                '// just double clear the renderbox
                DisableAllControls()

                ' The previous preview bitmap is released and GC.Collect is forced so its memory
                ' is returned before full-size source images are loaded.
                If _previewBitmap IsNot Nothing Then
                    _previewBitmap.Dispose()
                End If
                _previewBitmap = Nothing
                GC.Collect()

                '// add the cleanup code for the 2 new collection types, just resets everything
                If _watermarkFiles Is Nothing Then
                    _watermarkFiles = New System.Collections.ObjectModel.Collection(Of String)
                End If
                If _outputFiles Is Nothing Then
                    _outputFiles = New System.Collections.ObjectModel.Collection(Of String)
                End If
                _watermarkFiles.Clear()
                _outputFiles.Clear()

                GetStatusLabel().Text = LocalizedResources.bga()
                '//  quickly enable again
                _isBusy = True
                ' subSaveResultCount counts source files started so far. mruSaveResultFolder
                ' remembers the last output folder that was created, so the same folder is not
                ' created again for every file.
                Dim subSaveResultCount As Integer = 0
                Dim mruSaveResultFolder As String = String.Empty

                ' The bar's value is set before the counter is incremented, so it shows files
                ' already finished. With 4 queued files it reads 0, 1, 2 and 3 while each file is
                ' processed.
                GetProgressBar94().Maximum = _sourceList.Count
                ' Each suppress flag makes its error dialog appear at most once per run. Every
                ' occurrence is still written to the output log.
                Dim suppressOverspillMessageId As Boolean = False
                Dim suppressOverwriteMessageId As Boolean = False
                _isSaving = False

                ' Copies each type's current counter into a second key as a snapshot. The block
                ' after Label_end copies the snapshot back when CheckBox2 is unchecked, so
                ' numbering only advances permanently when that box is checked.
                For Each typeNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                    Dim thisType As String = typeNode(StringDecoder.ResolveString(512103613)).InnerText
                    _setup.SetKeyValuePair(StringDecoder.ResolveString(512102046), _setup.GetKeyValue(StringDecoder.ResolveString(512102072), StringDecoder.ResolveString(513147143), thisType), StringDecoder.ResolveString(513147143), thisType)
                Next

                '// loop all the queued files
                For Each sourceFile As String In _sourceList

                    ' Each queue entry is a file path and a profile joined by this separator. An
                    ' entry without the separator splits into a single part; reading splitParts(1)
                    ' then throws, the outer Catch logs it, and the run continues at Label_end.
                    Dim splitSeparator() As String = {StringDecoder.ResolveString(512102051)}
                    '// always do this split
                    _currentProfile = String.Empty
                    ' StringSplitOptions.None keeps empty parts, so the profile stays at index 1
                    ' even when it is empty.
                    Dim splitParts() As String = sourceFile.Split(splitSeparator, StringSplitOptions.None)
                    sourceFile = splitParts(0)

                    '// make sure renderfile is set here
                    _currentFileName = sourceFile.Substring(sourceFile.LastIndexOf(StringDecoder.ResolveString(512104928)) + 1)
                    '// make sure renderfile full is set here
                    _currentFilePath = sourceFile
                    '// make sure the save sub folder group is set
                    _currentProfile = splitParts(1)

                    ' The status label shows the full path of the file being processed, not just
                    ' its name.
                    GetWorkingOnLabel().Text = StringDecoder.ResolveString(512104711) & _currentFilePath

                    GetProgressBar94().Value = subSaveResultCount

                    '// increment counter
                    subSaveResultCount += 1

                    '// this stops other UI events firing while this is happening.
                    If Not _isBusy Then
                        ' Reached when another call has cleared _isBusy. The GoTo skips the
                        ' script, rename and both upload steps. Files already saved in this run
                        ' stay on disk, but nothing is uploaded and _logBuilder and _pendingFiles
                        ' keep their contents.
                        EnableControls()
                        GoTo Label_end
                    End If

                    ' MODIFIER_TEXT is reset once per source file and filled only by the JPEG
                    ' branch. It is read when the script lines for each saved file are appended.
                    Dim MODIFIER_TEXT As String = String.Empty

                    ' _selectedOutputType is overwritten with each output type inside the loop and restored
                    ' at 540. The blog and FTP steps after the loop therefore read the settings of
                    ' the type that was current before the run, even though files from every type
                    ' with the upload flag were collected.
                    Dim savedOutputType As String = _selectedOutputType

                    ' loop selected image types to save (may be 1 or more push on each value)
                    For Each outputTypeNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))
                        ' Output type names come from the inner element of each node. Every
                        ' setting below is looked up under the group and this name.
                        Dim outputType As String = outputTypeNode(StringDecoder.ResolveString(512103613)).InnerText

                        ' While this pass runs, every helper that reads _selectedOutputType sees
                        ' the current type. The value saved just above is put back after the inner
                        ' loop.
                        _selectedOutputType = outputType

                        ' look for groups that are on
                        If _setup.GetKeyValue(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) Then
                            ' tell user to setup the tool first
                            If _setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), outputType) = String.Empty Then
                                ' An enabled type with no destination folder triggers a message
                                ' and a folder prompt. The pass continues either way; an output
                                ' path that still resolves to empty is skipped further down.
                                MessageBox.Show(LocalizedResources.fo().Replace(StringDecoder.ResolveString(512101973), outputType), LocalizedResources.fz())
                                Me.BrowseDestinationFolder(outputType)
                            End If

                            ' do the overwrite and skip existing checks now for each file
                            Dim shouldEncodeAndSave As Boolean = True

                            ' The overwrite setting defaults to 0. Unless it is exactly 1, an
                            ' output file that already exists causes this source to be skipped for
                            ' this type.
                            If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158536), StringDecoder.ResolveString(512105065), outputType, 0) <> 1 Then
                                ' only check if overwrite is off
                                If My.Computer.FileSystem.FileExists(Me.ResolveOutputPath(sourceFile, outputType)) Then
                                    ' overwrite is not on and file exists so dont save this file
                                    shouldEncodeAndSave = False
                                End If
                            End If

                            ' sourceImage stays Nothing whenever loading is skipped or fails. The
                            ' dispose guard below relies on that.
                            Dim sourceImage As System.Drawing.Image = Nothing
                            ' -1 means no compression has been read. The value is only consumed
                            ' when writing TIFF output.
                            Dim convertedCompressionType As Integer = -1

                            If shouldEncodeAndSave Then
                                Try

                                    '// load the original image file and note its file type
                                    If _setup.GetKeyValue(StringDecoder.ResolveString(513160918)) = StringDecoder.ResolveString(513152454) Then
                                        ' Passing True makes GDI+ apply the color profile embedded
                                        ' in the file. The other branch loads the image without
                                        ' it.
                                        sourceImage = System.Drawing.Image.FromFile(sourceFile, True)
                                    Else
                                        sourceImage = System.Drawing.Image.FromFile(sourceFile)
                                    End If

                                    ' The source compression is captured while the original is
                                    ' still open, so a TIFF output can be written with the same
                                    ' compression.
                                    convertedCompressionType = GetCompressionType(sourceImage)

                                    ' Both resolutions are zeroed first, so a failed read leaves 0
                                    ' instead of the previous file's values. The JPEG branch later
                                    ' turns 0 into 72 dpi.
                                    _horizontalResolution = 0
                                    _verticalResolution = 0
                                    Try
                                        '// store the original resolution here
                                        _horizontalResolution = sourceImage.HorizontalResolution
                                        _verticalResolution = sourceImage.VerticalResolution
                                    Catch ex As Exception

                                    End Try
                                    ' Loading succeeded; the source path is logged as a success
                                    ' entry.
                                    Me.AddOutputEntry(StringDecoder.ResolveString(512101966) & sourceFile, OutputTarget.Success)
                                Catch ex As System.OutOfMemoryException
                                    ' The image was of an unrecognized format.
                                    If Not suppressOverspillMessageId And Not _isOptionTwoEnabled Then
                                        ' The dialog appears only for the first unreadable file of
                                        ' the run, and never while _isOptionTwoEnabled is set.
                                        ' Later files are only logged.
                                        MessageBox.Show(LocalizedResources.bid().Replace(StringDecoder.ResolveString(512102131), StringDecoder.ResolveString(513151849)) & StringDecoder.ResolveString(513151849) & sourceFile & StringDecoder.ResolveString(513151849) & LocalizedResources.bij() & StringDecoder.ResolveString(513151849) & LocalizedResources.bik(), LocalizedResources.ms(), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                    End If
                                    ' The flag is set even when no dialog was shown, so enabling
                                    ' the option partway through a run does not bring the dialog
                                    ' back.
                                    suppressOverspillMessageId = True
                                    ' Each unreadable file still gets its own failure entry in the
                                    ' output log.
                                    Me.AddOutputEntry(LocalizedResources.bid() & StringDecoder.ResolveString(512105278) & sourceFile & StringDecoder.ResolveString(512102012) & LocalizedResources.bij(), OutputTarget.Failure)
                                    shouldEncodeAndSave = False
                                Catch fnf As System.IO.FileNotFoundException
                                    ' The file was not found.
                                    Me.AddOutputEntry(LocalizedResources.bid() & StringDecoder.ResolveString(512105278) & sourceFile & StringDecoder.ResolveString(512102012) & LocalizedResources.bii(), OutputTarget.Failure)
                                    ' A missing file is logged without a dialog and skipped for
                                    ' this type only. The next output type tries to load it again.
                                    shouldEncodeAndSave = False
                                Catch newFileEx As Exception
                                    ' Any other load failure is logged as a failure plus a
                                    ' warning, and the exception is recorded. The file is then
                                    ' skipped for this type.
                                    Me.AddOutputEntry(LocalizedResources.bid() & StringDecoder.ResolveString(512105278) & sourceFile, OutputTarget.Failure)
                                    Me.AddOutputEntry(LocalizedResources.ge() & StringDecoder.ResolveString(512105278), OutputTarget.Warning)
                                    Me.LogException(newFileEx, StringDecoder.ResolveString(512102006))
                                    shouldEncodeAndSave = False
                                End Try
                            End If


                            If shouldEncodeAndSave Then

                                ' The paths are compared in lower case, so an output that resolves
                                ' to the source file itself is skipped even if the letter case
                                ' differs. For example, C:\Pics\A.jpg and c:\pics\a.JPG count as
                                ' the same file, and the original is never written over.
                                If LCase(Me.ResolveOutputPath(sourceFile, outputType)) = LCase(sourceFile) Then
                                    shouldEncodeAndSave = False
                                    If Not suppressOverwriteMessageId Then
                                        MessageBox.Show(LocalizedResources.bie().Replace(StringDecoder.ResolveString(512102131), StringDecoder.ResolveString(513151849)) & StringDecoder.ResolveString(513151849) & sourceFile & StringDecoder.ResolveString(513151849) & LocalizedResources.bik(), LocalizedResources.nw(), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                    End If
                                    Me.AddOutputEntry(LocalizedResources.bie().Replace(StringDecoder.ResolveString(512102131), StringDecoder.ResolveString(513151849)) & StringDecoder.ResolveString(513151849) & sourceFile, OutputTarget.Warning)
                                    ' The dialog is shown once per run. The warning entry just
                                    ' above is still added for every such file.
                                    suppressOverwriteMessageId = True
                                End If

                            End If

                            ' This check runs even when every earlier check passed. An unresolved
                            ' destination skips the save rather than failing inside it.
                            If Me.ResolveOutputPath(sourceFile, outputType) = String.Empty Then shouldEncodeAndSave = False
                            ' A loaded image that will not be saved is disposed here. This
                            ' releases the file handle that Image.FromFile keeps open.
                            If Not shouldEncodeAndSave AndAlso sourceImage IsNot Nothing Then sourceImage.Dispose()

                            If shouldEncodeAndSave Then

                                ' A failure while marking or saving is logged by the Catch below.
                                ' Processing then moves on to the counters and the next output
                                ' type.
                                Try

                                    ' isMultiPage tells the TIFF branch to write the pages in
                                    ' pageImages instead of the single workBitmap.
                                    Dim isMultiPage As Boolean = False

                                    Dim workBitmap As System.Drawing.Bitmap = Nothing
                                    Dim pageImages As New List(Of Image)
                                    ' Pages are kept only when the source has several pages and
                                    ' this type's output format is TIFF (code 2). Any other format
                                    ' goes through the single-page path, which copies only the
                                    ' active frame.
                                    If isMultiPageImage(sourceImage) And getOutputFileFormat(sourceFile, outputType) = 2 Then
                                        isMultiPage = True
                                        ' loadedFrames is indexed up to getMultiPageCount minus
                                        ' one, so it must hold at least that many frames.
                                        Dim loadedFrames As List(Of System.Drawing.Image) = LoadFrameImages(sourceFile)
                                        Dim originalImage As System.Drawing.Image = sourceImage
                                        For frameIndex As Integer = 0 To getMultiPageCount(sourceImage) - 1
                                            ' Each page is copied into its own Bitmap, so it can
                                            ' be marked and outlive the disposal of loadedFrames
                                            ' below.
                                            workBitmap = New Bitmap(loadedFrames(frameIndex))
                                            sourceImage = loadedFrames(frameIndex)
                                            ' Property items are read from the frame itself, so
                                            ' preMarking sees that page's metadata rather than the
                                            ' first page's.
                                            Dim framePropertyItems As System.Drawing.Imaging.PropertyItem() = sourceImage.PropertyItems
                                            ' Every page goes through the same three stages in the
                                            ' same order as the single-page path.
                                            preMarking(workBitmap, framePropertyItems, outputType)
                                            '// rotate is irrelevant here
                                            ApplyWatermark(workBitmap, sourceImage.PropertyItems)
                                            postMarking(workBitmap, outputType)
                                            pageImages.Add(workBitmap)
                                        Next
                                        ' After the loop the original and all loaded frames are
                                        ' disposed. Only the copies in pageImages remain, and
                                        ' workBitmap still points at the copy of the last page.
                                        originalImage.Dispose()
                                        For Each loadedFrame As System.Drawing.Image In loadedFrames
                                            loadedFrame.Dispose()
                                        Next
                                    Else
                                        ' Logs which output type is being rendered.
                                        WriteLogLine(StringDecoder.ResolveString(512101999) & outputType)

                                        If workBitmap Is Nothing Then WriteLogLine(StringDecoder.ResolveString(512101987))

                                        ' The property items are copied out before sourceImage is
                                        ' disposed, because the marking stages need them after the
                                        ' image is gone.
                                        Dim propertyItems As System.Drawing.Imaging.PropertyItem() = sourceImage.PropertyItems

                                        Try
                                            ' This clears any bitmap left in the variable. It runs
                                            ' before the fresh copy is made.
                                            If Not (workBitmap Is Nothing) Then
                                                workBitmap.Dispose()
                                            End If
                                            workBitmap = Nothing
                                            GC.Collect()
                                        Catch ex As Exception
                                            Me.LogException(ex, StringDecoder.ResolveString(512101888))
                                        End Try

                                        ' Copying into a new Bitmap lets sourceImage be disposed
                                        ' right away. That releases the source file while an
                                        ' editable, full-size bitmap remains.
                                        workBitmap = New System.Drawing.Bitmap(sourceImage)
                                        Try
                                            If Not (sourceImage Is Nothing) Then
                                                sourceImage.Dispose()
                                            End If
                                            GC.Collect()
                                        Catch ex As Exception
                                        End Try

                                        '// quick silly double safety check
                                        If workBitmap Is Nothing Then WriteLogLine(StringDecoder.ResolveString(512101920))

                                        ' preMarking, ApplyWatermark and postMarking all work on
                                        ' the same bitmap, in this order. The null checks between
                                        ' them only write log lines and never stop the save.
                                        preMarking(workBitmap, propertyItems, outputType)
                                        If workBitmap Is Nothing Then WriteLogLine(StringDecoder.ResolveString(512101885))

                                        '// rotate is irrelevant here
                                        ApplyWatermark(workBitmap, propertyItems)
                                        If workBitmap Is Nothing Then WriteLogLine(StringDecoder.ResolveString(512101789))

                                        postMarking(workBitmap, outputType)
                                        If workBitmap Is Nothing Then WriteLogLine(StringDecoder.ResolveString(512101820))

                                    End If

                                    ' DoEvents lets the UI repaint and accept a cancel click. The
                                    ' cancel only takes effect at the next source file.
                                    Application.DoEvents()

                                    '//////////////
                                    '// show the preview here as an option
                                    If GetCheckBox88().Checked Then
                                        ' The preview uses the finished bitmap, so it shows
                                        ' exactly what is about to be saved.
                                        Me.ApplyPictureSizeMode(workBitmap)
                                        ' A stored setting picks which of three picture boxes gets
                                        ' the preview. A value matching none of the three cases
                                        ' leaves every box unchanged.
                                        Select Case getHKEYValueString(StringDecoder.ResolveString(512104464))

                                            Case StringDecoder.ResolveString(513157540)
                                                ' The old preview image is disposed before being
                                                ' replaced, so repeated runs do not accumulate
                                                ' bitmaps. The new one is a copy resized to the
                                                ' box's current size.
                                                If GetPictureBox1().Image IsNot Nothing Then
                                                    GetPictureBox1().Image.Dispose()
                                                End If
                                                If GetPictureBox1() IsNot Nothing Then
                                                    GetPictureBox1().Image = _imageEditor.ResizeBitmapReplacing(workBitmap, GetPictureBox1().Width, GetPictureBox1().Height, True, True, True)
                                                End If
                                            Case StringDecoder.ResolveString(513157457)
                                                ' Same as the first case, but for the preview box.
                                                If GetPreviewBox().Image IsNot Nothing Then
                                                    GetPreviewBox().Image.Dispose()
                                                End If
                                                If GetPreviewBox() IsNot Nothing Then
                                                    GetPreviewBox().Image = _imageEditor.ResizeBitmapReplacing(workBitmap, GetPreviewBox().Width, GetPreviewBox().Height, True, True, True)
                                                End If
                                            Case StringDecoder.ResolveString(513157506)
                                                ' Same as the first case, for the third picture box.
                                                If GetPictureBox6().Image IsNot Nothing Then
                                                    GetPictureBox6().Image.Dispose()
                                                End If
                                                If GetPictureBox6() IsNot Nothing Then
                                                    GetPictureBox6().Image = _imageEditor.ResizeBitmapReplacing(workBitmap, GetPictureBox6().Width, GetPictureBox6().Height, True, True, True)
                                                End If
                                        End Select

                                        ' A second setting also puts a full-size copy into
                                        ' PictureBox4. Because it is a copy, the display survives
                                        ' the disposal of workBitmap after saving.
                                        If getHKEYValueString(StringDecoder.ResolveString(512104450)) = StringDecoder.ResolveString(512104492) Then
                                            If PictureBox4().Image IsNot Nothing Then
                                                PictureBox4().Image.Dispose()
                                            End If
                                            If PictureBox4() IsNot Nothing Then
                                                PictureBox4().Image = New Bitmap(workBitmap)
                                            End If
                                        End If
                                    End If
                                    '//////////////


                                    If mruSaveResultFolder <> GetParentPath(Me.ResolveOutputPath(sourceFile, outputType)) Then
                                        ' A folder is created only when the parent path differs
                                        ' from the last one created. Ten files going to the same
                                        ' folder create it once; CreateDirectory does nothing when
                                        ' the folder already exists.
                                        mruSaveResultFolder = GetParentPath(Me.ResolveOutputPath(sourceFile, outputType))
                                        ' An empty parent path, such as a bare file name, is not
                                        ' created.
                                        If mruSaveResultFolder <> String.Empty Then
                                            My.Computer.FileSystem.CreateDirectory(mruSaveResultFolder)
                                        End If
                                    End If

                                    '/////////////
                                    ' figure out what file format we need to use.
                                    Dim outputFormat As Integer = getOutputFileFormat(sourceFile, outputType)
                                    ' *writeout* here
                                    WriteLogLine(StringDecoder.ResolveString(512101725) & outputFormat.ToString)

                                    ' Format codes are 0 JPEG, 1 PNG, 2 TIFF, 3 BMP and 4 GIF. Any
                                    ' other value saves nothing, but the script lines, upload
                                    ' lists and success entry below still run.
                                    Select Case outputFormat
                                        Case 0
                                            '/// JPG
                                            MODIFIER_TEXT = String.Empty

                                            ' Builds MODIFIER_TEXT from every modifier type that
                                            ' is switched on and whose second flag equals 1. Each
                                            ' type's value is appended followed by a resolved
                                            ' suffix.
                                            For Each modifierNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                                                Dim thisItem As String = modifierNode(StringDecoder.ResolveString(512103613)).InnerText
                                                If _setup.GetKeyValue(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513147143), thisItem) = StringDecoder.ResolveString(513152454) Then
                                                    If _setup.GetKeyValueInt(StringDecoder.ResolveString(513149386), StringDecoder.ResolveString(513147143), thisItem, 0) = 1 Then
                                                        MODIFIER_TEXT &= _setup.GetKeyValue(StringDecoder.ResolveString(512099985), StringDecoder.ResolveString(513147143), thisItem) & StringDecoder.ResolveString(512099166)
                                                    End If
                                                End If
                                            Next

                                            '////////////////////////////
                                            ' set encoder quality if possible
                                            '////////////////////////////
                                            Dim jpegQuality As Integer = _setup.GetKeyValueInt(StringDecoder.ResolveString(512101704), StringDecoder.ResolveString(512105065), outputType, 90)
                                            ' Quality defaults to 90 when unset. The JPEG encoder
                                            ' reads it on a 0 to 100 scale.
                                            Dim myEncoderParameter As New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, jpegQuality)
                                            Dim myEncoderParameters As New EncoderParameters(1)
                                            myEncoderParameters.Param(0) = myEncoderParameter

                                            ' go find the JPEG encoder
                                            Dim myImageCodecInfo As ImageCodecInfo = Nothing
                                            ' Walks the installed codecs and stops at the first
                                            ' one whose MimeType equals the resolved string.
                                            Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
                                            For codecIndex As Integer = 0 To codecs.Length - 1
                                                myImageCodecInfo = codecs(codecIndex)
                                                If myImageCodecInfo.MimeType = StringDecoder.ResolveString(512101738) Then Exit For
                                            Next

                                            ' The GoTo jumps past saving, the script lines and the
                                            ' upload lists, straight to the progress label for
                                            ' this file.
                                            If myImageCodecInfo Is Nothing Then
                                                GoTo next1
                                            End If

                                            Try
                                                '// add in the setResolution here as well
                                                If _horizontalResolution <= 0.0F Then
                                                    _horizontalResolution = 72.0F
                                                End If
                                                If _verticalResolution <= 0.0F Then
                                                    _verticalResolution = 72.0F
                                                End If

                                                ' The keep-resolution setting defaults to 1. When it
                                                ' is not 1, the bitmap is forced to 72 dpi
                                                ' regardless of the source.
                                                If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) = 1 Then
                                                    ' do use the resolution settings
                                                    workBitmap.SetResolution(_horizontalResolution, _verticalResolution)
                                                Else
                                                    ' do not keep the resolution settings
                                                    workBitmap.SetResolution(72.0F, 72.0F)
                                                End If

                                                ' firstSaveOk decides whether the second attempt
                                                ' runs.
                                                Dim firstSaveOk As Boolean = True

                                                '///////////
                                                ' try 1
                                                '///////////
                                                Try
                                                    If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) = 1 Then
                                                        ' do use the resolution settings
                                                        workBitmap.SetResolution(_horizontalResolution, _verticalResolution)
                                                    End If

                                                    ' The first attempt saves directly with the JPEG
                                                    ' codec and the quality parameter.
                                                    workBitmap.Save(Me.ResolveOutputPath(sourceFile, outputType), myImageCodecInfo, myEncoderParameters)
                                                Catch ae As Exception
                                                    Me.LogException(ae, StringDecoder.ResolveString(512101659))
                                                    firstSaveOk = False
                                                End Try
                                                '///////////
                                                ' try 2
                                                '///////////
                                                If Not firstSaveOk Then
                                                    Try

                                                        ' The retry saves a fresh Bitmap copied from
                                                        ' workBitmap, with the resolution applied again, to
                                                        ' the same path. If the retry also fails, the
                                                        ' failure is only logged.
                                                        Dim retryBitmap As New Bitmap(workBitmap)
                                                        If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) = 1 Then
                                                            ' do use the resolution settings
                                                            retryBitmap.SetResolution(_horizontalResolution, _verticalResolution)
                                                        End If

                                                        retryBitmap.Save(Me.ResolveOutputPath(sourceFile, outputType), myImageCodecInfo, myEncoderParameters)
                                                        If retryBitmap IsNot Nothing Then
                                                            retryBitmap.Dispose()
                                                        End If
                                                        retryBitmap = Nothing
                                                    Catch ae As Exception
                                                        Me.LogException(ae, StringDecoder.ResolveString(512101690))
                                                    End Try
                                                    GC.Collect()
                                                End If

                                                ' workBitmap is disposed and cleared inside the JPEG
                                                ' branch. The general disposal after the Select
                                                ' therefore finds Nothing for JPEG output.
                                                If Not (workBitmap Is Nothing) Then
                                                    workBitmap.Dispose()
                                                End If
                                                workBitmap = Nothing
                                                GC.Collect()
                                            Catch ae As Exception
                                                Me.LogException(ae, StringDecoder.ResolveString(512101675))
                                            End Try

                                        ' Unlike JPEG, the remaining formats apply the stored
                                        ' resolution directly, without the 72 dpi fallback.
                                        Case 1
                                            '/// PNG
                                            If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) = 1 Then
                                                ' do use the resolution settings
                                                workBitmap.SetResolution(_horizontalResolution, _verticalResolution)
                                            End If
                                            ' PNG is saved with the default encoder, with no
                                            ' quality or compression parameters.
                                            workBitmap.Save(Me.ResolveOutputPath(sourceFile, outputType), ImageFormat.Png)

                                        Case 2
                                            '/// TIFF
                                            If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) = 1 Then
                                                ' do use the resolution settings
                                                workBitmap.SetResolution(_horizontalResolution, _verticalResolution)
                                            End If
                                            If isMultiPage Then
                                                ' need to create the multi page tiff here.
                                                Dim saveFlagEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.SaveFlag
                                                ' The TIFF encoder is found by its MIME type.
                                                Dim tiffCodec As ImageCodecInfo = FindEncoder(StringDecoder.ResolveString(512101596))
                                                ' Two parameters are sent with every call: the save
                                                ' flag and the compression. Both are replaced before
                                                ' each call.
                                                Dim convertEncoderParams As New EncoderParameters(2)
                                                ' The first page is the bitmap that opens the file
                                                ' and receives every SaveAdd call. The other pages
                                                ' are passed in as arguments.
                                                Dim convertSrc As Bitmap = CType(pageImages(0), Bitmap)
                                                For pageIndex As Integer = 0 To pageImages.Count - 1
                                                    If pageIndex = 0 Then
                                                        ' SaveFlag MultiFrame opens the file with the first
                                                        ' page. Each later page is appended with
                                                        ' FrameDimensionPage, and Flush below finishes the
                                                        ' file. Keep this order, or the TIFF is left
                                                        ' incomplete.
                                                        convertEncoderParams.Param(0) = New EncoderParameter(saveFlagEncoder, CLng(EncoderValue.MultiFrame))
                                                        convertEncoderParams.Param(1) = GetEncoderParamCompressor(convertedCompressionType)
                                                        convertSrc.Save(Me.ResolveOutputPath(sourceFile, outputType), tiffCodec, convertEncoderParams)
                                                    Else
                                                        convertEncoderParams.Param(0) = New EncoderParameter(saveFlagEncoder, CLng(EncoderValue.FrameDimensionPage))
                                                        convertEncoderParams.Param(1) = GetEncoderParamCompressor(convertedCompressionType)
                                                        Dim myBitmap As Bitmap = CType(pageImages(pageIndex), Bitmap)
                                                        convertSrc.SaveAdd(myBitmap, convertEncoderParams)
                                                        ' Each page is disposed once it has been appended,
                                                        ' except the last one. workBitmap still refers to
                                                        ' the last page, and it is disposed after the save
                                                        ' steps.
                                                        If pageIndex < pageImages.Count - 1 Then myBitmap.Dispose()
                                                    End If
                                                Next
                                                ' Flush is sent through the first page's bitmap,
                                                ' which also owns the open file.
                                                convertEncoderParams.Param(0) = New EncoderParameter(saveFlagEncoder, CLng(EncoderValue.Flush))
                                                convertEncoderParams.Param(1) = GetEncoderParamCompressor(convertedCompressionType)
                                                convertSrc.SaveAdd(convertEncoderParams)
                                                If convertSrc IsNot Nothing Then
                                                    convertSrc.Dispose()
                                                End If
                                                ' The list is emptied once its bitmaps have been
                                                ' written and disposed.
                                                pageImages.Clear()
                                            Else
                                                Dim convertEncoderParams As New EncoderParameters(1)
                                                ' A single-page TIFF is saved with only the
                                                ' compression parameter, taken from the value read
                                                ' from the source.
                                                convertEncoderParams.Param(0) = GetEncoderParamCompressor(convertedCompressionType)
                                                workBitmap.Save(Me.ResolveOutputPath(sourceFile, outputType), FindEncoder(StringDecoder.ResolveString(512101596)), convertEncoderParams)
                                            End If

                                        Case 3
                                            '/// BMP
                                            If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) = 1 Then
                                                ' do use the resolution settings
                                                workBitmap.SetResolution(_horizontalResolution, _verticalResolution)
                                            End If
                                            ' BMP is saved with the default encoder.
                                            workBitmap.Save(Me.ResolveOutputPath(sourceFile, outputType), ImageFormat.Bmp)

                                        Case 4
                                            '/// GIF
                                            If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) = 1 Then
                                                ' do use the resolution settings
                                                workBitmap.SetResolution(_horizontalResolution, _verticalResolution)
                                            End If
                                            ' GIF is saved with the default encoder.
                                            workBitmap.Save(Me.ResolveOutputPath(sourceFile, outputType), ImageFormat.Gif)
                                    End Select

                                    ' When this type's table flag is on, the source and output
                                    ' paths are added to the HTML table array.
                                    If _setup.GetKeyValue(StringDecoder.ResolveString(513149060), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) Then
                                        ' create table of files here
                                        addHtmlToTableArray(sourceFile, Me.ResolveOutputPath(sourceFile, outputType))
                                    End If

                                    ' The name part of EasyGetFile's result is compared with the
                                    ' name part of the resolved output path. When they differ, the
                                    ' pair is recorded so the file can be renamed after the script
                                    ' has run.
                                    If EasyGetFile(Me.ResolveOutputPath(sourceFile, outputType)).Substring(EasyGetFile(Me.ResolveOutputPath(sourceFile, outputType)).LastIndexOf(StringDecoder.ResolveString(512104928)) + 1) <> Me.ResolveOutputPath(sourceFile, outputType).Substring(Me.ResolveOutputPath(sourceFile, outputType).LastIndexOf(StringDecoder.ResolveString(512104928)) + 1) Then
                                        ' Each entry is the EasyGetFile path, the separator, then
                                        ' the wanted file name. The rename loop splits the entry
                                        ' at the first occurrence of the separator.
                                        _pendingFiles.Add(EasyGetFile(Me.ResolveOutputPath(sourceFile, outputType)) & StringDecoder.ResolveString(512101581) & Me.ResolveOutputPath(sourceFile, outputType).Substring(Me.ResolveOutputPath(sourceFile, outputType).LastIndexOf(StringDecoder.ResolveString(512104928)) + 1))
                                    End If

                                    ' add line callers
                                    _logBuilder.AppendLine()
                                    ' A block of script lines is appended for every saved file:
                                    ' fixed header lines, the application version, optional lines
                                    ' driven by settings, and finally the output file name.
                                    _logBuilder.AppendLine(StringDecoder.ResolveString(512101568))
                                    _logBuilder.AppendLine(StringDecoder.ResolveString(512101610))
                                    _logBuilder.AppendLine(StringDecoder.ResolveString(512101521) & My.Application.Info.Version.ToString & StringDecoder.ResolveString(512101543))
                                    ' This flag defaults to 0, so the extra line appears only when
                                    ' it is set to 1.
                                    If _setup.GetKeyValueInt(StringDecoder.ResolveString(513149186), StringDecoder.ResolveString(512105065), outputType, 0) = 1 Then
                                        _logBuilder.AppendLine(StringDecoder.ResolveString(512101446))
                                    End If
                                    If MODIFIER_TEXT <> String.Empty Then
                                        ' Three resolved substrings are stripped out of
                                        ' MODIFIER_TEXT before it is written into the script.
                                        _logBuilder.AppendLine(StringDecoder.ResolveString(512101491) & MODIFIER_TEXT.Replace(StringDecoder.ResolveString(512101405), String.Empty).Replace(StringDecoder.ResolveString(512101397), String.Empty).Replace(StringDecoder.ResolveString(512101389), String.Empty))
                                    End If
                                    ' Three extra lines are added only when the resolution is not
                                    ' kept, which mirrors the 72 dpi choice in the save branches.
                                    If _setup.GetKeyValueInt(StringDecoder.ResolveString(513158695), StringDecoder.ResolveString(512105065), outputType, 1) <> 1 Then
                                        _logBuilder.AppendLine(StringDecoder.ResolveString(512101381))
                                        _logBuilder.AppendLine(StringDecoder.ResolveString(512101427))
                                        _logBuilder.AppendLine(StringDecoder.ResolveString(512101337))
                                    End If
                                    _logBuilder.AppendLine(StringDecoder.ResolveString(512101313))
                                    ' The file name written into the script comes from
                                    ' EasyGetFile, the same form used as the first part of a
                                    ' _pendingFiles entry.
                                    _logBuilder.AppendLine(EasyGetFile(Me.ResolveOutputPath(sourceFile, outputType)))
                                    _logBuilder.AppendLine(StringDecoder.ResolveString(512101370))

                                    '/////////////////////
                                    ' store the files to upload
                                    If _setup.GetKeyValue(StringDecoder.ResolveString(513149133), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) Then
                                        ' The FTP step reads this same key later, but for the
                                        ' restored output type, to decide whether the list is sent
                                        ' at all.
                                        _watermarkFiles.Add(Me.ResolveOutputPath(sourceFile, outputType))
                                    End If

                                    If _setup.GetKeyValue(StringDecoder.ResolveString(513160937), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) Then
                                        ' The blog step likewise rereads this key for the restored
                                        ' output type before sending.
                                        _outputFiles.Add(Me.ResolveOutputPath(sourceFile, outputType))
                                    End If

                                    ' Releases the bitmap for every format except JPEG, which has
                                    ' already cleared it.
                                    If workBitmap IsNot Nothing Then
                                        workBitmap.Dispose()
                                    End If
                                    workBitmap = Nothing
                                    GC.Collect()

                                    ' Only reached when no exception was thrown, so a success
                                    ' entry means the save call returned.
                                    Me.AddOutputEntry(StringDecoder.ResolveString(512101353) & Me.ResolveOutputPath(sourceFile, outputType), OutputTarget.Success)

                                Catch exbp As Exception
                                    ' A failure here is logged, and the label, counters and next
                                    ' output type still proceed.
                                    Me.LogException(exbp, StringDecoder.ResolveString(512101269))
                                End Try
                            End If
next1:
                            ' Shows "n of total" using subSaveResultCount, which was already
                            ' incremented. The first file shows 1.
                            GetLabel90().Text = StringDecoder.ResolveString(512099144) & subSaveResultCount & StringDecoder.ResolveString(512101262) & _sourceList.Count & StringDecoder.ResolveString(512105043)

                            Application.DoEvents()
                        End If

                        ' This check sits outside the enabled check. A type's number therefore
                        ' advances once per source file whenever its flag is set, even if the type
                        ' is switched off or the file was skipped.
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149024), StringDecoder.ResolveString(512105065), outputType) = StringDecoder.ResolveString(513152454) Then
                            Dim incrementalNumber As String = _setup.GetKeyValue(StringDecoder.ResolveString(512101254), StringDecoder.ResolveString(512105065), outputType)
                            If incrementalNumber <> String.Empty AndAlso IsNumeric(incrementalNumber) Then
                                ' The step defaults to 1, and the result is left-padded with zeros
                                ' to the old width. For example, "007" with step 1 gives "008",
                                ' and "99" gives "100" because PadLeft never shortens.
                                Dim nextNumber As Double = CDbl(incrementalNumber) + _setup.GetKeyValueInt(StringDecoder.ResolveString(512101287), StringDecoder.ResolveString(512105065), outputType, 1)
                                incrementalNumber = nextNumber.ToString.PadLeft(incrementalNumber.Length, "0"c)
                                _setup.SetKeyValuePair(StringDecoder.ResolveString(512101254), incrementalNumber, StringDecoder.ResolveString(512105065), outputType)

                                ' Only the type that was selected before the run updates the
                                ' visible text box.
                                If savedOutputType = outputType Then
                                    TextBox1().Text = incrementalNumber
                                End If
                            End If
                        End If
                    Next

                    ' Puts back the selection saved before the inner loop. Everything after the
                    ' outer loop therefore reads that type's settings.
                    _selectedOutputType = savedOutputType

                    ' Each modifier type's counter advances once per source file, with the same
                    ' zero padding.
                    For Each typeNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                        Dim thisType As String = typeNode(StringDecoder.ResolveString(512103613)).InnerText
                        Dim typeNumber As String = _setup.GetKeyValue(StringDecoder.ResolveString(512102072), StringDecoder.ResolveString(513147143), thisType)
                        If typeNumber <> String.Empty AndAlso IsNumeric(typeNumber) Then
                            ' The step defaults to 1 when unset.
                            Dim nextNumber As Double = CDbl(typeNumber) + _setup.GetKeyValueInt(StringDecoder.ResolveString(512101240), StringDecoder.ResolveString(513147143), thisType, 1)
                            typeNumber = nextNumber.ToString.PadLeft(typeNumber.Length, "0"c)
                            _setup.SetKeyValuePair(StringDecoder.ResolveString(512102072), typeNumber, StringDecoder.ResolveString(513147143), thisType)
                        End If
                    Next
                Next

                '// finalise the html code for transfer
                _logBuilder.AppendLine(StringDecoder.ResolveString(512101141))
                ' The closing pair of lines is appended twice, each followed by a blank line.
                _logBuilder.AppendLine(StringDecoder.ResolveString(512101126))
                _logBuilder.AppendLine()
                _logBuilder.AppendLine(StringDecoder.ResolveString(512101141))
                _logBuilder.AppendLine(StringDecoder.ResolveString(512101126))
                _logBuilder.AppendLine()

                ' watermark is applied now
                UpdateProgress(0)

                ' The progress window is shown owned by the form but not modal, so the wait loop
                ' below keeps running.
                _loadProgress.Label_ProgressText.Text = LocalizedResources.gn()
                _loadProgress.Show(Me)

                ' GetTempFileName creates an empty file with a unique name and returns its path.
                ' WriteAllText below overwrites that file.
                Dim tempOutFileName As String = My.Computer.FileSystem.GetTempFileName
                ' The command line wraps the temp file path between two resolved strings.
                Dim tempOutFileCommand As String = StringDecoder.ResolveString(512101178) & tempOutFileName & StringDecoder.ResolveString(512101405)

                ' The command and the whole script are echoed to the output panel between two
                ' marker lines.
                Me.AddOutputEntry(StringDecoder.ResolveString(512101073), OutputTarget.Warning)
                Me.AddOutputEntry(tempOutFileCommand, OutputTarget.Warning)
                Me.AddOutputEntry(_logBuilder.ToString, OutputTarget.Warning)
                Me.AddOutputEntry(StringDecoder.ResolveString(512101073), OutputTarget.Warning)

                ' Encoding.ASCII writes any character outside ASCII as a question mark. The False
                ' argument replaces the file's contents instead of appending.
                My.Computer.FileSystem.WriteAllText(tempOutFileName, _logBuilder.ToString, False, System.Text.Encoding.ASCII)

                ' preview_pp is a simulated percentage. It is driven by elapsed ticks, not by the
                ' process's real progress.
                Dim preview_pp As Integer = 0

                Try
                    ' Shell returns the process ID, which the loop below polls. The window is
                    ' hidden, so the only sign of progress is the timed bar. A script that cannot
                    ' be started ends the wait like one that has exited.
                    Dim processId As Integer = Shell(tempOutFileCommand, AppWinStyle.Hide)
                    ' GetProcessById throws once the process has exited. The loop therefore ends
                    ' through the Catch below, not through its condition.
                    Do While Process.GetProcessById(processId) IsNot Nothing
                        UpdateProgress(preview_pp)

                        Dim incrementXValue As Integer = 0
                        ' Steps shrink as the bar climbs: 5 below 40, 3 below 60, 2 below 75, 1
                        ' below 98, then 0. The bar stalls at 98 until the process ends.
                        If preview_pp < 98 Then incrementXValue = 1
                        If preview_pp < 75 Then incrementXValue = 2
                        If preview_pp < 60 Then incrementXValue = 3
                        If preview_pp < 40 Then incrementXValue = 5

                        ' Sleeps grow as the bar climbs. From 0 the bar reaches 40 after 8 ticks
                        ' of 50 ms, 61 after 7 ticks of 100 ms, 75 after 7 ticks of 150 ms, and 98
                        ' after 23 ticks of 200 ms, about 6.75 seconds in all.
                        Dim sleepMultiplier As Integer = 5
                        If preview_pp < 98 Then sleepMultiplier = 4
                        If preview_pp < 75 Then sleepMultiplier = 3
                        If preview_pp < 60 Then sleepMultiplier = 2
                        If preview_pp < 40 Then sleepMultiplier = 1

                        preview_pp += incrementXValue

                        Thread.Sleep(50 * sleepMultiplier)

                    Loop

                Catch getpidex As Exception
                    ' The exception is the normal end of the wait, so nothing is logged.
                    getpidex = getpidex

                End Try

                ' for each output file whose name was shortened, rename it back
                For Each thisKey As String In _pendingFiles
                    ' optionJOB records whether the first rename succeeded, which decides whether
                    ' the retry runs.
                    Dim optionJOB As Boolean = False
                    Try
                        ' The EasyGetFile path before the separator is renamed to the text
                        ' starting four characters after the separator begins. That offset must
                        ' match the separator's length.
                        renameFileSafe(thisKey.Substring(0, thisKey.IndexOf(StringDecoder.ResolveString(512101581))), thisKey.Substring(thisKey.IndexOf(StringDecoder.ResolveString(512101581)) + 4))
                        optionJOB = True
                    Catch exb As Exception

                        ' A failed first attempt logs both names and the exception, then falls
                        ' through to the retry.
                        WriteLogLine(StringDecoder.ResolveString(512101101) & thisKey.Substring(0, thisKey.IndexOf(StringDecoder.ResolveString(512101581))))
                        WriteLogLine(StringDecoder.ResolveString(512101008) & thisKey.Substring(thisKey.IndexOf(StringDecoder.ResolveString(512101581)) + 4))

                        Me.LogException(exb, StringDecoder.ResolveString(512101049))
                    End Try

                    If optionJOB = False Then
                        Try
                            ' One retry follows after a 500 ms pause. If it also fails, both names
                            ' are logged again and the entry is left as it was.
                            Thread.Sleep(500)
                            renameFileSafe(thisKey.Substring(0, thisKey.IndexOf(StringDecoder.ResolveString(512101581))), thisKey.Substring(thisKey.IndexOf(StringDecoder.ResolveString(512101581)) + 4))

                        Catch exb As Exception
                            WriteLogLine(StringDecoder.ResolveString(512101042))
                            WriteLogLine(StringDecoder.ResolveString(512101101) & thisKey.Substring(0, thisKey.IndexOf(StringDecoder.ResolveString(512101581))))
                            WriteLogLine(StringDecoder.ResolveString(512101008) & thisKey.Substring(thisKey.IndexOf(StringDecoder.ResolveString(512101581)) + 4))

                            Me.LogException(exb, StringDecoder.ResolveString(512100948))
                        End Try
                    End If

                Next

                ' close the progress
                UpdateProgress(100)
                ' The bar is set to 100 and the window hidden once every pending rename has been
                ' attempted.
                _loadProgress.Hide()

                ' The temporary script file is deleted; a failed delete is ignored.
                If My.Computer.FileSystem.FileExists(tempOutFileName) Then
                    Try
                        My.Computer.FileSystem.DeleteFile(tempOutFileName)
                    Catch exbp As Exception
                    End Try
                End If
                ' Both are cleared here and appended to during saving without being cleared at the
                ' start. A cancelled run leaves them filled for the next run.
                _logBuilder.Clear()
                _pendingFiles.Clear()


                '///////////////////////////////
                '// blog upload goes here
                '///////////////////////////////
                If _setup.GetKeyValue(StringDecoder.ResolveString(513160937), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                    ' The blog upload needs the flag for the restored type plus non-empty server
                    ' and user values. Otherwise it is skipped silently.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(512105735), StringDecoder.ResolveString(512105065), _selectedOutputType) <> String.Empty AndAlso _setup.GetKeyValue(StringDecoder.ResolveString(512105909), StringDecoder.ResolveString(512105065), _selectedOutputType) <> String.Empty Then

                        UpdateProgress(0)

                        _loadProgress.Label_ProgressText.Text = LocalizedResources.nv()
                        _loadProgress.Show(Me)

                        ' The server path is read from the restored output type's settings.
                        Dim serverPath As String = _setup.GetKeyValue(StringDecoder.ResolveString(512105735), StringDecoder.ResolveString(512105065), _selectedOutputType)

                        ' The first four characters are compared case-sensitively. A server value
                        ' shorter than four characters makes Substring throw; the outer Catch then
                        ' logs it, which also skips the FTP step.
                        If serverPath.Substring(0, 4) <> StringDecoder.ResolveString(512100942) Then
                            ' add missing bit in file path
                            serverPath = StringDecoder.ResolveString(512100929) & serverPath
                        End If
                        ' go look up password if needed
                        Dim ftpPassword As String = _setup.DecryptString(_setup.GetKeyValue(StringDecoder.ResolveString(512105813), StringDecoder.ResolveString(512105065), _selectedOutputType))
                        ' An empty decrypted password triggers a prompt. A cancelled prompt
                        ' returns an empty string, which is passed on as the password.
                        If ftpPassword = String.Empty Then
                            ' ask user for password
                            ftpPassword = InputBox(LocalizedResources.ns(), LocalizedResources.nt())
                        End If

                        ' The endpoint is the server path followed by a resolved suffix.
                        Dim ftpSocket As JoeBlogs.WordPressWrapper = New JoeBlogs.WordPressWrapper(serverPath & StringDecoder.ResolveString(512100983), _setup.GetKeyValue(StringDecoder.ResolveString(512105909), StringDecoder.ResolveString(512105065), _selectedOutputType), ftpPassword)

                        ' loop the files to go out
                        Try

                            ' The upload counter starts at 1, so it equals the number of files
                            ' sent so far.
                            Dim uploadIndex As Integer = 1
                            ' Progress is index / count * 100, rounded by CInt. With 3 files it
                            ' shows 33, 67 and 100. The first failed upload ends the rest, and the
                            ' Catch shows the error.
                            For Each uploadFile As String In _outputFiles

                                ' The remote name is the text after the last match of the first
                                ' marker. The last argument is a resolved prefix plus the text
                                ' after the last match of a second marker.
                                ftpSocket.UploadFile(uploadFile, uploadFile.Substring(uploadFile.LastIndexOf(StringDecoder.ResolveString(512104928)) + 1), True, StringDecoder.ResolveString(512100961) & uploadFile.Substring(uploadFile.LastIndexOf(StringDecoder.ResolveString(513255316)) + 1))
                                UpdateProgress(CInt(uploadIndex / _outputFiles.Count * 100))

                                uploadIndex += 1

                            Next

                        Catch exbp2 As Exception
                            ' The exception message is shown in a stop dialog, and the remaining
                            ' files are not sent.
                            MessageBox.Show(exbp2.Message, LocalizedResources.ms(), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        End Try

                        ' The progress window is hidden whether or not the uploads succeeded.
                        _loadProgress.Hide()
                    End If
                End If

                ' Runs after the blog step, using the same restored _selectedOutputType settings, but sending
                ' the files collected at 501.
                If _setup.GetKeyValue(StringDecoder.ResolveString(513149133), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                    '///////////////////////////////////////
                    ' FTP / FTPS upload
                    '//////////////////////////////////////
                    Try

                        ' set up for Ftp sending...
                        _loadProgress.Label_ProgressText.Text = LocalizedResources.gu()
                        ' The same progress window is reused, with its text changed for the FTP
                        ' step.
                        _loadProgress.Show(Me)
                        UpdateProgress(0)

                        Dim MyFtp As New EnterpriseDT.Net.Ftp.SecureFTPConnection

                        ' *LICENSE*
                        MyFtp.LicenseOwner = StringDecoder.ResolveString(512100886)
                        MyFtp.LicenseKey = StringDecoder.ResolveString(512100864)

                        ' Explicit SSL/TLS
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149220), StringDecoder.ResolveString(512105065), _selectedOutputType) = StringDecoder.ResolveString(513152454) Then
                            ' Explicit FTPS with automatic server validation is used only when
                            ' this type's flag is on. Otherwise the connection keeps the library's
                            ' default protocol.
                            MyFtp.Protocol = EnterpriseDT.Net.Ftp.FileTransferProtocol.FTPSExplicit
                            MyFtp.ServerValidation = EnterpriseDT.Net.Ftp.SecureFTPServerValidationType.Automatic
                        End If

                        ' Every connection value is read from the restored output type's settings.
                        MyFtp.ServerAddress = _setup.GetKeyValue(StringDecoder.ResolveString(512106253), StringDecoder.ResolveString(512105065), _selectedOutputType)
                        ' CInt throws on an empty or non-numeric port. The Catch below shows that
                        ' as an FTP error.
                        MyFtp.ServerPort = CInt(_setup.GetKeyValue(StringDecoder.ResolveString(512106006), StringDecoder.ResolveString(512105065), _selectedOutputType))
                        MyFtp.UserName = _setup.GetKeyValue(StringDecoder.ResolveString(512106218), StringDecoder.ResolveString(512105065), _selectedOutputType)
                        ' The stored password is decrypted here and decrypted again below, only to
                        ' decide whether to prompt.
                        MyFtp.Password = _setup.DecryptString(_setup.GetKeyValue(StringDecoder.ResolveString(512106115), StringDecoder.ResolveString(512105065), _selectedOutputType))
                        MyFtp.ServerDirectory = _setup.GetKeyValue(StringDecoder.ResolveString(512106052), StringDecoder.ResolveString(512105065), _selectedOutputType)

                        ' When the stored value decrypts to empty, the user is prompted and the
                        ' answer replaces the password.
                        If _setup.DecryptString(_setup.GetKeyValue(StringDecoder.ResolveString(512106115), StringDecoder.ResolveString(512105065), _selectedOutputType)) = String.Empty Then
                            ' ask user for password
                            MyFtp.Password = InputBox(LocalizedResources.gr(), LocalizedResources.gs())
                        End If

                        ' Connect sits outside the inner Try. A failed connection skips Close and
                        ' goes straight to the outer Catch.
                        MyFtp.Connect()
                        Try

                            ' The same stored directory is set as ServerDirectory and then changed
                            ' into explicitly after connecting.
                            MyFtp.ChangeWorkingDirectory(_setup.GetKeyValue(StringDecoder.ResolveString(512106052), StringDecoder.ResolveString(512105065), _selectedOutputType))

                            Dim uploadIndex As Integer = 1
                            For Each uploadFile As String In _watermarkFiles
                                ' Each file is stored under its local file name in the current
                                ' remote directory.
                                MyFtp.UploadFile(uploadFile, uploadFile.Substring(uploadFile.LastIndexOf(StringDecoder.ResolveString(512104928)) + 1))
                                ' Progress is the share of files sent: with 4 files it shows 25,
                                ' 50, 75 and 100.
                                UpdateProgress(CInt(uploadIndex / _watermarkFiles.Count * 100))
                                uploadIndex += 1
                            Next

                        Finally
                            ' The Finally closes the connection even when an upload throws. The
                            ' exception then reaches the outer Catch.
                            MyFtp.Close()
                        End Try

                    Catch ex As Exception
                        ' The localized prefix is shown together with the exception message.
                        MessageBox.Show(LocalizedResources.gp() & ex.Message, LocalizedResources.gq(), MessageBoxButtons.OK)
                    End Try
                    _loadProgress.Hide()

                End If


            Catch exb As Exception
                ' Logs any failure from the whole run. Execution then falls through to Label_end
                ' like a normal finish.
                Me.LogException(exb, StringDecoder.ResolveString(512100905))
            End Try

Label_end:

            '// send the newly saved images to the external apps
            Try

                ' Runs on every path: after a normal run, after a cancel, and after a logged
                ' failure.
                EnableControls()

                ' With CheckBox2 unchecked, every type's counter is reset from the snapshot taken
                ' at the start, which undoes this run's increments.
                If GetCheckBox2().Checked = False Then
                    For Each typeNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                        Dim thisType As String = typeNode(StringDecoder.ResolveString(512103613)).InnerText
                        _setup.SetKeyValuePair(StringDecoder.ResolveString(512102072), _setup.GetKeyValue(StringDecoder.ResolveString(512102046), StringDecoder.ResolveString(513147143), thisType), StringDecoder.ResolveString(513147143), thisType)
                    Next
                End If

                ' The text box shows the counter of the type matching _selectedWatermark, read
                ' after any restore above.
                For Each typeNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
                    Dim checkAndSet As String = typeNode(StringDecoder.ResolveString(512103613)).InnerText
                    ' The match is case-insensitive. When no type matches _selectedWatermark, the text box
                    ' is left as it was.
                    If checkAndSet.ToLower = _selectedWatermark.ToLower Then GetTextBox1().Text = _setup.GetKeyValue(StringDecoder.ResolveString(512102072), StringDecoder.ResolveString(513147143), checkAndSet)
                Next

                For Each outputTypeNode As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105065))
                    Dim thisOutputType As String = outputTypeNode(StringDecoder.ResolveString(512103613)).InnerText
                    ' A destination folder is opened only when CheckBox86 is checked, the type is
                    ' enabled, its folder setting is non-empty and the folder exists.
                    If GetCheckBox86().Checked AndAlso _setup.GetKeyValue(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(512105065), thisOutputType) = StringDecoder.ResolveString(513152454) Then
                        If _setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), thisOutputType) <> String.Empty Then
                            If My.Computer.FileSystem.DirectoryExists(_setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), thisOutputType)) = True Then
                                ' Process.Start with a folder path opens that folder in the
                                ' system's file browser.
                                Process.Start(_setup.GetKeyValue(StringDecoder.ResolveString(512105035), StringDecoder.ResolveString(512105065), thisOutputType))
                            End If
                        End If
                    End If
                Next

            Catch exbp As Exception
                ' A failure here is only logged. The preview below still runs.
                Me.LogException(exbp, StringDecoder.ResolveString(512100898))
                exbp = exbp
            End Try

            ' if live preview on could render here
            renderPreviewOfWatermarkImage()

        End Sub

#End Region

    End Class
End Namespace
