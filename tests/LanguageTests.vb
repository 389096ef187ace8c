Imports System.Windows.Forms

Public Class LanguageTests
    ''' <summary>
    ''' The language items in menu order, as the form has them attached.
    ''' </summary>
    Private Shared Function AttachedLanguageItems(ByVal form As eg.WatermarkImage_MainForm) As List(Of ToolStripMenuItem)
        Return form.GetMenuItem04().DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(item) item IsNot form.GetArabicMenuItem()).ToList()
    End Function

    ''' <summary>
    ''' Every language item stores its choice and runs LoadLanguage, which checks one item and
    ''' relabels the window. The registry key path is hidden, so the stored choice cannot be read
    ''' back and the default item is the one checked.
    ''' </summary>
    <Fact>
    Public Sub EachLanguageItemRelabelsTheWindowAndChecksOneItem()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim items As List(Of ToolStripMenuItem) = AttachedLanguageItems(form)
            Assert.Equal(32, items.Count)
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
    ''' LoadLanguage clears every item's check before it checks the one for the stored value, the
    ''' Arabic item too, though no item handler stores its value.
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
