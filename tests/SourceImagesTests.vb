Imports System.Reflection
Imports System.Windows.Forms

Public Class SourceImagesTests
    ''' <summary>
    ''' Finds the control's protected On* method by reflection and calls it, so the form's handlers
    ''' run as they would for a real event without mouse input.
    ''' </summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        Dim found As MethodInfo = control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance)
        found.Invoke(control, New Object() {args})
    End Sub

    ''' <summary>
    ''' Wraps the paths as file-drop data and raises a drop with Copy both allowed and chosen.
    ''' </summary>
    Private Shared Sub Drop(ByVal list As ListView, ByVal ParamArray paths As String())
        Dim data As New DataObject(DataFormats.FileDrop, paths)
        Raise(list, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    Private Shared Function NewFolder() As String
        ' A unique folder holding a "sub" folder and two PNGs; b.png is written before a.png, so
        ' drop order and name order differ.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "src" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        TestImages.Filled(30, 20, Color.SkyBlue).Save(Path.Combine(folder, "b.png"), Imaging.ImageFormat.Png)
        TestImages.Filled(30, 20, Color.Orange).Save(Path.Combine(folder, "a.png"), Imaging.ImageFormat.Png)
        Return folder
    End Function

    <Fact>
    Public Sub DroppedFilesAndFoldersAreListedRemovedAndCleared()
        Dim folder As String = NewFolder()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim list As ListView = form.ListView_Sources
            form.TabControl_Main.SelectedTab = form.TabPage_Source
            Dim data As New DataObject(DataFormats.FileDrop, New String() {folder})
            ' Enter offers Copy or Move with no effect set; the assertion below checks that the
            ' list's handler picks Copy for file-drop data.
            Dim enter As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Raise(list, "OnDragEnter", enter)
            Assert.Equal(DragDropEffects.Copy, enter.Effect)

            ' A path that is not there is left out, and one already listed is not added twice.
            Drop(list, Path.Combine(folder, "b.png"), Path.Combine(folder, "sub"), Path.Combine(folder, "missing.png"))
            ' b.png is already listed and is skipped, while a.png is appended; together with the
            ' first drop the order stays b.png, sub, a.png, and missing.png is absent.
            Drop(list, Path.Combine(folder, "b.png"), Path.Combine(folder, "a.png"))
            Assert.Equal(New String() {Path.Combine(folder, "b.png"), Path.Combine(folder, "sub"), Path.Combine(folder, "a.png")}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            ' The third column shows the image format for a file and stays empty for a folder.
            Assert.Equal("PNG", list.Items(0).SubItems(2).Text)
            Assert.Equal(String.Empty, list.Items(1).SubItems(2).Text)
            Assert.True(form.Button_RemoveAll.Enabled)

            ' The first name-column click sorts ascending, the second reverses it.
            Raise(list, "OnColumnClick", New ColumnClickEventArgs(0))
            ' The paths share the folder prefix, so ascending order is a.png, b.png, sub.
            Assert.Equal(Path.Combine(folder, "a.png"), list.Items(0).Text)
            Assert.Equal(Path.Combine(folder, "sub"), list.Items(2).Text)
            Raise(list, "OnColumnClick", New ColumnClickEventArgs(0))
            ' The second click reverses the order to sub, b.png, a.png.
            Assert.Equal(Path.Combine(folder, "sub"), list.Items(0).Text)

            list.Items(1).Selected = True
            ' Pumping lets the selection-change handler enable the remove button.
            MainFormHost.Pump(100)
            Assert.True(form.Button_RemoveSource.Enabled)
            form.Button_RemoveSource.PerformClick()
            MainFormHost.Pump(100)
            ' Item 1 in descending order was b.png, so only sub and a.png remain.
            Assert.Equal(New String() {Path.Combine(folder, "sub"), Path.Combine(folder, "a.png")}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())

            form.Button_RemoveAll.PerformClick()
            MainFormHost.Pump(100)
            Assert.Equal(0, list.Items.Count)
            ' An empty list disables Remove All.
            Assert.False(form.Button_RemoveAll.Enabled)
        Finally
            MainFormHost.CloseMainForm(form)
            ' Deletes the folder tree after the form has been closed.
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ComparerOrdersDatesAsDatesAndTextAsText()
        Dim early As New ListViewItem(New String() {"b", "2/1/2020 10:00:00"})
        Dim late As New ListViewItem(New String() {"a", "12/1/2019 10:00:00"})
        Dim text As New ListViewItem(New String() {"c", "zzz"})
        ' Sorts ascending on column 1, where the date texts are kept.
        Dim byDate As New eg.WatermarkImage_MainForm.SubItemComparer(1, SortOrder.Ascending)
        ' December 2019 comes before February 2020, though "1" sorts before "2" as text.
        Assert.True(byDate.Compare(late, early) < 0)
        ' A text that is no date is compared as text with the other one.
        Assert.True(byDate.Compare(text, early) > 0)
        ' Column 0 descending: "a" now sorts after "b".
        Dim descending As New eg.WatermarkImage_MainForm.SubItemComparer(0, SortOrder.Descending)
        Assert.True(descending.Compare(late, early) > 0)
        ' Equal texts give 0 in either direction.
        Assert.Equal(0, descending.Compare(text, New ListViewItem("c")))
    End Sub
End Class
