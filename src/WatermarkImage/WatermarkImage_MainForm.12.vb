' Binds the watermark editor form to the shared appStore. Two selection fields decide which stored
' record the controls show and edit: selImageWatermark for entries under DOM.TextWatermarks, and
' selImage for entries under DOM.ImageWatermarks. Selection handlers set a field, record it in the
' store, then call setControlValues or loadSelectedImageWatermarkAttributes to copy stored
' attributes into the controls. Checkbox handlers go the other way: each writes one attribute back
' and calls renderPreviewOfWatermarkImage. A load-in-progress flag in the store is set at the
' start of every attribute load and cleared at its end, so the file-list handler does not start a
' second load while one runs.
Option Strict On

Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits Form

    ''' <summary>
    ''' Shared settings store. Most reads and writes in this form go through it, keyed by a section
    ''' (DOM.TextWatermarks or DOM.ImageWatermarks) and the selected entry name.
    ''' </summary>
    Private appStore As Store
    ''' <summary>
    ''' Name of the entry picked in lstSelectedWatermarkFiles. Empty or Nothing means none, and
    ''' setControlValues then disables the export, delete and view buttons.
    ''' </summary>
    Private selImageWatermark As String
    ''' <summary>
    ''' Name of the entry picked in lstImageWatermarks, used as the key for attribute reads and
    ''' writes on DOM.ImageWatermarks in the loader and the checkbox handlers. Empty means none and
    ''' makes the loader disable the editing groups.
    ''' </summary>
    Private selImage As String

    ''' <summary>
    ''' Runs on form Load and again after each change of selection in lstSelectedWatermarkFiles. On
    ''' Load the field is still Nothing, and VB's string = operator treats Nothing as equal to
    ''' String.Empty, so the early exit disables the buttons without touching the store.
    ''' </summary>
    Private Sub setControlValues() Handles MyBase.Load
        If selImageWatermark = String.Empty Then
            Me.cmd_ExportBtn.Enabled = False
            Me.cmd_DeleteBtn.Enabled = False
            Me.cmd_ViewWatermark.Enabled = False
            Exit Sub
        End If

        Me.cmd_ExportBtn.Enabled = True
        Me.cmd_DeleteBtn.Enabled = True
        Me.cmd_ViewWatermark.Enabled = True

        ' Text, description and file fields come straight from the text watermark record keyed by
        ' selImageWatermark.
        Me.mTxtWatermark.Text = appStore.getStringValue(DOM.AttrText, DOM.TextWatermarks, selImageWatermark)

        ' Boolean attributes are stored as text, and only an exact match with DOM.ValueTrue checks
        ' the box. A missing or differently spelled value reads as unchecked.
        If appStore.getStringValue(DOM.AttrFont_bold, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.chk_Bold.Checked = True
        Else
            Me.chk_Bold.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrItalic, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.chk_Italic.Checked = True
        Else
            Me.chk_Italic.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrStriked_out, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.ChkStrikeOut.Checked = True
        Else
            Me.ChkStrikeOut.Checked = False
        End If

        ' Defaults apply when the attribute is missing: direction index 0 and angle 90. A stored
        ' direction that is not a valid index into cmb_Direction, or an angle outside
        ' nud_RotationAngle's range, makes the assignment throw, and nothing here catches it.
        Me.cmb_Direction.SelectedIndex = appStore.getIntValue(DOM.AttrDirection, DOM.TextWatermarks, selImageWatermark, 0)
        Me.nud_RotationAngle.Value = CDec(appStore.getIntValue(DOM.AttrAngle, DOM.TextWatermarks, selImageWatermark, 90))

        ' The five tile-source buttons are set one after another, each from its own attribute, and
        ' no default is chosen here when all of them are false.
        If appStore.getStringValue(DOM.AttrUseTileImage, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.RbTileImage.Checked = True
        Else
            Me.RbTileImage.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrUseTileText, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.RbTileText.Checked = True
        Else
            Me.RbTileText.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrUseTileDate, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.RbTileDate.Checked = True
        Else
            Me.RbTileDate.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrUseTileExif, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.RbTileExifTag.Checked = True
        Else
            Me.RbTileExifTag.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrUseTileCustom, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.RbTileCustom.Checked = True
        Else
            Me.RbTileCustom.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrTilePosCentered, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            RbCenter.Checked = True
        Else
            RbCenter.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrTilePosMMMM, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            RbMMMM.Checked = True
        Else
            RbMMMM.Checked = False
        End If

        ' Position falls back to Center when neither stored attribute is true, for example for an
        ' entry that has no position attributes yet.
        If Not Me.RbCenter.Checked And Not Me.RbMMMM.Checked Then
            Me.RbCenter.Checked = True
        End If

        If appStore.getStringValue(DOM.AttrMultiLine, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.rb_FitMultiLine.Checked = True
        Else
            Me.rb_FitMultiLine.Checked = False
        End If

        If appStore.getStringValue(DOM.AttrFitToImage, DOM.TextWatermarks, selImageWatermark) = DOM.ValueTrue Then
            Me.rb_FitToImage.Checked = True
        Else
            Me.rb_FitToImage.Checked = False
        End If

        ' The same fallback applies to the fit mode: when neither mode is stored, fit-to-image is
        ' chosen.
        If Not Me.rb_FitMultiLine.Checked And Not Me.rb_FitToImage.Checked Then
            Me.rb_FitToImage.Checked = True
        End If

        Me.txt_WatermarkDescription.Text = appStore.getStringValue(DOM.AttrDescription, DOM.TextWatermarks, selImageWatermark)
        Me.mTxtWatermarkFile.Text = appStore.getStringValue(DOM.AttrFile, DOM.TextWatermarks, selImageWatermark)

    End Sub

    ''' <summary>
    ''' Creates a new image watermark entry named img. Empty input adds nothing, and a duplicate
    ''' name adds nothing and shows a warning. In every case the start button state and the preview
    ''' are refreshed at the end.
    ''' </summary>
    Private Sub addWatermarkImages(ByVal img As String)
        If img <> String.Empty Then
            If appStore.ItemExists(DOM.ImageWatermarks, img) Then
                MessageBox.Show(LocMessages.msgWatermarkAlreadyExists, LocMessages.msgWatermarkAlreadyExists_Head, MessageBoxButtons.OK)
            Else

                ' Add returns the new item's index, which is then used to select and check the
                ' item so it becomes the active entry.
                Dim idx As Integer = Me.lstImageWatermarks.Items.Add(img)
                Me.lstImageWatermarks.SelectedIndex = idx
                Me.lstImageWatermarks.SetItemChecked(idx, True)
                ' The store record is created with the name, its watermark file is set to the same
                ' string, and it is marked selected to match the checked list item.
                appStore.addItem(DOM.ImageWatermarks, DOM.AttrName, img)
                appStore.setStringValue(DOM.AttrWatermarkFile, img, DOM.ImageWatermarks, img)
                appStore.setStringValue(DOM.AttrSelected, DOM.ValueTrue, DOM.ImageWatermarks, img)

            End If
        End If
        setStartButtonStatus()
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub btn_AddWatermark_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' InputBox returns an empty string when cancelled, which addWatermarkImages treats as
        ' nothing to add.
        Dim watermarkName As String = InputBox(LocMessages.inputNameOfWatermark, LocMessages.inputNameOfWatermark_caption, String.Empty)
        addWatermarkImages(watermarkName)
    End Sub

    Private Sub btn_RemoveWatermark_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' With no selection there is nothing to remove, so the method returns before the
        ' confirmation and without refreshing.
        If Me.lstImageWatermarks.SelectedIndex < 0 Then
            Exit Sub
        End If

        If MessageBox.Show(LocMessages.msgRemoveWatermark, LocMessages.msgRemoveWatermark_head, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' Cleared before the deletion so the reload below runs with no entry unless a new
            ' selection sets the field again. An emptied list therefore ends with the editing
            ' groups disabled.
            Me.selImage = String.Empty
            Dim watermarkName As String = Me.lstImageWatermarks.SelectedItem.ToString()
            If appStore.getDocument(DOM.ImageWatermarks) IsNot Nothing Then
                For Each elem As System.Xml.XmlElement In appStore.getDocument(DOM.ImageWatermarks)
                    ' Entries are matched by comparing the text of their name child element with
                    ' the list item's text, so the list text and the stored name must stay
                    ' identical.
                    If elem.Item(DOM.ElementName).InnerText = watermarkName Then
                        appStore.getDocument(DOM.ImageWatermarks).RemoveChild(elem)
                        ' Saving the store and removing the list item both happen inside the
                        ' match, once for each matching element.
                        appStore.save_dom_doc()
                        Me.lstImageWatermarks.Items.RemoveAt(Me.lstImageWatermarks.SelectedIndex)
                    End If

                Next
            End If
            ' Selects the first remaining entry. With an empty list the selection stays at none.
            If Me.lstImageWatermarks.Items.Count > 0 Then
                Me.lstImageWatermarks.SelectedIndex = 0
            End If

            loadSelectedImageWatermarkAttributes()
        End If

        setStartButtonStatus()
        renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' Copies the stored attributes of the selImage entry into the image watermark controls. The
    ''' in-progress flag is set on entry and cleared on both exits. An exception from the Try block
    ''' is reported, and the flag is still cleared afterwards.
    ''' </summary>
    Private Sub loadSelectedImageWatermarkAttributes()
        appStore.setLoadWatermarkInProgress(True)

        ' No entry is selected: disable the editing groups and browse buttons and skip all reads.
        If Me.selImage = String.Empty Then
            Me.grp_Mosaic.Enabled = False
            Me.grp_Contour.Enabled = False
            Me.grp_Text.Enabled = False
            Me.grp_tileInvertFilter.Enabled = False
            Me.cmd_BrowseBGImage.Enabled = False
            Me.btn_BrowseWatermark.Enabled = False

            appStore.setLoadWatermarkInProgress(False)

            Exit Sub
        End If

        Me.grp_Mosaic.Enabled = True
        Me.grp_Contour.Enabled = True
        Me.grp_Text.Enabled = True
        Me.grp_tileInvertFilter.Enabled = True
        Me.cmd_BrowseBGImage.Enabled = True
        Me.btn_BrowseWatermark.Enabled = True


        ' Setting a NumericUpDown Value outside its Minimum..Maximum throws. One out-of-range
        ' stored number therefore ends the load at that point via ReportError, and every control
        ' after it keeps its previous value.
        Try
            Me.nud_Transparency.Value = CDec(appStore.getIntValue(DOM.AttrTransparency, DOM.ImageWatermarks, Me.selImage, 0))
            Me.nud_ImageAngle.Value = CDec(appStore.getIntValue(DOM.AttrImageAngle, DOM.ImageWatermarks, Me.selImage, 0))

            If appStore.getStringValue(DOM.AttrStrech_image, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.chk_StrechToImage.Checked = True
            Else
                Me.chk_StrechToImage.Checked = False
            End If

            ' Colors are stored as ARGB integers, with Color.Black.ToArgb() as the default when
            ' none is stored.
            Me.lbFontColor.ForeColor = Color.FromArgb(appStore.getIntValue(DOM.AttrForeColor, DOM.ImageWatermarks, Me.selImage, Color.Black.ToArgb()))
            Me.lbFontBorderColor.ForeColor = Color.FromArgb(appStore.getIntValue(DOM.AttrFontBorderColor, DOM.ImageWatermarks, Me.selImage, Color.Black.ToArgb()))
            lbFontOverlineColor.ForeColor = Color.FromArgb(appStore.getIntValue(DOM.AttrOverLineColor, DOM.ImageWatermarks, selImage, Color.Black.ToArgb()))

            Me.nud_ContrastWatermark.Value = CDec(appStore.getIntValue(DOM.AttrWatermarkContrast, DOM.ImageWatermarks, Me.selImage, 1))

            If appStore.getStringValue(DOM.AttrUseImageColor, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useImageColor.Checked = True
            Else
                Me.cb_useImageColor.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseImageBrightness, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useImageBrightness.Checked = True
            Else
                Me.cb_useImageBrightness.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseImageContrast, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useImageContrast.Checked = True
            Else
                Me.cb_useImageContrast.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseText, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_UseText.Checked = True
            Else
                Me.cb_UseText.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseMosaic, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_Mosaic.Checked = True
            Else
                Me.cb_Mosaic.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseContour, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_Contour.Checked = True
            Else
                Me.cb_Contour.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseTileInvertFilter, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_tileInvertFilter.Checked = True
            Else
                Me.cb_tileInvertFilter.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseImageGrayScale, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useImageGrayScale.Checked = True
            Else
                Me.cb_useImageGrayScale.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUsePrewittPos, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_usePrewittPos.Checked = True
            Else
                Me.cb_usePrewittPos.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUsePrewittNeg, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_usePrewittNeg.Checked = True
            Else
                Me.cb_usePrewittNeg.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseBlur, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useBlur.Checked = True
            Else
                Me.cb_useBlur.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseSharpen, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useSharpen.Checked = True
            Else
                Me.cb_useSharpen.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseFindEdges, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useFindEdges.Checked = True
            Else
                Me.cb_useFindEdges.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseEmbossLaplacian, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useEmbossLaplacian.Checked = True
            Else
                Me.cb_useEmbossLaplacian.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseSmooth, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useSmooth.Checked = True
            Else
                Me.cb_useSmooth.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseEngrave, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useEngrave.Checked = True
            Else
                Me.cb_useEngrave.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseOffset, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useOffset.Checked = True
            Else
                Me.cb_useOffset.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseReliefNW, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useReliefNW.Checked = True
            Else
                Me.cb_useReliefNW.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseReliefSE, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useReliefSE.Checked = True
            Else
                Me.cb_useReliefSE.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseAverage, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useAverage.Checked = True
            Else
                Me.cb_useAverage.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseOrange, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_Orange.Checked = True
            Else
                Me.cb_Orange.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseBlueGreen, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useBlueGreen.Checked = True
            Else
                Me.cb_useBlueGreen.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUsePurpleGreen, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_usePurpleGreen.Checked = True
            Else
                Me.cb_usePurpleGreen.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseYellowBlue, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useYellowBlue.Checked = True
            Else
                Me.cb_useYellowBlue.Checked = False
            End If

            If appStore.getStringValue(DOM.AttrUseRedCyan, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useRedCyan.Checked = True
            Else
                Me.cb_useRedCyan.Checked = False
            End If

            Me.txt_ImageDescription.Text = appStore.getStringValue(DOM.AttrImageDescription, DOM.ImageWatermarks, Me.selImage)
            Me.mTxtImageText.Text = appStore.getStringValue(DOM.AttrImageText, DOM.ImageWatermarks, Me.selImage)
            Me.mTxtImageFile.Text = appStore.getStringValue(DOM.AttrImageFile, DOM.ImageWatermarks, Me.selImage)

            Me.nud_ImageTileWidth.Value = CDec(appStore.getIntValue(DOM.AttrImageTileWidth, DOM.ImageWatermarks, Me.selImage, 0))

            ' Text and image scale are clamped to 10..100 percent before assignment. For example,
            ' a stored 150 shows as 100, a stored 5 shows as 10, and a missing value gives the
            ' default 100.
            Dim sizePercent As Integer = appStore.getIntValue(DOM.AttrTextScale, DOM.ImageWatermarks, Me.selImage, 100)
            If sizePercent < 10 Then
                sizePercent = 10
            End If
            If sizePercent > 100 Then
                sizePercent = 100
            End If
            Me.nud_TextScale.Value = CDec(sizePercent)
            sizePercent = appStore.getIntValue(DOM.AttrImageScale, DOM.ImageWatermarks, Me.selImage, 100)
            If sizePercent < 10 Then
                sizePercent = 10
            End If
            If sizePercent > 100 Then
                sizePercent = 100
            End If
            Me.nud_ImageScale.Value = CDec(sizePercent)

            Me.nud_MosaicSize.Value = CDec(appStore.getIntValue(DOM.AttrMosaicSize, DOM.ImageWatermarks, Me.selImage, 1))
            Me.nud_OffsetX.Value = CDec(appStore.getIntValue(DOM.AttrOffsetX, DOM.ImageWatermarks, Me.selImage, 0))
            Me.nud_OffsetY.Value = CDec(appStore.getIntValue(DOM.AttrOffsetY, DOM.ImageWatermarks, Me.selImage, 0))

            ' Called only after nud_TextScale and nud_ImageScale hold the loaded values.
            updateScaleControls()

            ' The position is selected by matching its stored string against the combo box items.
            Me.cmb_WatermarkPosition.SelectedItem = appStore.getStringValue(DOM.AttrPosition, DOM.ImageWatermarks, Me.selImage)
            Try
                ' Bleach color is stored as text and parsed here. If parsing fails, the exception
                ' is swallowed and the label keeps its previous color.
                Me.lb_bleachColor.ForeColor = Color.FromArgb(Convert.ToInt32(appStore.getStringValue(DOM.AttrBleachColor, DOM.ImageWatermarks, Me.selImage)))
            Catch ex As Exception

            End Try


            ' Contour values are read as doubles, defaulting to contrast 1.0 and depth 0.0.
            Me.nud_ContourContrast.Value = CDec(appStore.getDoubleValue(DOM.AttrContourContrast, DOM.ImageWatermarks, Me.selImage, 1.0))
            Me.nud_ContourDepth.Value = CDec(appStore.getDoubleValue(DOM.AttrContourDepth, DOM.ImageWatermarks, Me.selImage, 0.0))

            Me.txtWatermarkPivotValue.Text = appStore.getStringValue(DOM.AttrColorTonePivotValue, DOM.ImageWatermarks, Me.selImage)
            Me.nud_WatermarkFrameWidth.Value = CDec(appStore.getIntValue(DOM.AttrFrameWidth, DOM.ImageWatermarks, Me.selImage, 1))

            If appStore.getStringValue(DOM.AttrUseFrame, DOM.ImageWatermarks, Me.selImage) = DOM.ValueTrue Then
                Me.cb_useWatermarkFrame.Checked = True
            Else
                Me.cb_useWatermarkFrame.Checked = False
            End If

        Catch ex As Exception
            ReportError(ex)
        End Try

        appStore.setLoadWatermarkInProgress(False)
    End Sub

    ''' <summary>
    ''' Shows the option groups that match the checked option checkboxes and enables their dependent
    ''' controls. All five groups share one slot at (291, 8), 228 high and Me.Width - 318 wide (a
    ''' 1000-pixel form gives 682). They are anchored left, top and right so they widen with the
    ''' form, and when several are visible at once they overlap.
    ''' </summary>
    Private Sub setControlVisibility()
        Me.grp_Text.Hide()
        Me.grp_Mosaic.Hide()
        Me.groupImageTile.Hide()
        Me.grp_Contour.Hide()
        Me.grp_tileInvertFilter.Hide()

        Me.groupImageTile.Location = New System.Drawing.Point(291, 8)
        Me.grp_Text.Location = New System.Drawing.Point(291, 8)
        Me.grp_Mosaic.Location = New System.Drawing.Point(291, 8)
        Me.grp_Contour.Location = New System.Drawing.Point(291, 8)
        Me.grp_tileInvertFilter.Location = New System.Drawing.Point(291, 8)

        Me.groupImageTile.Size = New System.Drawing.Size(Me.Width - 318, 228)
        Me.grp_Text.Size = New System.Drawing.Size(Me.Width - 318, 228)
        Me.grp_Mosaic.Size = New System.Drawing.Size(Me.Width - 318, 228)
        Me.grp_Contour.Size = New System.Drawing.Size(Me.Width - 318, 228)
        Me.grp_tileInvertFilter.Size = New System.Drawing.Size(Me.Width - 318, 228)

        Me.groupImageTile.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Me.grp_Text.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Me.grp_Mosaic.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Me.grp_Contour.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Me.grp_tileInvertFilter.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

        ' Dependent controls start disabled and are re-enabled below by any option that uses them.
        ' For instance, cmd_BrowseBGImage ends up enabled if text or mosaic is checked, even
        ' though the loader enabled it earlier.
        Me.cb_useImageColor.Enabled = False
        Me.cb_useImageBrightness.Enabled = False
        Me.cb_useImageContrast.Enabled = False
        Me.txt_ImageDescription.Enabled = False
        Me.nud_ImageTileWidth.Enabled = False
        Me.cb_useEngrave.Enabled = False
        Me.cb_useSmooth.Enabled = False
        Me.cmd_BrowseBGImage.Enabled = False

        If Me.cb_UseText.Checked Then
            Me.grp_Text.Show()
            Me.cmd_BrowseBGImage.Enabled = True
            Me.cb_useImageColor.Enabled = True
            Me.cb_useImageBrightness.Enabled = True
            Me.cb_useImageContrast.Enabled = True
            Me.txt_ImageDescription.Enabled = True
            Me.nud_ImageTileWidth.Enabled = True
            ' Text mode also reloads the image named in mTxtImageFile.
            loadImageWatermarkImage(Me.mTxtImageFile.Text)
        End If

        If Me.cb_Mosaic.Checked Then
            Me.grp_Mosaic.Show()
            Me.cmd_BrowseBGImage.Enabled = True
            Me.nud_ImageTileWidth.Enabled = True
            Me.cb_useEngrave.Enabled = True
            Me.cb_useSmooth.Enabled = True
        End If

        If Me.cb_tileInvertFilter.Checked Then
            Me.grp_tileInvertFilter.Show()
            Me.nud_ImageTileWidth.Enabled = True
        End If

        If Me.cb_Contour.Checked Then
            Me.grp_Contour.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reads its selection from lstSelectedWatermarkFiles. It stores the chosen name (or empty for
    ''' none) under DOM.AttrWatermark, then fills the text watermark controls and redraws.
    ''' </summary>
    Private Sub lb_ImageWatermarks_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.selImageWatermark = String.Empty
        If Me.lstSelectedWatermarkFiles.SelectedIndex > -1 Then
            Me.selImageWatermark = Me.lstSelectedWatermarkFiles.SelectedItem.ToString()
        End If

        appStore.setStringValue(DOM.AttrWatermark, Me.selImageWatermark)

        setControlValues()
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Reads its selection from lstImageWatermarks. It records the name under DOM.AttrImage,
    ''' reloads the entry's attributes unless a load is already running, then loads the image from
    ''' mTxtImageFile and redraws.
    ''' </summary>
    Private Sub lb_WatermarkFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.selImage = String.Empty
        If Me.lstImageWatermarks.SelectedIndex > -1 Then
            Me.selImage = Me.lstImageWatermarks.SelectedItem.ToString()
        End If

        appStore.setStringValue(DOM.AttrImage, Me.selImage)

        ' Skipped while loadSelectedImageWatermarkAttributes is running, so a selection change
        ' raised during a load does not start a nested load.
        If Not appStore.getLoadWatermarkInProgress() Then
            loadSelectedImageWatermarkAttributes()
        End If

        ' Uses the file path the loader just copied into mTxtImageFile, or the earlier text when
        ' the load was skipped.
        loadImageWatermarkImage(Me.mTxtImageFile.Text)
        renderPreviewOfWatermarkImage()
    End Sub


    ''' <summary>
    ''' Checkbox handlers like this one write a single attribute of the selImage entry and then
    ''' redraw the preview.
    ''' </summary>
    Private Sub cb_useBlur_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        appStore.setBooleanValue(DOM.AttrUseBlur, Me.cb_useBlur.Checked, DOM.ImageWatermarks, Me.selImage)

        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub cb_useSharpen_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        appStore.setBooleanValue(DOM.AttrUseSharpen, Me.cb_useSharpen.Checked, DOM.ImageWatermarks, Me.selImage)

        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Does not test Checked, so it runs on both checking and unchecking and switches to the canvas
    ''' tab either way.
    ''' </summary>
    Private Sub RbCanvasMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        tcActionPresets.SelectedTab = tpCanvas
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Like the canvas handler, it switches to the grid tab whenever the button's state changes.
    ''' </summary>
    Private Sub RbGridMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        tcActionPresets.SelectedTab = tpGrid
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Inserts the tag text returned by the FileTags dialog at the caret of mTxtImageText. For
    ''' example, text "abc" with the caret at 1 and tag "X" becomes "aXbc". The Using block disposes
    ''' the dialog, and Cancel leaves the text untouched.
    ''' </summary>
    Private Sub cmd_InsertFileTag_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using tagsDialog As New FileTags()
            If tagsDialog.ShowDialog() = DialogResult.OK Then
                Dim cursorPos As Integer = Me.mTxtImageText.SelectionStart
                Dim textBefore As String = Me.mTxtImageText.Text.Substring(0, cursorPos)
                Dim textAfter As String = Me.mTxtImageText.Text.Substring(cursorPos)
                Me.mTxtImageText.Text = textBefore & tagsDialog.retVal & textAfter
            End If
        End Using
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Shared handler for the option checkboxes. It first persists all four option flags so the
    ''' store matches the checkboxes, then rebuilds group visibility, the dependent watermark,
    ''' filter and border controls, and finally the preview, in that order.
    ''' </summary>
    Private Sub updateGrids(ByVal sender As Object, ByVal e As EventArgs)
        appStore.setBooleanValue(DOM.AttrUseMosaic, Me.cb_Mosaic.Checked, DOM.ImageWatermarks, Me.selImage)
        appStore.setBooleanValue(DOM.AttrUseText, Me.cb_UseText.Checked, DOM.ImageWatermarks, Me.selImage)
        appStore.setBooleanValue(DOM.AttrUseContour, Me.cb_Contour.Checked, DOM.ImageWatermarks, Me.selImage)
        appStore.setBooleanValue(DOM.AttrUseTileInvertFilter, Me.cb_tileInvertFilter.Checked, DOM.ImageWatermarks, Me.selImage)
        setControlVisibility()
        updateWatermarkControls()
        updateFilterControls()
        setBorderControls()
        renderPreviewOfWatermarkImage()
    End Sub


#Region "Appearance"

    ''' <summary>
    ''' Same pattern as the other filter checkboxes: store the flag for selImage, then redraw.
    ''' </summary>
    Private Sub cb_useFindEdges_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        appStore.setBooleanValue(DOM.AttrUseFindEdges, Me.cb_useFindEdges.Checked, DOM.ImageWatermarks, Me.selImage)
        renderPreviewOfWatermarkImage()
    End Sub


#End Region
End Class
End Namespace
