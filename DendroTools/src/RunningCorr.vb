''' <summary>
''' Runs a running-correlation analysis through R and shows the results on the form. Text boxes and
''' file dialogs fill the private fields; the Run button checks them and starts a background worker.
''' The worker reads the tab-delimited input, writes the chosen years to a temporary data file,
''' copies a template R script with the window size put in, runs Rscript, then formats the R output
''' into the user's output file and a display string. The worker sets RunningCorr_Exception to 1 on
''' any handled failure. The completion handler reads that flag and any unhandled error to choose
''' the final status and to re-enable the buttons.
''' </summary>
Public Class RunningCorr

    ''' <summary>
    ''' Full path of the input file, set only by the input file dialog; the worker reads it again to
    ''' open the data.
    ''' </summary>
    Private InputData As String
    Private RunningCorr_RScriptFile As String
    Private RunningCorr_RDataFile As String
    Private RunningCorr_RRunScript As String
    Private RunningCorr_ROutput As String
    ''' <summary>
    ''' 1-based row holding the header line; the rows above it are skipped.
    ''' </summary>
    Private InputDataStartRow As Integer
    Private InputWindowSize As Integer
    Private InputDataStartYear As Integer
    Private InputDataEndYear As Integer
    Private OutputDataHeader As String
    ''' <summary>
    ''' Run outcome flag: 0 is success and 1 is failure. It is reset before each run, set by the
    ''' worker or the completion handler, and read in RunWorkerCompleted.
    ''' </summary>
    Private RunningCorr_Exception As Integer
    ''' <summary>
    ''' Text built on the worker thread that mirrors the output file, and shown only after a
    ''' successful run.
    ''' </summary>
    Private DisplayCorrelations As String

    ''' <summary>
    ''' Fills the client area with a diagonal gradient from DimGray at the top-left to Black at the
    ''' bottom-right; the brush is disposed after each paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim Background As New System.Drawing.Drawing2D.LinearGradientBrush( _
                    New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
                    Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(Background, Me.ClientRectangle)
        Background.Dispose()
    End Sub

    Private Sub RunningCorr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub

    Private Sub InputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileBrowse.Click

        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim input As New OpenFileDialog
        input.Title = "Select Input Data File"
        input.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Opens the dialog in the folder of the last chosen input file, if there is one.
        If InputFile.Text <> "" Then input.InitialDirectory = IO.Path.GetDirectoryName(InputData)

        If input.ShowDialog() = Windows.Forms.DialogResult.OK Then
            InputData = input.FileName
            InputFile.Text = InputData
            ' Puts the caret at the end so the file name at the end of a long path stays visible.
            InputFile.SelectionStart = InputFile.Text.Length
        End If

    End Sub

    Private Sub StartRow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartRow.TextChanged

        EntryError.SetError(StartRow, "")
        If StartRow.Text <> "" Then
            Try
                ' If the text won't convert, the field keeps its last valid value, and the error
                ' icon left in place marks the entry as bad.
                InputDataStartRow = CInt(StartRow.Text)
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click

        EntryError.SetError(OutputFile, "")
        Dim output As New SaveFileDialog
        output.Title = "Select Location and Enter Name for Output Data File"
        output.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Starts the save dialog in the folder of the previously chosen output file.
        If OutputFile.Text <> "" Then output.InitialDirectory = IO.Path.GetDirectoryName(RunningCorr_OutputData)

        If output.ShowDialog = Windows.Forms.DialogResult.OK Then
            RunningCorr_OutputData = output.FileName
            OutputFile.Text = RunningCorr_OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged

        EntryError.SetError(OutputHeader, "")
        ' Copied on every keystroke; the worker writes this as the first line of the output file.
        OutputDataHeader = OutputHeader.Text

    End Sub

    Private Sub StartYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartYear.TextChanged

        EntryError.SetError(StartYear, "")
        If StartYear.Text <> "" Then
            Try
                InputDataStartYear = CInt(StartYear.Text)
            Catch ex As Exception
                EntryError.SetError(StartYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub EndYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndYear.TextChanged

        EntryError.SetError(EndYear, "")
        If EndYear.Text <> "" Then
            Try
                InputDataEndYear = CInt(EndYear.Text)
            Catch ex As Exception
                EntryError.SetError(EndYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub WindowSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WindowSize.TextChanged

        EntryError.SetError(WindowSize, "")
        If WindowSize.Text <> "" Then
            Try
                InputWindowSize = CInt(WindowSize.Text)
            Catch ex As Exception
                EntryError.SetError(WindowSize, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub PlotButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlotButton.Click

        ' The RunningCorrFigOpen flag is set before the figure window opens, so clicking again
        ' while it is 1 opens no second window.
        If RunningCorrFigOpen = 0 Then

            RunningCorrFigOpen = 1
            Dim RunningCorrFigure As New RunningCorrFig
            RunningCorrFigure.MdiParent = MainParent
            RunningCorrFigure.Show()

        End If
    End Sub

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        ' No path to Rscript means the worker could not start R, so the run stops here.
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the specific location of the ""Rscript"" executable file has not been set.  You can set this location in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If

        If InputData = "" Then
            EntryError.SetError(InputFile, "Required input dataset missing.")
            Exit Sub
        End If

        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If

        If RunningCorr_OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If

        ' Plain string comparison, so two different spellings of the same path are not caught.
        If InputData = RunningCorr_OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        If StartYear.Text = "" Then
            EntryError.SetError(StartYear, "Required input data information missing.")
            Exit Sub
        End If
        ' A non-numeric year leaves the error set by StartYear_TextChanged in place, which stops
        ' the run here, even though the box is not empty.
        If EntryError.GetError(StartYear) <> "" Then Exit Sub

        If EndYear.Text = "" Then
            EntryError.SetError(EndYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(EndYear) <> "" Then Exit Sub

        If WindowSize.Text = "" Then
            EntryError.SetError(WindowSize, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(WindowSize) <> "" Then Exit Sub

        Try
            ' Opening and closing file number 1 at once only tests that the input can be read
            ' before the worker starts.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."
        OutputStatistics.Text = ""
        ' Cleared so that a failure flag from an earlier run doesn't carry over into the
        ' completion handler.
        RunningCorr_Exception = 0

        ' Both buttons stay disabled until RunWorkerCompleted, which keeps a second RunWorkerAsync
        ' from starting while the worker is busy.
        RunButton.Enabled = False
        PlotButton.Enabled = False

        BackgroundRun.RunWorkerAsync()


    End Sub

    ''' <summary>
    ''' Runs on the worker thread in five steps, reporting 20, 40, 60, 80 and 100 percent as
    ''' OutputFileNumber/5*100. Each handled error shows a message, sets the failure flag and
    ''' returns early; unhandled exceptions reach RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim InputDataOpen As System.IO.StreamReader
        Dim InputDataLine, DataLine() As String
        Dim i, j As Integer
        Dim InputLine, RunningInputHeader As String
        Dim Statistic As Double
        Dim col, OutputFileNumber As Integer

        Dim Header(2) As String

        OutputFileNumber = 0
        Dim TotalRunCount As Integer = 5
        Dim ProgressAmount As Integer

        'Dimension input data
        Dim RunningCorrInput(InputDataEndYear - InputDataStartYear, 2) As Double

        InputDataOpen = New System.IO.StreamReader(InputData)

        'Skip rows that are to be ignored (user selected).
        If InputDataStartRow <> 1 Then
            ' With a start row of 3, i runs from 0 to 1 and two lines are discarded, so the header
            ' is read from row 3.
            For i = 0 To InputDataStartRow - 2
                InputDataLine = InputDataOpen.ReadLine
            Next
        End If

        'Read header information
        Try
            InputDataLine = InputDataOpen.ReadLine
            ' Only the first three tab-separated fields are kept; a header with fewer fields
            ' throws and is reported as a start-row problem.
            DataLine = InputDataLine.Split(ControlChars.Tab)
            For col = 0 To 2
                Header(col) = DataLine(col)
            Next
        Catch ex As Exception
            Dim InputDataException As Exception
            InputDataException = ex
            MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            RunningCorr_Exception = 1
            InputDataOpen.Close()
            Exit Sub
        End Try

        'Read Year
        i = 0
        Dim CurrentYear As Integer = 0
        Try
            While InputDataOpen.Peek <> -1
                InputDataLine = InputDataOpen.ReadLine
                DataLine = InputDataLine.Split(ControlChars.Tab)
                ' The implicit conversion throws on a non-numeric year, and that goes to the catch
                ' below.
                CurrentYear = DataLine(0)
                ' Only rows inside the year range are stored, packed from index 0. For 1900 to
                ' 1950 the array has rows 0 to 50, so 51 years fit.
                If CurrentYear >= InputDataStartYear And CurrentYear <= InputDataEndYear Then
                    For col = 0 To 2
                        RunningCorrInput(i, col) = DataLine(col)
                    Next
                    i = i + 1
                End If
            End While
        Catch ex As Exception
            Dim InputDataException As Exception
            InputDataException = ex
            ' A year of 0 means no data line converted, so the message points to the start row;
            ' otherwise it names the last year that converted.
            If CurrentYear <> 0 Then
                MsgBox("Error reading the input data at or near the following Year:  " & CurrentYear & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If

            RunningCorr_Exception = 1
            InputDataOpen.Close()
            Exit Sub
        End Try

        InputDataOpen.Close()

        OutputFileNumber = OutputFileNumber + 1
        ProgressAmount = CInt(OutputFileNumber / TotalRunCount * 100)
        BackgroundRun.ReportProgress(ProgressAmount)

        'Write selected tab of the input file to new input file for R script.
        'The R script expects only two columns: Year, Ave.  It neglects the header/label in the first row.
        RunningCorr_RDataFile = DendroTools_RWorkingDirectory & "\RunningCorr_RData.txt"
        ' File number 1 is reused for every file in this method, so each FileOpen(1) needs the
        ' earlier FileClose(1) first.
        FileOpen(1, RunningCorr_RDataFile, OpenMode.Output)
        ' The temporary data file gets the three header fields and then three tab-separated
        ' columns per year.
        RunningInputHeader = Header(0) & ControlChars.Tab & Header(1) & ControlChars.Tab & Header(2)
        PrintLine(1, RunningInputHeader)
        j = 0
        ' One line is written for each year from start to end, whatever number of rows were
        ' matched; rows the input didn't fill keep the array's zero values.
        For i = InputDataStartYear To InputDataEndYear
            For col = 0 To 2
                If col = 0 Then
                    RunningInputHeader = RunningCorrInput(j, col)
                Else
                    RunningInputHeader = RunningInputHeader & ControlChars.Tab & RunningCorrInput(j, col)
                End If
            Next
            PrintLine(1, RunningInputHeader)
            j = j + 1
        Next
        FileClose(1)

        'Display runprogress
        OutputFileNumber = OutputFileNumber + 1
        ProgressAmount = CInt(OutputFileNumber / TotalRunCount * 100)
        BackgroundRun.ReportProgress(ProgressAmount)

        'Write R script to used to run R commands.
        RunningCorr_RScriptFile = DendroTools_Directory & "\RunningCorrelation.R"
        Dim RunningCorrScriptOpen As System.IO.StreamReader
        ' The template script is read from the program directory, and a copy is written to the R
        ' working directory.
        RunningCorrScriptOpen = New System.IO.StreamReader(RunningCorr_RScriptFile)

        'Write R commands used to run R script.
        RunningCorr_RRunScript = DendroTools_RWorkingDirectory & "\RunningCorr_RRunScript.R"
        FileOpen(1, RunningCorr_RRunScript, OpenMode.Output)

        'Skip to parameter to name the R output file
        For i = 1 To 9
            ' The first nine lines of the template are copied as they stand.
            InputLine = RunningCorrScriptOpen.ReadLine
            PrintLine(1, InputLine)
        Next

        ' The template's tenth line is read and dropped, and the corrwindow assignment takes its
        ' place; a window of 50 gives "corrwindow<-50".
        InputLine = RunningCorrScriptOpen.ReadLine
        PrintLine(1, "corrwindow<-" & InputWindowSize)

        'Write the rest of the script to the file
        While RunningCorrScriptOpen.Peek <> -1
            InputLine = RunningCorrScriptOpen.ReadLine
            PrintLine(1, InputLine)
        End While

        RunningCorrScriptOpen.Close()
        FileClose(1)

        OutputFileNumber = OutputFileNumber + 1
        ProgressAmount = CInt(OutputFileNumber / TotalRunCount * 100)
        BackgroundRun.ReportProgress(ProgressAmount)

        'Run the RunningCorrelation.R script.
        Dim RunProcess As New Process
        ' UseShellExecute must be False for CreateNoWindow to take effect. WaitForExit blocks the
        ' worker until R ends, and only reading R's output file later shows whether R succeeded.
        With RunProcess
            .StartInfo.FileName = RScriptLocation
            .StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
            ' The script path is quoted so that folders with spaces reach Rscript as one argument.
            .StartInfo.Arguments = """" & RunningCorr_RRunScript & """"
            .StartInfo.UseShellExecute = False
            .StartInfo.RedirectStandardOutput = False
            .StartInfo.CreateNoWindow = True
            .Start()
            .WaitForExit()
            .Dispose()
        End With

        OutputFileNumber = OutputFileNumber + 1
        ProgressAmount = CInt(OutputFileNumber / TotalRunCount * 100)
        BackgroundRun.ReportProgress(ProgressAmount)

        'Write the R script generated data to the output file selected by the user.
        Try
            ' Truncates or creates the user's output file; if it can't be opened, the run fails
            ' before any R output is read.
            FileOpen(1, RunningCorr_OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            RunningCorr_Exception = 1
            Exit Sub
        End Try

        'Write information to output summary
        PrintLine(1, "Analysis Start Year:" & ControlChars.Tab & InputDataStartYear)
        PrintLine(1, "Analysis End Year:" & ControlChars.Tab & InputDataEndYear)
        PrintLine(1, "Window Size (Years):" & ControlChars.Tab & InputWindowSize)
        PrintLine(1, "")

        ' Built alongside the file lines so the form shows the same summary the file holds.
        DisplayCorrelations = "Analysis Start Year:" & ControlChars.Tab & InputDataStartYear
        DisplayCorrelations = DisplayCorrelations & vbNewLine & "Analysis End Year:" & ControlChars.Tab & InputDataEndYear
        DisplayCorrelations = DisplayCorrelations & vbNewLine & "Window Size (Years):" & ControlChars.Tab & InputWindowSize
        DisplayCorrelations = DisplayCorrelations & vbNewLine

        Dim RunFunctionOpen As System.IO.StreamReader = Nothing
        Try
            'Write the R output
            RunningCorr_ROutput = DendroTools_RWorkingDirectory & "\RunningCorr_ROutData.txt"
            RunFunctionOpen = New System.IO.StreamReader(RunningCorr_ROutput)

            'Read in the header, don't print it (Reset to blank later).
            InputLine = RunFunctionOpen.ReadLine
            InputLine = RunFunctionOpen.ReadLine
            InputLine = RunFunctionOpen.ReadLine

            ' The three lines read above are R's own header lines; this line writes a fixed column
            ' header instead.
            PrintLine(1, "Year" & ControlChars.Tab & "Corr" & ControlChars.Tab & "P-Value   " & ControlChars.Tab & "95% Confidence")
            DisplayCorrelations = DisplayCorrelations & vbNewLine & "Year" & ControlChars.Tab & "Corr" & ControlChars.Tab & "P-Value   " & ControlChars.Tab & "95% Confidence"
            ' One R output line is read for each year in range. If R wrote fewer lines, ReadLine
            ' returns Nothing and Split throws, which the catch below reports.
            For i = InputDataStartYear To InputDataEndYear
                InputLine = RunFunctionOpen.ReadLine
                DataLine = InputLine.Split(ControlChars.Tab)
                ' Columns are year, correlation, p-value and a confidence value; lines whose
                ' correlation column equals -99 are left out of both the file and the display.
                If DataLine(1) <> -99 Then
                    InputLine = DataLine(0)
                    Statistic = CDbl(DataLine(1))
                    Statistic = Math.Round(Statistic, 4)
                    InputLine = InputLine & ControlChars.Tab & Statistic
                    Statistic = CDbl(DataLine(2))
                    Statistic = Math.Round(Statistic, 4)
                    ' A p-value under 0.00005 rounds to 0 and prints as "p < 0.0001"; 0.00006
                    ' rounds to 0.0001 and prints as "p = 0.0001".
                    If Statistic = 0 Then
                        InputLine = InputLine & ControlChars.Tab & "p < 0.0001"
                    Else
                        InputLine = InputLine & ControlChars.Tab & "p = " & Statistic
                    End If
                    Statistic = CDbl(DataLine(3))
                    Statistic = Math.Round(Statistic, 4)
                    InputLine = InputLine & ControlChars.Tab & Statistic
                    PrintLine(1, InputLine)
                    DisplayCorrelations = DisplayCorrelations & vbNewLine & InputLine
                End If
            Next
            RunFunctionOpen.Close()
        Catch ex As Exception
            Dim ROutputReadException As Exception
            ROutputReadException = ex
            MsgBox("Error reading output from R: " & ROutputReadException.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            RunningCorr_Exception = 1
            If RunFunctionOpen IsNot Nothing Then RunFunctionOpen.Close()
            ' Closes the user's output file opened as file number 1.
            FileClose(1)
            Exit Sub
        End Try


        FileClose(1)

        OutputFileNumber = OutputFileNumber + 1
        ProgressAmount = CInt(OutputFileNumber / TotalRunCount * 100)
        BackgroundRun.ReportProgress(ProgressAmount)

        'Delete the unneeded files
        System.IO.File.Delete(RunningCorr_RDataFile)
        System.IO.File.Delete(RunningCorr_RRunScript)
        System.IO.File.Delete(RunningCorr_ROutput)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' Runs on the UI thread, so the progress bar can be set directly.
        RunProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' An exception not caught inside DoWork arrives here, and it counts as a failure just like
        ' the flag.
        If e.Error IsNot Nothing Then
            MsgBox("Error during the run: " & e.Error.Message, MsgBoxStyle.Critical, "Dendro Tools")
            RunningCorr_Exception = 1
        End If
        ' Results and the Plot button are shown only when the flag is still 0.
        Select Case RunningCorr_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
                OutputStatistics.Text = DisplayCorrelations
                OutputStatistics.Focus()
                OutputStatistics.SelectionLength = 0
                PlotButton.Enabled = True
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
                PlotButton.Enabled = False
        End Select
        ' Re-enabled on either outcome, and the progress bar is reset for the next run.
        RunButton.Enabled = True
        RunProgress.Value = 0

    End Sub

    Private Sub RunningCorr_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Clears the RunningCorrOpen flag when this form closes.
        RunningCorrOpen = 0
    End Sub
End Class
