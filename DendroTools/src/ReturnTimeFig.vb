' Shows a line chart of probability against N-year values read from the tab-separated file named
' by ReturnTime_OutputData. On Load the file is parsed into header text, a start and end year, and
' two parallel arrays. DrawProbPlot then binds those arrays to the chart series "MainSeries". The
' remaining handlers toggle grid and markers, export or print the chart, and set ReturnTimeFigOpen
' to 0 when the form closes.
Imports System.Windows.Forms.DataVisualization.Charting 'Chart Control
Imports System.Drawing.Drawing2D

Public Class ReturnTimeFig

    Private Header As String
    Private StartYear As Integer
    Private EndYear As Integer
    Private FinalNYear As Integer
    ''' <summary>
    ''' Parallel arrays where index i holds the two columns of data row i; they grow by one per row
    ''' during Load.
    ''' </summary>
    Private NYearData(0) As Integer
    Private ProbData(0) As Double
    ''' <summary>
    ''' Number of data rows read; it stays 0 when the file has no rows after the skipped block.
    ''' </summary>
    Private DataCount As Integer

    ''' <summary>
    ''' Paints a diagonal gradient, dim gray at top left to black at bottom right, under the child
    ''' controls; the brush is disposed after the single fill.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        'set the back fill gradient to a linear progression
        Dim myBrush As New LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.DimGray, Color.Black)

        'Fill the form's background
        e.Graphics.FillRectangle(myBrush, ClientRectangle)
        myBrush.Dispose()
    End Sub 'OnPaint

    Private Sub ReturnTimeFig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
        Dim i As Integer
        Dim StringsEntry() As String
        Dim TempStreamReader As IO.StreamReader = Nothing
        Dim StringRead As String

        Try 'Scans file and enters into charting arrays
            TempStreamReader = New IO.StreamReader(ReturnTime_OutputData)
            StringRead = TempStreamReader.ReadLine()
            Header = StringRead
            StringRead = TempStreamReader.ReadLine()
            StringRead = TempStreamReader.ReadLine()
            ' A line with fewer than three fields, or a field that is not a number, throws here
            ' and lands in the Catch below.
            StringsEntry = StringRead.Split(vbTab)
            StartYear = StringsEntry(2)

            StringRead = TempStreamReader.ReadLine()
            StringsEntry = StringRead.Split(vbTab)
            EndYear = StringsEntry(2)

            For i = 0 To 5
                StringRead = TempStreamReader.ReadLine()
            Next i

            i = 0
            ' Each remaining line's first field is the N-year and its second the probability;
            ' FinalNYear ends as the first field of the last line. For example, three rows give
            ' arrays of length 3 and DataCount 3.
            Do While TempStreamReader.Peek <> -1
                StringRead = TempStreamReader.ReadLine()
                StringsEntry = StringRead.Split(vbTab)

                ReDim Preserve NYearData(i)
                ReDim Preserve ProbData(i)

                NYearData(i) = StringsEntry(0)
                ProbData(i) = StringsEntry(1)
                FinalNYear = StringsEntry(0)
                i = i + 1
            Loop

            DataCount = i
            TempStreamReader.Close()

        Catch ex As Exception
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            If TempStreamReader IsNot Nothing Then TempStreamReader.Close()
            Me.Close()
            Exit Sub
        End Try

        ' Plotting runs only after the whole file has been read.
        Call DrawProbPlot()

    End Sub

    ''' <summary>
    ''' Turns the major grid on or off for both axes at once.
    ''' </summary>
    Private Sub AddGrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddGrid.CheckedChanged
        Select Case AddGrid.Checked
            Case True
                ProbPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                ProbPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True

            Case False
                ProbPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                ProbPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False

        End Select
    End Sub

    Private Sub AddPoints_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddPoints.CheckedChanged
        Select Case AddPoints.Checked
            Case True
                ProbPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle

            Case False
                ProbPlot.Series("MainSeries").MarkerStyle = DataVisualization.Charting.MarkerStyle.None

        End Select
    End Sub

    Private Sub DrawProbPlot()
        ' Export and print buttons stay disabled until the series is bound, so the chart cannot be
        ' saved half-built.
        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False

        ProbPlot.Titles(0).Text = Header & vbCrLf & StartYear & " - " & EndYear

        ' The Y axis is fixed to 0–1 for probabilities, and the X axis runs from 0 to the last
        ' row's N-year.
        ProbPlot.ChartAreas(0).AxisY.Minimum = 0
        ProbPlot.ChartAreas(0).AxisY.Maximum = 1

        ProbPlot.ChartAreas(0).AxisX.Minimum = 0
        ProbPlot.ChartAreas(0).AxisX.Maximum = FinalNYear

        ' X values come from NYearData; ProbData is wrapped in an outer array because DataBindXY
        ' takes one array per Y value.
        ProbPlot.Series("MainSeries").Points.DataBindXY(NYearData, {ProbData})
        Dim i As Integer
        For i = 0 To DataCount - 1
            ProbPlot.Series("MainSeries").Points(i).ToolTip = NYearData(i) & ", " & ProbData(i)
        Next


        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True

    End Sub

    Private Sub CopyBitmapButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyBitmapButton.Click
        ' Renders the chart as a BMP into memory and rewinds to position 0 so the Bitmap reads
        ' from the start.
        Dim ms As New IO.MemoryStream
        ProbPlot.SaveImage(ms, System.Drawing.Imaging.ImageFormat.Bmp)
        ms.Position = 0
        Dim bmp As New Bitmap(ms)
        Clipboard.SetDataObject(bmp)
    End Sub

    Private Sub SaveAsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click
        Dim SaveAsDialog As New SaveFileDialog
        Dim FilePath As String

        SaveAsDialog.Title = "Save Probability Plot"
        SaveAsDialog.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        ' FilterIndex is 1-based, so ImageDefault picks one of the six filter entries.
        SaveAsDialog.FilterIndex = ImageDefault

        If SaveAsDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            FilePath = SaveAsDialog.FileName

            ' The format follows the file name's ending, matched ignoring case, not the filter
            ' chosen in the dialog.
            If SaveAsDialog.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                ProbPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Bmp)
            End If

            If SaveAsDialog.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
                ProbPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Emf)
            End If

            If SaveAsDialog.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                ProbPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Gif)
            End If

            If SaveAsDialog.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                ProbPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            If SaveAsDialog.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                ProbPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Png)
            End If

            If SaveAsDialog.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                ProbPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Tiff)
            End If

        End If
    End Sub

    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        ProbPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ProbPlot.Printing.PrintPreview()
    End Sub

    ''' <summary>
    ''' Sets ReturnTimeFigOpen back to 0 whenever the form closes, including the close from a read
    ''' failure.
    ''' </summary>
    Private Sub ReturnTimeFig_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ReturnTimeFigOpen = 0
    End Sub

End Class
