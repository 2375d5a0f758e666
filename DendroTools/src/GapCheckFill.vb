''' <summary>
''' Fills date gaps in tab-delimited daily or monthly records. The browse and text handlers store
''' the chosen paths and numbers in form fields. The run button checks those fields, records the
''' data type and starts a BackgroundWorker, which reads the fields. The worker skips lines above
''' the start row, copies that row unchanged, and then walks each dated row. Before each row it
''' writes a record of -99 values for every missing day or month. The run button stays disabled
''' until the completion handler shows the gap count or a failure, so only one run uses file number
''' 1 at a time.
''' </summary>
Public Class GapCheckFill
    'Define global control variables
    Dim InputData As String
    Dim OutputData As String
    Dim InputDataStartRow As Integer
    ''' <summary>
    ''' Set at each run to 1 for daily or 2 for monthly; with any other value the worker runs
    ''' neither loop, so the output holds only the header lines.
    ''' </summary>
    Dim InputDataType As Integer
    ''' <summary>
    ''' Number of -99 values that each fill record carries after its date fields.
    ''' </summary>
    Dim InputDataColumns As Integer
    Dim OutputDataHeader As String
    ''' <summary>
    ''' Count of fill records written in the last run; DoWork resets it and the completion handler
    ''' shows it.
    ''' </summary>
    Dim Gaps As Integer
    ''' <summary>
    ''' 0 before a run and 1 after a failed one; the worker's failure paths set it, as does the
    ''' completion handler when the worker threw, and it selects the status text.
    ''' </summary>
    Dim GapCheckFill_Exception As Integer

    ' Form Creating, Loading, Closing, and Formatting
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim linearBrush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(linearBrush, Me.ClientRectangle)
        linearBrush.Dispose()
    End Sub
    Private Sub GapCheckFill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub


    ' Input Data Section
    Private Sub InputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileBrowse.Click
        'Clear errors and warnings
        EntryError.SetError(InputFile, "")
        ' The output error is cleared too, because the "same as input" error is shown on the
        ' output box and a new input choice can resolve it.
        EntryError.SetError(OutputFile, "")

        'Define and show dialog to identify input climate data
        Dim InputBrowseFile As New OpenFileDialog()
        InputBrowseFile.Title = "Select Input Data File"
        InputBrowseFile.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog starts in the folder of the last chosen file only when the box is not empty;
        ' a cancelled dialog leaves InputData and the box unchanged.
        If InputFile.Text <> "" Then
            InputBrowseFile.InitialDirectory = IO.Path.GetDirectoryName(InputData)
        End If
        If (InputBrowseFile.ShowDialog() = DialogResult.OK) Then
            InputData = InputBrowseFile.FileName
            InputFile.Text = InputData
            ' Puts the caret at the end so the file name at the end of a long path stays visible.
            InputFile.SelectionStart = InputFile.Text.Length
        End If
    End Sub
    Private Sub StartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRow.TextChanged
        EntryError.SetError(StartRow, "")
        If StartRow.Text <> "" Then
            ' Text that is not a number makes CType throw, so InputDataStartRow keeps its earlier
            ' value and the error text stays set; RunButton_Click checks that text through
            ' GetError.
            Try
                InputDataStartRow = CType(StartRow.Text, Integer)
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub DataColumns_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataColumns.TextChanged
        EntryError.SetError(DataColumns, "")
        If DataColumns.Text <> "" Then
            ' Parsed the same way as the start row; a bad value keeps the previous column count.
            Try
                InputDataColumns = CType(DataColumns.Text, Integer)
            Catch ex As Exception
                EntryError.SetError(DataColumns, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ' Output Data Section
    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click
        ' Clear errors and warnings
        EntryError.SetError(OutputFile, "")

        'Define and show dialog to identify location to store output
        Dim OutputBrowseFile As New SaveFileDialog()
        OutputBrowseFile.Title = "Select Location and Enter Name for Output Data File"
        OutputBrowseFile.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFile.Text <> "" Then
            OutputBrowseFile.InitialDirectory = IO.Path.GetDirectoryName(OutputData)
        End If
        ' The output path is only chosen here; the worker opens it for writing and replaces any
        ' existing file.
        If (OutputBrowseFile.ShowDialog() = DialogResult.OK) Then
            OutputData = OutputBrowseFile.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If
    End Sub
    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")
        ' The worker writes this text as the output's first line, followed by a blank line.
        OutputDataHeader = OutputHeader.Text
    End Sub

    ' Run Module
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click
        'Check for errors
        If InputData = "" Then
            ' The checks stop at the first failure, so each click flags at most one field.
            EntryError.SetError(InputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If
        ' A start row that is not numeric leaves the error set by StartRow_TextChanged, and that
        ' error blocks the run here.
        If EntryError.GetError(StartRow) <> "" Then
            Exit Sub
        End If
        If DataColumns.Text = "" Then
            EntryError.SetError(DataColumns, "Required input data information missing.")
            Exit Sub
        End If
        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        ' The worker overwrites the output while it reads the input, so the two paths must differ;
        ' the comparison is an exact string match.
        If InputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If
        Try
            ' Opening and closing file number 1 tests that the input can be read before the worker
            ' starts; the worker reuses number 1 for the output, so the file must be closed here.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        ' Define Run

        ' Update Status bar
        StatusLabel.Text = "Status:  Running..."

        ' Identify type of data format
        If Format1.Checked = True Then
            ' If neither option is checked, InputDataType keeps its value from the last run, or 0
            ' before any run.
            InputDataType = 1
        End If
        If Format2.Checked = True Then
            InputDataType = 2
        End If

        ' Disable run button
        GapCheckFill_Exception = 0
        ' RunWorkerAsync throws if the worker is still busy, so the button stays disabled until
        ' the completion handler re-enables it.
        RunButton.Enabled = False

        'Run Module 
        BackgroundRun.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Runs on the worker thread and reports progress through ReportProgress. Failures that are
    ''' caught here close both files, set GapCheckFill_Exception and return. A failure while reading
    ''' the header row is rethrown, so it reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Define working variables
        Dim CurrentDateCheck As Date
        Dim CurrentDateFill As Date
        Dim HeadCurrentDateCheck As Integer
        Dim LineSplit() As String
        Dim CheckMonth As Integer
        Dim CheckDay As Integer
        Dim CheckYear As Integer
        Dim CheckNextDate As Date
        Dim CheckIterator As Integer
        Dim CheckIterator2 As Integer
        Dim FillLine As String
        Dim SkipIterator As Integer
        ' 0 until the first data row has been handled; that row only sets the reference date and
        ' is not checked for a gap.
        Dim CheckFirst As Integer = 0
        Gaps = 0

        ' Define file reading variables
        Dim InputDataReader As System.IO.StreamReader
        Dim InputDataTotalRows As Integer
        Dim InputDataCheckingRow As Integer
        Dim CurrentLine As String

        ' Initiate readers and writers
        InputDataReader = New System.IO.StreamReader(InputData)

        ' Read data file for total rows in input file
        InputDataCheckingRow = 0
        InputDataTotalRows = 0
        ' This first pass only counts lines, to give the denominator for the progress percentage.
        While InputDataReader.Peek <> -1
            CurrentLine = InputDataReader.ReadLine
            InputDataTotalRows = InputDataTotalRows + 1
        End While
        ' The reader keeps text it has already buffered, so the buffer is discarded before
        ' seeking; otherwise later reads would return stale text instead of the start of the file.
        InputDataReader.DiscardBufferedData()
        InputDataReader.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)

        ' Offset rows by start row
        If InputDataStartRow <> 1 Then
            ' With start row 3 the loop runs for 0 and 1 and skips two lines; a 100-line file then
            ' leaves 98 rows for progress.
            For SkipIterator = 0 To InputDataStartRow - 2
                CurrentLine = InputDataReader.ReadLine
            Next
            InputDataTotalRows = InputDataTotalRows - (InputDataStartRow - 1)
        End If

        ' Initialize the output file 
        Try
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            GapCheckFill_Exception = 1
            InputDataReader.Close()
            Exit Sub
        End Try

        ' Read the header (first line) and save it to the output
        Try
            ' The line at the start row is copied unchanged and is not parsed as a date.
            CurrentLine = InputDataReader.ReadLine
            PrintLine(1, CurrentLine)
            InputDataCheckingRow = InputDataCheckingRow + 1
            ' "/" gives a floating result that CType rounds: with 98 rows, row 1 gives 1.02, which
            ' becomes 1, and the last row gives 100.
            HeadCurrentDateCheck = CType(((InputDataCheckingRow / InputDataTotalRows) * 100), Integer)
            BackgroundRun.ReportProgress(HeadCurrentDateCheck)
        Catch ex As Exception
            InputDataReader.Close()
            FileClose(1)
            Throw
        End Try

        ' Start with daily
        If InputDataType = 1 Then

            ' Try
            Try
                ' Step through the dataset, line by line

                While InputDataReader.Peek <> -1

                    ' Read a line from the dataset and parse it by tab
                    CurrentLine = InputDataReader.ReadLine
                    ' The string fields convert to integers implicitly; a non-numeric field, a
                    ' missing column or an impossible date passed to New Date throws, and the
                    ' Catch below handles it.
                    LineSplit = CurrentLine.Split(vbTab)
                    CheckYear = LineSplit(0)
                    CheckMonth = LineSplit(1)
                    CheckDay = LineSplit(2)
                    ' This branch is tested before the first-row branch sets CheckFirst to 1, so
                    ' the first row is written only once.
                    If CheckFirst = 1 Then

                        ' Designate the next row in the file as CheckNextDate; the current line read as CheckCurrentDate
                        ' if CheckDay  <> CheckNextDate  (and this is not the first or last rows of the file), then need to 
                        ' write blank records for the missing day(s) until the current date is reached.  Then write the current line
                        CheckNextDate = New Date(CheckYear, CheckMonth, CheckDay)

                        ' If the previous date is 2001-03-04 and this row is 2001-03-07, fill
                        ' records are written for days 5 and 6 and Gaps rises by 2. For a
                        ' duplicate or earlier date the first fill date is already on or after the
                        ' row's date, so no record is written, the row is copied and the reference
                        ' moves to that date.
                        If CurrentDateCheck.AddDays(1) <> CheckNextDate Then
                            CurrentDateFill = CurrentDateCheck.AddDays(1)

                            Do Until CurrentDateFill >= CheckNextDate
                                ' Create the fill string
                                CheckYear = CurrentDateFill.Year
                                CheckMonth = CurrentDateFill.Month
                                CheckDay = CurrentDateFill.Day
                                Gaps = Gaps + 1
                                ' The first pass writes the date and one -99, and each later pass
                                ' appends another -99. With InputDataColumns = 2 the record for
                                ' 2001-03-05 is 2001, 3, 5, -99, -99 joined by tabs.
                                For CheckIterator = 1 To InputDataColumns
                                    If CheckIterator = 1 Then
                                        FillLine = CType(CheckYear, String) & vbTab & CType(CheckMonth, String) & vbTab & CType(CheckDay, String) & vbTab & "-99"
                                    Else
                                        FillLine = FillLine & vbTab & "-99"
                                    End If
                                Next
                                PrintLine(1, FillLine)
                                CurrentDateFill = CurrentDateFill.AddDays(1)
                            Loop
                            PrintLine(1, CurrentLine)
                            CurrentDateCheck = CheckNextDate
                        Else
                            CurrentDateCheck = CheckNextDate
                            PrintLine(1, CurrentLine)
                        End If
                    End If
                    If CheckFirst = 0 Then
                        CheckFirst = 1
                        CheckNextDate = New Date(CheckYear, CheckMonth, CheckDay)
                        ' The first row also gets fill records for days 1 to day-1 of its own
                        ' month; a first row dated 2001-03-04 is preceded by records for days 1, 2
                        ' and 3.
                        If CheckDay <> 1 Then
                            For CheckIterator2 = 1 To CheckDay - 1
                                Gaps = Gaps + 1
                                For CheckIterator = 1 To InputDataColumns
                                    If CheckIterator = 1 Then
                                        FillLine = CType(CheckYear, String) & vbTab & CType(CheckMonth, String) & vbTab & CType(CheckIterator2, String) & vbTab & "-99"
                                    Else
                                        FillLine = FillLine & vbTab & "-99"
                                    End If
                                Next
                                PrintLine(1, FillLine)
                            Next
                        End If
                        CurrentDateCheck = CheckNextDate
                        PrintLine(1, CurrentLine)
                    End If

                    ' Increment the counters
                    InputDataCheckingRow = InputDataCheckingRow + 1
                    HeadCurrentDateCheck = CType(((InputDataCheckingRow / InputDataTotalRows) * 100), Integer)
                    BackgroundRun.ReportProgress(HeadCurrentDateCheck)

                End While
            Catch ex As Exception
                ' CheckYear is still 0 only when the failure came before any year was converted,
                ' which points to a wrong start row.
                If CheckYear <> 0 Then
                    MsgBox("Error reading the file near the following Year/Month/Day:  " & CheckYear & "/" & CheckMonth & "/" & CheckDay & ".", MsgBoxStyle.Critical, "Dendro Tools")
                Else
                    MsgBox("Error reading the file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                End If
                ' The exception is handled here and not rethrown, so e.Error stays empty; the flag
                ' set below is what marks the run as failed.
                InputDataReader.Close()
                FileClose(1)
                GapCheckFill_Exception = 1
                Exit Sub
            End Try
        End If
        ' Monthly
        If InputDataType = 2 Then

            ' Try
            Try
                ' Step through the dataset, line by line

                While InputDataReader.Peek <> -1

                    ' Read a line from the dataset and parse it by tab
                    CurrentLine = InputDataReader.ReadLine
                    LineSplit = CurrentLine.Split(vbTab)
                    CheckYear = LineSplit(0)
                    CheckMonth = LineSplit(1)
                    If CheckFirst = 1 Then

                        ' Monthly dates are fixed to day 1, so AddMonths comparisons line up. If
                        ' the previous row is 2001-01 and this row is 2001-04, fill records are
                        ' written for months 2 and 3.
                        CheckNextDate = New Date(CheckYear, CheckMonth, 1)

                        If CurrentDateCheck.AddMonths(1) <> CheckNextDate Then
                            CurrentDateFill = CurrentDateCheck.AddMonths(1)

                            ' Create the fill string

                            Do Until CurrentDateFill >= CheckNextDate

                                CheckYear = CurrentDateFill.Year
                                CheckMonth = CurrentDateFill.Month
                                Gaps = Gaps + 1
                                For CheckIterator = 1 To InputDataColumns
                                    If CheckIterator = 1 Then
                                        ' Monthly fill records carry only year and month before
                                        ' the -99 values, for example 2001, 2, -99 joined by tabs.
                                        FillLine = CType(CheckYear, String) & vbTab & CType(CheckMonth, String) & vbTab & "-99"
                                    Else
                                        FillLine = FillLine & vbTab & "-99"
                                    End If
                                Next
                                PrintLine(1, FillLine)
                                CurrentDateFill = CurrentDateFill.AddMonths(1)
                            Loop
                            PrintLine(1, CurrentLine)
                            CurrentDateCheck = CheckNextDate
                        Else
                            CurrentDateCheck = CheckNextDate
                            PrintLine(1, CurrentLine)
                        End If
                    End If
                    If CheckFirst = 0 Then
                        CheckFirst = 1
                        ' Unlike the daily path, the first monthly row gets no leading fill
                        ' records.
                        CurrentDateCheck = New Date(CheckYear, CheckMonth, 1)
                        PrintLine(1, CurrentLine)
                    End If

                    ' Increment the counter and report progress
                    InputDataCheckingRow = InputDataCheckingRow + 1
                    HeadCurrentDateCheck = CType(((InputDataCheckingRow / InputDataTotalRows) * 100), Integer)
                    BackgroundRun.ReportProgress(HeadCurrentDateCheck)
                End While
            Catch ex As Exception
                If CheckYear <> 0 Then
                    MsgBox("Error reading the file near the following Year/Month:  " & CheckYear & "/" & CheckMonth & ".", MsgBoxStyle.Critical, "Dendro Tools")
                Else
                    MsgBox("Error reading the file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                End If
                InputDataReader.Close()
                FileClose(1)
                GapCheckFill_Exception = 1
                Exit Sub
            End Try
        End If
        ' On the normal path both files are closed here, and the flag stays 0.
        InputDataReader.Close()
        FileClose(1)
    End Sub
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' This handler runs on the UI thread, so the bar can be set directly; the worker only
        ' reports values from 0 to 100.
        Me.RunProgress.Value = e.ProgressPercentage
    End Sub
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' An exception rethrown by the worker arrives here and counts as a failure, alongside the
        ' paths that set the flag themselves.
        If e.Error IsNot Nothing Then
            GapCheckFill_Exception = 1
        End If
        Select Case GapCheckFill_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully..." & "Number of Gaps = " & Gaps
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        'Enable run button and clear progress bar
        RunButton.Enabled = True
        RunProgress.Value = 0
    End Sub

    ' Form Closing
    Private Sub GapCheckFill_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        GapCheckFillOpen = 0
    End Sub

End Class
