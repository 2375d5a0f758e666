''' <summary>
''' Computes how often a tree-ring series meets or passes a critical value: it reads one
''' tab-separated column between a start year and an end year, counts the qualifying values, and
''' writes a return interval and recurrence probabilities to a text file. The TextChanged handlers
''' parse each entry into form-level fields and flag bad input through EntryError. RunButton_Click
''' checks those entries and flags before starting BackgroundRun. DoWork reads the fields, does the
''' work off the UI thread and records failure in ReturnTime_Exception. RunWorkerCompleted then
''' reports the status, re-enables the button and may open the figure form.
''' </summary>
Public Class ReturnTime
    Inherits System.Windows.Forms.Form

    'Message queue variables 
    Dim InputData As String
    ''' <summary>
    ''' One-based line number holding the header row. DoWork consumes every line up to and including
    ''' this one, so data starts on the next line.
    ''' </summary>
    Dim InputDataStartRow As Integer
    ''' <summary>
    ''' One-based column of the value to analyse; DoWork indexes the split line with InputColumn -
    ''' 1, because column 0 always holds the year.
    ''' </summary>
    Dim InputColumn As Integer
    Dim StartYear As Integer
    Dim EndYear As Integer
    ''' <summary>
    ''' Copied from the combo box when a run starts. 0 counts values at or above CriticalValue and 1
    ''' counts values at or below it.
    ''' </summary>
    Dim CriticalAboveBelow As Integer
    Dim CriticalValue As Double
    ''' <summary>
    ''' Number of rows in the N-year probability table. It defaults to 100 on load and is replaced
    ''' only by a valid NYearEntry value.
    ''' </summary>
    Dim NYear As Integer
    Dim OutputDataHeader As String 

    'Other variables
    Dim ReturnTime_Exception As Integer

    ''' <summary>
    ''' Paints a diagonal gradient behind the controls, from DimGray at the top-left corner to Black
    ''' at the bottom-right.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' The brush is built from the current ClientSize on every paint and disposed by Using, so
        ' the gradient follows resizing without leaking GDI objects.
        Using gradientBrush As _
            New System.Drawing.Drawing2D.LinearGradientBrush( _
                New Point(0, 0), _
                New Point(ClientSize.Width, ClientSize.Height), _
                Color.DimGray, _
                Color.Black)
            e.Graphics.FillRectangle(gradientBrush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub ReturnTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selects the "above" option so CriticalAboveBelowSelect always has a valid index when
        ' RunButton_Click reads it.
        CriticalAboveBelowSelect.SelectedIndex = 0
        NYear = 100
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

    Private Sub InputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileBrowse.Click

        Dim InputDataDialog As New OpenFileDialog()
        Dim ResultInput As DialogResult

        'Reset the error provider
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        'Select the input file (remember that everything must be lower case)
        InputDataDialog.Title = "Select Input Data File"
        InputDataDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog reopens in the folder of the last chosen input file, but only when the text
        ' box shows a path.
        If InputFile.Text = "" Then Else InputDataDialog.InitialDirectory = IO.Path.GetDirectoryName(InputData)
        ResultInput = InputDataDialog.ShowDialog()
        If (ResultInput = Windows.Forms.DialogResult.OK) Then

            InputData = InputDataDialog.FileName

            InputFile.Text = InputData
            ' Moves the caret to the end so the file name, not the start of a long path, is
            ' visible in the box.
            InputFile.SelectionStart = InputFile.Text.Length

        End If
    End Sub

    ''' <summary>
    ''' Clearing the text leaves the last parsed value in the field. RunButton_Click still refuses
    ''' to run on an empty box, so the stale value is never used. A failed CInt also leaves the old
    ''' value in place, and the error flag set here blocks the run.
    ''' </summary>
    Private Sub StartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRow.TextChanged
        EntryError.SetError(StartRow, "")

        If Not StartRow.Text = "" Then
            Try
                InputDataStartRow = CInt(StartRow.Text)
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DataColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataColumn.TextChanged
        EntryError.SetError(DataColumn, "")

        If Not DataColumn.Text = "" Then
            Try
                InputColumn = CInt(DataColumn.Text)
            Catch ex As Exception
                EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StartYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartYearEntry.TextChanged
        EntryError.SetError(StartYearEntry, "")

        If Not StartYearEntry.Text = "" Then
            Try
                StartYear = CInt(StartYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(StartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndYearEntry.TextChanged
        EntryError.SetError(EndYearEntry, "")

        If Not EndYearEntry.Text = "" Then
            Try
                EndYear = CInt(EndYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(EndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the integer handlers, but CDbl accepts fractional critical values such as
    ''' 1.25.
    ''' </summary>
    Private Sub CriticalValueEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CriticalValueEntry.TextChanged
        EntryError.SetError(CriticalValueEntry, "")

        If Not CriticalValueEntry.Text = "" Then
            Try
                CriticalValue = CDbl(CriticalValueEntry.Text)
            Catch ex As Exception
                EntryError.SetError(CriticalValueEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub NYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NYearEntry.TextChanged
        EntryError.SetError(NYearEntry, "")

        If Not NYearEntry.Text = "" Then
            Try
                NYear = CInt(NYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(NYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click
        Dim ReturnTime_OutputDataDialog As New SaveFileDialog()
        Dim ResultOutput As DialogResult

        'Reset the error provider
        EntryError.SetError(OutputFile, "")

        'Select the output file (remember that everything must be lower case)
        ReturnTime_OutputDataDialog.Title = "Select Location and Enter Name for Output Data File"
        ReturnTime_OutputDataDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Reopens in the folder of the current output path when one is already shown.
        If OutputFile.Text = "" Then Else ReturnTime_OutputDataDialog.InitialDirectory = IO.Path.GetDirectoryName(ReturnTime_OutputData)
        ResultOutput = ReturnTime_OutputDataDialog.ShowDialog()
        If (ResultOutput = Windows.Forms.DialogResult.OK) Then

            ReturnTime_OutputData = ReturnTime_OutputDataDialog.FileName

            OutputFile.Text = ReturnTime_OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length

        End If
    End Sub
    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")

        OutputDataHeader = OutputHeader.Text

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first problem, so only one missing entry is
    ''' flagged per click.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click
        'Check for input and output file names for errors before attempting to open the input 
        'and output files.
        If InputData = "" Then
            EntryError.SetError(InputFile, "Required input dataset missing.")
            Exit Sub
        ElseIf StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        ElseIf DataColumn.Text = "" Then
            EntryError.SetError(DataColumn, "Required input data information missing.")
            Exit Sub
        ElseIf StartYearEntry.Text = "" Then
            EntryError.SetError(StartYearEntry, "Required analysis information missing.")
            Exit Sub
        ElseIf EndYearEntry.Text = "" Then
            EntryError.SetError(EndYearEntry, "Required analysis information missing.")
            Exit Sub
        ElseIf CriticalValueEntry.Text = "" Then
            EntryError.SetError(CriticalValueEntry, "Required analysis information missing.")
            Exit Sub
        ElseIf NYearEntry.Text = "" Then
            EntryError.SetError(NYearEntry, "Required analysis information missing.")
            Exit Sub
        ElseIf ReturnTime_OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        ElseIf InputData = ReturnTime_OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        ElseIf OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If
        ' Catches entries that are present but unparsable, using the messages the TextChanged
        ' handlers left on EntryError.
        If EntryError.GetError(StartRow) <> "" OrElse EntryError.GetError(DataColumn) <> "" OrElse EntryError.GetError(StartYearEntry) <> "" OrElse EntryError.GetError(EndYearEntry) <> "" OrElse EntryError.GetError(CriticalValueEntry) <> "" OrElse EntryError.GetError(NYearEntry) <> "" Then Exit Sub

        'Then check for other input errors.
        Try
            ' Opens and closes file number 1 only to prove the input file is readable before any
            ' UI state changes.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        'Show that the run is starting
        StatusLabel.Text = "Status:  Running..."

        'Setup variables and buttons based on form selections and disable the run button 
        'to eliminate problems with pushing the button multiple times.
        Select Case CriticalAboveBelowSelect.SelectedIndex
            ' Only indexes 0 and 1 are handled. Any other index leaves CriticalAboveBelow at its
            ' previous value.
            Case 0
                CriticalAboveBelow = 0
            Case 1
                CriticalAboveBelow = 1
        End Select

        'Reset the error codes for the background worker
        ReturnTime_Exception = 0

        'Disable run button
        RunButton.Enabled = False

        'Run the background worker
        BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and only reads the fields set before RunWorkerAsync. Problems are
    ''' reported through MsgBox and ReturnTime_Exception = 1 rather than by throwing.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        'Message Queue Variables
        Dim Data_i(0) As Double

        Dim ProgressCheck As Integer
        Dim ProgressPercentage As Integer
        Dim ProgressTotal As Integer

        'InputFileReader Variables and Output File Writer
        Dim myReader_InputFile As System.IO.StreamReader
        Dim strTextLine As String

        'Variables
        Dim j As Integer
        Dim k As Integer

        'Variables for input data section
        Dim DataArrayStringSplit() As String
        Dim YearInput As Integer
        Dim YearFlag As Integer

        'Variables for data processing
        Dim JMax As Integer
        Dim NValue As Integer
        Dim ReturnInterval As Double
        Dim ProbInterval As Double
        Dim ProbNYear As Double

        'Read the input data file a line at a time.
        myReader_InputFile = New System.IO.StreamReader(InputData)

        'Read (throw away) the header and make sure to stop at the start of the data.
        If InputDataStartRow = 1 Then
            'do nothing there is no header
        Else
            For k = 0 To InputDataStartRow - 2
                strTextLine = myReader_InputFile.ReadLine()
            Next
        End If

        'Reset ProgressCheck
        ProgressCheck = 0

        ' There are three stages (reading, statistics, writing), reported as CInt(33.3) = 33,
        ' CInt(66.7) = 67 and 100 percent.
        ProgressTotal = 3

        'Read (throw way header just before the data starts.
        strTextLine = myReader_InputFile.ReadLine()

        'Begin running through all of the data.
        Try
            ' Peek returns -1 at end of file, so the loop also ends cleanly when EndYear is never
            ' reached.
            While myReader_InputFile.Peek <> -1
                strTextLine = myReader_InputFile.ReadLine()
                DataArrayStringSplit = strTextLine.Split(Chr(9))

                YearInput = CInt(DataArrayStringSplit(0))

                ' YearFlag is never reset. Once the start year is seen, every later row is
                ' collected until the end year row.
                If YearInput = StartYear Then YearFlag = 1

                ' -99 marks a missing value and is skipped, so JMax counts only real observations.
                If YearFlag = 1 And Not CDbl(DataArrayStringSplit(InputColumn - 1)) = -99 Then
                    'Redim data arrray and read in the data for this year
                    ReDim Preserve Data_i(JMax)
                    Data_i(JMax) = CDbl(DataArrayStringSplit(InputColumn - 1))

                    JMax = JMax + 1

                End If

                ' The end-year row is tested after its value is stored, so the range is inclusive
                ' of EndYear.
                If YearInput = EndYear Then
                    Exit While
                End If

            End While
        Catch ex As Exception
            ' YearInput still 0 means the very first data line failed to parse, which usually
            ' points to a wrong start row.
            If Not YearInput = 0 Then
                MsgBox("Error reading the input data near the following Year:  " & YearInput & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the row where the input data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            myReader_InputFile.Close()
            ReturnTime_Exception = 1
            Exit Sub
        End Try

        'Check the validity of the data read into this program, and then close the text reader.
        If YearFlag = 0 Then
            MsgBox("Unable to find analysis start date in the input data.  Recheck the analysis start date.", MsgBoxStyle.Critical, "Dendro Tools")
            myReader_InputFile.Close()
            ReturnTime_Exception = 1
            Exit Sub

        End If

        'Close the input data file.
        myReader_InputFile.Close()

        ProgressCheck = ProgressCheck + 1
        ProgressPercentage = CInt((ProgressCheck / ProgressTotal) * 100)
        BackgroundRun.ReportProgress(ProgressPercentage)

        'Order the data, check for data being above or below the critical
        'value and count that number of years, and then compute the statistics.
        Select Case CriticalAboveBelow
            Case 0
                ' Sorting puts the qualifying values first: descending order for "above",
                ' ascending for "below". The counting loop can then stop at the first value that
                ' fails.
                Array.Sort(Data_i)
                Array.Reverse(Data_i)
            Case 1
                Array.Sort(Data_i)
        End Select

        NValue = 0

        For k = 0 To JMax - 1
            Select Case CriticalAboveBelow
                Case 0
                    ' With a sorted array of 5, 4, 3, 2 and CriticalValue 3, the loop counts 5, 4
                    ' and 3, then exits at 2, giving NValue = 3. Values equal to the critical
                    ' value count.
                    If Data_i(k) < CriticalValue Then
                        Exit For
                    Else
                        NValue = NValue + 1
                    End If
                Case 1
                    If Data_i(k) > CriticalValue Then
                        Exit For
                    Else
                        NValue = NValue + 1
                    End If
            End Select
        Next

        ' NValue is the qualifying count. For example, 99 years read with 9 at or above the
        ' critical value give a return interval of 100 / 9 = 11.1 years and a yearly probability of
        ' 0.09. With none, the interval is infinite and the probability 0.
        ReturnInterval = (JMax + 1) / NValue
        ' The yearly probability is the reciprocal of the interval, so it equals NValue / (JMax +
        ' 1).
        ProbInterval = 1 / ReturnInterval

        'Increase progress
        ProgressCheck = ProgressCheck + 1
        ProgressPercentage = CInt((ProgressCheck / ProgressTotal) * 100)
        BackgroundRun.ReportProgress(ProgressPercentage)

        'Write the output file
        Try
            ' File number 1 is free again because the probe in RunButton_Click closed it. A
            ' failure to open is caught here. Errors in the later PrintLine calls are not caught,
            ' but they reach e.Error in RunWorkerCompleted.
            FileOpen(1, ReturnTime_OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")

        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ReturnTime_Exception = 1
            Exit Sub

        End Try

        PrintLine(1, "Analysis Start Year:" & vbTab & vbTab & StartYear)
        PrintLine(1, "Analysis End Year:" & vbTab & vbTab & EndYear)
        PrintLine(1, "")
        PrintLine(1, "Critical Value:" & vbTab & vbTab & vbTab & CriticalValue)
        ' Values are rounded only for printing. The N-year table below uses the unrounded
        ' ProbInterval.
        PrintLine(1, "Return Interval:" & vbTab & vbTab & Math.Round(ReturnInterval, 1) & " years")
        PrintLine(1, "Probability In Any Year:" & vbTab & Math.Round(ProbInterval, 4))
        PrintLine(1, "")
        PrintLine(1, "N-Year" & vbTab & "Probability of Recurrence")

        ' Each row is the chance of at least one occurrence within j years, 1 - (1 - p)^j. With p
        ' = 0.09 and j = 2, this gives 1 - 0.8281 = 0.1719. NYear of 0 or less writes no rows.
        For j = 1 To NYear
            ProbNYear = 1 - Math.Pow((1 - ProbInterval), j)
            PrintLine(1, j & vbTab & Math.Round(ProbNYear, 4))
        Next

        ' The file must be closed before the figure form opens after completion, so all rows are
        ' flushed to disk.
        FileClose(1)

        'End of the first part of the program
        ProgressCheck = ProgressCheck + 1
        ProgressPercentage = CInt((ProgressCheck / ProgressTotal) * 100)
        BackgroundRun.ReportProgress(ProgressPercentage)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' ProgressChanged runs on the UI thread, so the progress bar can be updated here directly.
        RunProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        Dim ReturnTimeFigInit As ReturnTimeFig

        ' An exception thrown out of DoWork is folded into the same failure code as the errors
        ' DoWork reports itself.
        If e.Error IsNot Nothing Then ReturnTime_Exception = 1
        Select Case ReturnTime_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"

                ' ReturnTimeFigOpen keeps more than one figure window from opening. The window is
                ' shown inside MainParent as an MDI child, and only after a successful run.
                If ReturnTimeFigOpen = 0 Then
                    ReturnTimeFigOpen = 1
                    ReturnTimeFigInit = New ReturnTimeFig()
                    ReturnTimeFigInit.MdiParent = MainParent
                    ReturnTimeFigInit.Show()
                End If

            Case 1
                StatusLabel.Text = "Status:  Run Failed"
            Case 2
                StatusLabel.Text = "Status:  Run Completed...Probability Zero"

        End Select

        'Enable run button
        RunButton.Enabled = True

        'Reset progress bar
        RunProgress.Value = 0
    End Sub

    Private Sub ReturnTime_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the open flag so this form is no longer marked as open once it closes.
        ReturnTimeOpen = 0
    End Sub
End Class
