Imports System.Reflection
Imports System.Windows.Forms

Public Class PreviewTests
    <Fact>
    Public Sub SelectingAListedFileMakesItThePreviewImage()
        Dim file As String = Path.Combine(Path.GetTempPath(), "photo" & Guid.NewGuid().ToString("N") & ".png")
        TestImages.Filled(60, 40, Color.White).Save(file, Imaging.ImageFormat.Png)
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
            ' OnDragDrop is protected, so reflection calls it on the list view; this raises the
            ' DragDrop event as a real drop of the file would, without any mouse drag.
            GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.ListView_Sources, New Object() {New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            ' Selecting the item and then pumping messages lets the selection handler fill all
            ' three preview labels with the file's path.
            form.ListView_Sources.Items(0).Selected = True
            MainFormHost.Pump(200)
            Assert.Equal(file, form.Label_PreviewImage.Text)
            Assert.Equal(file, form.Label_PreviewImage2.Text)
            Assert.Equal(file, form.Label_PreviewImage3.Text)
        Finally
            MainFormHost.CloseMainForm(form)
            IO.File.Delete(file)
        End Try
    End Sub
End Class
