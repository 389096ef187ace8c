Namespace eg
Public Class FileTags

    ''' <summary>
    ''' Holds the placeholder from the last Insert click. It keeps its earlier value on Cancel, so
    ''' read it only when ShowDialog returns OK.
    ''' </summary>
    Public retVal As String = String.Empty

    Private Sub Button_Insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertButton.Click

        ' The cases follow the order of the items added in FileTags_Load, so a change to one list
        ' needs the same change to the other. Index -1 matches nothing and keeps the dialog open
        ' without touching retVal.
        Select Case FileTagsComboBox.SelectedIndex
            Case 0
                'File (name w/o path)
                retVal = "%f"
            Case 1
                'Path (filename w/o file)
                retVal = "%p"
            Case 2
                'Full path & name
                retVal = "%P"
            Case 3
                'Extension
                retVal = "%e"
            Case 4
                'Time (HH-mm-ss)
                retVal = "%T"
            Case 5
                'Date
                retVal = "%D"
            ' %d is also the start of %dd, as %y is of %yy.
            Case 6
                'Long date
                retVal = "%d"
            Case 7
                'Day
                retVal = "%dd"
            Case 8
                'Month
                retVal = "%mm"
            Case 9
                'Year
                retVal = "%yy"
            Case 10
                'Year short (13 instead of 2013)
                retVal = "%y"
            Case 11
                'Hour
                retVal = "%hh"
            Case Else
                Me.DialogResult = DialogResult.None
                Return
        End Select

        ' The designer gives this button a DialogResult of Cancel, which is applied before the
        ' Click handler runs. Setting OK here overrides it and closes the modal dialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_InsertEXIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        retVal = "%EXIF"
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The items are cleared first so a reload does not duplicate them. Index 0 is selected so
    ''' Insert has a choice from the start.
    ''' </summary>
    Private Sub FileTags_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FileTagsComboBox.Items.Clear()
        FileTagsComboBox.Items.Add("File name w/o path")
        FileTagsComboBox.Items.Add("Path w/o file")
        FileTagsComboBox.Items.Add("Absolute path")
        FileTagsComboBox.Items.Add("Extension")
        FileTagsComboBox.Items.Add("Time (HH-mm-ss)")
        FileTagsComboBox.Items.Add("Date")
        FileTagsComboBox.Items.Add("Long date")
        FileTagsComboBox.Items.Add("Day")
        FileTagsComboBox.Items.Add("Month")
        FileTagsComboBox.Items.Add("Year")
        FileTagsComboBox.Items.Add("Year short (13 instead of 2013)")
        FileTagsComboBox.Items.Add("Hour")
        FileTagsComboBox.SelectedIndex = 0

        ExifTagsComboBox.Items.Clear()
        ExifTagsComboBox.Items.Add("Aperture Value")
        ExifTagsComboBox.Items.Add("Camera Make")
        ExifTagsComboBox.Items.Add("Camera Model")
        ExifTagsComboBox.Items.Add("Date (MM/dd/yyyy)")
        ExifTagsComboBox.Items.Add("Date Taken (k)")
        ExifTagsComboBox.Items.Add("Date Taken (K)")
        ExifTagsComboBox.Items.Add("Exposure Time")
        ExifTagsComboBox.Items.Add("F-stop")
        ExifTagsComboBox.Items.Add("Focal Length")
        ExifTagsComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The cases must track the order of the Exif items in FileTags_Load.
    ''' </summary>
    Private Sub Button_InsertEXIF_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertExifButton.Click
        Select Case ExifTagsComboBox.SelectedIndex
            Case 0
                'Aperture value
                retVal = "%ExifApa"
            Case 1
                'Camera make
                retVal = "%ExifMa"
            Case 2
                'Camera model
                retVal = "%ExifMo"
            Case 3
                'Date (MM/dd/yyyy)
                retVal = "%ExifDaC"
            Case 4
                'Date taken (k)
                retVal = "%ExifDaK"
            Case 5
                'Date taken (K)
                retVal = "%ExifDaM"
            Case 6
                'Exposure time
                retVal = "%ExifExp"
            Case 7
                'F-Stop
                retVal = "%ExifF"
            Case 8
                'Focal length
                retVal = "%ExifFoc"
        End Select
        ' Overrides the Cancel that comes from the button's designer DialogResult.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
