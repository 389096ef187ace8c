' Stamps each enabled watermark group from the settings store onto a bitmap, handing the result
' back through the ByRef picture argument. For each group the method reads position, offsets and
' flags from _setup. It then builds a caption by filling tokens with file and folder names, a
' counter, image property values, dates and a heading taken from an external script run. Next it
' draws text, floating text, an image overlay, a pattern and crossing lines, as that group's
' switches allow. Each drawing call works on the picture left by the one before, so the layers
' stack in the order written. Errors inside a group are logged, and the loop moves on to the next
' group.
#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports "

Imports System.Globalization
Imports System.Text
Imports System.Xml
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Security.Permissions

#End Region

#Region " WatermarkImage.MainForm "

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form

#Region " Variables "

#End Region

#Region " Private Subs "

    ''' <summary>Applies the watermarks of every enabled settings group to the image.</summary>
    ''' <param name="picture">The image that receives the watermarks</param>
    ''' <param name="propertyItems">Specifies the properties of an image stored in an Image object</param>
    ''' <remarks></remarks>
    Private Sub ApplyWatermark(ByRef picture As System.Drawing.Bitmap, ByVal propertyItems As PropertyItem())
        Dim panelId As String
        ' Declared outside the loop and never reset, so a group with none of the nine position
        ' switches set keeps the position of the group before it, or the structure's default for
        ' the first group.
        Dim placement As Watermarker.watermarkLocation
        ' Read per group and passed as the last two arguments to every text and overlay drawing
        ' call below.
        Dim extraFlagA As Boolean
        Dim extraFlagB As Boolean
        Dim caption As String
        ' Holds the counter read from settings, shifted by a step; it lives only in this local and
        ' is not written back to _setup.
        Dim counter As String
        ' Filled only when the date property parses; the formatted strings below are what reach
        ' the caption.
        Dim dateTaken As DateTime
        Dim dateTakenText As String
        Dim dateTakenShort As String
        Dim timeShort As String
        Dim timeLong As String
        Dim baseName As String
        Dim folderName As String
        Dim outputName As String
        Dim dateItem As PropertyItem
        Dim copyrightItem As PropertyItem
        Dim descriptionItem As PropertyItem
        Dim makeItem As PropertyItem
        Dim modelItem As PropertyItem
        ' Random temporary path stem shared by the script file and its result file, so both can be
        ' found and deleted afterwards.
        Dim tempBase As String
        Dim headingText As String
        ' Parsed from the script's output; later folded into 0 to 360 and mapped to one of eight
        ' direction labels.
        Dim heading As Double

        ' loop through all watermarks
        For Each panel As XmlElement In _setup.GetKeyValueXML(StringDecoder.ResolveString(513147143))
            ' Every setting lookup below is keyed by this watermark's key.
            panelId = panel.Item(StringDecoder.ResolveString(512103613)).InnerText

            ' detect if this group is enabled
            If _setup.GetKeyValue(StringDecoder.ResolveString(512102105), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                ' Everything for one group is inside this Try, so any exception not caught locally
                ' skips that group's remaining layers, is logged at the bottom, and the loop
                ' continues with the next group.
                Try
                    ' Lets the form process pending messages between groups, so the UI keeps
                    ' responding during long batches.
                    Application.DoEvents()

                    ' Each position switch is tested in turn, and a later match overwrites an
                    ' earlier one. If several are set, the last one in this sequence wins; for
                    ' example, if both the upper-left and lower-right switches are set, the result
                    ' is LowerRight.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158505), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.UpperLeft
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158751), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.CenterLeft
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158646), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.LowerLeft
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158524), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.UpperCenter
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158834), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.CenterCenter
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158601), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.LowerCenter
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158422), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.UpperRight
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158724), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.CenterRight
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158627), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        placement.watermarkPosition = Watermarker.watermarkPositionEnum.LowerRight
                    End If
                    ' Offsets default to 0 when the setting is absent and travel inside placement
                    ' to every drawing call.
                    placement.offsetX = _setup.GetKeyValueInt(StringDecoder.ResolveString(512100570), StringDecoder.ResolveString(513147143), panelId, 0)
                    placement.offsetY = _setup.GetKeyValueInt(StringDecoder.ResolveString(512100606), StringDecoder.ResolveString(513147143), panelId, 0)
                    ' The two switches are turned into plain Booleans here once, rather than being
                    ' re-read at each drawing call.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513160973), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        extraFlagA = True
                    Else
                        extraFlagA = False
                    End If
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513161068), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        extraFlagB = True
                    Else
                        extraFlagB = False
                    End If

                    ' Raw caption template for this group; the token replacements below work on
                    ' this copy only, so the stored template is left unchanged.
                    caption = _setup.GetKeyValue(StringDecoder.ResolveString(512099985), StringDecoder.ResolveString(513147143), panelId)
                    ' Tokens are filled in only when the text mode or the floating-text mode is
                    ' on; image, pattern and line layers do not use the caption.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) OrElse _setup.GetKeyValue(StringDecoder.ResolveString(513158403), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        ' With no current file name, every file- and folder-name token is left in
                        ' the caption as typed.
                        If _currentFileName <> String.Empty Then
                            caption = caption.Replace(StringDecoder.ResolveString(513151249), _currentFileName)
                            caption = caption.Replace(StringDecoder.ResolveString(513151275), _currentFileName.ToLower())
                            ' Takes the name up to the last occurrence of the separator. A name
                            ' without that separator makes Substring throw, which aborts this
                            ' group through the outer handler. The output-name step below guards
                            ' against this with a > 0 check.
                            baseName = _currentFileName.Substring(0, _currentFileName.LastIndexOf(StringDecoder.ResolveString(513255316)))
                            caption = caption.Replace(StringDecoder.ResolveString(513151235), baseName)
                            caption = caption.Replace(StringDecoder.ResolveString(513151187), baseName.ToLower())
                            ' Everything before the last path separator is kept. The full-folder
                            ' token gets this whole prefix, and the next step cuts it down to its
                            ' final segment for the short-folder token.
                            folderName = _currentFilePath.Substring(0, _currentFilePath.LastIndexOf(StringDecoder.ResolveString(512104928)))
                            caption = caption.Replace(StringDecoder.ResolveString(513151089), folderName)
                            ' Keeps only the segment after the last separator, so the short token
                            ' holds the innermost folder name rather than the full prefix.
                            If folderName.Contains(StringDecoder.ResolveString(512104928)) Then
                                folderName = folderName.Substring(folderName.LastIndexOf(StringDecoder.ResolveString(512104928)) + 1)
                            End If
                            caption = caption.Replace(StringDecoder.ResolveString(513151041), folderName)
                            ' Asks ResolveOutputPath where the current file will be written for
                            ' the chosen output type, so the output-name tokens reflect the saved
                            ' name, not the source name.
                            outputName = ResolveOutputPath(_currentFilePath, _selectedOutputType)
                            ' Reduces the output path to its final segment; a separator found only
                            ' at index 0 is not treated as a folder boundary.
                            If outputName.IndexOf(StringDecoder.ResolveString(512104928)) > 0 Then
                                outputName = outputName.Substring(outputName.LastIndexOf(StringDecoder.ResolveString(512104928)) + 1)
                            End If
                            caption = caption.Replace(StringDecoder.ResolveString(513151217), outputName)
                            caption = caption.Replace(StringDecoder.ResolveString(513151107), outputName.ToLower())
                            baseName = outputName
                            ' Strips the extension when the separator appears after the first
                            ' character; otherwise the whole output name is used as its base.
                            If outputName.LastIndexOf(StringDecoder.ResolveString(513255316)) > 0 Then
                                baseName = outputName.Substring(0, outputName.LastIndexOf(StringDecoder.ResolveString(513255316)))
                            End If
                            caption = caption.Replace(StringDecoder.ResolveString(513151135), baseName)
                            caption = caption.Replace(StringDecoder.ResolveString(513151143), baseName.ToLower())
                        End If

                        ' The counter setting keeps its leading zeros, and its length sets the
                        ' padding width of the result.
                        counter = _setup.GetKeyValue(StringDecoder.ResolveString(512102072), StringDecoder.ResolveString(513147143), panelId)
                        If counter <> String.Empty AndAlso IsNumeric(counter) Then
                            ' Adds the step setting (default 1) and pads back to the original
                            ' width. For example, "007" with step 1 gives 8, padded to "008".
                            ' "999" with step 1 gives "1000", which is longer because PadLeft
                            ' never truncates.
                            counter = (CDbl(counter) + _setup.GetKeyValueInt(StringDecoder.ResolveString(512101240), StringDecoder.ResolveString(513147143), panelId, 1)).ToString().PadLeft(counter.Length, "0"c)
                        End If
                        ' A counter that is empty or not numeric leaves its token untouched in the
                        ' caption.
                        If counter <> String.Empty AndAlso IsNumeric(counter) Then
                            caption = caption.Replace(StringDecoder.ResolveString(512100578), counter)
                        End If

                        ' All four date strings start empty, so a missing or unparseable property
                        ' leads to the file-time fallback or to the date tokens being left
                        ' unreplaced.
                        dateTakenText = String.Empty
                        dateTakenShort = String.Empty
                        timeShort = String.Empty
                        timeLong = String.Empty
                        Try
                            ' FindPropertyItemById returns Nothing when the image has no property
                            ' with this id; the bytes are read as ASCII text.
                            dateItem = FindPropertyItemById(propertyItems, 36867)
                            If dateItem IsNot Nothing Then
                                dateTakenText = Encoding.ASCII.GetString(dateItem.Value).Trim()
                            End If
                            If dateTakenText <> String.Empty Then
                                ' Removes every occurrence of one resolved string, then drops the
                                ' final character before parsing with a fixed format in the
                                ' invariant culture. If the parse fails, the empty Catch leaves
                                ' dateTakenText holding the raw text and the three short strings
                                ' empty.
                                dateTaken = DateTime.ParseExact(dateTakenText.Replace(StringDecoder.ResolveString(512105278), String.Empty).Substring(0, dateTakenText.Replace(StringDecoder.ResolveString(512105278), String.Empty).Length - 1), StringDecoder.ResolveString(512100498), CultureInfo.InvariantCulture)
                                ' The parsed value is re-formatted in the current culture, so the
                                ' caption follows the user's locale rather than the stored format.
                                dateTakenText = dateTaken.ToString()
                                dateTakenShort = dateTaken.ToShortDateString()
                                timeShort = dateTaken.ToShortTimeString()
                                timeLong = dateTaken.ToLongTimeString()
                            End If
                        Catch ex As Exception
                        End Try
                        ' These date and time tokens are replaced only when parsing succeeded;
                        ' otherwise they stay literally in the caption.
                        If dateTakenShort <> String.Empty Then
                            caption = caption.Replace(StringDecoder.ResolveString(513154380), dateTakenShort)
                        End If
                        If timeShort <> String.Empty Then
                            ' Both time tokens depend on timeShort, because all three strings are
                            ' set together on a successful parse; the long-time token is replaced
                            ' first.
                            caption = caption.Replace(StringDecoder.ResolveString(513154416), timeLong)
                            caption = caption.Replace(StringDecoder.ResolveString(513154324), timeShort)
                        End If
                        ' The fallback runs only when the property was missing or empty. A raw
                        ' value that failed to parse skips it and is used as it stands.
                        If dateTakenText = String.Empty Then
                            If InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).CreationTime.ToString() <> String.Empty Then
                                ' File times are tried in order: creation, then last write, then
                                ' last access. The first one later than 1 January 1800 is used,
                                ' and only the full and short date strings are filled, never the
                                ' time strings.
                                If DateTime.Compare(InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).CreationTime, New DateTime(1800, 1, 1)) > 0 Then
                                    dateTakenText = InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).CreationTime.ToString()
                                    dateTakenShort = InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).CreationTime.ToShortDateString()
                                ElseIf DateTime.Compare(InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).LastWriteTime, New DateTime(1800, 1, 1)) > 0 Then
                                    dateTakenText = InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).LastWriteTime.ToString()
                                    dateTakenShort = InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).LastWriteTime.ToShortDateString()
                                ElseIf DateTime.Compare(InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).LastAccessTime, New DateTime(1800, 1, 1)) > 0 Then
                                    dateTakenText = InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).LastAccessTime.ToString()
                                    dateTakenShort = InstanceProvider.GetComputer().FileSystem.GetFileInfo(_currentFilePath).LastAccessTime.ToShortDateString()
                                End If
                            End If
                        End If
                        ' The general date tokens take either the parsed property value, the raw
                        ' property text, or the file-time fallback, whichever was set above.
                        If dateTakenText <> String.Empty Then
                            caption = caption.Replace(StringDecoder.ResolveString(513154491), dateTakenText)
                            caption = caption.Replace(StringDecoder.ResolveString(513154469), dateTakenShort)
                        End If
                        ' Current-time tokens are always filled, using Now in the current culture.
                        caption = caption.Replace(StringDecoder.ResolveString(513151354), Now.ToString())
                        caption = caption.Replace(StringDecoder.ResolveString(513151328), Now.ToShortDateString())

                        Try
                            ' In each of these four lookups, a missing property leaves its token
                            ' in the caption, while a decoding error replaces the token with an
                            ' empty string.
                            copyrightItem = FindPropertyItemById(propertyItems, 33432)
                            If copyrightItem IsNot Nothing Then
                                caption = caption.Replace(StringDecoder.ResolveString(513154357), DecodeText(copyrightItem.Value))
                            End If
                        Catch ex As Exception
                            caption = caption.Replace(StringDecoder.ResolveString(513154357), String.Empty)
                        End Try
                        Try
                            ' Items with ids 270, 271 and 272 follow the same pattern as 33432
                            ' above: decode with DecodeText when present, blank the token only on
                            ' an exception.
                            descriptionItem = FindPropertyItemById(propertyItems, 270)
                            If descriptionItem IsNot Nothing Then
                                caption = caption.Replace(StringDecoder.ResolveString(513154268), DecodeText(descriptionItem.Value))
                            End If
                        Catch ex As Exception
                            caption = caption.Replace(StringDecoder.ResolveString(513154268), String.Empty)
                        End Try
                        Try
                            makeItem = FindPropertyItemById(propertyItems, 271)
                            If makeItem IsNot Nothing Then
                                caption = caption.Replace(StringDecoder.ResolveString(513154242), DecodeText(makeItem.Value))
                            End If
                        Catch ex As Exception
                            caption = caption.Replace(StringDecoder.ResolveString(513154242), String.Empty)
                        End Try
                        Try
                            modelItem = FindPropertyItemById(propertyItems, 272)
                            If modelItem IsNot Nothing Then
                                caption = caption.Replace(StringDecoder.ResolveString(513154284), DecodeText(modelItem.Value))
                            End If
                        Catch ex As Exception
                            caption = caption.Replace(StringDecoder.ResolveString(513154284), String.Empty)
                        End Try

                        ' Uses non-short-circuit Or. Either heading token triggers the external
                        ' run, which also fills a third token holding the unadjusted value.
                        If caption.Contains(StringDecoder.ResolveString(512100536)) Or caption.Contains(StringDecoder.ResolveString(512100512)) Then
                            Try
                                ' A random file name under the temp folder makes a collision with
                                ' an earlier run unlikely; the Delete before writing removes any
                                ' leftover file of the same name.
                                tempBase = Path.GetTempPath() & Path.GetRandomFileName()
                                File.Delete(tempBase & StringDecoder.ResolveString(512100427))
                                ' The script text is built from resolved fragments, the current
                                ' file path passed through brt, and the result file path. The
                                ' script writes its answer into that result file.
                                File.WriteAllText(tempBase & StringDecoder.ResolveString(512100427), StringDecoder.ResolveString(512100478) & brt(_currentFilePath) & StringDecoder.ResolveString(512100355) & tempBase & StringDecoder.ResolveString(512100406))
                                ' Runs the script hidden and waits with timeout -1, so this call
                                ' blocks until the script process exits.
                                Shell(tempBase & StringDecoder.ResolveString(512100427), AppWinStyle.Hide, True, -1)
                                ' Reads the answer, trims it, and removes one resolved string
                                ' before parsing. Both temp files are deleted straight away.
                                headingText = File.ReadAllText(tempBase & StringDecoder.ResolveString(512100406)).Trim().Replace(StringDecoder.ResolveString(513151849), String.Empty)
                                File.Delete(tempBase & StringDecoder.ResolveString(512100406))
                                File.Delete(tempBase & StringDecoder.ResolveString(512100427))
                                ' Picks the parsing culture by which separator the text contains,
                                ' so a decimal written with either separator parses correctly.
                                ' Text with neither separator is not parsed here.
                                If headingText.Contains(StringDecoder.ResolveString(513255316)) Then
                                    heading = Double.Parse(headingText, New CultureInfo(StringDecoder.ResolveString(512100393)))
                                ElseIf headingText.Contains(StringDecoder.ResolveString(512105202)) Then
                                    heading = Double.Parse(headingText, New CultureInfo(StringDecoder.ResolveString(512112605)))
                                End If
                                ' The value as parsed is kept for its own token before it is
                                ' folded into the 0 to 360 range.
                                Dim rawHeading As Double = heading
                                ' Adds one full turn to negative values. For example, -45 becomes
                                ' 315, which lands in the 292.5 to 337.5 sector. Only one turn is
                                ' added, so a value below -360 stays negative and falls into the
                                ' first sector through the < 22.5 test.
                                If heading < 0 Then
                                    heading = 360 + heading
                                End If
                                Dim direction As String = String.Empty
                                ' Eight 45-degree sectors, each centred on a multiple of 45. The
                                ' first sector wraps around 0, covering 337.5 and up or below
                                ' 22.5, so 350 and 10 share a label. For example, 100 falls in
                                ' 67.5 to 112.5, the third label.
                                If heading >= 337.5 Or heading < 22.5 Then
                                    direction = StringDecoder.ResolveString(512112593)
                                End If
                                If heading >= 22.5 And heading < 67.5 Then
                                    direction = StringDecoder.ResolveString(512112585)
                                End If
                                If heading >= 67.5 And heading < 112.5 Then
                                    direction = StringDecoder.ResolveString(512112578)
                                End If
                                If heading >= 112.5 And heading < 157.5 Then
                                    direction = StringDecoder.ResolveString(512112634)
                                End If
                                If heading >= 157.5 And heading < 202.5 Then
                                    direction = StringDecoder.ResolveString(512112627)
                                End If
                                If heading >= 202.5 And heading < 247.5 Then
                                    direction = StringDecoder.ResolveString(512112619)
                                End If
                                If heading >= 247.5 And heading < 292.5 Then
                                    direction = StringDecoder.ResolveString(512112540)
                                End If
                                If heading >= 292.5 And heading < 337.5 Then
                                    direction = StringDecoder.ResolveString(512112532)
                                End If
                                ' The direction label, the folded heading and the raw heading each
                                ' replace their own token. The folded value prints with the
                                ' current culture's decimal format.
                                caption = caption.Replace(StringDecoder.ResolveString(512100512), direction.ToString())
                                caption = caption.Replace(StringDecoder.ResolveString(512100536), heading.ToString())
                                caption = caption.Replace(StringDecoder.ResolveString(512112525), rawHeading.ToString())
                            Catch ex As Exception
                                ' Sends any failure in the external step to the group-level
                                ' handler, which skips the rest of this group's layers.
                                Throw ex
                            End Try
                        End If

                        Try
                            ' Rebuilds the caption without NUL characters (code 0), which can come
                            ' from decoded property bytes. If this loop throws, the empty Catch
                            ' leaves the caption as it was before the cleanup.
                            Dim chars As Char() = caption.ToCharArray()
                            Dim cleaned As String = String.Empty
                            For i As Integer = 0 To chars.Length - 1
                                If Convert.ToInt16(chars(i)) <> 0 Then
                                    cleaned &= Chr(Convert.ToInt16(chars(i))).ToString()
                                End If
                            Next
                            ' Leading and trailing white space left by empty replacements is
                            ' trimmed.
                            caption = cleaned.Trim()
                            If caption.EndsWith(StringDecoder.ResolveString(512099166), StringComparison.Ordinal) Then
                                caption = caption.Substring(1, caption.Length - 1)
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                    ' Text mode. This is separate from the floating-text and overlay checks below,
                    ' so one group can stamp several layers.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148531), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        ' Effect switches are checked in order; a later match overwrites an
                        ' earlier one, so Embossed beats Outline, which beats Shadow. Normal is
                        ' used when none is set.
                        Dim effect As Watermarker.TextEffect = Watermarker.TextEffect.Normal
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149204), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            effect = Watermarker.TextEffect.Shadow
                        End If
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149345), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            effect = Watermarker.TextEffect.Outline
                        End If
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149371), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            effect = Watermarker.TextEffect.Embossed
                        End If
                        Dim optionA As Boolean
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149418), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            optionA = True
                        Else
                            optionA = False
                        End If
                        Dim optionB As Boolean
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149327), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            optionB = True
                        Else
                            optionB = False
                        End If
                        Dim optionC As Boolean
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149086), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            optionC = True
                        Else
                            optionC = False
                        End If
                        Dim optionD As Boolean
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513161004), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            optionD = True
                        Else
                            optionD = False
                        End If
                        Application.DoEvents()
                        ' The switch chooses between the fitted and the plain text call. The plain
                        ' call receives its default-100 setting converted to Single, and the
                        ' fitted call receives it as an Integer.
                        If _setup.GetKeyValue(StringDecoder.ResolveString(512112557), StringDecoder.ResolveString(513147143), panelId) <> StringDecoder.ResolveString(513152454) Then
                            ' Both colour settings default to -16777216, which is opaque black as
                            ' ARGB (&HFF000000). FromArgb followed by ToArgb passes the stored
                            ' integer through unchanged.
                            picture = _fontBuilder.ApplyFittedTextWatermark(picture, caption, _setup.GetKeyValueInt(StringDecoder.ResolveString(512112464), StringDecoder.ResolveString(513147143), panelId, 0), _setup.GetKeyValue(StringDecoder.ResolveString(512100021), StringDecoder.ResolveString(513147143), panelId), Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(512112506), StringDecoder.ResolveString(513147143), panelId, -16777216)).ToArgb(), Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513161973), StringDecoder.ResolveString(513147143), panelId, -16777216)).ToArgb(), effect, _setup.GetKeyValueInt(StringDecoder.ResolveString(512112480), StringDecoder.ResolveString(513147143), panelId, 1), _setup.GetKeyValueInt(StringDecoder.ResolveString(512100001), StringDecoder.ResolveString(513147143), panelId, 100), placement, _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), optionA, optionB, optionC, optionD, extraFlagA, extraFlagB)
                        Else
                            picture = _fontBuilder.ApplyTextWatermark(picture, caption, _setup.GetKeyValueInt(StringDecoder.ResolveString(512112464), StringDecoder.ResolveString(513147143), panelId, 0), _setup.GetKeyValue(StringDecoder.ResolveString(512100021), StringDecoder.ResolveString(513147143), panelId), Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(512112506), StringDecoder.ResolveString(513147143), panelId, -16777216)).ToArgb(), Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513161973), StringDecoder.ResolveString(513147143), panelId, -16777216)).ToArgb(), effect, _setup.GetKeyValueInt(StringDecoder.ResolveString(512112480), StringDecoder.ResolveString(513147143), panelId, 1), CSng(_setup.GetKeyValueInt(StringDecoder.ResolveString(512100001), StringDecoder.ResolveString(513147143), panelId, 100)), placement, _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), optionA, optionB, optionC, optionD, extraFlagA, extraFlagB)
                        End If
                    End If

                    ' Floating-text mode uses the same caption and placement but takes no colour
                    ' or effect arguments.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513158403), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        Dim optionB As Boolean
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149327), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            optionB = True
                        Else
                            optionB = False
                        End If
                        Dim optionC As Boolean
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513149086), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            optionC = True
                        Else
                            optionC = False
                        End If
                        Dim optionD As Boolean
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513161004), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            optionD = True
                        Else
                            optionD = False
                        End If
                        Application.DoEvents()
                        ' Sets the builder's enabled state just before drawing, reading the switch
                        ' under _selectedWatermark rather than panelId.
                        _fontBuilder.SetEnabled(_setup.GetKeyValue(StringDecoder.ResolveString(513149294), StringDecoder.ResolveString(513147143), _selectedWatermark) = StringDecoder.ResolveString(513152454))
                        ' Both branches call ApplyFloatTextWatermark. The Integer or Single type
                        ' of the default-100 argument decides which overload is used.
                        If _setup.GetKeyValue(StringDecoder.ResolveString(512112557), StringDecoder.ResolveString(513147143), panelId) <> StringDecoder.ResolveString(513152454) Then
                            picture = _fontBuilder.ApplyFloatTextWatermark(picture, caption, _setup.GetKeyValueInt(StringDecoder.ResolveString(512112464), StringDecoder.ResolveString(513147143), panelId, 0), _setup.GetKeyValue(StringDecoder.ResolveString(512100021), StringDecoder.ResolveString(513147143), panelId), _setup.GetKeyValueInt(StringDecoder.ResolveString(512100001), StringDecoder.ResolveString(513147143), panelId, 100), placement, _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), optionB, optionC, optionD, extraFlagA, extraFlagB)
                        Else
                            picture = _fontBuilder.ApplyFloatTextWatermark(picture, caption, _setup.GetKeyValueInt(StringDecoder.ResolveString(512112464), StringDecoder.ResolveString(513147143), panelId, 0), _setup.GetKeyValue(StringDecoder.ResolveString(512100021), StringDecoder.ResolveString(513147143), panelId), CSng(_setup.GetKeyValueInt(StringDecoder.ResolveString(512100001), StringDecoder.ResolveString(513147143), panelId, 100)), placement, _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), optionB, optionC, optionD, extraFlagA, extraFlagB)
                        End If
                    End If

                    ' Image overlay runs only when its switch is on and the configured file
                    ' exists, so a missing file skips this layer without error.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148570), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) AndAlso InstanceProvider.GetComputer().FileSystem.FileExists(_setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), panelId)) Then
                        Dim overlay As Bitmap = Nothing
                        Dim overlaySource As Image = Nothing
                        Dim maxWidth, maxHeight As Integer
                        ' Percentage mode scales the size setting by the picture. For example, a
                        ' 2000 by 1500 picture at 25 gives a 500 by 375 limit. Pixel mode uses the
                        ' setting as a width limit only, with height effectively unbounded at
                        ' 9999999.
                        If _setup.GetKeyValue(StringDecoder.ResolveString(513158769), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                            maxWidth = CInt(picture.Width * _setup.GetKeyValueInt(StringDecoder.ResolveString(512112444), StringDecoder.ResolveString(513147143), panelId, 100) / 100)
                            maxHeight = CInt(picture.Height * _setup.GetKeyValueInt(StringDecoder.ResolveString(512112444), StringDecoder.ResolveString(513147143), panelId, 100) / 100)
                        Else
                            maxWidth = _setup.GetKeyValueInt(StringDecoder.ResolveString(512112444), StringDecoder.ResolveString(513147143), panelId, 100)
                            maxHeight = 9999999
                        End If
                        Try
                            ' A global setting, not read per group, decides whether Image.FromFile
                            ' applies embedded colour management.
                            If _setup.GetKeyValue(StringDecoder.ResolveString(513160918)) = StringDecoder.ResolveString(513152454) Then
                                overlaySource = Image.FromFile(_setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), panelId), True)
                            Else
                                overlaySource = Image.FromFile(_setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), panelId))
                            End If
                            ' Copying into a new Bitmap and then disposing the loaded Image
                            ' releases the lock that Image.FromFile holds on the source file.
                            overlay = New Bitmap(overlaySource)
                            If overlaySource IsNot Nothing Then
                                overlaySource.Dispose()
                            End If
                            If _setup.GetKeyValue(StringDecoder.ResolveString(512104889), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                                overlay = _imageEditor.ToGrayscaleCopy(overlay)
                            End If
                            ' Sets the overlay's stored resolution to 72 DPI in both directions;
                            ' the pixel data is unchanged.
                            overlay.SetResolution(72, 72)
                            Dim keyColor As Color = Color.Transparent
                            ' The key colour stays Transparent when the switch compared here
                            ' matches the marker. Otherwise it is either the pixel at (1,1) of the
                            ' overlay or a colour parsed from a hex setting by HexToColor.
                            If _setup.GetKeyValue(StringDecoder.ResolveString(513153277), StringDecoder.ResolveString(513147143), panelId) <> StringDecoder.ResolveString(513152454) Then
                                If _setup.GetKeyValue(StringDecoder.ResolveString(513148895), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                                    keyColor = overlay.GetPixel(1, 1)
                                Else
                                    keyColor = HexToColor(_setup.GetKeyValue(StringDecoder.ResolveString(513153100), StringDecoder.ResolveString(513147143), panelId))
                                End If
                            End If
                            Application.DoEvents()
                            ' Tiled mode reloads the overlay straight from its path. It then
                            ' repeats the grayscale, size-limit and key-colour steps on that fresh
                            ' copy, so the work done on the first copy is not used in this branch.
                            If _setup.GetKeyValue(StringDecoder.ResolveString(513149400), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                                overlay = New Bitmap(_setup.GetKeyValue(StringDecoder.ResolveString(512104856), StringDecoder.ResolveString(513147143), panelId))
                                If _setup.GetKeyValue(StringDecoder.ResolveString(512104889), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                                    overlay = _imageEditor.ToGrayscale(overlay)
                                End If
                                ' Resizes only when the overlay exceeds a limit, so smaller
                                ' overlays are never enlarged.
                                If maxWidth < overlay.Width OrElse maxHeight < overlay.Height Then
                                    overlay = _imageEditor.ResizeBitmap(overlay, maxWidth, maxHeight, True, True)
                                End If
                                overlay.SetResolution(72, 72)
                                If _setup.GetKeyValue(StringDecoder.ResolveString(513153277), StringDecoder.ResolveString(513147143), panelId) <> StringDecoder.ResolveString(513152454) Then
                                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148895), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                                        keyColor = overlay.GetPixel(1, 1)
                                    Else
                                        keyColor = HexToColor(_setup.GetKeyValue(StringDecoder.ResolveString(513153100), StringDecoder.ResolveString(513147143), panelId))
                                    End If
                                End If
                                Dim tileOverlay As Boolean = False
                                If _setup.GetKeyValue(StringDecoder.ResolveString(513149174), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                                    tileOverlay = True
                                Else
                                    tileOverlay = False
                                End If
                                ' Passes a fresh copy of the overlay, so the overlay disposed
                                ' after this block is not the bitmap handed to the builder.
                                picture = _fontBuilder.OverlayAtLocationWithColorKeyTiled(picture, New Bitmap(overlay), keyColor, _setup.GetKeyValueInt(StringDecoder.ResolveString(512112418), StringDecoder.ResolveString(513147143), panelId, 0), _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), placement, extraFlagA, extraFlagB, tileOverlay)
                            Else
                                If _setup.GetKeyValue(StringDecoder.ResolveString(513153277), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                                    ' Turns the setting into a fraction of one: for example, 30
                                    ' becomes (100 - 30) / 100 = 0.7. It goes through CStr and
                                    ' Single.Parse, both in the current culture.
                                    overlay = _fontBuilder.CreateOpacityBitmap(overlay, Single.Parse(CStr((100 - _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0)) / 100)))
                                Else
                                    ' In key-colour mode, the opacity is applied together with the
                                    ' key colour, so the keyed pixels are handled in the same
                                    ' pass.
                                    overlay = _fontBuilder.ApplyOpacity(overlay, _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), keyColor)
                                End If
                                ' In this branch, the size limit is applied after opacity, unlike
                                ' the tiled branch where it comes before.
                                If maxWidth < overlay.Width OrElse maxHeight < overlay.Height Then
                                    overlay = _imageEditor.ResizeBitmap(overlay, maxWidth, maxHeight, True, True)
                                End If
                                ' This compares against the value stored for False, not True. The
                                ' key-colour path is taken only on an exact match with it.
                                If _setup.GetKeyValue(StringDecoder.ResolveString(513153277), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(512103557) Then
                                    picture = _fontBuilder.OverlayWithColorKey(picture, New Bitmap(overlay), keyColor, _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), placement, extraFlagA, extraFlagB)
                                Else
                                    picture = _fontBuilder.OverlayAtLocation(picture, New Bitmap(overlay), _setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0), placement, extraFlagA, extraFlagB)
                                End If
                            End If
                        Catch ex As Exception
                            ' Overlay errors are logged here and do not stop the pattern and line
                            ' layers that follow.
                            LogException(ex, StringDecoder.ResolveString(512112327))
                        End Try
                        ' Disposes the last bitmap held in overlay, whether or not drawing
                        ' succeeded.
                        If overlay IsNot Nothing Then
                            overlay.Dispose()
                        End If
                        overlay = Nothing
                    End If
                    ' Forces a collection after each group, because every step above creates new
                    ' bitmaps.
                    GC.Collect()

                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148750), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        Dim patternColor As Color = Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513149823), StringDecoder.ResolveString(513147143), panelId, -16777216))
                        ' Turns the 0 to 100 setting into an alpha value. For example, 40 gives
                        ' 255 - Int(102) = 153. A setting above 100 makes the alpha exceed 255:
                        ' 101 gives 255 - (-3) = 258, and Convert.ToByte throws, which sends the
                        ' group to the outer handler.
                        patternColor = Color.FromArgb(Convert.ToByte(255 - Int(_setup.GetKeyValueInt(StringDecoder.ResolveString(512112376), StringDecoder.ResolveString(513147143), panelId, 0) * 2.55)), patternColor.R, patternColor.G, patternColor.B)
                        Dim patternSize, patternSpacing As Double
                        ' The pattern is sized against the longer side, so the same percentages
                        ' look alike on portrait and landscape images.
                        Dim longestSide As Integer = picture.Height
                        If picture.Width > longestSide Then
                            longestSide = picture.Width
                        End If
                        ' Both values are percentages of the longer side. For example, 5 on a 4000
                        ' by 3000 picture gives 200 pixels; the spacing is truncated to an integer
                        ' by CInt.
                        patternSize = _setup.GetKeyValueDbl(StringDecoder.ResolveString(512112279), StringDecoder.ResolveString(513147143), panelId, 0) / 100 * longestSide
                        patternSpacing = _setup.GetKeyValueDbl(StringDecoder.ResolveString(512112301), StringDecoder.ResolveString(513147143), panelId, 0) / 100 * longestSide
                        DrawWatermarkPattern(picture, CSng(patternSize), CInt(patternSpacing), patternColor, False)
                    End If

                    ' Draws two diagonals from corner to corner, making an X across the whole
                    ' picture.
                    If _setup.GetKeyValue(StringDecoder.ResolveString(513148632), StringDecoder.ResolveString(513147143), panelId) = StringDecoder.ResolveString(513152454) Then
                        Dim lineGraphics As Graphics = Graphics.FromImage(picture)
                        lineGraphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                        lineGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        Dim lineColor As Color = Color.FromArgb(_setup.GetKeyValueInt(StringDecoder.ResolveString(513150316), StringDecoder.ResolveString(513147143), panelId, -16777216))
                        ' Alpha comes from the same 0 to 100 setting that the text and overlay
                        ' calls receive, using the same 255 - value * 2.55 rule as the pattern
                        ' above.
                        lineColor = Color.FromArgb(Convert.ToByte(255 - Int(_setup.GetKeyValueInt(StringDecoder.ResolveString(512099910), StringDecoder.ResolveString(513147143), panelId, 0) * 2.55)), lineColor.R, lineColor.G, lineColor.B)
                        ' Line width comes from a setting with a default of 1 pixel.
                        Dim linePen As Pen = New Pen(lineColor, CSng(_setup.GetKeyValueInt(StringDecoder.ResolveString(512112195), StringDecoder.ResolveString(513147143), panelId, 1)))
                        lineGraphics.DrawLine(linePen, 0, 0, picture.Width, picture.Height)
                        lineGraphics.DrawLine(linePen, 0, picture.Height, picture.Width, 0)
                    End If
                    Application.DoEvents()
                Catch ex As Exception
                    ' Logs the failure for this group only; the For Each moves on, so the later
                    ' groups are still applied.
                    LogException(ex, StringDecoder.ResolveString(513157207))
                End Try
            End If
        Next

    End Sub

#End Region

End Class
End Namespace

#End Region
