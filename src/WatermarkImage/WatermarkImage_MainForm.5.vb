Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits Form


#Region "global variables"

    Private bFormNagged As Boolean
    Private lNumberOfStarts As Long
    Private rRegistry As RegistryHelper
    Private tAddWatermarkThread As Threading.Thread
    Private tFilesMonitorThread As Threading.Thread
    Private Shared semThumbnailBuilder As Threading.Semaphore
    Private Shared semClickedFilename As Threading.Semaphore
    Private bClickedFileToRender As Boolean
    Private bmpPreviewOfOriginalImage As Bitmap
    Private bmpPreviewOfWatermarkedImage As Bitmap
    'Property taking care of holding all PropertyItem
    Private piOriginalPropertyItems() As System.Drawing.Imaging.PropertyItem
    Private bSaveRunning As Boolean
    Private bIsRegistered As Boolean
    'Name of the ClickedImage, without path
    Private strClickedImageName As String
    'Full name of the ClickedImage, including path
    Private strClickedImage As String
    'Instance of the shell
    Private isShell As ShellHelper
    Private strTempPathMouseBased As String
    Private strTempPathKeyboardBased As String

#End Region

#Region "procedures, functions, etc."

    ' Code is run 'forever', i.e. as long as the application is running
    Private Sub runPreviewing()

        Dim iWidthAsigned As Integer
        Dim iHeightAsigned As Integer


        ' The loop never exits; this thread ends only through the Abort in the FormClosing
        ' handler. Each pass first blocks on semThumbnailBuilder, so every Release in
        ' requestPreviewRendering lets exactly one pass run.
        Do While True

            ' Do we need to render a preview?
            ' -> all parameters set?
            ' Stay here until app is terminated by the user

            ' Only pick up a new command when ready!
            semThumbnailBuilder.WaitOne()
            Dim bHaveClickedFilename As Boolean = False
            Try

                ' This runs on a worker thread, so label updates are marshalled to the UI thread
                ' through Invoke.
                If InvokeRequired Then
                    Dim d As New setRenderingStatusBar(AddressOf HideHourglass)
                    Invoke(d)
                Else
                    HideHourglass()
                End If

                ' first, wait for exclusive access
                semClickedFilename.WaitOne()
                bHaveClickedFilename = True
                ' When the registry helper reports locked, or no request is flagged, nothing is
                ' rendered. The Finally still releases semClickedFilename, so the next pass can
                ' take it.
                If Not rRegistry.IsLocked() AndAlso bClickedFileToRender Then

                    ' The flag is cleared before rendering starts. A request that arrives during
                    ' this render sets it again and is picked up by the next pass instead of being
                    ' lost.
                    bClickedFileToRender = False
                    If Me.txtFilenameOfImageToWatermark.Text <> String.Empty _
                    AndAlso My.Computer.FileSystem.FileExists(Me.txtFilenameOfImageToWatermark.Text) Then

                        'Get a copy of the containing image
                        Dim tempImage As Image = Image.FromFile(Me.txtFilenameOfImageToWatermark.Text)
                        'Populate local vars with the size of the clicked image
                        strClickedImageName = Me.txtFilenameOfImageToWatermark.Text.Substring(Me.txtFilenameOfImageToWatermark.Text.LastIndexOf(StringTable.Decode(1406979640)) + 1)
                        strClickedImage = Me.txtFilenameOfImageToWatermark.Text
                        'extract, clone and populate properties
                        Dim pro() As System.Drawing.Imaging.PropertyItem = tempImage.PropertyItems

                        If Not piOriginalPropertyItems Is Nothing Then
                            piOriginalPropertyItems = Nothing
                        End If
                        ' The array is cloned so it outlives tempImage, which is disposed further
                        ' down. Array.Clone copies the array, not the PropertyItem objects it
                        ' holds.
                        piOriginalPropertyItems = CType(pro.Clone, System.Drawing.Imaging.PropertyItem())
                        'Generate a bitmap referencing the original image
                        bmpPreviewOfOriginalImage = New Bitmap(tempImage)

                        ' we copy the values.
                        ' any settings changed AFTER we finished this, lead to this code being run anew.
                        ' Remember that this is the (self-contained) algorithm for reading out all watermark vars from
                        ' the user interface!
                        '
                        ' use the hardcoded default if the user has set NOTHING so far
                        If rRegistry.getIntForKey(StringTable.Decode(1407018883), StringTable.Decode(1406979763), strTempPathMouseBased, 0) = 1 Then
                            ' The default of 0 means this step is skipped until the setting has
                            ' been stored as 1.
                            resizeBitmapPropertySets(pro)
                        End If

                        ' This block runs when both settings equal the same value, and the one at
                        ' the second resize runs when the first matches and the second does not,
                        ' so at most one of the two resizes happens per pass. The first runs
                        ' before the control values are applied, the second after. When unset, the
                        ' target size is 1024 x 768, and the last argument is the setting written
                        ' by chbKeepAspectRatio_CheckedChanged.
                        If rRegistry.getStringForKey(StringTable.Decode(1407018999), StringTable.Decode(1406979763), strTempPathMouseBased) = StringTable.Decode(1407022239) _
                        And rRegistry.getStringForKey(StringTable.Decode(1407014226), StringTable.Decode(1406979763), strTempPathMouseBased) = StringTable.Decode(1407022239) Then
                            bmpPreviewOfOriginalImage = isShell.resizeBitmap(bmpPreviewOfOriginalImage, rRegistry.getIntForKey(StringTable.Decode(1406983558), StringTable.Decode(1406979763), strTempPathMouseBased, 1024), _
                            rRegistry.getIntForKey(StringTable.Decode(1406983247), StringTable.Decode(1406979763), strTempPathMouseBased, 768), rRegistry.getStringForKey(StringTable.Decode(1407018763), StringTable.Decode(1406979763), strTempPathMouseBased) = StringTable.Decode(1407022239))
                        End If

                        ' overwrite parameters
                        replaceThumbnailVariablesWithValuesGivenInControls(tempImage)
                        ' disposing the temp-image in, say, 0.5sec, is ok. if it's gone, we would not have started with enhance ...
                        ' but the control still holds a ref to a disposed object, so the control wants to draw 
                        ' a non-existing image... * bang *
                        System.Windows.Forms.Application.DoEvents()
                        ' first, we need to resize the bitmap to the actual output size
                        If rRegistry.getStringForKey(StringTable.Decode(1407018999), StringTable.Decode(1406979763), strTempPathMouseBased) = StringTable.Decode(1407022239) _
                        And Not rRegistry.getStringForKey(StringTable.Decode(1407014226), StringTable.Decode(1406979763), strTempPathMouseBased) = StringTable.Decode(1407022239) Then
                            bmpPreviewOfOriginalImage = isShell.resizeBitmap(bmpPreviewOfOriginalImage, rRegistry.getIntForKey(StringTable.Decode(1406983558), StringTable.Decode(1406979763), strTempPathMouseBased, 1024), _
                            rRegistry.getIntForKey(StringTable.Decode(1406983247), StringTable.Decode(1406979763), strTempPathMouseBased, 768), rRegistry.getStringForKey(StringTable.Decode(1407018763), StringTable.Decode(1406979763), strTempPathMouseBased) = StringTable.Decode(1407022239))

                        End If
                        ' The previous watermarked bitmap is disposed before being replaced, so
                        ' its GDI+ resources are not held until collection.
                        If Not bmpPreviewOfWatermarkedImage Is Nothing Then
                            bmpPreviewOfWatermarkedImage.Dispose()
                        End If

                        'Save a copy of the containing image after having altered values
                        bmpPreviewOfWatermarkedImage = CType(bmpPreviewOfOriginalImage.Clone(), Bitmap)

                        'Release the handle on the original image 
                        If Not tempImage Is Nothing Then
                            ' Image.FromFile keeps the file locked until the image is disposed.
                            ' bmpPreviewOfOriginalImage was built with New Bitmap(tempImage), so
                            ' it keeps its own pixels after this.
                            tempImage.Dispose()
                        End If
                        tempImage = Nothing
                        GC.Collect()

                        ' use an image size, which equals the size of the watermarkpreview control.
                        If getHKEYValueString(StringTable.Decode(1406979691)) = StringTable.Decode(1407016615) Then
                            ' iWidthAsigned and iHeightAsigned are declared outside the loop. If
                            ' none of the three cases matches, the size from the previous pass is
                            ' reused, and on the first pass it is 0 x 0.
                            iWidthAsigned = Me.PictureBox1.Width
                            iHeightAsigned = Me.PictureBox1.Height
                        End If

                        If getHKEYValueString(StringTable.Decode(1406979691)) = StringTable.Decode(1407016589) Then
                            iWidthAsigned = Me.PictureBox2.Width
                            iHeightAsigned = Me.PictureBox2.Height
                        End If

                        If getHKEYValueString(StringTable.Decode(1406979691)) = StringTable.Decode(1407016626) Then
                            iWidthAsigned = Me.PictureBox3.Width
                            iHeightAsigned = Me.PictureBox3.Height
                        End If

                        'Perform actual resizing
                        bmpPreviewOfOriginalImage = isShell.resizeBitmap(bmpPreviewOfOriginalImage, iWidthAsigned, iHeightAsigned, True)

                        ' The watermark is stamped after the resize to the preview control's size,
                        ' so it is drawn at preview scale.
                        stampWaterMarkOnPreview()

                        ' The box's previous image is disposed before the new bitmap is assigned.
                        ' From then on the box and bmpPreviewOfOriginalImage share one object,
                        ' which the next pass disposes through the box.
                        ' The boxes are UI controls, so they are changed on the UI thread.
                        Me.Invoke(New MethodInvoker(Sub()
                            Select Case getHKEYValueString(StringTable.Decode(1406979691))

                                Case StringTable.Decode(1407016615)
                                    If Not Me.PictureBox1.Image Is Nothing Then
                                        Me.PictureBox1.Image.Dispose()
                                    End If
                                    If Not Me.PictureBox1 Is Nothing Then
                                        Me.PictureBox1.Image = CType(bmpPreviewOfOriginalImage, Image)
                                    End If

                                Case StringTable.Decode(1407016626)
                                    If Not Me.PictureBox3.Image Is Nothing Then
                                        Me.PictureBox3.Image.Dispose()
                                    End If
                                    If Not Me.PictureBox3 Is Nothing Then
                                        Me.PictureBox3.Image = CType(bmpPreviewOfOriginalImage, Image)
                                    End If

                                Case StringTable.Decode(1407016589)
                                    If Not Me.PictureBox2.Image Is Nothing Then
                                        Me.PictureBox2.Image.Dispose()
                                    End If
                                    If Not Me.PictureBox2 Is Nothing Then
                                        Me.PictureBox2.Image = CType(bmpPreviewOfOriginalImage, Image)
                                    End If

                            End Select
                        End Sub))
                    End If
                End If

            Catch ex As Exception
                'A failing preview is only logged
                ex = ex
                ' A failed preview is only logged and the loop goes on to wait for the next
                ' request.
                writeErrorLog(ex)
            Finally
                If bHaveClickedFilename Then
                    semClickedFilename.Release()
                End If
            End Try

            ' The status label goes back to the last-render text after every pass, including
            ' passes that rendered nothing.
            If InvokeRequired Then
                Dim d2 As New setRenderingStatusBar(AddressOf ShowHourglass)
                Invoke(d2)
            Else
                ShowHourglass()
            End If


        Loop
    End Sub

    Private Sub HideHourglass()
        lblRenderingState.Text = Locked.Thumbnails
        lblRenderingState.ForeColor = System.Drawing.Color.Red
    End Sub
    Private Sub ShowHourglass()
        lblRenderingState.Text = Locked.LastThumbnailsRenderStatus
        lblRenderingState.ForeColor = System.Drawing.Color.Black


    End Sub

    ' Signal the method runPreviewing we have a new request
    Private Sub requestPreviewRendering()
        ' The flag is set before the semaphore is released, so the pass it wakes sees the request.
        ' A new preview thread is started only when the previous one is no longer alive.
        bClickedFileToRender = True
        ' only try to start a new thread if the previous one has run to its end
        If tFilesMonitorThread.IsAlive = False Then
            'reset it
            tFilesMonitorThread = Nothing

            ' this thread-obj always holds a RESTARTed thread,
            tFilesMonitorThread = New Threading.Thread(AddressOf runPreviewing)
            ' start it
            tFilesMonitorThread.Start()

        End If

        ' release the semaphore
        semThumbnailBuilder.Release()

    End Sub

#End Region

    Private Sub WatermarkImage_MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is cancelled while a save is in progress.
        If bSaveRunning Then
            'abort cleanly
            MessageBox.Show(Locked.StillSaving)

            e.Cancel = True
            Exit Sub

        End If

        If rRegistry.getDonateClickedBefore() Then
            ' Answering No cancels the close, so nothing below runs, including the thread
            ' shutdown.
            If MessageBox.Show(Locked.Registration_donate & StringTable.Decode(1407022056) & Locked.Registration_donateSince, _
                Locked.Registration_donateTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub

            End If
        End If

        'Stop THE FilesMonitor Thread
        If rRegistry.getLastLoadedFile() <> String.Empty Then
            ' Monitoring is stopped only when a file has been loaded.
            rRegistry.stopMonitoring()
        End If
        'store name of the last processed file
        setHKEYValueString(StringTable.Decode(1406979973), rRegistry.getLastLoadedFile())

        bSaveRunning = False

        'Show the feedback form
        ' -> run the dialog and handle the results
        If getHKEYValueString(StringTable.Decode(1406979999)) = String.Empty _
        And bIsRegistered _
        AndAlso MessageBox.Show(StringTable.Decode(1406980001), StringTable.Decode(1406979847), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim feedbackDialog As New Feedback()
            feedbackDialog.addFileToMessage(rRegistry.getLastLoadedFile())
            feedbackDialog.addFileToMessage(System.IO.Path.GetTempPath() & StringTable.Decode(1406979856))

            ' add the version info
            feedbackDialog.strVersion = My.Application.Info.Version.ToString

            ' Display the message-dialog
            feedbackDialog.ShowDialog()
            ' clean up
            feedbackDialog.Dispose()
        End If


        ' This prompt needs more than 3 starts, no earlier nag, and a stored date at least 11 days
        ' in the past.
        If Not bFormNagged And lNumberOfStarts > 3 Then
            If Date.Parse(getReversibleAsymmetricCipher(GetSetting(StringTable.Decode(1407021663), StringTable.Decode(1407021672), getSettingKeyName(StringTable.Decode(1406979878))))).AddDays(11) < Date.Now Then
                If MessageBox.Show(StringTable.Decode(1406979903), StringTable.Decode(1406979224), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Diagnostics.Process.Start(StringTable.Decode(1406979254))
                End If
            End If
        End If

        ' Messages are pumped a few times before the abort. runPreviewing uses Invoke, which waits
        ' for the UI thread, so these pumps let its queued label updates finish. Disabling the
        ' form stops new input from queuing more work meanwhile.
        Me.Enabled = False
        Application.DoEvents()
        System.Threading.Thread.Sleep(10)
        Application.DoEvents()
        System.Threading.Thread.Sleep(10)
        Application.DoEvents()
        System.Threading.Thread.Sleep(10)
        Application.DoEvents()
        ' tFilesMonitorThread holds the thread running runPreviewing. Aborting it is the only way
        ' that loop ends.
        tFilesMonitorThread.Abort()
        System.Threading.Thread.Sleep(100)
        ' The watermark thread is aborted only if it was ever created and is still running.
        If Not tAddWatermarkThread Is Nothing Then
            If tAddWatermarkThread.IsAlive Then
                tAddWatermarkThread.Abort()
            End If
        End If

    End Sub

    Private Sub addFontNamesToCombobox()

        'Clean the list
        Me.cbxTextToBrandImage.Items.Clear()
        ' The selection and text are cleared as well, so no stale font name stays shown while the
        ' list is rebuilt.
        Me.cbxTextToBrandImage.SelectedItem = String.Empty
        Me.cbxTextToBrandImage.SelectedIndex = -1
        Me.cbxTextToBrandImage.Text = String.Empty

        ' normally we can use the Font Object to get FontFamily object.
        ' It does not work. Therefor we get installed font Families from FontCollection Object 
        Dim limit As Integer
        Dim strMessage As String = String.Empty
        Dim sysFF() As System.Drawing.FontFamily
        Dim icf As New System.Drawing.Text.InstalledFontCollection()

        ' Get the array of FontFamily objects.
        sysFF = icf.Families
        limit = sysFF.Length
        Dim counter As Integer = 0
        Do While counter < limit
            Try
                ' The Font constructor throws for families that cannot be built in Regular style.
                ' Those families are left out of the list.
                Dim fProbe As Font = New System.Drawing.Font(sysFF(counter).Name, 10)
                fProbe.Dispose()
                cbxTextToBrandImage.Items.Add(sysFF(counter).Name)
            Catch ex2 As Exception
                'nop
            End Try
            counter += 1
        Loop
        'last resort
        If Me.cbxTextToBrandImage.Items.Count < 5 Then
            counter = 0
            Me.cbxTextToBrandImage.Items.Clear()
            Do While counter < limit
                Me.cbxTextToBrandImage.Items.Add(sysFF(counter).Name)
                counter += 1
            Loop
        End If

    End Sub


    Private Sub chepFilename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' file
        rRegistry.setCheckSetting(StringTable.Decode(1407013393), Me.chepFilename.Checked, StringTable.Decode(1406979763), strTempPathMouseBased)

        setStartButtonStatus()


    End Sub

    Private Sub chepTextColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub chepWatermarkImageText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' file
        rRegistry.setCheckSetting(StringTable.Decode(1407013452), Me.chepWatermarkImageText.Checked, StringTable.Decode(1406979763), strTempPathMouseBased)

        setStartButtonStatus()


    End Sub


    Private Sub cmdSelectWatermarkText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Alter preview
        renderPreviewOfWatermarkImage()

        ' On each text change the preview is rendered first and the text is stored after. On
        ' leaving the box the order is reversed.
        rRegistry.setStringForKey(StringTable.Decode(1406981293), txtWatermarkText.Text, StringTable.Decode(1406979648), strTempPathKeyboardBased)


    End Sub

    Private Sub txtWatermarkText_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        rRegistry.setStringForKey(StringTable.Decode(1406981293), txtWatermarkText.Text, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        renderPreviewOfWatermarkImage()


    End Sub

    Private Sub cbxTextToBrandImage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.BrandingAllowFontParameters_RadioButton.Enabled = True
        Me.BrandingAllowFontParameters_radioButton_Italic.Enabled = True

        ' When not locked, bold and italic start disabled and unchecked, and each is re-enabled
        ' only if the selected font can be built in that style. When locked, both stay enabled
        ' from the lines above.
        If Not rRegistry.IsLocked() Then

            Me.BrandingAllowFontParameters_RadioButton.Enabled = False
            Me.BrandingAllowFontParameters_RadioButton.Checked = False
            Me.BrandingAllowFontParameters_radioButton_Italic.Enabled = False
            Me.BrandingAllowFontParameters_radioButton_Italic.Checked = False

            Dim fReally As Font
            Try
                fReally = New System.Drawing.Font(cbxTextToBrandImage.SelectedItem.ToString, 10, FontStyle.Bold, GraphicsUnit.Pixel)
                Me.BrandingAllowFontParameters_RadioButton.Enabled = True
            Catch bold As Exception
            End Try
            Try
                fReally = New System.Drawing.Font(cbxTextToBrandImage.SelectedItem.ToString, 10, FontStyle.Italic, GraphicsUnit.Pixel)
                Me.BrandingAllowFontParameters_radioButton_Italic.Enabled = True
            Catch ital As Exception
            End Try

        End If

        ' apply it to the prev-box bearing the waterwark-text
        Try
            ' This only changes the font of the text box. A font that cannot be built leaves the
            ' previous font in place.
            txtWatermarkText.Font = New System.Drawing.Font(cbxTextToBrandImage.SelectedItem.ToString, 10)
        Catch theFont As Exception
        End Try

        ' apply the selected font to the preview
        renderPreviewOfWatermarkImage()

        ' write setting
        rRegistry.setStringForKey(StringTable.Decode(1406981970), cbxTextToBrandImage.SelectedItem.ToString, StringTable.Decode(1406979648), strTempPathKeyboardBased)

    End Sub

    Private Sub chbCustomTextSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' This stores the same four checkbox states as BrandingAllowFontBorder_CheckedChanged, so
        ' either handler leaves the stored set matching the controls.
        rRegistry.setCheckSetting(StringTable.Decode(1407013694), chbCustomTextSize.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        rRegistry.setCheckSetting(StringTable.Decode(1407013843), BrandingAllowFontBorder.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        ' the colors
        rRegistry.setCheckSetting(StringTable.Decode(1407013823), rbGreyBrandColor.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)
        rRegistry.setCheckSetting(StringTable.Decode(1407013786), cbwhiteBrandColor.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)


        'simply check all borders, depending on the current settings
        toggleAllBorderSettings()

        ' the selection of additional font-parameters
        Me.setFontControls()

        setFontBorderControls()

        'If thats done, re-evaluate if the border-related checkboxes
        'should be enabled (bordersize, roughness, roundness, shadowdepth)
        setBorderControls()

        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub nudTextSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        rRegistry.setStringForKey(StringTable.Decode(1406982068), Me.nudTextSize.Value.ToString, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub nudTextTransparency_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        rRegistry.setStringForKey(StringTable.Decode(1406980745), Me.nudTextTransparency.Value.ToString, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub chbFontBorderRounded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        rRegistry.setCheckSetting(StringTable.Decode(1407013712), Me.chbFontBorderRounded.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub chbFontBorderShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        rRegistry.setCheckSetting(StringTable.Decode(1407013661), Me.chbFontBorderShadow.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub txtFontBorderColor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The colour is stored upper-cased, so the stored value does not depend on how it was
        ' typed. The text box keeps the user's casing.
        rRegistry.setStringForKey(StringTable.Decode(1406980792), Me.txtFontBorderColor.Text.ToUpper, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub chbKeepAspectRatio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        rRegistry.setCheckSetting(StringTable.Decode(1407018763), Me.chbKeepAspectRatio.Checked, StringTable.Decode(1406979763), strTempPathMouseBased)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub BrandingAllowFontBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        rRegistry.setCheckSetting(StringTable.Decode(1407013694), chbCustomTextSize.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)
        rRegistry.setCheckSetting(StringTable.Decode(1407013843), BrandingAllowFontBorder.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)
        rRegistry.setCheckSetting(StringTable.Decode(1407013823), rbGreyBrandColor.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)
        rRegistry.setCheckSetting(StringTable.Decode(1407013786), cbwhiteBrandColor.Checked, StringTable.Decode(1406979648), strTempPathKeyboardBased)

        'Toggle All Border Settings (for this and subsequent icons) accordingly
        toggleAllBorderSettings()

        setFontControls()

        'Based on the current status of the icons border settings, update the 
        'disabled properties of the border-related options (bordersize, roughness, roundness, shadowdepth)
        setBorderControls()

        setFontBorderControls()

        renderPreviewOfWatermarkImage()

    End Sub


    Private Sub cbxStartsMonitoring_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rRegistry.setCheckSetting(StringTable.Decode(1407018862), Me.cbxStartsMonitoring.Checked)

        setStartButtonStatus()

    End Sub

    Private Sub setFontBorderControls()
        ' All four border controls follow the border checkbox together, and the start button
        ' status is recomputed afterwards.
        If BrandingAllowFontBorder.Checked Then
            Me.btnFontBorderColor.Enabled = True
            Me.chbFontBorderShadow.Enabled = True
            Me.chbFontBorderRounded.Enabled = True
            Me.txtFontBorderColor.Enabled = True
        Else
            Me.btnFontBorderColor.Enabled = False
            Me.chbFontBorderShadow.Enabled = False
            Me.chbFontBorderRounded.Enabled = False
            Me.txtFontBorderColor.Enabled = False
        End If
        setStartButtonStatus()
    End Sub


    ''' <summary>
    ''' Returns True as soon as another process with this process's name is found, and False
    ''' otherwise. Processes are matched by name only.
    ''' </summary>
    Private Function areWeTheOnlyApplicationInstance() As Boolean

        Dim appInstances() As Process
        appInstances = Process.GetProcesses()

        For Each aProc As Process In appInstances

            If Process.GetCurrentProcess.ProcessName = aProc.ProcessName And _
            Process.GetCurrentProcess.Id <> aProc.Id Then
                Return True
            End If

        Next

        Return False

    End Function

End Class
End Namespace
