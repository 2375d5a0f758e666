''' <summary>The main window's start on each settings.dat it handles, and the settings program.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstRunAndRestoredSettingsAskForRscript()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Assert.Contains("first time", Run.Messages.Single())
        End Using
        Using Run As New Driver("Nada", "PNG")
            Run.Start()
            Assert.Contains("recently restored", Run.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub RscriptThatNoLongerExistsIsCleared()
        Using Run As New Driver("/nowhere/Rscript", "PNG")
            Run.Start()
            Assert.Contains("could not validate", Run.Messages.Single())
            Assert.Equal("", DendroTools.RScriptLocation)
        End Using
    End Sub

    <Fact>
    Public Sub ValidSettingsAreTakenWithoutAMessage()
        Using Run As New Driver(Driver.Rscript, "BMP")
            Run.Start()
            Assert.Empty(Run.Messages)
            Assert.Equal(Driver.Rscript, DendroTools.RScriptLocation)
            Assert.Equal(1, DendroTools.ImageDefault)
            Assert.Equal(Run.Folder, DendroTools.DendroTools_Directory)
        End Using
    End Sub

    <Fact>
    Public Sub MissingSettingsFileIsRecreated()
        Using Run As New Driver()
            Run.Start()
            Assert.Contains("unable to open", Run.Messages.Single())
            Assert.Equal({"Nada", "PNG"}, File.ReadAllLines(Run.Path("settings.dat")))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsProgramSavesRscriptAndImageFormatOffline()
        Using Run As New Driver("None", "PNG")
            Dim Settings As New DendroToolsSettings.Main
            Settings.Show()
            Run.FileAnswers.Enqueue(Driver.Rscript)
            Settings.RscriptFileBrowse.PerformClick()
            Settings.ImageJPEG.Checked = True
            Settings.SaveSettings.PerformClick()
            Assert.Equal({Driver.Rscript, "JPG"}, File.ReadAllLines(Run.Path("settings.dat")))
            Assert.Contains("could not establish a connection", Run.Messages.Single())
        End Using
    End Sub

End Class
