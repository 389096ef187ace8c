Imports System.Windows.Forms

Public Class WatermarkListTests
    ''' <summary>
    ''' Answers the kind dialog with the image kind and the name box that follows with the name.
    ''' </summary>
    Friend Shared Sub AddWatermarkThroughDialogs(ByVal form As eg.WatermarkImage_MainForm, ByVal name As String)
        Dim answer As New Timer With {.Interval = 150}
        AddHandler answer.Tick, Sub()
                                    For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        Dim kinds As eg.MoreOptions_Watermark = TryCast(window, eg.MoreOptions_Watermark)
                                        If kinds IsNot Nothing Then
                                            kinds.UseImageRadio.Checked = True
                                            kinds.OkButton.PerformClick()
                                        ElseIf window IsNot form AndAlso window.Modal Then
                                            window.Controls.OfType(Of TextBox)().First().Text = name
                                            window.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                        End If
                                    Next
                                End Sub
        answer.Start()
        Try
            form.Button_WatermarkProfileAdd.PerformClick()
            MainFormHost.Pump(200)
        Finally
            answer.Stop()
            answer.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub WatermarkOfAChosenKindIsAddedSelectedAndRemoved()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim list As CheckedListBox = form.ListBox_WatermarkProfiles
            form.TabControl_Main.SelectedTab = form.TabPage_Watermarks
            Dim before As Integer = list.Items.Count
            AddWatermarkThroughDialogs(form, "Logo")
            Assert.Equal(before + 1, list.Items.Count)
            Assert.Equal("Logo", CStr(list.SelectedItem))
            Assert.True(list.GetItemChecked(list.SelectedIndex))

            ' The same name again only shows a message.
            MainFormHost.WhileAnswering(DialogResult.OK, Sub() AddWatermarkThroughDialogs(form, "Logo"))
            Assert.Equal(before + 1, list.Items.Count)

            ' Answering No keeps it; Yes removes it and selects the first one left.
            MainFormHost.WhileAnswering(DialogResult.No, Sub() form.Button_WatermarkProfileRemove.PerformClick())
            Assert.Contains("Logo", list.Items.Cast(Of Object)().Select(Function(i) CStr(i)))
            MainFormHost.WhileAnswering(DialogResult.Yes, Sub() form.Button_WatermarkProfileRemove.PerformClick())
            Assert.DoesNotContain("Logo", list.Items.Cast(Of Object)().Select(Function(i) CStr(i)))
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
            Dim first As Integer = list.SelectedIndex
            form.TextBox_WatermarkText.Text = "first text"
            AddWatermarkThroughDialogs(form, "Logo")
            ' A new watermark starts with its name as its text.
            Assert.Equal("Logo", form.TextBox_WatermarkText.Text)
            form.TextBox_WatermarkText.Text = "second text"
            list.SelectedIndex = first
            Assert.Equal("first text", form.TextBox_WatermarkText.Text)
            list.SelectedItem = "Logo"
            Assert.Equal("second text", form.TextBox_WatermarkText.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
