Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form

#Region "   Variables   "

#End Region

#Region "   Resize functions   "

    ''' <summary>
    ''' ByRef lets the caller's variable take whatever bitmap ApplyExifOrientation returns, not just
    ''' a change made to the object passed in.
    ''' </summary>
    Private Sub ApplyPropertyItems(ByRef source_image As Bitmap, ByVal save_props() As System.Drawing.Imaging.PropertyItem)
        source_image = _imageEditor.ApplyExifOrientation(source_image, save_props)
    End Sub

#End Region

#Region "   File/dir name retrieval/creation functions   "

    ''' <summary>
    ''' Returns the text before the last separator of this platform, with no trailing separator:
    ''' "C:\in\a.jpg" gives "C:\in". A non-empty name must contain one, or Substring gets a length
    ''' of -1 and throws.
    ''' </summary>
    Private Function GetParentPath(ByVal file_or_folder_name As String) As String
        If file_or_folder_name = String.Empty Then
            Return String.Empty
        Else
            Return file_or_folder_name.Substring(0, file_or_folder_name.LastIndexOf(Path.DirectorySeparatorChar))
        End If
    End Function

    ''' <summary>
    ''' Builds the full output path from the profile settings stored under configname: output
    ''' folder, optional relative sub-folder, file name pattern and extension.
    ''' </summary>
    Private Function ResolveOutputPath(ByVal source_file_name As String, _
                                       ByVal configname As String) As String
        Dim ext_dir As String = _setup.GetKeyValue(config_file_datstring, config_file_sect_core, configname)
        Dim user_dir As String = _currentProfile
        Dim config_dir As String = _setup.GetKeyValue(config_file_datstring, config_file_sect_core, configname)

        Dim final_folder_name As String = String.Empty

        ' The splits below cut at backslashes, so where the separator is not one the source name
        ' takes them on entry; the return gives this platform's back.
        If Path.DirectorySeparatorChar <> "\"c Then source_file_name = source_file_name.Replace(Path.DirectorySeparatorChar, "\"c)

        ' Returns before the trailing-backslash check below, which would throw on an empty folder
        ' because Length - 1 is -1.
        If ext_dir = String.Empty Then
            Return String.Empty
        End If

        Dim file_ext As String = String.Empty
        Dim path_for_subdir As String = String.Empty

        ' keep the path relative to the working folder when this is turned on
        If _setup.GetKeyValueInt(config_file_key_user_subfolder, config_file_sect_core, configname, 1) = 1 Then
            ' Requires the source path to start with the working folder. With folder "C:\in" and
            ' file "C:\in\sub\a.jpg", this leaves "\sub\a.jpg".
            path_for_subdir = source_file_name.Substring(user_dir.Length)
        Else
            ' otherwise only the file name is used
            path_for_subdir = source_file_name.Substring(source_file_name.LastIndexOf(Chr(92)) + 1)
        End If

        ' Takes the text after the last dot. A name with no dot yields the whole path.
        file_ext = source_file_name.Substring(source_file_name.LastIndexOf(".") + 1) ' obtain file's extension

        ' make sure the output folder ends with a backslash
        Dim bFlagEndwithBackslash As Boolean = True
        If config_dir.Substring(config_dir.Length - 1, 1) <> "\" Then bFlagEndwithBackslash = False

        If Not bFlagEndwithBackslash Then config_dir = config_dir & "\"

        ' when the type renames its files
        If (_setup.GetKeyValue(config_file_key_user_folder_mode, config_file_sect_core, configname) = config_file_value_yes) Then
            ' We only need to get the relative subdir path to the output folder.
            If path_for_subdir.Contains(Chr(92)) Then
                If path_for_subdir.StartsWith(Chr(92)) Then
                    ' "\sub\a.jpg" gives "sub\": the leading backslash is dropped and the trailing
                    ' one kept.
                    config_dir = config_dir & path_for_subdir.Substring(1, path_for_subdir.LastIndexOf(Chr(92)))
                Else
                    ' "sub\a.jpg" gives "sub\".
                    config_dir = config_dir & path_for_subdir.Substring(0, path_for_subdir.LastIndexOf(Chr(92)) + 1)
                End If
            End If

            ' The folder part is now in config_dir, so only the bare file name goes into the name
            ' pattern.
            If path_for_subdir.Contains(Chr(92)) Then path_for_subdir = path_for_subdir.Substring(path_for_subdir.LastIndexOf(Chr(92)) + 1)
            ' The new name is the rename text and the counter; the stub in them stands for the file
            ' name.
            path_for_subdir = (_setup.GetKeyValue(config_file_key_sub_folder, config_file_sect_core, configname) & _
                               _setup.GetKeyValue(config_file_key_system_slash, config_file_sect_core, configname)).Replace(config_file_value_system_slash_stub, path_for_subdir)
        End If

        final_folder_name = config_dir & path_for_subdir

        ' collapse doubled separators, keeping a leading one
        Dim bFlagAbs As Boolean = False
        If final_folder_name.StartsWith(StringDecoder.ResolveString(512100846)) Then
            bFlagAbs = True
        End If
        ' Replace also changes a match at the very start, so the flag taken above puts one
        ' backslash back in front.
        final_folder_name = final_folder_name.Replace(StringDecoder.ResolveString(512100846), "\")
        If bFlagAbs Then
            final_folder_name = "\" & final_folder_name
        End If

        ' begin sort out file extension
        Dim new_ext As String = String.Empty
        ' The stored value picks one of the extension cases below. A value outside 0 to 4 leaves
        ' new_ext empty.
        Dim iNewDim As Integer = _setup.GetKeyValueInt(config_file_key_resize_longest_axis, config_file_sect_core, configname, 0)

        ' when turned on, the file type follows the source file's extension
        Select Case (_setup.GetKeyValue(config_file_key_file_type_conversion, config_file_sect_core, configname))
            Case config_file_value_yes
                ' A source extension matching none of these cases keeps the value read from the
                ' setting.
                Select Case source_file_name.Substring(source_file_name.LastIndexOf(".") + 1).ToUpper()
                    Case StringDecoder.ResolveString(512100747), StringDecoder.ResolveString(512100797), _
                         StringDecoder.ResolveString(512100784), StringDecoder.ResolveString(512100779)
                        iNewDim = 0
                    Case StringDecoder.ResolveString(512100701)
                        iNewDim = 1
                    Case StringDecoder.ResolveString(512100695), StringDecoder.ResolveString(512100682)
                        iNewDim = 2
                    Case StringDecoder.ResolveString(512100732)
                        iNewDim = 3
                    Case StringDecoder.ResolveString(512100726)
                        iNewDim = 4
                End Select
        End Select

        ' assign new file extension type, keeping the source's spelling when it already matches
        Select Case (iNewDim)
            Case 0
                new_ext = StringDecoder.ResolveString(512100712)
                Select Case file_ext.ToLower()
                    Case StringDecoder.ResolveString(512100706), StringDecoder.ResolveString(512100712), StringDecoder.ResolveString(512100629)
                        new_ext = file_ext
                End Select
            Case 1
                new_ext = StringDecoder.ResolveString(512100623)
                Select Case file_ext.ToLower()
                    Case StringDecoder.ResolveString(512100623)
                        new_ext = file_ext
                End Select
            Case 2
                new_ext = StringDecoder.ResolveString(512100609)
                Select Case file_ext.ToLower()
                    Case StringDecoder.ResolveString(512100609), StringDecoder.ResolveString(512100660)
                        new_ext = file_ext
                End Select
            Case 3
                new_ext = StringDecoder.ResolveString(512100654)
                Select Case file_ext.ToLower()
                    Case StringDecoder.ResolveString(512100654)
                        new_ext = file_ext
                End Select
            Case 4
                new_ext = StringDecoder.ResolveString(512100640)
                Select Case file_ext.ToLower()
                    Case StringDecoder.ResolveString(512100640)
                        new_ext = file_ext
                End Select
        End Select

        ' Only the last occurrence of the old extension is swapped, so "out\a.b.jpg" keeps ".b". A
        ' match at index 0 is appended to instead of replaced.
        If final_folder_name.LastIndexOf("." & file_ext) > 0 Then
            final_folder_name = final_folder_name.Substring(0, final_folder_name.LastIndexOf("." & file_ext)) & "." & new_ext
        Else
            final_folder_name = final_folder_name & "." & new_ext
        End If

        ' Image.Save opens the path as it stands, so where the separator is not a backslash the path
        ' takes this platform's, and GetFullPath folds the doubled one that the join leaves.
        If Path.DirectorySeparatorChar <> "\"c Then final_folder_name = Path.GetFullPath(final_folder_name.Replace("\"c, Path.DirectorySeparatorChar))
        Return final_folder_name

    End Function

#End Region

#Region "   PropertyItem retrieval functions   "

    ''' <summary>
    ''' Returns the first item with a matching Id, or Nothing when none matches. The list itself
    ''' must not be Nothing, or For Each throws.
    ''' </summary>
    Private Function FindPropertyItemById(ByVal list_of_props() As System.Drawing.Imaging.PropertyItem, _
                                          ByVal which_property As Long) As System.Drawing.Imaging.PropertyItem
        For Each property_item_curr As System.Drawing.Imaging.PropertyItem In list_of_props
            If property_item_curr.Id = which_property Then
                Return property_item_curr
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region "   Windows API   "


#End Region

End Class
End Namespace
