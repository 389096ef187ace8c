Imports System.Windows.Forms

Public Class TextWatermarkTests
    ''' <summary>
    ''' Runs the action while the dialog of type T that opens is answered by pick.
    ''' </summary>
    Private Shared Sub Answering(Of T As Form)(ByVal pick As Action(Of T), ByVal action As Action)
        ' Every window that opens while the action runs is handed in, and only a window of type T
        ' is passed to pick.
        MainFormHost.WhileWindowsOpen(Sub(window)
                                          If TypeOf window Is T Then pick(CType(CObj(window), T))
                                      End Sub, action)
    End Sub

    <Fact>
    Public Sub SymbolFileTagAndCounterGoInAtTheCaret()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim box As TextBox = form.TextBox_WatermarkText
            ' Shows the tab that holds the watermark text controls before their buttons are used.
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            box.Text = "ab"
            ' Puts the caret between "a" and "b", so the symbol lands in the middle, giving "a©b".
            box.SelectionStart = 1
            Answering(Of eg.Symbols)(Sub(d) d.Button_Copyright.PerformClick(), Sub() WatermarkListTests.Click(form.Button_InsertSymbol))
            Assert.Equal("a©b", box.Text)

            box.SelectionStart = 0
            Answering(Of eg.FileTags)(Sub(d)
                                          ' Picks the fourth tag and inserts it at caret 0, which
                                          ' puts "%e" in front of the text.
                                          d.FileTagsComboBox.SelectedIndex = 3
                                          d.InsertButton.PerformClick()
                                      End Sub, Sub() WatermarkListTests.Click(form.Button_InsertFileTag))
            Assert.Equal("%ea©b", box.Text)

            ' Cancel leaves the text as it was.
            Answering(Of eg.FileTags)(Sub(d) d.CancelBtn.PerformClick(), Sub() WatermarkListTests.Click(form.Button_InsertFileTag))
            Assert.Equal("%ea©b", box.Text)

            ' The caret is at the end, and the counter tag is appended with no dialog.
            box.SelectionStart = box.Text.Length
            WatermarkListTests.Click(form.Button_InsertCounterTag)
            Assert.Equal("%ea©b" & StringDecoder.ResolveString(512100578), box.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub FontChoiceOffersOnlyTheStylesTheFamilyHas()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim combo As ComboBox = form.ComboBox_Font
            Assert.True(combo.Items.Count > 0)
            ' Bold is checked first, so the assertion below can show that changing the family
            ' clears it.
            form.CheckBox_Bold.Checked = True
            combo.SelectedItem = FontFamily.GenericSansSerif.Name
            ' A new family clears the styles chosen for the last one.
            Assert.False(form.CheckBox_Bold.Checked)
            ' Bold can only be enabled when the chosen family has a bold style.
            Assert.Equal(FontFamily.GenericSansSerif.IsStyleAvailable(FontStyle.Bold), form.CheckBox_Bold.Enabled)
            ' The text box's font follows the chosen family.
            Assert.Equal(FontFamily.GenericSansSerif.Name, form.TextBox_WatermarkText.Font.FontFamily.Name)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
