' Runs the batch triggered by the Start button: it validates the trial period and the settings,
' gathers the source files, then writes a watermarked copy of each file for every active command.
' Settings are read from and written to the XML nodes under /appSettings/watermarks and
' /appSettings/commands through sharedAppSettingsOptions. Within each file, a command's image is
' loaded, optionally rotated and resized, marked, shown, and saved in the chosen format. Counter
' watermarks advance once per file, and their start values are restored afterwards unless the user
' keeps the results. The shared stopNow flag doubles as a running marker and a cancel request, and
' the p_cswitvs semaphore is held for the whole run.
Imports WatermarkImage.WatermarkImage_GlobalConstants
Imports System.Collections.ObjectModel
Imports System.Drawing.Imaging


Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form


#Region " Main Code "

    ''' <summary>Code to execute when [START] button gets clicked.</summary>
    Private Sub StartButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        'Verify if we can use the trialware.
        If Not Me.InDesigner Then
            ' The install date is stored encrypted in the per-user settings under a Base64-encoded
            ' key, and it is decrypted before parsing. If the setting is missing, the decrypted
            ' empty string reaches DateTime.Parse, which throws.
            Dim EvalDateInString As String = Me.Decrypt(GetSetting("WatermarkImage", "Evaluation", Me.Base64Encode("InstallDate"), String.Empty))
            Dim EvalDate As New DateTime
            EvalDate = DateTime.Parse(EvalDateInString)
            ' The evaluation window is eleven days from the install date. For a run twelve days
            ' after install, install plus 11 days is earlier than now, so the store page opens and
            ' nothing is processed. On day ten the check passes.
            If EvalDate.AddDays(11) < DateTime.Now Then
                System.Diagnostics.Process.Start("https://store.example/watermark-image")
                Return
            End If
        End If

        'Do we have at least one watermark defined.
        If Me.WatermarkList_ListBox.Items.Count = 0 Then
            ' The caution text carries an EnterpriseSuite marker, which is replaced by line breaks
            ' before it is displayed. The same pattern is used for every dialog below.
            MessageBox.Show(MessageBoxCautionMessage.Replace(EnterpriseSuite, vbCrLf), CautionMessage, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return
        End If


        'Do we have an import directory specified
        If Me.sharedAppSettingsOptions.GetNodeInnerText("directory", "/appSettings/commands", AsDirectory) = String.Empty Then
            ' Every command reads its source directory from the "directory" setting of the
            ' AsDirectory entry. If that setting is empty, the run stops before any file is
            ' gathered.
            MessageBox.Show(MessageBoxCautionMessageII.Replace(EnterpriseSuite, vbCrLf), CautionMessage, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return
        End If


        'Check for mandatory inputs
        For Each nodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/watermarks")
            Dim commandCode As String
            commandCode = nodeItem.Item("description").InnerText
            ' Only enabled watermarks are validated. Disabled ones may be incomplete without
            ' blocking the run.
            If Me.sharedAppSettingsOptions.GetNodeInnerText("enabled", "/appSettings/watermarks", commandCode) = "1" Then


                ' An enabled watermark must be of at least one kind: image, text, date or counter.
                ' If all four flags differ from "1", the whole run is refused.
                If Me.sharedAppSettingsOptions.GetNodeInnerText("isImage", "/appSettings/watermarks", commandCode) <> "1" AndAlso Me.sharedAppSettingsOptions.GetNodeInnerText("isText", "/appSettings/watermarks", commandCode) <> "1" AndAlso Me.sharedAppSettingsOptions.GetNodeInnerText("isDate", "/appSettings/watermarks", commandCode) <> "1" AndAlso Me.sharedAppSettingsOptions.GetNodeInnerText("isCounter", "/appSettings/watermarks", commandCode) <> "1" Then
                    MessageBox.Show(MessageBoxCautionMessageIII.Replace(EnterpriseSuite, vbCrLf), CautionMessage, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return
                End If


                ' Image watermarks also need a file path. Text, date and counter kinds have no
                ' equivalent required field checked here.
                If Me.sharedAppSettingsOptions.GetNodeInnerText("isImage", "/appSettings/watermarks", commandCode) = "1" Then
                    If Me.sharedAppSettingsOptions.GetNodeInnerText("imageFile", "/appSettings/watermarks", commandCode) = String.Empty Then
                        MessageBox.Show(MessageBoxCautionMessageIV.Replace(EnterpriseSuite, vbCrLf), CautionMessage, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return
                    End If
                End If

            End If
        Next

        ' The "LastRunStarted" flag is written to the registry before processing starts. It is
        ' written even when this click turns out to be a cancel request below.
        Me.setHKEYValueString("LastRunStarted", "1")

        ' stopNow is True while a run is in progress. The Application.DoEvents calls inside the
        ' loop let a second click on the button re-enter this handler. That second click clears
        ' the flag and returns, and the running loop sees False and ends.
        If Me.stopNow = True Then
            Me.stopNow = False
            Me.StartButton.Text = ThreadStopped
            Return
        End If

        'Reread command options file
        Me.Sync()

        ' The list is created only when absent, so findImageFiles adds to whatever collection
        ' already exists on the form.
        If Me.filesList Is Nothing Then Me.filesList = New Collection(Of String)

        'List Images
        If Not Me.sharedAppSettingsOptions.GetNode("/appSettings/commands") Is Nothing Then
            ' Each command entry contributes its own set of files, found through findImageFiles
            ' using the command's description as its key.
            For Each NodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/commands")
                Me.findImageFiles(NodeItem.Item("description").InnerText)
            Next
        End If

        'List files to process
        Me.doWriteNoRedirect()

        ' Pumps pending window messages so the form repaints after the file search and before the
        ' dialog or status text change.
        Application.DoEvents()

        ' An empty file list only produces a warning. Execution continues, and the file loop then
        ' simply runs zero times.
        If Me.filesList Is Nothing OrElse Me.filesList.Count = 0 Then
            MessageBox.Show(MessageBoxCautionMessageV.Replace(EnterpriseSuite, vbCrLf), CautionMessage, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If

        Me.StartButton.Text = ThreadProcessing


        Application.DoEvents()

        ' Blocks until the p_cswitvs semaphore is free. It is released in the final Try after
        ' processing, including when the main Try ends through an exception.
        Me.p_cswitvs.WaitOne()


        Try
            Me.ConfigureWatermarkImageThread()

            'Report Status
            Me.StartButton.Text = ThreadModifyingWatermarkImage

            'Set Flag 
            Me.stopNow = True

            'Refresh Status
            Dim currentIndex As Integer = 0
            Dim lastExt As String = String.Empty
            ' The progress bar counts source files, not file-and-command pairs. Value is set to
            ' the zero-based index before each file, so the bar never reaches Maximum inside the
            ' loop.
            Me.Pbar1.Maximum = Me.filesList.Count

            ' These flags limit each kind of dialog to one appearance per run. Later failures of
            ' the same kind go only to the trace output.
            Dim HasShownErrorMessage1 As Boolean = False
            Dim HasShownErrorMessage2 As Boolean = False
            Dim trialTextLayout As WatermarkTextRenderer.TextLayout

            'Remember the start values of the watermarks
            For Each NodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/watermarks")
                ' Copies each watermark's current value into initialValue, so the counters can be
                ' reset after the run when results are not kept.
                Dim n_ame As String = NodeItem.Item("description").InnerText
                Me.sharedAppSettingsOptions.SetNodeInnerText("initialValue", Me.sharedAppSettingsOptions.GetNodeInnerText("value", "/appSettings/watermarks", n_ame), "/appSettings/watermarks", n_ame)
            Next

            ' Each entry in filesList encodes a source path followed by a BackupExt1 separator and
            ' a suffix. The split below separates them.
            For Each SourceFilePath As String In Me.filesList

                Dim arrSplitfilename() As String

                arrSplitfilename = New [String]() {BackupExt1}
                Me.BackupExt = String.Empty

                ' An entry needs at least one BackupExt1 separator. Without one, element 1 does
                ' not exist, the exception reaches the outer Catch, and the remaining files are
                ' not processed.
                arrSplitfilename = SourceFilePath.Split(arrSplitfilename, System.StringSplitOptions.None)
                SourceFilePath = arrSplitfilename(0)

                ' ALA_File1Name takes the text after the last BackupExt3 occurrence. If BackupExt3
                ' is absent, LastIndexOf returns -1 and the whole path is taken.
                Me.ALA_File1Name = SourceFilePath.Substring(SourceFilePath.LastIndexOf(BackupExt3) + 1)

                Me.ALA_File1Ext = SourceFilePath
                ' The part after the separator is kept in the form-level BackupExt field for later
                ' use by other members.
                Me.BackupExt = arrSplitfilename(1)


                'Report Status
                Me.Pbar1.Value = currentIndex
                ' currentIndex becomes one-based after this increment. That value is shown in the
                ' status label after each command.
                currentIndex = currentIndex + 1

                'Cancel Request
                If Me.stopNow = False Then
                    ' A second click on Start has cleared stopNow, so the run is wound down and
                    ' the remaining files are skipped.
                    Me.EndProcessing()
                    Exit For
                End If


                'Sub Loop
                For Each nodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/commands")
                    Dim cmdcode As String
                    cmdcode = nodeItem.Item("description").InnerText
                    ' Only commands whose "active" setting is "1" produce output. An inactive
                    ' command leaves the file untouched for that command.
                    If Me.sharedAppSettingsOptions.GetNodeInnerText("active", "/appSettings/commands", cmdcode) = "1" Then


                        'Load (And Validate to a point) The Graphic Image
                        Dim IsValidedJob As Boolean = True

                        ' Unless overwriting is enabled, the command is skipped for this file when
                        ' its destination, computed by ALB_File2Ext, already exists.
                        If Me.sharedAppSettingsOptions.GetNodeInnerText("overwrite", "/appSettings/commands", cmdcode, 0) <> 1 AndAlso My.Computer.FileSystem.FileExists(Me.ALB_File2Ext(SourceFilePath, cmdcode)) Then IsValidedJob = False

                        Dim ALB_GraphicImage As Image = Nothing

                        If IsValidedJob = True Then

                            Try

                                'Load Image into a Graphic Object
                                ALB_GraphicImage = Image.FromFile(SourceFilePath)

                                ' The DPI values are reset for every load, so a failed read leaves
                                ' 0 rather than the previous file's resolution. The JPEG path
                                ' later turns 0 into 72.
                                ALB_ImageDPI_Horizontal = 0.0
                                ALB_ImageDPI_Vertical = 0.0
                                Try
                                    ALB_ImageDPI_Horizontal = ALB_GraphicImage.HorizontalResolution
                                    ALB_ImageDPI_Vertical = ALB_GraphicImage.VerticalResolution
                                Catch ex As Exception

                                End Try
                                ' Image.FromFile keeps the source file locked until the image is
                                ' disposed. That is why the image is released once its pixels have
                                ' been copied.
                                Me.ALB_Output_Trace(BackupLoadSource + SourceFilePath, TraceType.Information)

                            Catch errOutOfMemoryException As OutOfMemoryException

                                ' The out-of-memory dialog is skipped in console mode and after
                                ' its first showing. The failure is always traced as a warning.
                                If Not HasShownErrorMessage1 And Not IsConsoleMode Then
                                    MessageBox.Show(MessageBoxCautionMessageVI.Replace(EnterpriseSuite, vbCrLf) & vbCrLf & SourceFilePath & vbCrLf & BackupHowToFix & vbCrLf & BackupHowToFix1, CautionMessage, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                End If

                                HasShownErrorMessage1 = True
                                IsValidedJob = False
                                Me.ALB_Output_Trace(MessageBoxCautionMessageVI & vbCrLf & SourceFilePath & vbCrLf & BackupHowToFix, TraceType.Warning)

                            Catch errFileNotFoundException As System.IO.FileNotFoundException
                                ' A missing source file is only traced, with no dialog, and the
                                ' command is skipped for this file.
                                Me.ALB_Output_Trace(MessageBoxCautionMessageVI & vbCrLf & SourceFilePath & vbCrLf & BackupHowToFixFileNotFound, TraceType.Warning)
                                IsValidedJob = False
                            Catch ex As Exception
                                ' Any other load failure writes a warning, a stack trace header
                                ' and the exception itself, then skips the command.
                                Me.ALB_Output_Trace(MessageBoxCautionMessageVI & vbCrLf & SourceFilePath, TraceType.Warning)
                                Me.ALB_Output_Trace(FullStackTrace & vbCrLf, TraceType.Critical)
                                Me.ALB_Output_Trace(ex)
                                IsValidedJob = False
                            End Try

                        End If


                        If IsValidedJob Then

                            'Verify if Source and Destination File name is exactly the same
                            If LCase(Me.ALB_File2Ext(SourceFilePath, cmdcode)) = LCase(SourceFilePath) Then
                                ' Writing over the source would overwrite the still-locked
                                ' original. The comparison is case-insensitive, so "A.JPG" and
                                ' "a.jpg" are treated as the same path.
                                IsValidedJob = False
                                If Not HasShownErrorMessage2 Then MessageBox.Show(MessageBoxCautionMessageVIII.Replace(EnterpriseSuite, vbCrLf) & vbCrLf & SourceFilePath & vbCrLf & BackupHowToFix1, CautionMessageII, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                Me.ALB_Output_Trace(MessageBoxCautionMessageVIII.Replace(EnterpriseSuite, vbCrLf) & vbCrLf & SourceFilePath, TraceType.Critical)
                                HasShownErrorMessage2 = True
                            End If

                        End If

                        ' An empty destination name means ALB_File2Ext produced no target for this
                        ' command, so nothing is written. This check runs even when loading was
                        ' skipped.
                        If Me.ALB_File2Ext(SourceFilePath, cmdcode) = String.Empty Then
                            IsValidedJob = False
                        End If


                        If IsValidedJob Then


                            Try
                                '----------------------------------------------------------------
                                'Add Watermark
                                '----------------------------------------------------------------

                                Dim ALB_image_PropertyBackup() As PropertyItem = ALB_GraphicImage.PropertyItems

                                'Load Image into a Graphic Object
                                ALC_GraphicImage = New Bitmap(ALB_GraphicImage)
                                ' DoEvents keeps the window responsive between the costly image
                                ' steps and lets a cancel click be received.
                                Application.DoEvents()

                                '''Rotate the image 
                                If Me.sharedAppSettingsOptions.GetNodeInnerText("autoRotate", "/appSettings/commands", cmdcode, 0) = 1 Then
                                    ' Rotation works on the property items captured before the
                                    ' copy. The original image's EXIF data stays available after
                                    ' ALB_GraphicImage is released.
                                    Me.ALA_FindNorth(ALB_image_PropertyBackup)
                                End If

                                '''Resize before the watermarks
                                If Me.sharedAppSettingsOptions.GetNodeInnerText("resize", "/appSettings/commands", cmdcode) = "1" And Me.sharedAppSettingsOptions.GetNodeInnerText("resizeFirst", "/appSettings/commands", cmdcode) = "1" Then
                                    ' With resizeFirst set, the image is scaled before the
                                    ' watermarks are drawn, so the watermark sizes relate to the
                                    ' output dimensions. The defaults are 1024 by 768 when width
                                    ' or height is unset.
                                    ALC_GraphicImage = Me.objALStartProcessWatermarkImage.ALA_ProcessWatermarksList(ALC_GraphicImage, Me.sharedAppSettingsOptions.GetNodeInnerText("width", "/appSettings/commands", cmdcode, 1024), Me.sharedAppSettingsOptions.GetNodeInnerText("height", "/appSettings/commands", cmdcode, 768), Me.sharedAppSettingsOptions.GetNodeInnerText("keepAspectRatio", "/appSettings/commands", cmdcode) = "1")
                                End If

                                ' The source image is released here, after its pixels were copied
                                ' into ALC_GraphicImage and its properties saved in
                                ' ALB_image_PropertyBackup. This frees the locked source before
                                ' saving.
                                Me.ALB_ReleaseImage(ALB_GraphicImage)

                                '''Trial version mark
                                If Not Me.InDesigner Or Not Me.IsRegistered Or Not Me.IsKeyValid Then
                                    ' The trial text goes at the bottom-right corner with a shadow
                                    ' effect. It is added whenever any one of the three conditions
                                    ' in the If holds.
                                    trialTextLayout.Position = WatermarkTextRenderer.TextPosition.BottomRight
                                    ALC_GraphicImage = Me.objALWatermarkText.ALA_AddTextWatermark(ALC_GraphicImage, "Watermark Image - Trial Version", 0, "Arial", Color.White.ToArgb(), -16777216, WatermarkTextRenderer.TextEffect.Shadow, 2, 100, trialTextLayout, 50, True, False, False, False, False)
                                End If

                                Application.DoEvents()

                                '''Resize after the watermarks
                                If Me.sharedAppSettingsOptions.GetNodeInnerText("resize", "/appSettings/commands", cmdcode) = "1" And Not Me.sharedAppSettingsOptions.GetNodeInnerText("resizeFirst", "/appSettings/commands", cmdcode) = "1" Then
                                    ' Without resizeFirst, scaling happens after marking, so the
                                    ' watermarks shrink or grow together with the image.
                                    ALC_GraphicImage = Me.objALStartProcessWatermarkImage.ALA_ProcessWatermarksList(ALC_GraphicImage, Me.sharedAppSettingsOptions.GetNodeInnerText("width", "/appSettings/commands", cmdcode, 1024), Me.sharedAppSettingsOptions.GetNodeInnerText("height", "/appSettings/commands", cmdcode, 768), Me.sharedAppSettingsOptions.GetNodeInnerText("keepAspectRatio", "/appSettings/commands", cmdcode) = "1")
                                End If

                                Application.DoEvents()

                                ''Display image 
                                If Me.DisplayImage_CheckBox.Checked Then
                                    ' A registry setting chooses which of three preview controls
                                    ' receives the image. Any value other than "0", "1" or "2"
                                    ' shows nothing.
                                    Me.ShowWorkDisplay()
                                    Dim latopInDirectoriesModeRadStr As String = Me.getHKEYValueString(SettingsStringx2063)
                                    If latopInDirectoriesModeRadStr = "0" Then
                                        ' The previous preview bitmap is disposed before it is
                                        ' replaced. The preview gets its own copy, so disposing
                                        ' ALC_GraphicImage later does not blank it.
                                        If Not Me.workDisplay_1.Image Is Nothing Then Me.workDisplay_1.Image.Dispose()
                                        If Not Me.workDisplay_1 Is Nothing Then Me.workDisplay_1.Image = New Bitmap(ALC_GraphicImage)
                                    ElseIf latopInDirectoriesModeRadStr = "1" Then
                                        If Not Me.workDisplay_2.Image Is Nothing Then Me.workDisplay_2.Image.Dispose()
                                        If Not Me.workDisplay_2 Is Nothing Then Me.workDisplay_2.Image = New Bitmap(ALC_GraphicImage)
                                    ElseIf latopInDirectoriesModeRadStr = "2" Then
                                        If Not Me.workDisplay_3.Image Is Nothing Then Me.workDisplay_3.Image.Dispose()
                                        If Not Me.workDisplay_3 Is Nothing Then Me.workDisplay_3.Image = New Bitmap(ALC_GraphicImage)
                                    End If
                                End If

                                ''Create the destination directory when it changes
                                If Not lastExt = Me.ALA_StoreFilepathFromIni(Me.ALB_File2Ext(SourceFilePath, cmdcode)) Then
                                    ' lastExt caches the last destination directory, so
                                    ' CreateDirectory runs only when the directory differs from
                                    ' the previous iteration. For example, ten files bound for the
                                    ' same folder create it once.
                                    lastExt = Me.ALA_StoreFilepathFromIni(Me.ALB_File2Ext(SourceFilePath, cmdcode))
                                    If Not lastExt = String.Empty Then
                                        My.Computer.FileSystem.CreateDirectory(lastExt)
                                    End If
                                End If

                                ' The format code is 0 for JPEG, 1 for PNG, 2 for TIFF, 3 for BMP
                                ' and 4 for GIF. When the setting is absent, the default is 0.
                                Dim finalImgExt As Integer = Me.sharedAppSettingsOptions.GetNodeInnerText("format", "/appSettings/commands", cmdcode, 0)
                                Dim ALC_SaveFailed As Boolean = False

                                ' With this box checked, the output format follows the source
                                ' extension instead of the command setting. An unrecognised
                                ' extension keeps the configured format.
                                If Me.JpegEncoder_CheckBox.Checked Then
                                    ' The extension is the text after the last BackupExt2,
                                    ' upper-cased, so it matches the constants regardless of case.
                                    ' For example, a name ending in jpeg maps to format 0 through
                                    ' BkJpeg.
                                    Dim ALC_Ext As String = SourceFilePath.Substring(SourceFilePath.LastIndexOf(BackupExt2) + 1)
                                    Dim ALC_Extb As String = ALC_Ext.ToUpper()
                                    Select Case ALC_Extb


                                        Case BKJpg
                                            finalImgExt = 0 'Jpg
                                            Exit Select

                                        Case BkJpeg
                                            finalImgExt = 0 'Jpg
                                            Exit Select

                                        Case BKjpe
                                            finalImgExt = 0 'Jpg
                                            Exit Select

                                        Case "JFIF"
                                            finalImgExt = 0 'Jpg
                                            Exit Select


                                        Case BkPng
                                            finalImgExt = 1 'Png
                                            Exit Select


                                        Case BkTiff
                                            finalImgExt = 2 'Tiff
                                            Exit Select

                                        Case BkTif
                                            finalImgExt = 2 'Tiff
                                            Exit Select

                                        Case BKBmp
                                            finalImgExt = 3 'Bmp
                                            Exit Select


                                        Case BkGif
                                            finalImgExt = 4 'gif
                                            Exit Select


                                    End Select
                                End If

                                ' A format code outside 0 to 4 matches no Case, so no file is
                                ' written for that command.
                                Select Case finalImgExt


                                    Case 0
                                        Dim propItem As System.Drawing.Imaging.PropertyItem

                                        ' When keepExif is on, every original tag is copied onto
                                        ' the new bitmap, and then orientation is forced to 1
                                        ' below. Pixels already rotated by ALA_FindNorth are not
                                        ' rotated again by viewers.
                                        If Me.sharedAppSettingsOptions.GetNodeInnerText("keepExif", "/appSettings/commands", cmdcode) = "1" Then
                                            For Each lProp As Drawing.Imaging.PropertyItem In ALB_image_PropertyBackup
                                                ALC_GraphicImage.SetPropertyItem(lProp)
                                                If Me.xResK_RButton.Checked And (lProp.Id = 282 Or lProp.Id = 283) Then
                                                    Dim lProp2 As System.Drawing.Imaging.PropertyItem = lProp
                                                    Dim lProp2Numer As Integer = BitConverter.ToInt32(lProp2.Value, 0)
                                                    Dim lProp2Denom As Integer = BitConverter.ToInt32(lProp2.Value, 4)
                                                    Dim lProp2Result As Double = CDbl(lProp2Numer / lProp2Denom)
                                                End If
                                            Next

                                            'Orientation
                                            propItem = ALC_GetPropertyItem()

                                            ' Tag 274 is the EXIF Orientation tag. Value 1 is
                                            ' stored as a little-endian unsigned short, bytes 1
                                            ' and 0, with type 3 and length 2.
                                            propItem.Id = 274
                                            Dim Value(1) As Byte
                                            Value(0) = 1
                                            Value(1) = 0
                                            propItem.Value = Value
                                            propItem.Len = 2
                                            propItem.Type = 3
                                            ALC_GraphicImage.SetPropertyItem(propItem)
                                            propItem = Nothing
                                        End If

                                        'Software
                                        propItem = ALC_GetPropertyItem()
                                        ' Tag 305 is the EXIF Software tag, type 2 ASCII. It is
                                        ' built from two constants around the running assembly
                                        ' version.
                                        propItem.Id = 305
                                        Dim swString As String = BackupSoftware + My.Application.Info.Version.ToString + BackupSoftware1
                                        Dim encoding As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
                                        propItem.Value = encoding.GetBytes(swString)
                                        ' Len uses the string's character count, which equals the
                                        ' ASCII byte count produced by GetBytes just above.
                                        propItem.Len = Len(swString)
                                        propItem.Type = 2
                                        ALC_GraphicImage.SetPropertyItem(propItem)
                                        propItem = Nothing

                                        'Width and Height resolutions
                                        'Rational 72/1
                                        If Not Me.xResK_RButton.Checked Then
                                            ' Without xResK selected, the horizontal and vertical
                                            ' resolution tags are set to 72/1 and the unit to
                                            ' inch. These tags are written whether or not keepExif
                                            ' was on.
                                            propItem = ALC_GetPropertyItem()
                                            propItem.Id = 282 '0x011A
                                            ' Value1(8) declares nine elements because VB bounds
                                            ' are inclusive. Len 8 covers the two 4-byte
                                            ' little-endian longs: numerator 72 (bytes 72,0,0,0)
                                            ' and denominator 1 (bytes 1,0,0,0).
                                            Dim Value1(8) As Byte
                                            Value1(0) = 72
                                            Value1(1) = 0
                                            Value1(2) = 0
                                            Value1(3) = 0
                                            Value1(4) = 1
                                            Value1(5) = 0
                                            Value1(6) = 0
                                            Value1(7) = 0
                                            propItem.Value = Value1
                                            propItem.Len = 8
                                            'Type   Value	      Description
                                            '2	   ASCII string	  8-bit bytes containing one or more ASCII strings, each terminated with a null. The string(s) itself cannot be null. The Len member in the PropertyItem structure contains the number of bytes in the string.
                                            '3	   Unsigned short 16-bit (2-byte) unsigned short.
                                            '4	   Unsigned long	  32-bit (4-byte) unsigned long.
                                            '5	   Unsigned rational 2 unsigned longs. The first long is the numerator and the second long expresses the denominator.
                                            '7	   Undefined array	Byte array of unspecified type.
                                            propItem.Type = 5
                                            ALC_GraphicImage.SetPropertyItem(propItem)
                                            propItem = Nothing

                                            propItem = ALC_GetPropertyItem()
                                            propItem.Id = 283 '0x011B
                                            ' The same byte array is reused for tag 283, the
                                            ' vertical resolution, with the same 72/1 rational.
                                            Value1(0) = 72
                                            Value1(1) = 0
                                            Value1(2) = 0
                                            Value1(3) = 0
                                            Value1(4) = 1
                                            Value1(5) = 0
                                            Value1(6) = 0
                                            Value1(7) = 0
                                            propItem.Value = Value1
                                            propItem.Len = 8
                                            propItem.Type = 5
                                            ALC_GraphicImage.SetPropertyItem(propItem)
                                            propItem = Nothing

                                            'Resolutions Unit
                                            'inch(0x0002)
                                            propItem = ALC_GetPropertyItem()
                                            ' Tag 296 is ResolutionUnit. The short value 2 means
                                            ' inches, which makes the 72/1 rationals read as 72
                                            ' DPI.
                                            propItem.Id = 296
                                            Dim Value3(1) As Byte
                                            Value3(0) = 2
                                            Value3(1) = 0
                                            propItem.Value = Value3
                                            propItem.Len = 2
                                            propItem.Type = 3
                                            ALC_GraphicImage.SetPropertyItem(propItem)
                                            propItem = Nothing
                                        End If


                                        'Write watermarks into the metadata
                                        For Each backupLProp As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/watermarks")
                                            Dim SuperMetaDataKey As String = backupLProp.Item("description").InnerText
                                            If Me.sharedAppSettingsOptions.GetNodeInnerText("enabled", "/appSettings/watermarks", SuperMetaDataKey) = "1" Then

                                                ' Only enabled watermarks flagged toMetaData = 1 are
                                                ' passed to ALA_GetPropertyItem, together with their
                                                ' configured metaDataId.
                                                If Me.sharedAppSettingsOptions.GetNodeInnerText("toMetaData", "/appSettings/watermarks", SuperMetaDataKey, 0) = 1 Then
                                                    Me.ALA_GetPropertyItem(ALB_image_PropertyBackup, Me.sharedAppSettingsOptions.GetNodeInnerText("metaDataId", "/appSettings/watermarks", SuperMetaDataKey))
                                                End If

                                            End If
                                        Next
                                        ' The backup is replaced with the bitmap's current tags,
                                        ' including the ones set above. Those tags are copied onto
                                        ' the resampled bitmap, which is the one actually saved.
                                        ALB_image_PropertyBackup = ALC_GraphicImage.PropertyItems

                                        ' JPEG quality comes from the command, with 90 as the
                                        ' default. It is passed to the encoder as its single
                                        ' parameter.
                                        Dim ALC_CmdJpegSave_JpegQuality As Integer = Me.sharedAppSettingsOptions.GetNodeInnerText("jpegQuality", "/appSettings/commands", cmdcode, 90) 'Quality to make the jpeg image settle in a file size
                                        'Set the encoder parameters for saving
                                        Dim CmdEncoderParameter_JpegQuality As Imaging.EncoderParameter = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, ALC_CmdJpegSave_JpegQuality)
                                        Dim CmdEncoderParameters_Jpeg As New System.Drawing.Imaging.EncoderParameters(1)
                                        CmdEncoderParameters_Jpeg.Param(0) = CmdEncoderParameter_JpegQuality

                                        'Set the image encoder for saving to Jpeg
                                        Dim CmdEncoderImageCodecInfo_Jpeg As Imaging.ImageCodecInfo = Nothing
                                        ' The codec list is scanned for the entry whose MimeType
                                        ' equals BackupJpegCodec. The loop variable is declared
                                        ' outside the For Each, so it keeps the matched entry
                                        ' after Exit For.
                                        Dim ALC_ImageCodecInfos() As System.Drawing.Imaging.ImageCodecInfo = Imaging.ImageCodecInfo.GetImageDecoders()

                                        'Get the Jpeg Codec.
                                        For Each CmdEncoderImageCodecInfo_Jpeg In ALC_ImageCodecInfos
                                            If CmdEncoderImageCodecInfo_Jpeg.MimeType = BackupJpegCodec Then
                                                Exit For
                                            End If
                                        Next
                                        ' The variable stays Nothing only when the codec list is
                                        ' empty. Exit Try then leaves the Try opened before the
                                        ' watermark steps, skipping the save, the disposal below
                                        ' and the saved-as trace.
                                        If CmdEncoderImageCodecInfo_Jpeg Is Nothing Then
                                            Exit Try
                                        End If

                                        Try
                                            ' A resolution of zero or below, from a failed or
                                            ' empty read at load time, falls back to 72 DPI.
                                            If ALB_ImageDPI_Horizontal <= 0 Then ALB_ImageDPI_Horizontal = 72
                                            If ALB_ImageDPI_Vertical <= 0 Then ALB_ImageDPI_Vertical = 72

                                            ' keepResolution defaults to 1, so the source DPI is
                                            ' preserved unless the command sets it to another
                                            ' value. Otherwise, 72 by 72 is used.
                                            If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                                ALC_GraphicImage.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                            Else
                                                ALC_GraphicImage.SetResolution(72, 72)
                                            End If
                                            ' The resampled copy gets its resolution applied
                                            ' explicitly on the next lines rather than relying on
                                            ' the copy constructor to carry it over.
                                            Dim ALC_GraphicImageResampled As Bitmap = New Bitmap(ALC_GraphicImage)
                                            If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                                ALC_GraphicImageResampled.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                            Else
                                                ALC_GraphicImageResampled.SetResolution(72, 72)
                                            End If

                                            ' The working image is disposed as soon as its copy
                                            ' exists, so only one full-size bitmap is held during
                                            ' the save.
                                            If Not ALC_GraphicImage Is Nothing Then ALC_GraphicImage.Dispose()
                                            ALC_GraphicImage = Nothing
                                            GC.Collect()

                                            ' Each tag is copied in its own Try, so a tag the
                                            ' bitmap rejects does not stop the remaining ones from
                                            ' being copied.
                                            If Not ALB_image_PropertyBackup Is Nothing Then
                                                For Each lProp As Drawing.Imaging.PropertyItem In ALB_image_PropertyBackup
                                                    Try
                                                        ALC_GraphicImageResampled.SetPropertyItem(lProp)
                                                    Catch ex As Exception

                                                    End Try
                                                Next
                                            End If


                                            ' ALC_failedSave starts True and is set False only
                                            ' when the first Save throws. The branch below, which
                                            ' copies the bitmap and saves again, runs only in that
                                            ' case.
                                            Dim ALC_failedSave As Boolean = True
                                            Try
                                                If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                                    ALC_GraphicImageResampled.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                                End If
                                                ' The JPEG is written to the path from ALB_File2Ext,
                                                ' using the codec and quality found above.
                                                ALC_GraphicImageResampled.Save(Me.ALB_File2Ext(SourceFilePath, cmdcode), CmdEncoderImageCodecInfo_Jpeg, CmdEncoderParameters_Jpeg)
                                            Catch ex As Exception
                                                ALC_failedSave = False
                                            End Try

                                            ' If the second attempt throws, the first copy is
                                            ' disposed and the exception is rethrown to the Catch
                                            ' below. That Catch marks the save as failed and
                                            ' traces it.
                                            If Not ALC_failedSave Then
                                                Dim ALC_GraphicImageResampled2 As Bitmap = New Bitmap(ALC_GraphicImageResampled)

                                                If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                                    ALC_GraphicImageResampled2.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                                End If
                                                Try
                                                    ALC_GraphicImageResampled2.Save(Me.ALB_File2Ext(SourceFilePath, cmdcode), CmdEncoderImageCodecInfo_Jpeg, CmdEncoderParameters_Jpeg)
                                                Catch
                                                    ALC_GraphicImageResampled.Dispose()
                                                    Throw
                                                Finally
                                                    If Not ALC_GraphicImageResampled2 Is Nothing Then ALC_GraphicImageResampled2.Dispose()
                                                    ALC_GraphicImageResampled2 = Nothing
                                                    GC.Collect()
                                                End Try
                                            End If

                                            ' After either save path, the resampled bitmap is
                                            ' disposed and collected. ALC_GraphicImage is already
                                            ' Nothing, so the disposal after the Select does
                                            ' nothing for JPEG.
                                            If Not ALC_GraphicImageResampled Is Nothing Then ALC_GraphicImageResampled.Dispose()
                                            ALC_GraphicImageResampled = Nothing
                                            GC.Collect()

                                        Catch ex As Exception
                                            ALC_SaveFailed = True
                                            Me.ALB_Output_Trace(ex)
                                        End Try

                                        Exit Select

                                    Case 1
                                        ' The PNG, TIFF, BMP and GIF cases save ALC_GraphicImage
                                        ' directly through the built-in GDI+ format. They do not
                                        ' copy EXIF tags and do not apply the 72 DPI fallback.
                                        If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                            ALC_GraphicImage.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                        End If
                                        ' The destination name comes from ALB_File2Ext, and
                                        ' ImageFormat.Png picks the encoder, whatever extension
                                        ' that name carries.
                                        ALC_GraphicImage.Save(Me.ALB_File2Ext(SourceFilePath, cmdcode), System.Drawing.Imaging.ImageFormat.Png)
                                        Exit Select


                                    Case 2
                                        If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                            ALC_GraphicImage.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                        End If
                                        ALC_GraphicImage.Save(Me.ALB_File2Ext(SourceFilePath, cmdcode), System.Drawing.Imaging.ImageFormat.Tiff)
                                        Exit Select


                                    Case 3
                                        If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                            ALC_GraphicImage.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                        End If
                                        ALC_GraphicImage.Save(Me.ALB_File2Ext(SourceFilePath, cmdcode), System.Drawing.Imaging.ImageFormat.Bmp)
                                        Exit Select


                                    Case 4
                                        If Me.sharedAppSettingsOptions.GetNodeInnerText("keepResolution", "/appSettings/commands", cmdcode, 1) = 1 Then
                                            ALC_GraphicImage.SetResolution(ALB_ImageDPI_Horizontal, ALB_ImageDPI_Vertical)
                                        End If
                                        ALC_GraphicImage.Save(Me.ALB_File2Ext(SourceFilePath, cmdcode), System.Drawing.Imaging.ImageFormat.Gif)
                                        Exit Select

                                End Select

                                ' The per-command working state is cleared, so the next command
                                ' reloads the source from disk rather than reusing this bitmap.
                                ALB_image_PropertyBackup = Nothing

                                ' Non-JPEG formats dispose their working bitmap here. In the JPEG
                                ' path it is already Nothing.
                                If Not ALC_GraphicImage Is Nothing Then ALC_GraphicImage.Dispose()
                                ALC_GraphicImage = Nothing
                                GC.Collect()

                                If Not ALC_SaveFailed Then Me.ALB_Output_Trace(BackupSavedAs + Me.ALB_File2Ext(SourceFilePath, cmdcode), TraceType.Information)

                            Catch Ex As Exception
                                Me.ALB_Output_Trace(Ex)
                            End Try

                        End If


                        ' The label shows the one-based file number over the total, for example 3
                        ' of 10, updated after each active command.
                        Me.CurrentItem_Label.Text = BackupImgWorkDisplay & currentIndex & BackupImgWorkDisplay1 & Me.filesList.Count & ControlChars.Cr
                        Application.DoEvents()


                        Try
                            ' ALB_GraphicImage may already have been released by ALB_ReleaseImage.
                            ' Disposal is wrapped in a Try, so a second dispose or a null failure
                            ' cannot stop the loop.
                            If Not ALB_GraphicImage Is Nothing Then ALB_GraphicImage.Dispose()
                            GC.Collect()
                        Catch ex As Exception

                        End Try


                    End If

                Next

                'Advance the numeric watermarks
                For Each nodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/watermarks")
                    ' Counters advance once per source file, after all commands have run on it.
                    ' Every file processed by the commands therefore carries the same counter
                    ' value.
                    Dim n_ame As String = nodeItem.Item("description").InnerText
                    Dim counterValue As String = Me.sharedAppSettingsOptions.GetNodeInnerText("value", "/appSettings/watermarks", n_ame)
                    ' Only numeric values advance. Text and date watermarks, whose value is
                    ' non-numeric or empty, are left unchanged.
                    If counterValue <> String.Empty AndAlso IsNumeric(counterValue) Then
                        ' The increment comes from the watermark's "increment" setting, defaulting
                        ' to 1 when unset.
                        Dim nextValue As Double = CDbl(counterValue) + Me.sharedAppSettingsOptions.GetNodeInnerText("increment", "/appSettings/watermarks", n_ame, 1)
                        ' The result is left-padded with zeros to the previous width. For example,
                        ' "007" plus 1 gives "008", while "099" plus 1 gives "100" and "999" plus
                        ' 1 gives "1000".
                        counterValue = nextValue.ToString().PadLeft(counterValue.Length, "0"c)
                        Me.sharedAppSettingsOptions.SetNodeInnerText("value", counterValue, "/appSettings/watermarks", n_ame)
                    End If
                Next

            Next


        Catch Ex As Exception
            Me.ALB_Output_Trace(Ex)
        Finally

        End Try


        Try
            ' This Try runs after the main loop whether it finished, was cancelled or threw. It
            ' frees p_cswitvs, taken before processing, and also releases p_cssem.
            Me.p_cswitvs.Release()
            Me.p_cssem.Release()
            Me.EndProcessing()

            ' Unless the results are kept, each counter's value is put back to the initialValue
            ' saved before the loop. Repeated runs then number from the same start.
            If Not Me.KeepImportResultsCheckBox.Checked Then

                'Restore the start values of the watermarks
                For Each nodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/watermarks")
                    Dim n_ame As String = nodeItem.Item("description").InnerText
                    Me.sharedAppSettingsOptions.SetNodeInnerText("value", Me.sharedAppSettingsOptions.GetNodeInnerText("initialValue", "/appSettings/watermarks", n_ame), "/appSettings/watermarks", n_ame)
                Next

            End If

            ' Only the watermark whose description matches LaunchThis, ignoring case, is echoed
            ' into the current-watermark box.
            For Each nodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/watermarks")
                Dim cmdcode As String
                cmdcode = nodeItem.Item("description").InnerText
                'We check if it is the current watermark
                If cmdcode.ToLower = LaunchThis.ToLower Then
                    Me.CurrentWatermark_TextBox.Text = Me.sharedAppSettingsOptions.GetNodeInnerText("value", "/appSettings/watermarks", cmdcode)
                End If
            Next

            'Open the directory if requested by the user.
            For Each nodeItem As Xml.XmlElement In Me.sharedAppSettingsOptions.GetNode("/appSettings/commands")
                Dim cmdcode As String
                cmdcode = nodeItem.Item("description").InnerText

                ' The check looks at each command's own directory setting but opens the path typed
                ' in imageDirectoryToBrowse_MemoEdit. It opens once for every command whose
                ' directory exists, while the box is checked.
                If Me.ThisEmptyChkBox.Checked AndAlso Me.sharedAppSettingsOptions.GetNodeInnerText("directory", "/appSettings/commands", cmdcode) <> String.Empty AndAlso My.Computer.FileSystem.DirectoryExists(Me.sharedAppSettingsOptions.GetNodeInnerText("directory", "/appSettings/commands", cmdcode)) = True Then
                    System.Diagnostics.Process.Start(Me.imageDirectoryToBrowse_MemoEdit.Text)
                End If
            Next

        Catch Ex As Exception
            ALB_Output_Trace(Ex)
        End Try

    End Sub

#End Region


End Class
End Namespace
