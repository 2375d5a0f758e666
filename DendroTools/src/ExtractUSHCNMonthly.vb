'Code for USHCN Monthly Station Data Conversion
Public Class ExtractUSHCNMonthly
    ''' <summary>
    ''' Path of the input file, set only by the browse dialog and read by the background worker.
    ''' </summary>
    Dim InputData As String
    Dim OutputData As String
    Dim InputDataStartRow As Integer
    ''' <summary>
    ''' Data kind chosen at run time: 1 selects temperature handling and 2 selects precipitation
    ''' handling in every Select Case of the worker.
    ''' </summary>
    Dim InputDataType As Integer
    ''' <summary>
    ''' Index of the checked unit option: 1, 2 or 3. Its meaning depends on InputDataType, so 1 is
    ''' Celsius for temperature but inches for precipitation.
    ''' </summary>
    Dim OutputUnits As Integer
    Dim OutputDataHeader As String
    ''' <summary>
    ''' Outcome flag shared between the worker and the completion handler: 0 means the run succeeded
    ''' and 1 means it failed.
    ''' </summary>
    Dim ExtractUSHCNMonthly_Exception As Integer

    ''' <summary>
    ''' Paints a diagonal gradient from dim gray at the top-left corner to black at the
    ''' bottom-right, after the base painting.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Using myBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0),
        New Point(Me.ClientSize.Width, Me.ClientSize.Height),
        Color.DimGray,
        Color.Black)
            e.Graphics.FillRectangle(myBrush, Me.ClientRectangle)
        End Using

    End Sub

    ''' <summary>
    ''' Sets the unit labels for temperature. Chr(176) is the degree sign, so the labels read as
    ''' degrees C and F.
    ''' </summary>
    Private Sub ExtractUSHCNMonthly_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Load form defaults
        OutputUnits1.Text = Chr(176) & "C"
        OutputUnits2.Text = Chr(176) & "F"
        'Setup the help file
        Me.DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub
    ''' <summary>
    ''' Clearing both error markers lets a fresh file choice start without stale warnings from an
    ''' earlier failed run.
    ''' </summary>
    Private Sub InputFileBrowse_Click(sender As System.Object, e As System.EventArgs) Handles InputFileBrowse.Click
        'Allow user to browse for input data file
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .Title = "Select Input File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            ' InitialDirectory is given the folder of the last file chosen.
            If InputFile.Text <> "" Then
                ' The folder comes from the InputData field, not the text box, so it is the folder
                ' of the last file picked through this dialog.
                .InitialDirectory = IO.Path.GetDirectoryName(InputData)
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                InputData = .FileName
                InputFile.Text = InputData
                InputFile.SelectionStart = InputFile.Text.Length
            End If
        End With
    End Sub
    ''' <summary>
    ''' Only the error marker is set here. RunButton_Click checks that marker before it starts a
    ''' run.
    ''' </summary>
    Private Sub StartRow_TextChanged(sender As System.Object, e As System.EventArgs) Handles StartRow.TextChanged
        'Check for valid input and store information
        EntryError.SetError(StartRow, "")
        If StartRow.Text <> "" Then
            Try
                ' Implicit String-to-Integer conversion; non-numeric text throws and is reported.
                ' Blank text leaves the previous value in place, but a run is refused while the
                ' box is blank.
                InputDataStartRow = StartRow.Text
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Only two temperature units exist, so the third option is hidden and disabled. If it was
    ''' checked, the selection moves to the first option so that one visible option stays selected.
    ''' </summary>
    Private Sub TempData_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TempData.CheckedChanged
        'Change name of units for temperature
        If TempData.Checked = True Then
            OutputUnits1.Text = Chr(176) & "C"
            OutputUnits2.Text = Chr(176) & "F"
            If OutputUnits3.Checked = True Then
                OutputUnits1.Checked = True
            End If
            OutputUnits3.Text = ""
            OutputUnits3.Enabled = False
            OutputUnits3.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Restores the third option and relabels all three for precipitation. The worker treats scaled
    ''' precipitation as millimetres, so option 3 prints values unchanged.
    ''' </summary>
    Private Sub PrecipData_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PrecipData.CheckedChanged
        'Change name of units and make mm option available for precipitation
        If PrecipData.Checked = True Then
            OutputUnits3.Visible = True
            OutputUnits3.Enabled = True

            OutputUnits1.Text = "inches"
            OutputUnits2.Text = "cm"
            OutputUnits3.Text = "mm"
        End If
    End Sub
    Private Sub OutputFileBrowse_Click(sender As System.Object, e As System.EventArgs) Handles OutputFileBrowse.Click
        'Allow user to browse for output data file
        EntryError.SetError(OutputFile, "")
        Dim SaveFileDialog1 As New SaveFileDialog
        With SaveFileDialog1
            .Title = "Select Location and Enter Name for Output File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            If OutputFile.Text <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(OutputData)
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                OutputData = .FileName
                OutputFile.Text = OutputData
                OutputFile.SelectionStart = OutputFile.Text.Length
            End If
        End With
    End Sub
    ''' <summary>
    ''' The header text is written as the first line of the output file.
    ''' </summary>
    Private Sub OutputHeader_TextChanged(sender As System.Object, e As System.EventArgs) Handles OutputHeader.TextChanged
        'Store header information
        EntryError.SetError(OutputHeader, "")
        OutputDataHeader = OutputHeader.Text
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order and stop at the first problem, so only one error marker
    ''' appears at a time.
    ''' </summary>
    Private Sub RunButton_Click(sender As System.Object, e As System.EventArgs) Handles RunButton.Click
        'Setup entries for analysis
        If InputData = "" Then
            EntryError.SetError(InputFile, "Input dataset missing.")
            Exit Sub
        ElseIf StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        ElseIf EntryError.GetError(StartRow) <> "" Then
            Exit Sub
        ElseIf OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        ElseIf InputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        ElseIf OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If
        'Test the input file to see if it's readable.  If not then exit the sub
        Try
            ' Opens and at once closes file number 1 just to prove the input is readable. It must
            ' be closed here because the worker reuses number 1 for the output file.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try
        'Start running the analysis
        StatusLabel.Text = "Status:  Running..."
        ExtractUSHCNMonthly_Exception = 0
        ' If no option of a group is checked, InputDataType or OutputUnits keeps its value from
        ' the previous run.
        If TempData.Checked = True Then
            InputDataType = 1
        End If
        If PrecipData.Checked = True Then
            InputDataType = 2
        End If
        If OutputUnits1.Checked = True Then
            OutputUnits = 1
        End If
        If OutputUnits2.Checked = True Then
            OutputUnits = 2
        End If
        If OutputUnits3.Checked = True Then
            OutputUnits = 3
        End If
        ExtractUSHCNMonthly_Exception = 0
        RunButton.Enabled = False
        ' The Run button stays disabled until RunWorkerCompleted re-enables it, which prevents a
        ' second concurrent run on the same file number and fields.
        BackgroundRun.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Reads the whole input twice. The first pass counts the data lines, the second parses each
    ''' line into twelve monthly records in arrays, and then all records are converted and written
    ''' to the output file.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        'Create output file
        Dim YearRead As Integer
        Dim NumYears As Integer
        Dim YearArray() As Integer
        Dim MonthArray() As Integer
        Dim DataArray() As Double
        Dim YearCount As Integer = 0
        Dim Month As Integer
        Dim AverageArray As Double
        Dim CurrentPosition As Integer = 0
        Dim LineRead As String
        Dim PercentDone As Integer
        Dim MonthlyCount As Integer
        Dim streamInput As System.IO.StreamReader
        Dim CurrentPosition2 As Integer = 0
        Dim LoopEnter_1 As Integer
        Dim LoopEnter_2 As Integer
        Dim Class1RowArray As String
        Dim RowArray As String
        Try
            ' Output goes to file number 1 through the Visual Basic file functions. The layout is
            ' the user header, a blank line, then a tab-separated column header.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ExtractUSHCNMonthly_Exception = 1
            Exit Sub
        End Try
        'Print header
        Select Case (InputDataType)
            Case 1
                PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Temp")
            Case 2
                PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Precip")
        End Select
        'Open file to determine number of lines
        streamInput = New System.IO.StreamReader(InputData)
        'Navigate past header if possible
        If InputDataStartRow <> 1 Then
            ' The loop runs StartRow-1 times, so all lines before the start row are skipped. For
            ' example, a start row of 3 reads and discards two lines.
            For LoopEnter_1 = 0 To InputDataStartRow - 2
                LineRead = streamInput.ReadLine()
            Next
        End If
        'Main Statement for reading the data
        PercentDone = 0
        NumYears = 0
        'Determine number of records and years
        Do While streamInput.Peek <> -1
            LineRead = (streamInput.ReadLine)
            NumYears = NumYears + 1
        Loop
        'Eliminate the buffer and reinitiate the file read
        streamInput.DiscardBufferedData()
        streamInput.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        If InputDataStartRow <> 1 Then
            For LoopEnter_2 = 0 To InputDataStartRow - 2
                LineRead = streamInput.ReadLine()
            Next
        End If
        'Extract data from the file into memory
        MonthlyCount = NumYears * 12 - 1
        ReDim YearArray(MonthlyCount)
        ReDim MonthArray(MonthlyCount)
        ReDim DataArray(MonthlyCount)
        Try
            Do While streamInput.Peek <> -1
                LineRead = (streamInput.ReadLine)
                RowArray = LineRead.ToCharArray
                'First, read the header and record it for the years
                YearRead = RowArray(12) & RowArray(13) & RowArray(14) & RowArray(15)
                ' The first month's value starts at character 17. Each later month is 9 characters
                ' further on, so December starts at 17+9*11 = 116.
                CurrentPosition2 = 17
                'Now read the 12 months and insert as data and year
                For Month = 1 To 12
                    YearArray(CurrentPosition) = YearRead
                    MonthArray(CurrentPosition) = Month
                    ' Each monthly value is the five characters at the current offset. A line too
                    ' short for this throws, and the Catch below reports it.
                    Class1RowArray = RowArray(CurrentPosition2) & RowArray(CurrentPosition2 + 1) & RowArray(CurrentPosition2 + 2) & RowArray(CurrentPosition2 + 3) & RowArray(CurrentPosition2 + 4)
                    AverageArray = Class1RowArray
                    Select Case (AverageArray)
                        ' A raw value of -9999 marks a missing month and is stored as -99. The
                        ' conversion loops skip -99, so it is written unchanged in every unit.
                        Case -9999 'If data does not exist, assign missing code
                            DataArray(CurrentPosition) = -99
                        Case Else 'Scale the stored values
                            Select Case (InputDataType)
                                Case 1
                                    ' Temperature is stored in hundredths, so a raw 2150 becomes
                                    ' 21.5 degrees Celsius.
                                    AverageArray = AverageArray / 100
                                    DataArray(CurrentPosition) = AverageArray
                                Case 2
                                    ' Precipitation is stored in tenths of a millimetre, so a raw
                                    ' 523 becomes 52.3 mm.
                                    AverageArray = AverageArray / 10
                                    DataArray(CurrentPosition) = AverageArray
                            End Select
                    End Select
                    CurrentPosition = CurrentPosition + 1
                    CurrentPosition2 = CurrentPosition2 + 9
                Next Month
                'Report progress
                YearCount = YearCount + 1
                ' Assignment to Integer rounds the result. For example, after 1 of 3 lines, 33.33
                ' becomes 33. ReportProgress forwards the value to ProgressChanged on the UI
                ' thread.
                PercentDone = (YearCount / NumYears) * 100
                BackgroundRun.ReportProgress(PercentDone)
            Loop
        Catch ex As Exception
            ' YearRead stays 0 until a year field has been parsed, so 0 means the failure happened
            ' on the first data line.
            If YearRead <> 0 Then
                MsgBox("Error reading the temperature data file at or near the following Year:  " & YearRead & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the temperature data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            ' Both files are closed and the flag is set before leaving, so the completion handler
            ' reports failure.
            streamInput.Close()
            FileClose(1)
            ExtractUSHCNMonthly_Exception = 1
            Exit Sub
        End Try
        'Convert data to the selected units and print to the data file
        Select Case (InputDataType)
            Case 1 'Temperature data
                Select Case (OutputUnits)
                    Case 1 'Celsius
                        For CurrentPosition = 0 To MonthlyCount
                            PrintLine(1, "" & YearArray(CurrentPosition) & vbTab & MonthArray(CurrentPosition) & vbTab & Math.Round(DataArray(CurrentPosition), 1))
                        Next
                    ' Applies F = 1.8*C + 32 to non-missing values. For example, 21.5 becomes
                    ' 70.7.
                    Case 2 'Fahrenheit
                        For CurrentPosition = 0 To MonthlyCount
                            If DataArray(CurrentPosition) <> -99 Then
                                DataArray(CurrentPosition) = 1.8 * DataArray(CurrentPosition) + 32
                            End If
                            PrintLine(1, "" & YearArray(CurrentPosition) & vbTab & MonthArray(CurrentPosition) & vbTab & Math.Round(DataArray(CurrentPosition), 1))
                        Next
                End Select
            Case 2 'Precipitation data
                Select Case (OutputUnits)
                    Case 1 'Inches
                        ' Millimetres are divided by 25.4 to give inches. For example, 52.3 mm
                        ' becomes 2.06 after rounding to two decimals.
                        For CurrentPosition = 0 To MonthlyCount
                            If DataArray(CurrentPosition) <> -99 Then
                                DataArray(CurrentPosition) = DataArray(CurrentPosition) / 25.4
                            End If
                            PrintLine(1, "" & YearArray(CurrentPosition) & vbTab & MonthArray(CurrentPosition) & vbTab & Math.Round(DataArray(CurrentPosition), 2))
                        Next
                    Case 2 'Centimeters
                        ' Millimetres are divided by 10 to give centimetres. For example, 52.3
                        ' becomes 5.23.
                        For CurrentPosition = 0 To MonthlyCount
                            If DataArray(CurrentPosition) <> -99 Then
                                DataArray(CurrentPosition) = DataArray(CurrentPosition) / 10
                            End If
                            PrintLine(1, "" & YearArray(CurrentPosition) & vbTab & MonthArray(CurrentPosition) & vbTab & Math.Round(DataArray(CurrentPosition), 2))
                        Next
                    Case 3 'mm
                        For CurrentPosition = 0 To MonthlyCount
                            PrintLine(1, "" & YearArray(CurrentPosition) & vbTab & MonthArray(CurrentPosition) & vbTab & Math.Round(DataArray(CurrentPosition), 2))
                        Next
                End Select
        End Select
        streamInput.Close()
        FileClose(1)
    End Sub
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        RunProgress.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' An exception thrown by DoWork outside its own Try blocks arrives here in e.Error and is
    ''' counted as a failure.
    ''' </summary>
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        If e.Error IsNot Nothing Then ExtractUSHCNMonthly_Exception = 1
        Select Case (ExtractUSHCNMonthly_Exception)
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        ' Re-enabling the button and clearing the bar makes the form ready for another run.
        RunButton.Enabled = True
        RunProgress.Value = 0
    End Sub
    ''' <summary>
    ''' Clears the module-level flag ExtractUSHCNMonthlyOpen when the window closes.
    ''' </summary>
    Private Sub ExtractUSHCNMonthly_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed
        'Reset form open flag
        ExtractUSHCNMonthlyOpen = 0
    End Sub
End Class
