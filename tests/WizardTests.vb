Imports System.Windows.Forms

''' <summary>
''' Tests the main form's wizard by opening it from the menu and filling it in through a window
''' handler. One handler fills the wizard and closes it from step three, and it answers any other
''' modal with OK. NextFreeWizardSetup predicts the numbered file name that the wizard's setup will
''' be saved under, and SaveImage writes the input image. The tests check that the answers reach the
''' main form's fields and the saved file, and that a second run takes the next free number.
''' </summary>
Public Class WizardTests
    ''' <summary>
    ''' Runs the main form's RunWizard with the wizard answered as a user would: an image, a text,
    ''' the lower right position and an output folder.
    ''' </summary>
    Private Shared Sub RunWizard(ByVal form As eg.WatermarkImage_MainForm, ByVal image As String, ByVal text As String, ByVal folder As String)
        ' One timer answers both, so no other modal answer can close the wizard before it is filled.
        MainFormHost.WhileWindowsOpen(Sub(window)
                                          ' The wizard is told apart from other modals by its
                                          ' type, so only the wizard gets filled in.
                                          Dim wizard As Dialogs.Wizard = TryCast(window, Dialogs.Wizard)
                                          If wizard IsNot Nothing Then
                                              wizard.WizardImagePath = image
                                              wizard.setPreviewImages(image)
                                              wizard.WatermarkTextBox.Text = text
                                              wizard.LowerRightRadio.Checked = True
                                              wizard.WizardImageDestinationPath = folder
                                              ' The handler jumps straight to the third step and
                                              ' presses its close button, which ends the wizard
                                              ' with the answers set above.
                                              wizard.MainTabs.SelectedTab = wizard.StepThreeTab
                                              wizard.CloseWizardThreeButton.PerformClick()
                                          ElseIf window.Modal Then
                                              window.DialogResult = DialogResult.OK
                                          End If
                                      End Sub, Sub()
                                                   ' The menu item opens the wizard, and the 200 ms
                                                   ' pump lets it appear so the handler can answer it.
                                                   form.WatermarkImagesToolStripMenuItem.PerformClick()
                                                   MainFormHost.Pump(200)
                                               End Sub)
    End Sub

    ''' <summary>
    ''' The file name the wizard's next setup gets: the first free number.
    ''' </summary>
    Private Shared Function NextFreeWizardSetup(Optional ByVal after As Integer = 0) As String
        ' The prefix is My Documents followed by two resolved path pieces; the file name adds a
        ' number and a resolved suffix.
        Dim prefix As String = FileIO.SpecialDirectories.MyDocuments & StringDecoder.ResolveString(512112076) & StringDecoder.ResolveString(512112168)
        Dim n As Integer = 0
        ' Numbers are probed from 0 upward until a file is missing. For example, if files 0 and 1
        ' exist, n becomes 2, and an after of 1 then gives 3.
        Do While File.Exists(prefix & n.ToString() & StringDecoder.ResolveString(512103488))
            n += 1
        Loop
        Return prefix & (n + after).ToString() & StringDecoder.ResolveString(512103488)
    End Function

    Private Shared Function SaveImage(ByVal name As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        ' A plain 300×200 JPEG in the temp folder is enough input for the wizard.
        Using b As Bitmap = TestImages.Filled(300, 200, Color.SkyBlue)
            b.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub WizardAnswersLandInTheSetupAndItsSavedFile()
        Dim image As String = SaveImage("wizard.jpg")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "wizard-out")
        Directory.CreateDirectory(folder)
        ' The expected name is taken before the run, because once the wizard saves, that file
        ' exists and the probe would move past it.
        Dim saved As String = NextFreeWizardSetup()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            RunWizard(form, image, "wizard text", folder)

            Assert.Equal(1, form.ListView1.Items.Count)
            ' The wizard's image, text, lower-right choice and folder must all show up in the main
            ' form's own controls.
            Assert.Equal(image, form.GetLabel1().Text)
            Assert.Equal("wizard text", form.GetWatermarkTextBox().Text)
            Assert.True(form.GetBottomRightRadio().Checked)
            Assert.Equal(folder, form.GetTextBox62().Text)
            Assert.Same(form.GetAdvancedTab(), form.TabControl1.SelectedTab)
            Assert.Contains("wizard text", File.ReadAllText(saved))
            Assert.Contains(folder, File.ReadAllText(saved))
            ' The form's title names the saved setup file.
            Assert.Contains(saved, form.Text)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    ''' <summary>
    ''' Each wizard run saves under the first free number, so an earlier wizard setup is kept.
    ''' </summary>
    <Fact>
    Public Sub ASecondWizardRunTakesTheNextFreeNumber()
        Dim image As String = SaveImage("wizard2.jpg")
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        ' Both names are taken before either run, so the second run is expected to use the number
        ' right after the first.
        Dim first As String = NextFreeWizardSetup()
        Dim second As String = NextFreeWizardSetup(1)
        Try
            RunWizard(form, image, "first", Path.GetTempPath())
            RunWizard(form, image, "second", Path.GetTempPath())

            Assert.Contains("first", File.ReadAllText(first))
            Assert.Contains("second", File.ReadAllText(second))
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
