' These handlers drive the main form's source-image and watermark-list controls and keep the start
' button's state consistent with the stored settings. User actions (picking a file or folder,
' choosing symbols, adding or removing watermark images, switching tabs, resizing) update the path
' text boxes, write values into the shared mainAppXML store under numeric-string keys and then
' re-render the preview. Most of them finish by calling setStartButtonStatus, which walks the
' stored application and image collections, colours the labels of the currently selected entry,
' gathers the first error message and the names of failing entries, and enables or disables the
' start button. Work that would write settings is skipped while mainAppXML reports that it is
' loading.
Imports System.IO
Imports System.Resources
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only at the end of setStartButtonStatus, where False lets the date check there run.
    ''' </summary>
    Dim formHasBeenLoaded As Boolean
    ''' <summary>
    ''' Shared settings store; handlers write to it with SetElementValue and persist it with
    ''' SaveAppClientXml, and IsLoading() is used to skip work during loading.
    ''' </summary>
    Private mainAppXML As UMXML   'The XML that will store waterMark settings
    ''' <summary>
    ''' Passed as the wildcard patterns to GetFiles when a folder is picked in AddSelectedFolder.
    ''' </summary>
    Private watermarkImageList() As String   'For sanity checking when user adds an image
    ''' <summary>
    ''' Its size decides the SizeMode of all three preview boxes; if it is Nothing, the Try blocks
    ''' swallow the error and the modes stay as they were.
    ''' </summary>
    Private currentWatermarkImage As Bitmap
    ''' <summary>
    ''' Used as the open dialog's InitialDirectory and updated to the folder part of each file the
    ''' user picks.
    ''' </summary>
    Public Property lastSourceFolder As String
    ''' <summary>
    ''' Compared case-insensitively with each application name in setStartButtonStatus, so it must
    ''' not be Nothing once that method gets past its loading check.
    ''' </summary>
    Private lastSelectedSourceImage As String
    ''' <summary>
    ''' Compared with each image path in setStartButtonStatus to decide which labels get coloured;
    ''' it is cleared to String.Empty when an image is removed.
    ''' </summary>
    Private lastSelectedWaterMarkImage As String

#Region " Json, Json-P and Thumbnails "

    ''' <summary>
    ''' Handles the folder list selection, which may hold either a file path or a directory path. A
    ''' file is used directly; a directory contributes only its first top-level file that matches
    ''' the watermark patterns. If the path is neither, only the status refresh at the end runs.
    ''' </summary>
    Private Sub AddSelectedFolder(ByVal sender As Object, ByVal e As System.EventArgs)

        If FolderListBox.Items.Count = 0 Then
            Exit Sub
        End If

        If FolderListBox.SelectedItem Is Nothing Then
            Exit Sub
        End If

        ' In VB, comparing a String with Nothing by = is also True for an empty string, so this
        ' guard catches blank items as well.
        If FolderListBox.SelectedItem.ToString = Nothing Then
            Exit Sub
        End If

        If My.Computer.FileSystem.FileExists(FolderListBox.SelectedItem.ToString) Then
            dirSource.Text = FolderListBox.SelectedItem.ToString
            chooseDirSource.Text = dirSource.Text
            dirDestiny.Text = dirSource.Text
            ' The path is stored before the preview is rendered, and the XML is saved only after
            ' both steps.
            mainAppXML.SetElementValue("2002021837", dirSource.Text)
            renderPreviewOfWatermarkImage()
            mainAppXML.SaveAppClientXml()
        End If

        If My.Computer.FileSystem.DirectoryExists(FolderListBox.SelectedItem.ToString) Then
            Dim source As String
            Dim listOfSourceFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            ' If no file matches, the loop body never runs and the text boxes keep their old
            ' values.
            listOfSourceFiles = My.Computer.FileSystem.GetFiles(FolderListBox.SelectedItem.ToString, FileIO.SearchOption.SearchTopLevelOnly, watermarkImageList)
            For Each source In listOfSourceFiles
                dirSource.Text = source
                chooseDirSource.Text = source
                dirDestiny.Text = source
                mainAppXML.SetElementValue("2002021837", dirSource.Text)
                renderPreviewOfWatermarkImage()
                mainAppXML.SaveAppClientXml()
                ' Only one file is used, so the result depends on the order GetFiles returns.
                Exit For   'For now, we only want the first image in the folder
            Next
        End If
        setStartButtonStatus()
    End Sub

    Private Sub SymbolsLn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        openPopUpWithSymbols()
    End Sub

    Private Sub openPopUpWithSymbols()
        ' SelectedIndex is -1 when nothing is selected, so swincludeFolder is enabled only while a
        ' folder row is selected.
        If FolderListBox.SelectedIndex > -1 Then
            swincludeFolder.Enabled = True
        Else
            swincludeFolder.Enabled = False
        End If
    End Sub

    Private Sub JsonWebSiteLn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Process.Start("http://www.json.org/")
    End Sub

    'Check if application or the setings have been changed
    Private Sub SelectiveJson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        setStartButtonStatus()
        ' The same sender and event args are passed on to returnButtonsValidators after
        ' revalidation.
        returnButtonsValidators(sender, e)
    End Sub

    ''' <summary>
    ''' Inserts the symbol chosen in the Symbols dialog at the caret of SymbolsTxt without replacing
    ''' any selected text. For example, text "abcd" with SelectionStart 2 and retVal "X" becomes
    ''' "abXcd". If the dialog is cancelled, the text is unchanged, but the status is refreshed
    ''' either way.
    ''' </summary>
    Private Sub SelectiveSymbols_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Using newformWithSymbols As New Symbols
            If newformWithSymbols.ShowDialog() = DialogResult.OK Then
                Dim SelectionStart As Integer
                Dim newStringSubStringStart As String
                Dim newStringSubStringFinish As String
                SelectionStart = SymbolsTxt.SelectionStart
                newStringSubStringStart = SymbolsTxt.Text.Substring(0, SelectionStart)
                newStringSubStringFinish = SymbolsTxt.Text.Substring(SelectionStart)

                SymbolsTxt.Text = newStringSubStringStart + newformWithSymbols.retVal + newStringSubStringFinish
            End If
        End Using
        setStartButtonStatus()
    End Sub

    'Disable settings if application is not selected to run
    Private Sub SelectiveIfError()
        If IncludeError.Checked = False Then
            SymbolsTxt.Enabled = False
            leftSaveSymbols.Enabled = False
            rightSaveSymbols.Enabled = False
            bottomSaveSymbols.Enabled = False
            textSaveSymbols.Enabled = False
            currentMaximumDepth.Enabled = False
            messageErrorMaximumDepth.Enabled = False
            currentNestingDepth.Enabled = False
            messageErrorNestingDepth.Enabled = False
            currentErrorDepth.Enabled = False
        Else
            SymbolsTxt.Enabled = True
            leftSaveSymbols.Enabled = True
            rightSaveSymbols.Enabled = True
            bottomSaveSymbols.Enabled = True
            textSaveSymbols.Enabled = True
            currentMaximumDepth.Enabled = True
            messageErrorMaximumDepth.Enabled = True
            currentNestingDepth.Enabled = True
            messageErrorNestingDepth.Enabled = True
            currentErrorDepth.Enabled = True
        End If

        If IncludeCorrect.Checked = False Then
            messageRandomDepth.Enabled = False
            rightRandomDepth.Enabled = False
            leftRandomDepth.Enabled = False
            currentRandomDepth.Enabled = False
        Else
            messageRandomDepth.Enabled = True
            rightRandomDepth.Enabled = True
            leftRandomDepth.Enabled = True
            currentRandomDepth.Enabled = True
            ' The inner check overrides the enable made just above, so the depth field also
            ' follows messageRandomDepth.
            If messageRandomDepth.Checked = False Then
                currentRandomDepth.Enabled = False
            End If
        End If

        setBorderControls()

    End Sub

    Private Sub stratButtonSelective(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stores the IncludeJson state on the entry of the currently selected watermark image in
        ' the "2002031749" collection.
        mainAppXML.SetElementValue("2002021825", IncludeJson.Checked, "2002031749", lastSelectedWaterMarkImage)
        setStartButtonStatus()
    End Sub

    ''' <summary>
    ''' Lets the user pick a JPEG or PNG file and copies its path into the three path text boxes. If
    ''' configuring the dialog throws, those boxes are cleared but the dialog still opens.
    ''' </summary>
    Private Sub SourceFolderSelective_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim newOpenFolderDialog As DialogResult
        Try
            openFolder.Filter = "JPEG|*.jpg;*.jpeg|PNG|*.png"
            openFolder.FileName = String.Empty
            openFolder.InitialDirectory = lastSourceFolder
        Catch exp As Exception
            dirSource.Text = String.Empty
            chooseDirSource.Text = dirSource.Text
            dirDestiny.Text = dirSource.Text
        End Try
        newOpenFolderDialog = openFolder.ShowDialog(Me)
        If newOpenFolderDialog = DialogResult.OK Then
            dirSource.Text = openFolder.FileName
            chooseDirSource.Text = dirSource.Text   'Will be used in selective-json option
            dirDestiny.Text = dirSource.Text
            ' For "C:\img\a.jpg", the last backslash is at index 6, so lastSourceFolder becomes
            ' "C:\img"; a name without a backslash (-1) leaves it unchanged.
            If openFolder.FileName.LastIndexOf("\") > 0 Then
                lastSourceFolder = openFolder.FileName.Substring(0, openFolder.FileName.LastIndexOf("\"))
            End If
        End If
        ' Runs whether or not the dialog was confirmed, so on Cancel the current text is stored
        ' again.
        mainAppXML.SetElementValue("2002021837", dirSource.Text)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub handleTabControlActions(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs)
        ' Skipped while loading, so restoring the saved tab does not write the tab name back or
        ' trigger a render.
        If mainAppXML.IsLoading() = False Then
            setHKEYValueString("8005031657", e.TabPage.Name)
            renderPreviewOfWatermarkImage()
        End If
    End Sub

    ''' <summary>
    ''' All three preview boxes are measured against the watermark image. An image smaller than the
    ''' box in both dimensions is shown unscaled and centred; otherwise it is zoomed to fit. For
    ''' example, a 200x100 image in a 300x300 box is centred, but a 400x100 image is zoomed. Each
    ''' box has its own Try, so a failure on one does not skip the others.
    ''' </summary>
    Private Sub setSizeModeForSelectedPictureBoxes()
        Try
            If currentWatermarkImage.Width < previewSourcePictureBox.Width And currentWatermarkImage.Height < previewSourcePictureBox.Height Then
                previewSourcePictureBox.SizeMode = PictureBoxSizeMode.CenterImage
            Else
                previewSourcePictureBox.SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch xp As Exception
        End Try
        Try
            If currentWatermarkImage.Width < previewDestinationPictureBox.Width And currentWatermarkImage.Height < previewDestinationPictureBox.Height Then
                previewDestinationPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
            Else
                previewDestinationPictureBox.SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch xp As Exception
        End Try
        Try
            If currentWatermarkImage.Width < previewWaterMarkPictureBox.Width And currentWatermarkImage.Height < previewWaterMarkPictureBox.Height Then
                previewWaterMarkPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
            Else
                previewWaterMarkPictureBox.SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch xp As Exception
        End Try
    End Sub

    Private Sub WatermarkImage_MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize fires repeatedly while the user drags the border, so the preview follows the size
        ' live; ResizeEnd below renders once more after the drag.
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub WatermarkImage_MainForm_SizesResized(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Adds a watermark image path to the checked list and creates its XML entry. The display name
    ''' is set to the path, and key "2002014309" is set to "2002031757". An empty path is ignored,
    ''' and a path already in the XML only shows a message. The preview is rendered in every case.
    ''' </summary>
    Private Sub addImageToListFromKnownPath(ByVal addThisImage As String)
        If addThisImage <> String.Empty Then
            Dim retVal As Integer

            ' The duplicate test uses the XML entries, not the list box items.
            If mainAppXML.GetElementChildValue("2002031749", addThisImage) = True Then
                MessageBox.Show(MyStrings.messageErrorAddingImageToExistingList, MyStrings.messageErrorAddingImageToExistingTitle, MessageBoxButtons.OK)
            Else
                retVal = watermarkImageList1CheckedListBox.Items.Add(addThisImage)
                watermarkImageList1CheckedListBox.SelectedIndex = retVal
                watermarkImageList1CheckedListBox.SetItemChecked(retVal, True)
                mainAppXML.AddElement("2002031749", "1406972633", addThisImage)
                mainAppXML.SetElementValue("2002012517", addThisImage, "2002031749", addThisImage)
                mainAppXML.SetElementValue("2002014309", "2002031757", "2002031749", addThisImage)

                ' Called only after a successful add. When setStartButtonStatus seeds an empty
                ' list through this method, the nested call sees a non-empty list and does not
                ' seed again.
                setStartButtonStatus()
            End If
        End If
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub AddImageSelective(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pressedOKOrCancel As String
        ' InputBox returns String.Empty when cancelled, which the add method then ignores.
        pressedOKOrCancel = InputBox(MyStrings.enterFilepathOfImage, MyStrings.selectiveJsonAddSymbols, String.Empty)
        addImageToListFromKnownPath(pressedOKOrCancel)
    End Sub

    ''' <summary>
    ''' Revalidates every setting that the start action needs. messageErrorSelective keeps only the
    ''' first error found, because each assignment is guarded by an emptiness test. The two Grouped
    ''' strings collect comma-separated names of failing applications and images. For each check,
    ''' the label of the currently selected entry is set black first and red if the check fails.
    ''' </summary>
    Public Sub setStartButtonStatus()

        If mainAppXML.IsLoading() = True Then
            Exit Sub
        End If

        If leftLineLabelsListBox.Items.Count < 1 Then
            SelectiveSaveTheSettings.Enabled = False
        Else
            SelectiveSaveTheSettings.Enabled = True
        End If

        ' Enabled provisionally; it is disabled further down if any error message was collected.
        SelectiveStartJson.Enabled = True
        Dim messageErrorSelective As String = String.Empty
        Dim messageImageNotFindGrouped As String = String.Empty
        Dim messageSymbolNotFindGrouped As String = String.Empty

        'Look for errors related to the source folder
        messageError9999.ForeColor = Color.Black
        ' An empty folder list is the first error, so it wins over every later message.
        If FolderListBox.Items.Count < 1 Then
            messageErrorSelective = MyStrings.JsonWaterMarkSelective
            messageError9999.ForeColor = Color.Red
        End If

        'Look for errors related to the symbols conditions or color
        messageError1093.ForeColor = Color.Black
        ' An empty application list is seeded with the recommended defaults before the collections
        ' are read.
        If leftLineLabelsListBox.Items.Count < 1 Then
            addApplicationToListFromKnownPath(MyStrings.recomendedImage)
            IncludeError.Checked = True
            SymbolsTxt.Text = MyStrings.recomendedSymbols
        End If

        Dim appSelective As System.Xml.XmlElement
        Dim appNameSelective As String
        If mainAppXML.GetSettingValue("2002031633") IsNot Nothing Then

            ' Only entries whose "1406978649" value is "2002031757" are checked; the others are
            ' passed over entirely.
            For Each appSelective In mainAppXML.GetSettingValue("2002031633")
                appNameSelective = appSelective("1002007735").InnerText

                If mainAppXML.GetElementValue("1406978649", "2002031633", appNameSelective) = "2002031757" Then

                    'Change color to black of the app to use, for graphics
                    If lastSelectedSourceImage.ToLower = appNameSelective.ToLower Then SelectiveSaveTheSettings.ForeColor = Color.Black

                    'No side characters were found, prompt user to save settings
                    If mainAppXML.GetElementValue("2002021821", "2002031633", appNameSelective) <> "2002031757" _
                     AndAlso mainAppXML.GetElementValue("8005010709", "2002031633", appNameSelective) <> "2002031757" _
                     AndAlso mainAppXML.GetElementValue("2002021827", "2002031633", appNameSelective) <> "2002031757" _
                     AndAlso mainAppXML.GetElementValue("2002021805", "2002031633", appNameSelective) <> "2002031757" Then

                        ' The entry fails when none of the four keys above holds "2002031757".
                        If messageErrorSelective = String.Empty Then messageErrorSelective = MyStrings.JsonSideCharacters
                        If lastSelectedSourceImage.ToLower = appNameSelective.ToLower Then SelectiveSaveTheSettings.ForeColor = Color.Red

                        'Avoid adding symbols if it is already in the list,
                        'the list has to have unique symbols

                        If messageSymbolNotFindGrouped.IndexOf(appSelective("2002012517").InnerText) = -1 Then

                            'Include commoa if it is not the only symbol shown
                            If messageSymbolNotFindGrouped <> String.Empty Then
                                messageSymbolNotFindGrouped += ", "
                            End If

                            'Symbol selected for json-p, add it to the list
                            messageSymbolNotFindGrouped += appSelective("2002012517").InnerText
                        End If
                    End If

                    'Change to black color the label application settings for left and/or right side
                    If lastSelectedSourceImage.ToLower = appNameSelective.ToLower Then RightCharactersSize.ForeColor = Color.Black

                    If lastSelectedSourceImage.ToLower = appNameSelective.ToLower Then LeftCharactersSize.ForeColor = Color.Black

                    'Need left side if user is viewing left side settings, or both sides
                    If mainAppXML.GetElementValue("8005010709", "2002031633", appNameSelective) = "2002031757" _
                     AndAlso mainAppXML.GetElementValue("2002021828", "2002031633", appNameSelective) = String.Empty Then

                        If messageErrorSelective = String.Empty Then messageErrorSelective = MyStrings.JsonWaterMarkLeft

                        If lastSelectedSourceImage.ToLower = appNameSelective.ToLower Then LeftCharactersSize.ForeColor = Color.Red

                        'Avoid adding symbols if it is already in the list,
                        'the list has to have unique symbols
                        If messageSymbolNotFindGrouped.IndexOf(appSelective("2002012517").InnerText) = -1 Then

                            'Include commoa if it is not the only symbol shown
                            If messageSymbolNotFindGrouped <> String.Empty Then
                                messageSymbolNotFindGrouped += ", "
                            End If

                            'Symbol selected for json-p, add it to the list
                            messageSymbolNotFindGrouped += appSelective("2002012517").InnerText
                        End If
                    End If


                    If lastSelectedSourceImage.ToLower = appNameSelective.ToLower Then JsonFolder.ForeColor = Color.Black

                    'Need files to validate against
                    If mainAppXML.GetElementValue("2002021821", "2002031633", appNameSelective) = "2002031757" Then

                        ' Both an empty stored path and a path to a file that does not exist count
                        ' as failures.
                        If mainAppXML.GetElementValue("1406980969", "2002031633", appNameSelective) = String.Empty _
                         OrElse Not My.Computer.FileSystem.FileExists(mainAppXML.GetElementValue("1406980969", "2002031633", appNameSelective)) Then

                            If messageErrorSelective = String.Empty Then messageErrorSelective = MyStrings.JsonWaterMarkRight

                            If lastSelectedSourceImage.ToLower = appNameSelective.ToLower Then JsonFolder.ForeColor = Color.Red

                            'Avoid adding symbols if it is already in the list,
                            'the list has to have unique symbols
                            If messageSymbolNotFindGrouped.IndexOf(appSelective("2002012517").InnerText) = -1 Then

                                'Include commoa if it is not the only symbol shown
                                If messageSymbolNotFindGrouped <> String.Empty Then
                                    messageSymbolNotFindGrouped += ", "
                                End If

                                'Symbol selected for json-p, add it to the list
                                messageSymbolNotFindGrouped += appSelective("2002012517").InnerText
                            End If
                        End If
                    End If

                End If
            Next

        End If

        messageError1052.ForeColor = Color.Black
        ' Seeds the image list with the recommended image when it is empty, in the same way the
        ' application list was seeded.
        If watermarkImageList1CheckedListBox.Items.Count < 1 Then addImageToListFromKnownPath(MyStrings.recomendedImage)

        Dim imgSelective As System.Xml.XmlElement
        Dim imgPath As String
        Dim imgInner As System.Xml.XmlElement
        Dim imgInnerPath As String

        If mainAppXML.GetSettingValue("2002031749") IsNot Nothing Then

            For Each imgSelective In mainAppXML.GetSettingValue("2002031749")
                imgPath = imgSelective("1002007735").InnerText

                ' Only images whose "2002014309" value is "2002031757" are validated.
                If mainAppXML.GetElementValue("2002014309", "2002031749", imgPath) = "2002031757" Then

                    If lastSelectedWaterMarkImage.ToLower = imgPath.ToLower Then browse.ForeColor = Color.Black

                    'No destination folder for the image, color red the text of the element
                    If mainAppXML.GetElementValue("2002002389", "2002031749", imgPath) = String.Empty Then
                        If messageErrorSelective = String.Empty Then messageErrorSelective = MyStrings.JsonWaterMarkDestiny
                        If lastSelectedWaterMarkImage.ToLower = imgPath.ToLower Then browse.ForeColor = Color.Red
                        If messageImageNotFindGrouped.IndexOf(imgSelective("2002012517").InnerText) = -1 Then
                            If messageImageNotFindGrouped <> String.Empty Then
                                messageImageNotFindGrouped += ", "
                            End If
                            messageImageNotFindGrouped += imgSelective("2002012517").InnerText
                        End If
                    End If

                    If lastSelectedWaterMarkImage.ToLower = imgPath.ToLower Then browse.ForeColor = Color.Black

                    'Give every image without an existing destination folder the default one
                    For Each imgInner In mainAppXML.GetSettingValue("2002031749")
                        imgInnerPath = imgInner("1002007735").InnerText
                        ' Or evaluates both sides, so DirectoryExists also runs for an empty path;
                        ' a destination that is empty or missing gets the default from
                        ' MakeDirectoryInOutputFolder.
                        If mainAppXML.GetElementValue("2002002389", "2002031749", imgInnerPath) = String.Empty _
                         Or Not My.Computer.FileSystem.DirectoryExists(mainAppXML.GetElementValue("2002002389", "2002031749", imgInnerPath)) Then

                            mainAppXML.SetElementValue("2002002389", MakeDirectoryInOutputFolder(String.Empty), "2002031749", imgInnerPath)
                            'Update if is the current
                            If lastSelectedWaterMarkImage = imgInnerPath Then
                                txtDirDestiny.Text = MakeDirectoryInOutputFolder(String.Empty)
                            End If
                        End If
                    Next

                    If lastSelectedWaterMarkImage.ToLower = imgPath.ToLower Then imgJsonP.ForeColor = Color.Black

                    ' A value below zero, with 0 used as the fallback, marks the image as failing.
                    If mainAppXML.GetElementValue("2002002525", "2002031749", imgPath, 0) < 0 Then

                        If messageErrorSelective = String.Empty Then messageErrorSelective = MyStrings.JsonWaterMarkIncludedSelectiveNumeric

                        If lastSelectedWaterMarkImage.ToLower = imgPath.ToLower Then imgJsonP.ForeColor = Color.Red

                        If messageImageNotFindGrouped.IndexOf(imgSelective("2002012517").InnerText) = -1 Then

                            If messageImageNotFindGrouped <> String.Empty Then
                                messageImageNotFindGrouped += ", "
                            End If

                            messageImageNotFindGrouped += imgSelective("2002012517").InnerText
                        End If

                    End If
                End If
            Next
        End If

        ' Any collected error disables the start button.
        If messageErrorSelective <> String.Empty Then
            SelectiveStartJson.Enabled = False
        End If

        If messageErrorSelective <> String.Empty Then
            SelectiveWatermarkTxt.Text = messageErrorSelective
            JsonpLegendLabel.Text = MyStrings.WatermarkLegendError
            ' The proposal text and the links are added only when at least one failing name was
            ' collected. Images are listed before applications.
            If Not (messageSymbolNotFindGrouped = String.Empty) Or Not (messageImageNotFindGrouped = String.Empty) Then
                JsonpLegendLabel.Text = MyStrings.WatermarkLegendError + " " + MyStrings.WatermarkLegendProposal
                SelectiveImgWatermarkTxtLn.Text = String.Empty
                If messageImageNotFindGrouped <> String.Empty Then
                    SelectiveImgWatermarkTxtLn.Text &= "1406978067" & MyStrings.WatermarkImagesNotFound & "1406972446" & messageImageNotFindGrouped & "1406979755"
                End If
                If messageSymbolNotFindGrouped <> String.Empty Then
                    SelectiveImgWatermarkTxtLn.Text &= "1406978067" & MyStrings.WatermarkApplicationsNotFound & "1406972446" & messageSymbolNotFindGrouped & "1406979755"
                End If
            End If
        Else
            SelectiveImgWatermarkTxtLn.Text = String.Empty
            SelectiveWatermarkTxt.Text = String.Empty
            JsonpLegendLabel.Text = String.Empty
        End If


        If formHasBeenLoaded = False Then
            ' Adds 11 days to the date read from the stored setting; once that moment has passed,
            ' the start button is enabled and shows the expiry message. DateTime.Parse throws if
            ' the converted text is not a date, and nothing here catches it.
            If DateTime.Parse(ConvertRegCodeToDateStr(GetSetting("7002007039", "1712191741", GetAppGuidValue("1406979878"), String.Empty))).AddDays(11) < DateTime.Now Then
                SelectiveStartJson.Enabled = True
                SelectiveStartJson.Text = MyStrings.ErrorKeyRegistrationExpired
            End If
        End If
    End Sub

    'Update the watermark image list via the UI
    Private Sub RemoveSelectedImageFromList(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Without a selection there is nothing to remove, and the status is not refreshed either.
        If watermarkImageList1CheckedListBox.SelectedIndex < 0 Then Exit Sub

        If MessageBox.Show(MyStrings.messageErrorRemovingImageFromList, MyStrings.messageErrorRemovingImageFromListTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' Cleared first so that the revalidation below matches no image as the current one.
            lastSelectedWaterMarkImage = String.Empty

            Dim testForBlank As String

            testForBlank = watermarkImageList1CheckedListBox.SelectedItem.ToString
            If mainAppXML.GetSettingValue("2002031749") IsNot Nothing Then
                Dim imgNode As System.Xml.XmlElement
                For Each imgNode In mainAppXML.GetSettingValue("2002031749")

                    ' The match uses exact, case-sensitive text equality between the stored path
                    ' and the selected item.
                    If imgNode("1002007735").InnerText = testForBlank Then

                        'Matches selected, remove from XML
                        mainAppXML.GetSettingValue("2002031749").RemoveChild(imgNode)
                        mainAppXML.SaveAppClientXml()
                        ' The row removed is the selected one, which is the row whose text matched
                        ' this node.
                        watermarkImageList1CheckedListBox.Items.RemoveAt(watermarkImageList1CheckedListBox.SelectedIndex)

                    End If
                Next

            End If

            If watermarkImageList1CheckedListBox.Items.Count > 0 Then
                ' Selects the first remaining image so that the list keeps a current entry.
                watermarkImageList1CheckedListBox.SelectedIndex = 0
            End If

            ScreenShotSelective_Click()
        End If

        ' Runs whether or not the removal was confirmed.
        setStartButtonStatus()
        renderPreviewOfWatermarkImage()
    End Sub

#End Region

End Class
End Namespace
