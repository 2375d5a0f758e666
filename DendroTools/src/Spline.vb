' Collects an input data file, a header row, a value column, a list of spline lengths and an
' output path, then fits the splines by running an external Rscript in the background.
' RunButton_Click validates every entry, using the ErrorProvider text left by the TextChanged
' handlers as the record of earlier parse failures, and hands the output path to BackgroundRun.
' The worker reads year/value pairs, writes them to a tab-delimited file in the R working
' directory, builds a run script from the Spline.R template with the spline lengths spliced in,
' runs Rscript, and merges its results with the original rows into the output file. Progress is
' reported in fifths, and Spline_Exception carries success or failure from the worker to
' RunWorkerCompleted.
Option Explicit On
Imports System.IO

Public Class Spline
    ''' <summary>
    ''' InputData is the chosen input path; the three R paths are built by the worker and reused at
    ''' its end to delete the temporary files.
    ''' </summary>
    Private InputData, Spline_RScriptFile, Spline_RDataFile, Spline_RRunScript, Spline_ROutput As String
    ''' <summary>
    ''' InputDataStartRow and InputColumn are 1-based, as typed by the user; InputSplines holds one
    ''' parsed spline length per line of NYearSplines.
    ''' </summary>
    Private InputDataStartRow, InputColumn, InputSplines() As Integer
    ''' <summary>
    ''' Spline_Exception is 0 for success and 1 for failure; it is reset before each run and read in
    ''' RunWorkerCompleted.
    ''' </summary>
    Private InputSplinesCount, Spline_Exception As Integer
    Private OutputDataHeader As String
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        ' The gradient runs diagonally from the top-left corner (dim gray) to the bottom-right
        ' corner (black) of the client area.
        Dim MyBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.DimGray, Color.Black)

        e.Graphics.FillRectangle(MyBrush, Me.ClientRectangle)
        ' The brush holds a GDI+ handle, so it is released on every paint rather than left for the
        ' garbage collector.
        MyBrush.Dispose()

    End Sub
    Private Sub Spline_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub
    Private Sub InputFileBrowse_Click(sender As System.Object, e As System.EventArgs) Handles InputFileBrowse.Click

        EntryError.SetError(InputFile, "")

        ' The output error is cleared too, because the "same file" error raised in RunButton_Click
        ' is attached to OutputFile and may be caused by the input choice.
        EntryError.SetError(OutputFile, "")

        Dim InputFileBrowse_OpenFile As OpenFileDialog = New OpenFileDialog

        InputFileBrowse_OpenFile.Title = "Select Input Data File"

        InputFileBrowse_OpenFile.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"


        If InputFile.Text <> "" Then

            ' Reopens the dialog in the folder of the last chosen input file.
            InputFileBrowse_OpenFile.InitialDirectory = Path.GetDirectoryName(InputData)

        End If
        If InputFileBrowse_OpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then

            InputData = InputFileBrowse_OpenFile.FileName

            InputFile.Text = InputData

            ' Moves the caret to the end so the file name, not the start of a long path, stays
            ' visible in the box.
            InputFile.SelectionStart = InputFile.Text.Length

        End If
    End Sub
    Private Sub StartRow_TextChanged(sender As System.Object, e As System.EventArgs) Handles StartRow.TextChanged
        EntryError.SetError(StartRow, "")

        If StartRow.Text <> "" Then
            Try
                ' A parse failure leaves the previous InputDataStartRow in place; the error text
                ' set below is what RunButton_Click checks to refuse the run.
                InputDataStartRow = CInt(StartRow.Text)
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")

                Exit Sub
            End Try

        End If


    End Sub
    Private Sub Column_TextChanged(sender As System.Object, e As System.EventArgs) Handles Column.TextChanged

        EntryError.SetError(Column, "")

        If Column.Text <> "" Then
            Try
                InputColumn = CInt(Column.Text)
            Catch ex As Exception
                EntryError.SetError(Column, "Numerical values are the only valid characters.")
                Exit Sub
            End Try

        End If
    End Sub
    Private Sub NYearSplines_TextChanged(sender As System.Object, e As System.EventArgs) Handles NYearSplines.TextChanged

        ' Only clears the error; the lines are parsed into numbers later, in RunButton_Click.
        EntryError.SetError(NYearSplines, "")

    End Sub
    Private Sub OutputFileBrowse_Click(sender As System.Object, e As System.EventArgs) Handles OutputFileBrowse.Click

        ' Spline_OutputData itself is not declared on this form; it is shared state read again by
        ' RunButton_Click.
        EntryError.SetError(OutputFile, "")

        Dim OutputFileBrowse_OpenFile As SaveFileDialog = New SaveFileDialog

        OutputFileBrowse_OpenFile.Title = "Select Location and Enter Name for Output Data File"

        OutputFileBrowse_OpenFile.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"


        If OutputFile.Text <> "" Then

            OutputFileBrowse_OpenFile.InitialDirectory = Path.GetDirectoryName(Spline_OutputData)

        End If
        If OutputFileBrowse_OpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Spline_OutputData = OutputFileBrowse_OpenFile.FileName

            OutputFile.Text = Spline_OutputData

            OutputFile.SelectionStart = OutputFile.Text.Length

        End If

    End Sub
    Private Sub OutputHeader_TextChanged(sender As System.Object, e As System.EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")

        ' Kept in a field so the background worker can write it without touching the control.
        OutputDataHeader = OutputHeader.Text


    End Sub
    Private Sub RunButton_Click(sender As System.Object, e As System.EventArgs) Handles RunButton.Click

        Dim InputDataCheckNum As Integer
        ' Checks run in order and stop at the first problem, so only one ErrorProvider message is
        ' shown at a time.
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
        ' A non-empty error here means the last edit of StartRow failed CInt in
        ' StartRow_TextChanged.
        If EntryError.GetError(StartRow) <> "" Then Exit Sub

        If Column.Text = "" Then
            EntryError.SetError(Column, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Column) <> "" Then Exit Sub

        If NYearSplines.Text = "" Then
            EntryError.SetError(NYearSplines, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(NYearSplines) <> "" Then Exit Sub


        ' Each line of the multiline box is one spline length; a trailing empty line also counts
        ' and then fails CInt below.
        InputSplinesCount = NYearSplines.Lines.Length

        ReDim InputSplines(InputSplinesCount - 1)


        If NYearSplines.Text <> "" Then

            For InputDataCheckNum = 0 To InputSplinesCount - 1

                Try
                    ' For example, lines "32" and "100" give InputSplines = {32, 100} and
                    ' InputSplinesCount = 2.
                    InputSplines(InputDataCheckNum) = CInt(NYearSplines.Lines(InputDataCheckNum))
                Catch ex As Exception
                    EntryError.SetError(NYearSplines, "Numerical values are the only valid characters.")
                    Exit Sub
                End Try

            Next

        End If



        If Spline_OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If

        ' This is a plain string comparison, so the same file reached through a different path
        ' text is not caught.
        If InputData = Spline_OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If


        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        Try
            ' Opening and at once closing the input file confirms it can be read before any
            ' background work starts.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try


        StatusLabel.Text = "Status:  Running..."

        'initialize Spline_Exception flag
        Spline_Exception = 0


        'disable Run Button
        RunButton.Enabled = False

        'run background worker to do all sorts of stuff
        BackgroundRun.RunWorkerAsync(Spline_OutputData)

    End Sub
    Private Sub BackgroundRun_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim InputDataAll() As String
        Dim InputDataColumns(1) As String
        Dim LoopVar, DataValueCount, InputDataFileYear(), k, RunCount, RunStatus As Integer
        Dim InputDataFileValue() As Double
        Dim InputDataEachLine As String
        Dim DataStart, TotalCount As Integer
        Dim Commands, CommandsSing As String
        Dim InputDataRFile, SplineRFile, SplineRDataFile As StreamReader
        Dim RProcess As Process

        InputDataRFile = New StreamReader(InputData)

        RunCount = 0
        RunStatus = 5

        ' With a start row of 3, k runs 0 to 1 and discards two lines, so the third line is read
        ' as the header.
        If InputDataStartRow <> 1 Then
            For k = 0 To InputDataStartRow - 2
                InputDataEachLine = InputDataRFile.ReadLine()
            Next
        End If

        Try
            InputDataEachLine = InputDataRFile.ReadLine

            InputDataAll = InputDataEachLine.Split(CChar(vbTab))

            InputDataColumns(0) = InputDataAll(0)
            ' Column 0 is always taken as the year; InputColumn is 1-based, so column 3 is index
            ' 2.
            InputDataColumns(1) = InputDataAll(InputColumn - 1)
        Catch ex As Exception

            MsgBox("Error reading the input data near the header.  Make sure the data start row and column number are correct.", MsgBoxStyle.Critical, "Dendro Tools")

            Spline_Exception = 1

            InputDataRFile.Close()

            Exit Sub
        End Try


        DataValueCount = 0
        Dim ReportReadingError As Integer = 0

        Try
            Do While InputDataRFile.Peek <> -1

                InputDataEachLine = InputDataRFile.ReadLine

                InputDataAll = InputDataEachLine.Split(CChar(vbTab))
                ' Both arrays grow by one per data line, keeping index k of years and values on
                ' the same row.
                ReDim Preserve InputDataFileYear(DataValueCount), InputDataFileValue(DataValueCount)

                ' Holds the year of the current line, or of the last good one if this line's year
                ' fails, so the message below can name where reading stopped; 0 means no data
                ' line's year was parsed yet.
                ReportReadingError = CInt(InputDataAll(0))

                InputDataFileYear(DataValueCount) = CInt(InputDataAll(0))
                InputDataFileValue(DataValueCount) = CDbl(InputDataAll(InputColumn - 1))

                DataValueCount = DataValueCount + 1

            Loop
        Catch ex As Exception
            If ReportReadingError <> 0 Then
                MsgBox("Error reading the input data at or near the following Year:  " & ReportReadingError & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the data start row and column number are correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If

            Spline_Exception = 1

            InputDataRFile.Close()

            Exit Sub
        End Try

        ' TotalCount is the last valid index; with no data lines it is -1 and the loops over rows
        ' do nothing.
        TotalCount = DataValueCount - 1

        InputDataRFile.Close()

        RunCount = RunCount + 1

        ' RunCount steps 1 to 5, giving 20, 40, 60, 80 and 100 percent.
        RunStatus = CInt(RunCount / 5 * 100)

        BackgroundRun.ReportProgress(RunStatus)

        Spline_RDataFile = DendroTools_RWorkingDirectory & "\Spline_RData.txt"


        FileOpen(1, Spline_RDataFile, OpenMode.Output)

        DataStart = 0

        ' Joins the two header names with a tab, making the first line of the R data file, for
        ' example "Year<TAB>Width".
        Do
            If DataStart = 0 Then

                CommandsSing = InputDataColumns(DataStart)


            Else

                CommandsSing = CommandsSing & vbTab & InputDataColumns(DataStart)


            End If

            DataStart = DataStart + 1
        Loop Until DataStart = 2

        PrintLine(1, CommandsSing)

        For DataStart = 0 To TotalCount

            ' Rows whose value is -99 are left out of the R input; the merge below relies on this
            ' to line R's rows up with the input rows.
            If InputDataFileValue(DataStart) <> -99 Then

                PrintLine(1, CStr(InputDataFileYear(DataStart)) & vbTab & CStr(InputDataFileValue(DataStart)))

            End If

        Next

        FileClose(1)
        RunCount = RunCount + 1

        RunStatus = CInt(RunCount / 5 * 100)

        BackgroundRun.ReportProgress(RunStatus)
        Spline_RScriptFile = DendroTools_Directory & "\Spline.R"

        SplineRFile = New StreamReader(Spline_RScriptFile)

        Spline_RRunScript = DendroTools_RWorkingDirectory & "\Spline_RRunScript.R"

        FileOpen(1, Spline_RRunScript, OpenMode.Output)

        ' The first nine lines of the Spline.R template are copied unchanged.
        For DataValueCount = 1 To 9

            InputDataEachLine = SplineRFile.ReadLine()
            PrintLine(1, InputDataEachLine)

        Next

        InputDataEachLine = SplineRFile.ReadLine()

        PrintLine(1, "splines<-" & CStr(InputSplinesCount))

        InputDataEachLine = SplineRFile.ReadLine()


        For DataValueCount = 0 To InputSplinesCount - 1
            If DataValueCount = 0 Then
                Commands = "n_year<-c(" & InputSplines(DataValueCount)
            Else
                Commands = Commands & ", " & InputSplines(DataValueCount)

            End If

        Next

        Commands = Commands & ")"

        PrintLine(1, Commands)

        Do While SplineRFile.Peek <> -1
            InputDataEachLine = SplineRFile.ReadLine()
            PrintLine(1, InputDataEachLine)

        Loop

        SplineRFile.Close()


        FileClose(1)

        RunCount = RunCount + 1

        RunStatus = CInt(RunCount / 5 * 100)

        BackgroundRun.ReportProgress(RunStatus)


        RProcess = New Process

        RProcess.StartInfo.FileName = RScriptLocation
        RProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        RProcess.StartInfo.Arguments = """" & Spline_RRunScript & """"
        ' UseShellExecute must be False for CreateNoWindow to take effect when starting the
        ' process directly.
        RProcess.StartInfo.UseShellExecute = False
        RProcess.StartInfo.RedirectStandardOutput = False
        RProcess.StartInfo.CreateNoWindow = True

        RProcess.Start()
        ' Blocks the worker thread, not the UI, until Rscript ends; its exit code is not checked,
        ' so a failed R run shows up only when its output is read.
        RProcess.WaitForExit()
        RProcess.Dispose()

        RunCount = RunCount + 1

        RunStatus = CInt(RunCount / 5 * 100)

        BackgroundRun.ReportProgress(RunStatus)


        Try

            FileOpen(1, CStr(e.Argument), OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Spline_Exception = 1
            Exit Sub
        End Try


        Try
            Spline_ROutput = DendroTools_RWorkingDirectory & "\Spline_ROut.txt"

            SplineRDataFile = New StreamReader(Spline_ROutput)

            ' The first two lines of R's output are skipped; the third is written after the value
            ' column's name as the mean.
            InputDataEachLine = SplineRDataFile.ReadLine()

            InputDataEachLine = SplineRDataFile.ReadLine()

            InputDataEachLine = SplineRDataFile.ReadLine()

            PrintLine(1, InputDataColumns(1) & " Mean " & vbTab & InputDataEachLine)
            PrintLine(1, "")
            ' Output header: year name, value name, then one "<n>-Year" column per spline, for
            ' example "Year<TAB>Width<TAB>32-Year<TAB>100-Year".
            Commands = InputDataColumns(0) & vbTab & InputDataColumns(1)

            For k = 0 To InputSplinesCount - 1
                Commands = Commands & vbTab & InputSplines(k) & "-Year"

            Next


            PrintLine(1, Commands)

            ' One more line of R output is read and discarded before the data rows start.
            InputDataEachLine = SplineRDataFile.ReadLine()

            For k = 0 To TotalCount


                Commands = CStr(InputDataFileYear(k)) & vbTab & CStr(InputDataFileValue(k))

                ' An R row is consumed only for non -99 values, matching the rows written to the R
                ' data file; field 0 of each R row is skipped and fields 1 to N hold the spline
                ' values.
                If InputDataFileValue(k) <> -99 Then

                    InputDataEachLine = SplineRDataFile.ReadLine()

                    InputDataAll = InputDataEachLine.Split(CChar(vbTab))

                    For LoopVar = 0 To InputSplinesCount - 1

                        Commands = Commands & vbTab & InputDataAll(LoopVar + 1)

                    Next
                Else

                    For LoopVar = 0 To InputSplinesCount - 1
                        ' Rows excluded from R get -99 in every spline column, so the output keeps
                        ' one row per input row.
                        Commands = Commands & vbTab & "-99"
                    Next

                End If

                PrintLine(1, Commands)

            Next

            SplineRDataFile.Close()


        Catch ex As Exception

            MsgBox("Error reading output from R: " & ex.Message & vbCrLf & _
                   "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  " & _
                   "If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            Spline_Exception = 1
            FileClose(1)
            If SplineRDataFile IsNot Nothing Then SplineRDataFile.Close()

            Exit Sub

        End Try

        FileClose(1)

        RunCount = RunCount + 1

        RunStatus = CInt(RunCount / 5 * 100)

        BackgroundRun.ReportProgress(RunStatus)

        ' The three temporary R files are removed only when the whole run gets this far; a failure
        ' leaves them in the working directory.
        File.Delete(Spline_RDataFile)
        File.Delete(Spline_RRunScript)
        File.Delete(Spline_ROutput)


    End Sub
    Private Sub BackgroundRun_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        RunProgress.Value = e.ProgressPercentage

    End Sub
    Private Sub BackgroundRun_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' An exception that escaped DoWork is treated as a failure alongside the flag the worker
        ' sets itself.
        If e.Error IsNot Nothing Then Spline_Exception = 1
        Select Case Spline_Exception
            Case 0

                StatusLabel.Text = "Status:  Run Completed Successfully"

                ' SplineFigOpen keeps at most one SplineFig window open; it is set before the
                ' window is shown as an MDI child of MainParent.
                If SplineFigOpen = 0 Then

                    SplineFigOpen = 1

                    Dim ViewSplineFig As New SplineFig
                    ViewSplineFig.MdiParent = MainParent
                    ViewSplineFig.Show()

                End If

            Case 1

                StatusLabel.Text = "Status:  Run Failed"

        End Select
        ' Re-enabling the button and zeroing the bar happen for both outcomes, so a new run can
        ' start.
        RunButton.Enabled = True
        RunProgress.Value = 0
    End Sub
    Private Sub Spline_Closed(sender As System.Object, e As System.EventArgs) Handles MyBase.Closed
        ' Resets the shared flag so this form can be opened again.
        SplineOpen = 0
    End Sub

End Class
