' Opens the Help menu's Update and About windows and the separate settings program inside the test
' process, with the Driver answering their dialogs and message boxes and HTTP traffic routed to a
' local web server that serves files by host name. Each test publishes the files it needs before
' opening a window, then pumps messages until a label shows the outcome. If a label never changes,
' Pump throws with the recorded message texts.
Imports DendroTools

''' <summary>The Help menu and the settings program's package check, with the stand-in web server.</summary>
Public Class HelpTests

    <Fact>
    Public Sub SettingsProgramChecksThePackagesThroughROnline()
        ' settings.dat starts as the lines None and PNG, so the save below must replace the first
        ' line with the chosen Rscript path.
        Using Run As New Driver("None", "PNG")
            Driver.Publish("www.google.com", "index.html", "<html></html>")
            Dim Settings As New DendroToolsSettings.Main
            Settings.Show()
            Run.Choose(Settings.RscriptFileBrowse, Driver.Rscript)
            Settings.SaveSettings.PerformClick()
            Assert.Equal({Driver.Rscript, "PNG"}, File.ReadAllLines(Driver.SettingsFile))
            ' lmtest and psych are installed; dplR cannot be had here, so nothing is installed.
            Assert.Equal("Dendro Tools verified that all required packages are installed.", Run.Messages.Single())
            ' Besides the single message, no package-checking window may still be open once the
            ' check has ended.
            Assert.False(Application.OpenForms.OfType(Of DendroToolsSettings.CheckPackages).Any())
        End Using
    End Sub

    <Fact>
    Public Sub CheckForUpdatesComparesTheServedVersion()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Driver.Publish("www.treeringlab.example", "programs/dendrotools/version.dat", "9.9.9")
            Dim Form As Update = Run.Open(Of Update)(Run.Window.CheckForUpdatesToolStripMenuItem)
            ' Waits at most 10 seconds, because the labels are read right after Open and must
            ' first show the served 9.9.9.
            Run.Pump(Function() Form.LatestVersion_Label.Text.Contains("9.9.9"), 10)
            Assert.StartsWith("An update is available.", Form.UpdateInfo_Label.Text)
            Assert.True(Form.UpdateDetails.Visible AndAlso Form.DownloadUpdate.Visible)
            Form.Close()

            ' Republishing overwrites the same file, so the next window reads 1.0.0, the version
            ' About shows, and reports no update.
            Driver.Publish("www.treeringlab.example", "programs/dendrotools/version.dat", "1.0.0")
            Form = Run.Open(Of Update)(Run.Window.CheckForUpdatesToolStripMenuItem)
            Run.Pump(Function() Form.UpdateInfo_Label.Text.StartsWith("There are no updates"), 10)
            Assert.False(Form.UpdateDetails.Visible)
            Form.Close()

            ' With the file gone the check fails, and the last recorded message box must name the
            ' connection failure.
            File.Delete(IO.Path.Combine(Driver.Web, "www.treeringlab.example", "programs", "dendrotools", "version.dat"))
            Form = Run.Open(Of Update)(Run.Window.CheckForUpdatesToolStripMenuItem)
            Run.Pump(Function() Form.UpdateInfo_Label.Text = "Dendro Tools failed to check for an update.", 10)
            Assert.Contains("unable to connect", Run.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As About = Run.Open(Of About)(Run.Window.AboutDendroToolsToolStripMenuItem)
            Assert.Equal("Version 1.0.0", Form.ProgramVersion.Text)
            Assert.DoesNotContain("+", Form.ProgramVersion.Text)
        End Using
    End Sub

End Class
