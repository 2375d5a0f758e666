' Shows the principal component loadings from a PCA run as a chart, with one point per variable.
' On load, the number of data lines in the PCA_OutputData file, counted after its three header
' lines, sets how many PC entries the PCSelect list offers. Selecting index 0 in that list raises
' SelectedIndexChanged, which runs DrawLoadingsPlot for the first component. DrawLoadingsPlot
' rereads PCA_OutputDataLoadings on every selection and plots the variable names against the
' chosen column. The copy, save, page setup and print buttons act on the drawn chart and are
' enabled only after a read succeeds.
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
Imports System.IO

Public Class PCAFigLoadings

    ''' <summary>
    ''' Paints a diagonal gradient behind the controls, from DimGray at the top-left corner to Black
    ''' at the bottom-right; a new brush is created on each paint and disposed at the end of it.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim bg As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(bg, Me.ClientRectangle)
        bg.Dispose()

    End Sub
    Private Sub PCAFigLoadings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Points the form's help component at the users' guide before any file is read.
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

        Dim variablecount As Integer
        Dim variablenames() As String

        Dim NumColumns As Integer

        Dim ImportData As StreamReader = Nothing
        Try
            ImportData = New StreamReader(PCA_OutputData)

            Dim line As String

            line = ""

            ' The first three lines are headers and are not counted.
            For i As Integer = 1 To 3 Step 1
                line = ImportData.ReadLine
            Next

            variablecount = 0

            ' Counts every remaining line, blank ones included, as one component; for example,
            ' three header lines followed by five data lines give PC1 to PC5.
            Do While (ImportData.Peek() <> -1)

                Dim entry As String

                line = ImportData.ReadLine
                entry = line
                variablenames = entry.Split(vbTab)

                variablecount = variablecount + 1

            Loop
            ImportData.Close()

        Catch ex As Exception
            ' On any read error the reader is closed, the user is told, and the form closes
            ' without filling the list.
            If ImportData IsNot Nothing Then ImportData.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Me.Close()
            Exit Sub
        End Try


        NumColumns = variablecount

        For ColumnCurrent As Integer = 1 To NumColumns Step 1
            PCSelect.Items.Add("PC" & ColumnCurrent)
        Next
        ' Selecting the first entry raises SelectedIndexChanged, which draws the PC1 plot, so the
        ' list must be filled before this line.
        PCSelect.SelectedIndex = 0

    End Sub

    Private Sub PCSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCSelect.SelectedIndexChanged

        DrawLoadingsPlot()

    End Sub
    ''' <summary>
    ''' Shows or hides the major grid lines on both axes of the first chart area to match the check
    ''' box.
    ''' </summary>
    Private Sub AddGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGrid.CheckedChanged
        Dim on_switch As Boolean
        on_switch = True
        Select Case AddGrid.Checked
            Case Is = False
                LoadingsPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                LoadingsPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            Case Is = on_switch
                LoadingsPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                LoadingsPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End Select

    End Sub
    Private Sub DrawLoadingsPlot()

        ' The export and print buttons stay disabled until the chart is rebuilt, so a failed read
        ' leaves them off.
        CopyBitmapButton.Enabled = False
        SaveAsButton.Enabled = False
        PageSetupButton.Enabled = False
        PrintButton.Enabled = False

        Dim field() As String
        Dim title As String

        Dim NumLines As Integer
        Dim i As Integer

        Dim VariableNames() As String
        Dim PCx() As Double

        Dim ImportData As StreamReader = Nothing
        Dim line As String

        Try
            ImportData = New StreamReader(PCA_OutputDataLoadings)
            For i = 1 To 3 Step 1
                line = ImportData.ReadLine
                ' Only the first header line is kept, as the chart title; lines two and three are
                ' read and dropped.
                If i = 1 Then
                    title = line
                End If
            Next

            NumLines = 0

            ' Each data line is tab-separated: field 0 is the variable name and field k holds the
            ' loading for component k, so choosing PC2 (index 1) reads field 2. A non-numeric or
            ' missing field throws and is handled by the Catch below.
            Do While (ImportData.Peek() <> -1)

                Dim entry As String

                line = ImportData.ReadLine
                entry = line
                field = entry.Split(vbTab)

                ' Both arrays grow by one element per line, so each ends with NumLines elements
                ' and index n refers to the same variable in both.
                ReDim Preserve VariableNames(0 To NumLines)
                ReDim Preserve PCx(0 To NumLines)

                VariableNames(NumLines) = field(0)
                PCx(NumLines) = CDbl(field(PCSelect.SelectedIndex + 1))

                NumLines = NumLines + 1
            Loop
            ImportData.Close()
        Catch ex As Exception
            If ImportData IsNot Nothing Then ImportData.Close()
            MsgBox("Unable to read the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            ' Leaves before the chart is touched, so the previous plot stays in place and the
            ' buttons stay disabled.
            Exit Sub
        End Try

        ' The title is the file's first line, with the selected component's name on a second line.
        LoadingsPlot.Titles(0).Text = title + vbNewLine + PCSelect.SelectedItem
        LoadingsPlot.ChartAreas(0).AxisY.Title = PCSelect.SelectedItem & " Loadings"

        ' Names become the X categories and loadings the Y values, with points kept in file order,
        ' so point i in the loop below matches array element i.
        LoadingsPlot.Series("MainSeries").Points.DataBindXY(VariableNames, PCx)

        For i = 0 To NumLines - 1 Step 1
            LoadingsPlot.Series("MainSeries").Points(i).ToolTip = VariableNames(i) & ", " & PCx(i)
        Next

        CopyBitmapButton.Enabled = True
        SaveAsButton.Enabled = True
        PageSetupButton.Enabled = True
        PrintButton.Enabled = True

    End Sub
    Private Sub CopyBitmapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmapButton.Click

        ' Renders the chart to an in-memory BMP and rewinds the stream to the start so the Bitmap
        ' reads the whole image, then places the bitmap on the clipboard.
        Dim ms As New IO.MemoryStream
        Dim bmp As Bitmap
        LoadingsPlot.SaveImage(ms, System.Drawing.Imaging.ImageFormat.Bmp)
        ms.Position = 0
        bmp = New Bitmap(ms)
        Clipboard.SetDataObject(bmp)

    End Sub
    Private Sub SaveAsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click

        Dim SaveFileDialog1 As New SaveFileDialog()
        Dim SaveImageName As String

        SaveFileDialog1.Title = "Save Loadings Plot"

        SaveFileDialog1.Filter = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"

        ' ImageDefault preselects one of the six filters; FilterIndex counts from 1.
        SaveFileDialog1.FilterIndex = ImageDefault

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SaveImageName = SaveFileDialog1.FileName
            ' The format follows the typed name's ending, not the chosen filter; the test
            ' ignores case, and any other ending writes no file.
            If SaveFileDialog1.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                LoadingsPlot.SaveImage(SaveImageName, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            If SaveFileDialog1.FileName.EndsWith("emf", StringComparison.OrdinalIgnoreCase) Then
                LoadingsPlot.SaveImage(SaveImageName, System.Drawing.Imaging.ImageFormat.Emf)
            End If
            If SaveFileDialog1.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                LoadingsPlot.SaveImage(SaveImageName, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If SaveFileDialog1.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                LoadingsPlot.SaveImage(SaveImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If SaveFileDialog1.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                LoadingsPlot.SaveImage(SaveImageName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            If SaveFileDialog1.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                LoadingsPlot.SaveImage(SaveImageName, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If

    End Sub
    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click

        ' Uses the chart control's own printing support to show the page setup dialog.
        LoadingsPlot.Printing.PageSetup()

    End Sub
    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click

        ' Printing goes through the chart's preview window, from which the user sends the job to a
        ' printer.
        LoadingsPlot.Printing.PrintPreview()

    End Sub
    Private Sub PCAFigLoadings_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Sets PCAFigLoadingsOpen back to 0 once the form has closed.
        PCAFigLoadingsOpen = 0

    End Sub

End Class
