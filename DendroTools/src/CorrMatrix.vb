' A dialog that reads a tab-delimited table of yearly values, runs an external R script on it, and
' writes Pearson, Spearman and Kendall correlation and p-value blocks to a user-chosen text file.
' As the text boxes change, their values are parsed into the form fields, and any parse failure is
' flagged on the error provider. RunButton_Click checks those fields and then starts a
' BackgroundWorker. DoWork copies the chosen years into an array, writes a temporary data file and
' run script to the R working directory, runs Rscript, and rebuilds R's output into the result
' file. RunWorkerCompleted reads CorrMatrix_Exception to decide whether to show that file or
' report failure.
Imports System.IO

Public Class CorrMatrix

    'Declare variables needed for the function
    Dim InputData As String
    Dim CorrMatrix_RScriptFile As String
    Dim CorrMatrix_RDataFile As String
    Dim CorrMatrix_RRunScript As String
    Dim CorrMatrix_ROutput As String
    Dim OutputData As String
    ''' <summary>
    ''' One-based line number of the header row in the input file; the data rows follow it directly.
    ''' </summary>
    Dim InputDataStartRow As Integer
    ''' <summary>
    ''' Number of variable columns, not counting the first column, which holds the year; arrays
    ''' below are sized to this value so that index 0 can hold the year column.
    ''' </summary>
    Dim InputVariables As Integer
    Dim InputDataStartYear As Integer
    Dim InputDataEndYear As Integer
    Dim OutputDataHeader As String
    ''' <summary>
    ''' Run result flag: 0 means success and 1 means failure. It is reset before each run, set by
    ''' the worker or by an unhandled worker error, and read when the worker completes.
    ''' </summary>
    Dim CorrMatrix_Exception As Integer

    ''' <summary>
    ''' Paints a diagonal gradient from dim gray at the top-left to black at the bottom-right over
    ''' the whole client area, disposing the brush after each paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        MyBase.OnPaint(e)
        Dim Gradient As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(Gradient, Me.ClientRectangle)
        Gradient.Dispose()

    End Sub

    Private Sub CorrMatrix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

    Private Sub InputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileBrowse.Click

        'Clear any error messages
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        'Browse for the input data file
        Dim InputFileDialog As New OpenFileDialog
        InputFileDialog.Title = "Select Input Data File"
        InputFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Reopens the dialog in the folder of the previously chosen file; InputData holds that
        ' path whenever the box is non-empty.
        If InputFile.Text <> "" Then InputFileDialog.InitialDirectory = Path.GetDirectoryName(InputData)
        If InputFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            InputData = InputFileDialog.FileName
            InputFile.Text = InputData
            ' Moves the caret to the end so the file name, rather than the start of a long path,
            ' is visible.
            InputFile.SelectionStart = InputFile.Text.Length
        End If

    End Sub

    Private Sub StartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRow.TextChanged

        'Pass entry to the form variable
        EntryError.SetError(StartRow, "")
        If StartRow.Text <> "" Then
            Try
                ' Assigning the text to an Integer field uses Visual Basic's implicit conversion,
                ' which throws on non-numeric text. When it throws, the field keeps its old value
                ' and the box is flagged; RunButton_Click refuses to run while any such flag is
                ' set.
                InputDataStartRow = StartRow.Text
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Variables_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Variables.TextChanged

        'Pass entry to the form variable
        EntryError.SetError(Variables, "")
        If Variables.Text <> "" Then
            Try
                InputVariables = Variables.Text
            Catch ex As Exception
                EntryError.SetError(Variables, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub StartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartYear.TextChanged

        'Pass entry to the form variable
        EntryError.SetError(StartYear, "")
        If StartYear.Text <> "" Then
            Try
                InputDataStartYear = StartYear.Text
            Catch ex As Exception
                EntryError.SetError(StartYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub EndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndYear.TextChanged

        'Pass entry to the form variable
        EntryError.SetError(EndYear, "")
        If EndYear.Text <> "" Then
            Try
                InputDataEndYear = EndYear.Text
            Catch ex As Exception
                EntryError.SetError(EndYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub
    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click

        'Clear any error messages
        EntryError.SetError(OutputFile, "")

        'Browse for the output data file
        Dim OutputFileDialog As New SaveFileDialog
        OutputFileDialog.Title = "Select Location and Enter Name for Output Data File"
        OutputFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFile.Text <> "" Then OutputFileDialog.InitialDirectory = Path.GetDirectoryName(OutputData)
        If OutputFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            OutputData = OutputFileDialog.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub
    ''' <summary>
    ''' Stored verbatim and written as the first line of the output file; RunWorkerCompleted skips
    ''' this line when displaying results.
    ''' </summary>
    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")
        OutputDataHeader = OutputHeader.Text
    End Sub

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        'Ensure that all necessary inputs are supplied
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
        If Variables.Text = "" Then
            EntryError.SetError(Variables, "Required input data information missing.")
            Exit Sub
        End If
        If StartYear.Text = "" Then
            EntryError.SetError(StartYear, "Required input data information missing.")
            Exit Sub
        End If
        If EndYear.Text = "" Then
            EntryError.SetError(EndYear, "Required input data information missing.")
            Exit Sub
        End If
        ' Catches parse errors left by the TextChanged handlers, because a flagged box still has
        ' non-empty text and passes the checks above.
        If EntryError.GetError(StartRow) <> "" OrElse EntryError.GetError(Variables) <> "" OrElse EntryError.GetError(StartYear) <> "" OrElse EntryError.GetError(EndYear) <> "" Then Exit Sub
        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        ElseIf InputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        'Ensure that the input data can be opened for analysis
        Try
            ' A trial open and close on file number 1 shows that the input can be read before the
            ' worker starts; the worker itself reads through a StreamReader.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        'Initiate the analysis
        StatusLabel.Text = "Status:  Running..."
        CorrMatrix_Exception = 0
        ' Disabled until RunWorkerCompleted re-enables it, because RunWorkerAsync throws if the
        ' worker is already busy.
        RunButton.Enabled = False
        OutputStatistics.Text = ""
        BackgroundRun.RunWorkerAsync()

    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Declare variables needed only for the actual run
        Dim StringArray As String()
        ' Holds InputVariables + 1 names. For example, with 3 variables, slots 0 to 3 hold the
        ' year column header in slot 0 and the variable names in slots 1 to 3.
        Dim VariablesArray(InputVariables) As String
        Dim i As Integer
        Dim j As Integer
        Dim InputDataFileInput As StreamReader
        Dim DataLine As String
        Dim YearValue As Integer
        Dim CorrMatrix_DataCopy(,) As Double
        Dim YearCounter As Integer
        Dim YearsRead As Integer
        Dim CorrMatrix_RDataFileInput As StreamReader
        Dim VariablesLine As String
        Dim CorrMatrix_RScript As StreamReader
        Dim CorrMatrix_RRunProcess As Process
        Dim RunPercent As Integer
        Dim MaximumCodeSteps As Integer
        Dim CodeStep As Integer

        'Initialize variables needed only for the actual run
        InputDataFileInput = New StreamReader(InputData)
        CodeStep = 0
        MaximumCodeSteps = 5

        'Read the input data file and create a working copy of the data
        If InputDataStartRow <> 1 Then
            For i = 0 To InputDataStartRow - 2
                DataLine = InputDataFileInput.ReadLine
            Next
        End If
        ' Sized for every year in the inclusive range. For example, years 1901 to 2000 give row
        ' indices 0 to 99. Column 0 holds the year. More in-range rows than this, such as
        ' duplicated years, overflow the array and are reported by the year-error message below.
        ReDim CorrMatrix_DataCopy(InputDataEndYear - InputDataStartYear, InputVariables)
        Try
            'Read the header line and assign the variable ids
            DataLine = InputDataFileInput.ReadLine
            ' If the header has fewer than InputVariables + 1 tab-separated fields, the loop below
            ' goes out of range and is reported as a header error.
            StringArray = DataLine.Split(Chr(9))
            For i = 0 To InputVariables
                VariablesArray(i) = StringArray(i)
            Next
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            CorrMatrix_Exception = 1
            InputDataFileInput.Close()
            Exit Sub
        End Try
        YearCounter = 0
        YearValue = 0
        Try
            'Continue reading the input data file and pass entries to working copy of data 
            While InputDataFileInput.Peek <> -1
                DataLine = InputDataFileInput.ReadLine
                StringArray = DataLine.Split(Chr(9))
                ' A first field that is not numeric throws here and ends the read with an error
                ' message.
                YearValue = StringArray(0)
                ' Rows outside the range are skipped. YearCounter counts only the kept rows, so a
                ' missing year shortens the data instead of leaving an empty row.
                If YearValue >= InputDataStartYear And YearValue <= InputDataEndYear Then
                    For j = 0 To InputVariables
                        CorrMatrix_DataCopy(YearCounter, j) = StringArray(j)
                    Next
                    YearCounter = YearCounter + 1
                End If
            End While
        Catch ex As Exception
            ' YearValue still holds the last year parsed, so it points the user near the failing
            ' line. It stays 0 only if the first data line failed, which usually means the start
            ' row is wrong.
            If YearValue <> 0 Then
                MsgBox("Error reading the input data at or near the following Year:  " & YearValue & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            CorrMatrix_Exception = 1
            InputDataFileInput.Close()
            Exit Sub
        End Try
        InputDataFileInput.Close()
        CodeStep = CodeStep + 1
        ' Five steps give progress values of 20, 40, 60, 80 and 100.
        RunPercent = CInt(CodeStep / MaximumCodeSteps * 100)
        BackgroundRun.ReportProgress(RunPercent)

        'Create the R_Data file to be input into the R script
        CorrMatrix_RDataFile = DendroTools_RWorkingDirectory & "\CorrMatrix_RData.txt"
        ' File number 1 is reused throughout this method; each use closes it before the next open.
        FileOpen(1, CorrMatrix_RDataFile, OpenMode.Output)
        For i = 1 To InputVariables
            If i = 1 Then
                VariablesLine = VariablesArray(i)
            Else
                VariablesLine = VariablesLine & Chr(9) & VariablesArray(i)
            End If
        Next
        PrintLine(1, VariablesLine)
        YearsRead = YearCounter
        YearCounter = 0
        ' YearsRead can be smaller than the array's row count, so only the filled rows are
        ' written.
        For i = 1 To YearsRead
            For j = 1 To InputVariables
                If j = 1 Then
                    VariablesLine = CorrMatrix_DataCopy(YearCounter, j)
                Else
                    VariablesLine = VariablesLine & Chr(9) & CorrMatrix_DataCopy(YearCounter, j)
                End If
            Next
            PrintLine(1, VariablesLine)
            YearCounter = YearCounter + 1
        Next
        FileClose(1)
        CodeStep = CodeStep + 1
        RunPercent = CInt(CodeStep / MaximumCodeSteps * 100)
        BackgroundRun.ReportProgress(RunPercent)

        'Read the contents of the R script and create the run script
        CorrMatrix_RScriptFile = DendroTools_Directory & "\CorrMatrix.R"
        CorrMatrix_RScript = New StreamReader(CorrMatrix_RScriptFile)
        CorrMatrix_RRunScript = DendroTools_RWorkingDirectory & "\CorrMatrix_RRunScript.R"
        FileOpen(1, CorrMatrix_RRunScript, OpenMode.Output)
        While CorrMatrix_RScript.Peek <> -1
            DataLine = CorrMatrix_RScript.ReadLine
            PrintLine(1, DataLine)
        End While
        CorrMatrix_RScript.Close()
        FileClose(1)
        CodeStep = CodeStep + 1
        RunPercent = CInt(CodeStep / MaximumCodeSteps * 100)
        BackgroundRun.ReportProgress(RunPercent)

        'Run R to execute the R script with the input data
        CorrMatrix_RRunProcess = New Process
        CorrMatrix_RRunProcess.StartInfo.FileName = RScriptLocation
        ' Runs in the folder holding the data file, so relative file paths used by the script
        ' resolve there.
        CorrMatrix_RRunProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        CorrMatrix_RRunProcess.StartInfo.Arguments = CorrMatrix_RRunScript
        CorrMatrix_RRunProcess.StartInfo.UseShellExecute = False
        CorrMatrix_RRunProcess.StartInfo.RedirectStandardOutput = False
        CorrMatrix_RRunProcess.StartInfo.CreateNoWindow = True
        CorrMatrix_RRunProcess.Start()
        ' Blocks only the worker thread. A failed R run shows up only when its output file cannot
        ' be read below.
        CorrMatrix_RRunProcess.WaitForExit()
        CorrMatrix_RRunProcess.Dispose()
        CodeStep = CodeStep + 1
        RunPercent = CInt(CodeStep / MaximumCodeSteps * 100)
        BackgroundRun.ReportProgress(RunPercent)

        'Create and write information into the output data file 
        Try
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            CorrMatrix_Exception = 1
            Exit Sub
        End Try
        ' The analysis period is written as entered, even if fewer years were actually found in
        ' the input.
        PrintLine(1, "Analysis Start Year:" & Chr(9) & InputDataStartYear)
        PrintLine(1, "Analysis End Year:" & Chr(9) & InputDataEndYear)
        PrintLine(1, "")
        Try
            ' Reads R's output in a fixed layout: two lines are skipped, then six blocks each have
            ' a column-header line followed by InputVariables rows. For example, 3 variables take
            ' 2 + 6 × 4 = 26 lines. A shorter file gives Nothing lines, which PrintLine writes
            ' without error, so a short output may not raise an exception here.
            CorrMatrix_ROutput = DendroTools_RWorkingDirectory & "\CorrMatrix_ROut.txt"
            CorrMatrix_RDataFileInput = New StreamReader(CorrMatrix_ROutput)
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            PrintLine(1, "Pearson Correlations")
            PrintLine(1, "--------------------")
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            ' Adds "Var" as a label above the row-name column in each block.
            DataLine = "Var" & Chr(9) & DataLine
            PrintLine(1, DataLine)
            For i = 1 To InputVariables
                DataLine = CorrMatrix_RDataFileInput.ReadLine()
                PrintLine(1, DataLine)
            Next
            PrintLine(1, "")
            PrintLine(1, "Pearson P-Values")
            PrintLine(1, "----------------")
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            DataLine = "Var" & Chr(9) & DataLine
            PrintLine(1, DataLine)
            For i = 1 To InputVariables
                DataLine = CorrMatrix_RDataFileInput.ReadLine()
                PrintLine(1, DataLine)
            Next
            PrintLine(1, "")
            PrintLine(1, "Spearman Correlations")
            PrintLine(1, "---------------------")
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            DataLine = "Var" & Chr(9) & DataLine
            PrintLine(1, DataLine)
            For i = 1 To InputVariables
                DataLine = CorrMatrix_RDataFileInput.ReadLine()
                PrintLine(1, DataLine)
            Next
            PrintLine(1, "")
            PrintLine(1, "Spearman P-Values")
            PrintLine(1, "-----------------")
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            DataLine = "Var" & Chr(9) & DataLine
            PrintLine(1, DataLine)
            For i = 1 To InputVariables
                DataLine = CorrMatrix_RDataFileInput.ReadLine()
                PrintLine(1, DataLine)
            Next
            PrintLine(1, "")
            PrintLine(1, "Kendall Correlations")
            PrintLine(1, "--------------------")
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            DataLine = "Var" & Chr(9) & DataLine
            PrintLine(1, DataLine)
            For i = 1 To InputVariables
                DataLine = CorrMatrix_RDataFileInput.ReadLine()
                PrintLine(1, DataLine)
            Next
            PrintLine(1, "")
            PrintLine(1, "Kendall P-Values")
            PrintLine(1, "----------------")
            DataLine = CorrMatrix_RDataFileInput.ReadLine()
            DataLine = "Var" & Chr(9) & DataLine
            PrintLine(1, DataLine)
            For i = 1 To InputVariables
                DataLine = CorrMatrix_RDataFileInput.ReadLine()
                PrintLine(1, DataLine)
            Next
            CorrMatrix_RDataFileInput.Close()
        Catch ex As Exception
            MsgBox("Error reading output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            CorrMatrix_Exception = 1
            ' The reader is Nothing if the output file could not be opened, so it is closed only
            ' when it exists.
            If CorrMatrix_RDataFileInput IsNot Nothing Then CorrMatrix_RDataFileInput.Close()
            FileClose(1)
            Exit Sub
        End Try
        FileClose(1)
        CodeStep = CodeStep + 1
        RunPercent = CInt(CodeStep / MaximumCodeSteps * 100)
        BackgroundRun.ReportProgress(RunPercent)

        'Delete the temporary files
        File.Delete(CorrMatrix_RDataFile)
        File.Delete(CorrMatrix_RRunScript)
        File.Delete(CorrMatrix_ROutput)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' Raised on the UI thread, so setting the progress bar here is allowed even though the
        ' work runs elsewhere.
        RunProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        Dim TextLine As String
        Dim AnalyzeOutputInput As StreamReader

        'Executes after the workers run has completed
        If e.Error IsNot Nothing Then CorrMatrix_Exception = 1
        Select Case CorrMatrix_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
                AnalyzeOutputInput = New StreamReader(OutputData)
                ' Skips the user header and the blank line after it, so the display starts at the
                ' analysis start year.
                TextLine = AnalyzeOutputInput.ReadLine
                TextLine = AnalyzeOutputInput.ReadLine
                OutputStatistics.Text = AnalyzeOutputInput.ReadLine
                While AnalyzeOutputInput.Peek <> -1
                    OutputStatistics.Text = OutputStatistics.Text & vbCrLf & AnalyzeOutputInput.ReadLine
                End While
                AnalyzeOutputInput.Close()
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        RunButton.Enabled = True
        ' Resets the bar to zero on both success and failure, ready for the next run.
        RunProgress.Value = 0

    End Sub

    Private Sub CorrMatrix_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Resets the shared CorrMatrixOpen flag to 0 once the form has closed.
        CorrMatrixOpen = 0

    End Sub

End Class
