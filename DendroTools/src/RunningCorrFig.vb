' Shows a running-correlation chart built from the tab-separated file named by
' RunningCorr_OutputData. On load, the header values and one row per remaining line are read into
' parallel arrays, and then DrawRunningCorrPlot titles the chart, builds the year labels and binds
' four series to those arrays: the correlations, an upper and lower critical band and a zero line.
' Two check boxes switch the chart's grid lines and point markers on and off. Four buttons copy
' the chart, save it, open page setup or open print preview. Closing the form sets
' RunningCorrFigOpen back to 0.
Imports System.IO

Public Class RunningCorrFig

    Dim Header As String
    Dim StartYear As Integer
    Dim EndYear As Integer
    ''' <summary>
    ''' Year, Correlations, HighCriticalValue, LowCriticalValue and ZeroLine are parallel arrays:
    ''' index i in each holds one data row, and all five grow together to TotalData elements.
    ''' </summary>
    Dim Year As Integer()
    Dim Correlations As Double()
    Dim HighCriticalValue As Double()
    Dim LowCriticalValue As Double()
    Dim ZeroLine As Double()
    Dim TotalData As Integer

    '-------------------------------------------------------------------------------------------------
    'The following changes the background color of the form.
    '-------------------------------------------------------------------------------------------------
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush _
            (New Point(0, 0), _
            New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
            Color.DimGray, _
            Color.Black)
        ' The fill comes after the base call, so it covers anything Paint handlers drew on the
        ' form surface; the gradient runs diagonally from the top-left corner to the bottom-right.
        e.Graphics.FillRectangle(myBrush, Me.ClientRectangle)
        myBrush.Dispose()
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This is the function that runs when the form loads.  It reads in the data to be graphed and
    'then calls the DrawRunningCorrPlot subroutine.
    '-------------------------------------------------------------------------------------------------
    Private Sub RunningCorrFig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Points the form's help provider at the user's guide file.
        Me.DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

        Dim vals As String()
        Dim header1 As StreamReader = Nothing
        Dim line As String
        Dim DataCount As Integer

        Try
            header1 = New StreamReader(RunningCorr_OutputData)

            'Header Information
            Header = header1.ReadLine
            header1.ReadLine()
            ' The file layout is fixed by position: the title line, one skipped line, the start
            ' year and the end year (each taken from the second tab field), then three more
            ' skipped lines before the data rows.
            line = header1.ReadLine : vals = line.Split(ControlChars.Tab) : StartYear = vals(1)
            line = header1.ReadLine : vals = line.Split(ControlChars.Tab) : EndYear = vals(1)
            line = header1.ReadLine
            line = header1.ReadLine
            line = header1.ReadLine

            'Correlation Information
            DataCount = 0
            Do While header1.Peek <> -1
                ' Fields are taken as text and converted on assignment, so a non-numeric value or
                ' a row with fewer than four fields throws and ends up in the Catch below.
                line = header1.ReadLine : vals = line.Split(ControlChars.Tab)

                ' Each row grows every array by one element, keeping earlier values, so the five
                ' arrays stay the same length.
                ReDim Preserve Year(DataCount)
                ReDim Preserve Correlations(DataCount)
                ReDim Preserve HighCriticalValue(DataCount)
                ReDim Preserve LowCriticalValue(DataCount)
                ReDim Preserve ZeroLine(DataCount)

                Year(DataCount) = vals(0)
                Correlations(DataCount) = vals(1)
                HighCriticalValue(DataCount) = vals(3)
                ' The lower band mirrors the upper one around zero; for example, 0.32 in the
                ' fourth column gives a band of ±0.32.
                LowCriticalValue(DataCount) = HighCriticalValue(DataCount) * (-1)
                ZeroLine(DataCount) = 0
                DataCount += 1
            Loop
            TotalData = DataCount
            ' A file with no data rows is treated as a read failure, so DrawRunningCorrPlot only
            ' runs when at least one row exists and Year(0) is defined.
            If DataCount = 0 Then Throw New InvalidDataException()

            header1.Close()

        Catch ex As Exception
            If header1 IsNot Nothing Then header1.Close()
            ' Every failure, whether from opening, converting or an empty file, shows this same
            ' message and closes the form before any drawing takes place.
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, title:="Dendro Tools")
            Me.Close()
            Exit Sub
        End Try

        DrawRunningCorrPlot()
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This function adds the vertical and horizantal grids when the 'Display background grid' check
    'box is checked
    '-------------------------------------------------------------------------------------------------
    Private Sub AddGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGrid.CheckedChanged
        Dim VertLines As Boolean = True

        ' VertLines is always True, so the Case expressions evaluate to False and True, and each
        ' branch matches the check box's state directly.
        Select Case AddGrid.Checked
            Case VertLines = False
                RunningCorrPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                RunningCorrPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case VertLines = True
                RunningCorrPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                RunningCorrPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This subroutine shows the data points when the 'Display Points' check box is checked
    '-------------------------------------------------------------------------------------------------
    Private Sub AddPoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPoints.CheckedChanged
        Dim DisPoints As Boolean = True

        ' As in AddGrid, DisPoints is always True, so the two Case expressions evaluate to False
        ' and True.
        Select Case AddPoints.Checked
            Case DisPoints = False
                RunningCorrPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            Case DisPoints = True
                RunningCorrPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        End Select
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This subroutine adds the data to be graphed.
    '-------------------------------------------------------------------------------------------------
    Private Sub DrawRunningCorrPlot()
        Dim mydatapoint As Integer

        ' The export and print buttons are disabled while the chart is being filled and are
        ' enabled again only after all the series are bound.
        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False

        'Add Header/Title
        RunningCorrPlot.Titles(0).Text = Header & vbCrLf & StartYear & " - " & EndYear

        'X Axis
        Dim ValueForLabel As Integer
        Dim LabelInterval As Integer
        Dim StYear As Integer
        ' The axis starts at the first data year, not at the StartYear read from the header, but
        ' it ends at the header's EndYear.
        RunningCorrPlot.ChartAreas(0).AxisX.Minimum = Year(0)
        RunningCorrPlot.ChartAreas(0).AxisX.Maximum = EndYear

        StYear = Year(0)
        Dim LastYear As Integer = EndYear
        Dim timeinterval As Double
        Dim YearDiff As Integer = LastYear - StYear

        ' The label step grows with the span: under 100 years gives 10, under 200 gives 20, under
        ' 500 gives 50, under 1000 gives 100, and anything longer gives 200.
        Select Case YearDiff
            Case Is < 200
                If LastYear - StYear < 100 Then
                    LabelInterval = 10
                Else
                    LabelInterval = 20
                End If

                ' A start year that is not a multiple of 10 is rounded down to one, and the first
                ' label is placed one step above it. For example, 1653 to 1750 (span 97) gives
                ' 1653/10 = 165.3, truncated to 1650, so labels run 1660, 1670, … 1750.
                If StYear Mod 10 <> 0 Then
                    timeinterval = StYear / 10
                    timeinterval = System.Math.Truncate(timeinterval)
                    StYear = timeinterval * 10
                    ValueForLabel = StYear + LabelInterval
                Else
                    ValueForLabel = StYear
                End If
            Case Is >= 200
                If LastYear - StYear < 500 Then
                    LabelInterval = 50
                ElseIf LastYear - StYear < 1000 Then
                    LabelInterval = 100
                Else
                    LabelInterval = 200
                End If

                ' The same rounding is done to a multiple of 100. For example, 1423 to 1990 (span
                ' 567, step 100) rounds down to 1400, so labels run 1500 … 1900.
                If StYear Mod 100 <> 0 Then
                    timeinterval = StYear / 100
                    timeinterval = System.Math.Truncate(timeinterval)
                    StYear = timeinterval * 100
                    ValueForLabel = StYear + LabelInterval
                Else
                    ValueForLabel = StYear
                End If
        End Select

        ' Each custom label covers half a step on each side of its year, so the text centres on
        ' that year. The first label is added before the loop compares it with LastYear.
        RunningCorrPlot.ChartAreas(0).AxisX.CustomLabels.Add(ValueForLabel - (LabelInterval / 2), ValueForLabel + (LabelInterval / 2), ValueForLabel, 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)
        ValueForLabel = ValueForLabel + LabelInterval
        Do Until ValueForLabel > LastYear
            RunningCorrPlot.ChartAreas(0).AxisX.CustomLabels.Add(ValueForLabel - (LabelInterval / 2), ValueForLabel + (LabelInterval / 2), ValueForLabel, 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)
            ValueForLabel = ValueForLabel + LabelInterval
        Loop

        'Add Data
        RunningCorrPlot.Series("MainSeries").Points.DataBindXY(Year, {Correlations})
        RunningCorrPlot.Series("HighCriticalValue").Points.DataBindXY(Year, {HighCriticalValue})
        RunningCorrPlot.Series("LowCriticalValue").Points.DataBindXY(Year, {LowCriticalValue})
        RunningCorrPlot.Series("ZeroLine").Points.DataBindXY(Year, {ZeroLine})

        'add tooltips
        For mydatapoint = 0 To TotalData - 1
            Me.RunningCorrPlot.Series("MainSeries").Points(mydatapoint).ToolTip = CType(Year(mydatapoint), String) & ", " & CType(Correlations(mydatapoint), String)
            Me.RunningCorrPlot.Series("HighCriticalValue").Points(mydatapoint).ToolTip = CType(Year(mydatapoint), String) & ", " & CType(HighCriticalValue(mydatapoint), String)
            Me.RunningCorrPlot.Series("LowCriticalValue").Points(mydatapoint).ToolTip = CType(Year(mydatapoint), String) & ", " & CType(LowCriticalValue(mydatapoint), String)
        Next

        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This code copies the current plot to the clipboard.  From here, it can later be pasted into an 
    'application such as PowerPoint or MSPaint.
    '-------------------------------------------------------------------------------------------------
    Private Sub CopyBitmapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmapButton.Click
        Dim stream As New System.IO.MemoryStream
        Dim map As Bitmap

        ' The chart is rendered as BMP into memory; the position has to be rewound to 0 because
        ' Bitmap reads from the stream's current position, which is at the end after writing.
        RunningCorrPlot.SaveImage(stream, System.Drawing.Imaging.ImageFormat.Bmp)
        stream.Position = 0
        map = New Bitmap(stream)
        Clipboard.SetDataObject(CType(map, Object))
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This code saves the current image to the selected location.
    '-------------------------------------------------------------------------------------------------
    Private Sub SaveAsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click
        Dim SaveImagePath As String
        Dim SaveImage As New SaveFileDialog
        SaveImage.Title = "Save Time Series Plot"
        SaveImage.Filter = ("Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif")
        ' The initially selected format comes from the shared ImageDefault value; this is the
        ' 1-based position in the filter list (1 = Bitmap … 6 = TIFF).
        SaveImage.FilterIndex = ImageDefault

        If SaveImage.ShowDialog() = DialogResult.OK Then
            SaveImagePath = SaveImage.FileName
            ' The format follows the file-name ending, compared without regard to case. A name with none
            ' of these endings is not written.
            If SaveImage.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                RunningCorrPlot.SaveImage(SaveImagePath, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            If SaveImage.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
                RunningCorrPlot.SaveImage(SaveImagePath, System.Drawing.Imaging.ImageFormat.Emf)
            End If
            If SaveImage.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                RunningCorrPlot.SaveImage(SaveImagePath, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If SaveImage.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                RunningCorrPlot.SaveImage(SaveImagePath, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If SaveImage.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                RunningCorrPlot.SaveImage(SaveImagePath, System.Drawing.Imaging.ImageFormat.Png)
            End If
            If SaveImage.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                RunningCorrPlot.SaveImage(SaveImagePath, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This code starts the page setup dialog and the print preview.
    '-------------------------------------------------------------------------------------------------
    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        ' Page settings chosen here are kept by the chart's printing object and used by the print
        ' preview below.
        RunningCorrPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' Opens the chart's print preview, from which it can be printed.
        RunningCorrPlot.Printing.PrintPreview()
    End Sub

    '-------------------------------------------------------------------------------------------------
    'This sets a global system variable equal to zero when the running correlation window closes.
    '-------------------------------------------------------------------------------------------------
    Private Sub RunningCorrFig_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        ' RunningCorrFigOpen is set to 0 on every close of this window.
        RunningCorrFigOpen = 0
    End Sub
End Class
