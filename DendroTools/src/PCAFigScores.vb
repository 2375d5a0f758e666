' Plots the scores of one principal component against year and lets the user copy, save, set up or
' print the chart. On load, the form counts the data rows of PCA_OutputData to fill PCSelect with
' PC1 to PCn. Choosing an item runs DrawScoresPlot, which reads PCA_OutputDataScores, takes the
' chosen component's column, rebuilds the year labels on the X axis and binds the points.
' CustomLabelsSet and CustomLabelsNumber keep the label count between redraws, so that each redraw
' can remove the previous labels. The export buttons stay disabled until a redraw completes.
Imports System.IO
Imports System.Windows.Forms.HelpProvider
Imports System.Windows.Forms.DataVisualization

Public Class PCAFigScores

    ''' <summary>
    ''' CustomLabelsSet becomes 1 after the first draw. CustomLabelsNumber holds how many X-axis
    ''' labels that draw added, so the next draw removes exactly that many.
    ''' </summary>
    Private CustomLabelsSet As Integer
    Private CustomLabelsNumber As Integer
    ''' <summary>
    ''' Set by DrawScoresPlot from the first and last data rows and used as the X-axis bounds.
    ''' </summary>
    Private PlotStartYear As Integer
    Private PlotEndYear As Integer

    ''' <summary>
    ''' Fills the client area with a diagonal gradient, from dim gray at the top left to black at
    ''' the bottom right. The brush is disposed after each paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim brush As System.Drawing.Drawing2D.LinearGradientBrush
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        brush.Dispose()
    End Sub

    Private Sub PCAFigScores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

        '
        'This form has nothing to input it, quickly check for the input files
        '
        Dim Counter As Integer
        Dim PCCounter As Integer

        Dim OutputDataReader As StreamReader = Nothing
        Try
            OutputDataReader = New StreamReader(PCA_OutputData)


            ' The three header lines are skipped. Each remaining line counts as one component, so
            ' the row count of this file sets how many PC entries are listed.
            For Counter = 1 To 3
                Dim InputLine = OutputDataReader.ReadLine
            Next

            PCCounter = 0

            Do While OutputDataReader.Peek <> -1
                Dim InputLine = OutputDataReader.ReadLine
                Dim InputData = InputLine.Split(vbTab)
                PCCounter += 1
            Loop

            OutputDataReader.Close()

        Catch ex As Exception
            ' On any read failure the form closes itself rather than showing an empty selector.
            If OutputDataReader IsNot Nothing Then OutputDataReader.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Me.Close()
            Exit Sub
        End Try

        For Counter = 1 To PCCounter
            PCSelect.Items.Add("PC" & Counter)
        Next

        ' Setting the index raises SelectedIndexChanged, which draws PC1. No separate draw call is
        ' needed at load.
        PCSelect.SelectedIndex = 0
    End Sub

    Private Sub PCSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PCSelect.SelectedIndexChanged
        DrawScoresPlot()
    End Sub

    Private Sub AddGrid_CheckedChanged(sender As Object, e As EventArgs) Handles AddGrid.CheckedChanged
        Select Case AddGrid.Checked
            Case False
                ScoresPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                ScoresPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case True
                ScoresPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                ScoresPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select
    End Sub

    Private Sub AddPoints_CheckedChanged(sender As Object, e As EventArgs) Handles AddPoints.CheckedChanged
        Select Case AddPoints.Checked
            Case False
                ScoresPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            Case True
                ScoresPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        End Select
    End Sub

    Private Sub DrawScoresPlot()

        ' If the read below fails, Exit Sub skips the re-enable at the end, so these buttons stay
        ' off.
        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False


        Dim CropRadialGrowth As StreamReader = Nothing

        Dim MainTitle As String
        Dim LineCounter As Integer

        Dim InputCounter As Integer = 0
        Dim InputData() As String
        Dim AllYears() As Integer
        Dim AllScores() As Double
        Try
            CropRadialGrowth = New StreamReader(PCA_OutputDataScores)
            ' The first header line becomes the chart title. The other two header lines are
            ' discarded.
            For LineCounter = 1 To 3
                Dim InputLine = CropRadialGrowth.ReadLine
                If LineCounter = 1 Then
                    MainTitle = InputLine
                End If
            Next


            ' Each row is tab-split: column 0 is the year, and column SelectedIndex+1 is the
            ' score, so PC2 (index 1) reads column 2. The arrays grow by one per row. PlotEndYear
            ' is overwritten on every row and ends as the last year. Text that fails conversion
            ' throws and lands in the Catch.
            Do While CropRadialGrowth.Peek <> -1
                Dim InputLine = CropRadialGrowth.ReadLine
                InputData = InputLine.Split(vbTab)
                ReDim Preserve AllYears(InputCounter)
                ReDim Preserve AllScores(InputCounter)
                AllYears(InputCounter) = InputData(0)
                AllScores(InputCounter) = InputData(PCSelect.SelectedIndex + 1)
                PlotEndYear = AllYears(InputCounter)
                If InputCounter = 0 Then
                    PlotStartYear = AllYears(InputCounter)
                End If
                InputCounter += 1
            Loop

            CropRadialGrowth.Close()
        Catch ex As Exception
            If CropRadialGrowth IsNot Nothing Then CropRadialGrowth.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try


        ' For example, the title is the file's first line, a line break, then "PC2".
        ScoresPlot.Titles(0).Text = MainTitle + vbNewLine + PCSelect.SelectedItem
        ScoresPlot.ChartAreas(0).AxisY.Title = PCSelect.SelectedItem & " Scores"

        '
        'Insure that the custom labels have been removed
        '
        If CustomLabelsSet = 1 Then
            ' Labels are removed from the highest index down, so each RemoveAt index stays valid
            ' as the collection shrinks.
            For LineCounter = (CustomLabelsNumber - 1) To 0 Step -1
                ScoresPlot.ChartAreas(0).AxisX.CustomLabels.RemoveAt(LineCounter)
            Next
            CustomLabelsNumber = 0
        End If


        ScoresPlot.ChartAreas(0).AxisX.Minimum = CDbl(PlotStartYear)
        ScoresPlot.ChartAreas(0).AxisX.Maximum = CDbl(PlotEndYear)

        '
        'Calculate the values to use for the custom labels on the X-Axis
        '
        Dim StartYear As Integer
        Dim EndYear As Integer
        StartYear = PlotStartYear
        EndYear = PlotEndYear

        Dim YearDifference As Integer = EndYear - StartYear
        Dim EndLabel As Integer
        Dim YearInterval As Integer
        Dim Div As Double

        ' The interval comes from the year span: under 100 gives 10, 100 to 199 gives 20, 200 to
        ' 499 gives 50, and 500 or more gives 100.
        If YearDifference < 200 Then
            If EndYear - StartYear < 100 Then
                YearInterval = 10
            Else
                YearInterval = 20
            End If

            ' A start year that is not a multiple of 10 is truncated down to one, and the first
            ' label goes one interval later so it lies inside the axis. For example, 1857 to 1990
            ' spans 133, so the interval is 20. 1857 truncates to 1850, and the labels run 1870,
            ' 1890, and so on to 1990. A start of 1850 would label 1850 itself.
            If StartYear Mod 10 <> 0 Then
                Div = StartYear / 10
                Div = System.Math.Truncate(Div)

                StartYear = Div * 10

                EndLabel = StartYear + YearInterval
            Else
                EndLabel = StartYear
            End If
        ElseIf YearDifference >= 200 Then
            If EndYear - StartYear < 500 Then
                YearInterval = 50
            Else
                YearInterval = 100
            End If

            ' Same rule on hundreds. For example, 1523 to 1990 spans 467, so the interval is 50.
            ' The start becomes 1500, and the labels run 1550 to 1950, because 2000 passes
            ' EndYear.
            If StartYear Mod 100 <> 0 Then
                Div = StartYear / 100
                Div = System.Math.Truncate(Div)
                StartYear = Div * 100
                EndLabel = StartYear + YearInterval
            Else
                EndLabel = StartYear
            End If
        End If

        '
        'Create the custom labels on the X-Axis
        '    
        ScoresPlot.ChartAreas(0).AxisX.CustomLabels.Add((EndLabel - YearInterval / 2), (EndLabel + (YearInterval / 2)), EndLabel, 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)
        ' The count restarts at the one label just added. The loop increments it, so it always
        ' matches the labels present.
        CustomLabelsNumber = 1
        EndLabel = EndLabel + YearInterval
        ' Each label spans half an interval on either side of its year, which centres the text on
        ' its tick and grid line. Labels are added while they do not pass the last year.
        Do While EndLabel <= EndYear
            ScoresPlot.ChartAreas(0).AxisX.CustomLabels.Add((EndLabel - YearInterval / 2), (EndLabel + (YearInterval / 2)), EndLabel, 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)
            CustomLabelsNumber = CustomLabelsNumber + 1
            EndLabel = EndLabel + YearInterval
        Loop

        ' Marks that labels now exist, so the next redraw removes them.
        CustomLabelsSet = 1
        ' Replaces any earlier points with the new year and score pairs.
        ScoresPlot.Series("MainSeries").Points.DataBindXY(AllYears, AllScores)

        ' Point indices match the array indices, so each tooltip shows "year, score" for its own
        ' point.
        For LineCounter = 0 To (InputCounter - 1)
            ScoresPlot.Series("MainSeries").Points(LineCounter).ToolTip = AllYears(LineCounter) & ", " & AllScores(LineCounter)
        Next

        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Renders the chart as a BMP into memory, rewinds the stream so Bitmap reads from the start,
    ''' and puts the image on the clipboard.
    ''' </summary>
    Private Sub CopyBitmapButton_Click(sender As Object, e As EventArgs) Handles CopyBitmapButton.Click
        Dim tempBitmap As System.Drawing.Bitmap
        Dim MyStream As New System.IO.MemoryStream()

        ScoresPlot.SaveImage(MyStream, Imaging.ImageFormat.Bmp)
        MyStream.Position = 0
        tempBitmap = New System.Drawing.Bitmap(MyStream)
        System.Windows.Forms.Clipboard.SetDataObject(tempBitmap)
    End Sub

    Private Sub SaveAsButton_Click(sender As Object, e As EventArgs) Handles SaveAsButton.Click
        Dim FileSaveDialog As New SaveFileDialog
        Dim SaveName As String

        FileSaveDialog.Title = "Save Scores Plot"
        FileSaveDialog.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        ' ImageDefault picks the preselected type as a 1-based index into the six filter entries.
        FileSaveDialog.FilterIndex = ImageDefault

        If (FileSaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            SaveName = FileSaveDialog.FileName

            ' The format is chosen from the end of the file name, ignoring case. A
            ' name ending in anything else writes no file.
            If FileSaveDialog.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                ScoresPlot.SaveImage(SaveName, System.Drawing.Imaging.ImageFormat.Bmp)
            End If

            If FileSaveDialog.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
                ScoresPlot.SaveImage(SaveName, System.Drawing.Imaging.ImageFormat.Emf)
            End If

            If FileSaveDialog.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                ScoresPlot.SaveImage(SaveName, System.Drawing.Imaging.ImageFormat.Gif)
            End If

            If FileSaveDialog.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                ScoresPlot.SaveImage(SaveName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            If FileSaveDialog.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                ScoresPlot.SaveImage(SaveName, System.Drawing.Imaging.ImageFormat.Png)
            End If

            If FileSaveDialog.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                ScoresPlot.SaveImage(SaveName, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Page setup and print preview both use the chart's own printing support.
    ''' </summary>
    Private Sub PageSetupButton_Click(sender As Object, e As EventArgs) Handles PageSetupButton.Click
        ScoresPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        ScoresPlot.Printing.PrintPreview()
    End Sub

    ''' <summary>
    ''' Clears PCAFigScoresOpen when the form closes.
    ''' </summary>
    Private Sub PCAFigScores_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        PCAFigScoresOpen = 0
    End Sub
End Class
