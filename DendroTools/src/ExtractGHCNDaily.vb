' Converts a fixed-width daily weather file into a tab-separated table with one row per calendar
' day. The click handlers and text-change handlers collect file paths, the start row and unit
' choices into private fields. RunButton_Click checks those fields, then starts the background
' worker. BackgroundRun_DoWork buffers one month of values at a time, writes that month when the
' year or month changes, and writes the last month after the loop ends. The worker flags failure
' in ExtractGHCNDaily_Exception, and RunWorkerCompleted reads that flag on the UI thread to set
' the status text.
Imports System.ComponentModel.BackgroundWorker
Imports System.IO
Imports System.Math

Public Class ExtractGHCNDaily
    ''' <summary>
    ''' Full path of the file to read, set only by the browse dialog; RunButton_Click rejects an
    ''' empty value and a value equal to OutputData.
    ''' </summary>
    Private InputData As String
    ''' <summary>
    ''' Full path of the file to write, set only by the save dialog; the worker opens it as file
    ''' number 1.
    ''' </summary>
    Private OutputData As String
    ''' <summary>
    ''' One-based line number where data lines begin; the worker skips the lines before it. It keeps
    ''' its last good value when the text box holds something that won't convert.
    ''' </summary>
    Private InputDataStartRow As Integer
    ''' <summary>
    ''' 1 writes separate Min and Max columns, 2 writes one Mean column; set from the radio buttons
    ''' in RunButton_Click.
    ''' </summary>
    Private OutputTempType As Integer
    ''' <summary>
    ''' 1 keeps Celsius, 2 converts temperatures to Fahrenheit while the input is parsed.
    ''' </summary>
    Private OutputTempUnits As Integer
    ''' <summary>
    ''' 1 converts to inches, 2 to centimetres, and 3 leaves millimetres unchanged. The same code
    ''' applies to precipitation, snowfall and snow depth.
    ''' </summary>
    Private OutputPrecipUnits As Integer
    Private OutputDataHeader As String
    ''' <summary>
    ''' 0 means success and 1 means failure. It is reset before each run and set to 1 only by the
    ''' worker or by RunWorkerCompleted.
    ''' </summary>
    Private ExtractGHCNDaily_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        'On Paint method to created the gradient form rendering
        MyBase.OnPaint(e)

        ' A new brush is built on every paint so the diagonal gradient follows the current client
        ' size; it runs from the top-left corner to the bottom-right one.
        Dim GradientColors As New System.Drawing.Drawing2D.LinearGradientBrush( _
            (New System.Drawing.Point(0, 0)), _
            (New System.Drawing.Point(Me.ClientSize.Width, Me.ClientSize.Height)), _
            Drawing.Color.DimGray, Drawing.Color.Black)

        e.Graphics.FillRectangle(GradientColors, Me.ClientRectangle)
        ' The brush holds a GDI resource, so it is released as soon as the fill is done.
        GradientColors.Dispose()
    End Sub

    Private Sub ExtractGHCNDaily_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Chr(176) is the degree sign, so the labels read as degrees Celsius and Fahrenheit.
        TempDegC.Text = Chr(176) & "C"
        TempDegF.Text = Chr(176) & "F"

        'Establish the help file
        Me.DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

    Private Sub InputFileBrowse_Click(sender As Object, e As EventArgs) Handles InputFileBrowse.Click
        ' Both path errors are cleared, because choosing a new input may resolve an earlier "same
        ' file" error shown on the output box.
        EntryError.SetError(Me.InputFile, "")
        EntryError.SetError(Me.OutputFile, "")

        Dim InputDataBrowse As New OpenFileDialog
        InputDataBrowse.Title = "Select Input Data File"
        InputDataBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog opens in the folder of the last chosen input, but only when the text box
        ' already shows a path.
        If InputFile.Text <> "" Then InputDataBrowse.InitialDirectory = Path.GetDirectoryName(InputData)

        If InputDataBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            InputData = InputDataBrowse.FileName
            InputFile.Text = InputData
            ' Moving the caret to the end keeps the file name, rather than the start of a long
            ' path, in view.
            InputFile.SelectionStart = InputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Validates the start row as the user types and stores it. An empty box changes nothing, and
    ''' RunButton_Click later rejects it.
    ''' </summary>
    Private Sub StartRow_TextChanged(sender As Object, e As EventArgs) Handles StartRow.TextChanged
        EntryError.SetError(Me.StartRow, "")
        If StartRow.Text <> "" Then
            Try
                ' Implicit String-to-Integer conversion. "12" stores 12, while "1a" throws and
                ' only sets the error, which RunButton_Click checks before running.
                InputDataStartRow = StartRow.Text
            Catch ex As Exception
                EntryError.SetError(Me.StartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub OutputFileBrowse_Click(sender As Object, e As EventArgs) Handles OutputFileBrowse.Click
        EntryError.SetError(Me.OutputFile, "")

        Dim OutputDataBrowse As New SaveFileDialog
        OutputDataBrowse.Title = ("Select Location and Enter Name for Output Data File")
        OutputDataBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Same folder rule as the input dialog, based on the last output path.
        If OutputFile.Text <> "" Then OutputDataBrowse.InitialDirectory = Path.GetDirectoryName(OutputData)

        If OutputDataBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OutputData = OutputDataBrowse.FileName
            OutputFile.Text = OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(sender As Object, e As EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(Me.OutputHeader, "")
        ' The header text is copied to a field because the worker writes it from another thread.
        OutputDataHeader = OutputHeader.Text
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure marks its control and stops. Only after
    ''' every check passes are the unit codes captured and the worker started.
    ''' </summary>
    Private Sub RunButton_Click(sender As Object, e As EventArgs) Handles RunButton.Click
        'Begin by checking the submitted input and output data
        If InputData = "" Then
            EntryError.SetError(Me.InputFile, "Required input dataset missing.")
            Exit Sub
        End If

        If StartRow.Text = "" Then
            EntryError.SetError(Me.StartRow, "Required input data information missing.")
            Exit Sub
        End If
        ' A conversion error left by StartRow_TextChanged blocks the run even though the box isn't
        ' empty.
        If EntryError.GetError(StartRow) <> "" Then Exit Sub

        If OutputData = "" Then
            EntryError.SetError(Me.OutputFile, "Output dataset missing.")
            Exit Sub
        End If

        ' Plain string comparison, so two spellings of the same path are not caught here.
        If InputData = OutputData Then
            EntryError.SetError(Me.OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If OutputHeader.Text = "" Then
            EntryError.SetError(Me.OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        'Check to see if the input data file can be read before running
        Try
            ' Opens and closes file number 1 only to test that the input can be read. It must be
            ' closed again because the worker reuses number 1 for the output.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."

        'Extraction of temperature data
        If TempMinMax.Checked = True Then OutputTempType = 1
        ' Each radio group writes its code into a field here, so a run uses the choices made at
        ' the moment Run was pressed.
        If TempMean.Checked = True Then OutputTempType = 2

        'Temperature unity to be output
        If TempDegC.Checked = True Then OutputTempUnits = 1
        If TempDegF.Checked = True Then OutputTempUnits = 2

        'Precipiation unity to be output
        If PrecipInches.Checked = True Then OutputPrecipUnits = 1
        If PrecipCM.Checked = True Then OutputPrecipUnits = 2
        If PrecipMM.Checked = True Then OutputPrecipUnits = 3

        ' Cleared before every run because nothing else sets the flag back to 0.
        ExtractGHCNDaily_Exception = 0
        ' The button stays disabled until RunWorkerCompleted, because RunWorkerAsync throws while
        ' the worker is still busy.
        RunButton.Enabled = False
        BackgroundRun.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads only the fields filled on the UI thread. It writes the
    ''' headers, counts lines for progress, skips to the start row and parses each line into per-day
    ''' arrays. Each month is written out when a line from a different year or month arrives.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim i As Integer
        Dim Temp1 As Double
        Dim DataYear As Integer
        Dim DataMonth As Integer
        Dim InputDataReader As StreamReader
        Dim InputDataHeader As String
        Dim DataElement As String
        ' Each array has 31 slots, indexed as day minus one, and holds the current month only.
        Dim PrecipData(30) As Double
        Dim MinTempData(30) As Double
        Dim MaxTempData(30) As Double
        Dim SnowData(30) As Double
        Dim SnowDepthData(30) As Double
        Dim CurrentYear As Integer
        Dim CurrentMonth As Integer
        Dim LinesRead, TotalLines As Integer
        Dim MeanTemp As Double
        ' Stays 0 until the first data line seeds CurrentYear and CurrentMonth.
        Dim DataFound As Integer = 0
        Dim PercentComplete As Integer

        Dim SubStringCounter, SubStringStart As Integer


        'Open the output file and write the user header
        Try
            ' OpenMode.Output creates or truncates the file, and the user header plus a blank line
            ' come first.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ExtractGHCNDaily_Exception = 1
            Exit Sub
        End Try

        'Put header into output string
        Select Case OutputTempType
            Case 1
                PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Day" & Chr(9) & "Min" & Chr(9) & "Max" & Chr(9) & "Precip" & Chr(9) & "Snow" & Chr(9) & "SnowDepth")
            Case 2
                PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Day" & Chr(9) & "Mean" & Chr(9) & "Precip" & Chr(9) & "Snow" & Chr(9) & "Snow Depth")
        End Select

        'Zero data arrays
        For i = 0 To 30
            ' -99 marks a missing value in the output. Prefilling it means any day or element with
            ' no input line is written as -99.
            MinTempData(i) = -99
            MaxTempData(i) = -99
            PrecipData(i) = -99
            SnowData(i) = -99
            SnowDepthData(i) = -99
        Next i

        'Open the input data file
        InputDataReader = New StreamReader(InputData)


        LinesRead = 0
        TotalLines = 0

        'Get a count of the total number of data lines
        While InputDataReader.Peek <> -1
            InputDataHeader = InputDataReader.ReadLine
            TotalLines = TotalLines + 1
        End While
        ' Both calls are needed to reread from the top. Seeking alone would leave the reader
        ' returning its already-buffered end-of-file state.
        InputDataReader.DiscardBufferedData()
        InputDataReader.BaseStream.Seek(0, SeekOrigin.Begin)

        'Make certain the reader starts at the designated data start point
        If InputDataStartRow <> 1 Then
            For i = 0 To InputDataStartRow - 2
                InputDataHeader = InputDataReader.ReadLine
            Next i
            TotalLines = TotalLines - (InputDataStartRow - 1)
        End If


        Try
            While InputDataReader.Peek <> -1
                InputDataHeader = InputDataReader.ReadLine
                InputDataHeader.ToCharArray()

                ' Fixed zero-based columns hold the year (chars 11–14), the month (15–16) and the
                ' element code (17–20). A line shorter than that, or holding non-digits there,
                ' throws into the catch below.
                DataYear = CInt(CStr(InputDataHeader.Chars(11)) & CStr(InputDataHeader.Chars(12)) & CStr(InputDataHeader.Chars(13)) & CStr(InputDataHeader.Chars(14)))
                DataMonth = CInt(CStr(InputDataHeader.Chars(15)) & CStr(InputDataHeader.Chars(16)))
                DataElement = CStr(InputDataHeader.Chars(17)) & CStr(InputDataHeader.Chars(18)) & CStr(InputDataHeader.Chars(19)) & CStr(InputDataHeader.Chars(20))

                'Determine if initial time step has been set and set initial time if necessary
                If DataFound = 0 Then
                    DataFound = 1
                    CurrentYear = DataYear
                    CurrentMonth = DataMonth
                End If

                'Determine if the current month has changed and output data if it has
                If DataYear <> CurrentYear Or DataMonth <> CurrentMonth Then
                    ' The row count equals the month's length: 31 rows, 30 rows, or 29 or 28 for
                    ' February depending on Date.IsLeapYear. Slots beyond that are not written.
                    Select Case CurrentMonth
                        Case 1, 3, 5, 7, 8, 10, 12
                            For i = 0 To 30

                                Select Case OutputTempType
                                    Case 1
                                        ' Temperatures are rounded to one decimal and
                                        ' precipitation and snow to two. Math.Round uses
                                        ' round-half-to-even by default.
                                        PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                    Case Else
                                        ' A mean needs both extremes. For example, min 10.0 and
                                        ' max 20.0 give 15.0, but if either is -99 the mean is
                                        ' -99.
                                        If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                            MeanTemp = -99
                                        Else
                                            MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                                        End If
                                        PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                End Select

                            Next i
                        Case 4, 6, 9, 11
                            For i = 0 To 29

                                Select Case OutputTempType
                                    Case 1
                                        PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                    Case Else
                                        If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                            MeanTemp = -99
                                        Else
                                            MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                                        End If
                                        PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                End Select

                            Next i
                        Case 2
                            If Date.IsLeapYear(CurrentYear) = True Then
                                For i = 0 To 28

                                    Select Case OutputTempType
                                        Case 1
                                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                        Case Else
                                            If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                                MeanTemp = -99
                                            Else
                                                MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                                            End If
                                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                    End Select

                                Next i
                            Else
                                For i = 0 To 27

                                    Select Case OutputTempType
                                        Case 1
                                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                        Case Else
                                            If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                                MeanTemp = -99
                                            Else
                                                MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                                            End If
                                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                                    End Select

                                Next i

                            End If
                    End Select

                    ' The new month starts and the arrays are reset before the current line's
                    ' values are stored below, so the line that triggered the write is kept.
                    CurrentYear = DataYear
                    CurrentMonth = DataMonth
                    For i = 0 To 30
                        MinTempData(i) = -99
                        MaxTempData(i) = -99
                        PrecipData(i) = -99
                        SnowData(i) = -99
                        SnowDepthData(i) = -99
                    Next i

                End If


                'Depending on the element, read and place the data in the appropriate array location
                SubStringStart = 21
                ' Only these five element codes are stored. Lines with any other code are skipped
                ' but still counted for progress.
                Select Case DataElement
                    Case "TMAX"
                        For SubStringCounter = 0 To 30
                            DataElement = CStr(InputDataHeader.Chars(SubStringStart)) & CStr(InputDataHeader.Chars(SubStringStart + 1)) & CStr(InputDataHeader.Chars(SubStringStart + 2)) & CStr(InputDataHeader.Chars(SubStringStart + 3)) & CStr(InputDataHeader.Chars(SubStringStart + 4))
                            ' A raw value of "  123" becomes 123, is divided by 10 to 12.3 °C, and
                            ' in Fahrenheit becomes 1.8 × 12.3 + 32 = 54.14, written as 54.1.
                            Temp1 = CDbl(DataElement)

                            Select Case Temp1
                                ' -9999 marks a missing value and becomes the output marker -99
                                ' without unit conversion.
                                Case -9999
                                    MaxTempData(SubStringCounter) = -99
                                Case Else
                                    Temp1 = Temp1 / 10.0
                                    If OutputTempUnits = 2 Then Temp1 = (1.8 * Temp1) + 32
                                    MaxTempData(SubStringCounter) = Temp1
                            End Select
                            SubStringStart = SubStringStart + 8
                        Next SubStringCounter

                    Case "TMIN"
                        For SubStringCounter = 0 To 30
                            DataElement = CStr(InputDataHeader.Chars(SubStringStart)) & CStr(InputDataHeader.Chars(SubStringStart + 1)) & CStr(InputDataHeader.Chars(SubStringStart + 2)) & CStr(InputDataHeader.Chars(SubStringStart + 3)) & CStr(InputDataHeader.Chars(SubStringStart + 4))
                            Temp1 = CDbl(DataElement)

                            Select Case Temp1
                                Case -9999
                                    MinTempData(SubStringCounter) = -99
                                Case Else
                                    Temp1 = Temp1 / 10.0
                                    If OutputTempUnits = 2 Then Temp1 = (1.8 * Temp1) + 32
                                    MinTempData(SubStringCounter) = Temp1
                            End Select
                            SubStringStart = SubStringStart + 8
                        Next SubStringCounter
                    Case "PRCP"
                        For SubStringCounter = 0 To 30
                            DataElement = CStr(InputDataHeader.Chars(SubStringStart)) & CStr(InputDataHeader.Chars(SubStringStart + 1)) & CStr(InputDataHeader.Chars(SubStringStart + 2)) & CStr(InputDataHeader.Chars(SubStringStart + 3)) & CStr(InputDataHeader.Chars(SubStringStart + 4))
                            Temp1 = CDbl(DataElement)

                            Select Case Temp1
                                Case -9999
                                    PrecipData(SubStringCounter) = -99
                                Case Else
                                    ' Raw precipitation is divided by 10 to give millimetres. A
                                    ' raw 254 becomes 25.4 mm, which is 1.00 in or 2.54 cm; code 3
                                    ' leaves 25.4.
                                    Temp1 = Temp1 / 10.0
                                    If OutputPrecipUnits = 1 Then Temp1 = Temp1 / 25.4
                                    If OutputPrecipUnits = 2 Then Temp1 = Temp1 / 10.0
                                    PrecipData(SubStringCounter) = Temp1
                            End Select
                            SubStringStart = SubStringStart + 8
                        Next SubStringCounter
                    Case "SNOW"
                        For SubStringCounter = 0 To 30
                            DataElement = CStr(InputDataHeader.Chars(SubStringStart)) & CStr(InputDataHeader.Chars(SubStringStart + 1)) & CStr(InputDataHeader.Chars(SubStringStart + 2)) & CStr(InputDataHeader.Chars(SubStringStart + 3)) & CStr(InputDataHeader.Chars(SubStringStart + 4))
                            Temp1 = CDbl(DataElement)

                            Select Case Temp1
                                Case -9999
                                    SnowData(SubStringCounter) = -99
                                Case Else
                                    ' Snowfall is stored in whole millimetres, then converted by
                                    ' the precipitation unit choice.
                                    If OutputPrecipUnits = 1 Then Temp1 = Temp1 / 25.4
                                    If OutputPrecipUnits = 2 Then Temp1 = Temp1 / 10.0
                                    SnowData(SubStringCounter) = Temp1
                            End Select
                            SubStringStart = SubStringStart + 8
                        Next SubStringCounter

                    Case "SNWD"
                        For SubStringCounter = 0 To 30
                            DataElement = CStr(InputDataHeader.Chars(SubStringStart)) & CStr(InputDataHeader.Chars(SubStringStart + 1)) & CStr(InputDataHeader.Chars(SubStringStart + 2)) & CStr(InputDataHeader.Chars(SubStringStart + 3)) & CStr(InputDataHeader.Chars(SubStringStart + 4))
                            Temp1 = CDbl(DataElement)

                            Select Case Temp1
                                Case -9999
                                    SnowDepthData(SubStringCounter) = -99
                                Case Else
                                    ' Like snowfall, snow depth skips the divide-by-ten step. A
                                    ' raw 254 becomes 10 inches or 25.4 cm.
                                    If OutputPrecipUnits = 1 Then Temp1 = Temp1 / 25.4
                                    If OutputPrecipUnits = 2 Then Temp1 = Temp1 / 10.0
                                    SnowDepthData(SubStringCounter) = Temp1
                            End Select
                            SubStringStart = SubStringStart + 8
                        Next SubStringCounter
                End Select

                LinesRead += 1
                ' The ratio is computed as a Double and then stored as an Integer. For example, 50
                ' of 200 lines gives 25.
                PercentComplete = (LinesRead / TotalLines) * 100

                BackgroundRun.ReportProgress(PercentComplete)
            End While

        Catch ex1 As Exception
            ' The message names the element, year and month when the element code is recognised;
            ' the values come from the failing line or the last parsed one. On the first line the
            ' element is still unset, so the start-row message is shown instead.
            If DataElement = "PRCP" Or DataElement = "TMAX" Or DataElement = "TMIN" Or DataElement = "SNOW" Or DataElement = "SNWD" Or DataElement = "TOBS" Then
                MsgBox("Error reading the input data file at or near the following Observation Type/Year/Month:  " & DataElement & "/" & DataYear & "/" & DataMonth & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            ' Both files are closed and the run is flagged as failed. The buffered month is not
            ' written, so the output ends at the last completed month.
            FileClose(1)
            InputDataReader.Close()
            ExtractGHCNDaily_Exception = 1
            Exit Sub
        End Try

        'Assign data from last month
        Select Case CurrentMonth
            Case 1, 3, 5, 7, 8, 10, 12
                For i = 0 To 30
                    Select Case OutputTempType
                        Case 1
                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                        Case Else
                            If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                MeanTemp = -99
                            Else
                                MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                            End If
                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                    End Select

                Next i
            Case 4, 6, 9, 11
                For i = 0 To 29
                    Select Case OutputTempType
                        Case 1
                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                        Case Else
                            If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                MeanTemp = -99
                            Else
                                MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                            End If
                            PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                    End Select

                Next i
            Case 2
                If Date.IsLeapYear(CurrentYear) = True Then
                    For i = 0 To 28
                        Select Case OutputTempType
                            Case 1
                                PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                            Case Else
                                If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                    MeanTemp = -99
                                Else
                                    MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                                End If
                                PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                        End Select

                    Next i
                Else
                    For i = 0 To 27
                        Select Case OutputTempType
                            Case 1
                                PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MinTempData(i), 1) & Chr(9) & Round(MaxTempData(i), 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                            Case Else
                                If MinTempData(i) = -99 Or MaxTempData(i) = -99 Then
                                    MeanTemp = -99
                                Else
                                    MeanTemp = (MinTempData(i) + MaxTempData(i)) / 2.0
                                End If
                                PrintLine(1, CurrentYear & Chr(9) & CurrentMonth & Chr(9) & (i + 1) & Chr(9) & Round(MeanTemp, 1) & Chr(9) & Round(PrecipData(i), 2) & Chr(9) & Round(SnowData(i), 2) & Chr(9) & Round(SnowDepthData(i), 2))
                        End Select

                    Next i

                End If
        End Select

        ' Closing file number 1 flushes the output so it can be opened elsewhere once the run
        ' ends.
        FileClose(1)
        InputDataReader.Close()
    End Sub

    Private Sub BackgroundRun_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' ReportProgress raises this event on the UI thread, so the progress bar can be updated
        ' directly.
        RunProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' An exception that escaped DoWork, such as one from opening the reader, is treated as a
        ' failure even though the worker never set the flag.
        If e.Error IsNot Nothing Then ExtractGHCNDaily_Exception = 1
        Select Case ExtractGHCNDaily_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        ' The button is enabled again and the bar reset so another run can start from a clean
        ' state.
        RunButton.Enabled = True
        RunProgress.Value = 0
    End Sub

    Private Sub ExtractGHCNDaily_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' Sets the shared ExtractGHCNDailyOpen value back to 0 when this form closes.
        ExtractGHCNDailyOpen = 0
    End Sub

End Class
