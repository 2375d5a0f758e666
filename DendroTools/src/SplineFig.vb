' Shows a chart of a measured series from the spline output file, one chosen spline curve and a
' flat line at the series mean, and lets the user export or print it. The load handler reads the
' file's header lines once to get the title, the mean and the list of spline columns. It then
' selects the first column, which fires the drawing routine. Each redraw, triggered by a new
' selection or the truncate option, rereads the whole file, rebuilds the year axis labels and
' rebinds the three chart series. The export and print buttons stay disabled while a redraw runs.
Imports System.IO
Imports System.Math
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Public Class SplineFig
    ''' <summary>
    ''' Header, DataMean and MainVariable are filled once by the load handler and reused by every
    ''' redraw, which skips those header lines instead of parsing them again.
    ''' </summary>
    Dim Header As String
    Dim DataMean As Double
    Dim MainVariable As String
    Dim VariableName As String
    ''' <summary>
    ''' CustomLabelsSet becomes 1 after the first redraw, and CustomLabelsNumber holds how many year
    ''' labels that redraw added, so the next redraw can remove exactly those.
    ''' </summary>
    Dim CustomLabelsSet As Integer
    Dim CustomLabelsNumber As Integer
    ''' <summary>
    ''' First and last years found in the data rows; they fix the x axis range and the tick layout.
    ''' </summary>
    Dim PlotStartYear As Integer
    Dim PlotEndYear As Integer
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Paints a diagonal gradient from dim gray at the top-left to black at the bottom-right
        ' over the whole client area; the brush is disposed at once to release its drawing
        ' resources.
        Dim LBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(LBrush, Me.ClientRectangle)
        LBrush.Dispose()
    End Sub
    Private Sub SplineFig_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer
        Dim LineData As String
        Dim TempString() As String
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
        CustomLabelsSet = 0
        Dim DataFile As StreamReader = Nothing
        Try
            DataFile = New StreamReader(Spline_OutputData)
            LineData = DataFile.ReadLine
            Header = LineData
            LineData = DataFile.ReadLine
            LineData = DataFile.ReadLine
            TempString = LineData.Split(vbTab)
            ' The text is converted to Double implicitly, so a non-numeric mean raises and lands
            ' in the catch block.
            DataMean = TempString(1)
            LineData = DataFile.ReadLine
            LineData = DataFile.ReadLine
            TempString = LineData.Split(vbTab)
            MainVariable = TempString(1)
            For i = 2 To TempString.Length - 1
                VariableName = TempString(i)
                SplineSelect.Items.Add(VariableName)
            Next
            DataFile.Close()
        Catch ex As Exception
            If DataFile IsNot Nothing Then DataFile.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ' A read failure closes the form instead of showing an empty chart, and Exit Sub skips
            ' the selection below.
            Me.Close()
            Exit Sub
        End Try
        ' Setting the index raises SelectedIndexChanged, which draws the first plot.
        SplineSelect.SelectedIndex = 0
    End Sub

    Private Sub SplineSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SplineSelect.SelectedIndexChanged
        DrawTimeSeriesPlot()
    End Sub

    Private Sub AddGrid_CheckedChanged(sender As Object, e As EventArgs) Handles AddGrid.CheckedChanged
        ' The custom year labels are added with GridTickTypes.All, so the x grid lines fall at the
        ' labelled years.
        Select Case AddGrid.Checked
            Case False
                SplineTimeSeriesPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                SplineTimeSeriesPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case True
                SplineTimeSeriesPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                SplineTimeSeriesPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Markers change on the measured and spline series only; the mean line keeps none.
    ''' </summary>
    Private Sub AddPoints_CheckedChanged(sender As Object, e As EventArgs) Handles AddPoints.CheckedChanged
        Select Case AddPoints.Checked
            Case False
                SplineTimeSeriesPlot.Series("MainSeries").MarkerStyle = MarkerStyle.None
                SplineTimeSeriesPlot.Series("SplineSeries").MarkerStyle = MarkerStyle.None
            Case True
                SplineTimeSeriesPlot.Series("MainSeries").MarkerStyle = MarkerStyle.Circle
                SplineTimeSeriesPlot.Series("SplineSeries").MarkerStyle = MarkerStyle.Circle
        End Select
    End Sub

    Private Sub TruncateSpline_CheckedChanged(sender As Object, e As EventArgs) Handles TruncateSpline.CheckedChanged
        ' A full redraw rebinds fresh points, which brings back spline points hidden by an earlier
        ' truncation.
        DrawTimeSeriesPlot()
    End Sub
    Private Sub DrawTimeSeriesPlot()
        Dim i, j, TempVariable As Integer
        Dim TempString() As String
        Dim LineData As String
        Dim StepSeparation, PrimaryTickSeparation As Integer
        Dim YearVect() As Integer
        Dim SplineSeries() As Double
        Dim MainSeries() As Double
        Dim MeanSeries() As Double
        Dim SeriesLength As Integer
        Dim SeriesNumber As Integer
        Dim TempSpline As Double
        Dim StartYear, EndYear As Integer

        ' These buttons stay disabled if the file read below fails.
        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False

        Dim DataFile As StreamReader = Nothing
        Try
            DataFile = New StreamReader(Spline_OutputData)
            ' Skips the four header lines whose values the load handler already kept, then reads
            ' the column header line.
            For i = 0 To 3
                LineData = DataFile.ReadLine
            Next
            LineData = DataFile.ReadLine
            TempString = LineData.Split(vbTab)
            ' Finds the column whose header equals the selected spline name; if names repeat, the
            ' last match wins.
            For i = 2 To TempString.Length - 1
                VariableName = TempString(i)
                If SplineSelect.SelectedItem = VariableName Then
                    TempVariable = i
                End If
            Next

            i = 0
            ' Each data row is year, measured value, then the spline columns. The arrays grow by
            ' one per row, and the mean series repeats DataMean at every year so it draws flat.
            While DataFile.Peek <> -1
                LineData = DataFile.ReadLine
                TempString = LineData.Split(vbTab)
                ReDim Preserve YearVect(i)
                ReDim Preserve MainSeries(i)
                ReDim Preserve SplineSeries(i)
                ReDim Preserve MeanSeries(i)
                YearVect(i) = CInt(TempString(0))
                MainSeries(i) = CDbl(TempString(1))
                SplineSeries(i) = CDbl(TempString(TempVariable))
                MeanSeries(i) = DataMean
                ' PlotEndYear ends as the last row's year and PlotStartYear as the first, so rows
                ' are taken to be in year order.
                PlotEndYear = YearVect(i)
                If i = 0 Then PlotStartYear = YearVect(i)
                i = i + 1
            End While
            ' SeriesLength is the last index, not the count: 100 rows give 99.
            SeriesLength = i - 1
            DataFile.Close()
        Catch ex As Exception
            If DataFile IsNot Nothing Then DataFile.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try
        SplineTimeSeriesPlot.Titles(0).Text = Header & vbCrLf & SplineSelect.SelectedItem & " Spline"
        SplineTimeSeriesPlot.ChartAreas(0).AxisY.Title = MainVariable
        ' Removes the previous redraw's labels from the end backwards so each RemoveAt index stays
        ' valid while the collection shrinks.
        If CustomLabelsSet = 1 Then
            For i = CustomLabelsNumber - 1 To 0 Step -1
                SplineTimeSeriesPlot.ChartAreas(0).AxisX.CustomLabels.RemoveAt(i)
            Next
            CustomLabelsNumber = 0
        End If
        SplineTimeSeriesPlot.ChartAreas(0).AxisX.Minimum = PlotStartYear
        SplineTimeSeriesPlot.ChartAreas(0).AxisX.Maximum = PlotEndYear
        StartYear = PlotStartYear
        EndYear = PlotEndYear
        ' Spacing comes from the span: under 100 years every 10, under 200 every 20, under 500
        ' every 50, under 1000 every 100, else every 200. Shorter spans round the start down to a
        ' multiple of 10, longer ones to 100, and the first label goes one step past that.
        If EndYear - StartYear < 200 Then
            If EndYear - StartYear < 100 Then
                StepSeparation = 10
            Else
                StepSeparation = 20
            End If
            If StartYear Mod 10 <> 0 Then
                ' Example: 1853 to 1990 spans 137, so the step is 20; 1853/10 = 185.3, Fix gives
                ' 185, the start becomes 1850 and the first label is 1870.
                TempSpline = StartYear / 10
                TempSpline = Fix(TempSpline)
                StartYear = CInt(TempSpline * 10)
                PrimaryTickSeparation = StartYear + StepSeparation
            Else : PrimaryTickSeparation = StartYear
            End If
        ElseIf EndYear - StartYear >= 200 Then
            If EndYear - StartYear < 500 Then
                StepSeparation = 50
            ElseIf EndYear - StartYear < 1000 Then
                StepSeparation = 100
            Else : StepSeparation = 200
            End If
            If StartYear Mod 100 <> 0 Then
                TempSpline = StartYear / 100
                TempSpline = Fix(TempSpline)
                StartYear = CInt(TempSpline * 100)
                PrimaryTickSeparation = StartYear + StepSeparation
                ' Example: 1653 to 2000 spans 347, step 50; the start rounds to 1600, 1650 still
                ' lies before 1653, so the first label moves to 1700.
                If PrimaryTickSeparation < PlotStartYear Then PrimaryTickSeparation = PrimaryTickSeparation + StepSeparation
            Else : PrimaryTickSeparation = StartYear
            End If
        End If
        ' Each label covers one step centred on its year, for example 1860 to 1880 for 1870 with a
        ' step of 20.
        SplineTimeSeriesPlot.ChartAreas(0).AxisX.CustomLabels.Add((PrimaryTickSeparation) - (StepSeparation / 2), PrimaryTickSeparation + (StepSeparation / 2), CType(PrimaryTickSeparation, String), 0, LabelMarkStyle.None, GridTickTypes.All)
        CustomLabelsNumber = 1
        PrimaryTickSeparation = PrimaryTickSeparation + StepSeparation
        ' Labels continue one step at a time up to EndYear, which is never rounded, and
        ' CustomLabelsNumber counts them for removal on the next redraw.
        Do While PrimaryTickSeparation <= EndYear
            SplineTimeSeriesPlot.ChartAreas(0).AxisX.CustomLabels.Add((PrimaryTickSeparation) - (StepSeparation / 2), PrimaryTickSeparation + (StepSeparation / 2), CType(PrimaryTickSeparation, String), 0, LabelMarkStyle.None, GridTickTypes.All)
            CustomLabelsNumber = CustomLabelsNumber + 1
            PrimaryTickSeparation = PrimaryTickSeparation + StepSeparation
        Loop
        CustomLabelsSet = 1
        ' Binding replaces the points of each series, so the tooltips and empty flags below are
        ' applied to fresh points every time.
        SplineTimeSeriesPlot.Series("MainSeries").Points.DataBindXY(YearVect, MainSeries)
        SplineTimeSeriesPlot.Series("SplineSeries").Points.DataBindXY(YearVect, SplineSeries)
        SplineTimeSeriesPlot.Series("MeanSeries").Points.DataBindXY(YearVect, MeanSeries)

        For i = 0 To SeriesLength
            ' A measured value of -99 marks a missing year: the point is hidden in all three
            ' series, leaving a gap in each line.
            If MainSeries(i) <> -99 Then
                SplineTimeSeriesPlot.Series("MainSeries").Points(i).ToolTip = CType(YearVect(i), String) & ", " & CType(MainSeries(i), String)
                Select Case TruncateSpline.Checked
                    Case False
                        SplineTimeSeriesPlot.Series("SplineSeries").Points(i).ToolTip = CType(YearVect(i), String) & ", " & CType(SplineSeries(i), String)
                    Case True
                        ' Truncation hides the spline's first five and last five points; with
                        ' SeriesLength 99, indexes 0 to 4 and 95 to 99 are hidden.
                        If i <= 4 Or i >= SeriesLength - 4 Then
                            SplineTimeSeriesPlot.Series("SplineSeries").Points(i).IsEmpty = True
                        Else
                            SplineTimeSeriesPlot.Series("SplineSeries").Points(i).ToolTip = CType(YearVect(i), String) & ", " & CType(SplineSeries(i), String)
                        End If
                End Select
            Else
                SplineTimeSeriesPlot.Series("MainSeries").Points(i).IsEmpty = True
                SplineTimeSeriesPlot.Series("SplineSeries").Points(i).IsEmpty = True
                SplineTimeSeriesPlot.Series("MeanSeries").Points(i).IsEmpty = True
            End If
        Next
        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True
    End Sub
    Private Sub CopyBitmapButton_Click(sender As Object, e As EventArgs) Handles CopyBitmapButton.Click
        Dim BMStream As New MemoryStream()
        ' The chart is rendered to BMP bytes in memory and the stream is rewound, because the
        ' Bitmap constructor reads from the current position.
        SplineTimeSeriesPlot.SaveImage(BMStream, ImageFormat.Bmp)
        BMStream.Position = 0
        Dim CopyBM As New Bitmap(BMStream)
        Clipboard.SetDataObject(CopyBM)
    End Sub

    Private Sub SaveAsButton_Click(sender As Object, e As EventArgs) Handles SaveAsButton.Click
        Dim FileNameString As String
        Dim ImageSaveWindow As SaveFileDialog = New SaveFileDialog
        ImageSaveWindow.Title = "Save Time Series Plot"
        ImageSaveWindow.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        ' ImageDefault is used as the dialog's one-based index into the six filter entries above.
        ImageSaveWindow.FilterIndex = ImageDefault
        If ImageSaveWindow.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileNameString = ImageSaveWindow.FileName
            ' The format follows the file name's ending, not the chosen filter. The match is
            ' case-insensitive, so only a name without one of these endings writes no file.
            If ImageSaveWindow.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                SplineTimeSeriesPlot.SaveImage(FileNameString, ImageFormat.Bmp)
            End If
            If ImageSaveWindow.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
                SplineTimeSeriesPlot.SaveImage(FileNameString, ImageFormat.Emf)
            End If
            If ImageSaveWindow.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                SplineTimeSeriesPlot.SaveImage(FileNameString, ImageFormat.Gif)
            End If
            If ImageSaveWindow.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                SplineTimeSeriesPlot.SaveImage(FileNameString, ImageFormat.Jpeg)
            End If
            If ImageSaveWindow.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                SplineTimeSeriesPlot.SaveImage(FileNameString, ImageFormat.Png)
            End If
            If ImageSaveWindow.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                SplineTimeSeriesPlot.SaveImage(FileNameString, ImageFormat.Tiff)
            End If
        End If
    End Sub

    Private Sub PageSetupButton_Click(sender As Object, e As EventArgs) Handles PageSetupButton.Click
        SplineTimeSeriesPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        ' Printing goes through the chart's preview window rather than straight to the printer.
        SplineTimeSeriesPlot.Printing.PrintPreview()
    End Sub
    Private Sub SplineFig_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Runs once the form has closed, whichever way the user closed it.
        SplineFigOpen = 0
    End Sub

End Class
