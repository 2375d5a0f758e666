' Windows form that reads two tab-separated year/value files (earlywood and latewood), checks that
' they cover the same years, and runs an external Rscript process whose results go into a
' user-chosen output file. The browse and text handlers store paths, start rows and the header in
' form fields. RunButton_Click validates those fields and starts the BackgroundRun worker.
' BackgroundRun_DoWork writes a paired data file and a run script into the R working directory,
' waits for Rscript, then copies the correlation, p-value and adjusted latewood lines into the
' output file, reporting progress in five steps. The worker tells the completion handler how the
' run ended through ComputeAdjLW_Exception, which is 0 for success and 1 for any handled or
' unhandled failure.
Imports System.ComponentModel
Imports System.Convert
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Math

Public Class ComputeAdjLW

    ''' <summary>
    ''' Full paths chosen in the dialogs; RunButton_Click treats an empty value as "not chosen" and
    ''' compares them to keep the output apart from both inputs.
    ''' </summary>
    Dim EarlywoodInputData As String
    Dim LatewoodInputData As String
    Dim OutputData As String
    ''' <summary>
    ''' Temporary files under the R working directory (data, run script, R output) are kept in
    ''' fields so the worker can delete all three after a successful run.
    ''' </summary>
    Dim ComputeAdjLW_RScriptFile As String
    Dim ComputeAdjLW_RDataFile As String
    Dim ComputeAdjLW_RRunScript As String
    Dim ComputeAdjLW_ROutput As String
    ''' <summary>
    ''' 1-based row of each input file; that row is read and discarded as a header, and values are
    ''' parsed from the following row onward.
    ''' </summary>
    Dim EarlywoodInputDataStartRow As Integer
    Dim LatewoodInputDataStartRow As Integer
    Dim OutputDataHeader As String
    ''' <summary>
    ''' Written into the generated R script; 1 when OLS is checked, 2 when Robust is checked.
    ''' </summary>
    Dim RegressionType As Integer
    ''' <summary>
    ''' Reset to 0 before each run and set to 1 by any failure path in the worker or by an unhandled
    ''' worker exception.
    ''' </summary>
    Dim ComputeAdjLW_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        ' The gradient runs diagonally from DimGray at the top-left corner to Black at the
        ' bottom-right, so it follows the current ClientSize on each repaint.
        Dim bgBrush As LinearGradientBrush = _
            New LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.DimGray, Color.Black)

        e.Graphics.FillRectangle(bgBrush, ClientRectangle)
        ' A new brush is created on every paint, so it is disposed here rather than kept as a
        ' field.
        bgBrush.Dispose()

    End Sub

    Private Sub ComputeAdjLW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub

    Private Sub EarlywoodInputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlywoodInputFileBrowse.Click

        ' The output error is cleared as well, because a new input file can resolve the "input and
        ' output datasets cannot be the same" error set on OutputFile.
        EntryError.SetError(EarlywoodInputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim EarlywoodInputFileDialog As New OpenFileDialog
        EarlywoodInputFileDialog.Title = "Select Earlywood Input Data File"
        EarlywoodInputFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog opens in the folder of the previous choice, but only when the textbox already
        ' holds a path.
        If EarlywoodInputFile.Text <> "" Then EarlywoodInputFileDialog.InitialDirectory = Path.GetDirectoryName(EarlywoodInputData)
        If EarlywoodInputFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            EarlywoodInputData = EarlywoodInputFileDialog.FileName
            EarlywoodInputFile.Text = EarlywoodInputData
            ' Moving the caret to the end keeps the file name, not the start of a long path,
            ' visible in the textbox.
            EarlywoodInputFile.SelectionStart = EarlywoodInputFile.Text.Length
        End If

    End Sub

    Private Sub EarlywoodStartRow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EarlywoodStartRow.TextChanged

        EntryError.SetError(EarlywoodStartRow, "")
        ' An empty box clears the error and leaves the previous start row in the field;
        ' RunButton_Click rejects the empty text separately.
        If EarlywoodStartRow.Text = "" Then Exit Sub
        Try
            ' Assigning the text to an Integer converts it implicitly and throws on non-numeric
            ' text such as "3a", which the Catch turns into an error icon that blocks
            ' RunButton_Click.
            EarlywoodInputDataStartRow = EarlywoodStartRow.Text
        Catch ex As Exception
            EntryError.SetError(EarlywoodStartRow, "Numerical values are the only valid characters.")
        End Try

    End Sub

    Private Sub LatewoodInputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatewoodInputFileBrowse.Click

        ' Mirrors the earlywood browse handler, including clearing the output error for the same
        ' reason.
        EntryError.SetError(LatewoodInputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim LatewoodInputFileDialog As New OpenFileDialog
        LatewoodInputFileDialog.Title = "Select Latewood Input Data File"
        LatewoodInputFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If LatewoodInputFile.Text <> "" Then LatewoodInputFileDialog.InitialDirectory = Path.GetDirectoryName(LatewoodInputData)
        If LatewoodInputFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            LatewoodInputData = LatewoodInputFileDialog.FileName
            LatewoodInputFile.Text = LatewoodInputData
            LatewoodInputFile.SelectionStart = LatewoodInputFile.Text.Length
        End If

    End Sub

    Private Sub LatewoodStartRow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LatewoodStartRow.TextChanged

        EntryError.SetError(LatewoodStartRow, "")
        ' Same rules as the earlywood start row: empty text keeps the old value, and bad text sets
        ' an error that stops a run.
        If LatewoodStartRow.Text = "" Then Exit Sub
        Try
            LatewoodInputDataStartRow = LatewoodStartRow.Text
        Catch ex As Exception
            EntryError.SetError(LatewoodStartRow, "Numerical values are the only valid characters.")
        End Try

    End Sub

    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click

        EntryError.SetError(OutputFile, "")
        Dim OutputFileDialog As New SaveFileDialog
        OutputFileDialog.Title = "Select Location and Enter Name for Output Data File"
        OutputFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Path.GetDirectoryName is applied to the stored OutputData, so the dialog reopens where
        ' the last output was saved.
        If OutputFile.Text <> "" Then OutputFileDialog.InitialDirectory = Path.GetDirectoryName(OutputData)
        If OutputFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            OutputData = OutputFileDialog.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged

        ' Clears the "missing header" error as soon as the user types.
        EntryError.SetError(OutputHeader, "")
        OutputDataHeader = OutputHeader.Text

    End Sub

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        ' Each check stops at the first problem, so at most one new error is shown per click; the
        ' checks run from R location through inputs and start rows to output file and header.
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the specific location of the ""Rscript"" executable file has not been set.  You can set this location in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If
        If EarlywoodInputData = "" Then
            EntryError.SetError(EarlywoodInputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If EarlywoodStartRow.Text = "" Then
            EntryError.SetError(EarlywoodStartRow, "Required input data information missing.")
            Exit Sub
        End If
        ' A start row whose text failed to convert still carries its error icon, and that alone
        ' blocks the run.
        If EntryError.GetError(EarlywoodStartRow) <> "" Then Exit Sub
        If LatewoodInputData = "" Then
            EntryError.SetError(LatewoodInputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If LatewoodStartRow.Text = "" Then
            EntryError.SetError(LatewoodStartRow, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(LatewoodStartRow) <> "" Then Exit Sub
        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        ' Paths are compared as exact strings, so the same file reached through a differently
        ' written path is not detected.
        If EarlywoodInputData = OutputData Or LatewoodInputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If
        Try
            ' Opening and closing each input file checks that it can be read before the worker
            ' starts; file number 1 is free again afterwards for the worker's own FileOpen calls.
            FileOpen(1, EarlywoodInputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the earlywood input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try
        Try
            FileOpen(1, LatewoodInputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the latewood input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try
        StatusLabel.Text = "Status:  Running..."
        ' If both options were checked, Robust would win because it is tested last; if neither is,
        ' RegressionType keeps its value from the last run.
        If OLS.Checked = True Then
            RegressionType = 1
        End If
        If Robust.Checked = True Then
            RegressionType = 2
        End If
        ComputeAdjLW_Exception = 0
        ' Disabling the button prevents a second RunWorkerAsync call while the worker is busy,
        ' which BackgroundWorker would reject with an exception; RunWorkerCompleted enables it
        ' again.
        RunButton.Enabled = False
        BackgroundRun.RunWorkerAsync()

    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim CurrentStep As Integer = 0
        ' Five progress steps: inputs read, data file written, run script written, Rscript
        ' finished, output written; CurrentStep/TotalSteps*100 gives 20, 40, 60, 80 and 100.
        Dim TotalSteps As Integer = 5
        Dim BackgroundPercentComplete As Integer
        Dim EarlywoodInputDataReader As New System.IO.StreamReader(EarlywoodInputData)
        Dim LatewoodInputDataReader As New System.IO.StreamReader(LatewoodInputData)
        Dim EarlywoodInputEarlywood() As Double
        Dim EarlywoodInputYears() As Integer
        Dim EarlywoodInputDataSampleSize, LatewoodInputDataSampleSize As Integer
        Dim Line As String
        Dim LineSplit() As String
        Dim LatewoodInputLatewood() As Double
        Dim LatewoodInputLatewoodYear() As Integer
        Dim RLine As String
        Dim Corr, Pval As Double
        Dim i, LastInputYear As Integer
        Dim objReader As System.IO.StreamReader

        ' For start row 3 the loop runs for i = 0 to 1 and skips rows 1 and 2; the ReadLine below
        ' then discards row 3, and data is parsed from row 4.
        If EarlywoodInputDataStartRow <> 1 Then
            For i = 0 To (EarlywoodInputDataStartRow - 2)
                Line = EarlywoodInputDataReader.ReadLine()
            Next
        End If
        If LatewoodInputDataStartRow <> 1 Then
            Try
                For i = 0 To (LatewoodInputDataStartRow - 2)
                    Line = LatewoodInputDataReader.ReadLine()
                Next
            Catch ex As Exception
                MsgBox("Unable to read the latewood input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
                ComputeAdjLW_Exception = 1
                EarlywoodInputDataReader.Close()
                Exit Sub
            End Try
        End If
        ' Discards the start row of each file as a header line.
        Line = EarlywoodInputDataReader.ReadLine()
        Line = LatewoodInputDataReader.ReadLine()
        i = 0
        LastInputYear = 0
        Try
            ' Arrays grow by one element per data line, so after the loop i equals the number of
            ' rows read; column 0 is the year and column 1 the value, both converted implicitly.
            While EarlywoodInputDataReader.Peek <> -1
                Line = EarlywoodInputDataReader.ReadLine()
                LineSplit = Line.Split(vbTab)
                ReDim Preserve EarlywoodInputYears(i)
                ReDim Preserve EarlywoodInputEarlywood(i)
                EarlywoodInputYears(i) = LineSplit(0)
                ' LastInputYear is set before the value column is converted, so if the value in
                ' the row for 1901 is bad the message names 1901; if the year itself is bad, it
                ' names the previous row's year.
                LastInputYear = LineSplit(0)
                EarlywoodInputEarlywood(i) = LineSplit(1)
                i = i + 1
            End While
        Catch ex As Exception
            ' A LastInputYear of 0 means no data row was converted, which usually points to a
            ' wrong start row or a header line being parsed as data.
            If LastInputYear <> 0 Then
                MsgBox("Error reading the earlywood input data at or near the following Year:  " & LastInputYear & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the earlywood input data near the header.  Make sure the data start row and column number are correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            ComputeAdjLW_Exception = 1
            EarlywoodInputDataReader.Close()
            LatewoodInputDataReader.Close()
            Exit Sub
        End Try
        EarlywoodInputDataSampleSize = i
        i = 0
        LastInputYear = 0
        Try
            ' Same parsing as the earlywood loop, with the year list kept separately so the two
            ' files can be compared.
            While LatewoodInputDataReader.Peek <> -1
                Line = LatewoodInputDataReader.ReadLine()
                LineSplit = Line.Split(vbTab)
                ReDim Preserve LatewoodInputLatewoodYear(i)
                ReDim Preserve LatewoodInputLatewood(i)
                LatewoodInputLatewoodYear(i) = LineSplit(0)
                LastInputYear = LineSplit(0)
                LatewoodInputLatewood(i) = LineSplit(1)
                i = i + 1
            End While
        Catch ex As Exception
            If LastInputYear <> 0 Then
                MsgBox("Error reading the latewood input data at or near the following Year:  " & LastInputYear & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the latewood input data near the header.  Make sure the data start row and column number are correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            ComputeAdjLW_Exception = 1
            EarlywoodInputDataReader.Close()
            LatewoodInputDataReader.Close()
            Exit Sub
        End Try
        LatewoodInputDataSampleSize = i
        ' Both counts must be non-zero before element 0 and the last element are used in the
        ' checks below.
        If EarlywoodInputDataSampleSize = 0 Or LatewoodInputDataSampleSize = 0 Then
            MsgBox("Earlywood or latewood input data contain no values after the start row.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            ComputeAdjLW_Exception = 1
            EarlywoodInputDataReader.Close()
            LatewoodInputDataReader.Close()
            Exit Sub
        End If
        ' The first and last years and the number of rows are compared. The data file below pairs
        ' earlywood and latewood values by row index, so both files are expected to list the same
        ' years in the same order.
        If EarlywoodInputYears(0) <> LatewoodInputLatewoodYear(0) Then
            MsgBox("Earlywood and latewood input data have different start years.  Input earlywood and latewood data must have the same start years.", MsgBoxStyle.Critical, "Dendro Tools")
            ComputeAdjLW_Exception = 1
            EarlywoodInputDataReader.Close()
            LatewoodInputDataReader.Close()
            Exit Sub
        End If
        If EarlywoodInputYears(EarlywoodInputDataSampleSize - 1) <> LatewoodInputLatewoodYear(LatewoodInputDataSampleSize - 1) Then
            MsgBox("Earlywood and latewood input data have different end years.  Input earlywood and latewood data must have the same end years.", MsgBoxStyle.Critical, "Dendro Tools")
            ComputeAdjLW_Exception = 1
            EarlywoodInputDataReader.Close()
            LatewoodInputDataReader.Close()
            Exit Sub
        End If
        ' Matching first and last years is not enough: earlywood 1900–1950 with 51 rows and
        ' latewood 1900–1950 missing 1920 with 50 rows passes the checks above but fails here.
        If EarlywoodInputDataSampleSize <> LatewoodInputDataSampleSize Then
            MsgBox("Earlywood and latewood input data have different numbers of years.  Input earlywood and latewood data must have the same years.", MsgBoxStyle.Critical, "Dendro Tools")
            ComputeAdjLW_Exception = 1
            EarlywoodInputDataReader.Close()
            LatewoodInputDataReader.Close()
            Exit Sub
        End If
        EarlywoodInputDataReader.Close()
        LatewoodInputDataReader.Close()
        CurrentStep = CurrentStep + 1
        BackgroundPercentComplete = CurrentStep / TotalSteps * 100.0
        BackgroundRun.ReportProgress(BackgroundPercentComplete)

        ' The data file has a Year/EW/LW header and one tab-separated row per year, pairing both
        ' arrays by index and taking the year column from the latewood list.
        ComputeAdjLW_RDataFile = DendroTools_RWorkingDirectory & "\" & "AdjustedLW_RData.txt"
        ' File number 1 is shared by every FileOpen in this form, so each use closes it before the
        ' next one opens it.
        FileOpen(1, ComputeAdjLW_RDataFile, OpenMode.Output)
        PrintLine(1, "Year" & vbTab & "EW" & vbTab & "LW")
        For i = 0 To LatewoodInputDataSampleSize - 1
            PrintLine(1, LatewoodInputLatewoodYear(i) & vbTab & EarlywoodInputEarlywood(i) & vbTab & LatewoodInputLatewood(i))
        Next
        FileClose(1)
        CurrentStep = CurrentStep + 1
        BackgroundPercentComplete = CurrentStep / TotalSteps * 100.0
        BackgroundRun.ReportProgress(BackgroundPercentComplete)

        ' The run script is built from the AdjustedLW.R template: its first nine lines are copied
        ' unchanged, the tenth is replaced by a RegressionType assignment, and the rest is copied
        ' to the end.
        ComputeAdjLW_RScriptFile = DendroTools_Directory & "\" & "AdjustedLW.R"
        objReader = New System.IO.StreamReader(ComputeAdjLW_RScriptFile)
        ComputeAdjLW_RRunScript = DendroTools_RWorkingDirectory & "\" & "ComputeAdjLW_RRunScript.R"
        FileOpen(1, ComputeAdjLW_RRunScript, OpenMode.Output)
        For i = 1 To 9
            RLine = objReader.ReadLine()
            PrintLine(1, RLine)
        Next
        RLine = objReader.ReadLine()
        PrintLine(1, "RegressionType<-" & RegressionType)
        While objReader.Peek <> -1
            RLine = objReader.ReadLine()
            PrintLine(1, RLine)
        End While
        objReader.Close()
        FileClose(1)
        CurrentStep = CurrentStep + 1
        BackgroundPercentComplete = CurrentStep / TotalSteps * 100.0
        BackgroundRun.ReportProgress(BackgroundPercentComplete)

        Dim RProcess As New Process()
        RProcess.StartInfo.FileName = RScriptLocation
        RProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        ' The script path is wrapped in double quotes so a working directory containing spaces
        ' reaches Rscript as one argument.
        RProcess.StartInfo.Arguments = Chr(34) & ComputeAdjLW_RRunScript & Chr(34)
        ' UseShellExecute must be False for CreateNoWindow to take effect, so Rscript runs without
        ' a console window.
        RProcess.StartInfo.UseShellExecute = False
        RProcess.StartInfo.RedirectStandardOutput = False
        RProcess.StartInfo.CreateNoWindow = True
        RProcess.Start()
        ' Waiting here blocks only the worker thread; the form stays responsive while R runs, and
        ' the R output file is read only after the process has exited.
        RProcess.WaitForExit()
        RProcess.Dispose()
        CurrentStep = CurrentStep + 1
        BackgroundPercentComplete = CurrentStep / TotalSteps * 100.0
        BackgroundRun.ReportProgress(BackgroundPercentComplete)

        Try
            ' The output file starts with the user's header line and a blank line before the R
            ' results.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ComputeAdjLW_Exception = 1
            Exit Sub
        End Try
        Dim ROutputReader As System.IO.StreamReader = Nothing
        Try
            ComputeAdjLW_ROutput = DendroTools_RWorkingDirectory & "\" & "AdjustedLW_ROut.txt"
            ' R output layout: two lines skipped, then the correlation, then the p-value, then one
            ' skipped line, then exactly one line per input year.
            ROutputReader = New System.IO.StreamReader(ComputeAdjLW_ROutput)
            RLine = ROutputReader.ReadLine()
            RLine = ROutputReader.ReadLine()
            ' InvariantCulture makes the parse expect a '.' decimal separator whatever the
            ' machine's regional settings.
            Corr = Double.Parse(ROutputReader.ReadLine(), System.Globalization.CultureInfo.InvariantCulture)
            Corr = Round(Corr, 4)
            Pval = Double.Parse(ROutputReader.ReadLine(), System.Globalization.CultureInfo.InvariantCulture)
            Pval = Round(Pval, 4)
            ' Rounding to four places turns a p-value such as 0.00003 into 0, which is reported as
            ' "p < 0.0001"; 0.01234 is printed as "p = 0.0123".
            If Pval = 0 Then
                PrintLine(1, "Earlywood and Latewood Correlation:  " & Corr & ", p < 0.0001")
            Else
                PrintLine(1, "Earlywood and Latewood Correlation:  " & Corr & ", p = " & Pval)
            End If
            PrintLine(1, "")
            PrintLine(1, "Year" & vbTab & "Adjusted Latewood")
            RLine = ROutputReader.ReadLine()
            ' The number of lines copied comes from the input row count, not from the R file; each
            ' line is written to the output unchanged.
            For i = 0 To LatewoodInputDataSampleSize - 1
                RLine = ROutputReader.ReadLine()
                PrintLine(1, RLine)
            Next
            ROutputReader.Close()
        Catch ex As Exception
            MsgBox("Error reading output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            ComputeAdjLW_Exception = 1
            ' ROutputReader starts as Nothing so this close is skipped when opening the R output
            ' file was what failed.
            If ROutputReader IsNot Nothing Then ROutputReader.Close()
            FileClose(1)
            Exit Sub
        End Try
        FileClose(1)
        CurrentStep = CurrentStep + 1
        BackgroundPercentComplete = CurrentStep / TotalSteps * 100.0
        BackgroundRun.ReportProgress(BackgroundPercentComplete)

        ' Temporary files are deleted only on this success path; every earlier Exit Sub leaves
        ' whatever files it had already written in the working directory.
        System.IO.File.Delete(ComputeAdjLW_RDataFile)
        System.IO.File.Delete(ComputeAdjLW_RRunScript)
        System.IO.File.Delete(ComputeAdjLW_ROutput)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' BackgroundWorker raises ProgressChanged on the UI thread, so the progress bar can be set
        ' directly here.
        RunProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' An exception that escaped DoWork arrives in e.Error rather than through the flag, so it
        ' is folded into the same failure status.
        If e.Error IsNot Nothing Then ComputeAdjLW_Exception = 1
        Select Case ComputeAdjLW_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        RunButton.Enabled = True
        RunProgress.Value = 0

    End Sub

    Private Sub ComputeAdjLW_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Sets ComputeAdjLWOpen to 0 when the form closes.
        ComputeAdjLWOpen = 0

    End Sub

End Class
