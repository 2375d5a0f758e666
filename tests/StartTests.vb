''' <summary>The main window's start on each settings.dat it handles, and the settings program.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstRunAndRestoredSettingsAskForRscript()
        ' The two strings are settings.dat's lines, the Rscript entry then the image format;
        ' "None" must give the first-run message and "Nada" the restored one.
        Using Run As New Driver("None", "PNG")
            Run.Start()
            ' Single also fails if a second message appears.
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
            ' BMP maps to ImageDefault 1; GIF maps to 3 in the settings-program test below.
            Assert.Equal(1, DendroTools.ImageDefault)
            Assert.Equal(Driver.Install, DendroTools.DendroTools_Directory)
        End Using
    End Sub

    <Fact>
    Public Sub MissingSettingsFileIsRecreated()
        Using Run As New Driver()
            Run.Start()
            ' The start reports the file it could not open and writes the defaults back.
            Assert.Contains("unable to open", Run.Messages.Single())
            Assert.Equal({"Nada", "PNG"}, File.ReadAllLines(Driver.SettingsFile))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsProgramSavesRscriptAndImageFormatOffline()
        Using Run As New Driver("None", "PNG")
            Dim Settings As New DendroToolsSettings.Main
            Settings.Show()
            ' The queued path is what the browse dialog returns, so it goes in before the click.
            Run.FileAnswers.Enqueue(Driver.Rscript)
            Settings.RscriptFileBrowse.PerformClick()
            Settings.ImageJPEG.Checked = True
            Settings.SaveSettings.PerformClick()
            Assert.Equal({Driver.Rscript, "JPG"}, File.ReadAllLines(Driver.SettingsFile))
            ' JPEG is stored as JPG, and the file is saved even though the only message reports no
            ' connection.
            Assert.Contains("could not establish a connection", Run.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub EditCopyAndPasteMoveTheFocusedFieldsTextAndExitCloses()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As DendroTools.TransformMonth = Run.Open(Of DendroTools.TransformMonth)(Run.Window.TransformMonthlyDataToolStripMenuItem)
            Form.OutputHeader.Text = "Monthly Columns"
            ' Copy and Paste act on the active form's focused field, so focus is set before each
            ' click.
            Form.ActiveControl = Form.OutputHeader
            Run.Window.CopyToolStripMenuItem.PerformClick()
            Form.ActiveControl = Form.StartRow
            Run.Window.PasteToolStripMenuItem.PerformClick()
            Assert.Equal("Monthly Columns", Form.StartRow.Text)
            Run.Window.ExitToolStripMenuItem.PerformClick()
            ' Pump lets the closing started by Exit finish before Visible and TransformMonthOpen
            ' are checked.
            Run.Pump()
            Assert.False(Run.Window.Visible)
            Assert.Equal(0, DendroTools.TransformMonthOpen)
        End Using
    End Sub

    <Fact>
    Public Sub EditSettingsRunsTheSettingsProgramAndRereadsItsFile()
        Using Run As New Driver("Nada", "PNG")
            ' The menu item starts the settings program from the install directory, so the built
            ' copy goes there first.
            File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DendroToolsSettings.exe"), IO.Path.Combine(Driver.Install, "DendroToolsSettings.exe"), True)
            Run.Start()
            ' Stands in for the user: once the settings program's window is up, its file is saved
            ' and the program is closed.
            Dim User As New Threading.Thread(
                Sub()
                    Dim Settings As Process = Nothing
                    ' Polls every 200 ms until a process's command line names the settings
                    ' program.
                    Do While Settings Is Nothing
                        Threading.Thread.Sleep(200)
                        Settings = Process.GetProcesses().FirstOrDefault(Function(P) CommandLine(P).Contains("DendroToolsSettings.exe"))
                    Loop
                    Threading.Thread.Sleep(2000)
                    File.WriteAllLines(Driver.SettingsFile, {Driver.Rscript, "GIF"})
                    ' Writing before the kill lets the main window find the new values when it
                    ' rereads the file.
                    Settings.Kill()
                End Sub) With {.IsBackground = True}
            ' A background thread cannot keep the test process alive if the settings program never
            ' appears.
            User.Start()
            Run.Window.SettingsToolStripMenuItem.PerformClick()
            Assert.Equal(Driver.Rscript, DendroTools.RScriptLocation)
            Assert.Equal(3, DendroTools.ImageDefault)
            Assert.DoesNotContain(Run.Messages, Function(Message) Message.Contains("cannot be adjusted"))
        End Using
    End Sub

    Private Shared Function CommandLine(ByVal running As Process) As String
        Try
            ' Each cmdline holds NUL-separated arguments, which Contains still searches; a process
            ' that has exited or cannot be read yields an empty result and is skipped.
            Return File.ReadAllText("/proc/" & running.Id & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
