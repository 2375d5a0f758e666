' A form that reads a regression output file once, when it loads, into parallel class-level arrays
' and then charts observed and reconstructed values by year. The load handler reads six header
' records (title, calibration/verification mean, reconstruction mean, Y-axis label) and then
' tab-separated rows of year, observation and reconstruction. It ends by setting DataSelect to
' index 0, which raises DataSelect_SelectedIndexChanged and so runs DrawRegressionFig.
' DrawRegressionFig redraws everything for the chosen view: title, X range, custom year labels,
' bound series, hidden -99 points, tooltips and the divider annotation. The value -99 marks both
' missing data values and an absent verification period throughout.
Option Explicit On

Public Class RegressionFig
    Dim Header As String
    Dim YAxisLabel As String
    Dim Year() As Integer
    Dim Obs() As Double
    Dim Recon() As Double
    ''' <summary>
    ''' Each element holds the same CalVerMean, so binding this array against Year draws the mean as
    ''' a flat line; MeanRecon does the same with ReconMean.
    ''' </summary>
    Dim MeanObs() As Double
    Dim MeanRecon() As Double
    ''' <summary>
    ''' Number of data rows read; Year, Obs, Recon, MeanObs and MeanRecon all hold exactly this many
    ''' elements, indexed 0 to DataCount - 1.
    ''' </summary>
    Dim DataCount As Integer
    Dim ReconStartYear As Integer
    Dim ReconEndYear As Integer
    Dim CalVerStartYear As Integer
    Dim CalVerEndYear As Integer
    Dim CalVerMean As Double
    Dim ReconMean As Double
    ''' <summary>
    ''' Set to 1 once the calibration view has added X-axis custom labels; CustomLabelsNumber counts
    ''' the labels currently on the axis so the next redraw can remove exactly those.
    ''' </summary>
    Dim CustomLabelsSet As Integer
    Dim CustomLabelsNumber As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from DimGray at the top-left to Black at the bottom-right;
        ' a new brush is made on every paint, so it is disposed right after the fill.
        Dim TheBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(TheBrush, Me.ClientRectangle)
        TheBrush.Dispose()
    End Sub

    Private Sub RegressionFig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
        CustomLabelsSet = 0
        CustomLabelsNumber = 0

        'Read the regression output data file and save the data for displaying

        'First read the output file to obtain the Calibration/Verification means and the Reconstruction mean, as well as the B0 and B1 coefficients
        Dim MyReader As System.IO.StreamReader = Nothing
        Try
            ' Any failure from here on, such as a missing file, a short header or a non-numeric
            ' field, lands in the Catch below, which closes the form.
            MyReader = New System.IO.StreamReader(Regression_OutputData)
            Dim RecordCount As Integer = 1
            Dim RotatedDataLine As String
            Dim DataLine As String()
            ' Reads exactly records 1 to 6; records 2 and 5 are read only to move past them. If
            ' the file ends early, ReadLine returns Nothing and the following Split throws.
            Do
                RotatedDataLine = MyReader.ReadLine()
                If (RecordCount = 1) Then
                    Header = RotatedDataLine
                End If

                If (RecordCount = 3) Then
                    DataLine = RotatedDataLine.Split(ControlChars.Tab)
                    ' Field 1 of the tab-split record is converted implicitly from String to
                    ' Double, so a non-numeric value throws here.
                    CalVerMean = DataLine(1)
                End If
                If (RecordCount = 4) Then
                    DataLine = RotatedDataLine.Split(ControlChars.Tab)
                    ReconMean = DataLine(1)
                End If
                If (RecordCount = 6) Then
                    DataLine = RotatedDataLine.Split(ControlChars.Tab)
                    YAxisLabel = DataLine(1)
                End If
                RecordCount = RecordCount + 1
            Loop Until RecordCount > 6

            'Determine the start and end years of the combined verification and calibration datasets
            If (Regression_VerificationStart = -99 Or Regression_VerificationEnd = -99) Then
                CalVerStartYear = Regression_CalibrationStart
                CalVerEndYear = Regression_CalibrationEnd
            Else
                If (Regression_VerificationStart < Regression_CalibrationStart) Then
                    CalVerStartYear = Regression_VerificationStart
                Else
                    CalVerStartYear = Regression_CalibrationStart
                End If
                If (Regression_VerificationEnd > Regression_CalibrationEnd) Then
                    CalVerEndYear = Regression_VerificationEnd
                Else
                    CalVerEndYear = Regression_CalibrationEnd
                End If
            End If

            'Read the Regression output data for the year, observation and reconstruction, but not manipulate anything. 

            DataCount = 0
            ' Peek returns -1 at end of stream, so every line after the six header records is
            ' treated as a data row.
            Do While MyReader.Peek <> -1
                RotatedDataLine = MyReader.ReadLine
                DataLine = RotatedDataLine.Split(ControlChars.Tab)

                ' All five arrays grow by one element together, so index DataCount is valid and
                ' the arrays stay the same length.
                ReDim Preserve Year(DataCount)
                ReDim Preserve Obs(DataCount)
                ReDim Preserve Recon(DataCount)
                ReDim Preserve MeanObs(DataCount)
                ReDim Preserve MeanRecon(DataCount)

                ' Columns 0, 1 and 2 are year, observation and reconstruction; a row with fewer
                ' than three fields throws and is caught below.
                Year(DataCount) = DataLine(0)
                Obs(DataCount) = DataLine(1)
                Recon(DataCount) = DataLine(2)
                MeanObs(DataCount) = CalVerMean
                MeanRecon(DataCount) = ReconMean
                If (DataCount = 0) Then
                    ' The reconstruction X range comes from the first row's year here and the last
                    ' row's year below, not from a minimum or maximum search.
                    ReconStartYear = DataLine(0)
                End If
                DataCount = DataCount + 1
                ReconEndYear = DataLine(0)
            Loop
            'Close the input file
            MyReader.Close()

        Catch ex As Exception
            ' Exit Sub skips the DataSelect assignment, so no figure is drawn after a read
            ' failure.
            If MyReader IsNot Nothing Then
                MyReader.Close()
            End If
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Me.Close()
            Exit Sub
        End Try
        ' Changing the selected index raises DataSelect_SelectedIndexChanged, which draws the
        ' first figure.
        DataSelect.SelectedIndex = 0
    End Sub

    Private Sub DataSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataSelect.SelectedIndexChanged
        DrawRegressionFig()
    End Sub

    Private Sub AddGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGrid.CheckedChanged
        ' The major gridlines on both axes follow the checkbox state.
        Select Case AddGrid.Checked
            Case False
                RegressionPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                RegressionPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case True
                RegressionPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                RegressionPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select
    End Sub

    Private Sub AddPoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPoints.CheckedChanged

        ' Markers are switched for the reconstruction and observed series only; the mean series
        ' are left unchanged.
        Select Case AddPoints.Checked
            Case False
                RegressionPlot.Series("ReconSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                RegressionPlot.Series("ObsSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            Case True
                RegressionPlot.Series("ReconSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                RegressionPlot.Series("ObsSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        End Select
    End Sub

    Private Sub DrawRegressionFig()

        ' The output buttons stay disabled while the chart is rebuilt and are enabled again at the
        ' end of this method.
        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False

        Select Case DataSelect.SelectedIndex
            Case 0
                ' The subtitle names the two periods in the order they fall on the time axis; with
                ' no verification period it reads "Calibration Only".
                If (Regression_VerificationStart = -99 Or Regression_VerificationEnd = -99) Then
                    RegressionPlot.Titles(0).Text = Header + ControlChars.CrLf + "Calibration Only"
                ElseIf Regression_VerificationStart < Regression_CalibrationStart Then
                    RegressionPlot.Titles(0).Text = Header + ControlChars.CrLf + "Verification vs. Calibration"
                Else
                    RegressionPlot.Titles(0).Text = Header + ControlChars.CrLf + "Calibration vs. Verification"
                End If
            Case 1
                RegressionPlot.Titles(0).Text = Header + ControlChars.CrLf + "Reconstruction"
        End Select
        RegressionPlot.ChartAreas(0).AxisY.Title = YAxisLabel

        'Next set the axis scales so that they are properly scaled
        'The RegressionPlot.ChartAreas(0).AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount line set the interval at which the minor
        'tick marks are shown.  If the interval is set at FixedCount, the tick marks disappear.  When at VariableCount, these tick marks will
        'appear no matter what size the plot window is.
        Dim RegressionPlotMinX As Integer
        Dim RegressionPlotMaxX As Double
        Dim RegressionPlotInterval As Integer
        Dim TestStartYear As Integer
        Dim TestEndYear As Integer
        Select Case DataSelect.SelectedIndex
            Case 0
                RegressionPlot.ChartAreas(0).AxisX.Minimum = CalVerStartYear
                RegressionPlot.ChartAreas(0).AxisX.Maximum = CalVerEndYear
                ' Labels from an earlier draw are removed from the highest index down, so each
                ' RemoveAt index is still valid.
                If (CustomLabelsSet = 1) Then
                    For k = CustomLabelsNumber - 1 To 0 Step -1
                        RegressionPlot.ChartAreas(0).AxisX.CustomLabels.RemoveAt(k)
                    Next
                    CustomLabelsNumber = 0
                End If
                ' The start and end years are read back from the axis just set and truncated to
                ' Integer.
                TestStartYear = RegressionPlot.ChartAreas(0).AxisX.Minimum
                TestEndYear = RegressionPlot.ChartAreas(0).AxisX.Maximum
                Dim XAxisRange As Integer
                XAxisRange = TestEndYear - TestStartYear
                ' Tick spacing by span: under 100 years gives 10, under 200 gives 20, under 500
                ' gives 50, otherwise 100.
                If (XAxisRange < 200) Then
                    If ((TestEndYear - TestStartYear) < 100) Then
                        RegressionPlotInterval = 10
                    Else
                        RegressionPlotInterval = 20
                    End If
                    ' A start year that is not a multiple of 10 is rounded down to one, and the
                    ' first label goes one interval later. Example: start 1953 with interval 10
                    ' gives 1950 and a first label at 1960; with interval 20 the first label is
                    ' 1970.
                    If (TestStartYear Mod 10) <> 0 Then
                        Dim temp1 As Double = TestStartYear / 10
                        temp1 = Math.Truncate(temp1)
                        TestStartYear = temp1 * 10
                        RegressionPlotMinX = TestStartYear + RegressionPlotInterval
                    Else
                        RegressionPlotMinX = TestStartYear
                    End If
                ElseIf (XAxisRange >= 200) Then
                    If ((TestEndYear - TestStartYear) < 500) Then
                        RegressionPlotInterval = 50
                    Else
                        RegressionPlotInterval = 100
                    End If
                    ' Same rounding to hundreds. Example: start 1234 with a 300-year span gives
                    ' interval 50, rounding to 1200, and a first label at 1250.
                    If (TestStartYear Mod 100) <> 0 Then
                        Dim temp1 As Double = TestStartYear / 100
                        temp1 = Math.Truncate(temp1)
                        TestStartYear = temp1 * 100
                        RegressionPlotMinX = TestStartYear + RegressionPlotInterval
                    Else
                        RegressionPlotMinX = TestStartYear
                    End If
                End If

                ' Each label spans half an interval on each side of its year, so its text is
                ' centred on that year; GridTickTypes.All draws the tick and the grid line there.
                ' The first label is added even if it lies past the end year.
                RegressionPlot.ChartAreas(0).AxisX.CustomLabels.Add(RegressionPlotMinX - RegressionPlotInterval / 2, _
                                                               RegressionPlotMinX + RegressionPlotInterval / 2, CStr(RegressionPlotMinX), 0, DataVisualization.Charting.LabelMarkStyle.None, _
                                                               DataVisualization.Charting.GridTickTypes.All)
                CustomLabelsNumber = 1
                RegressionPlotMinX = RegressionPlotMinX + RegressionPlotInterval
                ' Further labels follow at each interval up to and including the end year;
                ' CustomLabelsNumber counts every one so the next redraw can remove them.
                Do While (RegressionPlotMinX <= TestEndYear)
                    RegressionPlot.ChartAreas(0).AxisX.CustomLabels.Add(RegressionPlotMinX - RegressionPlotInterval / 2, _
                                                               RegressionPlotMinX + RegressionPlotInterval / 2, CStr(RegressionPlotMinX), 0, DataVisualization.Charting.LabelMarkStyle.None, _
                                                               DataVisualization.Charting.GridTickTypes.All)
                    CustomLabelsNumber = CustomLabelsNumber + 1
                    RegressionPlotMinX = RegressionPlotMinX + RegressionPlotInterval
                Loop
                CustomLabelsSet = 1

            Case 1
                ' This loop runs zero times when no labels are present, so the reconstruction view
                ' needs no CustomLabelsSet check.
                For k = CustomLabelsNumber - 1 To 0 Step -1
                    RegressionPlot.ChartAreas(0).AxisX.CustomLabels.RemoveAt(k)
                Next
                CustomLabelsNumber = 0
                RegressionPlot.ChartAreas(0).AxisX.Minimum = ReconStartYear
                RegressionPlot.ChartAreas(0).AxisX.Maximum = ReconEndYear

                TestStartYear = ReconStartYear
                TestEndYear = ReconEndYear
                ' Reconstruction spacing: under 500 years gives 50, under 1000 gives 100,
                ' otherwise 200. Example: 1000 to 2000 is a 1000-year span, so labels fall at
                ' 1000, 1200 and so on through 2000.
                If ((TestEndYear - TestStartYear) < 500) Then
                    RegressionPlotInterval = 50
                ElseIf ((TestEndYear - TestStartYear) < 1000) Then
                    RegressionPlotInterval = 100
                Else
                    RegressionPlotInterval = 200
                End If
                If ((TestStartYear Mod 100)) <> 0 Then
                    Dim temp1 As Double = (TestStartYear / 100)
                    temp1 = Math.Truncate(temp1)
                    TestStartYear = temp1 * 100
                    RegressionPlotMinX = TestStartYear + RegressionPlotInterval
                Else
                    RegressionPlotMinX = TestStartYear
                End If
                RegressionPlot.ChartAreas(0).AxisX.CustomLabels.Add(RegressionPlotMinX - RegressionPlotInterval / 2, _
                                                               RegressionPlotMinX + RegressionPlotInterval / 2, CStr(RegressionPlotMinX), 0, DataVisualization.Charting.LabelMarkStyle.None, _
                                                               DataVisualization.Charting.GridTickTypes.All)
                CustomLabelsNumber = 1
                RegressionPlotMinX = RegressionPlotMinX + RegressionPlotInterval
                Do While (RegressionPlotMinX <= TestEndYear)
                    RegressionPlot.ChartAreas(0).AxisX.CustomLabels.Add(RegressionPlotMinX - RegressionPlotInterval / 2, _
                                                               RegressionPlotMinX + RegressionPlotInterval / 2, CStr(RegressionPlotMinX), 0, DataVisualization.Charting.LabelMarkStyle.None, _
                                                               DataVisualization.Charting.GridTickTypes.All)
                    CustomLabelsNumber = CustomLabelsNumber + 1
                    RegressionPlotMinX = RegressionPlotMinX + RegressionPlotInterval
                Loop
        End Select

        'Add the data to the figure
        RegressionPlot.Series("ReconSeries").Points.DataBindXY(Year, Recon)

        If DataSelect.SelectedIndex = 0 Then
            RegressionPlot.Series("ObsSeries").Enabled = True
            RegressionPlot.Series("ObsSeries").Points.DataBindXY(Year, Obs)
            RegressionPlot.Series("ObsMeanSeries").Enabled = True
            RegressionPlot.Series("ObsMeanSeries").Points.DataBindXY(Year, MeanObs)
            RegressionPlot.Series("ReconMeanSeries").Enabled = False
            ' The calibration/verification divider is shown only when both verification bounds are
            ' set.
            If ((Not Regression_VerificationStart = -99) And (Not Regression_VerificationEnd = -99)) Then
                RegressionPlot.Annotations("CalVerDivider").Visible = True
            Else
                RegressionPlot.Annotations("CalVerDivider").Visible = False
            End If
        Else
            RegressionPlot.Series("ObsSeries").Enabled = False
            RegressionPlot.Series("ObsMeanSeries").Enabled = False
            RegressionPlot.Series("ReconMeanSeries").Enabled = True
            RegressionPlot.Series("ReconMeanSeries").Points.DataBindXY(Year, MeanRecon)
            RegressionPlot.Annotations("CalVerDivider").Visible = False
        End If

        'Now go through the list of points and don't draw points with -99 for either the recon or observed series
        For i = 0 To DataCount - 1
            If Recon(i) = -99 Then
                RegressionPlot.Series("ReconSeries").Points(i).IsEmpty = True
            End If
            If (DataSelect.SelectedIndex = 0) Then
                If Obs(i) = -99 Then
                    RegressionPlot.Series("ObsSeries").Points(i).IsEmpty = True
                End If
            End If
        Next

        'Finally, add tooltips
        For i = 0 To DataCount - 1
            If Not Recon(i) = -99 Then
                RegressionPlot.Series("ReconSeries").Points(i).ToolTip = CStr(Year(i)) + ", " + CStr(Recon(i))
            End If
            If (DataSelect.SelectedIndex = 0) Then
                If Not Obs(i) = -99 Then
                    RegressionPlot.Series("ObsSeries").Points(i).ToolTip = CStr(Year(i)) + ", " + CStr(Obs(i))
                    If ((Not Regression_VerificationStart = -99) And (Not Regression_VerificationEnd = -99)) Then
                        ' The divider is anchored at the observed point where the later period
                        ' starts: calibration start if verification comes first, otherwise
                        ' verification start. Example: calibration 1950-2000 and verification
                        ' 1900-1949 anchor it at 1950. If that year's observation is -99, no
                        ' anchor is assigned in this pass.
                        If (Regression_CalibrationStart > Regression_VerificationStart) Then
                            If (Year(i) = Regression_CalibrationStart) Then
                                RegressionPlot.Annotations("CalVerDivider").AnchorDataPoint = RegressionPlot.Series("ObsSeries").Points(i)
                            End If
                        Else
                            If (Year(i) = Regression_VerificationStart) Then
                                RegressionPlot.Annotations("CalVerDivider").AnchorDataPoint = RegressionPlot.Series("ObsSeries").Points(i)
                            End If
                        End If
                    End If
                End If
            End If
        Next

        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True

    End Sub


    Private Sub CopyBitmapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmapButton.Click
        Dim TempBitmap As Bitmap
        Dim MemStream As New System.IO.MemoryStream
        ' The chart is rendered as a BMP into memory, and the stream is rewound so the Bitmap
        ' reads it from the start before it goes onto the clipboard.
        RegressionPlot.SaveImage(MemStream, System.Drawing.Imaging.ImageFormat.Bmp)
        MemStream.Position = 0
        TempBitmap = New Bitmap(MemStream)
        Clipboard.SetDataObject(TempBitmap)
    End Sub

    Private Sub SaveAsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click
        Dim MySaveFileDialog As New SaveFileDialog
        MySaveFileDialog.Title = "Save Regression Model Plot"
        MySaveFileDialog.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        ' The dialog opens on the filter given by ImageDefault.
        MySaveFileDialog.FilterIndex = ImageDefault
        If MySaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim savepath As String
            savepath = MySaveFileDialog.FileName
            ' The image format is chosen by a case-insensitive test of the file name's ending; a
            ' name that matches none of these six endings saves nothing.
            If MySaveFileDialog.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                RegressionPlot.SaveImage(savepath, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            If MySaveFileDialog.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
                RegressionPlot.SaveImage(savepath, System.Drawing.Imaging.ImageFormat.Emf)
            End If
            If MySaveFileDialog.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                RegressionPlot.SaveImage(savepath, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If MySaveFileDialog.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                RegressionPlot.SaveImage(savepath, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If MySaveFileDialog.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                RegressionPlot.SaveImage(savepath, System.Drawing.Imaging.ImageFormat.Png)
            End If
            If MySaveFileDialog.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                RegressionPlot.SaveImage(savepath, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If
    End Sub

    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        ' Page setup and print preview both use the chart's own printing support.
        RegressionPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        RegressionPlot.Printing.PrintPreview()
    End Sub

    Private Sub RegressionFig_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Clears the RegressionFigOpen flag when this form closes.
        RegressionFigOpen = 0
    End Sub

End Class
