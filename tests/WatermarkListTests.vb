Imports System.Windows.Forms

''' <summary>
''' Tests the watermark list on the main form by driving its add and remove buttons and the dialogs
''' they open. AddWatermarkThroughDialogs clicks the add button while a window handler answers each
''' dialog: the kind dialog picks the image kind, the name box gets the name, and any other modal
''' closes with OK. The tests then check the list's count, selection and ticks, and that switching
''' the selection swaps in each watermark's own text.
''' </summary>
Public Class WatermarkListTests
    ''' <summary>Raises Click as a click on the control does, whether or not its panel is shown.</summary>
    Friend Shared Sub Click(ByVal control As Control)
        ' PerformClick does nothing on a button that is hidden or disabled, but the protected
        ' OnClick, reached through reflection, raises Click anyway.
        control.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Answers the kind dialog with the image kind, the name box that follows with the name, and a
    ''' message with OK.
    ''' </summary>
    Friend Shared Sub AddWatermarkThroughDialogs(ByVal form As eg.WatermarkImage_MainForm, ByVal name As String)
        ' The handler tells windows apart by type first, then by whether a modal holds a text box,
        ' so the order of these branches matters.
        MainFormHost.WhileWindowsOpen(Sub(window)
                                          Dim kinds As eg.MoreOptions_Watermark = TryCast(window, eg.MoreOptions_Watermark)
                                          If kinds IsNot Nothing Then
                                              kinds.UseImageRadio.Checked = True
                                              ' Later, so that this tick ends before the name box opens.
                                              kinds.BeginInvoke(New Action(AddressOf kinds.OkButton.PerformClick))
                                          ElseIf window.Modal AndAlso window.Controls.OfType(Of TextBox)().Any() Then
                                              ' The name box is taken to be a modal with one text
                                              ' box and a button whose text is OK.
                                              window.Controls.OfType(Of TextBox)().First().Text = name
                                              window.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                          ElseIf window.Modal Then
                                              ' Any other modal, such as the message shown for a
                                              ' duplicate name, is closed as if OK were pressed.
                                              window.DialogResult = DialogResult.OK
                                          End If
                                      End Sub, Sub()
                                                   Click(form.Button_WatermarkProfileAdd)
                                                   ' The 200 ms pump gives the dialogs that the click
                                                   ' opens time to appear and be answered.
                                                   MainFormHost.Pump(200)
                                               End Sub)
    End Sub

    <Fact>
    Public Sub WatermarkOfAChosenKindIsAddedSelectedAndRemoved()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim list As CheckedListBox = form.ListBox_WatermarkProfiles
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            ' A random six-character suffix makes the name new on each run, so the first add
            ' cannot hit the duplicate message.
            Dim name As String = "Logo " & Guid.NewGuid().ToString("N").Substring(0, 6)
            Dim before As Integer = list.Items.Count
            AddWatermarkThroughDialogs(form, name)
            ' A successful add grows the list by one, selects the new entry and ticks it.
            Assert.Equal(before + 1, list.Items.Count)
            Assert.Equal(name, CStr(list.SelectedItem))
            Assert.True(list.GetItemChecked(list.SelectedIndex))

            ' The same name again only shows a message.
            AddWatermarkThroughDialogs(form, name)
            ' The count is still before + 1, so the second add with the same name added nothing.
            Assert.Equal(before + 1, list.Items.Count)

            ' Answering No keeps it; Yes removes it and selects the first one left.
            MainFormHost.WhileAnswering(DialogResult.No, Sub() Click(form.Button_WatermarkProfileRemove))
            Assert.Contains(name, list.Items.Cast(Of Object)().Select(Function(i) CStr(i)))
            MainFormHost.WhileAnswering(DialogResult.Yes, Sub() Click(form.Button_WatermarkProfileRemove))
            Assert.DoesNotContain(name, list.Items.Cast(Of Object)().Select(Function(i) CStr(i)))
            Assert.Equal(0, list.SelectedIndex)
            Assert.True(list.GetItemChecked(0))
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub SelectingAWatermarkLoadsItsOwnText()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim list As CheckedListBox = form.ListBox_WatermarkProfiles
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            ' The entry selected at start is remembered so the test can switch back to it.
            Dim first As Integer = list.SelectedIndex
            form.TextBox_WatermarkText.Text = "first text"
            Dim name As String = "Stamp " & Guid.NewGuid().ToString("N").Substring(0, 6)
            AddWatermarkThroughDialogs(form, name)
            ' A new watermark starts with its name as its text.
            Assert.Equal(name, form.TextBox_WatermarkText.Text)
            form.TextBox_WatermarkText.Text = "second text"
            ' Each switch of selection must swap in the text stored for that watermark: first text
            ' for the old one and second text for the new one.
            list.SelectedIndex = first
            Assert.Equal("first text", form.TextBox_WatermarkText.Text)
            list.SelectedItem = name
            Assert.Equal("second text", form.TextBox_WatermarkText.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
