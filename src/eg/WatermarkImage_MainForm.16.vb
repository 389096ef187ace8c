' Helpers for the watermark form's image saving, settings handlers and cleanup. A save option
' index comes from the job profile setting or, in extension mode, from the file's own extension.
' Encoders are looked up by MIME type, and the TIFF compression tag can be read back from an
' image. Settings go through _setup with keys from StringDecoder, and changes to the invert
' checkbox redraw the watermark preview.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits Form


    ''' <summary>
    ''' get the default output file format wanted for a file name, based upon outputProfileKey
    ''' </summary>
    ''' <param name="foundfile">the file currently being processed</param>
    ''' <param name="outputProfileKey">the jobProfile key</param>
    ''' <returns>a defauly save option</returns>
    ''' <remarks></remarks>
    Public Function getOutputFileFormat(ByRef foundfile As String, ByRef outputProfileKey As String) As Integer
        ' jpg, png, tiff, gif, bmp
        Dim defaultOutput As Integer = _setup.GetKeyValueInt(StringDecoder.ResolveString(512100839), StringDecoder.ResolveString(512105065), outputProfileKey, 0)
        ' Only when the profile's raw value is this exact literal does the file extension override
        ' the stored index.
        If _setup.GetKeyValue(StringDecoder.ResolveString(512100839), StringDecoder.ResolveString(512105065), outputProfileKey) = "byFileExtensionConvertFromExtToExt" Then
            'Find out what the current file extension should be changed to based on current file extension

            Dim FileExtension As String = (foundfile.Substring(foundfile.LastIndexOf(".") + 1)).ToUpper

            ' Indices follow the order in the comment above: 0 jpg, 1 png, 2 tiff, 3 gif, 4 bmp.
            ' Aliases such as JFIF and TIF share an index.
            Select Case FileExtension
                Case "JPG"
                    defaultOutput = 0
                Case "JPEG"
                    defaultOutput = 0
                Case "JFIF"
                    defaultOutput = 0
                Case "PNG"
                    defaultOutput = 1
                Case "GIF"
                    defaultOutput = 3
                Case "TIF"
                    defaultOutput = 2

                Case "TIFF"
                    defaultOutput = 2

                Case "BMP"
                    defaultOutput = 4
            End Select
        End If

        Return defaultOutput
    End Function

    ''' <summary>
    ''' return an existing output encoder for output Imageformat
    ''' </summary>
    ''' <param name="mimeType">String holding codecinfo format_mimeType</param>
    ''' <returns>and image codec(type of encoder) for format_mimeType</returns>
    ''' <remarks></remarks>
    Private Shared Function FindEncoder(ByVal mimeType As String) As ImageCodecInfo
        Dim encoders() As ImageCodecInfo
        encoders = ImageCodecInfo.GetImageEncoders()
        Dim j As Integer
        ' Linear scan over the installed GDI+ encoders. The first one whose MimeType equals the
        ' argument wins.
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        ' No match gives Nothing, so callers must check before passing it to Save.
        Return Nothing
    End Function

    Private Shared Function DecodeText(ByVal mybytes() As Byte) As String
        Dim utf8 As Boolean = True
        Dim utf7 As Boolean = True

        ' UTF-7 is ruled out if its decoding holds the replacement character U+FFFD or a question
        ' mark.
        If System.Text.Encoding.UTF7.GetString(mybytes).Trim().Contains(ChrW(&HFFFD)) Then
            utf7 = False
        End If
        If System.Text.Encoding.UTF7.GetString(mybytes).Trim().Contains(Chr(63)) Then
            utf7 = False
        End If
        If System.Text.Encoding.UTF8.GetString(mybytes).Trim().Contains(ChrW(&HFFFD)) Then
            utf8 = False
        End If
        If System.Text.Encoding.UTF8.GetString(mybytes).Trim().Contains(ChrW(&HFFFD)) Then
            utf8 = False
        End If
        If System.Text.Encoding.UTF8.GetString(mybytes).Trim().Contains("?") Then
            utf8 = False
        End If
        ' Preference order is UTF-8, then UTF-7, then ASCII as the last resort. Every result is
        ' trimmed.
        If utf8 = True Then
            Return System.Text.Encoding.UTF8.GetString(mybytes).Trim()
        End If
        If utf7 = True Then
            Return System.Text.Encoding.UTF7.GetString(mybytes).Trim()
        End If
        Return System.Text.Encoding.ASCII.GetString(mybytes).Trim()
    End Function

    ''' <summary>
    ''' returns the compression tag of an image
    ''' </summary>
    ''' <param name="image"></param>
    ''' <returns> &gt -1 valid compression type </returns>
    ''' <remarks></remarks>
    Public Shared Function GetCompressionType(ByRef image As Image) As Integer
        Try
            ' 259 is the standard TIFF/EXIF Compression tag.
            Dim eId As Integer = 259 ' compression tag
            ' The tag's position in PropertyIdList is used to index PropertyItems, which relies on
            ' both lists sharing one order.
            Dim i As Integer = Array.IndexOf(image.PropertyIdList, eId)
            If i < 0 Then
                Return -1
            End If
            Dim pi As PropertyItem = image.PropertyItems(i)
            ' Reads the first two bytes of the tag value as a 16-bit code.
            Return BitConverter.ToInt16(pi.Value, 0)
        Catch ex As Exception
        End Try
        ' Reached both when the read fails and when an exception is swallowed, so -1 means no
        ' usable compression tag.
        Return -1
    End Function


    ''' <summary>
    ''' returns an LZW compression encoder parameter
    ''' </summary>
    ''' <param name="orig_compression"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEncoderParamCompressor(ByVal orig_compression As Integer) As EncoderParameter
        ' Builds a Compression parameter with the LZW value, for use in an EncoderParameters set
        ' when saving.
        Dim myEncoderParamCompressor As EncoderParameter = New EncoderParameter(Encoder.Compression, CLng(EncoderValue.CompressionLZW))
        Return myEncoderParamCompressor

    End Function

    Private Sub SaveCheckboxState(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stores the invert checkbox state under the currently selected watermark, then redraws
        ' the preview so it reflects the new state.
        _setup.SetKeyValuePair(StringDecoder.ResolveString(513149174), GetInvert3DCheckBox().Checked, StringDecoder.ResolveString(513147143), _selectedWatermark)
        renderPreviewOfWatermarkImage()
    End Sub

    Private Sub ResetLanguageSetting(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clears the stored language location before LoadLanguage runs, so the reload does not use
        ' the previous choice.
        setHKEYValueString("languagelocation", "")
        LoadLanguage()
    End Sub

    Private Function GetDefaultFolder() As String
        Try
            ' Each candidate folder is probed in its own Try, so a failure moves on to the next.
            ' Desktop is the final fallback.
            If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments) Then
                Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Catch ex As Exception
        End Try
        Try
            If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData) Then
                Return My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            End If
        Catch ex As Exception
        End Try
        Try
            If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData) Then
                Return My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            End If
        Catch ex As Exception
        End Try
        Return My.Computer.FileSystem.SpecialDirectories.Desktop
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose. The Finally block makes the
            ' base Dispose run even if that throws.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

End Namespace
