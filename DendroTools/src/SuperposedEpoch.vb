' Windows form that collects settings for a superposed epoch run, hands them to an external
' Rscript process, and formats what R writes back into a tab-delimited report shown on screen. The
' TextChanged handlers parse each numeric box into a field as the user types and mark bad entries,
' and RunButton_Click refuses to start while any mark or empty box remains. The background worker
' then copies the in-window rows of the input series to a temporary data file, writes a copy of
' the R template with the event years, lag and resample count substituted, runs Rscript, and
' rewrites R's lag and p-value table into the output file. The worker passes failure to
' RunWorkerCompleted through the SuperposedEpoch_Exception flag, and RunWorkerCompleted shows the
' report and re-enables the inputs.
Imports System.IO
Imports System.Drawing.Drawing2D

Public Class SuperposedEpoch

    Inherits Form

    ''' <summary>
    ''' Path chosen in the open dialog; also seeds the dialog's starting folder next time and is
    ''' compared against OutputData before a run.
    ''' </summary>
    Dim InputData As String
    Dim SuperposedEpoch_RScriptFile As String
    Dim SuperposedEpoch_RDataFile As String
    Dim SuperposedEpoch_RRunScript As String
    Dim SuperposedEpoch_ROutput As String
    Dim OutputData As String

    ''' <summary>
    ''' One-based line number of the header row in the input file; the worker discards the StartRow
    ''' - 1 lines above it.
    ''' </summary>
    Dim InputDataStartRow As Integer
    ''' <summary>
    ''' Filled in RunButton_Click from the EventYears box, one entry per line, with
    ''' InputEventYearsCount as its length; the worker reads it to build the R vector and the report
    ''' summary.
    ''' </summary>
    Dim InputEventYears() As Integer
    Dim InputEventYearsCount As Integer
    Dim OutputDataHeader As String
    ''' <summary>
    ''' Inclusive year window; only input rows whose first column falls in StartYear..EndYear reach
    ''' the R data file.
    ''' </summary>
    Dim StartYear As Integer
    Dim EndYear As Integer
    Dim LagYearsInput As Integer
    Dim ResamplesInput As Integer

    ''' <summary>
    ''' Run outcome passed between threads: 0 means success and 1 means failure. RunButton_Click
    ''' resets it, DoWork or the completion handler set it, and RunWorkerCompleted reads it.
    ''' </summary>
    Dim SuperposedEpoch_Exception As Integer

    'Create background that is shaded dimgray at top to black at bottom
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from the top-left corner (0,0) to the bottom-right corner
        ' of the client area, and a new brush is created and disposed on every paint.
        Dim myBrush As New LinearGradientBrush(New Point(0, 0),
                                               New Point(Me.ClientSize.Width, Me.ClientSize.Height),
                                               Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(myBrush, Me.ClientRectangle)
        myBrush.Dispose()
    End Sub

    Private Sub SuperposedEpoch_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' These defaults are replaced as soon as the matching box holds a parsable number; a run
        ' still requires both boxes to be non-empty.
        LagYearsInput = 5
        ResamplesInput = 1000
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub

    Private Sub InputFileBrowse_Click(sender As Object, e As EventArgs) Handles InputFileBrowse.Click

        'Reset error handling
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        'Prompts a user with a menu to locate an input data file
        Dim FileBrowser As New OpenFileDialog()
        FileBrowser.Title = "Select Input Data File"
        FileBrowser.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Opens the dialog in the folder of the previously chosen file, but only when the text box
        ' is not empty.
        If Not InputFile.Text = "" Then FileBrowser.InitialDirectory = Path.GetDirectoryName(InputData)
        If FileBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            InputData = FileBrowser.FileName
            InputFile.Text = InputData
            ' Moves the caret to the end so the file name, not the start of a long path, is
            ' visible.
            InputFile.SelectionStart = InputFile.Text.Length
        End If

    End Sub

    Private Sub StartRow_TextChanged(sender As Object, e As EventArgs) Handles StartRow.TextChanged

        'Reset error handling
        EntryError.SetError(StartRow, "")

        'Check to make certain that a integer is entered and entry is valid
        If Not StartRow.Text = "" Then
            Try
                ' CInt rounds decimal text, so "2.7" gives 3. When parsing fails the field keeps
                ' its last good value, and the error mark is what blocks a run.
                InputDataStartRow = CInt(StartRow.Text)
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Event years are parsed only when Run is clicked, so this handler only clears the previous
    ''' mark.
    ''' </summary>
    Private Sub EventYears_TextChanged(sender As Object, e As EventArgs) Handles EventYears.TextChanged

        'Reset error handling
        EntryError.SetError(EventYears, "")

    End Sub

    Private Sub OutputFileBrowse_Click(sender As Object, e As EventArgs) Handles OutputFileBrowse.Click

        'Reset error handling
        EntryError.SetError(OutputFile, "")

        'Prompts a user with a menu to locate an output data file
        Dim FileBrowser As New SaveFileDialog()
        FileBrowser.Title = "Select Location and Enter Name for Output Data File"
        FileBrowser.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If Not OutputFile.Text = "" Then FileBrowser.InitialDirectory = Path.GetDirectoryName(OutputData)
        If FileBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OutputData = FileBrowser.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(sender As Object, e As EventArgs) Handles OutputHeader.TextChanged

        'Reset error handling
        EntryError.SetError(OutputHeader, "")

        ' The header is copied on every keystroke and written as the first line of the output
        ' file.
        OutputDataHeader = OutputHeader.Text

    End Sub

    Private Sub AnalysisStartYear_TextChanged(sender As Object, e As EventArgs) Handles AnalysisStartYear.TextChanged

        'Reset error handling
        EntryError.SetError(AnalysisStartYear, "")

        'Check to make certain that a integer is entered and entry is valid
        If Not AnalysisStartYear.Text = "" Then
            Try
                StartYear = CInt(AnalysisStartYear.Text)
            Catch ex As Exception
                EntryError.SetError(AnalysisStartYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub AnalysisEndYear_TextChanged(sender As Object, e As EventArgs) Handles AnalysisEndYear.TextChanged

        'Reset error handling
        EntryError.SetError(AnalysisEndYear, "")

        'Check to make certain that a integer is entered and entry is valid
        If Not AnalysisEndYear.Text = "" Then
            Try
                EndYear = CInt(AnalysisEndYear.Text)
            Catch ex As Exception
                EntryError.SetError(AnalysisEndYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub LagYears_TextChanged(sender As Object, e As EventArgs) Handles LagYears.TextChanged

        'Reset error handling
        EntryError.SetError(LagYears, "")

        'Check to make certain that a integer is entered and entry is valid
        If Not LagYears.Text = "" Then
            Try
                ' Same pattern as the other numeric boxes: an empty box leaves the field
                ' unchanged, and RunButton_Click catches the emptiness separately.
                LagYearsInput = CInt(LagYears.Text)
            Catch ex As Exception
                EntryError.SetError(LagYears, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Resamples_TextChanged(sender As Object, e As EventArgs) Handles Resamples.TextChanged

        'Reset error handling
        EntryError.SetError(Resamples, "")

        'Check to make certain that a integer is entered and entry is valid
        If Not Resamples.Text = "" Then
            Try
                ResamplesInput = CInt(Resamples.Text)
            Catch ex As Exception
                EntryError.SetError(Resamples, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure marks one control (or shows one message)
    ''' and returns without starting the worker.
    ''' </summary>
    Private Sub RunButton_Click(sender As Object, e As EventArgs) Handles RunButton.Click

        Dim CountA As Integer

        'Stops a run if the location of Rscript has not been set in Settings
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the specific location of the " & Chr(34) & "Rscript" & Chr(34) & " executable file has not been set.  You can set this location in the " & Chr(34) & "Edit" & Chr(34) & " > " & Chr(34) & "Settings..." & Chr(34) & " menu.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If

        'Stops a run while a numeric box still holds text that could not be read
        If EntryError.GetError(StartRow) <> "" Or EntryError.GetError(AnalysisStartYear) <> "" Or EntryError.GetError(AnalysisEndYear) <> "" Or EntryError.GetError(LagYears) <> "" Or EntryError.GetError(Resamples) <> "" Then
            Exit Sub
        End If

        'Check for input entry issues
        If InputData = "" Then
            EntryError.SetError(InputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If
        If EventYears.Text = "" Then
            EntryError.SetError(EventYears, "Required input data information missing.")
            Exit Sub
        End If
        ' Lines counts every line, including an empty last one after a trailing newline. For
        ' example, "1816" newline "1883" newline gives three entries, and the empty third entry
        ' fails CInt and marks the box.
        InputEventYearsCount = EventYears.Lines.Length
        ReDim InputEventYears(InputEventYearsCount - 1)
        ' Always true at this point, because empty text returned above.
        If Not EventYears.Text = "" Then
            For CountA = 0 To InputEventYearsCount - 1
                Try
                    InputEventYears(CountA) = CInt(EventYears.Lines(CountA))
                    ' The start and end year boxes are checked for emptiness only further down, so
                    ' this comparison uses whatever values StartYear and EndYear last held.
                    If InputEventYears(CountA) < StartYear Then
                        MsgBox("The event year, " & InputEventYears(CountA) & ", occurs before the analysis start year.  Recheck the start year and event year.", MsgBoxStyle.Critical, "Dendro Tools")
                        Exit Sub
                    End If
                    If InputEventYears(CountA) > EndYear Then
                        MsgBox("The event year, " & InputEventYears(CountA) & ", occurs after the analysis end year.  Recheck the end year and event year.", MsgBoxStyle.Critical, "Dendro Tools")
                        Exit Sub
                    End If
                Catch ex As Exception
                    EntryError.SetError(EventYears, "Numerical values are the only valid characters.")
                    Exit Sub
                End Try
            Next
        End If

        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        ' Compares the two path strings exactly as chosen in the dialogs.
        If InputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        If AnalysisStartYear.Text = "" Then
            EntryError.SetError(AnalysisStartYear, "Required input data information missing.")
            Exit Sub
        End If
        If AnalysisEndYear.Text = "" Then
            EntryError.SetError(AnalysisEndYear, "Required input data information missing.")
            Exit Sub
        End If
        If LagYears.Text = "" Then
            EntryError.SetError(LagYears, "Required input data information missing.")
            Exit Sub
        End If
        If Resamples.Text = "" Then
            EntryError.SetError(Resamples, "Required input data information missing.")
            Exit Sub
        End If

        'Check to see if the data can be opened here (and closed) before resorting to background worker.
        Try
            ' This test uses VB file number 1, and the worker reuses number 1 for each file in
            ' turn, so only one such file may be open at a time.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try


        'Run the program in the background
        StatusLabel.Text = "Status:  Running..."

        ' Inputs are disabled so that the fields the worker reads cannot change mid-run. The
        ' disabled button also prevents RunWorkerAsync from being called again while the worker is
        ' busy, which would throw.
        SuperposedEpoch_Exception = 0
        RunButton.Enabled = False
        SetInputsEnabled(False)
        OutputSEA.Text = ""
        BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Four stages (data file, R script, R run, report), each followed by a progress report:
    ''' 1/4*100 = 25, then 50, 75 and 100.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim CountA As Integer
        Dim CountB As Integer
        Dim InputString() As String
        Dim InputLine As String
        Dim OutputTString As Integer
        Dim OutputTStatistic As Double
        Dim InputValue As Double
        Dim OutputLine As String
        Dim OutputValues(1) As String
        Dim ProgressPercentage As Integer
        Dim Year As Integer


        'Build the R data file
        Dim DendrochronologyData As New StreamReader(InputData)
        Dim ProgressPercentageCount As Integer = 0
        Dim ProgressPercentageSteps As Integer = 4
        If Not InputDataStartRow = 1 Then
            ' Reads and discards StartRow - 1 lines; with StartRow 3 the loop runs for CountB 0
            ' and 1.
            For CountB = 0 To InputDataStartRow - 2
                InputLine = DendrochronologyData.ReadLine
            Next
        End If

        SuperposedEpoch_RDataFile = DendroTools_RWorkingDirectory & "\SuperposedEpoch_RData.txt"
        FileOpen(1, SuperposedEpoch_RDataFile, OpenMode.Output)
        Try
            ' The header must have at least two tab-separated columns. A missing line (Nothing at
            ' end of file) or a single column throws here and is reported as a header error.
            InputLine = DendrochronologyData.ReadLine
            InputString = InputLine.Split(Chr(9))
            OutputValues(0) = "Year"
            OutputValues(1) = InputString(1)
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            SuperposedEpoch_Exception = 1
            FileClose(1)
            DendrochronologyData.Close()
            Exit Sub
        End Try

        ' The header is copied unchanged as the first line of the R data file.
        PrintLine(1, InputLine)
        Year = 0
        Try
            ' Each row must have a year in column one, even outside the window. In-window rows
            ' must also have a numeric second column and are copied whole. For example, with 1800
            ' to 1900, "1799<tab>0.95" is parsed and dropped.
            Do While DendrochronologyData.Peek <> -1
                InputLine = DendrochronologyData.ReadLine
                InputString = InputLine.Split(Chr(9))
                Year = CInt(InputString(0))
                If Year >= StartYear And Year <= EndYear Then
                    InputValue = CDbl(InputString(1))
                    PrintLine(1, InputLine)
                End If
            Loop
        Catch ex As Exception
            ' Year is still 0 (Nothing for Integer) until the first data row's year parses, so an
            ' early failure gets the header message. Later failures report the year of the failing
            ' row, or the previous row's year if the year itself did not parse.
            If Not Year = Nothing Then
                MsgBox("Error reading the time series data at or near the following Year:  " & Year & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the time series data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If

            SuperposedEpoch_Exception = 1
            FileClose(1)
            DendrochronologyData.Close()
            Exit Sub
        End Try

        DendrochronologyData.Close()
        FileClose(1)

        ProgressPercentageCount = ProgressPercentageCount + 1
        ProgressPercentage = CInt(ProgressPercentageCount / ProgressPercentageSteps * 100)
        BackgroundRun.ReportProgress(ProgressPercentage)

        'Copy the R script file to a temporary file where the necessary input variables are set.

        'Copy the R script file
        SuperposedEpoch_RScriptFile = DendroTools_Directory & "\SuperposedEpoch.R"
        ' The template is read from the program directory; if it cannot be opened, the exception
        ' leaves DoWork and surfaces in RunWorkerCompleted as e.Error.
        Dim SuperposedEpoch_RScript As New StreamReader(SuperposedEpoch_RScriptFile)

        SuperposedEpoch_RRunScript = DendroTools_RWorkingDirectory & "\SuperposedEpoch_RRunScript.R"
        FileOpen(1, SuperposedEpoch_RRunScript, OpenMode.Output)

        'Write the first nine lines from the source R file since they don't require changing.
        For CountA = 1 To 9
            InputLine = SuperposedEpoch_RScript.ReadLine
            PrintLine(1, InputLine)
        Next

        'Insert the event years line into the R Script, which is line ten in the (current March 2013) script.
        InputLine = SuperposedEpoch_RScript.ReadLine
        ' The count is at least 1 because an empty box blocked the run. For example, years 1816,
        ' 1883 and 1912 give eventyears<-c(1816, 1883, 1912).
        For CountA = 0 To InputEventYearsCount - 1
            If CountA = 0 Then
                OutputLine = "eventyears<-c(" & InputEventYears(CountA)
            Else
                OutputLine = OutputLine & ", " & InputEventYears(CountA)
            End If
        Next
        OutputLine = OutputLine & ")"
        PrintLine(1, OutputLine)

        'Insert the lagyears line into the R Script, which is line eleven in the (current March 2013) script.
        SuperposedEpoch_RScript.ReadLine()
        PrintLine(1, "lagyears<-" & LagYearsInput)

        'Insert the resamples line into the R Script, which is line twelve in the (current March 2013) script.
        SuperposedEpoch_RScript.ReadLine()
        PrintLine(1, "resamplecount<-" & ResamplesInput)

        'Lastly, write all other variables without change to the R script.
        Do While SuperposedEpoch_RScript.Peek <> -1
            InputLine = SuperposedEpoch_RScript.ReadLine
            PrintLine(1, InputLine)
        Loop

        'Close the R script file and the copy written to.
        SuperposedEpoch_RScript.Close()
        FileClose(1)

        ProgressPercentageCount = ProgressPercentageCount + 1
        ProgressPercentage = CInt(ProgressPercentageCount / ProgressPercentageSteps * 100)
        BackgroundRun.ReportProgress(ProgressPercentage)

        'Run R script 
        Dim CallR As New System.Diagnostics.Process()
        ' The script path is quoted so that a working directory containing spaces stays one
        ' argument. No shell or window is used, and output is not captured.
        CallR.StartInfo.FileName = RScriptLocation
        CallR.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        CallR.StartInfo.Arguments = Chr(34) & SuperposedEpoch_RRunScript & Chr(34)
        CallR.StartInfo.UseShellExecute = False
        CallR.StartInfo.RedirectStandardOutput = False
        CallR.StartInfo.CreateNoWindow = True
        CallR.Start()
        ' Blocks only the worker thread. The exit code is not examined, so the R run's success is
        ' judged solely by reading its output file below.
        CallR.WaitForExit()
        CallR.Dispose()

        ProgressPercentageCount = ProgressPercentageCount + 1
        ProgressPercentage = CInt(ProgressPercentageCount / ProgressPercentageSteps * 100)
        BackgroundRun.ReportProgress(ProgressPercentage)

        'Write to the initial header to the output data file.
        Try
            ' OpenMode.Output creates or overwrites the file, and it fails here if another program
            ' holds it open.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            SuperposedEpoch_Exception = 1
            Exit Sub
        End Try
        PrintLine(1, "Analysis Start Year:" & Chr(9) & StartYear)
        PrintLine(1, "Analysis End Year:" & Chr(9) & EndYear)
        ' Event years are listed in the order they were typed, separated by commas.
        For CountA = 0 To InputEventYearsCount - 1
            If CountA = 0 Then
                OutputLine = CStr(InputEventYears(CountA))
            Else
                OutputLine = OutputLine & ", " & InputEventYears(CountA)
            End If
        Next
        PrintLine(1, "Event Years Analyzed:" & Chr(9) & OutputLine)
        PrintLine(1, "")
        PrintLine(1, "Year" & Chr(9) & "P-Value")

        'Open R output file and print to the output data file.
        Dim SuperposedEpoch_ROut As StreamReader = Nothing
        Try
            ' Read from the R working directory after Rscript exits. The first three lines are
            ' skipped, and each remaining line must be a tab-separated integer lag followed by a
            ' number. A missing file or a malformed line lands in the Catch below.
            SuperposedEpoch_ROutput = DendroTools_RWorkingDirectory & "\SuperposedEpoch_ROut.txt"
            SuperposedEpoch_ROut = New StreamReader(SuperposedEpoch_ROutput)
            SuperposedEpoch_ROut.ReadLine()
            SuperposedEpoch_ROut.ReadLine()
            SuperposedEpoch_ROut.ReadLine()
            Do While SuperposedEpoch_ROut.Peek <> -1
                InputLine = SuperposedEpoch_ROut.ReadLine
                InputString = InputLine.Split(Chr(9))
                OutputTString = CInt(InputString(0))
                OutputTStatistic = CDbl(InputString(1))

                ' The lag label carries its own sign when negative: -2 gives "t-2", 0 gives "t",
                ' and 3 gives "t+3".
                If OutputTString < 0 Then OutputLine = "t" & OutputTString
                If OutputTString = 0 Then OutputLine = "t"
                If OutputTString > 0 Then OutputLine = "t+" & OutputTString
                ' A value of exactly 0 is printed as "p < 0.001"; any other value is printed as
                ' converted, for example "p = 0.042".
                If OutputTStatistic = 0 Then
                    OutputLine = OutputLine & Chr(9) & "p < 0.001"
                Else
                    OutputLine = OutputLine & Chr(9) & "p = " & OutputTStatistic
                End If

                PrintLine(1, OutputLine)
            Loop
            SuperposedEpoch_ROut.Close()
        Catch ex As Exception
            MsgBox("Error reading output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the " & Chr(34) & "Current Version Status" & Chr(34) & " link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            SuperposedEpoch_Exception = 1
            If SuperposedEpoch_ROut IsNot Nothing Then SuperposedEpoch_ROut.Close()
            FileClose(1)
            Exit Sub
        End Try
        FileClose(1)

        ProgressPercentageCount = ProgressPercentageCount + 1
        ProgressPercentage = CInt(ProgressPercentageCount / ProgressPercentageSteps * 100)
        BackgroundRun.ReportProgress(ProgressPercentage)


        'Delete the temporary files
        File.Delete(SuperposedEpoch_RDataFile)
        File.Delete(SuperposedEpoch_RRunScript)
        File.Delete(SuperposedEpoch_ROutput)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' Runs on the UI thread with the values 25, 50, 75 and 100 from DoWork.
        RunProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' e.Error holds an exception that escaped DoWork's own Try blocks, such as the template
        ' failing to open or Rscript failing to start.
        If e.Error IsNot Nothing Then
            MsgBox("Error running the analysis: " & e.Error.Message, MsgBoxStyle.Critical, "Dendro Tools")
            SuperposedEpoch_Exception = 1
        End If

        Select Case SuperposedEpoch_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
                ' Reads back the output file just written. The first two lines (the user's header
                ' and a blank line) are skipped, so the display starts at the analysis start year
                ' line.
                Dim OutputDataFile As New StreamReader(OutputData)
                OutputDataFile.ReadLine()
                OutputDataFile.ReadLine()
                OutputSEA.Text = OutputDataFile.ReadLine()
                Do While OutputDataFile.Peek <> -1
                    OutputSEA.Text = OutputSEA.Text & vbCrLf & OutputDataFile.ReadLine()
                Loop
                OutputDataFile.Close()

                ' Focusing the box and zeroing the selection leaves the report unselected.
                OutputSEA.Focus()
                OutputSEA.SelectionLength = 0
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select

        ' Inputs are restored after both success and failure, and the progress bar is reset for
        ' the next run.
        RunButton.Enabled = True
        SetInputsEnabled(True)
        RunProgress.Value = 0

    End Sub

    ''' <summary>
    ''' Toggles every input control except RunButton, which the callers switch separately.
    ''' </summary>
    Private Sub SetInputsEnabled(ByVal Value As Boolean)
        InputFileBrowse.Enabled = Value
        OutputFileBrowse.Enabled = Value
        StartRow.Enabled = Value
        EventYears.Enabled = Value
        OutputHeader.Enabled = Value
        AnalysisStartYear.Enabled = Value
        AnalysisEndYear.Enabled = Value
        LagYears.Enabled = Value
        Resamples.Enabled = Value
    End Sub

    Private Sub SuperposedEpoch_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        ' Clears the shared SuperposedEpochOpen value to 0 when this form closes.
        SuperposedEpochOpen = 0

    End Sub

End Class
