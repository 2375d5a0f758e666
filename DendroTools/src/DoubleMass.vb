''' <summary>
''' Runs a double mass analysis through R on two columns of a tab-delimited data file and writes the
''' breakpoint results to a chosen output file. The TextChanged and browse handlers keep the form's
''' fields in step with its text boxes and flag bad numbers with the EntryError provider.
''' RunButton_Click checks every entry, then starts BackgroundRun. The worker writes the filtered
''' data to a temporary file, copies the R script with two settings replaced, runs Rscript, and
''' reformats R's output. File number 1 is reused for each of these files in turn, so each must be
''' closed before the next one is opened. DoubleMass_Exception carries success (0) or failure (1) to
''' RunWorkerCompleted, which updates the status and may open the figure form.
''' </summary>
Public Class DoubleMass

    ''' <summary>
    ''' Full path of the input file. It is set only by the browse dialog, never by typing in the
    ''' InputFile box.
    ''' </summary>
    Dim InputData As String

    ''' <summary>
    ''' Paths of the copied R script source, the temporary data file, the run script and R's output
    ''' file. They are built inside BackgroundRun_DoWork, and the last three are deleted only after
    ''' a fully successful run.
    ''' </summary>
    Dim DoubleMass_RScriptFile As String
    Dim DoubleMass_RDataFile As String
    Dim DoubleMass_RRunScript As String
    Dim DoubleMass_ROutput As String

    ''' <summary>
    ''' 1-based number of the header row. Data rows are taken to follow it directly.
    ''' </summary>
    Dim InputDataStartRow As Integer

    ''' <summary>
    ''' 1-based column numbers of the two variables, counted across tab-separated fields; for
    ''' example, 2 selects DataArray(1).
    ''' </summary>
    Dim InputVariable1Column As Integer
    Dim InputVariable2Column As Integer

    ''' <summary>
    ''' Inclusive year range of rows written to the R data file.
    ''' </summary>
    Dim StartYear As Integer
    Dim EndYear As Integer

    Dim OutputDataHeader As String

    Dim SegmentPoints As Integer
    Dim ProbabilityCriterion As Double

    ''' <summary>
    ''' 0 means success and 1 means a handled failure. RunButton_Click resets it before each run,
    ''' and the completed handler also sets it to 1 when the worker raises an exception.
    ''' </summary>
    Dim DoubleMass_Exception As Integer

    ''' <summary>
    ''' Paints a gradient over the whole client area, dim gray at the top-left corner shading to
    ''' black at the bottom-right. The brush is disposed once the fill is done.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim gradBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(gradBrush, Me.ClientRectangle)
        gradBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Sets the defaults that are later written into the R run script. These hold until the Points
    ''' or Probability boxes receive a valid number.
    ''' </summary>
    Private Sub DoubleMass_Load(sender As Object, e As EventArgs) Handles Me.Load
        SegmentPoints = 9
        ProbabilityCriterion = 0.05
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub
    Private Sub InputFileBrowse_Click(sender As Object, e As EventArgs) Handles InputFileBrowse.Click
        ' Clears errors on both paths, because a new input file can resolve the "same as output"
        ' error shown on OutputFile.
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        Dim OpenFileDialog1 As New OpenFileDialog

        OpenFileDialog1.Title = "Select Input Data File"
        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Opens the dialog in the folder of the previously chosen input file, if there is one.
        If Not InputFile.Text = "" Then OpenFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(InputData)
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            InputData = OpenFileDialog1.FileName
            InputFile.Text = InputData
            ' Moves the caret to the end of the box so the file name, not the start of the path,
            ' stays in view.
            InputFile.SelectionStart = InputFile.Text.Length
        End If
    End Sub
    Private Sub StartRow_TextChanged(sender As Object, e As EventArgs) Handles StartRow.TextChanged
        EntryError.SetError(StartRow, "")
        ' Clearing the box leaves the stored number unchanged; RunButton_Click catches the empty
        ' box separately.
        If Not StartRow.Text = "" Then
            Try
                ' Conversion from the text is implicit. On failure the field keeps its last valid
                ' value, and the Run checks refuse it while the error is shown.
                InputDataStartRow = StartRow.Text
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub Variable1Column_TextChanged(sender As Object, e As EventArgs) Handles Variable1Column.TextChanged
        EntryError.SetError(Variable1Column, "")
        If Not Variable1Column.Text = "" Then
            Try
                ' Like the start row, the field keeps its last valid number if conversion fails,
                ' and the shown error blocks the run.
                InputVariable1Column = Variable1Column.Text
            Catch ex As Exception
                EntryError.SetError(Variable1Column, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub Variable2Column_TextChanged(sender As Object, e As EventArgs) Handles Variable2Column.TextChanged
        EntryError.SetError(Variable2Column, "")
        If Not Variable2Column.Text = "" Then
            Try
                InputVariable2Column = Variable2Column.Text
            Catch ex As Exception
                EntryError.SetError(Variable2Column, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub AnalysisStartYear_TextChanged(sender As Object, e As EventArgs) Handles AnalysisStartYear.TextChanged
        EntryError.SetError(AnalysisStartYear, "")
        If Not AnalysisStartYear.Text = "" Then
            Try
                ' Start and end years are not compared with each other. If the start is after the
                ' end, no rows pass the year filter.
                StartYear = AnalysisStartYear.Text
            Catch ex As Exception
                EntryError.SetError(AnalysisStartYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub AnalysisEndYear_TextChanged(sender As Object, e As EventArgs) Handles AnalysisEndYear.TextChanged
        EntryError.SetError(AnalysisEndYear, "")
        If Not AnalysisEndYear.Text = "" Then
            Try
                EndYear = AnalysisEndYear.Text
            Catch ex As Exception
                EntryError.SetError(AnalysisEndYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub OutputFileBrowse_Click(sender As Object, e As EventArgs) Handles OutputFileBrowse.Click
        EntryError.SetError(OutputFile, "")

        Dim SaveFileDialog1 As New SaveFileDialog

        SaveFileDialog1.Title = "Select Location and Enter Name for Output Data File"
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If Not OutputFile.Text = "" Then SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(DoubleMass_OutputData)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DoubleMass_OutputData = SaveFileDialog1.FileName
            OutputFile.Text = DoubleMass_OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If
    End Sub
    ''' <summary>
    ''' The header is plain text, so no conversion or error check is needed.
    ''' </summary>
    Private Sub OutputHeader_TextChanged(sender As Object, e As EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")
        OutputDataHeader = OutputHeader.Text
    End Sub
    Private Sub Points_TextChanged(sender As Object, e As EventArgs) Handles Points.TextChanged
        EntryError.SetError(Points, "")
        If Not Points.Text = "" Then
            Try
                ' SegmentPoints is written to the R script as the segmentpoints setting.
                SegmentPoints = Points.Text
            Catch ex As Exception
                EntryError.SetError(Points, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub Probability_TextChanged(sender As Object, e As EventArgs) Handles Probability.TextChanged
        EntryError.SetError(Probability, "")
        If Not Probability.Text = "" Then
            Try
                ' Parsed with the current culture but written to the R script with the invariant
                ' culture. For example, "0,05" entered under a comma-decimal culture reaches R as
                ' 0.05.
                ProbabilityCriterion = Probability.Text
            Catch ex As Exception
                EntryError.SetError(Probability, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub RunButton_Click(sender As Object, e As EventArgs) Handles RunButton.Click
        ' Checks run in field order and stop at the first problem, so only one error icon is added
        ' per click.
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
        ' A non-empty box can still hold text that failed conversion. The error text left by its
        ' TextChanged handler is what refuses it here.
        If EntryError.GetError(StartRow) <> "" Then Exit Sub
        If Variable1Column.Text = "" Then
            EntryError.SetError(Variable1Column, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Variable1Column) <> "" Then Exit Sub
        If Variable2Column.Text = "" Then
            EntryError.SetError(Variable2Column, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Variable2Column) <> "" Then Exit Sub
        If AnalysisStartYear.Text = "" Then
            EntryError.SetError(AnalysisStartYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(AnalysisStartYear) <> "" Then Exit Sub
        If AnalysisEndYear.Text = "" Then
            EntryError.SetError(AnalysisEndYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(AnalysisEndYear) <> "" Then Exit Sub
        If DoubleMass_OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        ' Compares the path strings exactly, so two different spellings of the same file pass this
        ' check.
        If InputData = DoubleMass_OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If
        If Points.Text = "" Then
            EntryError.SetError(Points, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Points) <> "" Then Exit Sub
        If Probability.Text = "" Then
            EntryError.SetError(Probability, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Probability) <> "" Then Exit Sub

        ' Opens and closes the input once so that an unreadable file is reported here, before the
        ' worker starts.
        Try
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."

        DoubleMass_Exception = 0

        ' Disabled until RunWorkerCompleted re-enables it, which prevents a second run from
        ' starting while the worker shares these fields and file number 1.
        RunButton.Enabled = False
        BackgroundRun.RunWorkerAsync()

    End Sub
    Private Sub BackgroundRun_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim LineIn As String
        Dim DataArray() As String
        Dim Variable1Value As Double
        Dim Variable2Value As Double
        Dim ResponseCode As MsgBoxResult
        Dim NegativePrompted As Integer
        Dim ProgressCounter As Integer = 0
        Dim NumberOfTasks As Integer = 4
        Dim Percentage As Integer
        Dim DoubleMass_RScript As System.IO.StreamReader
        Dim RLine As Integer
        Dim RunScriptProcess As Process
        Dim ColumnHeader1 As String
        Dim ColumnHeader2 As String
        Dim ROutputInfo As System.IO.StreamReader
        Dim Breakpoints As Integer
        Dim BreakpointData() As String
        Dim Year As Integer
        Dim sr As System.IO.StreamReader

        Dim SegmentCounter As Integer

        sr = New System.IO.StreamReader(InputData)

        'read to get to start row
        If Not InputDataStartRow = 1 Then
            For SegmentCounter = 0 To InputDataStartRow - 2
                LineIn = sr.ReadLine
            Next
        End If

        'establish temp R output file
        DoubleMass_RDataFile = DendroTools_RWorkingDirectory & "\DoubleMass_RData.txt"
        ' If the temporary file cannot be created, the reader is closed and the exception is
        ' rethrown. It then reaches RunWorkerCompleted as e.Error, which marks the run as failed.
        Try
            FileOpen(1, DoubleMass_RDataFile, OpenMode.Output)
        Catch
            sr.Close()
            Throw
        End Try

        'read headers
        Try
            ' The header row supplies the two column names. A missing line or a column number
            ' beyond the row's field count throws here.
            LineIn = sr.ReadLine
            DataArray = LineIn.Split(vbTab)
            ColumnHeader1 = DataArray(InputVariable1Column - 1)
            ColumnHeader2 = DataArray(InputVariable2Column - 1)
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            DoubleMass_Exception = 1
            FileClose(1)
            sr.Close()
            Exit Sub
        End Try

        'write out new temp data
        PrintLine(1, "Year" & vbTab & ColumnHeader1 & vbTab & ColumnHeader2)
        Year = 0
        NegativePrompted = 0

        Try
            Do While sr.Peek <> -1

                LineIn = sr.ReadLine
                DataArray = LineIn.Split(vbTab)
                ' The first field of each data row must be a year. A non-numeric value throws,
                ' even for rows that the year filter would skip.
                Year = DataArray(0)

                If Year >= StartYear And Year <= EndYear Then
                    Variable1Value = DataArray(InputVariable1Column - 1)
                    Variable2Value = DataArray(InputVariable2Column - 1)
                    ' The question is asked only for the first negative value. Answering Yes turns
                    ' that value and every later negative value into its absolute value without
                    ' asking again.
                    If Variable1Value < 0 Or Variable2Value < 0 Then
                        If NegativePrompted = 0 Then
                            NegativePrompted = 1
                            'ask user if they want to continue
                            'answer will apply to subsequent instances of negative values
                            ResponseCode = MsgBox("A negative value was detected in the input data.  While this is not the ideal situation for double mass analysis, Dendro Tools can continue by taking the absolute values of all negative numbers.  Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Dendro Tools")
                            If ResponseCode = vbNo Then
                                DoubleMass_Exception = 1
                                FileClose(1)
                                sr.Close()
                                Exit Sub
                            Else
                                If Variable1Value < 0 Then Variable1Value = Variable1Value * (-1)
                                If Variable2Value < 0 Then Variable2Value = Variable2Value * (-1)
                            End If
                        Else
                            If Variable1Value < 0 Then Variable1Value = Variable1Value * (-1)
                            If Variable2Value < 0 Then Variable2Value = Variable2Value * (-1)
                        End If
                    End If
                    ' Values are written with the invariant culture so that R always reads a dot
                    ' as the decimal separator.
                    PrintLine(1, Year & vbTab & Variable1Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & vbTab & Variable2Value.ToString(System.Globalization.CultureInfo.InvariantCulture))
                End If

            Loop
        Catch ex As Exception
            ' Year still holds the last year parsed successfully. If it is 0, nothing after the
            ' header was read, so the header message is shown instead.
            If Not Year = 0 Then
                MsgBox("Error reading the input data at or near the following Year:  " & Year & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            DoubleMass_Exception = 1
            FileClose(1)
            sr.Close()
            Exit Sub
        End Try

        sr.Close()
        FileClose(1)

        'report progress
        ProgressCounter = ProgressCounter + 1
        ' The integer division result is scaled to a percentage. With four tasks, the progress
        ' values are 25, 50, 75 and 100.
        Percentage = (ProgressCounter / NumberOfTasks) * 100
        BackgroundRun.ReportProgress(Percentage)

        DoubleMass_RScriptFile = DendroTools_Directory & "\DoubleMass.R"
        DoubleMass_RScript = New System.IO.StreamReader(DoubleMass_RScriptFile)

        DoubleMass_RRunScript = DendroTools_RWorkingDirectory & "\DoubleMass_RRunScript.R"
        FileOpen(1, DoubleMass_RRunScript, OpenMode.Output)

        'copy the DoubleMass script to working directory with modifications required for this run
        RLine = 1
        Do
            LineIn = DoubleMass_RScript.ReadLine
            PrintLine(1, LineIn)
            RLine = RLine + 1
        Loop Until RLine > 9

        'replace line 10 with the segment points setting
        DoubleMass_RScript.ReadLine()
        PrintLine(1, "segmentpoints<-" & SegmentPoints)

        'replace line 11 with the probability criterion setting
        DoubleMass_RScript.ReadLine()
        PrintLine(1, "probabilitycriterion<-" & ProbabilityCriterion.ToString(System.Globalization.CultureInfo.InvariantCulture))

        Do While DoubleMass_RScript.Peek <> -1
            LineIn = DoubleMass_RScript.ReadLine
            PrintLine(1, LineIn)
        Loop

        DoubleMass_RScript.Close()
        FileClose(1)

        'report progress
        ProgressCounter = ProgressCounter + 1
        Percentage = (ProgressCounter / NumberOfTasks) * 100
        BackgroundRun.ReportProgress(Percentage)

        'run RScript
        RunScriptProcess = New System.Diagnostics.Process
        RunScriptProcess.StartInfo.FileName = RScriptLocation
        RunScriptProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        ' The script path is quoted so that spaces in the working directory do not split it into
        ' several arguments.
        RunScriptProcess.StartInfo.Arguments = """" & DoubleMass_RRunScript & """"
        RunScriptProcess.StartInfo.UseShellExecute = False
        RunScriptProcess.StartInfo.RedirectStandardOutput = False
        RunScriptProcess.StartInfo.CreateNoWindow = True
        RunScriptProcess.Start()
        ' Blocks the worker thread until R exits. The exit code is not read, so a failed script
        ' shows up only when its output file is read below.
        RunScriptProcess.WaitForExit()
        RunScriptProcess.Dispose()

        'report progress
        ProgressCounter = ProgressCounter + 1
        Percentage = (ProgressCounter / NumberOfTasks) * 100
        BackgroundRun.ReportProgress(Percentage)

        'write results to output file
        Try
            ' Opening the output file overwrites any file already at that path.
            FileOpen(1, DoubleMass_OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            DoubleMass_Exception = 1
            Exit Sub
        End Try
        ' Records the entered year range, not the years actually found in the data.
        PrintLine(1, "Analysis Start Year:" & vbTab & StartYear)
        PrintLine(1, "Analysis End Year:" & vbTab & EndYear)
        PrintLine(1, "")

        Try
            DoubleMass_ROutput = DendroTools_RWorkingDirectory & "\DoubleMass_ROut.txt"
            ROutputInfo = New System.IO.StreamReader(DoubleMass_ROutput)

            ROutputInfo.ReadLine()
            ROutputInfo.ReadLine()
            LineIn = ROutputInfo.ReadLine
            ' Implicit conversion to Integer, so a non-numeric count line throws into the handler
            ' below.
            Breakpoints = LineIn

            'write the number of detected breakpoints
            PrintLine(1, "Detected Breakpoints:" & vbTab & Breakpoints)
            PrintLine(1, "")

            ROutputInfo.ReadLine()
            LineIn = ROutputInfo.ReadLine

            BreakpointData = LineIn.Split(vbTab)
            ' Writes the first three header fields with an added "Breakpoint" label column.
            PrintLine(1, BreakpointData(0) & vbTab & BreakpointData(1) & vbTab & BreakpointData(2) & vbTab & "Breakpoint")

            Do While ROutputInfo.Peek <> -1
                LineIn = ROutputInfo.ReadLine
                BreakpointData = LineIn.Split(vbTab)
                ' The fourth field flags each row. A value of 1 marks a breakpoint with "*", 0
                ' writes a blank, and any other value leaves the row out of the output.
                Select Case CInt(BreakpointData(3))
                    Case 0
                        PrintLine(1, BreakpointData(0) & vbTab & BreakpointData(1) & vbTab & BreakpointData(2) & vbTab & " ")
                    Case 1
                        PrintLine(1, BreakpointData(0) & vbTab & BreakpointData(1) & vbTab & BreakpointData(2) & vbTab & "*")
                End Select
            Loop

            ROutputInfo.Close()

        Catch ex As Exception
            MsgBox("Error reading output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            DoubleMass_Exception = 1
            ' ROutputInfo is Nothing when R's output file could not be opened, for example when
            ' Rscript failed before writing it.
            If ROutputInfo IsNot Nothing Then ROutputInfo.Close()
            FileClose(1)
            Exit Sub
        End Try

        FileClose(1)

        'report progress
        ProgressCounter = ProgressCounter + 1
        Percentage = (ProgressCounter / NumberOfTasks) * 100
        BackgroundRun.ReportProgress(Percentage)

        'remove temp files
        System.IO.File.Delete(DoubleMass_RDataFile)
        System.IO.File.Delete(DoubleMass_RRunScript)
        System.IO.File.Delete(DoubleMass_ROutput)

    End Sub
    Private Sub BackgroundRun_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' BackgroundWorker raises this event on the thread that started the run, which lets the
        ' worker update the progress bar without touching the control directly.
        RunProgress.Value = e.ProgressPercentage
    End Sub
    Private Sub BackgroundRun_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' Unhandled exceptions from the worker, such as the rethrow after the temporary file fails
        ' to open or a missing R script, arrive here instead of setting the flag themselves.
        If e.Error IsNot Nothing Then DoubleMass_Exception = 1
        Select Case DoubleMass_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
                ' DoubleMassFigOpen is set to 1 so that only one figure form is opened while the
                ' flag stays set.
                If DoubleMassFigOpen = 0 Then
                    DoubleMassFigOpen = 1
                    Dim FigForm As New DoubleMassFig
                    FigForm.MdiParent = MainParent
                    FigForm.Show()
                End If
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        ' Resetting the button and progress bar after either outcome makes the form ready for
        ' another run.
        RunButton.Enabled = True
        RunProgress.Value = 0

    End Sub
    Private Sub DoubleMass_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Clears the shared DoubleMassOpen flag when this form closes.
        DoubleMassOpen = 0
    End Sub
End Class
