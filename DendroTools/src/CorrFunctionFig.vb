' Shows one chart of monthly correlations for a target variable chosen from those listed in the
' CorrFunction_OutputData file, with mirrored significance limits and a zero line. On load, the
' form reads the file once to get the year range and the list of variable names. Each change of
' selection re-reads the whole file and fills the chart with that variable's 24 monthly values.
' The file is a fixed-layout text file: 4 header lines, then one 28-line block per variable. Both
' readers depend on that exact line count.
Imports System.IO

Public Class CorrFunctionFig

    Private StartYear As Integer
    Private EndYear As Integer
    ''' <summary>
    ''' Shared scratch value overwritten by both the load loop and the plot loop, so after either
    ''' runs it holds the last name read, not the selected one.
    ''' </summary>
    Private VariableName As String
    ''' <summary>
    ''' X-axis labels for the 24 points. Indexes 0-11 are the previous year and 12-23 the current
    ''' year, matching the order of the data rows.
    ''' </summary>
    Private MonthLetters(23) As String
    ''' <summary>
    ''' Tooltip labels in the same 24-slot order as MonthLetters, with "(t-1)" for the previous year
    ''' and "(t)" for the current year.
    ''' </summary>
    Private MonthNames(23) As String

    ''' <summary>
    ''' The base paint runs first, then a gradient from dim gray at the top-left corner to black at
    ''' the bottom-right is painted over the whole client area. The Using block disposes the brush
    ''' after each paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using Brush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
            e.Graphics.FillRectangle(Brush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub CorrFunctionFig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

        MonthLetters(0) = "J"
        MonthLetters(1) = "F"
        MonthLetters(2) = "M"
        MonthLetters(3) = "A"
        MonthLetters(4) = "M"
        MonthLetters(5) = "J"
        MonthLetters(6) = "J"
        MonthLetters(7) = "A"
        MonthLetters(8) = "S"
        MonthLetters(9) = "O"
        MonthLetters(10) = "N"
        MonthLetters(11) = "D"
        MonthLetters(12) = "J"
        MonthLetters(13) = "F"
        MonthLetters(14) = "M"
        MonthLetters(15) = "A"
        MonthLetters(16) = "M"
        MonthLetters(17) = "J"
        MonthLetters(18) = "J"
        MonthLetters(19) = "A"
        MonthLetters(20) = "S"
        MonthLetters(21) = "O"
        MonthLetters(22) = "N"
        MonthLetters(23) = "D"

        MonthNames(0) = "Jan (t-1)"
        MonthNames(1) = "Feb (t-1)"
        MonthNames(2) = "Mar (t-1)"
        MonthNames(3) = "Apr (t-1)"
        MonthNames(4) = "May (t-1)"
        MonthNames(5) = "Jun (t-1)"
        MonthNames(6) = "Jul (t-1)"
        MonthNames(7) = "Aug (t-1)"
        MonthNames(8) = "Sep (t-1)"
        MonthNames(9) = "Oct (t-1)"
        MonthNames(10) = "Nov (t-1)"
        MonthNames(11) = "Dec (t-1)"
        MonthNames(12) = "Jan (t)"
        MonthNames(13) = "Feb (t)"
        MonthNames(14) = "Mar (t)"
        MonthNames(15) = "Apr (t)"
        MonthNames(16) = "May (t)"
        MonthNames(17) = "Jun (t)"
        MonthNames(18) = "Jul (t)"
        MonthNames(19) = "Aug (t)"
        MonthNames(20) = "Sep (t)"
        MonthNames(21) = "Oct (t)"
        MonthNames(22) = "Nov (t)"
        MonthNames(23) = "Dec (t)"

        'read the names of the target variables
        Dim DataSR As StreamReader = Nothing
        Try
            DataSR = New StreamReader(CorrFunction_OutputData)

            Dim Line As String
            Dim Parts() As String
            Dim LineCount As Integer
            LineCount = 0

            'skip the first two lines
            Do
                Line = DataSR.ReadLine()
                LineCount = LineCount + 1
            Loop Until LineCount > 1

            'get the start year
            Line = DataSR.ReadLine()
            ' Only the second tab-separated field is used; a line with no tab makes Parts(1)
            ' throw, which lands in the Catch below.
            Parts = Line.Split(vbTab)
            StartYear = CInt(Parts(1))

            'get the end year
            Line = DataSR.ReadLine()
            Parts = Line.Split(vbTab)
            EndYear = CInt(Parts(1))

            Do While DataSR.Peek <> -1

                'next line should be "Target Variable:"
                Line = DataSR.ReadLine()

                'read in the current target variable
                Line = DataSR.ReadLine()
                Parts = Line.Split(vbTab)
                VariableName = (Parts(1))

                'add the target variable name to the selection list
                VariableSelect.Items.Add(VariableName)

                'skip down to the next variable
                LineCount = 1
                ' Starting from 1 and stopping above 26, this reads 26 lines, which is the same
                ' count DrawCorrelationsPlot skips for a block it does not want.
                Do
                    Line = DataSR.ReadLine
                    LineCount = LineCount + 1
                Loop Until LineCount > 26

            Loop
            DataSR.Close()

        Catch ex As Exception
            ' On any read or parse error, the form closes and exits before SelectedIndex is set,
            ' so no plot is drawn.
            If DataSR IsNot Nothing Then DataSR.Close()
            MsgBox("Unable to read the output data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Me.Close()
            Exit Sub
        End Try

        'set the selected item to the first variable
        VariableSelect.SelectedIndex = 0

    End Sub

    Private Sub VariableSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VariableSelect.SelectedIndexChanged
        DrawCorrelationsPlot()
    End Sub

    Private Sub AddGrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddGrid.CheckedChanged
        ' The X and Y major grids are always switched together in each case, so the two axes never
        ' disagree.
        Select Case AddGrid.Checked
            Case 0
                CorrelationPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                CorrelationPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case 1
                CorrelationPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                CorrelationPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select
    End Sub

    Private Sub AddPoints_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddPoints.CheckedChanged
        Select Case AddPoints.Checked
            Case 0
                CorrelationPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            Case 1
                CorrelationPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        End Select

    End Sub

    ''' <summary>
    ''' Export, page setup and print are disabled for the whole read. They are turned back on only
    ''' at the end, so a failed read leaves them off. The file is scanned to its end even after a
    ''' match, so with duplicate names the last block wins. If nothing matches, every series is
    ''' plotted from arrays that are still zero.
    ''' </summary>
    Private Sub DrawCorrelationsPlot()

        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False

        Dim StationCorr(23) As Double
        Dim SignificanceLimit(23) As Double
        Dim NegSignificanceLimit(23) As Double
        Dim Parts() As String
        Dim ZeroLineValue(23) As Integer

        Dim FullSR As StreamReader = Nothing

        Dim i As Integer
        Dim Line As String
        Try
            FullSR = New StreamReader(CorrFunction_OutputData)
            ' Skips the four header lines: the two unused lines plus the start and end year lines
            ' that the load handler already parsed.
            For i = 0 To 3
                Line = FullSR.ReadLine()
            Next

            Do While FullSR.Peek <> -1

                'read in the target variable
                Line = FullSR.ReadLine
                Line = FullSR.ReadLine()
                Parts = Line.Split(vbTab)
                VariableName = Parts(1)

                'if the current target variable is equal to the selected one, then
                'import the correlations and the significance limits
                If VariableSelect.SelectedItem = VariableName Then
                    ' In a matching block, two lines follow the name before the 24 data rows.
                    ' Together these make 26 lines, the same count as the skip in the Else branch,
                    ' so block alignment holds either way.
                    Line = FullSR.ReadLine
                    Line = FullSR.ReadLine()
                    For i = 0 To 23
                        Line = FullSR.ReadLine
                        Parts = Line.Split(vbTab)
                        ' The string fields are converted implicitly to Double. Field 1 is the
                        ' correlation and field 3 is the significance limit. The limit is mirrored
                        ' below zero, so 0.25 becomes -0.25.
                        StationCorr(i) = (Parts(1))
                        SignificanceLimit(i) = (Parts(3))
                        NegSignificanceLimit(i) = SignificanceLimit(i) * -1
                        ZeroLineValue(i) = 0
                    Next i
                Else
                    For i = 1 To 26
                        Line = FullSR.ReadLine
                    Next i
                End If

            Loop

            FullSR.Close()
        Catch ex As Exception
            If FullSR IsNot Nothing Then FullSR.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        'Title
        CorrelationPlot.Titles(0).Text = VariableSelect.SelectedItem & vbCrLf & StartYear & " - " & EndYear

        ' All four series are bound to the same 24 month letters, so point index i means the same
        ' month in every series. The tooltip loops below rely on that.
        CorrelationPlot.Series("MainSeries").Points.DataBindXY(MonthLetters, StationCorr)
        CorrelationPlot.Series("HighCriticalValue").Points.DataBindXY(MonthLetters, SignificanceLimit)
        CorrelationPlot.Series("LowCriticalValue").Points.DataBindXY(MonthLetters, NegSignificanceLimit)
        CorrelationPlot.Series("ZeroLine").Points.DataBindXY(MonthLetters, ZeroLineValue)

        For i = 0 To 11
            CorrelationPlot.Series("MainSeries").Points(i).ToolTip = MonthNames(i) & ", " & StationCorr(i)
            CorrelationPlot.Series("HighCriticalValue").Points(i).ToolTip = MonthNames(i) & ", " & SignificanceLimit(i)
            CorrelationPlot.Series("LowCriticalValue").Points(i).ToolTip = MonthNames(i) & ", " & NegSignificanceLimit(i)
        Next

        For i = 12 To 23

            'set location for year line
            If i = 12 Then
                ' The divider is anchored to the first current-year point, index 12 (Jan (t)),
                ' which visually separates the previous year from the current year.
                CorrelationPlot.Annotations("YearDivider").AnchorDataPoint = CorrelationPlot.Series("MainSeries").Points(i)
            End If

            CorrelationPlot.Series("MainSeries").Points(i).ToolTip = MonthNames(i) & ", " & StationCorr(i)
            CorrelationPlot.Series("HighCriticalValue").Points(i).ToolTip = MonthNames(i) & ", " & SignificanceLimit(i)
            CorrelationPlot.Series("LowCriticalValue").Points(i).ToolTip = MonthNames(i) & ", " & NegSignificanceLimit(i)

        Next

        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True

    End Sub

    Private Sub CopyBitmapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmapButton.Click
        ' The chart is rendered as a BMP into memory and read back as a Bitmap for the clipboard.
        ' The stream must be rewound to position 0 first, or the Bitmap constructor would start
        ' reading at the end of the written data.
        Dim ImageStream As New MemoryStream()
        Dim RetrievedImage As Bitmap
        CorrelationPlot.SaveImage(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
        ImageStream.Position = 0
        RetrievedImage = New Bitmap(ImageStream)
        System.Windows.Forms.Clipboard.SetDataObject(RetrievedImage)
    End Sub

    Private Sub SaveAsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click
        Dim SaveFileName As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        SaveFileName.Title = "Save Correlations Plot"
        SaveFileName.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        ' The dialog opens on the filter at index ImageDefault.
        SaveFileName.FilterIndex = ImageDefault

        If SaveFileName.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim FileName As String
            FileName = SaveFileName.FileName
            ' The format comes only from how the chosen name ends, compared without regard to case
            ' and without checking for a dot. A name that ends in none of the six suffixes is not
            ' saved, and nothing is reported.
            If SaveFileName.FileName.EndsWith("bmp", System.StringComparison.OrdinalIgnoreCase) Then
                CorrelationPlot.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            If SaveFileName.FileName.EndsWith("emf", System.StringComparison.OrdinalIgnoreCase) Then
                CorrelationPlot.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Emf)
            End If
            If SaveFileName.FileName.EndsWith("gif", System.StringComparison.OrdinalIgnoreCase) Then
                CorrelationPlot.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If SaveFileName.FileName.EndsWith("jpg", System.StringComparison.OrdinalIgnoreCase) Then
                CorrelationPlot.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If SaveFileName.FileName.EndsWith("png", System.StringComparison.OrdinalIgnoreCase) Then
                CorrelationPlot.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            If SaveFileName.FileName.EndsWith("tif", System.StringComparison.OrdinalIgnoreCase) Then
                CorrelationPlot.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If
    End Sub

    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        ' Page setup and print preview are both delegated to the chart control's own printing
        ' support.
        CorrelationPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        CorrelationPlot.Printing.PrintPreview()
    End Sub

    Private Sub CorrFunctionFig_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        CorrFunctionFigOpen = 0
    End Sub

End Class
