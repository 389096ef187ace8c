' Runs a three-step watermark wizard: the user picks a JPEG, enters watermark text, size and one
' of nine positions, then picks a destination folder, and each choice is kept in the public Wizard
' fields. Previews are rendered on a background thread started in Wizard_Load. Each setting change
' calls UpdatePreview, which sets TriggerUpdatePreview and releases one count on
' Semaphore_getAnImage. The worker wakes once per count, holds Shared_fSemaphore for a whole
' render pass, and posts the result to ShowRenderedPreview on the UI thread. FormClosing takes
' Shared_fSemaphore before aborting the worker, so no pass is cut off midway.
Imports System.Threading
Imports System.Threading.Thread
Namespace Dialogs
Public Class Wizard

#Region "Globals"
    Public WizardImagePath As String = String.Empty
    Public WizardImageDestinationPath As String = String.Empty
    Public WizardWatermarkText As String = String.Empty
    Public WizardWatermarkLocation As Watermarker.watermarkLocation
    Public WizardWatermarkSize As Integer = 10
    ''' <summary>
    ''' Counts pending preview requests. It starts at zero with a ceiling of 9999 (set in
    ''' Wizard_Load), and the worker blocks on it between passes.
    ''' </summary>
    Shared Semaphore_getAnImage As Semaphore
    ''' <summary>
    ''' Created with one slot, so it acts as a lock: the worker holds it for a whole pass and
    ''' FormClosing takes it before aborting.
    ''' </summary>
    Shared Shared_fSemaphore As Semaphore
    Private render_thread As Threading.Thread
    ''' <summary>
    ''' Merges requests into fewer renders. Several releases queued during one pass lead to only one
    ''' further render with the latest settings: the first later wake clears the flag, and the
    ''' remaining wakes find it False and skip.
    ''' </summary>
    Private TriggerUpdatePreview As Boolean = False
    ''' <summary>
    ''' Written only on the worker thread; after a pass it holds the watermarked bitmap that is
    ''' handed to the UI.
    ''' </summary>
    Private TempBitmap As Drawing.Bitmap
    Dim myWatermark As New Watermarker
    Private objIMEXIF As New ImageTools
    Private Shared shutItDown As Boolean = False

#End Region

#Region "Eventhandlers"

    Private Sub Button_NextStep1_Click(sender As System.Object, e As System.EventArgs) Handles NextStepOneButton.Click
        MainTabs.SelectedTab = StepTwoTab
    End Sub

    Private Sub Button_NextStep2_Click(sender As System.Object, e As System.EventArgs) Handles NextStepTwoButton.Click
        MainTabs.SelectedTab = StepThreeTab
    End Sub

    Private Sub NumericUpDown_WatermarkTextSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles WatermarkSizeUpDown.ValueChanged
        WizardWatermarkSize = Convert.ToInt32(WatermarkSizeUpDown.Value)
        UpdatePreview()
    End Sub

    Private Sub Button_SelectImage_Click(sender As System.Object, e As System.EventArgs) Handles SelectImageButton.Click
        Try

            ImageOpenDialog.Filter = "JPEG Images (*.JPG)|*.jpg"
            ImageOpenDialog.FileName = String.Empty
            ' A failure while preparing the dialog is swallowed, so the dialog still opens with
            ' whatever settings were applied.
            ImageOpenDialog.InitialDirectory = verifyInitialDirectory(My.Computer.FileSystem.SpecialDirectories.MyPictures)
        Catch ex As Exception

        End Try

        If ImageOpenDialog.ShowDialog(Me) = DialogResult.OK Then

            WizardImagePath = ImageOpenDialog.FileName
            setPreviewImages(WizardImagePath)

            Me.FirstArrowOne.Visible = False
            Me.FirstArrowTwo.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the first directory that exists in the chain: the given path (My Pictures if the
    ''' path is empty), then My Pictures, My Documents and Desktop. Each check sits in its own Try,
    ''' so an exception just moves on to the next fallback.
    ''' </summary>
    Function verifyInitialDirectory(strStartPath As String) As String
        Dim myStartdir As String = strStartPath
        Try
            If myStartdir = String.Empty Then
                myStartdir = My.Computer.FileSystem.SpecialDirectories.MyPictures
            End If

        Catch ex As Exception

        End Try
        Try

            If Not My.Computer.FileSystem.DirectoryExists(myStartdir) Then
                myStartdir = My.Computer.FileSystem.SpecialDirectories.MyPictures
            Else
                Return myStartdir
            End If
        Catch ex As Exception

        End Try
        Try
            If Not My.Computer.FileSystem.DirectoryExists(myStartdir) Then
                myStartdir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                Return myStartdir
            End If
        Catch ex As Exception

        End Try
        Try
            If Not My.Computer.FileSystem.DirectoryExists(myStartdir) Then
                myStartdir = My.Computer.FileSystem.SpecialDirectories.Desktop
            Else
                Return myStartdir
            End If
        Catch ex As Exception

        End Try
        ' Reached only when the Desktop fallback was assigned. If the eg-WatermarkImage folder has
        ' to be created, it becomes the result; if it already exists, the result stays Desktop,
        ' and C:\ is the last resort when that is missing.
        Try
            If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\eg-WatermarkImage") Then
                My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\eg-WatermarkImage")
                myStartdir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\eg-WatermarkImage"
            End If
            If Not My.Computer.FileSystem.DirectoryExists(myStartdir) Then
                myStartdir = "C:\"

            End If
        Catch ex As Exception

        End Try
        Return myStartdir
    End Function

    Sub setPreviewImages(strPath As String)
        If My.Computer.FileSystem.FileExists(strPath) Then
            Dim oldBM As Image = StepOnePreview.Image
            Dim tempBM As Drawing.Bitmap
            ' Copying into a new Bitmap and disposing the file-backed one means the previews no
            ' longer hold the source file open.
            Using fileBM As New Drawing.Bitmap(strPath)
                tempBM = New Drawing.Bitmap(fileBM)
            End Using
            StepOnePreview.Image = tempBM
            Me.StepTwoPreview.Image = tempBM
            Me.StepThreePreview.Image = tempBM
            ' The old image is disposed only after all three boxes point at the new one, so no box
            ' is ever left showing a disposed bitmap.
            If Not oldBM Is Nothing Then
                oldBM.Dispose()
            End If

            Me.NextStepOneButton.Enabled = True
        End If
    End Sub

    Private Sub TextBox_WatermarkText_TextChanged(sender As System.Object, e As System.EventArgs) Handles WatermarkTextBox.TextChanged
        WizardWatermarkText = Me.WatermarkTextBox.Text
        ' Empty text disables the Next button and skips the preview, so the last rendered preview
        ' stays on screen.
        If Me.WatermarkTextBox.Text <> String.Empty Then
            Me.SecondArrowOne.Visible = False
            Me.SecondArrowTwo.Visible = True
            Me.NextStepTwoButton.Enabled = True
            UpdatePreview()
        Else
            Me.NextStepTwoButton.Enabled = False
        End If
    End Sub

    Private Sub UpdatePreview()
        ' Does nothing until Wizard_Load has created the worker. If the worker thread has ended, a
        ' new one is started on the same shared semaphores before the request is signalled.
        If Not render_thread Is Nothing Then
            TriggerUpdatePreview = True
            If Not render_thread.IsAlive Then
                render_thread = Nothing
                render_thread = New Thread(New ThreadStart(AddressOf Wizard_use_run))
                render_thread.Start()
            End If
            Semaphore_getAnImage.Release()
        End If
    End Sub

    Private Sub Wizard_use_run()

        While True
            ' Blocks until UpdatePreview releases a count. Every count causes one loop, even when
            ' the flag turns out to be False.
            Semaphore_getAnImage.WaitOne()
            Try
                Shared_fSemaphore.WaitOne()
                ' The flag is cleared before rendering. A change made during this pass sets it
                ' again, so the next wake renders the newer settings.
                If TriggerUpdatePreview = True Then

                    TriggerUpdatePreview = False
                    If Me.WizardImagePath <> String.Empty Then
                        If My.Computer.FileSystem.FileExists(Me.WizardImagePath) Then
                            Dim myGdIPbitmap As Image = Drawing.Image.FromFile(Me.WizardImagePath)
                            Try

                                Dim x1 As Imaging.PropertyItem() = myGdIPbitmap.PropertyItems
                                ' The pixels are copied out so the image loaded from file can be
                                ' disposed in Finally, whether or not the watermarking throws.
                                TempBitmap = New Drawing.Bitmap(myGdIPbitmap)
                                ' EXIF orientation is applied to TempBitmap before the text is
                                ' drawn, so the watermark is placed on the upright image.
                                extractProperies(x1)
                                ' Draws the text in Tahoma using the black and white ARGB values,
                                ' with the size from WizardWatermarkSize and the position from
                                ' WizardWatermarkLocation as read at this moment.
                                TempBitmap = myWatermark.ApplyFittedTextWatermark(TempBitmap, WizardWatermarkText, _
                                                                        0, "Tahoma", Color.Black.ToArgb, _
                                                                        Color.White.ToArgb, CType(40, Watermarker.TextEffect), 2, Me.WizardWatermarkSize, Me.WizardWatermarkLocation, 0, _
                                                                        True, False, False, False, False, False)
                                ' Posted, not waited for, so a close waiting for this pass is not blocked.
                                Me.BeginInvoke(New Action(Of Drawing.Bitmap)(AddressOf ShowRenderedPreview), TempBitmap)
                            Finally
                                If Not myGdIPbitmap Is Nothing Then
                                    myGdIPbitmap.Dispose()
                                End If
                                myGdIPbitmap = Nothing
                                GC.Collect()
                            End Try
                        End If
                    End If

                End If
            Catch ex As Exception
                ' The exception is swallowed so the loop keeps serving requests. Finally still
                ' releases the lock, which FormClosing waits on.
                ex = ex
            Finally
                Shared_fSemaphore.Release()
            End Try
        End While

    End Sub
    Private Sub extractProperies(properties() As System.Drawing.Imaging.PropertyItem)
        objIMEXIF.ApplyExifOrientation(Me.TempBitmap, properties)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke. The previous preview is disposed only when it is
    ''' a different object from the new one, so disposing never hits the bitmap just assigned.
    ''' </summary>
    Private Sub ShowRenderedPreview(ByVal renderedBitmap As Drawing.Bitmap)
        Dim oldPreview As Image = StepOnePreview.Image
        StepOnePreview.Image = renderedBitmap
        StepTwoPreview.Image = renderedBitmap
        StepThreePreview.Image = renderedBitmap
        If Not oldPreview Is Nothing AndAlso Not oldPreview Is renderedBitmap Then
            oldPreview.Dispose()
        End If
        Application.DoEvents()
    End Sub

    Private Sub Wizard_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not render_thread Is Nothing Then
            ' A render pass ends first: under Mono an abort that lands in Font.Dispose leaves the
            ' freed font to its finalizer, which frees it again and ends the process.
            Shared_fSemaphore.WaitOne()
            ' The lock taken above is not released afterwards, so no new pass can start while the
            ' thread is being aborted.
            render_thread.Abort()
            render_thread = Nothing
        End If
    End Sub

    Private Sub Wizard_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' The two semaphores are Shared, so they are replaced each time a Wizard loads.
        Semaphore_getAnImage = New Semaphore(0, 9999)
        Shared_fSemaphore = New Semaphore(1, 1)
        render_thread = New Thread(New ThreadStart(AddressOf Wizard_use_run))
        render_thread.Start()
        ' Sets the initial position to CenterCenter before any radio button fires.
        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.CenterCenter
        Try
            ' Applies the UI culture stored in the registry value returned by getHKEYValueString.
            ' An empty value is passed on as String.Empty, and any failure leaves the culture
            ' unchanged.
            If My.Forms.WatermarkImage_MainForm.getHKEYValueString(StringDecoder.ResolveString(512105231)) <> String.Empty Then

                My.Application.ChangeUICulture(My.Forms.WatermarkImage_MainForm.getHKEYValueString(StringDecoder.ResolveString(512105231)))

            Else
                My.Application.ChangeUICulture(String.Empty)
            End If
        Catch ex As Exception
            ex = ex
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button is checked and when it is unchecked, and these
    ''' handlers never test Checked. The stored position therefore comes from whichever handler runs
    ''' last.
    ''' </summary>
    Private Sub RadioButton_UL_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles UpperLeftRadio.CheckedChanged
        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.UpperLeft
        UpdatePreview()
    End Sub

    Private Sub RadioButton_UC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles UpperCenterRadio.CheckedChanged
        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.UpperCenter
        UpdatePreview()
    End Sub

    Private Sub RadioButton_UR_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles UpperRightRadio.CheckedChanged
        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.UpperRight
        UpdatePreview()
    End Sub

    Private Sub RadioButton_CL_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CenterLeftRadio.CheckedChanged
        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.CenterLeft
        UpdatePreview()
    End Sub

    Private Sub RadioButton_CC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CenterCenterRadio.CheckedChanged
        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.CenterCenter
        UpdatePreview()
    End Sub

    Private Sub RadioButton_CR_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CenterRightRadio.CheckedChanged
        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.CenterRight
        UpdatePreview()
    End Sub

    Private Sub RadioButton_LL_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles LowerLeftRadio.CheckedChanged

        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.LowerLeft
        UpdatePreview()

    End Sub

    Private Sub RadioButton_LC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles LowerCenterRadio.CheckedChanged

        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.LowerCenter
        UpdatePreview()

    End Sub

    Private Sub RadioButton_LR_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles LowerRightRadio.CheckedChanged

        WizardWatermarkLocation.watermarkPosition = Watermarker.watermarkPositionEnum.LowerRight
        UpdatePreview()

    End Sub

    Private Sub Button_DestinationDirSelect_Click(sender As System.Object, e As System.EventArgs) Handles DestinationBrowseButton.Click


        DestinationFolderDialog.SelectedPath = verifyInitialDirectory(My.Computer.FileSystem.SpecialDirectories.MyPictures)
        If DestinationFolderDialog.ShowDialog(Me) = DialogResult.OK Then
            WizardImageDestinationPath = DestinationFolderDialog.SelectedPath


        End If
        ' Compares the destination with the source image's folder. For example, with
        ' "D:\pics\a.jpg", LastIndexOf gives 7 and Substring(0, 7) gives "D:\pics". If the dialog
        ' is cancelled, the previous destination is compared instead.
        If WizardImageDestinationPath = WizardImagePath.Substring(0, WizardImagePath.LastIndexOf(IO.Path.DirectorySeparatorChar)) Then
            MessageBox.Show(My.Resources.Language_Resource_Non_Static.strWatermarking_OverwriteWarning, My.Resources.Language_Resource_Non_Static.strWarning, MessageBoxButtons.OK)
        Else
            If WizardImageDestinationPath <> String.Empty Then
                Me.ThirdArrowOne.Visible = False
            End If
            Me.DestinationPathBox.Text = WizardImageDestinationPath
        End If

    End Sub

    Private Sub Button_CloseWizard5_Click(sender As System.Object, e As System.EventArgs) Handles CloseWizardOneButton.Click, CloseWizardTwoButton.Click, CloseWizardThreeButton.Click
        ' If no watermark text was entered, "Test" is used, so a caller never receives empty text
        ' with an OK result.
        If WizardWatermarkText = String.Empty Then
            WizardWatermarkText = "Test"
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

    Public Delegate Sub WorkCallback()
End Class
End Namespace
