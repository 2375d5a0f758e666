''' <summary>
''' Windows form that takes one station's monthly temperature or precipitation values from a
''' fixed-width text file and writes them as tab-separated year, month and value rows in the chosen
''' units. The browse buttons and text boxes fill private fields, and an ErrorProvider marks bad
''' entries. RunButton_Click checks those fields, records the data type and unit choices, disables
''' itself and starts the BackgroundWorker. BackgroundRun_DoWork reads the input twice: first it
''' counts the station's lines to size its arrays, then it parses twelve monthly values per line,
''' converts units and writes the output. Failure is signalled through ExtractGHCNMonthly_Exception,
''' which BackgroundRun_RunWorkerCompleted reads to set the status text before it re-enables the
''' button.
''' </summary>
Public Class ExtractGHCNMonthly

    ''' <summary>
    ''' Full path of the chosen input file, set by the browse dialog and later read by the worker
    ''' thread.
    ''' </summary>
    Private InputData As String
    Private OutputData As String
    ''' <summary>
    ''' Number of the first data line, counted from 1; every line before it is skipped in both
    ''' reading passes.
    ''' </summary>
    Private InputDataStartRow As Integer
    ''' <summary>
    ''' Held as Long because the eleven-digit station IDs read from each line can exceed the Integer
    ''' range.
    ''' </summary>
    Private InputDataStationNumber As Long
    ''' <summary>
    ''' 1 for temperature, 2 for precipitation, taken from the radio buttons in RunButton_Click.
    ''' </summary>
    Private InputDataType As Integer
    ''' <summary>
    ''' 1, 2 or 3 for the first, second or third unit button, whose meaning depends on
    ''' InputDataType: °C or °F for temperature, inches, cm or mm for precipitation.
    ''' </summary>
    Private OutputUnits As Integer
    Private OutputDataHeader As String
    ''' <summary>
    ''' 0 on success, 1 after any handled failure in the worker; read by
    ''' BackgroundRun_RunWorkerCompleted.
    ''' </summary>
    Private ExtractGHCNMonthly_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Gradient runs diagonally from DimGray at the top-left corner to Black at the
        ' bottom-right; the brush is disposed once the fill is drawn.
        Dim linGrBrush As Drawing2D.LinearGradientBrush = New _
            Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(linGrBrush, Me.ClientRectangle)
        linGrBrush.Dispose()
    End Sub
    Private Sub ExtractGHCNMonthly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The unit labels start in temperature form, matching what the TempData handler sets.
        OutputUnits1.Text = Chr(176) + "C"
        OutputUnits2.Text = Chr(176) + "F"

        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

    Private Sub InputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileBrowse.Click
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim InputFileSelect As New OpenFileDialog
        InputFileSelect.Title = "Select Input File"
        InputFileSelect.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Reopens the dialog in the folder of the previously chosen file.
        If InputFile.Text <> "" Then InputFileSelect.InitialDirectory = IO.Path.GetDirectoryName(InputData)
        If InputFileSelect.ShowDialog() = Windows.Forms.DialogResult.OK Then
            InputData = InputFileSelect.FileName
            InputFile.Text = InputData
            ' Moves the caret to the end so the file name at the tail of a long path stays
            ' visible.
            InputFile.SelectionStart = InputFile.Text.Length
        End If
    End Sub

    Private Sub StartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRow.TextChanged
        EntryError.SetError(StartRow, "")
        ' An empty box clears the error and keeps the last parsed value; RunButton_Click rejects
        ' empty text, so that value is not used.
        If StartRow.Text <> "" Then
            Try
                ' On a failed parse the field keeps its earlier value, but the error set here
                ' makes RunButton_Click stop before the worker runs.
                InputDataStartRow = CInt(StartRow.Text)
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub StationNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationNumber.TextChanged
        EntryError.SetError(StationNumber, "")
        If StationNumber.Text <> "" Then
            Try
                ' Same rule as the start row: a failed parse leaves the old value in place, and
                ' the error blocks the run.
                InputDataStationNumber = CLng(StationNumber.Text)
            Catch ex As Exception
                EntryError.SetError(StationNumber, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    Private Sub TempData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TempData.CheckedChanged
        If TempData.Checked = True Then
            OutputUnits1.Text = Chr(176) + "C"
            OutputUnits2.Text = Chr(176) + "F"
            ' Temperature has no third unit, so a selection on it moves to the first unit before
            ' the button is hidden; for temperature, OutputUnits is therefore only 1 or 2.
            If OutputUnits3.Checked = True Then OutputUnits1.Checked = True
            OutputUnits3.Text = ""
            OutputUnits3.Enabled = False
            OutputUnits3.Visible = False
        End If
    End Sub
    Private Sub PrecipData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PrecipData.CheckedChanged
        If PrecipData.Checked = True Then
            ' The third unit button is shown again only for precipitation, which offers three
            ' output units.
            OutputUnits3.Visible = True
            OutputUnits3.Enabled = True
            OutputUnits1.Text = "inches"
            OutputUnits2.Text = "cm"
            OutputUnits3.Text = "mm"
        End If
    End Sub

    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click
        EntryError.SetError(OutputFile, "")
        Dim OutputFileSelect As New SaveFileDialog
        OutputFileSelect.Title = "Select Location and Enter Name for Output File"
        OutputFileSelect.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFile.Text <> "" Then OutputFileSelect.InitialDirectory = IO.Path.GetDirectoryName(OutputData)
        If OutputFileSelect.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OutputData = OutputFileSelect.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If
    End Sub

    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")
        ' The header text is copied into a field because the worker thread writes it as the output
        ' file's first line.
        OutputDataHeader = OutputHeader.Text
    End Sub

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click
        ' Checks run in form order and stop at the first problem, so each click shows at most one
        ' new error icon.
        If InputData = "" Then
            EntryError.SetError(InputFile, "Input dataset missing.")
            Exit Sub
        End If
        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If
        ' A start row that failed to parse still carries its error text, so the run stops here.
        If EntryError.GetError(StartRow) <> "" Then Exit Sub
        If StationNumber.Text = "" Then
            EntryError.SetError(StationNumber, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(StationNumber) <> "" Then Exit Sub
        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        ' Compares the full path strings exactly, so the same file reached by two differently
        ' written paths passes this check.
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
            ' starts, and frees that number for the worker's output file.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."

        ExtractGHCNMonthly_Exception = 0
        ' The type and unit choices are copied into fields so that the worker thread reads fixed
        ' values rather than the form's controls.
        If TempData.Checked = True Then InputDataType = 1
        If PrecipData.Checked = True Then InputDataType = 2

        If OutputUnits1.Checked = True Then OutputUnits = 1
        If OutputUnits2.Checked = True Then OutputUnits = 2
        If OutputUnits3.Checked = True Then OutputUnits = 3

        ExtractGHCNMonthly_Exception = 0

        ' Disabling the button keeps a second click from calling RunWorkerAsync while the worker
        ' is busy; RunWorkerCompleted enables it again.
        RunButton.Enabled = False
        BackgroundRun.RunWorkerAsync()

    End Sub


    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
            Handles BackgroundRun.DoWork
        ' The input is read twice. The first pass counts the target station's lines so the three
        ' parallel arrays can be sized to twelve slots per line, and the second pass fills them.
        ' Index k of DataYear, ColumnNumber and DataValue together form one output row.
        Dim YearInteger As Integer
        Dim RowNumber As Integer = 0
        Dim ColumnNumber() As Integer
        Dim DataValue() As Double
        Dim DataYear() As Integer
        Dim TotalRows As Integer
        Dim FileRowCount As Integer = 0
        Dim ProgressCounter As Integer
        Dim StationNumberFound As Integer = 0

        Try
            ' The output file is created before the input is opened, so a later failure leaves a
            ' file holding only the header lines.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ExtractGHCNMonthly_Exception = 1
            Exit Sub
        End Try
        ' A column title line follows the user's header and a blank line.
        Select Case InputDataType
            Case Is = 1
                PrintLine(1, "Year" + vbTab + "Month" + vbTab + "Temp")
            Case Is = 2
                PrintLine(1, "Year" + vbTab + "Month" + vbTab + "Precip")
        End Select
        Dim TemperatureFile As IO.StreamReader
        Try
            TemperatureFile = New IO.StreamReader(InputData)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            FileClose(1)
            ExtractGHCNMonthly_Exception = 1
            Exit Sub
        End Try
        Dim XString As String
        Dim StartCharacter As Integer = 0

        If InputDataStartRow <> 1 Then
            ' Skips StartRow minus 1 lines: a start row of 3 runs i = 0 and 1 and discards two
            ' lines.
            For i = 0 To (InputDataStartRow - 2)
                XString = TemperatureFile.ReadLine()
            Next
        End If

        ProgressCounter = 0
        FileRowCount = 0
        Dim CharacterArray() As Char
        Dim StationNumberString() As String
        Dim StationNumberLong As Long
        Try
        While TemperatureFile.Peek <> -1
            XString = TemperatureFile.ReadLine
            CharacterArray = XString.ToCharArray
            ' ReDim (10) gives eleven slots, and characters 0 to 10 are joined and parsed, so a
            ' line starting 12345678901 yields station 12345678901. A line shorter than eleven
            ' characters, or with non-numeric text there, throws and ends the pass with the
            ' start-row message.
            ReDim StationNumberString(10)
            StationNumberString(0) = CharacterArray(0)
            StationNumberString(1) = CharacterArray(1)
            StationNumberString(2) = CharacterArray(2)
            StationNumberString(3) = CharacterArray(3)
            StationNumberString(4) = CharacterArray(4)
            StationNumberString(5) = CharacterArray(5)
            StationNumberString(6) = CharacterArray(6)
            StationNumberString(7) = CharacterArray(7)
            StationNumberString(8) = CharacterArray(8)
            StationNumberString(9) = CharacterArray(9)
            StationNumberString(10) = CharacterArray(10)
            StationNumberLong = CLng(String.Concat(StationNumberString))
            ' Every matching line in the file is counted, wherever it appears.
            If StationNumberLong = InputDataStationNumber Then
                StationNumberFound = 1
                FileRowCount = FileRowCount + 1
            End If
        End While
        Catch ex As Exception
            MsgBox("Error reading the temperature data file.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            TemperatureFile.Close()
            FileClose(1)
            ExtractGHCNMonthly_Exception = 1
            Exit Sub
        End Try
        If StationNumberFound = 0 Then
            MsgBox("Unable to locate station number.  Recheck the station number.", MsgBoxStyle.Critical, "Dendro Tools")
            TemperatureFile.Close()
            FileClose(1)
            ExtractGHCNMonthly_Exception = 1
            Exit Sub
        End If
        StationNumberFound = 0
        ' Seeking only the base stream would leave the reader's buffer at the end of the file;
        ' discarding the buffer makes the next ReadLine start again from the top.
        TemperatureFile.DiscardBufferedData()
        TemperatureFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)


        ' The same leading lines are skipped again, so the second pass reads from the same
        ' starting line as the first.
        If InputDataStartRow <> 1 Then
            For i = 0 To (InputDataStartRow - 2)
                XString = TemperatureFile.ReadLine()
            Next
        End If

        ' FileRowCount is at least 1 here because the not-found case has exited. For example, 30
        ' matching lines give TotalRows 359, which means indexes 0 to 359 for 360 monthly values.
        TotalRows = ((FileRowCount * 12) - 1)
        ReDim DataYear(TotalRows)
        ReDim ColumnNumber(TotalRows)
        ReDim DataValue(TotalRows)
        Dim YearString() As String

        Try
            While TemperatureFile.Peek <> -1
                XString = TemperatureFile.ReadLine
                CharacterArray = XString.ToCharArray
                ReDim StationNumberString(10)
                StationNumberString(0) = CharacterArray(0)
                StationNumberString(1) = CharacterArray(1)
                StationNumberString(2) = CharacterArray(2)
                StationNumberString(3) = CharacterArray(3)
                StationNumberString(4) = CharacterArray(4)
                StationNumberString(5) = CharacterArray(5)
                StationNumberString(6) = CharacterArray(6)
                StationNumberString(7) = CharacterArray(7)
                StationNumberString(8) = CharacterArray(8)
                StationNumberString(9) = CharacterArray(9)
                StationNumberString(10) = CharacterArray(10)
                StationNumberLong = CLng(String.Concat(StationNumberString))
                ' Temperature lines hold the year at characters 11 to 14, precipitation lines at 12
                ' to 15. A zero year in the handler below means no row was parsed yet.
                YearInteger = CInt(XString.Substring(If(InputDataType = 1, 11, 12), 4))
                If StationNumberLong = InputDataStationNumber Then
                    StationNumberFound = 1
                    Select Case InputDataType
                        Case Is = 1
                            ' Temperature months are eight characters apart starting at 19, and
                            ' each value takes five characters: month 1 is read from 19 to 23,
                            ' month 12 from 107 to 111.
                            StartCharacter = 19
                            For i = 1 To 12
                                DataYear(RowNumber) = YearInteger
                                ColumnNumber(RowNumber) = i
                                YearString = New String() {CharacterArray(StartCharacter), CharacterArray(StartCharacter + 1), CharacterArray(StartCharacter + 2), CharacterArray(StartCharacter + 3), CharacterArray(StartCharacter + 4)}
                                Dim TestValue As Double
                                TestValue = CDbl(String.Concat(YearString))
                                ' -9999 is stored as -99, which the unit conversion below leaves
                                ' unchanged; other values are hundredths, so 234 becomes 2.34.
                                Select Case TestValue
                                    Case Is = -9999
                                        DataValue(RowNumber) = -99
                                    Case Else
                                        TestValue = TestValue / 100
                                        DataValue(RowNumber) = TestValue
                                End Select
                                RowNumber = RowNumber + 1
                                StartCharacter = StartCharacter + 8
                            Next
                        Case Is = 2
                            ' Precipitation months are five characters apart starting at 16, so
                            ' month 12 is read from characters 71 to 75.
                            StartCharacter = 16
                            For i = 1 To 12
                                DataYear(RowNumber) = YearInteger
                                ColumnNumber(RowNumber) = i
                                YearString = New String() {CharacterArray(StartCharacter), CharacterArray(StartCharacter + 1), CharacterArray(StartCharacter + 2), CharacterArray(StartCharacter + 3), CharacterArray(StartCharacter + 4)}
                                Dim TestValue As Double
                                TestValue = CDbl(String.Concat(YearString))
                                ' -9999 becomes -99 and -8888 becomes 0; other values are tenths,
                                ' so 123 becomes 12.3, which the mm option prints unchanged.
                                Select Case TestValue
                                    Case Is = -9999
                                        DataValue(RowNumber) = -99
                                    Case Is = -8888
                                        DataValue(RowNumber) = 0
                                        Exit Select
                                    Case Else
                                        TestValue = TestValue / 10
                                        DataValue(RowNumber) = TestValue
                                End Select
                                RowNumber = RowNumber + 1
                                StartCharacter = StartCharacter + 5
                            Next
                    End Select
                    ProgressCounter = ProgressCounter + 1
                    Dim NewProgress As Integer = CInt((ProgressCounter / FileRowCount) * 100)
                    BackgroundRun.ReportProgress(NewProgress)
                End If
                ' Reading stops at the first other station after a match, so only the first
                ' unbroken run of the station's lines fills the arrays; any slots beyond that run
                ' keep their default of 0.
                If StationNumberLong <> InputDataStationNumber And StationNumberFound = 1 Then Exit While
            End While
        Catch ex As Exception
            If YearInteger <> 0 Then
                MsgBox("Error reading the temperature data file at or near the following Year:  " & CStr(YearInteger) & ".", MsgBoxStyle.Critical, "Dendro Tools")

            Else
                MsgBox("Error reading the temperature data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")

            End If
            TemperatureFile.Close()
            FileClose(1)
            ExtractGHCNMonthly_Exception = 1
            Exit Sub
        End Try

        ' At this point temperature values are in °C and precipitation values in mm. Each
        ' conversion skips -99 entries, so they print as -99 in any unit.
        Select Case InputDataType
            Case Is = 1
                Select Case OutputUnits
                    Case Is = 1
                        For i = 0 To TotalRows
                            PrintLine(1, CStr(DataYear(i)) + vbTab + CStr(ColumnNumber(i)) + vbTab + CStr(Math.Round(DataValue(i), 1)))
                        Next
                    Case Is = 2
                        For i = 0 To TotalRows
                            ' For example, 2.34 °C becomes 36.212 and prints as 36.2.
                            If DataValue(i) <> -99 Then DataValue(i) = ((1.8 * DataValue(i)) + 32)
                            PrintLine(1, CStr(DataYear(i)) + vbTab + CStr(ColumnNumber(i)) + vbTab + CStr(Math.Round(DataValue(i), 1)))
                        Next
                End Select
            Case Is = 2
                Select Case OutputUnits
                    Case Is = 1
                        For i = 0 To TotalRows
                            ' For example, 12.3 mm becomes about 0.484 and prints as 0.48.
                            If DataValue(i) <> -99 Then DataValue(i) = (DataValue(i) / 25.4)
                            PrintLine(1, CStr(DataYear(i)) + vbTab + CStr(ColumnNumber(i)) + vbTab + CStr(Math.Round(DataValue(i), 2)))
                        Next
                    Case Is = 2
                        For i = 0 To TotalRows
                            ' For example, 12.3 mm becomes 1.23.
                            If DataValue(i) <> -99 Then DataValue(i) = (DataValue(i) / 10)
                            PrintLine(1, CStr(DataYear(i)) + vbTab + CStr(ColumnNumber(i)) + vbTab + CStr(Math.Round(DataValue(i), 2)))
                        Next
                    Case Is = 3
                        For i = 0 To TotalRows
                            PrintLine(1, CStr(DataYear(i)) + vbTab + CStr(ColumnNumber(i)) + vbTab + CStr(Math.Round(DataValue(i), 2)))
                        Next
                End Select
        End Select

        ' Both files are closed only on this success path; each failure path above closes them
        ' before it exits.
        TemperatureFile.Close()
        FileClose(1)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' Runs on the form's thread, so the progress bar can be set directly.
        RunProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' An exception that escapes DoWork arrives here in e.Error and is treated as a failed run,
        ' just like the handled failures that set the flag.
        If e.Error IsNot Nothing Then ExtractGHCNMonthly_Exception = 1
        Select Case ExtractGHCNMonthly_Exception
            Case Is = 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
            Case Is = 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        RunButton.Enabled = True
        ' Clears the bar so the next run starts from zero.
        RunProgress.Value = 0
    End Sub

    Private Sub ExtractGHCNMonthly_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ExtractGHCNMonthlyOpen = 0
    End Sub
End Class
