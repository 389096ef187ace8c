' Keeps the watermark form's controls and the settings store in step. The control event handlers
' write values into _setup, mostly under a resolved key and section for the current
' _selectedWatermark, and most of them then redraw the preview through
' renderPreviewOfWatermarkImage. Font selection first checks the family name and sets which style
' checkboxes can be used, then saves the name and reapplies it to the watermark text box. Separate
' helpers keep plain string settings in two places, the per-user Visual Basic registry area and
' the entry assembly's appSettings, and read the registry first with the config file as fallback.
' Referenced assemblies are loaded from embedded resources, and the form's load work is routed to
' the UI thread.
Imports System.IO
Imports System.Reflection
Imports System.Text

Namespace eg
    Partial Public Class WatermarkImage_MainForm
        Inherits System.Windows.Forms.Form

#Region " API Declares"
#End Region

#Region " Class level variables "

#End Region


        ''' <summary>
        ''' Checks the chosen font name, sets which style checkboxes can be used, then stores the
        ''' name and refreshes the text box and preview. All three checkboxes are enabled first, so
        ''' an empty or missing selection leaves them all usable.
        ''' </summary>
        Private Sub FontComboChanged(sender As Object, e As EventArgs)

            GetCheckBox4().Enabled = True
            GetItalicCheckBox().Enabled = True
            GetUnderlinedCheckBox().Enabled = True

            If GetPositionCombo().SelectedIndex >= 0 Then

                If GetPositionCombo().SelectedItem.ToString <> String.Empty Then

                    Dim ff As FontFamily

                    ' Set to False when FontFamily rejects the name; in that case nothing is
                    ' stored and the preview is not redrawn.
                    Dim isValidFont As Boolean = True

                    Try
                        ' test if the font can create a font family - if not then catch it here before we try to assign.
                        ff = New FontFamily(GetPositionCombo().SelectedItem.ToString)
                    Catch ex As Exception
                        isValidFont = False
                    End Try

                    ' check for any error before we try to set it
                    If isValidFont = True Then
                        ' ok we have a valid font
                        If _setup.isInitialising = False Then

                            ' This block is skipped while _setup.isInitialising is True, so the
                            ' checkboxes keep their current state. Otherwise all three are
                            ' disabled and unchecked, then re-enabled only for the styles the
                            ' family reports.
                            GetCheckBox4().Enabled = False
                            GetCheckBox4().Checked = False

                            GetItalicCheckBox().Enabled = False
                            GetItalicCheckBox().Checked = False

                            GetUnderlinedCheckBox().Enabled = False
                            GetUnderlinedCheckBox().Checked = False

                            Try
                                ' Here GetCheckBox4 follows Bold availability, GetItalicCheckBox
                                ' follows Italic and GetUnderlinedCheckBox follows Underline.
                                If ff.IsStyleAvailable(Drawing.FontStyle.Bold) = True Then GetCheckBox4().Enabled = True

                                If ff.IsStyleAvailable(Drawing.FontStyle.Italic) = True Then GetItalicCheckBox().Enabled = True

                                If ff.IsStyleAvailable(Drawing.FontStyle.Underline) = True Then GetUnderlinedCheckBox().Enabled = True


                                ' if font has no regular style then set the bold/italic options accordingly
                                If ff.IsStyleAvailable(Drawing.FontStyle.Regular) = False Then
                                    ' set initial state of bold/italic options
                                    If ff.IsStyleAvailable(Drawing.FontStyle.Italic) = False And ff.IsStyleAvailable(Drawing.FontStyle.Bold) = True Then
                                        ' has bold but not italic
                                        GetCheckBox4().Checked = True
                                        ' Without Regular, a family with Bold but not Italic gets
                                        ' bold checked and locked, and italic is enabled only if
                                        ' the combined Bold|Italic style exists. A family with
                                        ' neither Bold nor Italic matches neither branch and keeps
                                        ' the states set above.
                                        GetCheckBox4().Enabled = False
                                        ' now check for bold/italic combo and enable italic
                                        If ff.IsStyleAvailable(Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic) = True Then GetItalicCheckBox().Enabled = True
                                    End If
                                    If ff.IsStyleAvailable(Drawing.FontStyle.Bold) = False And ff.IsStyleAvailable(Drawing.FontStyle.Italic) = True Then
                                        ' has italic but not bold
                                        GetItalicCheckBox().Checked = True
                                        ' Mirrors the bold case: an italic-only family gets italic
                                        ' checked and locked, and bold is offered only if
                                        ' Bold|Italic is available.
                                        GetItalicCheckBox().Enabled = False
                                        ' now check for bold/italic combo and enable bold
                                        If ff.IsStyleAvailable(Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic) = True Then GetCheckBox4().Enabled = True
                                    End If
                                End If

                            Catch ex As Exception
                            End Try
                        End If

                        ' Must be stored before ApplyStoredFont runs, because that method reads
                        ' the font name back from _setup rather than from the combo.
                        _setup.SetKeyValuePair(StringDecoder.ResolveString(512100021), GetPositionCombo().SelectedItem.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)

                        ApplyStoredFont()
                        UpdateFontSettings()
                        renderPreviewOfWatermarkImage()

                    End If

                End If

            End If
        End Sub

        ''' <summary>
        ''' Rebuilds the text box font from the stored font name at a fixed 20 points. Three stored
        ''' integer flags are passed as booleans: any nonzero value means True, and a missing value
        ''' defaults to 0, which gives False. Any failure is swallowed, and the text box keeps its
        ''' previous font.
        ''' </summary>
        Private Sub ApplyStoredFont()

            Try
                ' sets the stored font on the watermark text box
                GetWatermarkTextBox().Font = _fontBuilder.CreateFont(_setup.GetKeyValue(StringDecoder.ResolveString(512100021), StringDecoder.ResolveString(513147143), _selectedWatermark), 20.0F, _setup.GetKeyValueInt(StringDecoder.ResolveString(513149327), StringDecoder.ResolveString(513147143), _selectedWatermark, 0) <> 0, _setup.GetKeyValueInt(StringDecoder.ResolveString(513149086), StringDecoder.ResolveString(513147143), _selectedWatermark, 0) <> 0, _setup.GetKeyValueInt(StringDecoder.ResolveString(513161004), StringDecoder.ResolveString(513147143), _selectedWatermark, 0) <> 0)

            Catch ex As Exception
            End Try

        End Sub

        ' Text Event handlers

#Region "control settings changed event handler functions"

        ''' <summary>
        ''' Writes the checked state of all five radio buttons, then refreshes the style and border
        ''' settings and the preview. Here setBorderControls runs after SetBorderControlsEnabled,
        ''' the reverse of the order in SaveAllAndRefresh.
        ''' </summary>
        Private Sub SaveAllCheckBoxes(sender As Object, e As EventArgs)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148531), GetRadioButton4().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513158403), RadioButton5().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148570), GetRadioButton3().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148750), GetRadioButton1().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148632), GetRadioButton2().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)

            UpdateStyleSettings()
            RefreshBorderControls()
            SetBorderControlsEnabled()
            setBorderControls()
            renderPreviewOfWatermarkImage()
        End Sub

        ''' <summary>
        ''' Stores the input's Value as text, so code that reads this key must parse it back.
        ''' </summary>
        Private Sub SaveNumericSetting(sender As Object, e As EventArgs)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512100001), GetTextOpacityInput().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)

            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub SaveSecondNumericSetting(sender As Object, e As EventArgs)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(512099910), GetMarginInput().Value.ToString, StringDecoder.ResolveString(513147143), _selectedWatermark)

            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub SaveCheckBoxSetting(sender As Object, e As EventArgs)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148895), GetJpegFormatRadio().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)

            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub SaveSecondCheckBoxSetting(sender As Object, e As EventArgs)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513153051), GetHighQualityRadio().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)

            renderPreviewOfWatermarkImage()
        End Sub


        ''' <summary>
        ''' Only the stored value is upper-cased; the text box keeps what was typed. For example,
        ''' "out" stays on screen but "OUT" is saved.
        ''' </summary>
        Private Sub SaveUpperCaseTextSetting(sender As Object, e As EventArgs)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513153100), GetOutputNameTextBox().Text.ToUpper, StringDecoder.ResolveString(513147143), _selectedWatermark)

            renderPreviewOfWatermarkImage()
        End Sub

        Private Sub SaveImageSettingCheckBox(sender As Object, e As EventArgs)
            ' This setting is stored under a different section and under _selectedOutputType, unlike the
            ' other options, which use _selectedWatermark.
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148968), GetCheckBox82().Checked, StringDecoder.ResolveString(512105065), _selectedOutputType)
            renderPreviewOfWatermarkImage()
        End Sub
#Region "save check state settings"

        ''' <summary>
        ''' Makes the same five writes as SaveAllCheckBoxes but does no refresh, so this handler
        ''' leaves the preview and border controls as they were.
        ''' </summary>
        Private Sub SaveCheckStates(sender As Object, e As EventArgs)


            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148531), GetRadioButton4().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513158403), RadioButton5().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148570), GetRadioButton3().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148750), GetRadioButton1().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148632), GetRadioButton2().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        End Sub

        Private Sub SaveAllAndRefresh(sender As Object, e As EventArgs)

            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148531), GetRadioButton4().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513158403), RadioButton5().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148570), GetRadioButton3().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148750), GetRadioButton1().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513148632), GetRadioButton2().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)

            UpdateStyleSettings()
            RefreshBorderControls()
            setBorderControls()

            SetBorderControlsEnabled()
            renderPreviewOfWatermarkImage()
        End Sub
#End Region
        ''' <summary>
        ''' Uses the overload with no section or watermark name, so this value is not tied to
        ''' _selectedWatermark. setStartButtonStatus is then called to re-evaluate the start button.
        ''' </summary>
        Private Sub SaveStartCheckedSetting(sender As Object, e As EventArgs)
            _setup.SetKeyValuePair(StringDecoder.ResolveString(513161134), GetCheckBox88().Checked)
            setStartButtonStatus()
        End Sub
#End Region

        ' Enable/Disable for major textbox parameters etc
#Region "enable disable controls in watermark form"

        ' used to disable controls in watermark image form if needed
        Private Sub SetBorderControlsEnabled()
            ' GetRadioButton3 alone decides whether the border group box, both format radios and
            ' the output name box can be used. setStartButtonStatus follows in both branches.
            If GetRadioButton3().Checked = True Then

                GetBorderGroupBox().Enabled = True
                GetHighQualityRadio().Enabled = True
                GetJpegFormatRadio().Enabled = True
                GetOutputNameTextBox().Enabled = True
            Else

                GetBorderGroupBox().Enabled = False
                GetHighQualityRadio().Enabled = False
                GetJpegFormatRadio().Enabled = False
                GetOutputNameTextBox().Enabled = False
            End If
            setStartButtonStatus()
        End Sub

#End Region


        ''' <summary>
        ''' Answers an assembly-resolve request from the executing assembly's manifest resources.
        ''' Returning Nothing when no resource matches lets the runtime report the load failure as
        ''' usual.
        ''' </summary>
        Private Function ResolveEmbeddedAssembly(sender As Object, e As ResolveEventArgs) As Assembly
            Dim assemblyBytes() As Byte
            Dim assTemp As System.Reflection.Assembly
            Dim resourceName As String = StringDecoder.ResolveString(512099863) + (New AssemblyName(e.Name)).Name + StringDecoder.ResolveString(512099849)

            Dim obnames() As String
            obnames = System.Reflection.[Assembly].GetExecutingAssembly().GetManifestResourceNames()
            Using stReadMe As Stream = System.Reflection.[Assembly].GetExecutingAssembly().GetManifestResourceStream(resourceName)
                If stReadMe Is Nothing Then Return Nothing
                ' ReDim takes an upper bound, so Length - 1 gives an array of exactly Length
                ' bytes. A resource larger than Int32.MaxValue bytes would overflow the
                ' conversion.
                ReDim assemblyBytes(CType(stReadMe.Length - 1, System.Int32))
                stReadMe.Read(assemblyBytes, 0, assemblyBytes.Length)
                ' The assembly is loaded from the byte array, so it has no file location of its
                ' own.
                assTemp = System.Reflection.Assembly.Load(assemblyBytes)
            End Using
            Return assTemp

        End Function


        ''' <summary>
        ''' The form's Load work goes through HandleFormLoad. When called off the UI thread, it is
        ''' queued with BeginInvoke and this method returns at once; otherwise it runs
        ''' synchronously.
        ''' </summary>
        Private Sub MarshalToUiThread(sender As Object, e As EventArgs) Handles MyBase.Load
            If Me.InvokeRequired Then
                Me.BeginInvoke(New EventCallback(AddressOf HandleFormLoad), New Object() {sender, e})
            Else
                HandleFormLoad(sender, e)
            End If
        End Sub

#Region "Read/Write settings functions"

        ''' <summary>
        ''' Reads an appSettings value from the entry assembly's .config file, which is opened fresh
        ''' on each call. A missing key makes Settings(key) return Nothing, so reading Value throws;
        ''' the exception is logged and String.Empty is returned, the same result as a key whose
        ''' value is Nothing.
        ''' </summary>
        Function ReadSetting(key As String) As String

            Dim Result As String = String.Empty

            Try

                Result = System.Configuration.ConfigurationManager.OpenExeConfiguration(Reflection.Assembly.GetEntryAssembly.Location).AppSettings.Settings(key).Value
                If IsNothing(Result) = True Then
                    Result = String.Empty
                End If

            Catch ex As Exception
                LogException(ex, StringDecoder.ResolveString(512099900))

            End Try

            Return Result

        End Function

        ''' <summary>
        ''' Adds the key or overwrites its value, saves only modified sections, then refreshes
        ''' appSettings so later ConfigurationManager reads see the new value. Errors are logged,
        ''' not thrown.
        ''' </summary>
        Public Sub AddUpdateAppSettings(key As String, value As String)

            Try

                Dim configFile As System.Configuration.Configuration
                Dim appSettings As System.Configuration.AppSettingsSection
                Dim settings As System.Configuration.KeyValueConfigurationCollection

                configFile = System.Configuration.ConfigurationManager.OpenExeConfiguration(Reflection.Assembly.GetEntryAssembly.Location)

                appSettings = configFile.AppSettings

                settings = appSettings.Settings

                If IsNothing(settings(key)) Then
                    settings.Add(key, value)
                Else
                    settings(key).Value = value
                End If

                configFile.Save(System.Configuration.ConfigurationSaveMode.Modified)
                System.Configuration.ConfigurationManager.RefreshSection(configFile.AppSettings.SectionInformation.Name)
            Catch ex As Exception
                LogException(ex, StringDecoder.ResolveString(512099805))
            End Try
        End Sub

        ''' <summary>
        ''' Uses two separate Try blocks, so a registry failure still lets the config copy be
        ''' written, and the reverse.
        ''' </summary>
        Private Sub SaveRegistrySetting(appName As String, section As String, key As String, setting As String)
            Try
                SaveSetting(appName, section, key, setting)
            Catch ex As Exception
                LogException(ex, StringDecoder.ResolveString(512099838))
            End Try

            Try
                ' The config key is the three strings joined with no separator, so "App", "Sec"
                ' and "Key" give "AppSecKey". GetRegistrySetting must build the key the same way.
                AddUpdateAppSettings(appName + section + key, setting)
            Catch ex As Exception
                LogException(ex, StringDecoder.ResolveString(512099818))
            End Try
        End Sub

        ''' <summary>
        ''' Reads the registry first. GetSetting's default of String.Empty marks a missing value.
        ''' </summary>
        Private Function GetRegistrySetting(appName As String, section As String, key As String) As String

            Dim Result As String = String.Empty

            Try
                Result = GetSetting(appName, section, key, String.Empty)
            Catch ex As Exception
                LogException(ex, StringDecoder.ResolveString(512099734))
            End Try

            ' An empty result also comes from a failed registry read or a stored empty value, so
            ' in those cases the config copy is used instead.
            If Result = String.Empty Then
                ' fall back to the application config
                Result = ReadSetting(appName + section + key)
            End If

            Return Result

        End Function


#End Region

    End Class
End Namespace
