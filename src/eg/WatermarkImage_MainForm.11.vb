' Collects the main form's event handlers for watermark settings, the clipboard and temp-folder
' actions, a marker-based text extractor and language switching. Numeric and check-box handlers
' copy a control's state into _setup, then either re-render the watermark preview or re-evaluate
' the start button. Language switching takes two steps: each menu handler writes a language value
' under one shared key through setHKEYValueString, then calls LoadLanguage. LoadLanguage reads
' that key back, changes the application UI culture, checks the matching menu item and reassigns
' every localized caption. Because LoadLanguage takes no parameter and rereads the stored key, the
' write must always come before the call. getRDFXML uses no form state and only reads the file it
' is given.
Option Strict On

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form


    ''' <summary>
    ''' Joins every list box entry into one block of text and places it on the clipboard, then
    ''' re-evaluates the start button.
    ''' </summary>
    Private Sub CopyListItemsToClipboard(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Starting from String.Empty means an empty list puts an empty string on the clipboard
        ' rather than failing.
        Dim theString As String = String.Empty
        For Each item As String In GetListBox108().Items
            ' The resolved separator is appended after every item, including the last, so two
            ' items "a" and "b" give "a" + sep + "b" + sep. The same separator string joins the
            ' parts of the notice in OnLanguage17SelectedWithNotice.
            theString = theString + item + StringDecoder.ResolveString(513151849)
        Next


        ' SetDataObject is called once, with the finished string, so the clipboard is replaced
        ' only after the loop completes.
        Clipboard.SetDataObject(theString)


        setStartButtonStatus()

    End Sub




    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnOpacityValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the current value of the GetShadowOffsetInput control as text under its key. It
        ' also passes a second resolved key and _selectedWatermark, which the check-box handlers
        ' below do not send.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512100606), CStr(GetShadowOffsetInput().Value.ToString), StringDecoder.ResolveString(513147143), _selectedWatermark)

        ' Unlike the check-box handlers, numeric changes re-render the preview after the value is
        ' stored, not the start button.
        renderPreviewOfWatermarkImage()

    End Sub


    Private Sub OnScaleValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same pattern as the handler above, but the value is read from GetRotationInput. The
        ' store happens before the preview render.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512100570), CStr(GetRotationInput().Value.ToString), StringDecoder.ResolveString(513147143), _selectedWatermark)

        renderPreviewOfWatermarkImage()

    End Sub


    Private Sub OnOption1CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Uses the two-argument SetKeyValuePair with no _selectedWatermark, then re-evaluates the
        ' start button instead of rendering a preview.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513156300), CBool(GetCheckBox102().Checked))
        setStartButtonStatus()

    End Sub


    Private Sub OnOption2CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same two-argument store as the handler above, for GetCheckBox104, followed by a
        ' start-button update.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513156399), CBool(GetCheckBox104().Checked))
        setStartButtonStatus()

    End Sub


    Private Sub OnOption3CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same two-argument store, for GetCheckBox100, followed by a start-button update.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513156363), CBool(GetCheckBox100().Checked))
        setStartButtonStatus()

    End Sub


    Private Sub OnEnableCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the GetReplaceExistingCheck state together with _selectedWatermark. This happens
        ' before the border controls are refreshed and the preview is re-rendered.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149400), CBool(GetReplaceExistingCheck().Checked), StringDecoder.ResolveString(513147143), _selectedWatermark)
        RefreshBorderControls()
        renderPreviewOfWatermarkImage()

        ' GetInvert3DCheckBox is usable only while GetReplaceExistingCheck is checked. Each time
        ' the state toggles, it is disabled or enabled again to match.
        If CBool(GetReplaceExistingCheck().Checked) Then
            GetInvert3DCheckBox().Enabled = True
        Else
            GetInvert3DCheckBox().Enabled = False
        End If

    End Sub


    Private Sub OnMarginValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same numeric pattern as above: the GetFontSizeInput value is stored as text with
        ' _selectedWatermark, then the preview is re-rendered.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112418), CStr(GetFontSizeInput().Value.ToString), StringDecoder.ResolveString(513147143), _selectedWatermark)

        renderPreviewOfWatermarkImage()

    End Sub


    Private Sub OpenTempFolder(ByVal sender As Object, ByVal e As System.EventArgs)

        ' GetTempPath returns a path that ends with a directory separator, so the resolved folder
        ' name can be appended directly. Process.Start is given a directory path and opens it
        ' through the shell. Any exception from Process.Start reaches the caller unhandled, and
        ' the start-button update below is then skipped.
        System.Diagnostics.Process.Start(System.IO.Path.GetTempPath() + StringDecoder.ResolveString(512102696))

        setStartButtonStatus()

    End Sub


    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' getRDF 
    Public Function getRDFXML(ByVal filenameString As String) As String

        ' Stays empty unless both markers are found in the right order, so callers get
        ' String.Empty rather than Nothing when nothing matches.
        Dim returnString As String = [String].Empty

        Dim filestream As IO.StreamReader
        ' The whole file is read into memory in one pass before any search is done.
        filestream = New IO.StreamReader(filenameString)
        Dim fileContent As String = filestream.ReadToEnd()
        filestream.Close()
        Dim startString As String = StringDecoder.ResolveString(512111613)
        Dim endString As String = StringDecoder.ResolveString(512111596)

        ' String.IndexOf(String) uses a culture-sensitive comparison and finds only the first
        ' occurrence of each marker.
        Dim startNeedlePosition As Long = fileContent.IndexOf(startString)
        ' The end marker is searched from the start of the file, not from after the start marker.
        ' An end marker that appears before the start marker therefore makes the result empty,
        ' even if a later one exists.
        Dim endNeedlePosition As Long = fileContent.IndexOf(endString)

        ' Requires both markers to be present and the end to lie after the start. Either marker
        ' missing (-1), or the order reversed, leaves returnString empty.
        If endNeedlePosition > startNeedlePosition _
        AndAlso endNeedlePosition > -1L _
        AndAlso startNeedlePosition > -1L Then

            ' The length spans through the end marker itself. For a start at 10, an end at 50 and
            ' a 10-character end marker, Substring(10, 50 - 10 + 10) returns characters 10 to 59.
            ' Both markers are included in the result.
            returnString = fileContent.Substring(Convert.ToInt32(startNeedlePosition), Convert.ToInt32(endNeedlePosition - startNeedlePosition + endString.Length))
        End If

        Return returnString


    End Function


    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub LoadLanguage()

        ' _currentCulture is filled from the application's culture only the first time, while it
        ' is still empty. Later language changes do not overwrite it here.
        If _currentCulture = [String].Empty Then

            _currentCulture = InstanceProvider.GetApplication().Culture.Name

        End If


        ' Any exception from reading the stored value or from ChangeUICulture is swallowed. For
        ' example, a culture name that ChangeUICulture rejects leaves the UI culture as it was,
        ' and the method continues relabeling the controls.
        Try
            ' The stored language value is read here and read again on each later use, including
            ' the Select Case, rather than being cached in a local variable.
            If getHKEYValueString(StringDecoder.ResolveString(512105231)) <> [String].Empty Then
                InstanceProvider.GetApplication().ChangeUICulture(getHKEYValueString(StringDecoder.ResolveString(512105231)))

            Else
                ' An empty stored value passes String.Empty to ChangeUICulture. This is the same
                ' empty value that OnDefaultLanguageSelected writes.
                InstanceProvider.GetApplication().ChangeUICulture(String.Empty)

            End If

        Catch ex As Exception

        End Try

        ' Every language item is unchecked first, so that exactly one item ends up checked when
        ' the Select Case below finds a match. If nothing matches, every item stays unchecked.
        GetMenuItem29().Checked = False
        GetMenuItem06().Checked = False
        GetMenuItem32().Checked = False
        GetMenuItem26().Checked = False
        GetMenuItem05().Checked = False
        GetMenuItem08().Checked = False
        GetMenuItem09().Checked = False
        GetMenuItem11().Checked = False
        GetMenuItem33().Checked = False
        GetMenuItem45().Checked = False
        GetMenuItem35().Checked = False
        GetMenuItem23().Checked = False
        GetMenuItem12().Checked = False
        GetMenuItem07().Checked = False
        GetMenuItem25().Checked = False
        GetMenuItem10().Checked = False
        GetMenuItem13().Checked = False
        GetMenuItem21().Checked = False
        GetMenuItem28().Checked = False
        GetMenuItem24().Checked = False
        GetMenuItem34().Checked = False
        GetMenuItem38().Checked = False
        GetMenuItem31().Checked = False
        GetMenuItem20().Checked = False
        GetMenuItem22().Checked = False
        GetMenuItem36().Checked = False
        GetMenuItem39().Checked = False
        GetMenuItem40().Checked = False
        GetToolStripMenuItem110().Checked = False
        GetMenuItem41().Checked = False
        GetMenuItem43().Checked = False
        GetToolStripMenuItem112().Checked = False
        GetArabicMenuItem().Checked = False

        ' Maps the stored language value to its menu item. The item is checked, and its Image is
        ' copied onto GetMenuItem04. If the value matches no Case, GetMenuItem04 keeps whatever
        ' image it had before.
        Select Case getHKEYValueString(StringDecoder.ResolveString(512105231))

            ' Both an empty stored value and this one resolved value select GetMenuItem06. A
            ' cleared setting therefore shows the same item as that explicit choice.
            Case [String].Empty, StringDecoder.ResolveString(512111517)
                GetMenuItem06().Checked = True
                ' GetMenuItem04 reuses the chosen item's image, so it always reflects the last
                ' matched selection.
                GetMenuItem04().Image = GetMenuItem06().Image

            Case StringDecoder.ResolveString(512111510)
                GetMenuItem26().Checked = True
                GetMenuItem04().Image = GetMenuItem26().Image

            Case StringDecoder.ResolveString(512111503)
                GetArabicMenuItem().Checked = True
                GetMenuItem04().Image = GetArabicMenuItem().Image

            Case StringDecoder.ResolveString(512111488)
                GetMenuItem05().Checked = True
                GetMenuItem04().Image = GetMenuItem05().Image

            Case StringDecoder.ResolveString(512111545)
                GetMenuItem08().Checked = True
                GetMenuItem04().Image = GetMenuItem08().Image

            Case StringDecoder.ResolveString(512111538)
                GetMenuItem09().Checked = True
                GetMenuItem04().Image = GetMenuItem09().Image

            Case StringDecoder.ResolveString(512111531)
                GetMenuItem45().Checked = True
                GetMenuItem04().Image = GetMenuItem45().Image

            Case StringDecoder.ResolveString(512111452)
                GetMenuItem33().Checked = True
                GetMenuItem04().Image = GetMenuItem33().Image

            Case StringDecoder.ResolveString(512111445)
                GetMenuItem29().Checked = True
                GetMenuItem04().Image = GetMenuItem29().Image

            Case StringDecoder.ResolveString(512111438)
                GetMenuItem11().Checked = True
                GetMenuItem04().Image = GetMenuItem11().Image

            Case StringDecoder.ResolveString(512111431)
                GetMenuItem35().Checked = True
                GetMenuItem04().Image = GetMenuItem35().Image

            Case StringDecoder.ResolveString(512111480)
                GetMenuItem23().Checked = True
                GetMenuItem04().Image = GetMenuItem23().Image

            Case StringDecoder.ResolveString(512111473)
                GetMenuItem32().Checked = True
                GetMenuItem04().Image = GetMenuItem32().Image

            Case StringDecoder.ResolveString(512111466)
                GetMenuItem12().Checked = True
                GetMenuItem04().Image = GetMenuItem12().Image

            Case StringDecoder.ResolveString(512111459)
                GetMenuItem07().Checked = True
                GetMenuItem04().Image = GetMenuItem07().Image

            Case StringDecoder.ResolveString(512111380)
                GetMenuItem25().Checked = True
                GetMenuItem04().Image = GetMenuItem25().Image

            Case StringDecoder.ResolveString(512111373)
                GetToolStripMenuItem112().Checked = True
                GetMenuItem04().Image = GetToolStripMenuItem112().Image

            Case StringDecoder.ResolveString(512111366)
                GetMenuItem41().Checked = True
                GetMenuItem04().Image = GetMenuItem41().Image

            Case StringDecoder.ResolveString(512111423)
                GetMenuItem10().Checked = True
                GetMenuItem04().Image = GetMenuItem10().Image

            Case StringDecoder.ResolveString(512111408)
                GetMenuItem36().Checked = True
                GetMenuItem04().Image = GetMenuItem36().Image

            Case StringDecoder.ResolveString(512111401)
                GetMenuItem21().Checked = True
                GetMenuItem04().Image = GetMenuItem21().Image

            Case StringDecoder.ResolveString(512111325)
                GetMenuItem13().Checked = True
                GetMenuItem04().Image = GetMenuItem13().Image

            Case StringDecoder.ResolveString(512111313)
                GetMenuItem28().Checked = True
                GetMenuItem04().Image = GetMenuItem28().Image

            Case StringDecoder.ResolveString(512111306)
                GetMenuItem24().Checked = True
                GetMenuItem04().Image = GetMenuItem24().Image

            Case StringDecoder.ResolveString(512111299)
                GetMenuItem40().Checked = True
                GetMenuItem04().Image = GetMenuItem40().Image

            Case StringDecoder.ResolveString(512111348)
                GetMenuItem34().Checked = True
                GetMenuItem04().Image = GetMenuItem34().Image

            Case StringDecoder.ResolveString(512111333)
                GetMenuItem38().Checked = True
                GetMenuItem04().Image = GetMenuItem38().Image

            Case StringDecoder.ResolveString(512111262)
                GetMenuItem39().Checked = True
                GetMenuItem04().Image = GetMenuItem39().Image

            Case StringDecoder.ResolveString(512111255)
                GetToolStripMenuItem110().Checked = True
                GetMenuItem04().Image = GetToolStripMenuItem110().Image

            Case StringDecoder.ResolveString(512111243)
                GetMenuItem31().Checked = True
                GetMenuItem04().Image = GetMenuItem31().Image

            Case StringDecoder.ResolveString(512111292)
                GetMenuItem20().Checked = True
                GetMenuItem04().Image = GetMenuItem20().Image

            Case StringDecoder.ResolveString(512111282)
                GetMenuItem22().Checked = True
                GetMenuItem04().Image = GetMenuItem22().Image

            Case StringDecoder.ResolveString(512111264)
                GetMenuItem43().Checked = True
                GetMenuItem04().Image = GetMenuItem43().Image

        End Select

        ' All caption assignments from here on run after ChangeUICulture, so each
        ' LocalizedResources lookup happens under the culture that was just set.
        GetLoadPreviewLabel().Text = LocalizedResources.bfj() 'Load preview
        GetWatermarkPreviewLabel().Text = LocalizedResources.bfk() 'Load preview

        GetButton5().Text = LocalizedResources.bfx()
        GetLabel4().Text = LocalizedResources.bkr()

        ToolStripMenuItem3.Text = LocalizedResources.kk()

        ToolStripMenuItem2.Text = LocalizedResources.jx()
        GetMenuItem42().Text = LocalizedResources.jy()
        GetMenuItem14().Text = LocalizedResources.jz()
        GetMenuItem19().Text = LocalizedResources.ka()
        GetMenuItem15().Text = LocalizedResources.kb()
        GetMenuItem16().Text = LocalizedResources.kc()
        GetMenuItem17().Text = LocalizedResources.kd()
        GetMenuItem18().Text = LocalizedResources.ke()
        GetMenuItem01().Text = LocalizedResources.kf()
        GetMenuItem02().Text = LocalizedResources.kg()
        GetMenuItem03().Text = LocalizedResources.kh()

        GetMenuItem27().Text = LocalizedResources.kj()
        GetMenuItem30().Text = LocalizedResources.kl()

        GetButton13().Text = LocalizedResources.bfl()
        GetBrowseImageButton().Text = LocalizedResources.bfm()
        GetButton60().Text = LocalizedResources.bfp()
        GetResizePercentLabel().Text = LocalizedResources.bfy()

        GetButton2().Text = LocalizedResources.bgg()
        ' Copies Button2's text rather than doing its own lookup, so the GetButton2 assignment
        ' must stay above these two lines.
        GetBrowseOutputButton().Text = GetButton2().Text
        GetHelpButton().Text = GetButton2().Text

        GetSaveButton().Text = LocalizedResources.bgk()
        GetTileCheck().Text = LocalizedResources.bgo()
        GetCheckBox6().Text = LocalizedResources.bgr()
        GetVerticalIntervalLabel().Text = LocalizedResources.bgs()
        GetEnableImageCheck().Text = LocalizedResources.bgv()
        GetCheckBox5().Text = LocalizedResources.bgp()
        GetCheckBox4().Text = LocalizedResources.bgq()
        GetPerspectiveLabel().Text = LocalizedResources.bha()
        GetUnderlinedCheckBox().Text = LocalizedResources.em()
        GetCheckBox36().Text = LocalizedResources.bgw()
        GetCheckBox46().Text = LocalizedResources.bhb()
        GetCheckBox56().Text = LocalizedResources.bhc()
        GetCheckBox80().Text = LocalizedResources.bhf()
        GetCheckBox82().Text = LocalizedResources.bhg()
        GetCheckBox88().Text = LocalizedResources.bhk()
        GetCheckBox86().Text = LocalizedResources.bhj()
        GetCheckBox1().Text = LocalizedResources.bhl()
        GetButton106().Text = LocalizedResources.bhr()

        ' ----------------
        GetGroupBox50().Text = LocalizedResources.gv()
        GetGroupBox30().Text = LocalizedResources.gy()
        GetColorizeGroup().Text = LocalizedResources.hb()
        GetPositionGroup().Text = LocalizedResources.he()
        GetGroupBox1().Text = LocalizedResources.hh()
        GetImageOptionsGroup().Text = LocalizedResources.hj()
        GetGroupBox6().Text = LocalizedResources.hl()

        GetImagePathLabel().Text = LocalizedResources.bks()
        GetLabel54().Text = LocalizedResources.bky()
        GetFillSpaceLabel().Text = LocalizedResources.bkz()
        GetImageScaleLabel().Text = LocalizedResources.bla()

        GetQualityLabel().Text = LocalizedResources.ih()
        GetLabel48().Text = LocalizedResources.iq()

        GetLabel42().Text = LocalizedResources.ir()
        GetLabel70().Text = LocalizedResources.it()
        GetRotationLabel().Text = LocalizedResources.iu()
        GetLabel74().Text = LocalizedResources.ix()
        GetLabel78().Text = LocalizedResources.iy()

        GetLabel92().Text = LocalizedResources.jd()
        GetSizeLabel().Text = LocalizedResources.jf()
        GetOpacityLabel().Text = LocalizedResources.jg()

        GetNameLabel().Text = LocalizedResources.jh()
        GetStatusLabel().Text = LocalizedResources.jj()
        GetLabel19().Text = LocalizedResources.jj()

        GetMirrorHelpLabel().Text = LocalizedResources.jt()
        GetCheckBox100().Text = LocalizedResources.ju()
        GetCheckBox104().Text = LocalizedResources.jv()
        GetCheckBox102().Text = LocalizedResources.jw()
        GetButton98().Text = LocalizedResources.ld()

        ' Called in the middle of the relabeling, after the three check boxes and GetButton98 have
        ' received their new text.
        ApplyCheckedStyleText()

        GetRadioButton58().Text = LocalizedResources.lu()
        GetRadioButton52().Text = LocalizedResources.lw()
        GetRadioButton3().Text = LocalizedResources.mc()
        GetHighQualityRadio().Text = LocalizedResources.me()
        GetRadioButton4().Text = LocalizedResources.mf()
        GetJpegFormatRadio().Text = LocalizedResources.mh()

        GetReplaceExistingCheck().Text = LocalizedResources.bgn()
        GetInvert3DCheckBox().Text = LocalizedResources.bgz()
        GetButton12().Text = LocalizedResources.bft()
        GetMarginLabel().Text = LocalizedResources.bkp()
        GetInfoLabel().Text = LocalizedResources.ip()
        GetLabel14().Text = LocalizedResources.ji()

        GetMainTab().Text = LocalizedResources.nb()
        GetTabPage1().Text = LocalizedResources.nc()
        GetAdvancedTab().Text = LocalizedResources.na()
        GetLabel3().Text = LocalizedResources.ij()

        GetKeywordsLabel().Text = LocalizedResources.bfw()
        Button7.Text = LocalizedResources.bfw()

        GetFirstButton().Text = LocalizedResources.bfq()
        ' Copies GetFirstButton's freshly assigned text, so GetFirstButton must be set first.
        GetChooseColorButton().Text = GetFirstButton().Text

        GetGroupBox4().Text = LocalizedResources.hk()

        GetButton9().Text = LocalizedResources.bgl()
        GetButton8().Text = LocalizedResources.bgm()
        GetLoadPreviewHintLabel().Text = LocalizedResources.hi()

        GetRadioButton1().Text = LocalizedResources.mb()


        GetButton11().Text = LocalizedResources.bfs()
        GetButtonsGroup().Text = LocalizedResources.hg()

        GetGroupBox2().Text = LocalizedResources.gw()
        GetGroupBox2().Text = LocalizedResources.gx()

        GetButton7().Text = LocalizedResources.bgf()
        GetLabel7().Text = LocalizedResources.ii()
        GetLabel11().Text = LocalizedResources.io()
        GetLearnMoreButton().Text = LocalizedResources.im()

        GetFfmpegPathLabel().Text = LocalizedResources.bku()
        ' Mirrors GetFfmpegPathLabel's text, which is assigned on the line above.
        GetLabel8().Text = GetFfmpegPathLabel().Text

        GetGroupBox16().Text = LocalizedResources.gz()
        GetButton22().Text = LocalizedResources.bfu()

        GetButton20().Text = LocalizedResources.bfv()

        GetGroupBox82().Text = LocalizedResources.hd()

        GetLabel17().Text = LocalizedResources.bkv()

        GetLabel16().Text = LocalizedResources.ik()

        GetButton10().Text = LocalizedResources.bfr()

        GetCheckBox2().Text = LocalizedResources.bhi()

        GetLabel22().Text = LocalizedResources.iv()

        GetOptionsGroup().Text = LocalizedResources.ha()
        GetTextOptionsGroup().Text = LocalizedResources.ha()
        GetAdvancedGroup().Text = LocalizedResources.ha()


        ' The text and image of GetMenuItem37 are chosen as a pair from _hasCheckedExpiry. Each
        ' language change picks them again, so both follow the current flag.
        If _hasCheckedExpiry = False Then
            GetMenuItem37().Text = LocalizedResources.nd()
            GetMenuItem37().Image = CType(LocalizedResources.bkj(), System.Drawing.Image)
        Else
            GetMenuItem37().Text = LocalizedResources.ne()
            GetMenuItem37().Image = CType(LocalizedResources.bnq(), System.Drawing.Image)
        End If

        GetRadioButton38().Text = LocalizedResources.lq()

        GetRadioButton34().Text = LocalizedResources.lv()
        GetOptionCheckBox().Text = LocalizedResources.bgt()

        GetRadioButton66().Text = LocalizedResources.lk()
        GetRadioButton68().Text = LocalizedResources.lj()

        GetBackupGroup().Text = LocalizedResources.md()
        GetRadioButton2().Text = LocalizedResources.ma()

        GetFormatLabel().Text = LocalizedResources.bkw()

        GetApplyButton().Text = LocalizedResources.bfo()

        GetShadowCheck().Text = LocalizedResources.el()

        GetDeleteOnHostLabel().Text = LocalizedResources.bhm()
        GetFeaturesLabel().Text = LocalizedResources.bfn()

        GetFormatGroup().Text = LocalizedResources.hf()

        ' These three buttons share a single lookup and always show the same caption.
        GetChooseFontButton().Text = LocalizedResources.bge()
        GetSecondButton().Text = LocalizedResources.bge()
        GetResetButton().Text = LocalizedResources.bge()

        ' Called among the caption updates so that the folder label is rebuilt under the new
        ' culture as well.
        RefreshFolderLabel()

        GetLabel120().Text = LocalizedResources.iw()
        GetLabel118().Text = LocalizedResources.bkq()
        GetLabel116().Text = LocalizedResources.il()

        RadioButton2.Text = LocalizedResources.lo()
        RadioButton1.Text = LocalizedResources.lp()

        CheckBox2.Text = LocalizedResources.bgy()
        Button2.Text = LocalizedResources.bgi()

        Button1.Text = LocalizedResources.km()

        CheckBox3.Text = LocalizedResources.eo()

        GetLabel18().Text = LocalizedResources.jb()

        GetCheckBox32().Text = LocalizedResources.bhh()

        Label2.Text = LocalizedResources.iz()

        CheckBox7.Text = LocalizedResources.en()

        RadioButton5.Text = LocalizedResources.mg()

        GetRenameLabel().Text = LocalizedResources.bgu()

        GroupBox2.Text = LocalizedResources.nj()

        ' the style for the listview
        If ListView1.Columns.Count > 0 Then
            ' Each column is renamed only if it exists. A ListView with fewer than three columns
            ' gets only the headers it has, with no index error.
            ListView1.Columns(0).Text = LocalizedResources.jr()
        End If

        If ListView1.Columns.Count > 1 Then
            ListView1.Columns(1).Text = LocalizedResources.jq()
        End If

        If ListView1.Columns.Count > 2 Then
            ListView1.Columns(2).Text = LocalizedResources.js()
        End If

        ' Runs last, after every caption has changed, so the start button's state is re-evaluated
        ' once per language load.
        setStartButtonStatus()

    End Sub


    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnLanguage01Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Writes the value that the Select Case in LoadLanguage maps to GetMenuItem26.
        ' LoadLanguage then reads it back and applies it.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111510))

        LoadLanguage()

    End Sub

    ''' <summary>
    ''' Every language handler follows the same pattern: store one value under the shared key, then
    ''' call LoadLanguage.
    ''' </summary>
    Private Sub OnLanguage02Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' This value matches the Case that checks the Arabic item.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111503))

        LoadLanguage()

    End Sub


    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnDefaultLanguageSelected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores an empty value. LoadLanguage passes String.Empty to ChangeUICulture and checks
        ' GetMenuItem06, its fallback item.
        setHKEYValueString(StringDecoder.ResolveString(512105231), String.Empty)
        LoadLanguage()

    End Sub


    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnLanguage03Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem38.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111333))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage04Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetToolStripMenuItem110.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111255))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage05Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem07.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111459))

        LoadLanguage()

    End Sub


    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnLanguage06Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem05, then reloads the language.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111488))
        LoadLanguage()

    End Sub

    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnLanguage07Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem24, then reloads the language.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111306))
        LoadLanguage()

    End Sub

    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnLanguage08Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem39, then reloads the language.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111262))
        LoadLanguage()

    End Sub

    Private Sub OnLanguage09Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem31, then reloads the language.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111243))
        LoadLanguage()

    End Sub

    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnLanguage10Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem08.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111545))

        LoadLanguage()

    End Sub

    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub OnLanguage11Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem09.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111538))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage12Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem36.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111408))

        LoadLanguage()


    End Sub

    Private Sub OnLanguage13Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem10.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111423))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage14Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem35.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111431))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage15Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem11.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111438))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage16Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem25.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111380))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage17SelectedWithNotice(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem12. This is the only language
        ' handler that also shows a message.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111466))

        ' The message joins two resolved texts with the clipboard separator repeated twice between
        ' them. MessageBox.Show is modal, so LoadLanguage runs only after the user clicks OK, and
        ' the old captions stay visible until then.
        MessageBox.Show(StringDecoder.ResolveString(512111193) + StringDecoder.ResolveString(513151849) + StringDecoder.ResolveString(513151849) + StringDecoder.ResolveString(512111141), StringDecoder.ResolveString(512110940), MessageBoxButtons.OK)

        LoadLanguage()

    End Sub

    Private Sub OnLanguage18Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem13.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111325))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage19Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem20.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111292))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage20Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem29.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111445))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage21Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem22.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111282))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage22Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetToolStripMenuItem112.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111373))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage23Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem21.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111401))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage24Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem28.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111313))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage25Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem34.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111348))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage26Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem23.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111480))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage27Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem32.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111473))

        LoadLanguage()

    End Sub

    Private Sub OnLanguage28Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stores the value that LoadLanguage maps to GetMenuItem45. As with every handler, this
        ' value must match a Case label in LoadLanguage exactly, or no menu item is checked.
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111531))

        LoadLanguage()

    End Sub


End Class
End Namespace
