' Computes monthly or yearly averages or totals of one tab-delimited column in a daily data file
' and writes them to a new tab-delimited file. Control event handlers copy each setting into a
' private field as the user edits, and RunButton_Click validates the settings, marking the first
' problem with the EntryError provider, before turning radio buttons into the numeric codes
' InputDataType, ComputeType and ComputeBy. BackgroundRun_DoWork then does the work on a worker
' thread, reading those fields rather than the controls, writing through file number 1 and
' reporting progress as a percentage of lines read. It sets ComputeAvgTotal_Exception to 1 on
' failure, and RunWorkerCompleted reads that flag to set the status text and re-enable the run
' button. A value of -99 marks missing data in both files, and the last output column counts days
' that were missing or lay outside the data.
Imports System.IO

Public Class ComputeAvgTotal


    ''' <summary>
    ''' Full path of the input file. It is assigned only in InputFileBrowse_Click, and
    ''' RunButton_Click compares it with OutputData to stop a run from overwriting its own input.
    ''' </summary>
    Private InputData As String
    Private OutputData As String

    ''' <summary>
    ''' 1-based row of the header line. DoWork skips the rows above it, reads the header from it and
    ''' treats every later line as data.
    ''' </summary>
    Private InputDataStartRow As Integer
    ''' <summary>
    ''' 1-based column to aggregate. Every parsed line is indexed with InputDataColumn - 1, so 1
    ''' selects the first field.
    ''' </summary>
    Private InputDataColumn As Integer
    ''' <summary>
    ''' 1 when Format1 is chosen, meaning each line has year, month and day fields. 2 when Format2
    ''' is chosen, meaning there is no day field, which only the month-range mode can handle.
    ''' </summary>
    Private InputDataType As Integer

    ''' <summary>
    ''' 1 writes the mean of the non-missing values, 2 writes their sum.
    ''' </summary>
    Private ComputeType As Integer
    ''' <summary>
    ''' 1 writes one row per selected month, 2 writes one row per start-to-end month range.
    ''' </summary>
    Private ComputeBy As Integer
    ''' <summary>
    ''' One flag per calendar month, indexed month - 1. A flag is 1 while that month's box is
    ''' checked, and month mode writes only months whose flag is 1.
    ''' </summary>
    Private ComputeByMonth(11) As Integer
    ''' <summary>
    ''' Selected index of StartMonth. Index 0 is rejected when a range run starts, so a run uses
    ''' only 1 to 12, which DoWork compares directly with the month numbers in the file.
    ''' </summary>
    Private ComputeRangeStart As Integer
    ''' <summary>
    ''' Selected index of EndMonth, used in the same way. An end lower than the start means the
    ''' range wraps past December into the next year.
    ''' </summary>
    Private ComputeRangeEnd As Integer

    ''' <summary>
    ''' Free text written as the first line of the output, followed by a blank line.
    ''' </summary>
    Private OutputDataHeader As String

    ''' <summary>
    ''' 0 for success and 1 for failure. RunButton_Click resets it before each run, DoWork sets it
    ''' when it aborts, and RunWorkerCompleted reads it.
    ''' </summary>
    Private ComputeAvgTotal_Exception As Integer


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        MyBase.OnPaint(e)
        ' A new gradient brush is built on every paint so that it always spans the current client
        ' size. That is why it is disposed right after the fill.
        Dim linGradBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(linGradBrush, Me.ClientRectangle)
        linGradBrush.Dispose()

    End Sub

    Private Sub ComputeAvgTotal_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Both combos start on index 0, which range validation treats as "not selected", so the
        ' user must pick real months before a range run.
        StartMonth.SelectedIndex = 0
        EndMonth.SelectedIndex = 0
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub


    Private Sub InputFileBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InputFileBrowse.Click

        ' Both errors are cleared because the output error can come from the input and output
        ' paths being the same.
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim InputBrowse As New OpenFileDialog
        InputBrowse.Title = "Select Input Data File"
        InputBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Reopening the dialog starts in the folder of the last chosen input file, but only when
        ' the box already shows a path.
        If InputFile.Text <> "" Then
            InputBrowse.InitialDirectory = Path.GetDirectoryName(InputData)
        End If


        If InputBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            InputData = InputBrowse.FileName
            InputFile.Text = InputData
            ' Moves the caret to the end so that the file name, not the start of a long path, is
            ' visible.
            InputFile.SelectionStart = InputFile.Text.Length

        End If

    End Sub

    Private Sub StartRow_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StartRow.TextChanged

        ' The old error is cleared first so that a corrected entry no longer blocks
        ' RunButton_Click.
        EntryError.SetError(StartRow, "")

        If StartRow.Text <> "" Then
            Try
                ' The implicit string-to-integer conversion throws on non-numeric text. The field
                ' then keeps its previous value, and the error left on StartRow makes
                ' RunButton_Click refuse to run.
                InputDataStartRow = StartRow.Text
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
                Exit Sub
            End Try
        End If

    End Sub

    Private Sub Format1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Format1.CheckedChanged

        If Format1.Checked = True Then
            ComputeMonth.Enabled = True
        End If

    End Sub

    Private Sub Format2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Format2.CheckedChanged

        ' Month mode always reads a day field, so a format without a day column forces range mode
        ' and disables month mode.
        If Format2.Checked = True Then
            ComputeRange.Checked = True
            ComputeMonth.Enabled = False
        End If

    End Sub

    Private Sub DataColumn_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataColumn.TextChanged

        EntryError.SetError(DataColumn, "")

        If DataColumn.Text <> "" Then
            Try
                InputDataColumn = DataColumn.Text
            Catch ex As Exception
                EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
                Exit Sub
            End Try
        End If

    End Sub

    Private Sub ComputeMonth_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComputeMonth.CheckedChanged

        ' The month boxes keep their checked state while disabled, so ComputeByMonth holds its
        ' values when month mode is switched off and on again.
        Select Case ComputeMonth.Checked
            Case True
                CheckJan.Enabled = True
                CheckFeb.Enabled = True
                CheckMar.Enabled = True
                CheckApr.Enabled = True
                CheckMay.Enabled = True
                CheckJun.Enabled = True
                CheckJul.Enabled = True
                CheckAug.Enabled = True
                CheckSep.Enabled = True
                CheckOct.Enabled = True
                CheckNov.Enabled = True
                CheckDec.Enabled = True


            Case False
                CheckJan.Enabled = False
                CheckFeb.Enabled = False
                CheckMar.Enabled = False
                CheckApr.Enabled = False
                CheckMay.Enabled = False
                CheckJun.Enabled = False
                CheckJul.Enabled = False
                CheckAug.Enabled = False
                CheckSep.Enabled = False
                CheckOct.Enabled = False
                CheckNov.Enabled = False
                CheckDec.Enabled = False

        End Select

    End Sub

    Private Sub CheckJan_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckJan.CheckedChanged

        ' The "no months selected" error is always attached to CheckJun, so each month's handler
        ' clears that same error when any box changes.
        EntryError.SetError(CheckJun, "")

        If CheckJan.Checked = True Then
            ' The flag index is the month number minus one. DoWork looks up ComputeByMonth(month -
            ' 1) for the month it has just finished.
            ComputeByMonth(0) = 1
        Else
            ComputeByMonth(0) = 0
        End If

    End Sub

    Private Sub CheckFeb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckFeb.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckFeb.Checked = True Then
            ComputeByMonth(1) = 1
        Else
            ComputeByMonth(1) = 0
        End If

    End Sub

    Private Sub CheckMar_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckMar.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckMar.Checked = True Then
            ComputeByMonth(2) = 1
        Else
            ComputeByMonth(2) = 0
        End If

    End Sub

    Private Sub CheckApr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckApr.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckApr.Checked = True Then
            ComputeByMonth(3) = 1
        Else
            ComputeByMonth(3) = 0
        End If

    End Sub

    Private Sub CheckMay_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckMay.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckMay.Checked = True Then
            ComputeByMonth(4) = 1
        Else
            ComputeByMonth(4) = 0
        End If

    End Sub

    Private Sub CheckJun_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckJun.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckJun.Checked = True Then
            ComputeByMonth(5) = 1
        Else
            ComputeByMonth(5) = 0
        End If

    End Sub

    Private Sub CheckJul_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckJul.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckJul.Checked = True Then
            ComputeByMonth(6) = 1
        Else
            ComputeByMonth(6) = 0
        End If

    End Sub

    Private Sub CheckAug_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckAug.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckAug.Checked = True Then
            ComputeByMonth(7) = 1
        Else
            ComputeByMonth(7) = 0
        End If

    End Sub

    Private Sub CheckSep_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckSep.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckSep.Checked = True Then
            ComputeByMonth(8) = 1
        Else
            ComputeByMonth(8) = 0
        End If

    End Sub

    Private Sub CheckOct_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckOct.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckOct.Checked = True Then
            ComputeByMonth(9) = 1
        Else
            ComputeByMonth(9) = 0
        End If

    End Sub

    Private Sub CheckNov_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckNov.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckNov.Checked = True Then
            ComputeByMonth(10) = 1
        Else
            ComputeByMonth(10) = 0
        End If

    End Sub

    Private Sub CheckDec_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckDec.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckDec.Checked = True Then
            ComputeByMonth(11) = 1
        Else
            ComputeByMonth(11) = 0
        End If

    End Sub

    Private Sub ComputeRange_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComputeRange.CheckedChanged

        ' The range combos are usable only in range mode. Their selections are still kept in
        ' ComputeRangeStart and ComputeRangeEnd while disabled.
        Select Case ComputeRange.Checked
            Case True
                StartMonth.Enabled = True
                EndMonth.Enabled = True
            Case False
                StartMonth.Enabled = False
                EndMonth.Enabled = False
        End Select

    End Sub

    Private Sub StartMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StartMonth.SelectedIndexChanged

        ' Both errors are cleared because the "start and end cannot be the same" error sits on
        ' EndMonth but depends on both combos.
        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")

        ComputeRangeStart = StartMonth.SelectedIndex

    End Sub

    Private Sub EndMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EndMonth.SelectedIndexChanged

        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")

        ComputeRangeEnd = EndMonth.SelectedIndex

    End Sub

    Private Sub OutputFileBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OutputFileBrowse.Click

        EntryError.SetError(OutputFile, "")

        Dim OutputBrowse As New SaveFileDialog
        OutputBrowse.Title = "Select Location and Enter Name for Output Data File"
        OutputBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFile.Text <> "" Then
            ' Like the input browser, this starts in the folder of the previously chosen output
            ' file when one is shown.
            OutputBrowse.InitialDirectory = Path.GetDirectoryName(OutputData)
        End If

        If OutputBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OutputData = OutputBrowse.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OutputHeader.TextChanged

        EntryError.SetError(OutputHeader, "")

        OutputDataHeader = OutputHeader.Text

    End Sub

    Private Sub RunButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunButton.Click

        ' Checks run in screen order and stop at the first failure, so only one error marker is
        ' shown at a time.
        If InputData = "" Then
            EntryError.SetError(InputFile, "Input dataset missing.")
            Exit Sub
        End If

        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If
        ' Text that is not empty but failed to convert is caught here through the error the
        ' TextChanged handler left behind.
        If EntryError.GetError(StartRow) <> "" Then Exit Sub

        If DataColumn.Text = "" Then
            EntryError.SetError(DataColumn, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(DataColumn) <> "" Then Exit Sub

        If ComputeMonth.Checked = True Then
            ' The check boxes are read directly, not ComputeByMonth, because at least one must be
            ' ticked for month mode to produce output.
            If Not CheckJan.Checked And Not CheckFeb.Checked And Not CheckMar.Checked And Not CheckApr.Checked And Not CheckMay.Checked And Not CheckJun.Checked And Not CheckJul.Checked And Not CheckAug.Checked And Not CheckSep.Checked And Not CheckOct.Checked And Not CheckNov.Checked And Not CheckDec.Checked Then
                EntryError.SetError(CheckJun, "Required month(s) not selected.")
                Exit Sub
            End If
        End If

        If ComputeRange.Checked = True Then
            ' Index 0 is the combo's unselected entry. Valid months are indexes 1 to 12.
            If StartMonth.SelectedIndex = 0 Then
                EntryError.SetError(StartMonth, "Required start month not selected.")
                Exit Sub
            End If
            If EndMonth.SelectedIndex = 0 Then
                EntryError.SetError(EndMonth, "Required end month not selected.")
                Exit Sub
            End If
            If StartMonth.SelectedIndex = EndMonth.SelectedIndex Then
                EntryError.SetError(EndMonth, "Start and end months cannot be the same.")
                Exit Sub
            End If
        End If

        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If

        If InputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        ' Opens and closes the input file once on the UI thread so that a locked or unreadable
        ' file is reported before the worker starts. It uses file number 1, which DoWork later
        ' uses for the output.
        Try
            FileOpen(1, InputData, OpenMode.Input)
            Dim FileNumber(0) As Integer
            FileNumber(0) = 1
            FileClose(FileNumber)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."

        ' Radio button states are turned into numeric codes here so that the worker thread only
        ' reads plain fields.
        If Format1.Checked = True Then
            InputDataType = 1
        End If

        If Format2.Checked = True Then
            InputDataType = 2
        End If

        If Average.Checked = True Then
            ComputeType = 1
        End If

        If Total.Checked = True Then
            ComputeType = 2
        End If

        If ComputeMonth.Checked = True Then
            ComputeBy = 1
        End If

        If ComputeRange.Checked = True Then
            ComputeBy = 2
        End If

        ' The flag is reset before starting, so a failure from an earlier run does not carry over.
        ' The button is disabled because RunWorkerAsync throws if the worker is already busy.
        ComputeAvgTotal_Exception = 0
        RunButton.Enabled = False
        BackgroundRun.RunWorkerAsync()

    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        ' An input value counts as missing only when it parses to exactly -99.
        Const NoData As Double = -99
        Dim Amount As Double
        Dim StringParse() As String

        Dim OutputFileString As String
        Dim HeaderString As String

        ' LineCount is the number of lines processed so far and LineCounter is the total, and
        ' together they give the progress percentage. TotalCount and AmountCount hold the running
        ' sum and the count of non-missing values. MonthChecked counts missing days for the
        ' current output row.
        Dim LineCount As Integer
        Dim TotalCount As Double
        Dim AmountCount As Integer
        Dim FirstAmount As Integer
        Dim ComputeCount As Integer

        Dim BeginMonth As Integer
        Dim InputYear As Integer
        Dim InputMonth As Integer
        Dim InputDay As Integer
        Dim InputAmount As Double

        Dim MonthCheck As Integer
        Dim DayCount As Integer
        ' FirstCheck is 0 until the first data line is seen. In range mode, FirstAmount is 1 while
        ' lines fall inside a range, and ComputeCount is 1 when the previous line was in the start
        ' month.
        Dim MonthChecked As Integer
        Dim FirstCheck As Integer

        'Initialize variables
        AmountCount = 0
        MonthChecked = 0
        FirstCheck = 0

        Dim SReader As New StreamReader(InputData)
        LineCount = 0
        Dim LineCounter As Integer = 0
        Dim LineCounterComplete As Integer

        'Open up the input data file and obtain the number of lines
        While SReader.Peek <> -1
            ' A first pass counts every line so that progress can be shown as a percentage.
            OutputFileString = SReader.ReadLine()
            LineCounter = LineCounter + 1
        End While
        ' Both steps are needed to rewind: the reader has buffered text ahead of its position, so
        ' seeking the base stream alone would leave stale buffered lines to be read first.
        SReader.DiscardBufferedData()
        SReader.BaseStream.Seek(0, SeekOrigin.Begin)

        'Move the reader to the top, and then down to the first line on which data is listed
        If InputDataStartRow <> 1 Then
            Dim n As Integer
            For n = 0 To InputDataStartRow - 2
                OutputFileString = SReader.ReadLine()
            Next
            LineCounter = LineCounter - (InputDataStartRow - 1)
        End If

        'Initialize the output file
        Try
            ' OpenMode.Output creates the file or replaces its contents.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ComputeAvgTotal_Exception = 1
            SReader.Close()
            Exit Sub
        End Try

        'Read the first line in the input file, this is the header
        'From this line, obtain the name of the chronology
        Try
            ' The column title is taken from the header at the same column as the data. A missing
            ' header line or a column past the end throws and lands in the Catch below.
            OutputFileString = SReader.ReadLine
            StringParse = OutputFileString.Split(Chr(9))

            Select Case ComputeBy

                Case 1
                    HeaderString = "Year" + Chr(9) + "Month" + Chr(9) + StringParse(InputDataColumn - 1) + Chr(9) + "Flags"

                Case 2
                    HeaderString = "Year" + Chr(9) + StringParse(InputDataColumn - 1) + Chr(9) + "Flags"

            End Select
        Catch ex As Exception
            MsgBox("Error reading the input file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            SReader.Close()
            Dim FileNumber(0) As Integer
            FileNumber(0) = 1
            FileClose(FileNumber)
            ComputeAvgTotal_Exception = 1
            Exit Sub
        End Try

        'Write the Year, Month, and Chronology to the output file
        PrintLine(1, HeaderString)

        LineCount = LineCount + 1
        ' The header counts as the first processed line. With 101 counted lines, this gives CInt(1
        ' / 101 * 100) = 1 percent.
        LineCounterComplete = CInt((LineCount / LineCounter) * 100)
        BackgroundRun.ReportProgress(LineCounterComplete)

        If ComputeBy = 1 Then

            Try

                'Start reading from the second line and go to the end of the input file
                While SReader.Peek <> -1
                    OutputFileString = SReader.ReadLine

                    'Parse the string and convert into terms
                    StringParse = OutputFileString.Split(Chr(9))
                    ' Fields are converted implicitly, so a non-numeric year, month, day or value
                    ' throws. The Catch then reports the last date that parsed.
                    InputYear = StringParse(0)
                    InputMonth = StringParse(1)
                    InputDay = StringParse(2)
                    InputAmount = StringParse(InputDataColumn - 1)

                    'If the month of the current line is not equal to the month designation of the previous line 
                    'and this is not the first line, compute the average of the value
                    If FirstCheck = 1 Then
                        If BeginMonth <> InputMonth Then
                            If ComputeByMonth(BeginMonth - 1) = 1 Then
                                Select Case ComputeType
                                    Case 1
                                        ' An AmountCount of 0 means every day of the month was
                                        ' -99, so -99 is written instead of dividing by zero.
                                        If AmountCount <> 0 Then
                                            Amount = TotalCount / AmountCount
                                            Amount = Math.Round(Amount, 2)
                                            'Write the Year, Month, and Average to the output file
                                            'Check to see whether month is December or not.
                                            If BeginMonth <> 12 Then
                                                PrintLine(1, CStr(InputYear) + Chr(9) + CStr(BeginMonth) + Chr(9) + CStr(Amount) + Chr(9) + CStr(MonthChecked))
                                            Else
                                                'If the month is December, but FILE IS STILL CONSIDERED STANDARD, the year is written as the previous year
                                                PrintLine(1, CStr(InputYear - 1) + Chr(9) + CStr(BeginMonth) + Chr(9) + CStr(Amount) + Chr(9) + CStr(MonthChecked))
                                            End If
                                        Else
                                            'Check to see whether month is December or not.
                                            If BeginMonth <> 12 Then
                                                PrintLine(1, CStr(InputYear) + Chr(9) + CStr(BeginMonth) + Chr(9) + "-99" + Chr(9) + CStr(MonthChecked))
                                            Else
                                                'If the month is December, but FILE IS STILL CONSIDERED STANDARD, the year is written as the previous year
                                                PrintLine(1, CStr(InputYear - 1) + Chr(9) + CStr(BeginMonth) + Chr(9) + "-99" + Chr(9) + CStr(MonthChecked))
                                            End If
                                        End If
                                    Case 2
                                        If AmountCount <> 0 Then
                                            'Write the Year, Month, and Total to the output file
                                            TotalCount = Math.Round(TotalCount, 2)
                                            PrintLine(1, CStr(InputYear - If(BeginMonth = 12, 1, 0)) + Chr(9) + CStr(BeginMonth) + Chr(9) + CStr(TotalCount) + Chr(9) + CStr(MonthChecked))
                                        Else
                                            PrintLine(1, CStr(InputYear - If(BeginMonth = 12, 1, 0)) + Chr(9) + CStr(BeginMonth) + Chr(9) + "-99" + Chr(9) + CStr(MonthChecked))
                                        End If
                                End Select
                            End If
                            ' The line that ended the old month is the first line of the new one,
                            ' so the accumulators start from its value, not from zero.
                            AmountCount = 0
                            TotalCount = 0
                            MonthChecked = 0
                            BeginMonth = InputMonth
                            If InputAmount <> NoData Then
                                AmountCount = 1
                                TotalCount = InputAmount
                            Else
                                MonthChecked = 1
                            End If
                        Else
                            If InputAmount <> NoData Then
                                AmountCount = AmountCount + 1
                                TotalCount = TotalCount + InputAmount
                            Else
                                MonthChecked = MonthChecked + 1
                            End If
                        End If
                    Else
                        ' First data line. If the series starts mid-month, the earlier days are
                        ' counted as missing. For example, a first line on day 10 with a valid
                        ' value gives MonthChecked = 9.
                        FirstCheck = 1
                        BeginMonth = InputMonth
                        If InputAmount <> NoData Then
                            AmountCount = 1
                            TotalCount = InputAmount
                        Else
                            MonthChecked = 1
                        End If

                        If InputDay <> 1 Then
                            MonthChecked = MonthChecked + InputDay - 1
                        End If

                    End If

                    LineCount = LineCount + 1
                    LineCounterComplete = CInt((LineCount / LineCounter) * 100)
                    BackgroundRun.ReportProgress(LineCounterComplete)

                End While

                'Write out the final line
                'Check to make certain that the month is allowed for calculation
                If ComputeByMonth(InputMonth - 1) = 1 Then
                    Select Case ComputeType
                        Case 1
                            If AmountCount <> 0 Then
                                Amount = TotalCount / AmountCount
                                Amount = Math.Round(Amount, 2)
                                'Write the Year, Month, and Average to the output file
                                Print(1, CStr(InputYear) + Chr(9) + CStr(BeginMonth) + Chr(9) + CStr(Amount) + Chr(9) + CStr(MonthChecked))
                            Else
                                Print(1, CStr(InputYear) + Chr(9) + CStr(BeginMonth) + Chr(9) + "-99" + Chr(9) + CStr(MonthChecked))
                            End If
                        Case 2
                            If AmountCount <> 0 Then
                                'Write the Year, Month, and Total to the output file
                                TotalCount = Math.Round(TotalCount, 2)
                                Print(1, CStr(InputYear) + Chr(9) + CStr(BeginMonth) + Chr(9) + CStr(TotalCount) + Chr(9) + CStr(MonthChecked))
                            Else
                                Print(1, CStr(InputYear) + Chr(9) + CStr(BeginMonth) + Chr(9) + "-99" + Chr(9) + CStr(MonthChecked))
                            End If
                    End Select
                End If

            Catch ex As Exception

                ' InputYear is still 0 only if no data line got as far as parsing its year, so the
                ' failure is reported as a header or start-row problem.
                If InputYear <> 0 Then
                    MsgBox("Error reading the file near the following Year/Month/Day:  " + CStr(InputYear) + "/" + CStr(InputMonth) + "/" + CStr(InputDay) + ".", MsgBoxStyle.Critical, "Dendro Tools")
                Else
                    MsgBox("Error reading the file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                End If
                ' Both files are closed and the failure flag is set before leaving, so
                ' RunWorkerCompleted reports the run as failed.
                SReader.Close()
                Dim FileNumber(0) As Integer
                FileNumber(0) = 1
                FileClose(FileNumber)
                ComputeAvgTotal_Exception = 1
                Exit Sub

            End Try

        End If

        If ComputeBy = 2 Then

            Try
                'Start reading from the second line and go to the end of the input file
                While SReader.Peek <> -1
                    OutputFileString = SReader.ReadLine

                    'Parse the string and convert into terms
                    StringParse = OutputFileString.Split(Chr(9))
                    InputYear = StringParse(0)
                    InputMonth = StringParse(1)
                    ' Only the daily format has a day field. In range mode the day is used only in
                    ' error messages.
                    If InputDataType = 1 Then
                        InputDay = StringParse(2)
                    End If

                    InputAmount = StringParse(InputDataColumn - 1)

                    'If this is the first line, then find the start point and get the start year and month
                    If FirstCheck = 0 Then
                        FirstCheck = 1
                        MonthCheck = ComputeRangeEnd - ComputeRangeStart
                        Select Case MonthCheck
                            Case Is > 0
                                If InputMonth > ComputeRangeStart And InputMonth <= ComputeRangeEnd Then
                                    FirstAmount = 1
                                End If
                            Case Is < 0
                                If InputMonth > ComputeRangeStart And InputMonth <= 12 Then
                                    FirstAmount = 1
                                End If
                                If InputMonth >= 1 And InputMonth <= ComputeRangeEnd Then
                                    FirstAmount = 1
                                    InputYear = InputYear - 1
                                End If
                        End Select

                        ' Counts the days of the range's months before the first data month as
                        ' missing, moving the year forward past December so that the February
                        ' leap-year test uses the right year. For example, start 10, end 3 and a
                        ' first line in 2001/2 lowers the year to 2000, then adds 31 + 30 + 31 +
                        ' 31 = 123 while walking back to 2001.
                        If FirstAmount = 1 Then
                            MonthCheck = ComputeRangeStart
                            While MonthCheck <> InputMonth
                                If MonthCheck = 1 Or MonthCheck = 3 Or MonthCheck = 5 Or MonthCheck = 7 Or MonthCheck = 8 Or MonthCheck = 10 Or MonthCheck = 12 Then
                                    MonthChecked = MonthChecked + 31
                                End If
                                If MonthCheck = 4 Or MonthCheck = 6 Or MonthCheck = 9 Or MonthCheck = 11 Then
                                    MonthChecked = MonthChecked + 30
                                End If
                                If MonthCheck = 2 Then
                                    If Date.IsLeapYear(InputYear) = True Then
                                        MonthChecked = MonthChecked + 29
                                    Else
                                        MonthChecked = MonthChecked + 28
                                    End If
                                End If
                                If MonthCheck = 12 Then
                                    MonthCheck = 1
                                    InputYear = InputYear + 1
                                Else
                                    MonthCheck = MonthCheck + 1
                                End If

                            End While
                        End If
                    End If

                    'Find out if we are at the end point
                    If ComputeRangeEnd = 12 Then
                        MonthCheck = 1
                    Else
                        MonthCheck = ComputeRangeEnd + 1
                    End If

                    ' ComputeCount stops repeat writes when the month after the end is also the
                    ' start month. For example, with start 4 and end 3, the first April line
                    ' writes the range and reopens it, and the following April lines must not
                    ' write again.
                    If InputMonth = MonthCheck And FirstAmount = 1 And ComputeCount = 0 Then
                        FirstAmount = 0
                        'Check to see whether month is December or not.
                        If ComputeRangeEnd = 12 Then
                            InputYear = InputYear - 1
                        End If
                        Select Case ComputeType
                            Case 1
                                If AmountCount <> 0 Then
                                    Amount = TotalCount / AmountCount
                                    Amount = Math.Round(Amount, 2)
                                    'Write the Year and Average to the output file
                                    PrintLine(1, CStr(InputYear) + Chr(9) + CStr(Amount) + Chr(9) + CStr(MonthChecked))
                                Else
                                    PrintLine(1, CStr(InputYear) + Chr(9) + "-99" + Chr(9) + CStr(MonthChecked))
                                End If
                            Case 2
                                If AmountCount <> 0 Then
                                    'Write the Year and Total to the output file
                                    TotalCount = Math.Round(TotalCount, 2)
                                    PrintLine(1, CStr(InputYear) + Chr(9) + CStr(TotalCount) + Chr(9) + CStr(MonthChecked))
                                Else
                                    PrintLine(1, CStr(InputYear) + Chr(9) + "-99" + Chr(9) + CStr(MonthChecked))
                                End If
                        End Select
                        ' FirstAmount was cleared above, so later lines are ignored until the
                        ' start month comes round again.
                        TotalCount = 0
                        AmountCount = 0
                        MonthChecked = 0
                    End If

                    ' Reaching the start month opens a new range. Months between the end month and
                    ' the start month are skipped entirely.
                    If InputMonth = ComputeRangeStart Then
                        FirstAmount = 1
                        ComputeCount = 1
                    Else
                        ComputeCount = 0
                    End If

                    If FirstAmount = 1 Then
                        If InputAmount <> NoData Then
                            TotalCount = TotalCount + InputAmount
                            AmountCount = AmountCount + 1
                        Else
                            MonthChecked = MonthChecked + 1
                        End If
                    End If

                    LineCount = LineCount + 1
                    LineCounterComplete = CInt((LineCount / LineCounter) * 100)
                    BackgroundRun.ReportProgress(LineCounterComplete)

                End While

                'Write out the final line
                If FirstAmount = 1 Then
                    Select Case ComputeType
                        Case 1
                            If AmountCount <> 0 Then
                                Amount = TotalCount / AmountCount
                                Amount = Math.Round(Amount, 2)
                            Else
                                Amount = NoData
                            End If
                        Case 2
                            If AmountCount <> 0 Then
                                TotalCount = Math.Round(TotalCount, 2)
                            Else
                                TotalCount = NoData
                            End If
                    End Select

                    ' When the data stop before the end month, each remaining month of the range
                    ' is counted as missing days, and the year advances at January. For example,
                    ' end 3 with a last line in 2001/1 adds 28 + 31 = 59.
                    If InputMonth <> ComputeRangeEnd Then

                        If InputMonth = 12 Then
                            MonthCheck = 1
                        Else
                            MonthCheck = InputMonth + 1
                        End If

                        While True

                            If MonthCheck = 1 Then
                                InputYear = InputYear + 1
                                MonthChecked = MonthChecked + 31
                            End If

                            If MonthCheck = 3 Or MonthCheck = 5 Or MonthCheck = 7 Or MonthCheck = 8 Or MonthCheck = 10 Or MonthCheck = 12 Then
                                MonthChecked = MonthChecked + 31
                            End If

                            If MonthCheck = 4 Or MonthCheck = 6 Or MonthCheck = 9 Or MonthCheck = 11 Then
                                MonthChecked = MonthChecked + 30
                            End If

                            If MonthCheck = 2 Then
                                If Date.IsLeapYear(InputYear) = True Then
                                    MonthChecked = MonthChecked + 29
                                Else
                                    MonthChecked = MonthChecked + 28
                                End If
                            End If

                            If MonthCheck = ComputeRangeEnd Then
                                Exit While
                            End If

                            If MonthCheck = 12 Then
                                MonthCheck = 1
                            Else
                                MonthCheck = MonthCheck + 1
                            End If
                        End While
                    End If

                    Select Case ComputeType
                        Case 1
                            PrintLine(1, CStr(InputYear) + Chr(9) + CStr(Amount) + Chr(9) + CStr(MonthChecked))
                        Case 2
                            PrintLine(1, CStr(InputYear) + Chr(9) + CStr(TotalCount) + Chr(9) + CStr(MonthChecked))
                    End Select
                End If

            Catch ex As Exception

                ' The message drops the day for the format that has no day field.
                If InputYear <> 0 Then
                    Select Case InputDataType
                        Case 1
                            MsgBox("Error reading the file near the following Year/Month/Day:  " + CStr(InputYear) + "/" + CStr(InputMonth) + "/" + CStr(InputDay) + ".", MsgBoxStyle.Critical, "Dendro Tools")
                        Case 2
                            MsgBox("Error reading the file near the following Year/Month/Day:  " + CStr(InputYear) + "/" + CStr(InputMonth) + ".", MsgBoxStyle.Critical, "Dendro Tools")
                    End Select
                Else
                    MsgBox("Error reading the file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                End If
                SReader.Close()
                Dim FileNumber(0) As Integer
                FileNumber(0) = 1
                FileClose(FileNumber)
                ComputeAvgTotal_Exception = 1
                Exit Sub

            End Try

        End If

        ' On a normal finish the flag stays 0 from RunButton_Click, and both files are closed
        ' here.
        SReader.Close()
        Dim FileNumber1(0) As Integer
        FileNumber1(0) = 1
        FileClose(FileNumber1)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' Runs on the UI thread. It receives the percentage DoWork computed from lines processed
        ' over the total line count.
        RunProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' An exception DoWork did not catch arrives here as e.Error and is treated as a failure,
        ' just like one DoWork handled and flagged itself.
        If e.Error IsNot Nothing Then ComputeAvgTotal_Exception = 1
        Select Case ComputeAvgTotal_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select

        ' Re-enabling the button allows another run, since the worker has now finished.
        RunButton.Enabled = True
        RunProgress.Value = 0

    End Sub

    Private Sub ComputeAvgTotal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ComputeAvgTotalOpen = 0

    End Sub

End Class
