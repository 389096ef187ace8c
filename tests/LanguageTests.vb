Imports System.Windows.Forms

Public Class LanguageTests
    ''' <summary>
    ''' Every language item shows its language, stores its choice and runs LoadLanguage, which
    ''' checks one item and relabels the window. The registry key path is hidden, so the stored
    ''' choice cannot be read back and the default item is the one checked.
    ''' </summary>
    <Fact>
    Public Sub EachLanguageItemRelabelsTheWindowAndChecksOneItem()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim items As List(Of ToolStripMenuItem) = form.GetMenuItem04().DropDownItems.OfType(Of ToolStripMenuItem)().ToList()
            Assert.Equal(33, items.Count)
            Assert.Equal("Language", form.GetMenuItem04().Text)
            Assert.Equal("Arabic", form.GetArabicMenuItem().Text)
            Assert.Equal(33, items.Select(Function(item) item.Text).Distinct().Count())
            Dim label As String = form.GetButton5().Text
            For Each item As ToolStripMenuItem In items
                form.GetButton5().Text = "stale"
                item.Checked = True
                MainFormHost.WhileAnswering(DialogResult.OK, Sub() item.PerformClick())
                Assert.Equal(label, form.GetButton5().Text)
                Assert.Equal(1, form.GetMenuItem04().DropDownItems.OfType(Of ToolStripMenuItem)().Count(Function(i) i.Checked))
                Assert.True(form.GetMenuItem06().Checked)
                Assert.Same(form.GetMenuItem06().Image, form.GetMenuItem04().Image)
            Next
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    ''' <summary>
    ''' LoadLanguage clears every item's check before it checks the one for the stored value.
    ''' </summary>
    <Fact>
    Public Sub LoadLanguageLeavesOnlyTheStoredChoiceChecked()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            For Each item As ToolStripMenuItem In form.GetMenuItem04().DropDownItems.OfType(Of ToolStripMenuItem)()
                item.Checked = True
            Next
            form.LoadLanguage()
            Assert.Equal({form.GetMenuItem06()}, form.GetMenuItem04().DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Checked).ToArray())
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
