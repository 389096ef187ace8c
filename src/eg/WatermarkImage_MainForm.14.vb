' Loads a watermark profile's stored settings into the form's option controls and saves each
' change back as the user edits them. Switching profiles stores the choice and refills every
' control through InitControlStatus under the isInitialising flag. setControlStatus then shows
' only the option groups that match the profile's stored layout keys, and the form reloads the
' watermark image and re-renders the preview. Each option handler writes one control's state into
' _setup under the current profile (_selectedWatermark) and re-renders, some after calling
' ApplyStoredFont. _setup, _selectedWatermark and _selectedOutputType are the state these members
' share.
Imports System.Runtime.InteropServices
Imports System.Text

Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

#Region "Get short path"



#End Region

    ''' <summary>
    ''' This fills every option control from the currently selected profile (_selectedWatermark). With no
    ''' profile selected, the option groups are disabled and nothing is read.
    ''' </summary>
    Private Sub InitControlStatus()
        ' Invert3D starts disabled in both branches. It is re-enabled further down only once the
        ' replace-existing option has been read as checked.
        GetInvert3DCheckBox.Enabled = False
        ' An empty profile name leaves every option group disabled. It also clears isInitialising
        ' here, so the caller's own reset after this call finds the flag already off.
        If _selectedWatermark = String.Empty Then
            GetGroupBox6.Enabled = False
            GetGroupBox2.Enabled = False
            GetButtonsGroup.Enabled = False
            GetFormatGroup.Enabled = False
            GetImageOptionsGroup.Enabled = False
            GetPositionGroup.Enabled = False
            _setup.isInitialising = False
        Else
            GetGroupBox6.Enabled = True
            GetGroupBox2.Enabled = True
            GetButtonsGroup.Enabled = True
            GetFormatGroup.Enabled = True
            GetImageOptionsGroup.Enabled = True
            GetPositionGroup.Enabled = True
            'Now check for startup features
            Try
                ' Every per-profile read passes a key, the same resolved second argument and the
                ' profile name, and numeric reads also pass a fallback (here 0). Assigning a value
                ' outside a NumericUpDown's Minimum to Maximum range throws, which jumps to the
                ' outer Catch and leaves every later control unread.
                GetShadowOffsetInput.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512100606), StringDecoder.ResolveString(513147143), _selectedWatermark, 0)
                GetRotationInput.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512100570), StringDecoder.ResolveString(513147143), _selectedWatermark, 0)

                ' Flags are stored as text. A control is checked only when the stored value equals
                ' the resolved marker string, so any other text, including empty, reads as
                ' unchecked.
                If _setup.GetKeyValue(StringDecoder.ResolveString(513149386), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetTileCheck.Checked = True
                Else
                    GetTileCheck.Checked = False
                End If

                ' Button fore colours are stored as ARGB integers, with Color.Black.ToArgb passed
                ' as the fallback for each of them.
                GetButton13.ForeColor = System.Drawing.Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513161973), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.Black.ToArgb))
                GetBrowseImageButton.ForeColor = System.Drawing.Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(512112506), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.Black.ToArgb))
                GetApplyButton.ForeColor = System.Drawing.Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513150316), StringDecoder.ResolveString(513147143), _selectedWatermark, Color.Black.ToArgb))

                ' Quality passes 1 as its fallback rather than the 0 used for shadow offset and
                ' rotation.
                GetQualityInput.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512112195), StringDecoder.ResolveString(513147143), _selectedWatermark, 1)

                If _setup.GetKeyValue(StringDecoder.ResolveString(513148895), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetJpegFormatRadio.Checked = True
                Else
                    GetJpegFormatRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513153051), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetHighQualityRadio.Checked = True
                Else
                    GetHighQualityRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513153277), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetDefaultOptionRadio.Checked = True
                Else
                    GetDefaultOptionRadio.Checked = False
                End If

                ' This tests the controls after reading: if none of the three output-format radios
                ' ended up checked, the default option is written to the profile and then checked.
                ' WriteWhileInitializing is raised only around this one write and cleared straight
                ' after.
                If Me.GetJpegFormatRadio.Checked = False And Me.GetHighQualityRadio.Checked = False And Me.GetDefaultOptionRadio.Checked = False Then
                    Me._setup.WriteWhileInitializing = True
                    Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513153277), True, StringDecoder.ResolveString(513147143), _selectedWatermark)
                    Me._setup.WriteWhileInitializing = False
                    Me.GetDefaultOptionRadio.Checked = True
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetRadioButton3.Checked = True
                Else
                    GetRadioButton3.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetRadioButton4.Checked = True
                Else
                    GetRadioButton4.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158403), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    RadioButton5.Checked = True
                Else
                    RadioButton5.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513148750), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetRadioButton1.Checked = True
                Else
                    GetRadioButton1.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513148632), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetRadioButton2.Checked = True
                Else
                    GetRadioButton2.Checked = False
                End If

                ' This fallback tests the stored text, not the radios. Only when all five layout
                ' keys are empty is the fourth layout chosen and saved. Example: a key holding any
                ' non-empty text other than the marker leaves all five radios unchecked and still
                ' skips this default, unlike the format check above.
                If _setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), _selectedWatermark) = String.Empty AndAlso _
                   _setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), _selectedWatermark) = String.Empty AndAlso _
                   _setup.GetKeyValue(StringDecoder.ResolveString(513158403), StringDecoder.ResolveString(513147143), _selectedWatermark) = String.Empty AndAlso _
                   _setup.GetKeyValue(StringDecoder.ResolveString(513148750), StringDecoder.ResolveString(513147143), _selectedWatermark) = String.Empty AndAlso _
                   _setup.GetKeyValue(StringDecoder.ResolveString(513148632), StringDecoder.ResolveString(513147143), _selectedWatermark) = String.Empty Then

                    ' The radio is checked before its Checked value is written, so the stored key
                    ' and the control agree.
                    Me.GetRadioButton4.Checked = True
                    Me._setup.WriteWhileInitializing = True
                    Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513148531), GetRadioButton4.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
                    Me._setup.WriteWhileInitializing = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158769), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    RadioButton2.Checked = True
                Else
                    RadioButton2.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158671), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    RadioButton1.Checked = True
                Else
                    RadioButton1.Checked = False
                End If

                ' RadioButton2 becomes the default of this pair when neither radio was stored as
                ' set, and its state is written back so the profile carries the choice.
                If Me.RadioButton2.Checked = False AndAlso Me.RadioButton1.Checked = False Then
                    Me.RadioButton2.Checked = True
                    Me._setup.WriteWhileInitializing = True
                    Me._setup.SetKeyValuePair(StringDecoder.ResolveString(513158769), RadioButton2.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
                    Me._setup.WriteWhileInitializing = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(512104889), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetXYResizeCheck.Checked = True
                Else
                    GetXYResizeCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149204), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetEnableImageCheck.Checked = True
                Else
                    GetEnableImageCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149345), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetMultilineCheck.Checked = True
                Else
                    GetMultilineCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149371), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetCheckBox6.Checked = True
                Else
                    GetCheckBox6.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149418), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetCheckBox5.Checked = True
                Else
                    GetCheckBox5.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149327), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetCheckBox4.Checked = True
                Else
                    GetCheckBox4.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149086), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetAlignTopCheck.Checked = True
                Else
                    GetAlignTopCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513161004), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetUnderlinedCheckBox.Checked = True
                Else
                    GetUnderlinedCheckBox.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149294), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetImageAsTileCheck.Checked = True
                Else
                    GetImageAsTileCheck.Checked = False
                End If

                ' The test is inverted here: anything but the marker, including an empty value,
                ' selects RadioButton4, and only the marker selects RadioButton3. Both radios are
                ' set explicitly in each branch.
                If _setup.GetKeyValue(StringDecoder.ResolveString(512112557), StringDecoder.ResolveString(513147143), _selectedWatermark) <> StringDecoder.ResolveString(513152454) Then
                    RadioButton4.Checked = True
                    RadioButton3.Checked = False
                Else
                    RadioButton4.Checked = False
                    RadioButton3.Checked = True
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513149400), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetReplaceExistingCheck.Checked = True
                Else
                    GetReplaceExistingCheck.Checked = False
                End If

                ' Invert3D can be changed only while replace-existing is checked. Its stored value
                ' is still loaded just below even when it stays disabled.
                If Me.GetReplaceExistingCheck.Checked = True Then
                    GetInvert3DCheckBox.Enabled = True
                Else
                    GetInvert3DCheckBox.Enabled = False
                End If


                If _setup.GetKeyValue(StringDecoder.ResolveString(513149174), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetInvert3DCheckBox.Checked = True
                Else
                    GetInvert3DCheckBox.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513160973), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetShadowCheck.Checked = True
                Else
                    GetShadowCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513161068), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetImageOptionCheck.Checked = True
                Else
                    GetImageOptionCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158505), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetPixelRadio.Checked = True
                Else
                    GetPixelRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158751), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetPercentRadio.Checked = True
                Else
                    GetPercentRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158646), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetStretchRadio.Checked = True
                Else
                    GetStretchRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158524), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetImageBackgroundTextCheck.Checked = True
                Else
                    GetImageBackgroundTextCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158834), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetTopRightRadio.Checked = True
                Else
                    GetTopRightRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158601), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetTopLeftRadio.Checked = True
                Else
                    GetTopLeftRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158422), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetTiledRadio.Checked = True
                Else
                    GetTiledRadio.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158724), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetTextOutlineCheck.Checked = True
                Else
                    GetTextOutlineCheck.Checked = False
                End If

                If _setup.GetKeyValue(StringDecoder.ResolveString(513158627), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetBottomRightRadio.Checked = True
                Else
                    GetBottomRightRadio.Checked = False
                End If

                ' No fallback is passed for text values, so these boxes take GetKeyValue's result
                ' directly.
                GetOutputNameTextBox.Text = _setup.GetKeyValue(StringDecoder.ResolveString(513153100), StringDecoder.ResolveString(513147143), _selectedWatermark)
                GetWatermarkTextBox.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512099985), StringDecoder.ResolveString(513147143), _selectedWatermark)
                GetSearchTextBox.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), _selectedWatermark)

                GetMarginInput.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), _selectedWatermark, 0)

                ' The fallback here is 100, and the value is then clamped before it reaches the
                ' control. Example: stored 5 becomes 10, stored 250 becomes 100, and 60 passes
                ' unchanged.
                Dim tmp_int As Integer = _setup.GetKeyValueInt(StringDecoder.ResolveString(512100001), StringDecoder.ResolveString(513147143), _selectedWatermark, 100)

                'Make sure that the value is not less than 10 and not larger than 100
                If tmp_int < 10 Then tmp_int = 10
                If tmp_int > 100 Then tmp_int = 100
                GetTextOpacityInput.Value = tmp_int

                ' The second opacity input uses the same fallback of 100 and the same 10 to 100
                ' clamp as the text opacity.
                tmp_int = _setup.GetKeyValueInt(StringDecoder.ResolveString(512112444), StringDecoder.ResolveString(513147143), _selectedWatermark, 100)

                'Make sure that the value is not less than 10 and not larger than 100
                If tmp_int < 10 Then tmp_int = 10
                If tmp_int > 100 Then tmp_int = 100
                GetHorizontalOpacityInput.Value = tmp_int

                GetNumericUpDown5.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512112480), StringDecoder.ResolveString(513147143), _selectedWatermark, 1)
                GetFontSizeInput.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512112418), StringDecoder.ResolveString(513147143), _selectedWatermark, 0)
                GetImageScaleInput.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512112464), StringDecoder.ResolveString(513147143), _selectedWatermark, 0)

                ' Fonts are loaded after the numeric values and before the position combo. Any
                ' exception raised here falls to the outer Catch like the reads around it.
                Me.LoadInstalledFonts()

                GetPositionCombo.SelectedItem = _setup.GetKeyValue(StringDecoder.ResolveString(512100021), StringDecoder.ResolveString(513147143), _selectedWatermark)
                ' This colour has its own Try because it is read as text and converted with
                ' Convert.ToInt32. If that conversion fails, the exception is swallowed, the
                ' button keeps its current colour and loading goes on.
                Try
                    GetButton7.ForeColor = System.Drawing.Color.FromArgb(System.Convert.ToInt32(_setup.GetKeyValue(StringDecoder.ResolveString(513149823), StringDecoder.ResolveString(513147143), _selectedWatermark)))
                Catch ex As Exception
                End Try

                'Load other values and set controls
                GetNumericUpDown3.Value = _setup.GetKeyValueDbl(StringDecoder.ResolveString(512112279), StringDecoder.ResolveString(513147143), _selectedWatermark, 1)
                ' These read doubles, and assigning them to NumericUpDown.Value converts them to
                ' Decimal. The same range rule as the earlier inputs applies here.
                GetNumericUpDown2.Value = _setup.GetKeyValueDbl(StringDecoder.ResolveString(512112301), StringDecoder.ResolveString(513147143), _selectedWatermark, 0)
                GetTextBox1.Text = _setup.GetKeyValue(StringDecoder.ResolveString(512102072), StringDecoder.ResolveString(513147143), _selectedWatermark)
                GetNumericUpDown4.Value = _setup.GetKeyValueInt(StringDecoder.ResolveString(512101240), StringDecoder.ResolveString(513147143), _selectedWatermark, 1)
                If _setup.GetKeyValue(StringDecoder.ResolveString(513161189), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454) Then
                    GetCheckBox2.Checked = True
                Else
                    GetCheckBox2.Checked = False
                End If
            Catch ex As Exception
                ' Any failure in the block is logged with a resolved context string. Every control
                ' after the failing one keeps the value it had before this call.
                Me.LogException(ex, StringDecoder.ResolveString(513160546))
            End Try
            ' This check sits outside the Try, so it still runs when loading failed before the
            ' format radios were read. It tests the stored values rather than the controls: when
            ' none of the three format keys holds the marker, the default is written and its radio
            ' checked.
            If _setup.GetKeyValue(StringDecoder.ResolveString(513148895), StringDecoder.ResolveString(513147143), _selectedWatermark) <> StringDecoder.ResolveString(513152454) AndAlso _
                _setup.GetKeyValue(StringDecoder.ResolveString(513153051), StringDecoder.ResolveString(513147143), _selectedWatermark) <> StringDecoder.ResolveString(513152454) AndAlso _
                _setup.GetKeyValue(StringDecoder.ResolveString(513153277), StringDecoder.ResolveString(513147143), _selectedWatermark) <> StringDecoder.ResolveString(513152454) Then
                _setup.SetKeyValuePair(StringDecoder.ResolveString(513153277), True, StringDecoder.ResolveString(513147143), _selectedWatermark)
                GetDefaultOptionRadio.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the option layout from the current profile's stored layout keys. Every group is
    ''' hidden first and the five main groups are put at one spot. Then each layout key holding the
    ''' marker shows its own groups and re-enables the controls it needs. Groups shown by more than
    ''' one key share that spot.
    ''' </summary>
    Private Sub setControlStatus()
        GetButtonsGroup.Hide()
        GetGroupBox6.Hide()
        GetGroupBox7.Hide()
        GetGroupBox2.Hide()
        GetFormatGroup.Hide()
        GroupBox9.Hide()
        GetSimpleUseEffectGroup.Hide()
        GroupBox8.Hide()
        GroupBox7.Hide()

        'Reposition container-panels
        GetGroupBox7.Location = New Point(291, 8)
        ' All five groups share position 291,8, so only the ones shown below are seen. Width
        ' follows the form: a 900-pixel-wide form gives 900 − 318 = 582 pixels, and height is
        ' fixed at 228.
        GetButtonsGroup.Location = New Point(291, 8)
        GetGroupBox6.Location = New Point(291, 8)
        GetGroupBox2.Location = New Point(291, 8)
        GetFormatGroup.Location = New Point(291, 8)
        GetGroupBox7.Size = New System.Drawing.Size(Me.Width - 318, 228)
        GetButtonsGroup.Size = New System.Drawing.Size(Me.Width - 318, 228)
        GetGroupBox6.Size = New System.Drawing.Size(Me.Width - 318, 228)
        GetGroupBox2.Size = New System.Drawing.Size(Me.Width - 318, 228)
        GetFormatGroup.Size = New System.Drawing.Size(Me.Width - 318, 228)

        ' Anchoring left, top and right keeps each group at its place and stretches it as the form
        ' is resized after this sizing.
        GetGroupBox7.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        GetButtonsGroup.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        GetGroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        GetGroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        GetFormatGroup.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right


        ' Output and effect controls start disabled, and only the layout blocks below turn them
        ' back on. A profile with none of these layout keys set leaves them all off.
        GetJpegFormatRadio.Enabled = False
        GetHighQualityRadio.Enabled = False
        GetDefaultOptionRadio.Enabled = False
        GetOutputNameTextBox.Enabled = False
        GetMarginInput.Enabled = False
        Button1.Enabled = False
        GetImageOptionCheck.Enabled = False
        GetShadowCheck.Enabled = False
        GetImageOptionsGroup.Enabled = False
        Button1.Enabled = False

        ' The first layout shows the buttons group and enables the widest set of controls. It then
        ' loads the watermark image from the search box's text, which
        ' setProfileList_SelectedIndexChanged does again right after this method returns.
        If (_setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454)) Then
            GetButtonsGroup.Show()
            GroupBox8.Show()
            GetImageOptionsGroup.Enabled = True
            Button1.Enabled = True
            GetJpegFormatRadio.Enabled = True
            GetHighQualityRadio.Enabled = True
            GetDefaultOptionRadio.Enabled = True
            GetOutputNameTextBox.Enabled = True
            GetMarginInput.Enabled = True
            Button1.Enabled = True
            GetImageOptionCheck.Enabled = True
            GetShadowCheck.Enabled = True

            loadImageWatermarkImage(Me.GetSearchTextBox.Text)
        End If

        ' Visibility of these text controls is reset on each call, so a hide done for the previous
        ' profile does not carry over to another layout.
        GetCheckBox5.Visible = True
        GetBrowseImageButton.Visible = True
        GetEnableImageCheck.Visible = True
        GetMultilineCheck.Visible = True
        GetCheckBox6.Visible = True
        GetLabel18.Visible = True
        GetNumericUpDown5.Visible = True
        GetButton13.Visible = True
        ' This layout hides the text-specific controls and shows the image-as-tile check. The next
        ' block hides that check again, so when both keys hold the marker, the later block wins.
        If (_setup.GetKeyValue(StringDecoder.ResolveString(513158403), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454)) Then
            GetCheckBox5.Visible = False
            GetBrowseImageButton.Visible = False
            GetEnableImageCheck.Visible = False
            GetMultilineCheck.Visible = False
            GetCheckBox6.Visible = False
            GetLabel18.Visible = False
            GetNumericUpDown5.Visible = False
            GetButton13.Visible = False

            GetImageAsTileCheck.Visible = True

            GetGroupBox6.Show()
            GroupBox7.Show()
            GetImageOptionsGroup.Enabled = True
            GetMarginInput.Enabled = True
            GetImageOptionCheck.Enabled = True
            GetShadowCheck.Enabled = True
        End If

        If (_setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454)) Then
            GetGroupBox6.Show()
            GroupBox7.Show()
            GetImageOptionsGroup.Enabled = True
            GetImageAsTileCheck.Visible = False
            GetMarginInput.Enabled = True
            GetImageOptionCheck.Enabled = True
            GetShadowCheck.Enabled = True
        End If

        ' This layout enables only the margin input besides showing its two groups.
        If (_setup.GetKeyValue(StringDecoder.ResolveString(513148632), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454)) Then
            GetFormatGroup.Show()
            GroupBox9.Show()
            GetMarginInput.Enabled = True
        End If

        ' This layout enables no extra controls; it only shows its two groups.
        If (_setup.GetKeyValue(StringDecoder.ResolveString(513148750), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454)) Then
            GetGroupBox2.Show()
            GetSimpleUseEffectGroup.Show()
        End If
    End Sub

    ''' <summary>
    ''' Tracks the GetCheckedListBox24 selection: the item's text, or empty when nothing is
    ''' selected, is stored through the two-argument overload with no profile name. The profile's
    ''' settings and the preview are then reloaded.
    ''' </summary>
    Private Sub setWatermarkTextPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _selectedOutputType = String.Empty
        If GetCheckedListBox24.SelectedIndex > -1 Then
            _selectedOutputType = GetCheckedListBox24.SelectedItem.ToString
        End If
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112023), _selectedOutputType)

        LoadSelectedWatermarkSettings()

        Me.renderPreviewOfWatermarkImage()

    End Sub

    ''' <summary>
    ''' The selected profile name becomes _selectedWatermark, or empty when nothing is selected. The choice is
    ''' stored before the reload so InitControlStatus reads the new profile's section.
    ''' </summary>
    Private Sub setProfileList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _selectedWatermark = String.Empty
        If GetProfileList.SelectedIndex > -1 Then
            _selectedWatermark = GetProfileList.SelectedItem.ToString
        End If

        ' Stored through the two-argument overload, without the profile argument, like the output
        ' type.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512111959), _selectedWatermark)

        'Update watermark setting
        If _setup.isInitialising = False Then
            _setup.isInitialising = True
            InitControlStatus()
            _setup.isInitialising = False
        End If
        ' The layout is rebuilt after the controls are filled, from the new profile's keys, and
        ' the image is then loaded again whatever the layout.
        setControlStatus()
        loadImageWatermarkImage(Me.GetSearchTextBox.Text)

        Me.renderPreviewOfWatermarkImage()
    End Sub

    Private Sub setWatermarkTextBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each option handler follows one pattern: write one control's state under the current
        ' profile, then re-render. This key is the one InitControlStatus reads back into
        ' GetCheckBox5. With no profile selected, the write still happens with an empty profile
        ' name.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149418), GetCheckBox5.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.renderPreviewOfWatermarkImage()
    End Sub

    Private Sub setWatermarkDented_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stores GetImageAsTileCheck under the key that InitControlStatus loads back into it.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149294), GetImageAsTileCheck.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.renderPreviewOfWatermarkImage()
    End Sub

    Private Sub setWatermarkImageGrayScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stores GetXYResizeCheck under the key that InitControlStatus loads back into it.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512104889), GetXYResizeCheck.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' The pair shares one group, so RadioButton1 changes whichever radio is picked; each radio
    ''' keeps its own key.
    ''' </summary>
    Private Sub setWatermarkImageSizeUnit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both keys are rewritten whichever radio fired, so the stored pair matches both controls
        ' after each change.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158671), RadioButton1.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513158769), RadioButton2.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.renderPreviewOfWatermarkImage()
    End Sub

    ''' <summary>
    ''' One key for the pair: set for a size in points, unset for one in percent.
    ''' </summary>
    Private Sub setWatermarkTextSizeUnit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' RadioButton4's state is never stored itself; InitControlStatus derives it from this key.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(512112557), RadioButton3.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.renderPreviewOfWatermarkImage()
    End Sub

    Private Sub setWatermarkUseAlignLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ApplyStoredFont runs after the write and before the render, the same order as the two
        ' handlers below.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149327), GetCheckBox4.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.ApplyStoredFont()
        Me.renderPreviewOfWatermarkImage()
    End Sub

    Private Sub setWatermarkUseAlignTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149086), GetAlignTopCheck.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.ApplyStoredFont()
        Me.renderPreviewOfWatermarkImage()
    End Sub

    Private Sub setDocumentTextAlignToRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stores GetUnderlinedCheckBox under its key, then applies the font before rendering.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513161004), GetUnderlinedCheckBox.Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        Me.ApplyStoredFont()
        Me.renderPreviewOfWatermarkImage()
    End Sub

    Private Sub setButtonControlsEditOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each edit button only switches tab and refreshes the start button state; no setting is
        ' written.
        Me.TabControl1.SelectedTab = Me.GetTabPage1
        Me.setStartButtonStatus()
    End Sub

    Private Sub setButtonControlsEditAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TabControl1.SelectedTab = Me.GetAdvancedTab
        Me.setStartButtonStatus()
    End Sub

    Private Sub butSmartFileTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' FileTags is shown modally, and its retVal is inserted only when the dialog returns OK.
        Dim ft As FileTags = New FileTags

        If ft.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The tag goes in at SelectionStart, and any selected text is kept rather than
            ' replaced. Example: text "ABC" with the caret after "A" and retVal "X" gives "AXBC".
            Dim pos As Integer = Me.GetWatermarkTextBox.SelectionStart

            Dim s1 As String = Me.GetWatermarkTextBox.Text.Substring(0, pos)
            Dim s2 As String = Me.GetWatermarkTextBox.Text.Substring(pos)

            Me.GetWatermarkTextBox.Text = s1 + ft.retVal + s2
        End If
        ' The dialog is disposed whatever result it returned, before the start button state is
        ' refreshed.
        ft.Dispose()

        Me.setStartButtonStatus()
    End Sub

End Class
End Namespace
