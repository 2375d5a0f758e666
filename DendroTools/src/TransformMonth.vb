' Reshapes a tab-delimited table of yearly rows, each a year followed by twelve monthly values,
' into a long listing with one Year, Month, Data line per month. The form's controls collect the
' input path, the row where reading starts, the output path and a header, and store them in fields
' that the background worker reads later. RunButton_Click validates these fields and probes the
' input file before starting BackgroundRun. DoWork writes the output and reports progress, and
' RunWorkerCompleted reads the shared failure flag to set the status text and re-enable the
' button.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Math

Public Class TransformMonth

    Dim InputData As String
    Dim OutputData As String
    ''' <summary>
    ''' Changes only when the StartRow text converts to an integer; after a failed conversion it
    ''' keeps its old value, and the error provider message marks the entry as invalid instead.
    ''' </summary>
    Dim InputDataStartRow As Integer
    Dim OutputDataHeader As String
    ''' <summary>
    ''' Failure flag shared with the worker: RunButton_Click resets it to 0, DoWork or an unhandled
    ''' worker error sets it to 1, and RunWorkerCompleted reads it.
    ''' </summary>
    Dim TransformMonth_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Paints a diagonal gradient from dim gray at the top-left corner to black at the
        ' bottom-right corner of the client area.
        Dim BackgroundBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Point(0, 0), New System.Drawing.Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(BackgroundBrush, Me.ClientRectangle)
        BackgroundBrush.Dispose()
    End Sub

    Private Sub TransformMonth_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub

    Private Sub InputFileBrowse_Click(sender As Object, e As EventArgs) Handles InputFileBrowse.Click

        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        Dim InputFileSelect As New OpenFileDialog
        InputFileSelect.Title = "Select Input Data File"
        InputFileSelect.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If InputFile.Text <> "" Then
            ' Opens the dialog in the folder of the stored path, not the folder of whatever text
            ' the box holds.
            InputFileSelect.InitialDirectory = Path.GetDirectoryName(InputData)
        End If
        If InputFileSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
            InputData = InputFileSelect.FileName
            InputFile.Text = InputData
            'Places the insertion point at the end of the string to avoid confusion regarding the tail-end of the 
            'file path (which contains the file name) not being displayed.
            InputFile.SelectionStart = InputFile.Text.Length()
        End If

    End Sub

    Private Sub StartRow_TextChanged(sender As Object, e As EventArgs) Handles StartRow.TextChanged

        EntryError.SetError(StartRow, "")
        If StartRow.Text <> "" Then
            Try
                ' Implicit string-to-Integer conversion throws on non-numeric text; the error
                ' message set in the handler below is what RunButton_Click later tests to refuse
                ' the run.
                InputDataStartRow = StartRow.Text
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub OutputFileBrowse_Click(sender As Object, e As EventArgs) Handles OutputFileBrowse.Click

        EntryError.SetError(OutputFile, "")

        Dim OutputFileSelect As New SaveFileDialog
        OutputFileSelect.Title = "Select Location and Enter Name for Output Data File"
        OutputFileSelect.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFile.Text <> "" Then
            OutputFileSelect.InitialDirectory = Path.GetDirectoryName(OutputData)
        End If
        If OutputFileSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
            OutputData = OutputFileSelect.FileName()
            OutputFile.Text = OutputData
            'Places the insertion point at the end of the string to avoid confusion regarding the tail-end of the 
            'file path (which contains the file name) not being displayed.
            OutputFile.SelectionStart = OutputFile.Text.Length()
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(sender As Object, e As EventArgs) Handles OutputHeader.TextChanged

        EntryError.SetError(OutputHeader, "")
        OutputDataHeader = OutputHeader.Text

    End Sub

    Private Sub RunButton_Click(sender As Object, e As EventArgs) Handles RunButton.Click
        'Error checking.

        If InputData = "" Then
            EntryError.SetError(InputFile, "Required input dataset missing.")
            Exit Sub
        End If

        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If

        ' A non-empty error message here means the last StartRow edit failed to convert, so
        ' InputDataStartRow cannot be relied on.
        If EntryError.GetError(StartRow) <> "" Then
            Exit Sub
        End If

        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If

        If InputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        'Check to see if the input file can be accessed.
        Try
            ' Opening and closing file number 1 only tests whether the file can be read; it is
            ' closed right away so that DoWork can reuse number 1 for the output.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."
        TransformMonth_Exception = 0
        ' Keeps a second run from starting while the worker holds file number 1;
        ' RunWorkerCompleted turns the button back on.
        RunButton.Enabled = False

        'Running the computations in a background worker allows the progress bar to update accordingly.
        BackgroundRun.RunWorkerAsync()

    End Sub

    Private Sub BackgroundRun_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Try
            ' The output starts with the user's header, a blank line, and then the column titles.
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            TransformMonth_Exception = 1
            Exit Sub
        End Try

        PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Data")

        Dim InputDataPosition As New StreamReader(InputData)
        Dim PositionDefinedByRows As Integer = 0
        Dim SupportString As String
        Dim CurrentYear As Integer
        Dim TotalRowsInInputFile As Integer = 0
        Dim PercentProgress As Integer

        ' A first pass counts every line so that progress can be computed as a percentage.
        While InputDataPosition.Peek <> -1
            SupportString = InputDataPosition.ReadLine
            TotalRowsInInputFile += 1
        End While

        ' The reader's buffer must be dropped as well as the stream rewound; otherwise buffered
        ' text from the end of the file would be read again.
        InputDataPosition.DiscardBufferedData()
        InputDataPosition.BaseStream.Seek(0, SeekOrigin.Begin)

        ' With a start row of 3, the loop runs for i = 0 to 1 and skips two lines, and the total
        ' drops by 2.
        If InputDataStartRow <> 1 Then
            For i = 0 To InputDataStartRow - 2
                SupportString = InputDataPosition.ReadLine
            Next
            TotalRowsInInputFile = TotalRowsInInputFile - (InputDataStartRow - 1)
        End If

        ' The line at the start row is read here and never written out, but it still counts as the
        ' first processed row for progress.
        SupportString = InputDataPosition.ReadLine
        PositionDefinedByRows += 1

        Dim split_row() As String
        Dim j As Integer

        Try
            While InputDataPosition.Peek <> -1
                SupportString = InputDataPosition.ReadLine
                split_row = SupportString.Split(vbTab)

                ' A non-numeric year, or a row with fewer than 13 columns in the loop below,
                ' throws and jumps to the handler; any columns after the twelfth are ignored.
                CurrentYear = split_row(0)

                For j = 1 To 12
                    ' A row "1950", "1.2", ..., "3.4" becomes twelve lines, "1950 1 1.2" through
                    ' "1950 12 3.4", separated by tabs.
                    PrintLine(1, CurrentYear & vbTab & j & vbTab & split_row(j))
                Next j

                PositionDefinedByRows += 1
                ' With 101 rows counted from the start row, reading the last row gives 101/101,
                ' which is 100 percent.
                PercentProgress = CInt(Round((PositionDefinedByRows / TotalRowsInInputFile) * 100))
                BackgroundRun.ReportProgress(PercentProgress)
            End While
        Catch ex As Exception
            ' CurrentYear stays 0 until a year converts, so a failure on the first data row is
            ' reported as a problem near the header.
            If CurrentYear <> 0 Then
                MsgBox("Error reading the input data file at or near the following Year:  " & CurrentYear & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            FileClose(1)
            InputDataPosition.Close()
            TransformMonth_Exception = 1
            Exit Sub
        End Try

        FileClose(1)
        InputDataPosition.Close()

    End Sub

    Private Sub BackgroundRun_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        RunProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' Exceptions not caught inside DoWork, such as the StreamReader failing to open the input,
        ' arrive here and are also treated as a failed run.
        If e.Error IsNot Nothing Then TransformMonth_Exception = 1
        Select Case TransformMonth_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        RunButton.Enabled = True
        RunProgress.Value = 0

    End Sub

    Private Sub TransformMonth_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

        ' Clears TransformMonthOpen to 0 when the form closes.
        TransformMonthOpen = 0

    End Sub

End Class
