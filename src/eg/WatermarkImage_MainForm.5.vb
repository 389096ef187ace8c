#Region " Imports "

Imports System.Collections.ObjectModel
Imports System.Threading
Imports System.Windows
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

#End Region

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form


#Region "UnMerged"
#Region "Unmerged"

#Region " Private Variables "

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Runs this form's update check, online key check and pre-run validation, and copies every
    ''' page of a multi-page image into its own Image. ScheduleUpdateCheck reads a registry flag and
    ''' the tick count of the last check, and starts doUpdateCheckThreaded on a worker thread when
    ''' more than seven days have passed. That method downloads update data into the default folder,
    ''' stamps the check time in the registry, saves the new installer in the temp folder, and then
    ''' calls PromptInstallUpgrade or PromptOpenUpgradePage on the UI thread, chosen by
    ''' _hasCheckedExpiry. Both prompts read files that the download left behind, so they must run
    ''' after it and before the data file is deleted. ValidateTrialPeriod checks a stored start
    ''' date, makes sure each of two lists has a checked item, and then validates the selected
    ''' watermark options.
    ''' </summary>
    Private Sub ScheduleUpdateCheck()
        ' A missing value, or one equal to the resolved string, is overwritten with DWord 1, so on
        ' a first run the flag exists before the next test reads it.
        If My.Computer.Registry.GetValue(StringDecoder.ResolveString(513152516), StringDecoder.ResolveString(513152662), -1) Is Nothing OrElse My.Computer.Registry.GetValue(StringDecoder.ResolveString(513152516), StringDecoder.ResolveString(513152662), -1).ToString = StringDecoder.ResolveString(512098976) Then
            My.Computer.Registry.SetValue(StringDecoder.ResolveString(513152516), StringDecoder.ResolveString(513152662), 1, Microsoft.Win32.RegistryValueKind.DWord)
        End If

        If My.Computer.Registry.GetValue(StringDecoder.ResolveString(513152516), StringDecoder.ResolveString(513152662), 0) IsNot Nothing AndAlso My.Computer.Registry.GetValue(StringDecoder.ResolveString(513152516), StringDecoder.ResolveString(513152662), 0).ToString = StringDecoder.ResolveString(513152454) Then
            ' The last-check time is the tick string that doUpdateCheckThreaded writes. If it does
            ' not parse, TryParse sets _Last to 0, so the Date below is the minimum date and the
            ' gap is far over seven days.
            Dim _CheckLastUpdate As String = My.Computer.Registry.GetValue(StringDecoder.ResolveString(513152516), StringDecoder.ResolveString(512098905), StringDecoder.ResolveString(513152454)).ToString
            Dim _Last As Int64 = 1

            Int64.TryParse(_CheckLastUpdate, _Last)

            ' A tick count outside the range Date accepts throws here; the Catch swallows it and
            ' no check starts.
            Try
                Dim _LastCheck As New Date(_Last)
                Dim _DateDiff As Int64 = DateDiff(DateInterval.Day, Now, _LastCheck)

                ' Example: ticks saved ten days ago give a DateDiff of -10, Math.Abs makes that
                ' 10, and 10 > 7 starts a check. A gap of exactly 7 days does not.
                If Math.Abs(_DateDiff) > 7 Then
                    ' The thread uses the default bThreaded = True path, so it updates no progress
                    ' controls and reaches the form only through Invoke.
                    _updateThread = New Thread(Sub() doUpdateCheckThreaded())
                    _updateThread.Start()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub PromptInstallUpgrade()
        ' The server's name is cut to its file name, so the installer is looked for, and started,
        ' only in the temp folder it was saved to.
        Dim newFile As String = Path.GetFileName(My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp & StringDecoder.ResolveString(512098887)))

        ' Nothing happens unless the installer that doUpdateCheckThreaded saved is still present,
        ' under the file name built from the temp text file.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & StringDecoder.ResolveString(512098925) & newFile & StringDecoder.ResolveString(512098833)) Then
            Dim _UpdateData As String = My.Computer.FileSystem.ReadAllText(GetDefaultFolder() & StringDecoder.ResolveString(512098820))

            Dim fClient As New Net.WebClient
            ' This runs on the UI thread through Invoke, so the form waits for the change-log
            ' download. An exception here is not caught in this method; Invoke passes it back to
            ' the Catch in doUpdateCheckThreaded, which logs it.
            fClient.DownloadFile(StringDecoder.ResolveString(512098852) & My.Application.Info.Version.ToString, GetDefaultFolder() & StringDecoder.ResolveString(512098798))
            Dim changeLogText = My.Computer.FileSystem.ReadAllText(GetDefaultFolder() & StringDecoder.ResolveString(512098798))

            ' Only Yes starts the installer; No and Cancel leave the app running. The two Replace
            ' calls rewrite markers in the change log before it is shown.
            If System.Windows.Forms.MessageBox.Show(StringDecoder.ResolveString(512098703) & changeLogText.Replace(StringDecoder.ResolveString(512098644), StringDecoder.ResolveString(513151849)).Replace(StringDecoder.ResolveString(512098632), StringDecoder.ResolveString(513152955)), StringDecoder.ResolveString(512098687), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Diagnostics.Process.Start(My.Computer.FileSystem.SpecialDirectories.Temp & StringDecoder.ResolveString(512098925) & newFile & StringDecoder.ResolveString(512098833))
                Me.Close()
            End If
        End If
    End Sub

    Private Sub PromptOpenUpgradePage()
        Try
            ' The message text is the update data file, which doUpdateCheckThreaded deletes only
            ' after this prompt returns.
            If System.Windows.Forms.MessageBox.Show(My.Computer.FileSystem.ReadAllText(GetDefaultFolder() & StringDecoder.ResolveString(512098820)).Replace(StringDecoder.ResolveString(512098644), StringDecoder.ResolveString(513151849)).Replace(StringDecoder.ResolveString(512098632), StringDecoder.ResolveString(513152955)), StringDecoder.ResolveString(512098576), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' _hasCheckedExpiry picks which of the two pages opens.
                If _hasCheckedExpiry Then
                    Diagnostics.Process.Start(StringDecoder.ResolveString(512098562))
                Else
                    Diagnostics.Process.Start(StringDecoder.ResolveString(512098503))
                End If

                Me.Close()
            End If
        Catch ex As Exception
            ' Errors, such as an unreadable update file, are logged and never shown to the user.
            LogException(ex, StringDecoder.ResolveString(513155797))
        End Try
    End Sub

    Public Sub checkKeyOnline()
        Try
            Dim _OnlineKey As String = GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513151702)).Trim

            ' The local key test runs only when the key is non-empty, has the length of the
            ' resolved template string, and _helpFlagC is already True. It can therefore keep or
            ' clear that flag but never set it.
            If _OnlineKey <> String.Empty AndAlso _OnlineKey.Length = Len(StringDecoder.ResolveString(513167947)) AndAlso _helpFlagC Then
                _helpFlagC = PlaceholderType.IsValidKey(_OnlineKey)
            End If

            Dim _LastCheckKey As String = String.Empty
            ' The per-version registry name comes from the version string with the resolved
            ' characters removed, parsed as Int64 and multiplied. A version that does not parse,
            ' or an overflow in any of the multiplications, throws and ends the whole check.
            Dim _LastCheckVal As Int64 = Int64.Parse(My.Application.Info.Version.ToString.Replace(StringDecoder.ResolveString(513255316), String.Empty))
            _LastCheckVal *= 267250366
            _LastCheckKey = _LastCheckVal.ToString

            ' The online check runs once per version. Either reply writes the per-version value,
            ' so later calls skip the download.
            If GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), _LastCheckKey) = String.Empty Then
                Dim nClient As New Net.WebClient
                Dim _strKeyCheck As String = nClient.DownloadString(StringDecoder.ResolveString(512098495) & GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), StringDecoder.ResolveString(513151702)).Trim & StringDecoder.ResolveString(512098387))

                ' A reply equal to the resolved string clears _helpFlagB and stores the key number
                ' times 2670. Any other reply stores it times 1337.
                If _strKeyCheck = StringDecoder.ResolveString(512098417) Then
                    _helpFlagB = False
                    SaveRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), _LastCheckKey, (_LastCheckVal * 2670).ToString)
                Else
                    SaveRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), _LastCheckKey, (_LastCheckVal * 1337).ToString)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' bThreaded defaults to True for the worker path. A caller passing False also gets progress at
    ''' 40, 50, 60 and 80 through HandleProgress and the _loadProgress label, which touches controls
    ''' directly.
    ''' </summary>
    Public Sub doUpdateCheckThreaded(Optional ByVal bThreaded As Boolean = True)
        Try
            Dim nClient As New Net.WebClient
            nClient.DownloadFile(StringDecoder.ResolveString(512098411) & My.Application.Info.Version.ToString, GetDefaultFolder() & StringDecoder.ResolveString(512098820))

            Dim _UpdateData As String = My.Computer.FileSystem.ReadAllText(GetDefaultFolder() & StringDecoder.ResolveString(512098820))

            If Not bThreaded Then HandleProgress(40)
            ' The time is stamped before the data is inspected, so ScheduleUpdateCheck waits
            ' another seven days even when there is no update or a later download fails.
            My.Computer.Registry.SetValue(StringDecoder.ResolveString(513152516), StringDecoder.ResolveString(512098905), Date.Now.Ticks.ToString, Microsoft.Win32.RegistryValueKind.String)

            ' Empty or whitespace-only data means no update, and the method goes straight to
            ' deleting the data file.
            If _UpdateData.Trim <> String.Empty Then
                If Not bThreaded Then _loadProgress.Label_ProgressText.Text = StringDecoder.ResolveString(512098353)
                If Not bThreaded Then HandleProgress(50)
                nClient.DownloadFile(StringDecoder.ResolveString(512102357), My.Computer.FileSystem.SpecialDirectories.Temp & StringDecoder.ResolveString(512098887))

                ' The temp text file holds the installer's name on the server. The trimmed full
                ' name builds the download address, while only Path.GetFileName of it names the
                ' local file, which is how PromptInstallUpgrade finds it.
                Dim newFile As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp & StringDecoder.ResolveString(512098887))

                If Not bThreaded Then HandleProgress(60)
                nClient.DownloadFile(StringDecoder.ResolveString(512102370) & newFile.Trim & StringDecoder.ResolveString(512098833), My.Computer.FileSystem.SpecialDirectories.Temp & StringDecoder.ResolveString(512098925) & Path.GetFileName(newFile) & StringDecoder.ResolveString(512098833))
                If Not bThreaded Then HandleProgress(80)

                If _hasCheckedExpiry Then
                    ' When the form is closing, the method returns before prompting and skips the
                    ' DeleteFile below.
                    If _isClosing Then Exit Sub

                    ' The prompts show message boxes and may close the form, so from a worker
                    ' thread they run through Invoke, which blocks until the prompt returns.
                    If Me.InvokeRequired Then
                        Dim _DelInst As New UiInvoker(AddressOf PromptInstallUpgrade)
                        Me.Invoke(_DelInst)
                    Else
                        PromptInstallUpgrade()
                    End If
                Else
                    If Me.InvokeRequired Then
                        Dim _DelInst As New UiInvoker(AddressOf PromptOpenUpgradePage)
                        Me.Invoke(_DelInst)
                    Else
                        PromptOpenUpgradePage()
                    End If
                End If
            End If

            ' This line is reached only after the prompt returns. An exception anywhere earlier
            ' skips it and is logged instead.
            My.Computer.FileSystem.DeleteFile(GetDefaultFolder() & StringDecoder.ResolveString(512098820))
        Catch ex As Exception
            LogException(ex, StringDecoder.ResolveString(512102308))
        End Try
    End Sub

#End Region
#End Region
#End Region

    ' False stops the run: the trial is over. After the messages below the run goes on, as before.
    Private Function ValidateTrialPeriod() As Boolean
        Dim _StartDate As Date

        ' The start date is read only while _hasCheckedExpiry is False. A stored value that does
        ' not read as a date skips the trial test entirely.
        If Not _hasCheckedExpiry AndAlso IsDate(SafeReverseValue(GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332))))) Then
            _StartDate = Date.Parse(SafeReverseValue(GetRegistrySetting(StringDecoder.ResolveString(513151750), StringDecoder.ResolveString(513151793), SafeTransformValue(StringDecoder.ResolveString(512100332)))))

            ' Example: a start date ten days ago plus 11 is tomorrow, so the run continues. Twelve
            ' days ago plus 11 is yesterday, Compare returns a negative value, and a page opens
            ' before the method returns False.
            If Date.Compare(_StartDate.AddDays(11), Date.Now) < 0 Then
                If UpgradeToThePROVersionToolStripMenuItemURL <> String.Empty Then
                    Diagnostics.Process.Start(UpgradeToThePROVersionToolStripMenuItemURL)
                    Return False
                End If

                ' With no upgrade URL set, the opened address carries both flags through CDbl,
                ' where True becomes -1 and False becomes 0.
                Diagnostics.Process.Start(StringDecoder.ResolveString(512102237) & CDbl(_helpFlagB) & StringDecoder.ResolveString(512100126) & CDbl(_helpFlagC))
                Return False
            End If
        End If

        _logBuilder.Clear()
        _pendingFiles.Clear()

        _setup.isInitialising = True
        ' The list handlers stay quiet while initialising; the defaults below are still stored.
        _setup.WriteWhileInitializing = True

        ' For each non-empty list with nothing checked, the first item is stored through _setup
        ' and then checked, so at least one choice exists before the options are validated.
        If GetCheckedListBox24().Items.Count > 0 Then
            Dim _HasChecked As Boolean = False

            For i As Integer = 0 To GetCheckedListBox24().Items.Count - 1
                If GetCheckedListBox24().GetItemChecked(i) Then
                    _HasChecked = True
                    Exit For
                End If
            Next

            If Not _HasChecked Then
                _setup.SetKeyValuePair(StringDecoder.ResolveString(512102146), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(512105065), GetCheckedListBox24().Items(0).ToString)
                GetCheckedListBox24().SetItemChecked(0, True)
            End If
        End If

        If GetWatermarkTypeListBox().Items.Count > 0 Then
            Dim _HasCheckedType As Boolean = False

            For i As Integer = 0 To GetWatermarkTypeListBox().Items.Count - 1
                If GetWatermarkTypeListBox().GetItemChecked(i) Then
                    _HasCheckedType = True
                    Exit For
                End If
            Next

            If Not _HasCheckedType Then
                _setup.SetKeyValuePair(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513152454), StringDecoder.ResolveString(513147143), GetWatermarkTypeListBox().Items(0).ToString)
                GetWatermarkTypeListBox().SetItemChecked(0, True)
            End If
        End If

        ' Both flags are reset before any early return, so _setup never stays in initialising mode
        ' after this method.
        _setup.WriteWhileInitializing = False
        _setup.isInitialising = False

        ' An empty file list stops the checks here, before any watermark option is looked at.
        If Me.ListView1.Items.Count = 0 Then
            System.Windows.Forms.MessageBox.Show(LocalizedResources.EmptyListMessage().Replace(StringDecoder.ResolveString(512102131), StringDecoder.ResolveString(513151849)), LocalizedResources.ErrorCaption(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End If

        ' Each entry's value names a watermark type. A selected type needs at least one of five
        ' options equal to the resolved string, and if the first option is on, its companion value
        ' must be non-empty. The loop stops at the first type that fails.
        For Each Itm As Xml.XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
            Dim Val As String = Itm(StringDecoder.ResolveString(512103613)).InnerText

            If _setup.GetKeyValue(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513147143), Val) = StringDecoder.ResolveString(513152454) Then
                If _setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), Val) <> StringDecoder.ResolveString(513152454) AndAlso
                   _setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), Val) <> StringDecoder.ResolveString(513152454) AndAlso
                   _setup.GetKeyValue(StringDecoder.ResolveString(513158403), StringDecoder.ResolveString(513147143), Val) <> StringDecoder.ResolveString(513152454) AndAlso
                   _setup.GetKeyValue(StringDecoder.ResolveString(513148750), StringDecoder.ResolveString(513147143), Val) <> StringDecoder.ResolveString(513152454) AndAlso
                   _setup.GetKeyValue(StringDecoder.ResolveString(513148632), StringDecoder.ResolveString(513147143), Val) <> StringDecoder.ResolveString(513152454) Then

                    System.Windows.Forms.MessageBox.Show(LocalizedResources.NoOptionSelectedMessage().Replace(StringDecoder.ResolveString(512102131), StringDecoder.ResolveString(513151849)), LocalizedResources.ErrorCaption(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return True
                Else
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), Val) = StringDecoder.ResolveString(513152454) Then
                        If _setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), Val) = String.Empty Then
                            System.Windows.Forms.MessageBox.Show(LocalizedResources.MissingValueMessage().Replace(StringDecoder.ResolveString(512102131), StringDecoder.ResolveString(513151849)), LocalizedResources.ErrorCaption(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return True
                        End If
                    End If
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Each page is made active and saved as TIFF into its own MemoryStream, then read back, so
    ''' every returned Image is a separate one-page image. The streams stay open because an Image
    ''' read from a stream needs that stream for its lifetime. The input is left with its last page
    ''' active.
    ''' </summary>
    Private Function SplitFrames(ByVal ImageFile As Image) As List(Of Image)
        Dim _Images As New List(Of Image)

        For i As Integer = 0 To ImageFile.GetFrameCount(Imaging.FrameDimension.Page) - 1
            ImageFile.SelectActiveFrame(Imaging.FrameDimension.Page, i)

            Dim _NewPage As New MemoryStream
            ImageFile.Save(_NewPage, Imaging.ImageFormat.Tiff)

            _Images.Add(Image.FromStream(_NewPage))
        Next

        Return _Images
    End Function

    ''' <summary>
    ''' Works like SplitFrames but opens the file itself. It can dispose the source afterwards
    ''' because every page has already been copied into its own stream.
    ''' </summary>
    Private Function LoadFrameImages(ByVal ImageFile As String) As List(Of Image)
        Dim _Images As New List(Of Image)
        Dim _ImageFile As Bitmap = Image.FromFile(ImageFile)

        For i As Integer = 0 To _ImageFile.GetFrameCount(Imaging.FrameDimension.Page) - 1
            _ImageFile.SelectActiveFrame(Imaging.FrameDimension.Page, i)

            Dim _NewPage As New MemoryStream
            _ImageFile.Save(_NewPage, Imaging.ImageFormat.Tiff)

            _Images.Add(Image.FromStream(_NewPage))
        Next

        _ImageFile.Dispose()
        Return _Images
    End Function

End Class
End Namespace
