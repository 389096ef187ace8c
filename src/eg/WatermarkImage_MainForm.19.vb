Namespace eg
Partial Public Class WatermarkImage_MainForm
    Inherits System.Windows.Forms.Form

#Region "Form subs, functions, and variables"
    'This will be the delegate subroutine pointers
    Public Delegate Sub StatusTextHandler(ByVal Text As String)
    Public Delegate Sub UiInvoker()
    Public Delegate Sub EventCallback(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' None = 0 is also the value of a WatermarkType variable that was never assigned.
    ''' </summary>
    Public Enum WatermarkType
        None = 0
        Text = 1
        Text3D = 2
        Image = 3
        Image3D = 4
        Border = 5
        Cross = 6
    End Enum
    ''' <summary>
    ''' Sorts ListViewItems on one subitem column, comparing as dates when both texts parse and as
    ''' text otherwise. Both objects must be ListViewItems with a subitem at the column index, or
    ''' the fallback throws too.
    ''' </summary>
    Private _sortColumn As Integer = -1
    Private _sortOrder As SortOrder = SortOrder.None

    ''' <summary>
    ''' Sorts the source list on the clicked column; a second click on the same column reverses
    ''' the order.
    ''' </summary>
    Private Sub OnSourceColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        If e.Column = _sortColumn AndAlso _sortOrder = SortOrder.Ascending Then
            _sortOrder = SortOrder.Descending
        Else
            _sortOrder = SortOrder.Ascending
        End If
        _sortColumn = e.Column
        ListView1().ListViewItemSorter = New SubItemComparer(e.Column, _sortOrder)
        ListView1().Sort()
    End Sub

    Public NotInheritable Class SubItemComparer
        Implements IComparer
        Private _columnIndex As Integer
        Private _sortOrder As SortOrder
        Public Sub New()
            _columnIndex = 0
            _sortOrder = SortOrder.Ascending
        End Sub
        Public Sub New(ByVal column As Integer, ByVal OrderOfSort As SortOrder)
            _columnIndex = column
            _sortOrder = OrderOfSort
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim Result As Integer
            Try
                Dim DateX As DateTime
                Dim DateY As DateTime

                ' If either text fails to parse, both are compared as strings, so a column mixing
                ' dates and text orders those pairs alphabetically.
                DateX = DateTime.Parse(CType(x, ListViewItem).SubItems(_columnIndex).Text)
                DateY = DateTime.Parse(CType(y, ListViewItem).SubItems(_columnIndex).Text)

                Result = System.DateTime.Compare(DateX, DateY)
            Catch
                'Compare the values as strings. Case Sensitive
                Result = String.Compare(CType(x, ListViewItem).SubItems(_columnIndex).Text, CType(y, ListViewItem).SubItems(_columnIndex).Text)
            End Try

            'Returns -1 if the first value is less than the second
            'Returns 0 if the values are the same
            'Returns +1 if the first value is larger than the second
            'If the items are being sorted in descending order, reverse the reponse
            If _sortOrder = SortOrder.Descending Then
                ' Flips the sign, so an ascending 1 becomes -1 and the order reverses. Any other
                ' SortOrder, including None, sorts ascending.
                Result *= -1
            End If
            Return Result
        End Function
    End Class
#End Region
End Class
End Namespace
