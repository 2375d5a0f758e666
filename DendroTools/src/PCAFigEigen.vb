Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Drawing.Imaging

Public Class PCAFigEigen

    ''' <summary>
    ''' The gradient runs from the top-left corner of the client area to its bottom-right corner, so
    ''' it is rebuilt from the current size on each paint and fills the whole background after the
    ''' base painting.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using rectangleBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
            e.Graphics.FillRectangle(rectangleBrush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub PCAFigEigen_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Choosing the first entry raises SelectedIndexChanged when the index actually changes,
        ' and that handler reads the file and draws the eigenvalue plot.
        FigureData.SelectedIndex = 0
        Me.DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

    Private Sub FigureData_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles FigureData.SelectedIndexChanged
        DrawEigenPlot()
    End Sub

    Private Sub InvertYAxis_CheckedChanged(sender As Object, e As EventArgs) Handles InvertYAxis.CheckedChanged
        ' Reversing the Y axis only flips the existing chart; no data is reread.
        Select Case InvertYAxis.Checked
            Case False : Me.EigenPlot.ChartAreas(0).AxisY.IsReversed = False
            Case True : Me.EigenPlot.ChartAreas(0).AxisY.IsReversed = True
        End Select
    End Sub
    Private Sub AddGrid_CheckedChanged(sender As Object, e As EventArgs) Handles AddGrid.CheckedChanged
        ' Both major grids are switched together, so the X and Y grids are always on or off as a
        ' pair.
        Select Case AddGrid.Checked
            Case False
                Me.EigenPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                Me.EigenPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case True
                Me.EigenPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                Me.EigenPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select
    End Sub

    Private Sub AddPoints_CheckedChanged(sender As Object, e As EventArgs) Handles AddPoints.CheckedChanged
        ' The style is set on the series, not on single points, so it is kept when DrawEigenPlot
        ' binds new points.
        Select Case AddPoints.Checked
            Case False
                Me.EigenPlot.Series("MainSeries").MarkerStyle = MarkerStyle.None
            Case True
                Me.EigenPlot.Series("MainSeries").MarkerStyle = MarkerStyle.Circle
        End Select
    End Sub
    Private Sub PlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DrawEigenPlot()
    End Sub

    ''' <summary>
    ''' Rereads the PCA output file on each call and binds one point per component. The export and
    ''' print buttons stay disabled until the read and the binding have both succeeded.
    ''' </summary>
    Private Sub DrawEigenPlot()
        CopyBitmapButton.Enabled = False : SaveAsButton.Enabled = False : PageSetupButton.Enabled = False : PrintButton.Enabled = False
        Dim Numbers() As Integer
        Dim NumLines As Integer
        Dim TimeSeriesNames As String
        Dim Eigenvalues() As Double
        Dim TempString() As String

        Try
            Using InFile As New StreamReader(PCA_OutputData)
            ' The first three lines are a header: only the first is kept, as the title text, and
            ' the next two are skipped.
            Dim Counter As Integer = 1
            Dim linetext As String
            Do
                linetext = InFile.ReadLine()
                If Counter = 1 Then
                    TimeSeriesNames = linetext
                End If
                Counter += 1
            Loop While Counter <= 3
            NumLines = 0
            ' Each remaining line is one component. Its tab-separated columns 1, 2 and 3 give the
            ' eigenvalue, the proportional variance and the cumulative variance, and column 0 is
            ' never read.
            While InFile.Peek <> -1
                linetext = InFile.ReadLine()
                TempString = linetext.Split(CChar(vbTab))
                ' Both arrays grow by one item per line, so after n data lines they hold indices 0
                ' to n-1.
                ReDim Preserve Numbers(NumLines)
                ReDim Preserve Eigenvalues(NumLines)
                ' Components are numbered from 1. For example, the fourth line of the file gives
                ' NumLines 0 and component 1.
                Numbers(NumLines) = NumLines + 1
                Select Case FigureData.SelectedIndex
                    Case 0 : Eigenvalues(NumLines) = CDbl(TempString(1))
                    Case 1 : Eigenvalues(NumLines) = CDbl(TempString(2))
                    Case 2 : Eigenvalues(NumLines) = CDbl(TempString(3))
                End Select
                NumLines += 1
            End While
            InFile.Close()
            End Using

        Catch ex As Exception
            ' Any failure closes the form and leaves before the chart is touched. This includes a
            ' missing file, a line with too few columns, or text that CDbl cannot convert. The
            ' buttons therefore stay disabled.
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Me.Close()
            Exit Sub
        End Try

        Select Case FigureData.SelectedIndex
            Case 0 : EigenPlot.Titles(0).Text = TimeSeriesNames + vbNewLine + "Component vs. Eigenvalue"
            Case 1 : EigenPlot.Titles(0).Text = TimeSeriesNames + vbNewLine + "Component vs. Proportional Variance"
            Case 2 : EigenPlot.Titles(0).Text = TimeSeriesNames + vbNewLine + "Component vs. Cumulative Variance"
        End Select

        Select Case FigureData.SelectedIndex
            Case 0
                Me.EigenPlot.ChartAreas(0).AxisY.Title = "Eigenvalue"
                ' NaN lets the chart pick the Y maximum from the data again after a cumulative
                ' plot has fixed it at 1.
                Me.EigenPlot.ChartAreas(0).AxisY.Maximum = Double.NaN
            Case 1
                Me.EigenPlot.ChartAreas(0).AxisY.Title = "Proportional Variance"
                Me.EigenPlot.ChartAreas(0).AxisY.Maximum = Double.NaN
            Case 2
                Me.EigenPlot.ChartAreas(0).AxisY.Title = "Cumulative Variance"
                ' Cumulative variance is held at a ceiling of 1.
                Me.EigenPlot.ChartAreas(0).AxisY.Maximum = 1
        End Select

        ' DataBindXY replaces the series' points with the pairs, so point i matches Numbers(i) and
        ' Eigenvalues(i).
        Me.EigenPlot.Series("MainSeries").Points.DataBindXY(Numbers, Eigenvalues)
        Dim i As Integer

        ' Tooltips are set after binding because binding creates new points that carry none.
        For i = 0 To NumLines - 1
            Select Case FigureData.SelectedIndex
                Case 0 : EigenPlot.Series("MainSeries").Points(i).ToolTip = "PC" + CStr(Numbers(i)) + ", Eigen = " + CStr(Eigenvalues(i))
                Case 1 : EigenPlot.Series("MainSeries").Points(i).ToolTip = "PC" + CStr(Numbers(i)) + ", PropVar = " + CStr(Eigenvalues(i))
                Case 2 : EigenPlot.Series("MainSeries").Points(i).ToolTip = "PC" + CStr(Numbers(i)) + ", CumVar = " + CStr(Eigenvalues(i))
            End Select
        Next
        ' The buttons are re-enabled only on this path, after a complete read and bind.
        CopyBitmapButton.Enabled = True : SaveAsButton.Enabled = True : PageSetupButton.Enabled = True : PrintButton.Enabled = True
    End Sub

    Private Sub CopyBitmapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmapButton.Click
        ' The chart is rendered into memory as a BMP. The stream is then rewound to position 0 so
        ' that the Bitmap reads the image from its start.
        Dim myStream As System.IO.MemoryStream = New MemoryStream()
        EigenPlot.SaveImage(myStream, ImageFormat.Bmp)
        myStream.Position = 0
        Dim MyBitMap As System.Drawing.Bitmap = New Bitmap(myStream)
        Clipboard.SetDataObject(MyBitMap)
    End Sub

    Private Sub SaveAsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click
        Dim SaveTimeChart As New SaveFileDialog
        SaveTimeChart.Title = "Save Importance of Components Plot"
        SaveTimeChart.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        ' FilterIndex counts from 1, so ImageDefault selects one of the six format entries below.
        SaveTimeChart.FilterIndex = ImageDefault
        If SaveTimeChart.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A file name that ends in none of the six suffixes saves no file at all.
            Dim filename As String = SaveTimeChart.FileName
            ' The image format follows the ending of the file name, not the filter chosen. The
            ' match ignores case.
            If SaveTimeChart.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                EigenPlot.SaveImage(filename, ImageFormat.Bmp)
            End If
            If SaveTimeChart.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
                EigenPlot.SaveImage(filename, ImageFormat.Emf)
            End If
            If SaveTimeChart.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                EigenPlot.SaveImage(filename, ImageFormat.Gif)
            End If
            If SaveTimeChart.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                EigenPlot.SaveImage(filename, ImageFormat.Jpeg)
            End If
            If SaveTimeChart.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                EigenPlot.SaveImage(filename, ImageFormat.Png)
            End If
            If SaveTimeChart.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                EigenPlot.SaveImage(filename, ImageFormat.Tiff)
            End If
        End If
    End Sub

    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        ' Page setup and preview both use the chart's own printing object, so the settings chosen
        ' here carry over to the preview.
        EigenPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' The preview window is where the actual printing is started.
        EigenPlot.Printing.PrintPreview()
    End Sub

    Private Sub PCAFigEigen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The flag is also cleared when DrawEigenPlot closes the form after a read failure.
        PCAFigEigenOpen = 0
    End Sub
End Class
