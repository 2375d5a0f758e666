' Windows form that builds a 2x2 or 4x4 contingency table from two columns of a tab-delimited file
' over a chosen year range, by running an R script through Rscript. Change handlers copy each
' entry into form fields, converting the numeric ones and flagging bad text; the run button checks
' those fields and flags, then starts a BackgroundWorker that reads only the fields, never the
' controls. DoWork writes the selected rows to a temporary R data file and copies the R template
' with a line set for the table type. It then runs Rscript and waits, and reads R's output by
' fixed line positions into the chosen output file. Progress is reported in four steps, and the
' completion handler uses ContingencyTable_Exception to either show the saved output in the form
' or report failure. Every FileOpen uses file number 1, so each file written must be closed before
' the next is opened.
Imports System.ComponentModel
Imports System.Environment
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class ContingencyTable

    'Form variables
    Private InputData As String
    ''' <summary>
    ''' Full path of the output file, set only by the browse dialog; DoWork overwrites it and the
    ''' completion handler reads it back for display.
    ''' </summary>
    Private OutputData As String

    'Variables to be accessed by background worker (these variables must not be access via form
    'controls directly by the background worker procedure--doing so causes errors in Vista Operating Systems)
    Private ContingencyTable_RScriptFile As String
    ''' <summary>
    ''' Temporary tab-delimited file of Year and the two chosen variables, written by DoWork and
    ''' deleted only after a successful run.
    ''' </summary>
    Private ContingencyTable_RDataFile As String
    Private ContingencyTable_RRunScript As String
    ''' <summary>
    ''' File R is expected to write; DoWork reads it by fixed line offsets, so its layout must match
    ''' the skips made there.
    ''' </summary>
    Private ContingencyTable_ROutput As String
    ''' <summary>
    ''' 1-based row number of the header line; every row above it is skipped.
    ''' </summary>
    Private InputDataStartRow As Integer
    ''' <summary>
    ''' 1-based column numbers of the two variables; DoWork subtracts 1 to index the split row.
    ''' </summary>
    Private InputVariable1Column As Integer
    Private InputVariable2Column As Integer
    ''' <summary>
    ''' Inclusive year range; rows whose first column falls outside it are not written to the R data
    ''' file.
    ''' </summary>
    Private StartYear As Integer
    Private EndYear As Integer
    ''' <summary>
    ''' Either "2x2" or "4x4"; decides the Table4x4 line in the run script and how many rows and
    ''' columns are read back from R.
    ''' </summary>
    Private ContingencyTableType As String
    ''' <summary>
    ''' Written as the first line of the output file, which the completion handler skips when
    ''' showing the result.
    ''' </summary>
    Private OutputDataHeader As String
    ''' <summary>
    ''' 0 while a run succeeds and 1 once any step fails; reset to 0 before each run.
    ''' </summary>
    Private ContingencyTable_Exception As Integer

    'Draws gradient background on form
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim linGrBrush As New LinearGradientBrush( _
            New Point(0, 0), _
            New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
            Color.DimGray, _
            Color.Black)
        e.Graphics.FillRectangle(linGrBrush, Me.ClientRectangle)
        linGrBrush.Dispose()
    End Sub

    Private Sub ContingencyTable_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'Create helpprovider namespace path
        ContingencyTableType = "2x2"
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub

    Private Sub InputFileBrowse_Click(sender As System.Object, e As System.EventArgs) Handles InputFileBrowse.Click

        ' Both file errors are cleared because a new input may resolve an earlier same-file error
        ' shown on the output box.
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        Dim InputDataBrowse As New OpenFileDialog

        InputDataBrowse.Title = "Select Input Data File"
        InputDataBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        ' The dialog opens in the folder of the last chosen file; the text box is tested because
        ' InputData is empty until a file has been picked.
        If InputFile.Text <> "" Then
            InputDataBrowse.InitialDirectory = Path.GetDirectoryName(InputData)
        End If

        ' A cancelled dialog keeps the previous path; the caret is moved to the end so the file
        ' name stays visible in the box.
        If InputDataBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            InputData = InputDataBrowse.FileName
            InputFile.Text = InputData
            InputFile.SelectionStart = InputFile.Text.Length
        End If

    End Sub

    Private Sub StartRow_TextChanged(sender As System.Object, e As System.EventArgs) Handles StartRow.TextChanged

        ' The error is cleared first so it reflects only the current text, which RunButton_Click
        ' later reads back through GetError.
        EntryError.SetError(StartRow, "")

        If StartRow.Text <> "" Then
            ' Assigning text to an Integer uses VB's implicit conversion, which throws on
            ' non-numeric text; the field then keeps its last good value, but the error shown
            ' blocks the run. An empty box sets no error and leaves the field unchanged, which
            ' RunButton_Click catches by testing the text itself.
            Try
                InputDataStartRow = StartRow.Text
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Variable1Column_TextChanged(sender As System.Object, e As System.EventArgs) Handles Variable1Column.TextChanged

        EntryError.SetError(Variable1Column, "")

        If Variable1Column.Text <> "" Then
            ' Same pattern as the start row: a failed conversion leaves the old column number and
            ' sets an error that stops the run.
            Try
                InputVariable1Column = Variable1Column.Text
            Catch ex As Exception
                EntryError.SetError(Variable1Column, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Variable2Column_TextChanged(sender As System.Object, e As System.EventArgs) Handles Variable2Column.TextChanged

        EntryError.SetError(Variable2Column, "")

        If Variable2Column.Text <> "" Then
            ' Same pattern again for the second variable's column number.
            Try
                InputVariable2Column = Variable2Column.Text
            Catch ex As Exception
                EntryError.SetError(Variable2Column, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub



    Private Sub OutputFileBrowse_Click(sender As System.Object, e As System.EventArgs) Handles OutputFileBrowse.Click

        EntryError.SetError(OutputFile, "")

        Dim OutputDataBrowse As New SaveFileDialog

        OutputDataBrowse.Title = "Select Location and Enter Name for Output Data File"
        OutputDataBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If OutputFile.Text <> "" Then
            ' Opens in the folder of the previous output path only once one has been chosen.
            OutputDataBrowse.InitialDirectory = Path.GetDirectoryName(OutputData)
        End If

        If OutputDataBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            OutputData = OutputDataBrowse.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(sender As System.Object, e As System.EventArgs) Handles OutputHeader.TextChanged

        EntryError.SetError(OutputHeader, "")

        ' No check here; any text, including an empty string, is stored, and the run refuses an
        ' empty header by testing the box.
        OutputDataHeader = OutputHeader.Text

    End Sub

    Private Sub AnalysisStartYear_TextChanged(sender As System.Object, e As System.EventArgs) Handles AnalysisStartYear.TextChanged

        EntryError.SetError(AnalysisStartYear, "")

        If AnalysisStartYear.Text <> "" Then
            ' Same conversion pattern as the other numeric boxes; DoWork compares this year with
            ' the first column of each data row.
            Try
                StartYear = AnalysisStartYear.Text
            Catch ex As Exception
                EntryError.SetError(AnalysisStartYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub AnalysisEndYear_TextChanged(sender As System.Object, e As System.EventArgs) Handles AnalysisEndYear.TextChanged

        EntryError.SetError(AnalysisEndYear, "")

        If AnalysisEndYear.Text <> "" Then
            ' Same conversion pattern for the upper bound of the year range.
            Try
                EndYear = AnalysisEndYear.Text
            Catch ex As Exception
                EntryError.SetError(AnalysisEndYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Table2x2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Table2x2.CheckedChanged

        ' CheckedChanged also fires when the box is cleared, so only the checked state changes the
        ' type.
        If Table2x2.Checked Then
            ContingencyTableType = "2x2"
        End If

    End Sub

    Private Sub Table4x4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Table4x4.CheckedChanged

        If Table4x4.Checked Then
            ContingencyTableType = "4x4"
        End If

    End Sub

    Private Sub RunButton_Click(sender As System.Object, e As System.EventArgs) Handles RunButton.Click

        ' RScriptLocation is a setting kept outside this form; without it no R process could be
        ' started.
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the specific location of the ""Rscript"" executable file has not been set.  You can set this location in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If

        ' The checks run in screen order and stop at the first failure, so each click sets at most
        ' one new error icon.
        If InputData = "" Then
            EntryError.SetError(InputFile, "Required input dataset missing.")
            Exit Sub
        End If

        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If

        If Variable1Column.Text = "" Then
            EntryError.SetError(Variable1Column, "Required input data information missing.")
            Exit Sub
        End If

        If Variable2Column.Text = "" Then
            EntryError.SetError(Variable2Column, "Required input data information missing.")
            Exit Sub
        End If

        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If

        ' Plain comparison of the two chosen paths; without it the output would replace the input
        ' file the run has just read.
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

        ' A box showing a conversion error still holds its last valid number in the field, so any
        ' such error must stop the run here rather than let stale values through.
        If EntryError.GetError(StartRow) <> "" OrElse EntryError.GetError(Variable1Column) <> "" OrElse EntryError.GetError(Variable2Column) <> "" OrElse EntryError.GetError(AnalysisStartYear) <> "" OrElse EntryError.GetError(AnalysisEndYear) <> "" Then
            Exit Sub
        End If

        'Make sure the input data can be opened
        Try
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."
        ' Reset so an earlier failure does not mark this run failed; the button stays disabled
        ' until the completion handler, so only one run at a time uses the shared fields and file
        ' number.
        ContingencyTable_Exception = 0
        RunButton.Enabled = False
        BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads only form fields. Each handled failure shows a message,
    ''' sets ContingencyTable_Exception to 1, closes what is open and exits, and the temporary files
    ''' are removed only when the end is reached.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim Variable1Name As String

        Dim Variable2Name As String

        Dim CritVal As Double

        'Read in the input data and create the temporary R data file
        Dim InputFileReader As New StreamReader(InputData)
        Dim InputDataString As String
        Dim RowVariablesString() As String
        Dim SkipCounter As Integer

        'Variable values written to the R data file
        Dim Variable1Value As Double
        Dim Variable2Value As Double
        Dim CurrentYear As Integer

        'Variables for writing to the R shell script file
        Dim RunScriptReader As StreamReader
        Dim RunScriptString As String
        Dim CurrentRunScriptRow As Integer

        'Variables related to R's output
        Dim OutputReader As StreamReader
        Dim StringToWrite As String
        Dim LineToWrite As String

        'Variables related to the progress bar
        Dim PBNumActions As Integer
        Dim PBProgressArg As Integer
        Dim ProcessCounter As Integer = 0
        ' Four steps (data file, run script, R run, output file); each completed step reports
        ' ProcessCounter / 4 * 100, giving 25, 50, 75 and 100.
        PBNumActions = 4

        'Advance the input file start row to the "StartRow"
        If InputDataStartRow <> 1 Then
            For SkipCounter = 0 To InputDataStartRow - 2
                InputDataString = InputFileReader.ReadLine
            Next
        End If

        'Write all variables to the R data file
        ContingencyTable_RDataFile = DendroTools_RWorkingDirectory & "\ContingencyTable_RData.txt"
        FileOpen(1, ContingencyTable_RDataFile, OpenMode.Output)

        'Read the header
        Try
            ' The header row supplies the variable names; a missing line or a column number beyond
            ' the row's fields lands in the Catch.
            InputDataString = InputFileReader.ReadLine
            RowVariablesString = InputDataString.Split(vbTab)
            Variable1Name = RowVariablesString(InputVariable1Column - 1)
            Variable2Name = RowVariablesString(InputVariable2Column - 1)
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            ContingencyTable_Exception = 1
            FileClose(1)
            InputFileReader.Close()
            Exit Sub
        End Try

        ' The R data file always has three tab-separated columns, Year then the two variables, in
        ' that order.
        PrintLine(1, "Year" & vbTab & Variable1Name & vbTab & Variable2Name)

        'Write all input data to the R data file
        CurrentYear = 0
        Try
            Do While InputFileReader.Peek <> -1
                InputDataString = InputFileReader.ReadLine
                RowVariablesString = InputDataString.Split(vbTab)
                ' The year is always taken from the first column, whatever column numbers were
                ' chosen for the variables.
                CurrentYear = RowVariablesString(0)
                ' Both ends are inclusive: with StartYear 1900 and EndYear 1950, the rows for 1900
                ' and 1950 are kept.
                If CurrentYear >= StartYear And CurrentYear <= EndYear Then
                    ' Values are converted to Double, so a blank or non-numeric cell inside the
                    ' range stops the run, with that row's year in the message.
                    Variable1Value = RowVariablesString(InputVariable1Column - 1)
                    Variable2Value = RowVariablesString(InputVariable2Column - 1)
                    PrintLine(1, CurrentYear & vbTab & Variable1Value & vbTab & Variable2Value)
                End If
            Loop
        Catch ex As Exception
            ' CurrentYear is still 0 only if the first data row's year failed to convert, and that
            ' case is reported as a header problem.
            If CurrentYear <> 0 Then
                MsgBox("Error reading the input data at or near the following Year:  " & CurrentYear & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            ContingencyTable_Exception = 1
            FileClose(1)
            InputFileReader.Close()
            Exit Sub
        End Try

        'Close the input file
        InputFileReader.Close()

        FileClose(1)

        ProcessCounter += 1
        PBProgressArg = (ProcessCounter / PBNumActions) * 100
        BackgroundRun.ReportProgress(PBProgressArg)

        'Copy the Contingency Table R shell script file
        ContingencyTable_RScriptFile = DendroTools_Directory & "\ContingencyTable.R"
        RunScriptReader = New StreamReader(ContingencyTable_RScriptFile)

        ContingencyTable_RRunScript = DendroTools_RWorkingDirectory & "\ContingencyTable_RRunScript.R"
        FileOpen(1, ContingencyTable_RRunScript, OpenMode.Output)

        'Copy the first lines of the R script
        For CurrentRunScriptRow = 1 To 9
            RunScriptString = RunScriptReader.ReadLine
            PrintLine(1, RunScriptString)
        Next

        'Set the contingency table type
        RunScriptReader.ReadLine()
        ' Writes Table4x4<-0 for a 2x2 table and Table4x4<-1 for a 4x4 table.
        Select Case ContingencyTableType
            Case "2x2"
                PrintLine(1, "Table4x4<-0")

            Case "4x4"
                PrintLine(1, "Table4x4<-1")

        End Select

        'Add the rest of the R script
        Do While RunScriptReader.Peek <> -1
            RunScriptString = RunScriptReader.ReadLine
            PrintLine(1, RunScriptString)
        Loop

        'Close the files
        RunScriptReader.Close()
        FileClose(1)

        ProcessCounter += 1
        PBProgressArg = (ProcessCounter / PBNumActions) * 100
        BackgroundRun.ReportProgress(PBProgressArg)


        'Run the R script
        Dim RProcess As New Process()
        RProcess.StartInfo.FileName = RScriptLocation
        RProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        RProcess.StartInfo.Arguments = ContingencyTable_RRunScript
        RProcess.StartInfo.UseShellExecute = False
        RProcess.StartInfo.RedirectStandardOutput = False
        RProcess.StartInfo.CreateNoWindow = True
        RProcess.Start()
        RProcess.WaitForExit()
        RProcess.Dispose()

        ProcessCounter += 1
        PBProgressArg = (ProcessCounter / PBNumActions) * 100
        BackgroundRun.ReportProgress(PBProgressArg)


        'Open the output file
        Try
            ' Truncates the output file and writes the user's header as its first line.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ContingencyTable_Exception = 1
            Exit Sub
        End Try

        'Print the output into the Output Data file
        Try
            ' R's output is read by position: three lines skipped, two or four count rows, two
            ' lines skipped, the expected rows, two lines skipped, then a single p-value line.
            ContingencyTable_ROutput = DendroTools_RWorkingDirectory & "\ContingencyTable_ROut.txt"
            OutputReader = New StreamReader(ContingencyTable_ROutput)

            'Copy the R output into the output data file TAB delimited
            PrintLine(1, "")
            PrintLine(1, "Analysis Start Year:" & vbTab & StartYear)
            PrintLine(1, "Analysis End Year:" & vbTab & EndYear)
            PrintLine(1, "")
            ' The year range and names come from this form, not from R; variable 1 is labelled as
            ' the column variable and variable 2 as the row variable.
            PrintLine(1, "Column Variable:" & vbTab & Variable1Name)
            PrintLine(1, "Row Variable:   " & vbTab & Variable2Name)
            PrintLine(1, "")

            'Skip down to observed frequencies
            OutputReader.ReadLine()
            OutputReader.ReadLine()
            OutputReader.ReadLine()

            PrintLine(1, "Observed Frequencies:")

            'NOTE:  THIS PORTION OF THE FORM WILL CHANGE ACCORDING TO CONTINGENCY TABLE TYPE
            Select Case ContingencyTableType
                Case "2x2"
                    ' Each 2x2 row of R's output must hold at least two tab-separated values; the
                    ' labels mark the split at the 50th percentile.
                    PrintLine(1, "      " & vbTab & "<=50th" & vbTab & " >50th")

                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    PrintLine(1, "<=50th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1))
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    PrintLine(1, " >50th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1))

                Case "4x4"

                    'First Row
                    PrintLine(1, "      " & vbTab & "<=25th" & vbTab & "<=50th" & vbTab & "<=75th" & vbTab & " >75th")
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = "<=25th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

                    'Second Row
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = "<=50th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

                    'Third Row
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = "<=75th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

                    'Fourth Row
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = " >75th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

            End Select

            'Skip down to the Expected Frequencies
            OutputReader.ReadLine()
            OutputReader.ReadLine()

            PrintLine(1, "")

            PrintLine(1, "Expected Frequencies:")

            'NOTE:  THIS PORTION OF THE FORM WILL CHANGE ACCORDING TO CONTINGENCY TABLE TYPE
            Select Case ContingencyTableType
                Case "2x2"

                    PrintLine(1, "      " & vbTab & "<=50th" & vbTab & " >50th")

                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    PrintLine(1, "<=50th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1))
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    PrintLine(1, " >50th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1))

                Case "4x4"
                    'First Row
                    PrintLine(1, "      " & vbTab & "<=25th" & vbTab & "<=50th" & vbTab & "<=75th" & vbTab & " >75th")
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = "<=25th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

                    'Second Row
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = "<=50th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

                    'Third Row
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = "<=75th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

                    'Fourth Row
                    StringToWrite = OutputReader.ReadLine
                    RowVariablesString = StringToWrite.Split(vbTab)
                    LineToWrite = " >75th" & vbTab & RowVariablesString(0) & vbTab & RowVariablesString(1) & vbTab & RowVariablesString(2) & vbTab & RowVariablesString(3)
                    PrintLine(1, LineToWrite)

            End Select

            'Skip down to the p-value for the chi-squared test
            OutputReader.ReadLine()
            OutputReader.ReadLine()
            PrintLine(1, "")
            ' The p-value line is converted to Double and rounded to 4 places; 0.00003 rounds to 0
            ' and is shown as p < 0.0001, while 0.04567 is shown as p = 0.0457.
            CritVal = OutputReader.ReadLine
            CritVal = Math.Round(CritVal, 4)
            If CritVal = 0 Then
                PrintLine(1, "Chi-Squared Test:" & vbTab & "p < 0.0001")
            Else
                PrintLine(1, "Chi-Squared Test:" & vbTab & "p = " & CritVal)
            End If

            OutputReader.Close()


        Catch ex As Exception
            MsgBox("Error reading output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            ContingencyTable_Exception = 1
            ' OutputReader is still Nothing if opening R's output file failed, for instance when
            ' Rscript wrote none.
            If OutputReader IsNot Nothing Then OutputReader.Close()
            FileClose(1)
            Exit Sub
        End Try

        FileClose(1)
        ProcessCounter += 1
        PBProgressArg = (ProcessCounter / PBNumActions) * 100
        BackgroundRun.ReportProgress(PBProgressArg)


        'Delete temporary files
        System.IO.File.Delete(ContingencyTable_RDataFile)
        System.IO.File.Delete(ContingencyTable_RRunScript)
        System.IO.File.Delete(ContingencyTable_ROutput)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' Runs on the UI thread, so the progress bar can be set here directly.
        RunProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        Dim OutputDataReader As StreamReader

        ' ContingencyTable_Exception is 0 only if DoWork reached the end. Every handled failure path
        ' sets it to 1 before exiting, and an unhandled error sets it to 1 here.
        If e.Error IsNot Nothing Then ContingencyTable_Exception = 1
        Select Case ContingencyTable_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
                ' The box is filled from the file just saved, so it shows exactly what was
                ' written, minus the lines skipped below.
                OutputDataReader = New StreamReader(OutputData)

                'Skip the header and the blank line, then display the rest
                'in the output contingency table
                OutputDataReader.ReadLine()
                OutputDataReader.ReadLine()
                OutputContingencyTable.Text = OutputDataReader.ReadLine
                Do While OutputDataReader.Peek <> -1
                    OutputContingencyTable.Text = OutputContingencyTable.Text & vbNewLine & OutputDataReader.ReadLine
                Loop
                OutputDataReader.Close()
                ' Focus moves to the result box and the selection length is set to zero, so the
                ' box ends with nothing selected.
                OutputContingencyTable.Focus()
                OutputContingencyTable.SelectionLength = 0

            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        ' Re-enabled after both outcomes, with the bar reset to 0 for the next run.
        RunButton.Enabled = True
        RunProgress.Value = 0

    End Sub

    Private Sub ContingencyTable_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed

        ContingencyTableOpen = 0

    End Sub

End Class
