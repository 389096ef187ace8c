' Event handlers and helpers for the watermark main form. Most handlers copy one control's value
' into the `_setup` key/value store and then call `renderPreviewOfWatermarkImage`, so the preview
' is drawn from the setting just stored. Watermark settings go in a section chosen by
' `_selectedWatermark`; output settings go in one chosen by `_selectedOutputType`. The two colour
' pickers share the dialog's custom colours through `My.Settings.CustomColours`, saving them as
' joined integer text. Other members draw a border pattern onto a bitmap, keep at least one list
' item checked, accept dropped files, pick folders through fallback chains and assemble external
' links opened with `Process.Start`.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Text

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form


    ''' <summary>
    ''' Stores the state of all five border radio buttons under the current watermark's section,
    ''' because a radio group changes two buttons at once. The preview is rendered last, after the
    ''' dependent controls are refreshed, so it reads the updated values.
    ''' </summary>
    Private Sub SaveAllOptions(sender As Object, e As EventArgs)
        ' The same key order and section arguments appear in `OnOptionsSaveRequested`; keep both
        ' handlers in step when adding a radio button.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148531), GetRadioButton4().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158403), RadioButton5().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148570), GetRadioButton3().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148750), GetRadioButton1().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148632), GetRadioButton2().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        ' The four refresh calls run before rendering; reordering them could leave the controls
        ' out of step with the stored radio state when the preview is drawn.
        UpdateBorderRadioLabels()
        RefreshBorderControls()
        SetBorderControlsEnabled()
        setBorderControls()
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Lets the user pick the text colour of `GetButton7`, which is also where the current choice
    ''' is kept. The new colour goes to the store as a signed ARGB integer string.
    ''' </summary>
    Private Sub PickForeColor(sender As Object, e As EventArgs)

        Dim MyDialog As ColorDialog = New ColorDialog()
        Dim intCustColours As Integer()

        ' Saved custom colours are loaded only when the setting is non-empty and contains the
        ' resolved separator string; otherwise the dialog opens with its default custom colours.
        If Not String.IsNullOrEmpty(My.Settings.CustomColours) Then
            If My.Settings.CustomColours.Contains(StringDecoder.ResolveString(512105202)) Then
                ' Each comma-separated piece goes through `ParseColourValue`, and empty pieces are
                ' dropped first, so a trailing comma does not produce an extra entry.
                intCustColours = Array.ConvertAll(My.Settings.CustomColours.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries), New Converter(Of String, Integer)(AddressOf ParseColourValue))
                MyDialog.CustomColors = intCustColours
            End If
        End If

        MyDialog.Color = GetButton7().ForeColor

        ' Update the text box color if the user clicks OK 
        MyDialog.ShowDialog()
        ' The custom colours are read back and saved after the dialog closes, so colours added in
        ' the dialog persist to the next picker, including `PickSecondaryColor`.
        intCustColours = MyDialog.CustomColors
        My.Settings.CustomColours = String.Join(StringDecoder.ResolveString(512105202), Array.ConvertAll(intCustColours, New Converter(Of Integer, String)(Function(colour As Integer) colour.ToString())))

        GetButton7().ForeColor = MyDialog.Color
        ' `ToArgb` packs alpha, red, green and blue into one signed integer; opaque red, for
        ' example, is stored as "-65536".
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149823), GetButton7().ForeColor.ToArgb().ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' Stores the numeric value as text under the current watermark section, then re-renders.
    ''' `Decimal.ToString` uses the current culture, so the decimal separator follows the user's
    ''' locale.
    ''' </summary>
    Private Sub OnFirstNumericChanged(sender As Object, e As EventArgs)

        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112279), GetNumericUpDown3().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub OnSecondNumericChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112301), GetNumericUpDown2().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)

        renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' Draws a frame onto the given bitmap in place. Without `ScaleWidth`, four solid pen strokes
    ''' are inset by `diffPixelsRight`. With it, only the top and left edges get bevelled bands that
    ''' fade from `penColor` to transparent.
    ''' </summary>
    Private Sub DrawWatermarkPattern(ByRef ImageToPutTheBorderOn As Bitmap, ByVal thickness As Single, ByVal diffPixelsRight As Integer, penColor As Color, ByVal ScaleWidth As Boolean)

        Dim g As System.Drawing.Graphics

        g = System.Drawing.Graphics.FromImage(ImageToPutTheBorderOn)
        g.PageUnit = GraphicsUnit.Pixel

        Dim x As Integer = ImageToPutTheBorderOn.Width
        Dim y As Integer = ImageToPutTheBorderOn.Height

        If Not ScaleWidth Then

            Dim myPen As New Pen(penColor, thickness)

            ' Each stroke is centred half a thickness in, so its outer edge lands on the inset.
            ' With width 100, inset 5 and thickness 4, the top line runs along y=7 from x=9 to
            ' x=91 and covers y 5 to 9.
            g.DrawLine(myPen, diffPixelsRight + thickness, diffPixelsRight + thickness / 2, x - diffPixelsRight - thickness, diffPixelsRight + thickness / 2)       'a
            ' Vertical strokes span the full inset height, while the horizontal ones start and
            ' stop a full thickness in. This way the two strokes do not paint the same corner
            ' pixels twice, which would show with semi-transparent colours.
            g.DrawLine(myPen, diffPixelsRight + thickness / 2, diffPixelsRight, diffPixelsRight + thickness / 2, y - diffPixelsRight)     'b

            g.DrawLine(myPen, x - diffPixelsRight - thickness / 2, diffPixelsRight, x - diffPixelsRight - thickness / 2, y - diffPixelsRight)       'c
            g.DrawLine(myPen, diffPixelsRight + thickness, y - diffPixelsRight - thickness / 2, x - diffPixelsRight - thickness, y - diffPixelsRight - thickness / 2)       'd

        Else

            ' `LinearGradientBrush` rejects an empty rectangle, so this branch needs a thickness
            ' that rounds to at least 1.
            Dim intThickness As Integer = CInt(thickness)
            Dim rect As Rectangle = New Rectangle(0, 0, intThickness, intThickness)

            ' The gradient is defined over a thickness-sized square and tiles beyond it by
            ' default. Each band therefore fades once across its own width, wherever it sits along
            ' the edge.
            Dim myBrush As LinearGradientBrush = New LinearGradientBrush(rect, penColor, Color.Transparent, LinearGradientMode.Vertical)
            ' Trapezoid for the top edge: full width at y=0, narrowing by the thickness at each
            ' end at y=thickness. This forms the 45-degree mitre where it meets the left band.
            Dim pointsReversed As Point() = {New Point(0, 0), New Point(ImageToPutTheBorderOn.Width, 0), New Point(CInt(ImageToPutTheBorderOn.Width - thickness), intThickness), New Point(0 + intThickness, intThickness)}
            g.FillPolygon(myBrush, pointsReversed)

            ' Matching trapezoid for the left edge. It is filled with a horizontal gradient so the
            ' fade runs inward from the left side.
            Dim points As Point() = {New Point(0, 0), New Point(0 + intThickness, intThickness), New Point(0 + intThickness, CInt(ImageToPutTheBorderOn.Height - intThickness)), New Point(0, ImageToPutTheBorderOn.Height)}
            myBrush = New LinearGradientBrush(rect, penColor, Color.Transparent, LinearGradientMode.Horizontal)
            g.FillPolygon(myBrush, points)


        End If

    End Sub

    Private Sub OnThirdNumericChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112480), GetNumericUpDown5().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnFourthNumericChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112444), GetNumericUpDown6().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Inserts a resolved token into the watermark text at the caret. With text "abcd" and the
    ''' caret at 2, the result is "ab", then the token, then "cd". Any selected text is kept rather
    ''' than replaced.
    ''' </summary>
    Private Sub InsertTextAtCaret(sender As Object, e As EventArgs)

        Dim index As Integer
        Dim part1 As String
        Dim part2 As String

        index = GetWatermarkTextBox().SelectionStart
        part1 = GetWatermarkTextBox().Text.Substring(0, index)
        part2 = GetWatermarkTextBox().Text.Substring(index)

        ' Replacing the whole `Text` raises the box's text-changed event, so any handler wired to
        ' it sees the inserted token.
        GetWatermarkTextBox().Text = part1 & StringDecoder.ResolveString(512100578) & part2
    End Sub

    Private Sub OnWatermarkTextChanged(sender As Object, e As EventArgs)

        ' The stored text is read from `GetTextBox1` rather than from the box `InsertTextAtCaret`
        ' edits.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512102072), GetTextBox1().Text, StringDecoder.ResolveString(513147143), _selectedWatermark)

        renderPreviewOfWatermarkImage()

    End Sub

    Private Sub OnFifthNumericChanged(sender As Object, e As EventArgs)

        _setup.SetKeyValuePair(StringDecoder.ResolveString(512101240), GetNumericUpDown4().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)

        renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' Stores the check state without re-rendering, unlike the neighbouring handlers, so the
    ''' preview updates only on the next render.
    ''' </summary>
    Private Sub OnOptionChecked(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161189), GetCheckBox2().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
    End Sub

    Private Sub OnRelayedClick(sender As Object, e As EventArgs)
        OnRegisterClicked(sender, e)
    End Sub

    Private Sub OnSixthNumericChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112376), GetNumericUpDown7().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Output-folder options are stored under the section named by `_selectedOutputType`, not the
    ''' watermark section.
    ''' </summary>
    Private Sub OnSaveFolderCheckChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158695), GetRadioButton38().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
    End Sub

    Private Sub OnAlternateSaveCheckChanged(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158572), GetRadioButton34().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
    End Sub

    ''' <summary>
    ''' Owner-draws one list entry: the entry at index 1 in red, every other entry in black.
    ''' Out-of-range indices, such as -1 for an empty list, get only the background and focus
    ''' rectangle.
    ''' </summary>
    Private Sub DrawListItem(sender As Object, e As DrawItemEventArgs)
        e.DrawBackground()
        Dim e_State As Integer = e.State And DrawItemState.Selected
        Dim i As Integer = e.Index

        If i >= 0 AndAlso i < GetListBox108().Items.Count Then
            Dim itemText As String = GetListBox108().Items.Item(i).ToString()

            ' Draw the text for the item using the e.Graphics method. 
            Dim col As SolidBrush

            If (i = 1) Then
                col = New SolidBrush(Color.Red)
            Else
                col = New SolidBrush(Color.Black)
            End If

            ' Text is placed at the item rectangle's top-left corner from `GetItemRectangle`,
            ' using a named font at size 8.
            e.Graphics.DrawString(itemText, New Font(StringDecoder.ResolveString(513152984), 8), col, GetListBox108().GetItemRectangle(i).Location)

        End If
        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' The registry value is written before `LoadLanguage` runs, so the reload picks up the new
    ''' choice. The three language handlers differ only in the value written.
    ''' </summary>
    Private Sub SelectEnglishLanguage(sender As Object, e As EventArgs)
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111299))
        LoadLanguage()
    End Sub

    Private Sub SelectOtherLanguage(sender As Object, e As EventArgs)
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111366))
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Builds the diagnostic text from four instance flags, each followed by a resolved line
    ''' terminator. It attaches the setup file and a temp file, shows the dialog modally and
    ''' disposes it once the dialog closes.
    ''' </summary>
    Private Sub ShowDiagnosticsDialog(sender As Object, e As EventArgs)

        Dim aHelp = New Help With {.strRegs = StringDecoder.ResolveString(512114588) & _hasCheckedExpiry.ToString() & StringDecoder.ResolveString(513151849)}
        aHelp.strRegs += StringDecoder.ResolveString(512114579) & _helpFlagC.ToString() & StringDecoder.ResolveString(513151849)
        aHelp.strRegs += StringDecoder.ResolveString(512114612) & _helpFlagB.ToString() & StringDecoder.ResolveString(513151849)
        aHelp.strRegs += StringDecoder.ResolveString(512114524) & _helpFlagD.ToString() & StringDecoder.ResolveString(513151849)

        aHelp.addFileToMessage(_setup.FileName)

        ' The same temp-folder file is displayed by `ShowTempFileContents`.
        aHelp.addFileToMessage(System.IO.Path.GetTempPath() + StringDecoder.ResolveString(512102696))

        aHelp.strVersion = My.Application.Info.Version.ToString()

        aHelp.ShowDialog()
        aHelp.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the first folder that exists from a chain of candidates: the argument, then
    ''' Pictures, then `GetDefaultFolder`, then the Desktop, then a subfolder of the default folder.
    ''' If none exists, a fixed resolved string is returned.
    ''' </summary>
    Public Function verifyInitialDirectory(strStartPath As String) As String

        Dim startPath As String = strStartPath

        Try
            ' In VB, `Nothing` compares equal to `String.Empty`, so a null argument also starts
            ' from the Pictures folder.
            If startPath = String.Empty Then
                startPath = My.Computer.FileSystem.SpecialDirectories.MyPictures
            End If
        Catch ex As Exception
        End Try

        Try
            ' For example, a missing argument path is swapped for Pictures here. If Pictures
            ' exists, the next block returns it.
            If Not My.Computer.FileSystem.DirectoryExists(startPath) Then
                startPath = My.Computer.FileSystem.SpecialDirectories.MyPictures
            Else
                ' Each stage either returns a folder that exists or hands the next candidate to
                ' the following block. Empty `Catch` blocks let a failing lookup fall through to
                ' the next stage instead of aborting.
                verifyInitialDirectory = startPath
                Exit Function
            End If
        Catch ex As Exception
        End Try

        Try
            If Not My.Computer.FileSystem.DirectoryExists(startPath) Then
                startPath = GetDefaultFolder()
            Else
                verifyInitialDirectory = startPath
                Exit Function
            End If
        Catch ex As Exception
        End Try

        Try
            If Not My.Computer.FileSystem.DirectoryExists(startPath) Then
                startPath = My.Computer.FileSystem.SpecialDirectories.Desktop
            Else
                verifyInitialDirectory = startPath
                Exit Function
            End If
        Catch ex As Exception
        End Try

        Try
            ' `startPath` is replaced by the subfolder only when this call creates it; if the
            ' subfolder already existed, `startPath` keeps the Desktop candidate.
            If Not My.Computer.FileSystem.DirectoryExists(GetDefaultFolder() + StringDecoder.ResolveString(512103607)) Then
                My.Computer.FileSystem.CreateDirectory(GetDefaultFolder() + StringDecoder.ResolveString(512103607))
                startPath = GetDefaultFolder() + StringDecoder.ResolveString(512103607)
            End If

            If Not My.Computer.FileSystem.DirectoryExists(startPath) Then
                startPath = StringDecoder.ResolveString(512114507)
            End If
        Catch ex As Exception
        End Try

        verifyInitialDirectory = startPath

    End Function

    Private Sub OpenProductLink(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Opens a link made of a resolved prefix, a registry value and three instance fields.
        ' `Process.Start` with a URL hands it to the system's default handler. `OpenSupportLink`
        ' differs only in the prefix.
        Process.Start(StringDecoder.ResolveString(512114556) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513259591)) & StringDecoder.ResolveString(512100214) & _hasPendingUpgrade.ToString() & StringDecoder.ResolveString(512100202) & CDbl(Me._helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(Me._helpFlagC))
    End Sub

    Private Sub OpenSupportLink(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Process.Start(StringDecoder.ResolveString(512114477) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513259591)) & StringDecoder.ResolveString(512100214) & _hasPendingUpgrade.ToString() & StringDecoder.ResolveString(512100202) & CDbl(Me._helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(Me._helpFlagC))
    End Sub

    Private Sub SelectThirdLanguage(sender As Object, e As EventArgs)
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111264))
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Sets the buy menu text and link by usage tier. A `ProgramUsageVersion` of 20 or less keeps
    ''' the first tier, 25 gives the second, 35 the third. The nesting means the third tier is
    ''' reached only through the second.
    ''' </summary>
    Public Sub UpdateBuyLinkUrl(Optional fromval As String = "")

        Dim paypalMPB As String = StringDecoder.ResolveString(512114403)

        GetMenuItem44().Text = LocalizedResources.BuyLinkLicence145USDText()

        ' The three URLs share every part except the leading resolved string. `fromval` is
        ' inserted verbatim, with no encoding, so callers must pass text that is already URL-safe.
        UpgradeToThePROVersionToolStripMenuItemURL = StringDecoder.ResolveString(512114325) & paypalMPB &
                             StringDecoder.ResolveString(512114339) & fromval &
                             StringDecoder.ResolveString(512114267) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255388)) &
                            StringDecoder.ResolveString(512100214) & _hasPendingUpgrade.ToString() & StringDecoder.ResolveString(512100202) & CDbl(Me._helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(Me._helpFlagC)

        If ProgramUsageVersion() > 20 Then
            GetMenuItem44().Text = LocalizedResources.BuyLinkLicence288USDText()

            UpgradeToThePROVersionToolStripMenuItemURL = StringDecoder.ResolveString(512114249) & paypalMPB &
                             StringDecoder.ResolveString(512114339) & fromval &
                             StringDecoder.ResolveString(512114267) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255388)) &
                            StringDecoder.ResolveString(512100214) & _hasPendingUpgrade.ToString() & StringDecoder.ResolveString(512100202) & CDbl(Me._helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(Me._helpFlagC)

            If ProgramUsageVersion() > 30 Then
                GetMenuItem44().Text = LocalizedResources.BuyLinkLicence576USDText()

                UpgradeToThePROVersionToolStripMenuItemURL = StringDecoder.ResolveString(512114188) & paypalMPB &
                             StringDecoder.ResolveString(512114339) & fromval &
                             StringDecoder.ResolveString(512114267) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513255388)) &
                            StringDecoder.ResolveString(512100214) & _hasPendingUpgrade.ToString() & StringDecoder.ResolveString(512100202) & CDbl(Me._helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(Me._helpFlagC)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the URL with a resolved source tag before opening it, so the link reflects the
    ''' current tier and flags.
    ''' </summary>
    Private Sub OpenBuyLink(sender As Object, e As EventArgs)

        UpdateBuyLinkUrl(StringDecoder.ResolveString(512114125))

        If Not UpgradeToThePROVersionToolStripMenuItemURL = String.Empty Then
            Process.Start(UpgradeToThePROVersionToolStripMenuItemURL)
        Else
            ' Fallback link used when the URL field is empty.
            Process.Start(StringDecoder.ResolveString(512114147) & CDbl(Me._helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(Me._helpFlagC))
        End If
    End Sub

    ''' <summary>
    ''' Each dropped path goes to `AddFileOrDirectoryToSourceList`. The previews, start button and
    ''' saved-file list are refreshed once after the loop rather than once per path.
    ''' </summary>
    Private Sub HandleFileDrop(sender As Object, e As DragEventArgs)

        For Each sLocation As String In CType(e.Data.GetData(DataFormats.FileDrop, False), String())
            AddFileOrDirectoryToSourceList(sLocation)


        Next

        updatePreviewImages()
        setStartButtonStatus()
        ReloadSavedFiles()

    End Sub

    Private Sub HandleFileDragEnter(sender As Object, e As DragEventArgs)
        ' Only file-list data gets the Copy effect. Any other data shows the no-drop cursor, and
        ' the drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub OnAutoSaveChanged(sender As Object, e As EventArgs)

        ' Stored without section arguments, unlike the other settings here.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149263), GetOptionCheckBox().Checked)

    End Sub

    ''' <summary>
    ''' Empties the three labels by chaining them to the first. It resets each picture box that
    ''' exists to the not-found image, clears a stored setting and re-renders the preview.
    ''' </summary>
    Private Sub ClearAllInputs()
        GetLabel1().Text = String.Empty
        GetOutputFolderLabel().Text = GetLabel1().Text
        GetLabel2().Text = GetLabel1().Text

        If GetPictureBox1() IsNot Nothing Then
            GetPictureBox1().Image = CType(LocalizedResources.pic_not_found(), Image)
        End If

        If GetPreviewBox() IsNot Nothing Then
            GetPreviewBox().Image = CType(LocalizedResources.pic_not_found(), Image)
        End If

        If GetPictureBox6() IsNot Nothing Then
            GetPictureBox6().Image = CType(LocalizedResources.pic_not_found(), Image)
        End If

        If PictureBox4() IsNot Nothing Then
            PictureBox4().Image = CType(LocalizedResources.pic_not_found(), Image)
        End If

        ' Forces a collection so the images just replaced by the placeholder can be reclaimed
        ' without waiting for the next one.
        GC.Collect()
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112110), String.Empty)

        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnClearClick(sender As Object, e As EventArgs)

        ClearAllInputs()

    End Sub

    Private Sub OnFormatChanged(sender As Object, e As EventArgs)

        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161156), GetCheckBox32().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        ' Stores the check before `updateOutputFormats`, so that method reads the new value.
        updateOutputFormats()

    End Sub

    Private Sub OnOutputOptionChanged2(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158805), GetRadioButton66().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnOutputOption2Changed(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158905), GetRadioButton68().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnPreviewOptionChanged2(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513153277), GetCheckBox3().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Stops the user from unchecking the last checked source. For example, with three items and
    ''' only item 1 checked, unchecking item 1 finds no other checked item. `NewValue` is then reset
    ''' to `CurrentValue`, so the item stays checked.
    ''' </summary>
    Private Sub OnSourceItemCheck(sender As Object, e As ItemCheckEventArgs)

        Dim setting As String
        Dim IsOneChecked As Boolean = False

        ' The guard is skipped while `_setup` is initialising, so loading saved states can leave
        ' every item unchecked.
        If Not _setup.isInitialising Then

            If GetSourceListBox().Items.Count > 0 Then

                For i As Integer = 0 To GetSourceListBox().Items.Count - 1

                    ' For the item being changed, `GetItemChecked` still reports the old state, so
                    ' its pending `NewValue` is tested instead.
                    If e.Index = i Then
                        If e.NewValue = CheckState.Checked Then
                            IsOneChecked = True
                            Exit For
                        End If
                    Else
                        If GetSourceListBox().GetItemChecked(i) Then
                            IsOneChecked = True
                            Exit For

                        End If
                    End If
                Next

                If IsOneChecked = False Then
                    e.NewValue = e.CurrentValue
                End If

            End If

        End If

        setting = String.Empty
        If e.Index > -1 Then
            setting = GetSourceListBox().Items.Item(e.Index).ToString

            Dim newValue As String = StringDecoder.ResolveString(512103557)
            If e.NewValue = CheckState.Checked Then newValue = StringDecoder.ResolveString(513152454)

            ' The state is stored under a section named after the item's display text. Two items
            ' with the same text would therefore share one stored value.
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512102105), newValue, StringDecoder.ResolveString(513147143), setting)

        End If

        renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' Same last-checked guard as `OnSourceItemCheck`, applied to the output list. Here the state
    ''' is stored under the output section key, rendering happens only for a valid index, and the
    ''' start button state is refreshed on every call.
    ''' </summary>
    Private Sub OnListItemCheck(sender As Object, e As ItemCheckEventArgs)

        Dim setting As String
        Dim IsOneChecked As Boolean = False

        setting = String.Empty

        If Not _setup.isInitialising Then

            If GetCheckedListBox24().Items.Count > 0 Then

                For i As Integer = 0 To GetCheckedListBox24().Items.Count - 1

                    If e.Index = i Then
                        If e.NewValue = CheckState.Checked Then
                            IsOneChecked = True
                            Exit For
                        End If
                    Else
                        If GetCheckedListBox24().GetItemChecked(i) Then
                            IsOneChecked = True
                            Exit For
                        End If
                    End If
                Next

                If IsOneChecked = False Then
                    e.NewValue = e.CurrentValue
                End If
            End If

        End If

        If e.Index > -1 Then
            setting = GetCheckedListBox24().Items.Item(e.Index).ToString


            Dim newValue As String = StringDecoder.ResolveString(512103557)
            If e.NewValue = CheckState.Checked Then newValue = StringDecoder.ResolveString(513152454)

            _setup.SetKeyValuePair(StringDecoder.ResolveString(512102146), newValue, StringDecoder.ResolveString(512105065), setting)

            renderPreviewOfWatermarkImage()
        End If

        setStartButtonStatus()

    End Sub

    ''' <summary>
    ''' Identical to `SaveAllOptions`; both store the five radio states and refresh the border
    ''' controls in the same order.
    ''' </summary>
    Private Sub OnOptionsSaveRequested(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148531), GetRadioButton4().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158403), RadioButton5().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148570), GetRadioButton3().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148750), GetRadioButton1().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513148632), GetRadioButton2().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)

        UpdateBorderRadioLabels()
        RefreshBorderControls()
        SetBorderControlsEnabled()
        setBorderControls()
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnSeventhNumericChanged(sender As Object, e As EventArgs)

        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112195), GetQualityInput().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' Same custom-colour round trip as `PickForeColor`, for the colour held on `GetApplyButton`.
    ''' Here the preview renders before the new colour is written to the store.
    ''' </summary>
    Private Sub PickSecondaryColor(sender As Object, e As EventArgs)


        ' Create an instance of the dialog box to finish setting its properties. 
        Dim MyDialog As ColorDialog = New ColorDialog()
        MyDialog.AnyColor = True

        Dim intCustColours As Integer()

        If Not String.IsNullOrEmpty(My.Settings.CustomColours) Then
            If My.Settings.CustomColours.Contains(StringDecoder.ResolveString(512105202)) Then
                intCustColours = Array.ConvertAll(My.Settings.CustomColours.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries), New Converter(Of String, Integer)(AddressOf ParseColourValue))
                MyDialog.CustomColors = intCustColours
            End If
        End If

        MyDialog.Color = GetApplyButton().ForeColor

        MyDialog.ShowDialog()
        GetApplyButton().ForeColor = MyDialog.Color
        intCustColours = MyDialog.CustomColors
        My.Settings.CustomColours = String.Join(StringDecoder.ResolveString(512105202), Array.ConvertAll(intCustColours, New Converter(Of Integer, String)(Function(colour As Integer) colour.ToString())))

        renderPreviewOfWatermarkImage()

        _setup.SetKeyValuePair(StringDecoder.ResolveString(513150316), MyDialog.Color.ToArgb().ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)

    End Sub

    Private Sub OnCheckOption2(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513160973), GetShadowCheck().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnCheckOption3(sender As Object, e As EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161068), GetImageOptionCheck().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Pre-fills the dialog with the name after the last separator in the current label, but only
    ''' when that separator sits after the first character. It then passes the chosen file and its
    ''' short name to `AddSelectedFile`.
    ''' </summary>
    Private Sub BrowseForDestination(sender As Object, e As EventArgs)


        GetOpenFileDialog().Filter = StringDecoder.ResolveString(512113994)
        If GetLabel1().Text <> "" AndAlso GetLabel1().Text.LastIndexOf(StringDecoder.ResolveString(512104928)) > 0 Then
            GetOpenFileDialog().FileName = GetLabel1().Text.Substring(GetLabel1().Text.LastIndexOf(StringDecoder.ResolveString(512104928)) + 1)
        End If
        GetOpenFileDialog().InitialDirectory = lastDestinationFolder
        If GetOpenFileDialog().ShowDialog() = DialogResult.OK Then
            If GetOpenFileDialog().FileName <> "" Then

                ' The folder is remembered so the next browse opens where this one ended.
                lastDestinationFolder = GetOpenFileDialog().FileName.Substring(0, GetOpenFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(512104928)))
                Dim fileToAddWatermarkTo As String
                fileToAddWatermarkTo = GetOpenFileDialog().FileName
                Dim filename As String
                ' The short name is cut after a second resolved string. If that string is absent,
                ' `LastIndexOf` returns -1 and the whole path is kept.
                filename = GetOpenFileDialog().FileName.Substring(GetOpenFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(513255316)) + 1)
                AddSelectedFile(fileToAddWatermarkTo, filename)

            End If
        End If

    End Sub

    Private Sub ShowTempFileContents(sender As Object, e As EventArgs)

        Dim str As String = My.Computer.FileSystem.ReadAllText(System.IO.Path.GetTempPath + StringDecoder.ResolveString(512102696))
        ReservedStub.ShowTextWindow(StringDecoder.ResolveString(512113979), String.Empty, StringDecoder.ResolveString(512113880), str, True)

    End Sub

    ''' <summary>
    ''' Flips the checkbox from code and stores the new state before updating the dependent inputs.
    ''' </summary>
    Private Sub ToggleCustomFolder(sender As Object, e As EventArgs)

        GetCheckBox126().Checked = Not GetCheckBox126().Checked
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149024), GetCheckBox126().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
        UpdateFolderControls()

    End Sub

    ''' <summary>
    ''' Disables the three folder inputs first and re-enables them only when the checkbox is
    ''' checked, so every call leaves them matching the check state.
    ''' </summary>
    Private Sub UpdateFolderControls()

        GetFolderTextBox().Enabled = False
        TextBox1().Enabled = False
        GetNumericUpDown124().Enabled = False

        If GetCheckBox126().Checked Then
            GetFolderTextBox().Enabled = True
            TextBox1().Enabled = True
            GetNumericUpDown124().Enabled = True
        End If

        RefreshFolderLabel()

    End Sub

    Private Sub RefreshFolderLabel()

        ' The checkbox caption previews the folder name followed by the suffix text, so both text
        ' handlers must call this after storing their value.
        GetCheckBox126().Text = LocalizedResources.lcAddBorder() + StringDecoder.ResolveString(512113858) + GetFolderTextBox().Text + TextBox1().Text + StringDecoder.ResolveString(512113915)

    End Sub

    Private Sub OnFolderTextChanged(sender As Object, e As EventArgs)

        _setup.SetKeyValuePair(StringDecoder.ResolveString(512100827), GetFolderTextBox().Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
        RefreshFolderLabel()

    End Sub

    Private Sub OnSuffixTextChanged(sender As Object, e As EventArgs)

        ' An empty suffix is replaced at once and not stored. The replacement is stored only if
        ' assigning `Text` runs this handler again.
        If TextBox1().Text = String.Empty Then
            TextBox1().Text = StringDecoder.ResolveString(513152454)
            Exit Sub
        End If

        _setup.SetKeyValuePair(StringDecoder.ResolveString(512101254), TextBox1().Text, StringDecoder.ResolveString(512105065), _selectedOutputType)
        RefreshFolderLabel()

    End Sub

    Private Sub OnSuffixValueChanged(sender As Object, e As EventArgs)

        _setup.SetKeyValuePair(StringDecoder.ResolveString(512101287), GetNumericUpDown124().Value.ToString, StringDecoder.ResolveString(512105065), _selectedOutputType)
        RefreshFolderLabel()

    End Sub

    ''' <summary>
    ''' Tests four environment-expanded folder paths in order, and each one that exists overwrites
    ''' `saveRoot`. The last existing candidate wins: if the second and fourth both exist, the
    ''' fourth's value is returned. An exception from any check returns a separate fallback.
    ''' </summary>
    Private Function GetDefaultSaveRoot() As String

        Dim saveRoot As String = StringDecoder.ResolveString(512113903)

        Try
            If My.Computer.FileSystem.DirectoryExists(Environment.ExpandEnvironmentVariables(StringDecoder.ResolveString(512113895))) Then
                saveRoot = StringDecoder.ResolveString(512112176)
            End If

            If My.Computer.FileSystem.DirectoryExists(Environment.ExpandEnvironmentVariables(StringDecoder.ResolveString(512113837))) Then
                saveRoot = StringDecoder.ResolveString(512113789)
            End If

            If My.Computer.FileSystem.DirectoryExists(Environment.ExpandEnvironmentVariables(StringDecoder.ResolveString(512113781))) Then
                saveRoot = StringDecoder.ResolveString(512113669)
            End If

            If My.Computer.FileSystem.DirectoryExists(Environment.ExpandEnvironmentVariables(StringDecoder.ResolveString(512113726))) Then
                saveRoot = StringDecoder.ResolveString(512113604)
            End If
        Catch ex As Exception
            saveRoot = StringDecoder.ResolveString(512112578)
        End Try

        Return saveRoot

    End Function
End Class
End Namespace
