Imports System.Windows.Forms

''' <summary>
''' The Registration dialog from the program's two registration menu items. The key rules
''' are not in the source, so every typed code is refused and the program stays unregistered.
''' </summary>
Public Class RegistrationTests
    ''' <summary>
    ''' The registry application, section and value name where the form looks for a licence, read
    ''' with GetSetting below; they are resolved once, when the class is first used.
    ''' </summary>
    Private Shared ReadOnly LicenceApp As String = StringDecoder.ResolveString(513151750)
    Private Shared ReadOnly LicenceSection As String = StringDecoder.ResolveString(513151793)
    Private Shared ReadOnly LicenceName As String = StringDecoder.ResolveString(513151702)

    ''' <summary>
    ''' Runs the action while a timer hands the first visible dialog of type T to fill (once) and
    ''' answers every other modal window with OK.
    ''' </summary>
    Friend Shared Sub WhileFilling(Of T As Form)(ByVal fill As Action(Of T), ByVal action As Action)
        ' Set inside the timer tick on the UI thread, so it is still true when checked after the
        ' action; it also makes sure the dialog is filled only once.
        Dim filled As Boolean = False
        MainFormHost.WhileWindowsOpen(Sub(window)
                                          If TypeOf window Is T Then
                                              ' Only a visible dialog is filled; an instance that
                                              ' exists but is not yet shown is picked up on a
                                              ' later tick.
                                              If Not filled AndAlso window.Visible Then
                                                  filled = True
                                                  ' BeginInvoke posts the fill to the dialog's message
                                                  ' queue, so the tick handler returns first and the
                                                  ' fill, which in these tests ends with a button
                                                  ' click, runs outside the timer callback.
                                                  window.BeginInvoke(Sub() fill(CType(CObj(window), T)))
                                              End If
                                          ElseIf window.Modal Then
                                              window.DialogResult = DialogResult.OK
                                          End If
                                      End Sub, action)
        ' Fails with the dialog's type name when no visible T appeared while the action ran.
        Assert.True(filled, GetType(T).Name & " did not open")
    End Sub

    <Fact>
    Public Sub TypedCodeIsRefusedAndTheProgramStaysUnregistered()
        Dim code As String = "02" & New String("7"c, 14)
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            WhileFilling(Of eg.Registration)(Sub(dialog)
                                                 dialog.TextBox_RegName.Text = "Ann Example"
                                                 dialog.TextBox_RegEmail.Text = "ann@mail.example"
                                                 dialog.TextBox_RegCode.Text = code
                                                 dialog.OK_Button.PerformClick()
                                             End Sub,
                                             Sub()
                                                 form.RegistrationToolStripMenuItem.PerformClick()
                                                 MainFormHost.Pump()
                                             End Sub)
            ' The dialog kept the typed code, but no licence is stored where the form reads it.
            Assert.Equal(code, GetSetting(eg.Constants.strRegAppName, eg.Constants.strRegSection, eg.Constants.strRegCode, String.Empty))
            Assert.Equal(String.Empty, GetSetting(LicenceApp, LicenceSection, LicenceName, String.Empty))
            Assert.Equal(StringDecoder.ResolveString(512099470), form.GetLabel5.Text)
            ' The menu item still shows the licence-not-set text, so the form did not switch to a
            ' registered state.
            Assert.Equal(LocalizedResources.LicenceNotSetText, form.GetMenuItem37.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub SecondRegistrationItemOpensTheDialogAndCancelStoresNothing()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            ' Cancel after typing a code must not write it; NotEqual only shows that this value
            ' was not stored, whatever was stored before.
            WhileFilling(Of eg.Registration)(Sub(dialog)
                                                 dialog.TextBox_RegCode.Text = "cancelled-code-123"
                                                 dialog.Cancel_Button.PerformClick()
                                             End Sub,
                                             Sub()
                                                 form.ToolStripMenuItem_Register2.PerformClick()
                                                 MainFormHost.Pump()
                                             End Sub)
            Assert.NotEqual("cancelled-code-123", GetSetting(eg.Constants.strRegAppName, eg.Constants.strRegSection, eg.Constants.strRegCode, String.Empty))
            Assert.Equal(String.Empty, GetSetting(LicenceApp, LicenceSection, LicenceName, String.Empty))
            Assert.Equal(LocalizedResources.LicenceNotSetText, form.GetMenuItem37.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub CodeWithoutNameAndEmailIsNotSaved()
        ' The dialog is built and shown on its own; with the name and e-mail empty, OK must leave
        ' it open, and any modal message raised meanwhile is answered with OK.
        Dim dialog As New eg.Registration
        Try
            dialog.TextBox_RegName.Text = String.Empty
            dialog.TextBox_RegEmail.Text = String.Empty
            dialog.TextBox_RegCode.Text = "unsaved-code-456"
            dialog.Show()
            MainFormHost.WhileAnswering(DialogResult.OK, Sub() dialog.OK_Button.PerformClick())
            ' Still visible means the OK click was refused and did not close the dialog.
            Assert.True(dialog.Visible)
            Assert.NotEqual("unsaved-code-456", GetSetting(eg.Constants.strRegAppName, eg.Constants.strRegSection, eg.Constants.strRegCode, String.Empty))
        Finally
            dialog.Dispose()
        End Try
    End Sub
End Class
