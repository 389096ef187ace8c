Imports System.Drawing.Imaging
Imports System.Windows.Forms

''' <summary>
''' The trial period. The start writes the trial's first day to the registry, under a name
''' and value transformed by ReservedPlaceholder under the program's key; a run checks it and stops
''' once that day lies more than 11 days back.
''' </summary>
Public Class TrialTests
    Private Shared ReadOnly TrialApp As String = StringDecoder.ResolveString(513151750)
    Private Shared ReadOnly TrialSection As String = StringDecoder.ResolveString(513151793)
    Private Shared ReadOnly TrialKey As String = StringDecoder.ResolveString(512098992)
    Private Shared ReadOnly TrialName As String = ReservedPlaceholder.Transform(StringDecoder.ResolveString(512100332), TrialKey)

    <Fact>
    Public Sub StartWritesTheTrialStartThatReadsBackThroughReverse()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Dim stored As String = GetSetting(TrialApp, TrialSection, TrialName, String.Empty)
            If stored = String.Empty Then
                ' As the program does, read the copy kept in the config file of the running exe.
                Dim config As New Xml.XmlDocument
                config.Load(Reflection.Assembly.GetEntryAssembly().Location & ".config")
                stored = CType(config.SelectSingleNode("//appSettings/add[@key='" & TrialApp & TrialSection & TrialName & "']/@value"), Xml.XmlAttribute).Value
            End If
            Dim firstStart As Date = Date.Parse(ReservedPlaceholder.Reverse(stored, TrialKey))
            Assert.InRange(firstStart, Now.AddDays(-1), Now)
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a folder with one image to the source list (the folder picker starts in My Pictures;
    ''' the image is named after the token of the program's hidden file pattern), clicks the start
    ''' button, and tells whether the run went past its checks: only the run then sets the progress
    ''' bar's maximum to the number of files.
    ''' </summary>
    Private Shared Function RunPassesItsChecks(ByVal form As eg.WatermarkImage_MainForm) As Boolean
        Dim pictures As String = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        Directory.CreateDirectory(pictures)
        Using source As New Bitmap(40, 30)
            source.Save(Path.Combine(pictures, StringDecoder.ResolveString(512105270)), ImageFormat.Png)
        End Using
        MainFormHost.WhileAnswering(DialogResult.OK, Sub()
                                                         form.TabControl_Main.SelectedTab = form.TabPage_Source
                                                         form.Button_AddSourceDir.PerformClick()
                                                         MainFormHost.Pump()
                                                         form.TabControl_Main.SelectedTab = form.TabPage_Destination
                                                         form.GetProgressBar94().Maximum = 1000
                                                         form.button_start.Enabled = True
                                                         MainFormHost.Pump()
                                                         Try
                                                             form.button_start.PerformClick()
                                                         Catch ex As System.ComponentModel.Win32Exception
                                                             ' The buy page's address is a hidden value: opening it ends otherwise.
                                                         End Try
                                                         MainFormHost.Pump()
                                                     End Sub)
        Assert.True(form.ListView_Sources.Items.Count > 0)
        Return form.GetProgressBar94().Maximum <> 1000
    End Function

    <Fact>
    Public Sub RunWithinTheTrialIsNotStoppedByTheTrialCheck()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Try
            Assert.True(RunPassesItsChecks(form))
        Finally
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub RunWhoseTrialStartLiesMoreThan11DaysBackIsStopped()
        Dim form As eg.WatermarkImage_MainForm = MainFormHost.StartMainForm()
        Dim stored As String = GetSetting(TrialApp, TrialSection, TrialName, String.Empty)
        Try
            SaveSetting(TrialApp, TrialSection, TrialName, ReservedPlaceholder.Transform(Now.AddDays(-12).ToString(), TrialKey))
            Assert.False(RunPassesItsChecks(form))
        Finally
            SaveSetting(TrialApp, TrialSection, TrialName, stored)
            MainFormHost.CloseMainForm(form)
        End Try
    End Sub
End Class
