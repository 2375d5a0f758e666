' Shows a scatter plot of regression output read from a tab-separated residuals file. The user
' picks the X series (the first column, a predictor or the fitted value) and the Y series
' (observed or residual). Load parses the file once into ResidualData and fills both combo boxes
' from its header. The two selection handlers each copy one column into XAxisData or YAxisData,
' and DrawResidualFig binds those arrays to the chart. Changing a selection only refills the
' arrays, so the plot changes on the next Replot click.
Imports System.Drawing.Drawing2D
Imports System.IO


Public Class RegressionFigResiduals

	''' <summary>
	''' Number of header columns between the first column and "Observed". The later columns sit at
	''' fixed offsets from it: Observed at Predictors + 1, Y-Hat at Predictors + 2 and Residual at
	''' Predictors + 3.
	''' </summary>
	Private Predictors As Integer
	Private ResidualNames() As String
	''' <summary>
	''' One row per data line and Predictors + 4 columns, in file order.
	''' </summary>
	Private ResidualData(,) As Double
	Private TotalDataPoints As Integer
	Private XAxisData() As Double
	Private YAxisData() As Double
	''' <summary>
	''' Holds a zero for each data point, giving the horizontal y = 0 reference line drawn with
	''' residuals.
	''' </summary>
	Private ZeroLineData() As Integer
	Private XAxisHeader As String
	Private YAxisHeader As String

	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		MyBase.onpaint(e)
		' Diagonal gradient from the top-left corner to the bottom-right corner of the client
		' area.
		Dim b As LinearGradientBrush = New LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.DimGray, Color.Black)
		e.Graphics.FillRectangle(b, Me.ClientRectangle)
		b.Dispose()
	End Sub

	Private Sub RegressionFigResiduals_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide   'Viewing help
		Dim FileContents As StreamReader = Nothing, VariableNames As String
		Dim SplitLine() As String, ReadLineElement As String

		Try
			FileContents = New StreamReader(Regression_OutputDataResiduals)

			'--Reading info on predictand, predictor, and time window
			FileContents.ReadLine()
			' The first two lines are skipped; the third is the tab-separated column header.
			FileContents.ReadLine()
			VariableNames = FileContents.ReadLine()

			'Getting total number of data points 
			TotalDataPoints = 0
			' Counts every line after the header as one data point, and the array sizes below rest
			' on this count.
			While FileContents.Peek <> -1
				FileContents.ReadLine()
				TotalDataPoints += 1
			End While

			'Getting total number of predictors
			SplitLine = VariableNames.Split(ControlChars.Tab)
			Predictors = 0
			Dim Counter As Integer = 1
			' Column 0 is passed over. If no header field reads "Observed", the index runs past
			' the array and the Catch below reports the error. For example, the header Year, A, B,
			' Observed, Y-Hat, Residual gives Predictors = 2.
			While SplitLine(Counter) <> "Observed"
				Predictors += 1
				Counter += 1
			End While

			'Populating combo boxes
			ReDim ResidualNames(Predictors + 3)
			' Observed and Residual go to the Y list, and all other columns go to the X list in
			' header order, so for columns 0 to Predictors the X list index equals the data
			' column. With the header above, the X list is Year, A, B, Y-Hat, with Y-Hat at index
			' 3 but its data in column 4.
			For CurLine As Integer = 0 To Predictors + 3
				ResidualNames(CurLine) = SplitLine(CurLine)
				Select Case ResidualNames(CurLine)
					Case "Observed"
						DataSelectObsRes.Items.Add("Observed")
					Case "Residual"
						DataSelectObsRes.Items.Add("Residual")
					Case "Year"
						DataSelectXYhat.Items.Add("Year")
					Case "Y-Hat"
						DataSelectXYhat.Items.Add("Y-Hat")
					Case Else
						DataSelectXYhat.Items.Add(ResidualNames(CurLine))
				End Select
			Next CurLine

			ReDim ResidualData(TotalDataPoints - 1, Predictors + 3)
			ReDim ZeroLineData(TotalDataPoints - 1)
			ReDim XAxisData(TotalDataPoints - 1)
			ReDim YAxisData(TotalDataPoints - 1)

			'--Now reading the actual data values 
			FileContents.DiscardBufferedData()
			' The reader buffers ahead, so its buffer must be dropped before seeking back to the
			' start; otherwise ReadLine would return leftover text from the counting pass.
			FileContents.BaseStream.Seek(0, SeekOrigin.Begin)
			FileContents.ReadLine()
			FileContents.ReadLine()
			FileContents.ReadLine()
			For CurRow As Integer = 0 To TotalDataPoints - 1
				ReadLineElement = FileContents.ReadLine()
				'Getting individual elements from each line
				SplitLine = ReadLineElement.Split(ControlChars.Tab)
				For CurCol As Integer = 0 To Predictors + 3
					' A field that is not a number, or a line with too few fields, throws and
					' sends control to the Catch, which closes the form.
					ResidualData(CurRow, CurCol) = CDbl(SplitLine(CurCol))
				Next CurCol
				ZeroLineData(CurRow) = 0
			Next CurRow
			FileContents.Close()

		Catch Except As Exception
			If FileContents IsNot Nothing Then FileContents.Close()
			MsgBox("Unable to read the output residuals data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
			Me.Close()
			' Leaving here keeps the selection and drawing steps below from running on a form that
			' is closing.
			Exit Sub
		End Try

		' The lists start with no selection, so these assignments raise the SelectedIndexChanged
		' handlers, which fill the axis arrays before the first draw.
		DataSelectXYhat.SelectedIndex = 0
		DataSelectObsRes.SelectedIndex = 0
		DrawResidualFig()

	End Sub

	Private Sub DataSelectXYhat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DataSelectXYhat.SelectedIndexChanged
		'Selecting data to be displayed on the X-Axis

		Dim CurRow As Integer
		For CurRow = 0 To TotalDataPoints - 1
			' Y-Hat is handled apart because its list index is one less than its data column;
			' every other item's index matches its column.
			If DataSelectXYhat.SelectedItem = "Y-Hat" Then
				XAxisData(CurRow) = ResidualData(CurRow, Predictors + 2)
			Else
				XAxisData(CurRow) = ResidualData(CurRow, DataSelectXYhat.SelectedIndex)
			End If
		Next CurRow
		XAxisHeader = CStr(DataSelectXYhat.SelectedItem)
	End Sub

	Private Sub DataSelectObsRes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DataSelectObsRes.SelectedIndexChanged
		'Selecting data to be displayed on the Y-Axis

		Dim CurRow As Integer
		' Indexes 0 and 1 are the Observed and Residual items, in the order the header listed
		' them.
		Select Case DataSelectObsRes.SelectedIndex
			Case 0      'Observed
				For CurRow = 0 To TotalDataPoints - 1
					YAxisData(CurRow) = ResidualData(CurRow, Predictors + 1)
				Next CurRow
				YAxisHeader = "Observed"
			Case 1      'Residual
				For CurRow = 0 To TotalDataPoints - 1
					YAxisData(CurRow) = ResidualData(CurRow, Predictors + 3)
				Next CurRow
				YAxisHeader = "Residual"
		End Select
	End Sub

	Private Sub ReplotButton_Click(sender As Object, e As EventArgs) Handles ReplotButton.Click
		DrawResidualFig()
	End Sub

	Private Sub AddGrid_CheckedChanged(sender As Object, e As EventArgs) Handles AddGrid.CheckedChanged
		'Add/remove grid from the figure
		Select Case AddGrid.Checked
			Case False
				' Both axes' major grids are switched together and the change shows at once,
				' without replotting.
				ResidualPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
				ResidualPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
			Case True
				ResidualPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
				ResidualPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
		End Select
	End Sub

	Private Sub DrawResidualFig()
		' Preparing and drawing new residual figure
		Dim CurRow As Integer

		'Disabling buttons related to printing and file-saving
		CopyBitmapButton.Enabled = False
		SaveAsButton.Enabled = False
		PageSetupButton.Enabled = False
		PrintButton.Enabled = False

		'Plotting or re-plotting the figure
		ResidualPlot.Titles(0).Text = XAxisHeader & " vs. " & YAxisHeader
		ResidualPlot.ChartAreas(0).AxisY.Title = YAxisHeader
		ResidualPlot.ChartAreas(0).AxisX.Title = XAxisHeader

		' DataBindXY replaces the series points in array order, so point CurRow in the tooltip
		' loop below matches row CurRow of the arrays.
		ResidualPlot.Series("ResidualSeries").Points.DataBindXY(XAxisData, YAxisData)
		' The zero line is bound only when residuals are shown, as a y = 0 reference.
		If DataSelectObsRes.SelectedIndex = 1 Then      'Residuals selected for display
			ResidualPlot.Series("ZeroLine").Enabled = True
			ResidualPlot.Series("ZeroLine").Points.DataBindXY(XAxisData, ZeroLineData)
		Else                                            'Something else was selected for display
			ResidualPlot.Series("ZeroLine").Enabled = False
		End If

		'Assigning tooltips with XY coordinates of the datapoints
		For CurRow = 0 To TotalDataPoints - 1
			ResidualPlot.Series("ResidualSeries").Points(CurRow).ToolTip = XAxisData(CurRow) & ", " & YAxisData(CurRow)
		Next CurRow

		'Enabling buttons related to printing and file-saving
		CopyBitmapButton.Enabled = True
		SaveAsButton.Enabled = True
		PageSetupButton.Enabled = True
		PrintButton.Enabled = True
	End Sub

	Private Sub CopyBitmapButton_Click(sender As Object, e As EventArgs) Handles CopyBitmapButton.Click
		'Copy residual figure as bitmap into Windows Clipboard for subsequent pasting into other programs.
		Dim TempMemoryStream As New MemoryStream()
		ResidualPlot.SaveImage(TempMemoryStream, Imaging.ImageFormat.Bmp)
		' The stream is rewound after writing so the Bitmap reads the image from its start.
		TempMemoryStream.Position = 0
		Dim b As New Bitmap(TempMemoryStream)
		Clipboard.SetDataObject(b)
	End Sub

	Private Sub SaveAsButton_Click(sender As Object, e As EventArgs) Handles SaveAsButton.Click
		'Save residual figure into a chosen graphic file format
		Dim CurrentFilename As String
		Dim SaveFileDialogBox As New SaveFileDialog()

		SaveFileDialogBox.Title = "Save Residual Plot"
		SaveFileDialogBox.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
		' The file type selected when the dialog opens comes from ImageDefault.
		SaveFileDialogBox.FilterIndex = ImageDefault
		If (SaveFileDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK) Then
			CurrentFilename = SaveFileDialogBox.FileName
			' The format comes only from the suffix, in any case. A name ending in any other suffix
			' writes no file.
			If SaveFileDialogBox.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
				ResidualPlot.SaveImage(CurrentFilename, Imaging.ImageFormat.Bmp)
			End If
			If SaveFileDialogBox.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
				ResidualPlot.SaveImage(CurrentFilename, Imaging.ImageFormat.Emf)
			End If
			If SaveFileDialogBox.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
				ResidualPlot.SaveImage(CurrentFilename, Imaging.ImageFormat.Gif)
			End If
			If SaveFileDialogBox.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
				ResidualPlot.SaveImage(CurrentFilename, Imaging.ImageFormat.Jpeg)
			End If
			If SaveFileDialogBox.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
				ResidualPlot.SaveImage(CurrentFilename, Imaging.ImageFormat.Png)
			End If
			If SaveFileDialogBox.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
				ResidualPlot.SaveImage(CurrentFilename, Imaging.ImageFormat.Tiff)
			End If
		End If
	End Sub

	Private Sub PageSetupButton_Click(sender As Object, e As EventArgs) Handles PageSetupButton.Click
		'Page Setup for printing
		ResidualPlot.Printing.PageSetup()
	End Sub

	Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
		'Print the residual figure
		ResidualPlot.Printing.PrintPreview()
	End Sub

	Private Sub RegressionFigResiduals_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
		'Signaling that main figure is closed
		RegressionFigResidualsOpen = 0
	End Sub

End Class
