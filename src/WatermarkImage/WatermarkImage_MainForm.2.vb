' Holds the main form's per-instance state (file paths, flags, a result record, a split encoder
' list and helper objects), builds its controls in the constructor, and releases the designer's
' component container on disposal.
Imports System.Drawing.Imaging
Imports WatermarkImage

Namespace WatermarkImage
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

    Dim _sourceFilespec As String = String.Empty

    Dim _sourceImageSelected As Boolean = False

    Dim _outputFilenameGenerated As Boolean = True

    Dim _isBatchMode As Boolean = False

    Dim _lengthJustSaved As Long = 0

    Dim _conversionResult As New clsImageWatermarker2.uudtWatermarkImageResult

    ''' <summary>
    ''' Runs as a field initializer, so the split of TBEncoderList on "+" happens before the
    ''' constructor's InitializeComponent call.
    ''' </summary>
    Dim _source_content_type As String() = Split(TBEncoderList, "+")

    Dim _destinationImageFormatLocked As Boolean = False

    Dim _imageSource_isResult As Boolean = False

    Dim _isFirstResize As Boolean = False

    Dim _isSrcImgEncrypted As Boolean = False

    Dim _formHasBeenResized As Boolean = False

    Dim _isResizing_AllowedSizes As Boolean = False

    Dim _imageSourceOriginalFilespec As String = String.Empty

    Dim _watermarkFilespec As String = String.Empty

    Dim _destinationFilespec As String = String.Empty

    Dim _frmPwd As New xFrmPassword

    Dim _gphrPropList As New clsWk2PropertrList

    ''' <summary>
    ''' Shared, so one value is seen by every instance of this form.
    ''' </summary>
    Private Shared _is_setControlVisibility_ON As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing check keeps finalizer-time calls from touching managed components.
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so base disposal runs even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
