' Plots X against Y values read from a tab-delimited output file, splitting each year's point into
' a main series or a breakpoint series, and offers a grid toggle, clipboard copy, image save, page
' setup and print preview. On load, DrawDoubleMassPlot fills the form's parallel arrays from the
' file and then binds them to the chart, enabling the export buttons only after that succeeds.
' Closing the form resets the shared DoubleMassFigOpen flag to 0.
Option Explicit On

Public Class DoubleMassFig
    Private Header As String
    ''' <summary>
    ''' Both come from the second tab field of the third and fourth file lines, and the data loop
    ''' reads exactly one line per year, inclusive, so a range of 1900 to 1949 reads 50 data lines.
    ''' </summary>
    Private StartYear, EndYear As Integer
    Private BreakpointCount As Integer
    Private XVariable, YVariable As String

    ''' <summary>
    ''' The three Main arrays are parallel, so one index describes one point. They start with one
    ''' element and grow by one per point, which is why DataCount, not the array length, gives the
    ''' number of main points (the length stays 1 when none were read).
    ''' </summary>
    Private YearsMainData(0) As Integer
    Private XMainData(0) As Double
    Private YMainData(0) As Double
    ''' <summary>
    ''' The same parallel layout holds rows whose fourth field is "*", with BreakpointCount as their
    ''' count.
    ''' </summary>
    Private YearsBreakData(0) As Integer
    Private XBreakData(0) As Double
    Private YBreakData(0) As Double
    Private DataCount As Integer

    ''' <summary>
    ''' The gradient runs diagonally from dim gray at the top-left to black at the bottom-right of
    ''' the client area, and the brush is disposed right after the fill.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim LinGrBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)

        e.Graphics.FillRectangle(LinGrBrush, Me.ClientRectangle)
        LinGrBrush.Dispose()
    End Sub

    Private Sub DoubleMassFig_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Set the help file to be displayed.
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

        Call DrawDoubleMassPlot()
    End Sub

    Private Sub DoubleMassFig_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed
        ' This also runs after the Me.Close call in the read-failure path of DrawDoubleMassPlot.
        DoubleMassFigOpen = 0
    End Sub

    Private Sub AddGrid_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AddGrid.CheckedChanged
        ' Both axes' major grids on the first chart area are switched together.
        Select Case AddGrid.Checked
            Case False
                DoubleMassPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                DoubleMassPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case True
                DoubleMassPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                DoubleMassPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select
    End Sub

    Private Sub DrawDoubleMassPlot()
        Dim A() As String
        Dim Reader As System.IO.StreamReader = Nothing
        Dim InputLine As String
        Dim TemporaryYear As Integer
        Dim ErrMsg As Exception
        Dim Index As Integer

        ' The export buttons stay off while the chart is built and are re-enabled only at the end
        ' of a successful read, so a failed load leaves them disabled.
        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False

        Try
            ' Open input file.
            Reader = New System.IO.StreamReader(DoubleMass_OutputData)

            ' Skip first line in output file (it contains the title).
            InputLine = Reader.ReadLine
            Header = InputLine

            ' Skip the file path.
            Reader.ReadLine()

            ' Read the first year.
            InputLine = Reader.ReadLine
            ' The value is in the second field and is converted implicitly to Integer, so
            ' non-numeric text throws and is handled by the Catch below.
            A = InputLine.Split(ControlChars.Tab)
            StartYear = A(1)

            ' Read the last year.
            InputLine = Reader.ReadLine
            A = InputLine.Split(ControlChars.Tab)
            EndYear = A(1)

            ' Skip data headers.
            Reader.ReadLine()

            ' Skip the breakpoints.
            Reader.ReadLine()

            ' Skip line.
            Reader.ReadLine()

            ' Read the X variable and Y variable names.
            InputLine = Reader.ReadLine
            ' Field 1 holds the X variable name and field 2 the Y variable name.
            A = InputLine.Split(ControlChars.Tab)
            XVariable = A(1)
            YVariable = A(2)

            ' Read in variables.
            DataCount = 0
            BreakpointCount = 0
            For TemporaryYear = StartYear To EndYear
                InputLine = Reader.ReadLine
                A = InputLine.Split(ControlChars.Tab)
                ' A line such as "1950<tab>12.5<tab>30.1<tab>*" goes to the break arrays, and any
                ' other fourth field goes to the main arrays. A line with fewer than four fields
                ' throws and counts as a read failure.
                If A(3) = "*" Then
                    ' A breakpoint is detected.
                    ReDim Preserve YearsBreakData(BreakpointCount)
                    ReDim Preserve XBreakData(BreakpointCount)
                    ReDim Preserve YBreakData(BreakpointCount)
                    YearsBreakData(BreakpointCount) = CInt(A(0)) ' Years
                    XBreakData(BreakpointCount) = CDbl(A(1)) ' X variable
                    YBreakData(BreakpointCount) = CDbl(A(2)) ' Y variable
                    BreakpointCount += 1
                Else
                    ' There is no breakpoint.
                    ReDim Preserve YearsMainData(DataCount)
                    ReDim Preserve XMainData(DataCount)
                    ReDim Preserve YMainData(DataCount)
                    YearsMainData(DataCount) = CInt(A(0)) ' Years
                    XMainData(DataCount) = CDbl(A(1)) ' X variable
                    YMainData(DataCount) = CDbl(A(2)) ' Y variable
                    DataCount += 1
                End If
            Next

            Reader.Close()

        Catch ErrMsg
            ' Any exception lands here: the file failing to open, a bad number, or a short file
            ' where ReadLine returns Nothing and Split then throws. The reader is closed, a
            ' message is shown, the form is closed, and plotting is skipped.
            If Reader IsNot Nothing Then Reader.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", vbCritical, "Dendro Tools")
            Me.Close()
            Exit Sub
        End Try

        ' Write title.
        DoubleMassPlot.Titles(0).Text = Header & ControlChars.CrLf & StartYear & " - " & EndYear

        ' Write axis labels.
        DoubleMassPlot.ChartAreas(0).AxisY.Title = YVariable
        DoubleMassPlot.ChartAreas(0).AxisX.Title = XVariable

        ' Binding only when DataCount > 0 avoids plotting the single zero-valued initial element
        ' as a point at (0, 0).
        If DataCount > 0 Then DoubleMassPlot.Series("MainSeries").Points.DataBindXY(XMainData, YMainData)
        For Index = 0 To DataCount - 1
            ' Each tooltip shows the point's year, matched by index to the bound X and Y arrays.
            DoubleMassPlot.Series("MainSeries").Points(Index).ToolTip = YearsMainData(Index)
        Next

        ' See if there are breakpoints.
        If BreakpointCount > 0 Then
            ' The break series is bound only when breakpoints exist, for the same reason as the
            ' guard on the main series; otherwise it is disabled.
            DoubleMassPlot.Series("BreakSeries").Enabled = True
            DoubleMassPlot.Series("BreakSeries").Points.DataBindXY(XBreakData, YBreakData)
            For Index = 0 To BreakpointCount - 1
                DoubleMassPlot.Series("BreakSeries").Points(Index).ToolTip = YearsBreakData(Index)
            Next
        Else
            DoubleMassPlot.Series("BreakSeries").Enabled = False
        End If

        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True
    End Sub

    Private Sub CopyBitmapButton_Click(sender As System.Object, e As System.EventArgs) Handles CopyBitmapButton.Click
        Dim Temporary_Bitmap As Bitmap
        ' The chart is rendered as a BMP into memory, and the stream is rewound to position 0 so
        ' the Bitmap constructor reads the image from its start before it is put on the clipboard.
        Dim Temporary_MemoryStream As New System.IO.MemoryStream

        DoubleMassPlot.SaveImage(Temporary_MemoryStream, System.Drawing.Imaging.ImageFormat.Bmp)
        Temporary_MemoryStream.Position = 0

        Temporary_Bitmap = New Bitmap(Temporary_MemoryStream)
        System.Windows.Forms.Clipboard.SetDataObject(Temporary_Bitmap)
    End Sub

    Private Sub SaveAsButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsButton.Click
        Dim FilePath As String
        Dim SaveFileDialog As New SaveFileDialog()

        SaveFileDialog.Title = "Save Double Mass Plot"
        SaveFileDialog.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        ' FilterIndex is 1-based, so ImageDefault values 1 through 6 preselect Bitmap through TIFF
        ' in the order of the filter string.
        SaveFileDialog.FilterIndex = ImageDefault

        If (SaveFileDialog.ShowDialog() = DialogResult.OK) Then
            FilePath = SaveFileDialog.FileName
            ' The extension test ignores case. A name ending in none of these six extensions
            ' writes no file.
            If SaveFileDialog.FileName.EndsWith("bmp", System.StringComparison.OrdinalIgnoreCase) Then
                DoubleMassPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            If SaveFileDialog.FileName.EndsWith("emf", System.StringComparison.OrdinalIgnoreCase) Then
                DoubleMassPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Emf)
            End If
            If SaveFileDialog.FileName.EndsWith("gif", System.StringComparison.OrdinalIgnoreCase) Then
                DoubleMassPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If SaveFileDialog.FileName.EndsWith("jpg", System.StringComparison.OrdinalIgnoreCase) Then
                DoubleMassPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If SaveFileDialog.FileName.EndsWith("png", System.StringComparison.OrdinalIgnoreCase) Then
                DoubleMassPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Png)
            End If
            If SaveFileDialog.FileName.EndsWith("tif", System.StringComparison.OrdinalIgnoreCase) Then
                DoubleMassPlot.SaveImage(FilePath, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If
    End Sub

    Private Sub PageSetupButton_Click(sender As System.Object, e As System.EventArgs) Handles PageSetupButton.Click
        ' Page setup and printing both go through the chart control's own printing support.
        DoubleMassPlot.Printing.PageSetup()
    End Sub

    Private Sub PrintButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintButton.Click
        ' The print button opens a preview rather than printing directly, and the user prints from
        ' there.
        DoubleMassPlot.Printing.PrintPreview()
    End Sub
End Class
