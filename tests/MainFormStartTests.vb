Imports System.Windows.Forms

Public Class MainFormStartTests
    <Fact>
    Public Sub StartShowsTabsAndMenusAndExitClosesTheWindow()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Assert.True(form.Visible)
            ' Both names refer to the same control instance.
            Assert.Same(form.TabControl_Main, form.TabControl1)
            Assert.Contains(form.TabPage_Source, form.TabControl_Main.TabPages.Cast(Of TabPage)())
            ' The Simple page exists as a field but is not among the main tab control's pages
            ' after start.
            Assert.DoesNotContain(form.TabPage_Simple, form.TabControl_Main.TabPages.Cast(Of TabPage)())
            Assert.Contains(form.SaveAsToolStripMenuItem, form.FileToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)())
            ' The start adds the default watermark to the list through the form's own code.
            Assert.True(form.ListBox_WatermarkProfiles.Items.Count > 0)

            ' Exit hides the window; the Finally block still closes and disposes it through
            ' CloseMainForm, which answers No to any prompt.
            form.ExitToolStripMenuItem.PerformClick()
            MainFormHost.Pump(100)
            Assert.False(form.Visible)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
