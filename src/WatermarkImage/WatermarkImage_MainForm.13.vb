' Event handlers for the main watermarking form: each one copies a control's value into the shared
' settings object acf and then redraws the preview. Most handlers call setWatermarkProperty with a
' key and the control value. Text and layout settings go to section "Image" under key adh, and
' output settings go to "Images" under adg. The file also holds a border-drawing helper, a folder
' fallback chain and drag-and-drop intake of source images. The save routine reads the bitmap acq,
' its metadata list acr and the resolutions adi/adj, so these must be filled before Save is
' clicked. Both colour dialogs share one custom colour list, kept in My.Settings.CustomColours as
' comma-separated integers.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Xml

Namespace WatermarkImage
    Partial Public Class WatermarkImage_MainForm
        Inherits Form

        ''' <summary>
        ''' acb, acc and acd are read only by the save routine: when any of them is False, a default
        ''' text watermark is stamped onto acq before it is written.
        ''' </summary>
        Private acb As Boolean
        Private acc As Boolean
        Private acd As Boolean
        ''' <summary>
        ''' Settings store shared by every handler here; all reads and writes of watermark and
        ''' output options go through it.
        ''' </summary>
        Private acf As ImageDetails

        ' Holders for stuff
        Private acq As Bitmap
        ''' <summary>
        ''' Metadata copied onto the saved JPEG. The save routine replaces it with acq's own items
        ''' once it has edited the tags.
        ''' </summary>
        Private acr() As System.Drawing.Imaging.PropertyItem

        ''' <summary>
        ''' Renderer used by the save routine to stamp the default text watermark.
        ''' </summary>
        Private ade As WatermarkRenderer
        ''' <summary>
        ''' adg keys the "Images" (output) section and adh keys the "Image" (watermark) section of
        ''' acf.
        ''' </summary>
        Private adg As String
        Private adh As String
        ''' <summary>
        ''' adi and adj are the horizontal and vertical resolution applied on save; a value of zero
        ''' or below is replaced by 72 first.
        ''' </summary>
        Private adi As Single
        Private adj As Single

        ''' <summary>
        ''' Starting folder for the save dialog; it is overwritten with the folder of each file
        ''' saved successfully.
        ''' </summary>
        Public Property lastDestinationFolder As String

        Public Delegate Sub UpdateDelegate()

#Region " Form Events and such like"

#Region " Panel with Image Left etc"
        ''' <summary>
        ''' Picks the text colour. The dialog's result is not checked, so Cancel leaves Color at its
        ''' preset value and the stored colour is rewritten unchanged.
        ''' </summary>
        Private Sub btnTextFontColor_Click(ByVal e As Object, ByVal E2 As EventArgs)
            Dim objColourDialog As ColorDialog

            objColourDialog = New ColorDialog()
            Dim myColourArray() As Integer

            ' set the custom colour array if any exists
            If Not String.IsNullOrEmpty(My.Settings.CustomColours) Then
                ' A saved list needs at least one comma to be loaded, so a list holding a single
                ' colour is ignored; "255,65280" becomes {255, 65280}.
                If My.Settings.CustomColours.Contains(",") Then
                    myColourArray = Array.ConvertAll(Of String, Integer) _
                    (My.Settings.CustomColours.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries), AddressOf StringToInteger)
                    objColourDialog.CustomColors = myColourArray
                End If
            End If

            ' Presetting the dialog to the swatch's current colour means an unchanged pick keeps
            ' the old setting.
            objColourDialog.Color = PictureBox6.ForeColor
            ' Forecolor

            objColourDialog.ShowDialog()
            ' Save the custom colours

            myColourArray = objColourDialog.CustomColors()
            ' Writes the dialog's custom colours back as one string, e.g. {255, 65280} becomes
            ' "255,65280", so the border colour dialog sees the same list.
            My.Settings.CustomColours = String.Join(",", Array.ConvertAll(Of Integer, String) _
            (myColourArray, Function(colourValue) colourValue.ToString()))
            ' The colour is stored as its ARGB integer in decimal text, so opaque white is saved
            ' as "-1".
            PictureBox6.ForeColor = objColourDialog.Color()
            ' Forecolor
            acf.setWatermarkProperty("WatermarkTextFontColour", PictureBox6.ForeColor.ToArgb().ToString, "Image", adh)
            ' Forecolor
            renderPreviewOfWatermarkImage()

        End Sub
        Private Sub nmWatermarkMarginLeftRight_ValueChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("WatermarkMarginLeftGap", NumericUpDown2.Value.ToString, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub
        Private Sub nmWatermarkMarginUpDown_ValueChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("WatermarkMarginUpGap", NumericUpDown1.Value.ToString, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

        ''' <summary>
        ''' Draws a rectangular frame made of four lines, inset by margin pixels from every edge.
        ''' The bitmap is changed in place, and the Graphics and Pen are disposed before returning.
        ''' </summary>
        Private Sub drawBorderOnImage(ByRef bm As Bitmap, ByVal penWidth As Single, ByVal margin As Integer, ByVal borderColour As Color, ByVal roundedCaps As Boolean)
            Dim g As Graphics = Graphics.FromImage(bm)
            ' Pixel page units make margin and penWidth count in image pixels rather than a
            ' device-dependent unit.
            g.PageUnit = GraphicsUnit.Pixel
            Dim intHeight As Integer
            Dim borderPen As Pen
            Dim intWidth As Integer = bm.Width
            intHeight = bm.Height
            borderPen = New Pen(borderColour, penWidth)
            ' With round caps, each line runs between the inset corner points and the caps fill
            ' the corners.
            If roundedCaps Then
                borderPen.StartCap = LineCap.Round
                borderPen.EndCap = LineCap.Round
                g.DrawLine(borderPen, margin, margin, intWidth - margin, margin)
                g.DrawLine(borderPen, margin, margin, margin, intHeight - margin)
                g.DrawLine(borderPen, intWidth - margin, margin, intWidth - margin, intHeight - margin)
                g.DrawLine(borderPen, margin, intHeight - margin, intWidth - margin, intHeight - margin)
            Else
                ' With flat caps, each line is moved inward by half the pen width so the stroke
                ' stays inside the margin. The horizontal lines are shortened by penWidth at both
                ' ends so they don't overdraw the verticals. For a 200x200 image with margin 10
                ' and pen 4, the top line runs from (14,12) to (186,12) and the left line runs at
                ' x=12 from y=10 to y=190.
                g.DrawLine(borderPen, margin + penWidth, margin + penWidth / 2, (intWidth - margin) - penWidth, margin + penWidth / 2)
                g.DrawLine(borderPen, margin + penWidth / 2, margin, margin + penWidth / 2, intHeight - margin)
                g.DrawLine(borderPen, intWidth - margin - penWidth / 2, margin, intWidth - margin - penWidth / 2, intHeight - margin)
                g.DrawLine(borderPen, margin + penWidth, intHeight - margin - penWidth / 2, intWidth - margin - penWidth, intHeight - margin - penWidth / 2)
            End If
            borderPen.Dispose()
            g.Dispose()
        End Sub

        Private Sub nmWatermarkRotation_ValueChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("WatermarkRotationAngle", NumericUpDown4.Value.ToString, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub nmWatermarkFillBorderShadow_ValueChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("WatermarkTextBorderShadow", NumericUpDown6.Value.ToString, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

        ''' <summary>
        ''' Inserts "(©)" at the caret. Both substrings split at SelectionStart, which never exceeds
        ''' the text length, so the insertion can't go out of range.
        ''' </summary>
        Private Sub DrawTextBoxSignatureString(ByVal e As Object, ByVal E2 As EventArgs)
            Dim intposition As Integer
            Dim before As String
            Dim after As String
            ' Get the cursor position
            intposition = txtSignatureString.SelectionStart
            before = txtSignatureString.Text.Substring(0, intposition)
            after = txtSignatureString.Text.Substring(intposition)
            txtSignatureString.Text = before + "(©)" + after
        End Sub
        Private Sub txtWatermarkTextEntry_TextChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("WatermarkText", txtWatermarkTextEntry.Text, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub nmWatermarkTextSize_ValueChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("WatermarkTextFontSize", NumericUpDown3.Value.ToString, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub chkFillBorderColour_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            ' Stores the checkbox state without redrawing; the Click handler below does the
            ' follow-up work.
            acf.setWatermarkProperty("WatermarkTextBackgroundFill", CheckBox4.Checked, "Image", adh)
        End Sub

        Private Sub chkFillBorderColour_Click(ByVal e As Object, ByVal E2 As EventArgs)
            ' Forwards the click with the same sender and event arguments, so setFillBorderColour
            ' sees it as its own event.
            setFillBorderColour(e, E2)
        End Sub

        Private Sub nmWatermarkTextBorderSize_ValueChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("WatermarkTextBorderSize", NumericUpDown7.Value.ToString, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub chkMaintainImageAspectRetio_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            ' Output options like this one go to the "Images" section under adg, not the
            ' per-watermark "Image" section.
            acf.setWatermarkProperty("shouldoutputimagebitsperpixelbeadjusted", chkMaintainImageAspectRetio.Checked, "Images", adg)
        End Sub

        Private Sub CheckBox9_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("shouldoutputimagemetadatabekept", CheckBox9.Checked, "Images", adg)
        End Sub

        ''' <summary>
        ''' Works like the text colour picker but for the border colour swatch PictureBox9, and it
        ''' shares the same saved custom colour list.
        ''' </summary>
        Private Sub nmWatermarkTextBorderColour_Click(ByVal e As Object, ByVal E2 As EventArgs)
            Dim objColourDialog As ColorDialog
            objColourDialog = New ColorDialog()
            Dim myColourArray() As Integer

            ' AnyColor lets the dialog offer every available colour rather than only the basic
            ' set.
            objColourDialog.AnyColor = True
            ' set the custom colour array if any exists
            If Not String.IsNullOrEmpty(My.Settings.CustomColours) Then
                If My.Settings.CustomColours.Contains(",") Then
                    myColourArray = Array.ConvertAll(Of String, Integer) _
                    (My.Settings.CustomColours.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries), AddressOf StringToInteger)
                    objColourDialog.CustomColors = myColourArray
                End If
            End If

            objColourDialog.Color = PictureBox9.ForeColor
            ' Forecolor

            objColourDialog.ShowDialog()
            PictureBox9.ForeColor = objColourDialog.Color()

            ' Save the custom colours
            myColourArray = objColourDialog.CustomColors()
            My.Settings.CustomColours = String.Join(",", Array.ConvertAll(Of Integer, String) _
            (myColourArray, Function(colourValue) colourValue.ToString()))

            ' The preview is redrawn before the new border colour is written to acf.
            renderPreviewOfWatermarkImage()
            ' Stored as the ARGB integer in decimal text, in the same format as the text colour.
            acf.setWatermarkProperty("WatermarkTextBorderColour", objColourDialog.Color.ToArgb().ToString, "Image", adh)
            ' Backcolor
        End Sub

#End Region

#Region " Combo Box Events etc "
        ''' <summary>
        ''' ItemCheck fires before the item's checked state changes, so E2.NewValue is read instead
        ''' of the list's current state. The setting key is the format name shown in the list, not
        ''' adh.
        ''' </summary>
        Private Sub ckbEnabledOutputFormats_ItemCheck(ByVal e As Object, ByVal E2 As ItemCheckEventArgs)
            Dim strFileFormatName As String
            strFileFormatName = String.Empty
            ' Index -1 means no item. In that case nothing is stored, but the preview is still
            ' redrawn.
            If E2.Index > -1 Then
                strFileFormatName = ckbEnabledOutputFormats.Items(E2.Index).ToString
                Dim strMyValue As String
                strMyValue = "False"
                If E2.NewValue = CheckState.Checked Then
                    strMyValue = "True"
                End If
                acf.setWatermarkProperty("IsOutputFormatEnabled", strMyValue, "Image", strFileFormatName)

            End If
            renderPreviewOfWatermarkImage()
        End Sub

        ''' <summary>
        ''' Same pattern as the output format list, except that the preview is redrawn only when a
        ''' real item changed.
        ''' </summary>
        Private Sub clbOutputImageTypes_ItemCheck(ByVal e As Object, ByVal E2 As ItemCheckEventArgs)
            Dim strListBoxName As String
            strListBoxName = String.Empty
            If E2.Index > -1 Then
                strListBoxName = clbOutputImageTypes.Items(E2.Index).ToString
                Dim strMyValue As String
                strMyValue = "False"
                If E2.NewValue = CheckState.Checked Then
                    strMyValue = "True"
                End If
                acf.setWatermarkProperty("iscustomfontdirectory", strMyValue, "Images", strListBoxName)
                renderPreviewOfWatermarkImage()
            End If

        End Sub

        ''' <summary>
        ''' One handler serves several option checkboxes: all four states are written each time, so
        ''' it doesn't matter which box fired.
        ''' </summary>
        Private Sub drawText_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("MakeTextWatermarkImage", radTextOverlay.Checked, "Image", adh)
            acf.setWatermarkProperty("WatermarkTextAntiAliasing", CheckBox7.Checked, "Image", adh)
            acf.setWatermarkProperty("AddBorderForTextWatermarkImage", CheckBox2.Checked, "Image", adh)
            acf.setWatermarkProperty("WatermarkTextMarkerAlphaNumeric", CheckBox1.Checked, "Image", adh)

            ' The control groups are toggled before the redraw, so the preview matches the enabled
            ' options.
            ToggleTextFormattingControls()
            ToggleAlphaNumericControls()
            ToggleTextBorderFromControls()
            setBorderControls()
            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub nmTextCornerRadius_ValueChanged(ByVal e As Object, ByVal E2 As EventArgs)
            ' The key is used exactly as spelled here, and whatever reads the setting must use the
            ' same spelling.
            acf.setWatermarkProperty("WatermarkTexCornerrRadius", CornersNumericUpDown1.Value.ToString, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub
#End Region

        ''' <summary>
        ''' Owner-draw painting for the output type list: item index 1 is drawn in red and every
        ''' other item in black.
        ''' </summary>
        Private Sub clbOutputImageTypes_DrawItem(ByVal e As Object, ByVal as2 As DrawItemEventArgs)
            as2.DrawBackground()
            Dim isSelected As Boolean = (as2.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim itemIndex As Integer = as2.Index
            ' The background and focus rectangle are still drawn when the index is out of range;
            ' only the text is skipped.
            If (itemIndex >= 0 AndAlso itemIndex < clbOutputImageTypes.Items.Count) Then
                Dim itemString As String = clbOutputImageTypes.Items(itemIndex).ToString()
                Dim g As Graphics
                g = as2.Graphics
                Dim myBrush As SolidBrush
                If itemIndex = 1 Then
                    myBrush = New SolidBrush(System.Drawing.Color.Red)
                Else
                    myBrush = New SolidBrush(System.Drawing.Color.Black)
                End If
                ' The font is created per item inside Using, and the brush is disposed by hand
                ' after drawing.
                Using itemFont As New Font("Arial", 8)
                    g.DrawString(itemString, itemFont, myBrush, clbOutputImageTypes.GetItemRectangle(itemIndex).Location)
                End Using
                myBrush.Dispose()
            End If
            as2.DrawFocusRectangle()
        End Sub

#End Region

#Region " Language Selection"
        Private Sub ToolStripMenuItem5_Click(ByVal e As Object, ByVal E2 As EventArgs)
            ' The language choice is written through setHKEYValueString before LoadLanguage runs,
            ' so the reload picks up the new value.
            setHKEYValueString("Language", "German")
            Me.LoadLanguage()
        End Sub
        Private Sub ToolStripMenuItem6_Click(ByVal e As Object, ByVal E2 As EventArgs)
            setHKEYValueString("Language", "English")
            Me.LoadLanguage()
        End Sub
#End Region

#Region " Menu item Help "
        ''' <summary>
        ''' Handles clicks on the help menu
        ''' </summary>
        ''' <param name="e"></param>
        ''' <param name="E2"></param>
        ''' <remarks></remarks>
        Private Sub HelpToolStripMenuItem_Click(ByVal e As Object, ByVal E2 As EventArgs)
            ' Create a help form
            Dim frmTempHelpFiles As Help
            frmTempHelpFiles = New Help()
            ' The help form gets two attachments: the settings file path from acf and
            ' imagedetails.html in the temp folder.
            frmTempHelpFiles.addFileToMessage(acf.getFileSavePath())
            frmTempHelpFiles.addFileToMessage(Path.GetTempPath & "imagedetails.html")

            ' for the version number
            frmTempHelpFiles.strVersion = My.Application.Info.Version.ToString

            ' Render the form. 
            ' And we're done here
            frmTempHelpFiles.ShowDialog()
            ' ShowDialog forms are not disposed when closed, so the form is disposed here once it
            ' returns.
            frmTempHelpFiles.Dispose()
        End Sub

#End Region

        ''' <summary>
        ''' Returns the first folder that exists, trying in order: the given folder (My Pictures if
        ''' empty), then My Pictures, My Documents and the Desktop. Each step has its own Try so a
        ''' failing special-folder lookup moves on to the next.
        ''' </summary>
        Private Function getExistingFolder(ByVal folder As String) As String
            Dim strFolder As String = folder
            Try
                If strFolder = String.Empty Then
                    strFolder = My.Computer.FileSystem.SpecialDirectories.MyPictures
                End If
            Catch ex As Exception
            End Try

            Try
                If Not My.Computer.FileSystem.DirectoryExists(strFolder) Then
                    strFolder = My.Computer.FileSystem.SpecialDirectories.MyPictures
                Else
                    Return strFolder
                End If
            Catch ex As Exception
            End Try

            Try
                If Not My.Computer.FileSystem.DirectoryExists(strFolder) Then
                    strFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                Else
                    Return strFolder
                End If
            Catch ex As Exception
            End Try

            Try
                If Not My.Computer.FileSystem.DirectoryExists(strFolder) Then
                    strFolder = My.Computer.FileSystem.SpecialDirectories.Desktop
                Else
                    Return strFolder
                End If
            Catch ex As Exception
            End Try

            Try
                ' WatermarkImage under My Documents becomes the answer only when this call has
                ' just created it; otherwise the still-missing folder falls through to "C:\".
                If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WatermarkImage") Then
                    My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WatermarkImage")
                    strFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WatermarkImage"
                End If
                If Not My.Computer.FileSystem.DirectoryExists(strFolder) Then
                    strFolder = "C:\"
                End If
            Catch ex As Exception
            End Try
            ' For example, with a missing folder whose My Pictures and My Documents both exist,
            ' the second step sets My Pictures and the third step returns it.
            Return strFolder
        End Function

#Region " Link Label About "

        ''' <summary>
        ''' Opens the product web page in the default browser through the shell.
        ''' </summary>
        Private Sub lnkAboutProvider_LinkClicked(ByVal e As Object, ByVal E2 As LinkLabelLinkClickedEventArgs)
            Process.Start("https://www.software.example/")
        End Sub

        Private Sub ToolStripMenuItem_English_Click(ByVal e As Object, ByVal E2 As EventArgs)
            ' Same action as the English entry in the language menu: store the choice, then reload
            ' the captions.
            setHKEYValueString("Language", "English")
            Me.LoadLanguage()
        End Sub

        Private Sub VisitWebsiteToolStripMenuItem_Click(ByVal e As Object, ByVal E2 As EventArgs)
            Process.Start("https://www.software.example/")
        End Sub
#End Region

#Region " List Box Code - Order is determined by creation time "
        ''' <summary>
        ''' Every dropped path is added both to the visible list and to acf under
        ''' "SourceTags"/"Image", with no check on file type and no removal of duplicates.
        ''' </summary>
        Private Sub lstImagesForWatermarkProcessing_DragDrop(ByVal e As Object, ByVal as15 As DragEventArgs)
            Dim files() As String
            files = CType(as15.Data.GetData(DataFormats.FileDrop, False), String())
            Dim s As String
            s = String.Empty
            ' Multiple items dropped
            For Each item As String In files
                Me.lstImagesForWatermarkProcessing.Items.Add(item)
                acf.addImageToList("SourceTags", "Image", item)
            Next

            ' The start button state is refreshed after the list grows, so it can become enabled.
            setStartButtonStatus()
        End Sub

        Private Sub lstImagesForWatermarkProcessing_DragEnter(ByVal e As Object, ByVal as15 As DragEventArgs)
            ' Only file drops are accepted; any other drag shows the no-drop cursor.
            If as15.Data.GetDataPresent(DataFormats.FileDrop) Then
                as15.Effect = DragDropEffects.Copy
            Else
                as15.Effect = DragDropEffects.None
            End If
        End Sub
        Private Sub chkShouldExcludeUserPageFromCredits_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            ' Uses the two-argument form of setWatermarkProperty, with no section or key.
            acf.setWatermarkProperty("shouldwatermarkimagefilestitlesbeexcluded", chkShouldExcludeUserPageFromCredits.Checked)
        End Sub

#End Region

#Region " Relating to the preview region "
        ''' <summary>
        ''' Clears all three path boxes to empty by copying the freshly cleared txtFileNameBox.
        ''' </summary>
        Private Sub btnSetWatermarkImageResetWatermarkData_Click(ByVal e As Object, ByVal E2 As EventArgs)
            ' Reset everything
            txtFileNameBox.Text = String.Empty
            txtWatermarkOverlayFilePath.Text = txtFileNameBox.Text
            txtWatermarkLOGOfilepath.Text = txtFileNameBox.Text

            ' Each preview box gets the default logo only if the control exists.
            If (Not (PictureBox2) Is Nothing) Then PictureBox2.Image = My.Resources.DefaultWatermarkLogo
            If (Not (PictureBox13) Is Nothing) Then PictureBox13.Image = My.Resources.DefaultWatermarkLogo
            If (Not (PictureBox12) Is Nothing) Then PictureBox12.Image = My.Resources.DefaultWatermarkLogo

            ' Clearing the overlay path in acf is what removes the overlay from the next render.
            acf.setWatermarkProperty("WatermarkOverlayImage", String.Empty)
            renderPreviewOfWatermarkImage()
        End Sub
#End Region

#Region " Output Format List Box "

        ''' <summary>
        ''' Unlike most handlers, this one refreshes the output format controls instead of the
        ''' preview.
        ''' </summary>
        Private Sub chkFileTypeJPEG_CheckedChanged_1(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("shouldoutputfileformatjpeg", chkFileTypeJPEG.Checked, "Images", adg)
            updateOutputFormats()
        End Sub

#End Region

#Region " Image Format selection box"
        Private Sub CheckBox8_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            ' Stored as a boolean; the save routine compares this setting with the text "True".
            acf.setWatermarkProperty("isoutputimagerotatedaccordingtoexifdata", CheckBox8.Checked, "Images", adg)
            renderPreviewOfWatermarkImage()
        End Sub
        Private Sub chkGifbehaves_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("shouldgifimagesbehavenormally", chkGifbehaves.Checked, "Images", adg)
            renderPreviewOfWatermarkImage()
        End Sub
#End Region

        Private Sub chkGifbehaves_CheckedChanged_1(ByVal e As Object, ByVal E2 As EventArgs)
            ' The value comes from chkuseexifrotationcolourprofile and is stored in the "Image"
            ' section under adh.
            acf.setWatermarkProperty("useexitdatacolourprofileangle", chkuseexifrotationcolourprofile.Checked, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

#Region " Mini Setting Functions "
        Private Sub chk_watermak_ext_center_dot_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            ' Center-dot and corner-marker options go to the "Image" section and trigger a redraw,
            ' like the other text options.
            acf.setWatermarkProperty("WatermarkTextAddCenterDot", chk_watermak_ext_center_dot.Checked, "Image", adh)
            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub chk_watermak_ext_markers_CheckedChanged(ByVal e As Object, ByVal E2 As EventArgs)
            acf.setWatermarkProperty("AddMarkersOnImageCornersTextWatermark", chk_watermak_ext_markers.Checked, "Image", adh)
            renderPreviewOfWatermarkImage()

        End Sub

        ''' <summary>
        ''' Saves the current image acq. The format is chosen from the extension the user typed, not
        ''' from the filter index. JPEG gets metadata edits, a quality setting and a retry; PNG,
        ''' TIFF, BMP and GIF are written directly.
        ''' </summary>
        Private Sub btnSaveWatermarkImage_Click(ByVal e As Object, ByVal E2 As EventArgs)
            Dim intFileFormat As Integer
            Dim fileEncoder As ImageCodecInfo ' Different name, used for a different encoder
            FilterIndex_SaveFileDialog1.Filter = "Bitmap files|*.bmp|Jpeg files|*.jpg|Gif files|*.gif|PNG files|*.png|TIFF Files|*.tif|All Files|*.*"
            ' Prefills the dialog with the name after the last backslash, only when the box holds
            ' a path with a folder part.
            If txtFileNameBox.Text <> String.Empty AndAlso txtFileNameBox.Text.LastIndexOf("\") > 0 Then
                FilterIndex_SaveFileDialog1.FileName = txtFileNameBox.Text.Substring(txtFileNameBox.Text.LastIndexOf("\") + 1)
            End If

            ' This is the default for new files, not previously opened
            FilterIndex_SaveFileDialog1.InitialDirectory = lastDestinationFolder
            Dim dr As DialogResult = FilterIndex_SaveFileDialog1.ShowDialog()

            ' Cancel or an empty name skips the whole save, and lastDestinationFolder keeps its
            ' old value.
            If dr = DialogResult.OK AndAlso FilterIndex_SaveFileDialog1.FileName <> String.Empty Then

                ' The selected folder is remembered for the next save
                lastDestinationFolder = FilterIndex_SaveFileDialog1.FileName.Substring(0, FilterIndex_SaveFileDialog1.FileName.LastIndexOf("\"))

                ' An unknown or missing extension keeps 0 and is saved as JPEG. Without a dot,
                ' LastIndexOf gives -1, so the whole name is compared; "C:\out\pic.Tif" gives
                ' "TIF" and format 2.
                intFileFormat = 0

                Select Case FilterIndex_SaveFileDialog1.FileName.Substring(FilterIndex_SaveFileDialog1.FileName.LastIndexOf(".") + 1).ToUpper
                    Case "JPG", "JPEG", "JPX", "JFIF"
                        intFileFormat = 0
                    Case "PNG"
                        intFileFormat = 1
                    Case "TIFF", "TIF"
                        intFileFormat = 2
                    Case "BMP"
                        intFileFormat = 3
                    Case "GIF"
                        intFileFormat = 4
                End Select

                ' The condition is true when any of acb, acd or acc is False. acq is then replaced
                ' by a copy carrying bottom-right outlined text in white.
                If (Not acb Or Not acd Or Not acc) Then
                    Dim textSettings As WatermarkRenderer.WatermarkTextSettings
                    textSettings.Alignment = WatermarkRenderer.WatermarkAlignment.BottomRight
                    acq = ade.drawTextWatermarkOntoImageFile(acq, "JPG", 0, "WatermarkTextAngle", Color.White.ToArgb, -16777216, WatermarkRenderer.WatermarkTextEffect.Outline, 2, 100, textSettings, 50, True, False, False, False, False)
                End If

                ' Fall back to 72 dpi when no usable resolution was read
                If adi <= 0 Then adi = 72
                ' Together with the line above, this guarantees that every SetResolution call
                ' below gets a positive value.
                If adj <= 0 Then adj = 72

                ' Only case 0 edits metadata or sets quality. Cases 1 to 4 save acq with the
                ' default encoder for their format.
                Select Case intFileFormat
                    Case 0
                        Dim pitem As PropertyItem
                        ' When the stored rotation setting is "True", every original tag in acr is
                        ' copied onto acq. After that, the orientation tag is overwritten.
                        If acf.getWatermarkProperty("isoutputimagerotatedaccordingtoexifdata", "Images", adg) = "True" Then
                            For Each qPropertyItem As PropertyItem In acr
                                acq.SetPropertyItem(qPropertyItem)
                                ' Only if we want equal sizes should we select this
                                If (chkMaintainImageAspectRetio.Checked = True And (qPropertyItem.Id = 282 Or qPropertyItem.Id = 283)) Then
                                    Dim pr As PropertyItem = qPropertyItem
                                    Dim op As Integer = BitConverter.ToInt32(pr.Value, 0)
                                    Dim width As Integer = BitConverter.ToInt32(pr.Value, 4)
                                    Dim myratio As Double = op / width
                                End If
                                If qPropertyItem.Id = 296 Then
                                    Dim pr2 As PropertyItem = qPropertyItem
                                    ' unit is stored in 296
                                End If
                            Next

                            ' Orientation tag, hex 0112
                            pitem = GetNewPropertyItemObject()
                            ' The value 1 is written as a 2-byte little-endian type 3 (unsigned
                            ' short) value.
                            pitem.Id = 274
                            Dim b3(1) As Byte
                            b3(0) = 1
                            b3(1) = 0
                            pitem.Value = b3
                            pitem.Len = 2
                            pitem.Type = 3
                            acq.SetPropertyItem(pitem)
                            pitem = Nothing
                        End If

                        ' software
                        pitem = GetNewPropertyItemObject()
                        ' Type 2 is ASCII text. The ASCII encoder gives one byte per character, so
                        ' Len(strSoftWare) equals the byte count.
                        pitem.Id = 305
                        Dim strSoftWare As String
                        strSoftWare = "WatermarkImage.DotNet " & My.Application.Info.Version.ToString & " (www.software.example) approx version, please visit for a more exact representation"
                        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

                        pitem.Value = enc.GetBytes(strSoftWare)
                        pitem.Len = Len(strSoftWare)
                        pitem.Type = 2
                        acq.SetPropertyItem(pitem)
                        pitem = Nothing

                        ' When the aspect checkbox is clear, tags 282 and 283 are written as type
                        ' 5 rationals: bytes 72,0,0,0 then 1,0,0,0 are two little-endian 32-bit
                        ' integers giving 72/1. Tag 296 is then written as the short value 2.
                        If chkMaintainImageAspectRetio.Checked = False Then
                            pitem = GetNewPropertyItemObject()
                            pitem.Id = 282
                            Dim pitembytes(8) As Byte
                            pitembytes(0) = 72
                            pitembytes(1) = 0
                            pitembytes(2) = 0
                            pitembytes(3) = 0
                            pitembytes(4) = 1
                            pitembytes(5) = 0
                            pitembytes(6) = 0
                            pitembytes(7) = 0
                            pitem.Value = pitembytes
                            pitem.Len = 8
                            pitem.Type = 5
                            acq.SetPropertyItem(pitem)
                            pitem = Nothing

                            pitem = GetNewPropertyItemObject()
                            ' The byte array used for tag 282 is reused here; its contents are
                            ' reassigned before the second SetPropertyItem call.
                            pitem.Id = 283
                            pitembytes(0) = 72
                            pitembytes(1) = 0
                            pitembytes(2) = 0
                            pitembytes(3) = 0
                            pitembytes(4) = 1
                            pitembytes(5) = 0
                            pitembytes(6) = 0
                            pitembytes(7) = 0
                            pitem.Value = pitembytes
                            pitem.Len = 8
                            pitem.Type = 5
                            acq.SetPropertyItem(pitem)
                            pitem = Nothing

                            pitem = GetNewPropertyItemObject()
                            pitem.Id = 296
                            Dim unitBytes(1) As Byte
                            unitBytes(0) = 2
                            unitBytes(1) = 0
                            pitem.Value = unitBytes
                            pitem.Len = 2
                            pitem.Type = 3
                            acq.SetPropertyItem(pitem)
                            pitem = Nothing
                        End If

                        ' For each output format that is both enabled ("True") and has
                        ' isimagecustom equal to 1, the stored pre-watermark orientation is
                        ' applied to acr.
                        For Each dr1 As XmlElement In acf.getOutputFileFormatNodeList("Image")
                            ' for each file format
                            Dim sImageFormat As String = dr1("FormatName").InnerText
                            If acf.getWatermarkProperty("IsOutputFormatEnabled", "Image", sImageFormat) = "True" Then
                                If acf.getGlobalProperty("isimagecustom", "Image", sImageFormat, 0) = 1 Then
                                    applyOrientationToPropertyItems(acr, acf.getWatermarkProperty("orientationofimageintagsbeforewatermark", "Image", sImageFormat))
                                End If
                            End If
                        Next

                        ' Put it back after that pain...
                        acr = acq.PropertyItems()

                        ' Last but not least!!! Save the image properly!!!
                        Dim myQuality As Integer = acf.getGlobalProperty("jpegcompressionlevel", "Images", adg, 90)
                        ' The quality comes from the jpegcompressionlevel setting, with 90 passed
                        ' as the last argument of that lookup, and is sent as the only encoder
                        ' parameter.
                        Dim myQualityCommand As New EncoderParameter(Encoder.Quality, myQuality)
                        Dim myParams As New EncoderParameters(1)
                        myParams.Param(0) = myQualityCommand
                        fileEncoder = Nothing
                        ' Stops at the first codec whose MIME type is image/jpeg.
                        For Each fileEncoder In ImageCodecInfo.GetImageDecoders
                            If fileEncoder.MimeType = "image/jpeg" Then
                                Exit For
                            End If ' look for jpeg
                        Next

                        If (fileEncoder Is Nothing) Then
                            Return
                        End If

                        Try
                            ' If the resolution-adjust setting is 1, the read resolution adi/adj
                            ' is kept; otherwise the output is forced to 72x72.
                            If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                                acq.SetResolution(adi, adj)
                            Else
                                acq.SetResolution(72, 72)
                            End If
                            ' copy the bitmap
                            Dim lastPreview_image As New Bitmap(acq)
                            ' The fresh copy doesn't carry acq's resolution reliably, so the same
                            ' choice is applied to it again.
                            If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                                lastPreview_image.SetResolution(adi, adj)
                            Else
                                lastPreview_image.SetResolution(72, 72)
                            End If
                            GC.Collect()

                            ' Each tag is copied in its own Try, so a tag the bitmap rejects is
                            ' skipped and the rest are still copied.
                            If (Not (acr) Is Nothing) Then
                                For Each pr As PropertyItem In acr
                                    Try
                                        lastPreview_image.SetPropertyItem(pr)
                                    Catch exItem As Exception
                                        exItem = exItem
                                    End Try

                                Next
                            End If

                            ' The first save writes the copy with its metadata. Any failure is
                            ' only flagged here so that a second attempt can follow.
                            Dim IsSaveSuccessful As Boolean = True
                            Try
                                If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                                    lastPreview_image.SetResolution(adi, adj)
                                End If
                                lastPreview_image.Save(FilterIndex_SaveFileDialog1.FileName, fileEncoder, myParams)
                            Catch ex2 As Exception
                                IsSaveSuccessful = False

                            End Try

                            If IsSaveSuccessful = False Then
                                ' The retry saves a new bitmap built from the copy, which drops
                                ' the metadata copied onto it. If this also fails, both bitmaps
                                ' are disposed and the error goes to HandleError.
                                Dim lastPreview_image2 As New Bitmap(lastPreview_image)

                                If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                                    lastPreview_image2.SetResolution(adi, adj)
                                End If
                                ' Here we switch. We send a nice clean copy
                                Try
                                    lastPreview_image2.Save(FilterIndex_SaveFileDialog1.FileName, fileEncoder, myParams)
                                Catch
                                    lastPreview_image2.Dispose()
                                    lastPreview_image.Dispose()
                                    Throw
                                End Try

                                If lastPreview_image2 IsNot Nothing Then lastPreview_image2.Dispose()

                                lastPreview_image2 = Nothing
                                GC.Collect()
                            End If
                            ' Both bitmaps are released on success. acq is kept, so the image can
                            ' be saved again.
                            If lastPreview_image IsNot Nothing Then lastPreview_image.Dispose()
                            lastPreview_image = Nothing
                            GC.Collect()
                        Catch ex3 As Exception
                            ' Errors from the JPEG branch end up here; the other formats have no
                            ' handler in this routine.
                            HandleError(ex3)
                        End Try

                    Case 1
                        ' PNG gets only the optional resolution change, with no metadata edits and
                        ' no quality parameter; TIFF, BMP and GIF below follow the same pattern.
                        If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                            acq.SetResolution(adi, adj)
                        End If

                        acq.Save(FilterIndex_SaveFileDialog1.FileName, ImageFormat.Png)
                    Case 2
                        If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                            acq.SetResolution(adi, adj)
                        End If
                        acq.Save(FilterIndex_SaveFileDialog1.FileName, ImageFormat.Tiff)
                    Case 3
                        If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                            acq.SetResolution(adi, adj)
                        End If
                        acq.Save(FilterIndex_SaveFileDialog1.FileName, ImageFormat.Bmp)
                    Case 4
                        If acf.getGlobalProperty("shouldoutputimagebitsperpixelbeadjusted", "Images", adg, 1) = 1 Then
                            acq.SetResolution(adi, adj)
                        End If
                        acq.Save(FilterIndex_SaveFileDialog1.FileName, ImageFormat.Gif)
                    Case Else

                End Select
            End If

        End Sub
#End Region

#Region " ClickOnce Menu Strip Items"

        ''' <summary>
        ''' Mails the contents of imagedetails.html from the temp folder as an error report.
        ''' ReadAllText throws if that file doesn't exist.
        ''' </summary>
        Private Sub tsmiClickOnceSendErrorMessage_Click(ByVal e As Object, ByVal E2 As EventArgs)
            'Sends an error report about missing dll's or whatever
            Dim reportBody As String = My.Computer.FileSystem.ReadAllText(Path.GetTempPath() & "imagedetails.html")

            modErrorHandling.sendMail("support@mail.example", "a file for you", "Error report", reportBody, True)
        End Sub

#End Region

    End Class
End Namespace
