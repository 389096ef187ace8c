' The form code lets the user add image files or folders to a list view, keeps the setup XML in
' step with that list, and refreshes the watermark preview from the selected entry. Registry
' helpers read and write string values under one fixed key path, and the tab and load handlers use
' them. The add, remove and clear handlers each end with setStartButtonStatus and
' ReloadSavedFiles. updatePreviewImages copies the chosen image path into three labels and the
' _setup store, renders the preview and marks the setup unsaved. The handlers share the _setup
' object, the reused input file dialog, lastSourceFolder, _sourceList and _fileFilters.
Imports System.Text
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Imports WK.Libraries.BetterFolderBrowserNS

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Writes one fixed name/value pair under the registry key used by the helpers below, then
    ''' loads the language. setHKEYValueString logs and swallows registry errors, so loading goes on
    ''' even if the write fails.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setHKEYValueString(StringDecoder.ResolveString(512105231), StringDecoder.ResolveString(512111452))
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Uses String.Empty as the GetValue default, so a missing value name gives an empty string.
    ''' Any exception is logged with the value name and also leaves the result empty.
    ''' </summary>
    Public Function getHKEYValueString(ByVal stringKey As String) As String
        Dim RegKeyValue As String = String.Empty
        'Get current value from registry
        Try
            ' GetValue returns Nothing only when the key path itself does not exist, and that case
            ' is also turned into an empty string.
            If My.Computer.Registry.GetValue(StringDecoder.ResolveString(513152516), stringKey, String.Empty) Is Nothing Then
                RegKeyValue = String.Empty
            Else
                RegKeyValue = My.Computer.Registry.GetValue(StringDecoder.ResolveString(513152516), stringKey, String.Empty).ToString()
            End If
        Catch ex As Exception
            LogException(ex, stringKey)
        End Try
        Return RegKeyValue
    End Function
    ''' <summary>
    ''' Stores the value as a registry string under the same key path that getHKEYValueString reads.
    ''' SetValue creates the key when it is absent, and exceptions are logged rather than passed to
    ''' the caller.
    ''' </summary>
    Public Sub setHKEYValueString(ByVal stringKey As String, ByVal stringValue As String)
        Try
            My.Computer.Registry.SetValue(StringDecoder.ResolveString(513152516), stringKey, stringValue, Microsoft.Win32.RegistryValueKind.String)
        Catch ex As Exception
            LogException(ex, stringKey)
        End Try
    End Sub

    ''' <summary>
    ''' The caption is prefix, formatted application version, separator and file name. When
    ''' _hasCheckedExpiry is set, the second assignment overwrites the first with a different
    ''' prefix, so the flag changes only the leading text.
    ''' </summary>
    Private Sub UpdateTitle(ByVal currentFileName As String)
        Me.Text = StringDecoder.ResolveString(512110919) & String.Format(StringDecoder.ResolveString(512099158), My.Application.[Info].Version.ToString) & StringDecoder.ResolveString(512099166) & currentFileName
        If _hasCheckedExpiry Then
            Me.Text = StringDecoder.ResolveString(512110947) & String.Format(StringDecoder.ResolveString(512099158), My.Application.[Info].Version.ToString) & StringDecoder.ResolveString(512099166) & currentFileName
        End If
    End Sub

    ''' <summary>
    ''' Trims the stored registry setting and maps its first two characters to a LicenseTier. An
    ''' empty key, a key of 10 characters or fewer, or an 11-character key whose prefix matches none
    ''' of the four cases all return Standard.
    ''' </summary>
    Public Function getInstalledLicenseVersion() As LicenseTier
        Dim licenseKeyFromRegistry As String = GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513151702)).Trim
        ' The length test also guarantees that Substring(0, 2) below has enough characters.
        If licenseKeyFromRegistry <> String.Empty AndAlso licenseKeyFromRegistry.Length > 10 Then
            Select Case licenseKeyFromRegistry.Substring(0, 2)
                Case StringDecoder.ResolveString(512099762)
                    Return LicenseTier.Flash
                Case StringDecoder.ResolveString(512099755)
                    Return LicenseTier.HD
                Case StringDecoder.ResolveString(512099676)
                    Return LicenseTier.MAC
                Case StringDecoder.ResolveString(512099669)
                    Return LicenseTier.REST
                Case Else

                    Return LicenseTier.Standard
            End Select
        End If
        Return LicenseTier.Standard
    End Function

    ''' <summary>
    ''' Shows the shared file dialog in multi-select mode, adds each chosen path, remembers the
    ''' folder and refreshes the preview. If anything throws, the dialog is shown again without
    ''' setting InitialDirectory. That retry adds files but updates neither lastSourceFolder nor the
    ''' preview.
    ''' </summary>
    Private Sub OnAddFilesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim oldSourceFolderCount As Integer = ListView1().Items.Count
        Dim success As Boolean = True
        Try
            GetInputFileDialog().Filter = StringDecoder.ResolveString(512110886)
            GetInputFileDialog().FileName = String.Empty
            GetInputFileDialog().Multiselect = True
            GetInputFileDialog().ValidateNames = True
            GetInputFileDialog().InitialDirectory = lastSourceFolder
            If (GetInputFileDialog().ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                ' The loop uses the array's own bounds, so a single selection runs it once, with
                ' both bounds at 0.
                Dim loopTo As Integer = GetInputFileDialog().FileNames.GetUpperBound(0)
                For i As Integer = GetInputFileDialog().FileNames.GetLowerBound(0) To loopTo
                    AddFileOrDirectoryToSourceList(GetInputFileDialog().FileNames(i))
                Next

                ' FileName holds the first selected file, and the text before its last separator
                ' becomes lastSourceFolder. A separator at position 0, or none at all (-1), leaves
                ' lastSourceFolder unchanged.
                If GetInputFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(512104928)) > 0 Then
                    lastSourceFolder = GetInputFileDialog().FileName.Substring(0, GetInputFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(512104928)))
                End If

                updatePreviewImages()
            End If
        Catch ex As Exception
            success = False
            LogException(ex, StringDecoder.ResolveString(512110721))
        End Try

        If Not success Then

            Try
                GetInputFileDialog().Filter = StringDecoder.ResolveString(512110886)
                GetInputFileDialog().FileName = String.Empty
                GetInputFileDialog().Multiselect = True
                GetInputFileDialog().ValidateNames = True
                If (GetInputFileDialog().ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                    Dim loopTo As Integer = GetInputFileDialog().FileNames.GetUpperBound(0)
                    For i As Integer = GetInputFileDialog().FileNames.GetLowerBound(0) To loopTo
                        AddFileOrDirectoryToSourceList(GetInputFileDialog().FileNames(i))

                    Next
                End If
            Catch ex As Exception
                LogException(ex, StringDecoder.ResolveString(513150577))

            End Try
        End If

        ' The same dialog is reused by OnBrowseOutputClick, which never sets Multiselect itself
        ' and so relies on this reset for single-file picking.
        GetInputFileDialog().Multiselect = False
        ' This runs after both the normal and the retry path, so the start button and saved-file
        ' list are refreshed even when both dialogs failed.
        setStartButtonStatus()
        ReloadSavedFiles()
    End Sub

    ''' <summary>
    ''' A BetterFolderBrowser rooted at lastSourceFolder picks one folder, which is added and
    ''' becomes the new lastSourceFolder. After an exception, a second browser with no RootFolder is
    ''' shown; its choice is added but not remembered. Unlike OnAddFilesClick, this handler does not
    ''' refresh the preview.
    ''' </summary>
    Private Sub OnAddFolderClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim oldSourceFolderCount As Integer = ListView1().Items.Count
        Dim success As Boolean = True
        Try
            Dim fileDialogFolders As New BetterFolderBrowser
            fileDialogFolders.Multiselect = False
            fileDialogFolders.RootFolder = lastSourceFolder
            If (fileDialogFolders.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then

                AddFileOrDirectoryToSourceList(fileDialogFolders.SelectedPath)
                lastSourceFolder = fileDialogFolders.SelectedPath
            End If
        Catch ex As Exception
            LogException(ex, StringDecoder.ResolveString(513149451))
            success = False
        End Try

        If Not success Then

            Try
                Dim fileDialogFolders As New BetterFolderBrowser
                fileDialogFolders.Multiselect = False
                If (fileDialogFolders.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                    AddFileOrDirectoryToSourceList(fileDialogFolders.SelectedPath)
                End If
            Catch ex As Exception
                LogException(ex, StringDecoder.ResolveString(512110778))
            End Try
        End If

        setStartButtonStatus()

        ReloadSavedFiles()
    End Sub

    Private Sub OnRemoveSelectedClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'remove all selected items
        For a2 As Integer = ListView1().SelectedIndices.Count - 1 To 0 Step -1
            'INDICES ARE NOT VALUES!
            ' but since we are enumerating backwards we can remove safely
            'remove from xml first
            If _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151)) IsNot Nothing Then
                ' ToList takes a snapshot, so RemoveChild inside the loop does not disturb the
                ' enumeration. Every record whose named child text equals the row text is removed,
                ' so duplicate records go together.
                For Each itemData As System.Xml.XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151)).Cast(Of System.Xml.XmlElement)().ToList()
                    If itemData.Item(StringDecoder.ResolveString(512103613)).InnerText = ListView1().Items.Item(ListView1().SelectedIndices(a2)).Text Then
                        _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151)).RemoveChild(itemData)
                    End If
                Next
            End If
            'now get rid of it from the view
            ListView1().Items.RemoveAt(ListView1().SelectedIndices(a2))
        Next
        ' After removal, the first remaining row is selected and previewed. An empty list clears
        ' the inputs instead.
        If ListView1().Items.Count > 0 Then
            ListView1().Items.Item(0).Selected = True
            updatePreviewImages()
        Else
            ClearAllInputs()
        End If
        ' Removals are saved at once, whereas OnClearAllClick only marks the setup as unsaved.
        _setup.SaveSetup()
        UpdateTitle(StringDecoder.ResolveString(512099144) & _setup.FileName & StringDecoder.ResolveString(512105043))
        setStartButtonStatus()

        ReloadSavedFiles()
    End Sub

    ''' <summary>
    ''' The XML list node is emptied, and the inputs cleared, only when that node exists. The list
    ''' view is cleared either way. XmlElement.RemoveAll drops the node's attributes as well as its
    ''' children.
    ''' </summary>
    Private Sub OnClearAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Seriously remove all items

        'keep XML 'up to date
        If _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151)) IsNot Nothing Then
            _setup.GetKeyValueXML(StringDecoder.ResolveString(512105151)).RemoveAll()
            ClearAllInputs()
            _setup.SetAsUnsaved()
        End If

        ListView1().Items.Clear()
        setStartButtonStatus()

        ReloadSavedFiles()
    End Sub

    ''' <summary>
    ''' Each _sourceList entry is a path, a separator string, then a folder. A file is paired with
    ''' the text before its last separator. Each matching file found in a directory is paired with
    ''' the directory passed in, not its own subfolder, and the search recurses only when CheckBox1
    ''' is checked. Paths that are neither an existing file nor an existing directory add nothing.
    ''' </summary>
    Private Sub AddFileOrDirectoryToSourceList2(ByVal strFolder As String)
        ' A file path whose last separator is at position 0 or absent fails this test, then fails
        ' the directory test, and is skipped.
        If strFolder.LastIndexOf(StringDecoder.ResolveString(512104928)) > 0 AndAlso My.Computer.FileSystem.FileExists(strFolder) Then
            _sourceList.Add(strFolder & StringDecoder.ResolveString(512102051) & strFolder.Substring(0, strFolder.LastIndexOf(StringDecoder.ResolveString(512104928))))
        ElseIf My.Computer.FileSystem.DirectoryExists(strFolder) Then
            Dim listOfFilesInFolder As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            If GetCheckBox1().Checked Then
                listOfFilesInFolder = My.Computer.FileSystem.GetFiles(strFolder, FileIO.SearchOption.SearchAllSubDirectories, _fileFilters)
            Else
                listOfFilesInFolder = My.Computer.FileSystem.GetFiles(strFolder, FileIO.SearchOption.SearchTopLevelOnly, _fileFilters)
            End If
            For Each foundFile As String In listOfFilesInFolder
                _sourceList.Add(foundFile & StringDecoder.ResolveString(512102051) & strFolder)
            Next
            listOfFilesInFolder = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rendering needs a non-empty list, a selected row with text, and a setup that is not
    ''' initialising. For a folder row, only the first top-level file matching _fileFilters is used
    ''' (Exit For), and an empty folder changes nothing. setStartButtonStatus still runs when the
    ''' row is neither a file nor a folder.
    ''' </summary>
    Public Sub updatePreviewImages()
        If ListView1().Items.Count <> 0 Then
            ' Comparing a String with Nothing through <> treats Nothing as an empty string, so a
            ' row with empty text also stops here.
            If ListView1().SelectedItems.Count <> 0 AndAlso ListView1().SelectedItems.Item(0).Text <> Nothing Then
                If _setup.isInitialising Then
                    'we are going through a load cycle and do not want to update
                    'some GUI stuff
                Else
                    'First: take the currently selected item and update source preview image
                    If My.Computer.FileSystem.FileExists(ListView1().SelectedItems.Item(0).Text) Then
                        GetLabel1().Text = ListView1().SelectedItems.Item(0).Text
                        GetOutputFolderLabel().Text = GetLabel1().Text
                        GetLabel2().Text = GetLabel1().Text


                        ' The path goes under the same setup key that OnBrowseOutputClick writes.
                        ' The setup is flagged unsaved only after the render.
                        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112110), GetLabel1().Text)

                        renderPreviewOfWatermarkImage()

                        _setup.SetAsUnsaved()
                    End If
                    If My.Computer.FileSystem.DirectoryExists(ListView1().SelectedItems.Item(0).Text) Then
                        'Get one file if it is a directory!
                        Dim allFilesInFolder As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

                        allFilesInFolder = My.Computer.FileSystem.GetFiles(ListView1().SelectedItems.Item(0).Text, FileIO.SearchOption.SearchTopLevelOnly, _fileFilters)
                        For Each foundFile As String In allFilesInFolder
                            GetLabel1().Text = foundFile
                            GetOutputFolderLabel().Text = foundFile
                            GetLabel2().Text = foundFile


                            _setup.SetKeyValuePair(StringDecoder.ResolveString(512112110), GetLabel1().Text)

                            renderPreviewOfWatermarkImage()

                            _setup.SetAsUnsaved()
                            Exit For
                        Next
                    End If

                    'Also update start button, all should be ready to roll
                    setStartButtonStatus()
                End If
            End If
        End If
    End Sub

    Private Sub OnPlaceholderEvent(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Any selection change re-renders the preview and re-syncs the remove button.
    ''' </summary>
    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        updatePreviewImages()
        UpdateRemoveButtonState()
    End Sub

    Private Sub UpdateRemoveButtonState()
        If ListView1().SelectedItems.Count > 0 Then
            'selection is active so we can remove files from list
            GetButton5().Enabled = True
        Else
            'nothing is selected so we cannot remove anything
            GetButton5().Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' CDbl turns each help flag into a Double, and concatenation formats it with the current
    ''' culture. Process.Start then opens the resulting string through the shell.
    ''' </summary>
    Private Sub OnOpenHelpClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Process.Start(StringDecoder.ResolveString(512110771) & CDbl(_helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(_helpFlagC))
    End Sub

    ''' <summary>
    ''' Every settings change refreshes the start button and then runs the watermark job at once,
    ''' passing on the original sender and event args.
    ''' </summary>
    Private Sub OnSettingsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setStartButtonStatus()
        RunWatermarkJob(sender, e)

    End Sub

    ''' <summary>
    ''' The symbol from the Symbols dialog is inserted at the caret. The text is split at
    ''' SelectionStart and rejoined around retVal; for example, "AB" with the caret at 1 and symbol
    ''' "x" gives "AxB". Any selected text is kept rather than replaced.
    ''' </summary>
    Private Sub OnInsertSymbolClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using myDlg As New Symbols()

            'Show testDialog as a modal dialog and determine if DialogResult = OK. 
            If myDlg.ShowDialog() = DialogResult.OK Then
                ' get pointer to cursor
                Dim ptr As Integer = GetWatermarkTextBox().SelectionStart


                ' divide string at cursor point
                Dim fpart As String = GetWatermarkTextBox().Text.Substring(0, ptr)
                Dim ppart As String = GetWatermarkTextBox().Text.Substring(ptr)

                ' Every operand is a String, so + concatenates just as & does.
                GetWatermarkTextBox().Text = fpart & myDlg.retVal + ppart

            End If
        End Using


        setStartButtonStatus()
    End Sub
    Private Sub RefreshBorderControls()

        setBorderControls()

    End Sub


    ''' <summary>
    ''' Stores the checkbox state as a Boolean under its setup key before re-checking the start
    ''' button.
    ''' </summary>
    Private Sub OnSaveCheckboxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161093), GetCheckBox86().Checked)
        setStartButtonStatus()
    End Sub


    ''' <summary>
    ''' Picks a single image as the preview source. If preparing the dialog throws, the three labels
    ''' are blanked but the dialog is still shown. Whatever the dialog result, the current label
    ''' text (old or new) is written to _setup and rendered, so Cancel re-stores the existing path.
    ''' </summary>
    Private Sub OnBrowseOutputClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'openFileDialog

        Try
            GetInputFileDialog().Filter = StringDecoder.ResolveString(512110886)
            GetInputFileDialog().FileName = String.Empty
            GetInputFileDialog().InitialDirectory = lastSourceFolder
        Catch ex As Exception
            GetLabel1().Text = String.Empty
            GetOutputFolderLabel().Text = GetLabel1().Text
            GetLabel2().Text = GetLabel1().Text
        End Try


        If (GetInputFileDialog().ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            GetLabel1().Text = GetInputFileDialog().FileName
            GetOutputFolderLabel().Text = GetLabel1().Text
            GetLabel2().Text = GetLabel1().Text

            If GetInputFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(512104928)) > 0 Then
                lastSourceFolder = GetInputFileDialog().FileName.Substring(0, GetInputFileDialog().FileName.LastIndexOf(StringDecoder.ResolveString(512104928)))
            End If


        End If
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112110), GetLabel1().Text)

        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Outside initialisation, the selected tab's name is written to the registry and the preview
    ''' is re-rendered for the new tab.
    ''' </summary>
    Private Sub OnTabSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs)
        If Not _setup.isInitialising Then
            If Not e.TabPage Is Nothing Then
                setHKEYValueString(StringDecoder.ResolveString(512104464), e.TabPage.Name)
                renderPreviewOfWatermarkImage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each of the four picture boxes, CenterImage is used when the bitmap is strictly smaller
    ''' in both width and height, otherwise Zoom. For example, 200x100 in a 300x300 box centres,
    ''' while 400x100 zooms. Each box has its own Try, so a failure on one does not skip the rest.
    ''' </summary>
    Private Sub ApplyPictureSizeMode(ByRef BmSource As Bitmap)
        Try
            If BmSource.Width < GetPictureBox1().Width And BmSource.Height < GetPictureBox1().Height Then
                GetPictureBox1().SizeMode = PictureBoxSizeMode.CenterImage
            Else
                GetPictureBox1().SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch ex As Exception

        End Try
        Try
            If BmSource.Width < GetPreviewBox().Width And BmSource.Height < GetPreviewBox().Height Then
                GetPreviewBox().SizeMode = PictureBoxSizeMode.CenterImage
            Else
                GetPreviewBox().SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch ex As Exception

        End Try
        Try
            If BmSource.Width < GetPictureBox6().Width And BmSource.Height < GetPictureBox6().Height Then
                GetPictureBox6().SizeMode = PictureBoxSizeMode.CenterImage
            Else
                GetPictureBox6().SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch ex As Exception

        End Try
        Try
            If BmSource.Width < PictureBox4().Width And BmSource.Height < PictureBox4().Height Then
                PictureBox4().SizeMode = PictureBoxSizeMode.CenterImage
            Else
                PictureBox4().SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Resize fires repeatedly while dragging, so the preview is re-rendered during a drag as well
    ''' as once more at ResizeEnd.
    ''' </summary>
    Private Sub OnPreviewSettingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnPreviewParameterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' Empty names are ignored, and an existing branch name only shows a message. A new name is
    ''' added to the checked list, recorded in setup with two key/value pairs scoped to that branch,
    ''' then selected and checked. The preview is re-rendered in every case, including empty or
    ''' duplicate names.
    ''' </summary>
    Private Sub AddBranchEntry(ByVal newWatermark As String)
        Dim intItemPosition As Integer

        If newWatermark <> String.Empty Then
            If _setup.CheckForBranch(StringDecoder.ResolveString(512105065), newWatermark) Then
                MessageBox.Show(LocalizedResources.DuplicateBranchMessage(), LocalizedResources.DuplicateBranchTitle(), MessageBoxButtons.OK)
            Else
                ' Items.Add returns the new row's index, which is then used to select and check
                ' it.
                intItemPosition = GetCheckedListBox24().Items.Add(newWatermark)

                'need to add watermark to setup file
                _setup.AddBranchRecord(StringDecoder.ResolveString(512105065), StringDecoder.ResolveString(512110692), newWatermark)
                _setup.SetKeyValuePair(StringDecoder.ResolveString(513147183), newWatermark, StringDecoder.ResolveString(512105065), newWatermark)
                _setup.SetKeyValuePair(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(512105065), newWatermark)

                'and set new watermark to be selected, past the event of selecting new items
                GetCheckedListBox24().SelectedIndex = intItemPosition
                GetCheckedListBox24().SetItemChecked(intItemPosition, True)
                setStartButtonStatus()

            End If
        End If
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub OnAddBranchClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim newWatermark As String
        ' InputBox returns an empty string when cancelled, which AddBranchEntry ignores.
        newWatermark = InputBox(LocalizedResources.NewBranchPrompt(), LocalizedResources.NewBranchTitle())

        AddBranchEntry(newWatermark)
    End Sub
End Class
End Namespace
