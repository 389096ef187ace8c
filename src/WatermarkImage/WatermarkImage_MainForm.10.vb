' Keeps the form's UI language and its list of source images in step with persisted state. Each
' language menu handler writes a culture code to the registry and calls LoadLanguage, which reads
' it back, switches the UI culture, checks the matching menu item, reassigns every caption and
' finally runs checkCulture and setStartButtonStatus. The add and remove handlers change
' SourceListBox and the "FilesSource" node of the XML session together, then refresh the start
' button. ListFilesFolder turns a chosen file or folder into tab-separated "file, root folder"
' entries in m_SourceImageFilesCollection.
Imports WatermarkImage.CommonString

Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ' Language setting on this WatermarkImage Project is store in Windows Register HKEY
    Private m_CurrentCultureName As String
    ''' <summary>
    ''' Chooses which caption and image LoadLanguage gives m_tabPageGlobal; it is only read in the
    ''' code shown here.
    ''' </summary>
    Private m_isGlobalUsing As Boolean

    ''' <summary>
    ''' Session store mirrored with SourceListBox: each added file or folder becomes a "FilesSource"
    ''' child whose "folder" element holds the path, and removals delete those children and save the
    ''' session.
    ''' </summary>
    Private m_XML_ImageFolderController As XmlSessionController
    ''' <summary>
    ''' Wildcard patterns passed to GetFiles when ListFilesFolder expands a directory, so they
    ''' decide which file types are collected.
    ''' </summary>
    Private m_sFileType() As String
    ''' <summary>
    ''' Each entry is a full file path, a tab, then the folder it was found under, as built by
    ''' ListFilesFolder.
    ''' </summary>
    Private m_SourceImageFilesCollection As System.Collections.ObjectModel.Collection(Of String)

    Public Sub LoadLanguage()

        ' Captured before the culture switch below, so on the first call it holds the startup
        ' culture rather than the one read from the registry.
        If m_CurrentCultureName = String.Empty Then
            m_CurrentCultureName = My.Application.Culture.Name
        End If

        ' The registry value is read twice here and once more below; an empty value passes
        ' String.Empty to ChangeUICulture, which selects the invariant culture. Any exception,
        ' such as an unknown culture name, is swallowed, so the previous UI culture stays in
        ' effect and the menu and captions are still refreshed.
        Try
            If getHKEYValueString(RegistValueLanguage) <> String.Empty Then
                My.Application.ChangeUICulture(getHKEYValueString(RegistValueLanguage))
            Else
                My.Application.ChangeUICulture(String.Empty)
            End If
        Catch ex As Exception

        End Try

        ' Set All Language Menu Unchecked
        mLangBosnian.Checked = False
        ' All items are cleared first because at most one branch of the chain below sets a check;
        ' without this, the previous language would stay checked after switching.
        mLangChineseTW.Checked = False
        mLangEnglishUS.Checked = False
        mLangEnglishUK.Checked = False
        mLangEnglishTW.Checked = False
        mLangChineseCN.Checked = False
        mLangEnglishHK.Checked = False
        mLangCzech.Checked = False
        mLangEnglishJP.Checked = False
        mLangEnglishCN.Checked = False
        mLangDanishDK.Checked = False
        mLangGermanDE.Checked = False
        mLangSpanish.Checked = False
        mLangFrench.Checked = False
        mLangItalian.Checked = False
        mLangPortuguese.Checked = False
        mLangSwedish.Checked = False
        mLangRussian.Checked = False
        mLangThai.Checked = False
        mLangTurkishTR.Checked = False
        mLangHungarian.Checked = False
        mLangIndonesian.Checked = False
        mLangBulgarian.Checked = False
        mLangRomanian.Checked = False
        mLangSlovak.Checked = False
        mLangFinnish.Checked = False
        mLangVietnamese.Checked = False
        mLangPolish.Checked = False
        mLangGreek.Checked = False
        mLangNorwegian.Checked = False
        mLangSlovenian.Checked = False
        mLangDutch.Checked = False

        ' Read a third time, so the check mark follows whatever the registry holds now, even if
        ' ChangeUICulture failed above.
        Dim strLanguage As String = getHKEYValueString(RegistValueLanguage)

        ' System Default Language
        If strLanguage = String.Empty OrElse strLanguage = RegistLangZHTW Then
            Me.mLangChineseTW.Checked = True
            Me.mMenuChecked.Image = Me.mLangChineseTW.Image
        ElseIf strLanguage = RegistLangENUK Then
            Me.mLangEnglishUK.Checked = True
            Me.mMenuChecked.Image = Me.mLangEnglishUK.Image
        ElseIf strLanguage = RegistLangENTW Then
            Me.mLangEnglishTW.Checked = True
            Me.mMenuChecked.Image = Me.mLangEnglishTW.Image
        ElseIf strLanguage = RegistLangZHCN Then
            Me.mLangChineseCN.Checked = True
            Me.mMenuChecked.Image = Me.mLangChineseCN.Image
        ElseIf strLanguage = RegistLangENHK Then
            Me.mLangEnglishHK.Checked = True
            Me.mMenuChecked.Image = Me.mLangEnglishHK.Image
        ElseIf strLanguage = RegistLangENCN Then
            Me.mLangEnglishCN.Checked = True
            Me.mMenuChecked.Image = Me.mLangEnglishCN.Image
        ElseIf strLanguage = RegistLangJA Then
            Me.mLangEnglishJP.Checked = True
            Me.mMenuChecked.Image = Me.mLangEnglishJP.Image
        ElseIf strLanguage = RegistLangBS Then
            Me.mLangBosnian.Checked = True
            Me.mMenuChecked.Image = Me.mLangBosnian.Image
        ElseIf strLanguage = RegistLangCS Then
            Me.mLangCzech.Checked = True
            Me.mMenuChecked.Image = Me.mLangCzech.Image
        ElseIf strLanguage = RegistLangDADK Then
            Me.mLangDanishDK.Checked = True
            Me.mMenuChecked.Image = Me.mLangDanishDK.Image
        ElseIf strLanguage = RegistLangDEDE Then
            Me.mLangGermanDE.Checked = True
            Me.mMenuChecked.Image = Me.mLangGermanDE.Image
        ElseIf strLanguage = RegistLangENUS Then
            Me.mLangEnglishUS.Checked = True
            Me.mMenuChecked.Image = Me.mLangEnglishUS.Image
        ElseIf strLanguage = RegistLangES Then
            Me.mLangSpanish.Checked = True
            Me.mMenuChecked.Image = Me.mLangSpanish.Image
        ElseIf strLanguage = RegistLangFRFR Then
            Me.mLangFrench.Checked = True
            Me.mMenuChecked.Image = Me.mLangFrench.Image
        ElseIf strLanguage = RegistLangITIT Then
            Me.mLangItalian.Checked = True
            Me.mMenuChecked.Image = Me.mLangItalian.Image
        ElseIf strLanguage = RegistLangNLNL Then
            Me.mLangDutch.Checked = True
            Me.mMenuChecked.Image = Me.mLangDutch.Image
        ElseIf strLanguage = RegistLangNOBO Then
            Me.mLangNorwegian.Checked = True
            Me.mMenuChecked.Image = Me.mLangNorwegian.Image
        ElseIf strLanguage = RegistLangPTPT Then
            Me.mLangPortuguese.Checked = True
            Me.mMenuChecked.Image = Me.mLangPortuguese.Image
        ElseIf strLanguage = RegistLangFIFI Then
            Me.mLangFinnish.Checked = True
            Me.mMenuChecked.Image = Me.mLangFinnish.Image
        ElseIf strLanguage = RegistLangRURU Then
            Me.mLangRussian.Checked = True
            Me.mMenuChecked.Image = Me.mLangRussian.Image
        ElseIf strLanguage = RegistLangSVSE Then
            Me.mLangSwedish.Checked = True
            Me.mMenuChecked.Image = Me.mLangSwedish.Image
        ElseIf strLanguage = RegistLangTH Then
            Me.mLangThai.Checked = True
            Me.mMenuChecked.Image = Me.mLangThai.Image
        ElseIf strLanguage = RegistLangTRTR Then
            Me.mLangTurkishTR.Checked = True
            Me.mMenuChecked.Image = Me.mLangTurkishTR.Image
        ElseIf strLanguage = RegistLangPLPL Then
            Me.mLangPolish.Checked = True
            Me.mMenuChecked.Image = Me.mLangPolish.Image
        ElseIf strLanguage = RegistLangHUHU Then
            Me.mLangHungarian.Checked = True
            Me.mMenuChecked.Image = Me.mLangHungarian.Image
        ElseIf strLanguage = RegistLangIDID Then
            Me.mLangIndonesian.Checked = True
            Me.mMenuChecked.Image = Me.mLangIndonesian.Image
        ElseIf strLanguage = RegistLangViVN Then
            Me.mLangVietnamese.Checked = True
            Me.mMenuChecked.Image = Me.mLangVietnamese.Image
        ElseIf strLanguage = RegistLangElGR Then
            Me.mLangGreek.Checked = True
            Me.mMenuChecked.Image = Me.mLangGreek.Image
        ElseIf strLanguage = RegistLangBgBG Then
            Me.mLangBulgarian.Checked = True
            Me.mMenuChecked.Image = Me.mLangBulgarian.Image
        ElseIf strLanguage = RegistLangROOM Then
            Me.mLangRomanian.Checked = True
            Me.mMenuChecked.Image = Me.mLangRomanian.Image
        ElseIf strLanguage = RegistLangSKSK Then
            Me.mLangSlovak.Checked = True
            Me.mMenuChecked.Image = Me.mLangSlovak.Image
        ElseIf strLanguage = RegistLangSLSI Then
            Me.mLangSlovenian.Checked = True
            Me.mMenuChecked.Image = Me.mLangSlovenian.Image
        End If

        ' Every caption is reassigned on each call, so choosing a language from the menu relabels
        ' the whole form in place without reopening it.
        mmLangSystemDefault.Text = TextResource.mmLangSystemDefault()
        lInputImageFolder.Text = TextResource.lInputImageFolder()
        rInsertTextInfo.Text = TextResource.rInsertTextInfo()
        bStart.Text = TextResource.bStart()
        lW1.Text = TextResource.lW1()
        lW2.Text = TextResource.lW2()
        lW3.Text = TextResource.lW3()
        lW4.Text = TextResource.lW4()
        lW5.Text = TextResource.lW5()
        lW6.Text = TextResource.lW6()
        lW7.Text = TextResource.lW7()
        lW8.Text = TextResource.lW8()
        lW9.Text = TextResource.lW9()
        lW10.Text = TextResource.lW10()
        lW11.Text = TextResource.lW11()
        bAddFile.Text = TextResource.bAddFile()
        bAddFolder.Text = TextResource.bAddFolder()
        bDeleteChoose.Text = TextResource.bDeleteChoose()
        bDeleteAll.Text = TextResource.bDeleteAll()
        rCopyFromWatermark.Text = TextResource.rCopyFromWatermark()
        ' These two copy rCopyFromWatermark's text instead of reading TextResource, so they must
        ' stay after the line that sets it.
        rCopyFromWatermark_Replace.Text = rCopyFromWatermark.Text
        rCopyFromCopyright_Replace.Text = rCopyFromWatermark.Text
        rPaste.Text = TextResource.rPaste()
        mFileSaveSource.Text = TextResource.mFileSaveSource()
        mFileSaveTarget.Text = TextResource.mFileSaveTarget()
        mFileDown_Selected.Text = TextResource.mFileDown_Selected()
        mFileDelPhoto_Selected.Text = TextResource.mFileDelPhoto_Selected()
        mFileResetSetting.Text = TextResource.mFileResetSetting()
        mFileSaveLog.Text = TextResource.mFileSaveLog()
        rPasteWithAdjustSize.Text = TextResource.rPasteWithAdjustSize()
        mFileOpenFolder.Text = TextResource.mFileOpenFolder()
        mFileClose.Text = TextResource.mFileClose()
        mOptionInputGIF.Text = TextResource.mOptionInputGIF()
        mOptionInputTIFF.Text = TextResource.mOptionInputTIFF()
        mOptionOutputBMP.Text = TextResource.mOptionOutputBMP()
        mOptionOutputGIF.Text = TextResource.mOptionOutputGIF()
        mOptionOutputTIFF.Text = TextResource.mOptionOutputTIFF()
        mOptionIncludeSubfolders.Text = TextResource.mOptionIncludeSubfolders()
        mPkgPackageInstall.Text = TextResource.mPkgPackageInstall()
        mPkgPackageDelete.Text = TextResource.mPkgPackageDelete()
        mPkgPackageUpdate.Text = TextResource.mPkgPackageUpdate()
        mHelp_Manual.Text = TextResource.mHelp_Manual()
        mHelp_Dev.Text = TextResource.mHelp_Dev()
        mHelp_Update.Text = TextResource.mHelp_Update()
        mHelp_Translate.Text = TextResource.mHelp_Translate()
        mHelp_Interactive_Translation.Text = TextResource.mHelp_Interactive_Translation()
        m_Help_Version.Text = TextResource.m_Help_Version()
        mToolsLoadProfiles.Text = TextResource.mToolsLoadProfiles()
        mToolsSaveProfiles.Text = TextResource.mToolsSaveProfiles()
        mExif_Replace.Text = TextResource.mExif_Replace()
        mExif_Wall.Text = TextResource.mExif_Wall()
        mToolsSaveToHere.Text = TextResource.mToolsSaveToHere()
        mExifEdit.Text = TextResource.mExifEdit()
        mSplitCannel.Text = TextResource.mSplitCannel()
        mLayout.Text = TextResource.mLayout()
        m_tabPageReplace.Text = TextResource.m_tabPageReplace()
        m_tabPageConvert.Text = TextResource.m_tabPageConvert()
        m_tabPageResize.Text = TextResource.m_tabPageResize()
        m_bStart_Resize.Text = TextResource.m_bStart_Resize()
        m_bBrowse_Resize.Text = TextResource.m_bBrowse_Resize()
        m_lResize_selectFolder.Text = TextResource.m_lResize_selectFolder()
        m_rWidth.Text = TextResource.m_rWidth()
        ' lbResizeWidth shares the m_rWidth resource, so both labels always show the same text.
        lbResizeWidth.Text = TextResource.m_rWidth()
        m_rHeigth.Text = TextResource.m_rHeigth()
        m_mResizeTotal.Text = TextResource.m_mResizeTotal()
        m_mResizeSimple.Text = TextResource.m_mResizeSimple()
        m_bResizeHelp.Text = TextResource.m_bResizeHelp()
        bBrowse_Convert.Text = TextResource.bBrowse_Convert()
        ' Called partway through the caption list; the Exif menu texts are set inside that method
        ' rather than here.
        LoadExifMenuLanguage()
        bBrowse_Convert2.Text = TextResource.bBrowse_Convert2()
        bBrowse_Convert3.Text = TextResource.bBrowse_Convert3()
        mConvert1.Text = TextResource.mConvert1()
        mConvert2.Text = TextResource.mConvert2()
        mConvert3.Text = TextResource.mConvert3()
        mConvert4.Text = TextResource.mConvert4()
        mConvert6.Text = TextResource.mConvert6()
        mConvert7.Text = TextResource.mConvert7()
        mConvert8.Text = TextResource.mConvert8()
        mConvert9.Text = TextResource.mConvert9()
        m_rResizeTotal.Text = TextResource.m_rResizeTotal()
        mConvert10.Text = TextResource.mConvert10()
        mConvert11.Text = TextResource.mConvert11()
        mConvert16.Text = TextResource.mConvert16()
        bConv2_Help.Text = TextResource.bConv2_Help()
        bConv3_Help.Text = TextResource.bConv3_Help()
        mUnder65Roder.Text = TextResource.mUnder65Roder()
        ' Copied from mUnder65Roder, so it must follow that assignment.
        mUnder65Roder_Replace.Text = mUnder65Roder.Text
        mUnder100Under65.Text = TextResource.mUnder100Under65()
        mUnder150Under100.Text = TextResource.mUnder150Under100()
        mUnder200Under150.Text = TextResource.mUnder200Under150()
        mUnder300Under200.Text = TextResource.mUnder300Under200()
        bRowDeleteChange.Text = TextResource.bRowDeleteChange()
        bRowDeleteAdd.Text = TextResource.bRowDeleteAdd()
        bRowDeleteAll.Text = TextResource.bRowDeleteAll()
        bSaveReplace.Text = TextResource.bSaveReplace()
        LPage0000Replace.Text = TextResource.lPage0000()
        LPage001Replace.Text = TextResource.lPage001()
        LPage002Replace.Text = TextResource.lPage002()
        LPage0102Replace.Text = TextResource.lPage0102()
        LPage0103Replace.Text = TextResource.lPage0103()
        LPage0008Replace.Text = TextResource.lPage0008()
        ' Copies the Replace label, so it must follow LPage0008Replace.
        LPage0008Wall.Text = LPage0008Replace.Text
        LPage0007Replace.Text = TextResource.lPage0007()
        LPage0401Replace.Text = TextResource.lPage0401()
        LPage05Replace.Text = TextResource.lPage05()
        LPage05Replace_Option.Text = TextResource.lPage05_Option()
        LPage002Replace_Option.Text = TextResource.lPage002_Option()
        OpReplace110.Text = TextResource.OpReplace110()
        OpReplace111.Text = TextResource.OpReplace111()
        OpReplace112.Text = TextResource.OpReplace112()
        OpReplace121.Text = TextResource.OpReplace121()
        mFileLogEnable.Text = TextResource.mFileLogEnable()
        ' All three log-enable items use one resource entry; SaveLogButton, SaveLogButton2 and
        ' SaveLogButton3 below do the same.
        mFileLogEnable2.Text = TextResource.mFileLogEnable()
        mFileLogEnable3.Text = TextResource.mFileLogEnable()

        ' Tab Page
        If Not Me.m_isGlobalUsing Then
            Me.m_tabPageGlobal.Text = TextResource.global_global()
            Me.m_tabPageGlobal.Image = CType(TextResource.m_tabPageGlobal_Image(), System.Drawing.Image)
        Else
            Me.m_tabPageGlobal.Text = TextResource.m_tabPageGlobal()
            Me.m_tabPageGlobal.Image = CType(TextResource.m_tabPageChinese_Image(), System.Drawing.Image)
        End If

        OpReplace122.Text = TextResource.OpReplace122()
        OpReplace123.Text = TextResource.OpReplace123()
        OpReplace124.Text = TextResource.OpReplace124()
        OpReplace211.Text = TextResource.OpReplace211()
        OpReplace212.Text = TextResource.OpReplace212()
        OpReplace221.Text = TextResource.OpReplace221()
        OpReplace231.Text = TextResource.OpReplace231()
        OpReplace241.Text = TextResource.OpReplace241()
        OpReplace311.Text = TextResource.OpReplace311()
        OpReplace312.Text = TextResource.OpReplace312()
        OpReplace314.Text = TextResource.OpReplace314()
        OpReplace317.Text = TextResource.OpReplace317()
        bFolderSaveReplace.Text = TextResource.bFolderSaveReplace()
        SaveLogButton.Text = TextResource.SaveLogButton()
        SaveLogButton2.Text = TextResource.SaveLogButton()
        SaveLogButton3.Text = TextResource.SaveLogButton()

        ' Runs only after every caption is set, so both calls see the form in its final language.
        checkCulture()
        setStartButtonStatus()

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached to a menu item with AddHandler. Like
    ''' every language handler here, it stores the code first and then calls LoadLanguage, which
    ''' reads the registry back.
    ''' </summary>
    Private Sub mLangEnglishUK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangENUK)

        LoadLanguage()

    End Sub

    ''' <summary>
    ''' Stores an empty value; LoadLanguage then passes String.Empty to ChangeUICulture and checks
    ''' the Chinese (TW) item.
    ''' </summary>
    Private Sub mLangDefaultChinese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Delete Register
        setHKEYValueString(RegistValueLanguage, String.Empty)
        LoadLanguage()

    End Sub

    Private Sub mLangIndonesian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangIDID)

        LoadLanguage()

    End Sub

    Private Sub mLangGreek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangElGR)

        LoadLanguage()

    End Sub

    Private Sub mLangFrench_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangFRFR)

        LoadLanguage()

    End Sub

    Private Sub mLangEnglishTW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangENTW)

        LoadLanguage()

    End Sub

    Private Sub mLangTurkishTR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangTRTR)

        LoadLanguage()

    End Sub

    Private Sub mLangVietnamese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangViVN)

        LoadLanguage()

    End Sub

    Private Sub mLangBulgarian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangBgBG)

        LoadLanguage()

    End Sub

    Private Sub mLangChineseCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangZHCN)

        LoadLanguage()

    End Sub

    Private Sub mLangEnglishHK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangENHK)

        LoadLanguage()

    End Sub

    Private Sub mLangFinnish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangFIFI)

        LoadLanguage()

    End Sub

    Private Sub mLangPortuguese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangPTPT)

        LoadLanguage()

    End Sub

    Private Sub mLangDanishDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangDADK)

        LoadLanguage()

    End Sub

    Private Sub mLangCzech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangCS)

        LoadLanguage()

    End Sub

    Private Sub mLangItalian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangITIT)

        LoadLanguage()

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, it shows a modal message box between storing the code and
    ''' reloading, so the form is relabelled only after the box is dismissed.
    ''' </summary>
    Private Sub mLangSpanish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangES)

        Dim strMessage As String = ""
        strMessage += ""
        strMessage += ""
        strMessage += ""
        MessageBox.Show(strMessage, "", MessageBoxButtons.OK)

        LoadLanguage()

    End Sub

    Private Sub mLangSwedish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangSVSE)

        LoadLanguage()

    End Sub

    Private Sub mLangRomanian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangROOM)

        LoadLanguage()

    End Sub

    Private Sub mLangBosnian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangBS)

        LoadLanguage()

    End Sub

    Private Sub mLangSlovak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangSKSK)

        LoadLanguage()

    End Sub

    Private Sub mLangDutch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangNLNL)

        LoadLanguage()

    End Sub

    Private Sub mLangRussian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangRURU)

        LoadLanguage()

    End Sub

    Private Sub mLangThai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangTH)

        LoadLanguage()

    End Sub

    Private Sub mLangHungarian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangHUHU)

        LoadLanguage()

    End Sub

    Private Sub mLangGermanDE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangDEDE)

        LoadLanguage()

    End Sub

    Private Sub mLangEnglishUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangENUS)

        LoadLanguage()

    End Sub

    Private Sub mLangEnglishCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangENCN)

        LoadLanguage()

    End Sub

    Private Sub mLangEnglishJP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setHKEYValueString(RegistValueLanguage, RegistLangJA)

        LoadLanguage()

    End Sub

    ' 4.3.4 Add
    Public Function getHKEYValueString(ByVal stringKey As String) As String
        ' Registry.GetValue returns Nothing when the key under RegistPath is missing, and the
        ' String.Empty default when the key exists but the value does not, so both cases give an
        ' empty string. The value is read twice, once for the test and once for the result.
        If (My.Computer.Registry.GetValue(RegistPath, stringKey, String.Empty) Is Nothing) Then
            Return String.Empty
        Else
            Return My.Computer.Registry.GetValue(RegistPath, stringKey, String.Empty).ToString()
        End If
    End Function

    ''' <summary>
    ''' Registry.SetValue creates the key if it is absent and stores the value as a REG_SZ string.
    ''' Writing String.Empty keeps an empty value rather than deleting it, and getHKEYValueString
    ''' reads that back as empty as well.
    ''' </summary>
    Public Sub setHKEYValueString(ByVal stringKey As String, ByVal stringValue As String)
        My.Computer.Registry.SetValue(RegistPath, stringKey, stringValue, Microsoft.Win32.RegistryValueKind.String)
    End Sub

    ' 4.3.4 Batch Window and Update version information
    Private Sub setWindowTitle(sTitle As String)
        ' Builds the caption as Resources_Image_gif, then the String.Format result over the
        ' application version, then " - ", then sTitle.
        Me.Text = Resources_Image_gif + System.String.Format("", My.Application.Info.Version.ToString()) + " - " + sTitle
    End Sub

    ''' <summary>
    ''' Multi-select file picker. If the first attempt throws, the error is logged and the dialog is
    ''' shown once more without InitialDirectory. The retry adds files the same way but does not
    ''' update lastSourceFolder. isVista only records whether the first attempt completed without an
    ''' exception.
    ''' </summary>
    Private Sub addNewFiles(sender As Object, e As EventArgs)
        Dim isVista As Boolean = True

        Try
            ofdOpenFiles.Filter = "JPG檔案|*.jpg;*.jpeg|GIF檔案|*.gif|PNG檔案|*.png|TIFF檔案|*.tif;*.tiff|BMP檔案|*.bmp|所有檔案|*.*"

            ofdOpenFiles.FileName = String.Empty
            ofdOpenFiles.Multiselect = True
            ofdOpenFiles.ValidateNames = True

            ofdOpenFiles.InitialDirectory = lastSourceFolder

            Dim dgr As DialogResult = Me.ofdOpenFiles.ShowDialog(Me)
            If dgr = System.Windows.Forms.DialogResult.OK Then
                ' Bounds come from the array itself, so every selected name is visited; an OK
                ' result always carries at least one file.
                For i As Integer = ofdOpenFiles.FileNames.GetLowerBound(0) To ofdOpenFiles.FileNames.GetUpperBound(0)
                    Me.SourceListBox.Items.Add(Me.ofdOpenFiles.FileNames(i).ToString)
                    ' Files are stored under the same "folder" element that addNewFolder uses.
                    ' Nothing checks for duplicates, so picking a file twice gives two list rows
                    ' and two XML elements.
                    m_XML_ImageFolderController.AddNewXmlElement("FilesSource", "folder", ofdOpenFiles.FileNames(i).ToString)
                Next

                ' FileName is the first selected file, so the folder is cut at its last backslash:
                ' "C:\Pics\a.jpg" gives "C:\Pics". A path with no backslash (-1) or one only at
                ' index 0 leaves lastSourceFolder unchanged.
                If ofdOpenFiles.FileName.LastIndexOf("\") > 0 Then
                    lastSourceFolder = ofdOpenFiles.FileName.Substring(0, ofdOpenFiles.FileName.LastIndexOf("\"))
                End If
            End If
        Catch ex As Exception
            isVista = False
            Me.SaveErrorLog(ex)
        End Try

        If Not isVista Then
            Try
                Me.ofdOpenFiles.Filter = "JPG檔案|*.jpg;*.jpeg|GIF檔案|*.gif|PNG檔案|*.png|TIFF檔案|*.tif;*.tiff|BMP檔案|*.bmp|所有檔案|*.*"

                Me.ofdOpenFiles.FileName = String.Empty
                Me.ofdOpenFiles.Multiselect = True
                Me.ofdOpenFiles.ValidateNames = True

                Dim dgr As DialogResult = Me.ofdOpenFiles.ShowDialog(Me)
                If dgr = System.Windows.Forms.DialogResult.OK Then
                    For i As Integer = ofdOpenFiles.FileNames.GetLowerBound(0) To ofdOpenFiles.FileNames.GetUpperBound(0)
                        Me.SourceListBox.Items.Add(Me.ofdOpenFiles.FileNames(i).ToString)
                        m_XML_ImageFolderController.AddNewXmlElement("FilesSource", "folder", ofdOpenFiles.FileNames(i).ToString)
                    Next
                End If
            Catch ex As Exception
                Me.SaveErrorLog(ex)
            End Try
        End If

        ' Reset on every path, including after errors, so any later use of ofdOpenFiles starts
        ' single-select.
        Me.ofdOpenFiles.Multiselect = False
        Me.setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Adds one folder per call. It uses the same two-attempt pattern as addNewFiles, and only the
    ''' first attempt presets SelectedPath and records lastSourceFolder.
    ''' </summary>
    Private Sub addNewFolder(sender As Object, e As EventArgs)
        ' 4.3.4 Folder
        Dim isVista As Boolean = True

        ' Nothing converts to the enum's zero value, DialogResult.None, so the result counts as
        ' not OK until a dialog returns.
        Dim sDialog As DialogResult = Nothing

        Try

            ' Try iF it's Vista Version.

            Me.fbbInputfolder.SelectedPath = lastSourceFolder

            sDialog = Me.fbbInputfolder.ShowDialog(Me)
            If sDialog = System.Windows.Forms.DialogResult.OK Then
                Me.SourceListBox.Items.Add(Me.fbbInputfolder.SelectedPath)

                ' Update sessinon XML file
                m_XML_ImageFolderController.AddNewXmlElement("FilesSource", "folder", Me.fbbInputfolder.SelectedPath)

                lastSourceFolder = Me.fbbInputfolder.SelectedPath
            End If
        Catch ex As Exception
            Me.SaveErrorLog(ex)
            isVista = False

        End Try

        If Not isVista Then
            Try

                sDialog = Me.fbbInputfolder.ShowDialog(Me)

                If sDialog = System.Windows.Forms.DialogResult.OK Then
                    Me.SourceListBox.Items.Add(Me.fbbInputfolder.SelectedPath)

                    ' Update sessinon XML file
                    m_XML_ImageFolderController.AddNewXmlElement("FilesSource", "folder", Me.fbbInputfolder.SelectedPath)

                End If

            Catch ex As Exception
                Me.SaveErrorLog(ex)
            End Try
        End If

        Me.setStartButtonStatus()

    End Sub

    ''' <summary>
    ''' With nothing selected (SelectedIndex -1) only the start button is refreshed. Otherwise XML
    ''' children whose "folder" text equals the selected row are removed, and the session is saved
    ''' after each removal.
    ''' </summary>
    Private Sub removeFromList(sender As Object, e As EventArgs)

        Dim imageitem As System.Xml.XmlElement

        If Me.SourceListBox.SelectedIndex > -1 Then
            ' After Change XML Opening Structure
            If m_XML_ImageFolderController.getNodeList("FilesSource") IsNot Nothing Then

                For Each imageitem In m_XML_ImageFolderController.getNodeList("FilesSource")
                    If imageitem("folder").InnerText = Me.SourceListBox.SelectedItem.ToString Then
                        m_XML_ImageFolderController.getNodeList("FilesSource").RemoveChild(imageitem)
                        m_XML_ImageFolderController.SaveXmlSession()
                    End If
                Next
            End If

            ' Only the selected row leaves the list box, even if other rows hold the same path.
            Me.SourceListBox.Items.RemoveAt(Me.SourceListBox.SelectedIndex)
        End If
        Me.setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Clears the session node, saves it, then empties the list box. If the node is missing, the
    ''' list is still cleared, so the two may no longer match.
    ''' </summary>
    Private Sub removeAll(sender As Object, e As EventArgs)

        If m_XML_ImageFolderController.getNodeList("FilesSource") IsNot Nothing Then
            ' XmlNode.RemoveAll drops every child and attribute of the node, so the empty node
            ' itself stays in the document.
            m_XML_ImageFolderController.getNodeList("FilesSource").RemoveAll()
            m_XML_ImageFolderController.SaveXmlSession()
        End If

        Me.SourceListBox.Items.Clear()

        Me.setStartButtonStatus()
    End Sub

    ' 4.3.6 Add Drop List Title includes Folders Name
    Private Sub ListFilesFolder(strPath As String)
        Dim strFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim strImageName As String

        If strPath.LastIndexOf("\") > 0 AndAlso My.Computer.FileSystem.FileExists(strPath) Then
            ' A single file is paired with its parent folder: "D:\Photos\x.jpg" becomes
            ' "D:\Photos\x.jpg", a tab, then "D:\Photos".
            Me.m_SourceImageFilesCollection.Add(strPath + vbTab + strPath.Substring(0, strPath.LastIndexOf("\")))

        ElseIf (My.Computer.FileSystem.DirectoryExists(strPath)) Then
            ' With subfolders included, "D:\Photos\Trip\y.jpg" found under "D:\Photos" is stored
            ' with "D:\Photos" as its folder. Every file is tagged with the chosen root rather
            ' than its own subfolder.
            If Me.mOptionIncludeSubfolders.Checked Then
                strFiles = My.Computer.FileSystem.GetFiles(strPath, FileIO.SearchOption.SearchAllSubDirectories, Me.m_sFileType)
            Else
                strFiles = My.Computer.FileSystem.GetFiles(strPath, FileIO.SearchOption.SearchTopLevelOnly, Me.m_sFileType)
            End If

            For Each strImageName In strFiles
                Me.m_SourceImageFilesCollection.Add(strImageName + vbTab + strPath)
            Next

            strFiles = Nothing
        End If

    End Sub

End Class
End Namespace
