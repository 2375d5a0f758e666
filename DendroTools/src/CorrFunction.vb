' Windows form that runs a monthly correlation analysis. The user picks a tab-delimited predictor
' file of yearly columns, a predictand file of year/month/value rows, an output path, a header and
' a year range. RunButton_Click checks these inputs and starts the BackgroundRun worker. The
' worker reads both files into matrices for StartYear to EndYear and can widen the predictors with
' lagged and lead copies. It writes input files and a copy of CorrFunction.R for Rscript, then
' turns R's output into the report. CorrFunction_Exception carries failure from the worker to
' RunWorkerCompleted, which shows the report and re-enables the inputs.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Public Class CorrFunction

    'Loading input data
    Dim PredictorData As String
    ''' <summary>
    ''' Full paths picked in the browse dialogs; an empty value means no file was chosen, and the
    ''' worker reaches them as Me.PredictorData and Me.PredictandData because its own locals of the
    ''' same names are readers.
    ''' </summary>
    Dim PredictandData As String

    'R Files
    Dim CorrFunction_RScriptFile, CorrFunction_RPredictorDataFile, CorrFunction_RPredictandDataFile, CorrFunction_RPredictandLagDataFile, CorrFunction_RRunScript, CorrFunction_ROutput As String
    ''' <summary>
    ''' Path of the extra table of expanded predictor columns, written only when lead/lag is on; it
    ''' is the report path with the word Variables inserted before the extension.
    ''' </summary>
    Dim OutputDataVariables As String

    'Reading data
    Dim Line As String
    ''' <summary>
    ''' Predictor parsing settings: the 1-based row holding the header, the number of data columns
    ''' after the year column, and a 0/1 flag telling DoWork whether to build shifted columns.
    ''' </summary>
    Dim PredictorDataStartRow, PredictorDataVariables, LeadLagPredictorData As Integer
    ''' <summary>
    ''' One 0/1 flag per shift checkbox, ordered Lead5 at index 0, Lead1 at 4, the unshifted
    ''' Predictor0 at 5 and Lag1 to Lag5 at 6 to 10; DoWork counts the set flags to size the
    ''' expanded matrix and emits columns from index 10 down to 0.
    ''' </summary>
    Dim PredictorDataLeadLag(10) As Integer
    ''' <summary>
    ''' 1-based row of the predictand header line; every row above it is skipped.
    ''' </summary>
    Dim PredictandDataStartRow As Integer

    'Output file
    Dim OutputDataHeader As String

    'Analysis Parameters
    Dim StartYear, EndYear As Integer

    'Computational errors
    Dim CorrFunction_Exception As Integer

    ''' <summary>
    ''' Paints a diagonal gradient across the client area, dim gray at the top-left corner to black
    ''' at the bottom-right, after the base painting, and disposes the brush once the fill is done.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim brush As New LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Points the help provider at the users' guide when the form loads.
    ''' </summary>
    Private Sub CorrFunction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

    ''' <summary>
    ''' Lets the user pick the predictor file. The dialog opens in the folder of the previous choice
    ''' only when the text box already shows a path, and cancelling keeps the old path. The
    ''' OutputFile error is cleared too because the same-file check in RunButton_Click reports on
    ''' that box. Moving the caret to the end keeps the file name visible.
    ''' </summary>
    Private Sub PredictorInputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorInputFileBrowse.Click
        EntryError.SetError(PredictorInputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim OpenFileDialogBox As New System.Windows.Forms.OpenFileDialog
        OpenFileDialogBox.Title = "Select Predictor Data File"
        OpenFileDialogBox.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If PredictorInputFile.Text <> "" Then
            OpenFileDialogBox.InitialDirectory = IO.Path.GetDirectoryName(PredictorData)
        End If
        If OpenFileDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PredictorData = OpenFileDialogBox.FileName
            PredictorInputFile.Text = PredictorData
            PredictorInputFile.SelectionStart = PredictorInputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Parses the start row as the user types. A non-numeric entry keeps the previous value in
    ''' PredictorDataStartRow and sets an error that RunButton_Click later tests with GetError. An
    ''' emptied box clears the error but keeps the old number, which is why RunButton_Click also
    ''' checks for empty text.
    ''' </summary>
    Private Sub PredictorStartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorStartRow.TextChanged
        EntryError.SetError(PredictorStartRow, "")
        If PredictorStartRow.Text <> "" Then
            Try
                PredictorDataStartRow = CInt(PredictorStartRow.Text)
            Catch ex As Exception
                EntryError.SetError(PredictorStartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same parse-on-type rule for the predictor column count, which excludes the year column: a
    ''' file with Year plus three variables is entered as 3, and DoWork then reads fields 0 to 3 of
    ''' each line.
    ''' </summary>
    Private Sub InputVariables_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputVariables.TextChanged
        EntryError.SetError(InputVariables, "")
        If InputVariables.Text <> "" Then
            Try
                PredictorDataVariables = CInt(InputVariables.Text)
            Catch ex As Exception
                EntryError.SetError(InputVariables, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Maps the master lead/lag checkbox onto LeadLagPredictorData, which DoWork and
    ''' RunWorkerCompleted test, and enables or disables the eleven shift boxes with it; the flags
    ''' in PredictorDataLeadLag keep their values while the boxes are disabled.
    ''' </summary>
    Private Sub PredictorLeadLag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLeadLag.CheckedChanged
        Select Case PredictorLeadLag.Checked
            Case CheckState.Unchecked
                LeadLagPredictorData = 0
                PredictorLead5.Enabled = False
                PredictorLead4.Enabled = False
                PredictorLead3.Enabled = False
                PredictorLead2.Enabled = False
                PredictorLead1.Enabled = False
                Predictor0.Enabled = False
                PredictorLag1.Enabled = False
                PredictorLag2.Enabled = False
                PredictorLag3.Enabled = False
                PredictorLag4.Enabled = False
                PredictorLag5.Enabled = False
            Case CheckState.Checked
                LeadLagPredictorData = 1
                PredictorLead5.Enabled = True
                PredictorLead4.Enabled = True
                PredictorLead3.Enabled = True
                PredictorLead2.Enabled = True
                PredictorLead1.Enabled = True
                Predictor0.Enabled = True
                PredictorLag1.Enabled = True
                PredictorLag2.Enabled = True
                PredictorLag3.Enabled = True
                PredictorLag4.Enabled = True
                PredictorLag5.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Each shift box handler stores its state in one PredictorDataLeadLag slot, here Lead5 in slot
    ''' 0, and clears the error RunButton_Click sets when lead/lag is on but no shift is ticked.
    ''' </summary>
    Private Sub PredictorLead5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead5.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLead5.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(0) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(0) = 1
        End Select
    End Sub

    ''' <summary>
    ''' Lead4 uses slot 1; leads fill slots 0 to 4 in decreasing shift.
    ''' </summary>
    Private Sub PredictorLead4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead4.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLead4.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(1) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(1) = 1
        End Select
    End Sub

    Private Sub PredictorLead3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead3.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLead3.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(2) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(2) = 1
        End Select
    End Sub

    Private Sub PredictorLead2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead2.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLead2.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(3) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(3) = 1
        End Select
    End Sub

    Private Sub PredictorLead1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead1.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLead1.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(4) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(4) = 1
        End Select
    End Sub

    ''' <summary>
    ''' The unshifted copy uses slot 5, the middle of the array.
    ''' </summary>
    Private Sub Predictor0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Predictor0.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case Predictor0.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(5) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(5) = 1
        End Select
    End Sub

    ''' <summary>
    ''' Lag1 uses slot 6; lags fill slots 6 to 10 in increasing shift.
    ''' </summary>
    Private Sub PredictorLag1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag1.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLag1.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(6) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(6) = 1
        End Select
    End Sub

    Private Sub PredictorLag2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag2.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLag2.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(7) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(7) = 1
        End Select
    End Sub

    Private Sub PredictorLag3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag3.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLag3.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(8) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(8) = 1
        End Select
    End Sub

    Private Sub PredictorLag4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag4.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLag4.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(9) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(9) = 1
        End Select
    End Sub

    ''' <summary>
    ''' Lag5 uses slot 10, which DoWork checks first, so each variable's columns run from Lag5 to
    ''' Lead5.
    ''' </summary>
    Private Sub PredictorLag5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag5.CheckedChanged
        EntryError.SetError(PredictorLeadLag, "")
        Select Case PredictorLag5.Checked
            Case CheckState.Unchecked
                PredictorDataLeadLag(10) = 0
            Case CheckState.Checked
                PredictorDataLeadLag(10) = 1
        End Select
    End Sub

    ''' <summary>
    ''' Predictand counterpart of PredictorInputFileBrowse_Click, with the same starting-folder and
    ''' error-clearing rules.
    ''' </summary>
    Private Sub PredictandInputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictandInputFileBrowse.Click
        EntryError.SetError(PredictandInputFile, "")
        EntryError.SetError(OutputFile, "")
        Dim OpenFileDialogBox As New System.Windows.Forms.OpenFileDialog
        OpenFileDialogBox.Title = "Select Predictand Data File"
        OpenFileDialogBox.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If PredictandInputFile.Text <> "" Then
            OpenFileDialogBox.InitialDirectory = IO.Path.GetDirectoryName(PredictandData)
        End If
        If OpenFileDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PredictandData = OpenFileDialogBox.FileName
            PredictandInputFile.Text = PredictandData
            PredictandInputFile.SelectionStart = PredictandInputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Parses the predictand header row with the same keep-old-value-on-error rule as the predictor
    ''' fields.
    ''' </summary>
    Private Sub PredictandStartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictandStartRow.TextChanged
        EntryError.SetError(PredictandStartRow, "")
        If PredictandStartRow.Text <> "" Then
            Try
                PredictandDataStartRow = CInt(PredictandStartRow.Text)
            Catch ex As Exception
                EntryError.SetError(PredictandStartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Chooses the report path; CorrFunction_OutputData changes only when the dialog returns OK,
    ''' and DoWork derives the Variables table path from it.
    ''' </summary>
    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click
        EntryError.SetError(OutputFile, "")
        Dim SaveFileDialogBox As New System.Windows.Forms.SaveFileDialog
        SaveFileDialogBox.Title = "Select Location and Enter Name for Output Data File"
        SaveFileDialogBox.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFile.Text <> "" Then
            SaveFileDialogBox.InitialDirectory = IO.Path.GetDirectoryName(CorrFunction_OutputData)
        End If
        If SaveFileDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CorrFunction_OutputData = SaveFileDialogBox.FileName
            OutputFile.Text = CorrFunction_OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Copies the header text on every change; it becomes the first line of the report and the
    ''' start of the Variables table title.
    ''' </summary>
    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")
        OutputDataHeader = OutputHeader.Text
    End Sub

    ''' <summary>
    ''' Years are parsed on every keystroke, so a partial entry such as 19 is briefly stored;
    ''' RunButton_Click uses the final values and rejects an end year before the start year.
    ''' </summary>
    Private Sub AnalysisStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysisStartYear.TextChanged
        EntryError.SetError(AnalysisStartYear, "")
        If AnalysisStartYear.Text <> "" Then
            Try
                StartYear = CInt(AnalysisStartYear.Text)
            Catch ex As Exception
                EntryError.SetError(AnalysisStartYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' End-year parse, with the same rules as AnalysisStartYear_TextChanged.
    ''' </summary>
    Private Sub AnalysisEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysisEndYear.TextChanged
        EntryError.SetError(AnalysisEndYear, "")
        If AnalysisEndYear.Text <> "" Then
            Try
                EndYear = CInt(AnalysisEndYear.Text)
            Catch ex As Exception
                EntryError.SetError(AnalysisEndYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens at most one plot window: CorrFunctionFigOpen is set to 1 before the window is shown,
    ''' and further clicks do nothing while it stays 1. The new window becomes a child of
    ''' MainParent.
    ''' </summary>
    Private Sub Button_Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Plot.Click
        If CorrFunctionFigOpen = 0 Then
            CorrFunctionFigOpen = 1
            Dim NewFigure As New CorrFunctionFig
            NewFigure.MdiParent = MainParent
            NewFigure.Show()
        End If
    End Sub

    ''' <summary>
    ''' Checks what the worker needs and starts it. Each check stops at the first problem and marks
    ''' that control, so later problems show only after the first is fixed. Order: Rscript location,
    ''' predictor fields, lead/lag choice, predictand fields, output path and header, years,
    ''' leftover parse errors, year order, then whether both inputs can be opened.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the specific location of the ""Rscript"" executable file has not been set.  You can set this location in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If
        'Error Catching
        'No Entry Errors - Input Data
        If PredictorData = "" Then
            ' The path is only ever set from the dialog, so an empty value means no file was
            ' picked.
            EntryError.SetError(PredictorInputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If PredictorStartRow.Text = "" Then
            EntryError.SetError(PredictorStartRow, "Required input data information missing.")
            Exit Sub
        End If
        If InputVariables.Text = "" Then
            EntryError.SetError(InputVariables, "Required input data information missing.")
            Exit Sub
        End If
        ' With lead/lag on, at least one shift must be ticked, because DoWork multiplies the
        ' column count by the number of ticked shifts and zero would leave no variables.
        If PredictorLeadLag.Checked = True Then
            If PredictorLead5.Checked = False And PredictorLead4.Checked = False And PredictorLead3.Checked = False And PredictorLead2.Checked = False And PredictorLead1.Checked = False And Predictor0.Checked = False And PredictorLag1.Checked = False And PredictorLag2.Checked = False And PredictorLag3.Checked = False And PredictorLag4.Checked = False And PredictorLag5.Checked = False Then
                EntryError.SetError(PredictorLeadLag, "Required input data information missing.")
                Exit Sub
            End If
        End If
        If PredictandData = "" Then
            EntryError.SetError(PredictandInputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If PredictandStartRow.Text = "" Then
            EntryError.SetError(PredictandStartRow, "Required input data information missing.")
            Exit Sub
        End If

        'No Entry Errors - Output Data
        If CorrFunction_OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        ' Plain string comparison of the full paths stops the report from overwriting either input
        ' when the same name was chosen.
        If PredictorData = CorrFunction_OutputData Or PredictandData = CorrFunction_OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        'No Entry Errors - Other Parameters
        If AnalysisStartYear.Text = "" Then
            EntryError.SetError(AnalysisStartYear, "Required input data information missing.")
            Exit Sub
        End If
        If AnalysisEndYear.Text = "" Then
            EntryError.SetError(AnalysisEndYear, "Required input data information missing.")
            Exit Sub
        End If
        ' Boxes that are non-empty but failed to parse still carry their TextChanged error; the
        ' run stops without a message because the error icon is already showing.
        If EntryError.GetError(PredictorStartRow) <> "" Or EntryError.GetError(InputVariables) <> "" Or EntryError.GetError(PredictandStartRow) <> "" Or EntryError.GetError(AnalysisStartYear) <> "" Or EntryError.GetError(AnalysisEndYear) <> "" Then
            Exit Sub
        End If
        ' Equal years are accepted and give one-row matrices; only a reversed range is rejected.
        If EndYear < StartYear Then
            MsgBox("The analysis end year cannot be before the analysis start year.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If

        'File Access Errors
        'Can the input predictor data be read?
        Try
            ' Opening and at once closing file number 1 proves each input can be opened for
            ' reading before the worker starts, and frees number 1 for the worker's own FileOpen
            ' calls.
            FileOpen(1, PredictorData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input predictor data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try
        'Can the input predictand data be read?
        Try
            FileOpen(1, PredictandData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input predictand data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        ' CorrFunction_Exception is cleared next so that RunWorkerCompleted reports only this
        ' run's failure.
        StatusLabel.Text = "Status:  Running..."

        'All error checking passed
        CorrFunction_Exception = 0
        ' Run and plot buttons and all inputs stay disabled until RunWorkerCompleted, so the
        ' fields the worker reads cannot change during the run and a second run cannot start.
        RunButton.Enabled = False
        Button_Plot.Enabled = False
        OutputStatistics.Text = ""
        SetRunInputsEnabled(False)
        BackgroundRun.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Reads the predictor file into a year-by-column matrix and the
    ''' predictand file into a year-by-month matrix plus a matrix of the previous row's months.
    ''' Optionally widens the predictor matrix with shifted copies, writes everything as
    ''' tab-delimited files, runs R and rewrites its output as the report. A caught failure sets
    ''' CorrFunction_Exception to 1 and leaves early, skipping cleanup of the R files.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        Dim MonthNames() As String
        Dim YearMonth As String
        Dim ProgressStatus, Counter, Counter0, Counter1, Counter2 As Integer
        Dim TotalAnalysisSteps As Integer
        Dim ConcatParameterNames(), PredictorColNames(), PredictorColNamesLeadLag(), Parameters(), LineSplit() As String
        Dim CorrFunction_PredictorDataVariables(,), CorrFunction_PredictandDataVariables(,), CorrFunction_PredictandLagDataVariables(,), LeadLagPredictorDataMatrix(,) As Double
        Dim PredictorData As System.IO.StreamReader
        Dim PredictandData As System.IO.StreamReader
        Dim LineReader As System.IO.StreamReader
        Dim PredictorLine As String
        Dim delims() As Char
        Dim currentCell As String
        Dim correlation, upper, lower, pValue As Double
        Dim line_count, month, year As Integer

        ' Sized PredictorDataVariables + 1 to hold the year column name and one name per variable.
        PredictorColNames = New String((PredictorDataVariables)) {}
        ' Year plus twelve month names, used as the header of both predictand files written for R.
        ConcatParameterNames = New String((12)) {}
        ' Indexed by month number minus one when labelling rows of R's output.
        MonthNames = New String(11) {}

        MonthNames(0) = "Jan"
        MonthNames(1) = "Feb"
        MonthNames(2) = "Mar"
        MonthNames(3) = "Apr"
        MonthNames(4) = "May"
        MonthNames(5) = "Jun"
        MonthNames(6) = "Jul"
        MonthNames(7) = "Aug"
        MonthNames(8) = "Sep"
        MonthNames(9) = "Oct"
        MonthNames(10) = "Nov"
        MonthNames(11) = "Dec"

        'Reading predictor data into program
        PredictorData = New System.IO.StreamReader(Me.PredictorData)

        'Reading predictand data into program
        PredictandData = New System.IO.StreamReader(Me.PredictandData)

        ' Six progress steps: data read, R predictor file, R predictand files, script copy, R run
        ' and report. The Variables table adds a seventh, so the last report is 100 either way.
        ' Example with lead/lag: after the first step, CInt(1 / 7 * 100) gives 14.
        TotalAnalysisSteps = 6
        'If you chose an expanded predictor dataset, the analysis takes an additional possible step
        If LeadLagPredictorData = 1 Then
            TotalAnalysisSteps = TotalAnalysisSteps + 1
        End If
        'ProgressStatus allows us to display the progress of the program on the pogress bar of the GUI
        ProgressStatus = 0

        'Preparing and importing predictor data.
        If PredictorDataStartRow <> 1 Then
            For Counter = 0 To PredictorDataStartRow - 2
                PredictorLine = PredictorData.ReadLine()
            Next
        End If

        'Preparing and importing predictand data.
        If PredictandDataStartRow <> 1 Then
            ' Same skip for the predictand file, whose header is read and discarded after the
            ' predictor data is loaded.
            For Counter = 0 To PredictandDataStartRow - 2
                currentCell = PredictandData.ReadLine()
            Next
        End If
        ' One row per year in the range and one column per variable plus the year; VB bounds are
        ' inclusive, so 1950 to 1954 gives rows 0 to 4.
        ReDim CorrFunction_PredictorDataVariables(EndYear - StartYear, PredictorDataVariables)

        Try
            'Reading Predictor Data headers.
            PredictorLine = PredictorData.ReadLine()
            ' The header is split on tabs; fewer than PredictorDataVariables + 1 names raises an
            ' index error, reported as a start-row problem.
            delims = New Char() {ControlChars.Tab}
            LineSplit = PredictorLine.Split(delims)
            For Counter = 0 To PredictorDataVariables
                PredictorColNames(Counter) = LineSplit(Counter)
            Next
        Catch ex As Exception
            MsgBox("Error reading the predictor data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            CorrFunction_Exception = 1
            PredictorData.Close()
            PredictandData.Close()
            Exit Sub
        End Try

        ''Reading Predictor Data into Matrix
        Counter1 = 0
        ' year is reset so the Catch can tell a failure before any data year parsed from one later
        ' in the file.
        year = 0
        Try
            ' Reads to the end of the file but keeps only lines whose first field is a year inside
            ' the range. Counter1 is the next free row. Rows are placed by count, not by year, so
            ' row k holds the k-th in-range line. More in-range lines than years in the range
            ' overflow the matrix and land in the Catch, as does a non-numeric first field
            ' anywhere.
            Do While PredictorData.Peek <> -1
                PredictorLine = PredictorData.ReadLine()
                delims = New Char() {ControlChars.Tab}
                LineSplit = PredictorLine.Split(delims)
                year = CInt(LineSplit(0))
                If year >= StartYear And year <= EndYear Then
                    For Counter = 0 To PredictorDataVariables
                        CorrFunction_PredictorDataVariables(Counter1, Counter) = CDbl(LineSplit(Counter))
                    Next
                    Counter1 = Counter1 + 1
                End If
            Loop
        Catch ex As Exception
            ' year still holds the last parsed value, so 0 means the failure came before any data
            ' year parsed and points at the header or start row.
            If year <> 0 Then
                MsgBox("Error reading the predictor data at or near the following Year:  " & year & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the predictor data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            CorrFunction_Exception = 1
            PredictorData.Close()
            PredictandData.Close()
            Exit Sub
        End Try

        ' Both predictand matrices keep the year in column 0 and months in columns 1 to 12; the
        ' lag matrix holds, for each row, the months of the row stored before it.
        ReDim CorrFunction_PredictandDataVariables(EndYear - StartYear, 12)
        ReDim CorrFunction_PredictandLagDataVariables(EndYear - StartYear, 12)

        'Reading Predictand Data headers.
        currentCell = PredictandData.ReadLine()
        ' Fixed names replace whatever the file's header line said; the line just read is
        ' discarded.
        ConcatParameterNames(0) = "Year"
        ConcatParameterNames(1) = "Jan"
        ConcatParameterNames(2) = "Feb"
        ConcatParameterNames(3) = "Mar"
        ConcatParameterNames(4) = "Apr"
        ConcatParameterNames(5) = "May"
        ConcatParameterNames(6) = "Jun"
        ConcatParameterNames(7) = "Jul"
        ConcatParameterNames(8) = "Aug"
        ConcatParameterNames(9) = "Sep"
        ConcatParameterNames(10) = "Oct"
        ConcatParameterNames(11) = "Nov"
        ConcatParameterNames(12) = "Dec"

        Counter1 = 0
        year = 0
        Try
            'Reading Predictand Data into Matrix
            Do While PredictandData.Peek <> -1
                currentCell = PredictandData.ReadLine()
                delims = New Char() {ControlChars.Tab}
                Parameters = currentCell.Split(delims)
                'If we've found a new year, get the year and the first save the data from the first row of the new year 
                year = CInt(Parameters(0))
                month = CInt(Parameters(1))
                If year >= StartYear And year <= EndYear Then
                    CorrFunction_PredictandDataVariables(Counter1, 0) = year
                    CorrFunction_PredictandDataVariables(Counter1, 1) = CDbl(Parameters(2))
                    'Save the lag variables
                    CorrFunction_PredictandLagDataVariables(Counter1, 0) = year
                    ' The first year of the range has no earlier row, so its lag values are -99.
                    ' Later rows copy the previous stored row, which is the previous calendar year
                    ' only when no year is absent. Example: starting at 1950, row 1 (1951) gets
                    ' lag Jan from row 0 (1950) Jan.
                    If year = StartYear Then
                        CorrFunction_PredictandLagDataVariables(Counter1, 1) = -99
                    Else
                        CorrFunction_PredictandLagDataVariables(Counter1, 1) = CorrFunction_PredictandDataVariables(Counter1 - 1, 1)
                    End If
                    'We continue recording data of the additional 11 rows from the same year of data
                    For Counter = 3 To 13
                        ' Reads the remaining eleven months of the same year into columns 2 to 12;
                        ' a file ending partway through a year makes ReadLine return Nothing, and
                        ' the Split call then fails into the Catch.
                        currentCell = PredictandData.ReadLine()
                        delims = New Char() {ControlChars.Tab}
                        Parameters = currentCell.Split(delims)
                        'The first variable is the actual value
                        CorrFunction_PredictandDataVariables(Counter1, Counter - 1) = CDbl(Parameters(2))
                        'The second dataset is the LAG variable
                        If year = StartYear Then
                            CorrFunction_PredictandLagDataVariables(Counter1, Counter - 1) = -99
                        Else
                            CorrFunction_PredictandLagDataVariables(Counter1, Counter - 1) = CorrFunction_PredictandDataVariables(Counter1 - 1, Counter - 1)
                        End If
                    Next
                    'Increase the count on the number of predictand data rows
                    Counter1 = Counter1 + 1
                End If
            Loop
        Catch ex As Exception
            ' year and month come from the first line of the year being read, so the message
            ' points at the start of that year even when a later month failed.
            If year <> 0 Then
                MsgBox("Error reading the predictand data at or near the following Year/Month:  " & year & "/" & month & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the predictand data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            CorrFunction_Exception = 1
            PredictorData.Close()
            PredictandData.Close()
            Exit Sub
        End Try

        'We will no longer be using the Predictor or Predictand datasets
        PredictorData.Close()
        ' Both inputs are fully in memory now, so the readers are closed before any output file is
        ' opened.
        PredictandData.Close()

        'Worker Progress
        ProgressStatus = ProgressStatus + 1
        BackgroundRun.ReportProgress(CInt(ProgressStatus / TotalAnalysisSteps * 100))

        'We want to find out how many variables exist in the PredictorData
        If LeadLagPredictorData = 1 Then
            'Recording Predictor column names
            ReDim PredictorColNamesLeadLag(PredictorDataVariables)
            ' Keeps the original names and values before the predictor arrays are resized for the
            ' expanded layout.
            For Counter = 0 To PredictorDataVariables
                PredictorColNamesLeadLag(Counter) = PredictorColNames(Counter)
            Next

            'Record Predictor data within the LeadLagPredictorDataMatrix and then reset the PredictorDataMatrix
            ReDim LeadLagPredictorDataMatrix(EndYear - StartYear, PredictorDataVariables)
            ' Array.Copy treats both equally sized rectangular arrays as one row-major sequence,
            ' so every value keeps its row and column in the copy.
            Array.Copy(CorrFunction_PredictorDataVariables, LeadLagPredictorDataMatrix, CorrFunction_PredictorDataVariables.Length)

            Dim TempVariables As Integer
            TempVariables = PredictorDataVariables
            Counter = 0
            ' Counts the ticked shifts across all eleven slots.
            For Counter1 = 0 To 10
                If PredictorDataLeadLag(Counter1) = 1 Then
                    Counter = Counter + 1
                End If
            Next
            ' Each original variable becomes one column per ticked shift, so the count is
            ' multiplied by the number of ticked boxes. Example: 3 variables with Lag1, 0 and
            ' Lead1 ticked gives 9 columns after the year column. After the run,
            ' RunWorkerCompleted reloads the count from the form because this field now holds the
            ' expanded count.
            PredictorDataVariables = PredictorDataVariables * Counter

            ' Column 0 again holds the year; columns from 1 are filled variable by variable, each
            ' with all its ticked shifts in turn.
            ReDim PredictorColNames(PredictorDataVariables)
            ReDim CorrFunction_PredictorDataVariables(EndYear - StartYear, PredictorDataVariables)
            Counter = 0

            PredictorColNames(0) = PredictorColNamesLeadLag(0)
            ' The year column is rebuilt from the range rather than copied, so row k holds
            ' StartYear + k.
            For Counter0 = StartYear To EndYear
                CorrFunction_PredictorDataVariables(Counter, 0) = Counter0
                Counter = Counter + 1
            Next
            ' Counter2 is the next output column, advanced once per emitted shift.
            Counter2 = 1

            'Go through all the leads and lag columns to check which ones have been selected.  If they've been selected create the associated column
            For Counter1 = 1 To TempVariables
                'Lag5
                If PredictorDataLeadLag(10) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lag5"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        ' Lag n takes the value n rows earlier, and the first n rows have nothing
                        ' earlier and get -99. Example: for 1950 to 1954, Lag5 is -99 in every
                        ' row, and Lag2 puts the 1950 value in the 1952 row.
                        If Counter <= 4 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter - 5, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lag4
                If PredictorDataLeadLag(9) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lag4"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        If Counter <= 3 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter - 4, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lag3
                If PredictorDataLeadLag(8) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lag3"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        If Counter <= 2 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter - 3, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lag2
                If PredictorDataLeadLag(7) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lag2"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        If Counter <= 1 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter - 2, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lag1
                If PredictorDataLeadLag(6) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lag1"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        ' Lag1 leaves only the first row at -99.
                        If Counter = 0 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter - 1, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lag0
                If PredictorDataLeadLag(5) = 1 Then
                    ' The unshifted copy keeps the plain variable name with no suffix.
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1)
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter, Counter1)
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lead1
                If PredictorDataLeadLag(4) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lead1"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        ' Lead n takes the value n rows later, and the last n rows of the range
                        ' get -99. Example: Lead2 for 1950 to 1954 sets 1953 and 1954 to -99 and
                        ' gives the 1950 row the 1952 value.
                        If Counter0 = EndYear Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter + 1, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lead2
                If PredictorDataLeadLag(3) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lead2"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        If Counter0 >= EndYear - 1 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter + 2, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lead3
                If PredictorDataLeadLag(2) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lead3"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        If Counter0 >= EndYear - 2 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter + 3, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lead4
                If PredictorDataLeadLag(1) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lead4"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        If Counter0 >= EndYear - 3 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter + 4, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
                'Lead5
                If PredictorDataLeadLag(0) = 1 Then
                    PredictorColNames(Counter2) = PredictorColNamesLeadLag(Counter1) & "_Lead5"
                    Counter = 0
                    For Counter0 = StartYear To EndYear
                        ' With a range of five years or fewer, Lead5 is -99 in every row, just as
                        ' Lag5 is.
                        If Counter0 >= EndYear - 4 Then
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = -99
                        Else
                            CorrFunction_PredictorDataVariables(Counter, Counter2) = LeadLagPredictorDataMatrix(Counter + 5, Counter1)
                        End If
                        Counter = Counter + 1
                    Next
                    Counter2 = Counter2 + 1
                End If
            Next

            'Reading Predictor data header and writing to the output file
            Counter1 = CorrFunction_OutputData.Length - System.IO.Path.GetExtension(CorrFunction_OutputData).Length
            OutputDataVariables = CorrFunction_OutputData.Insert(Counter1, " Variables")
            YearMonth = OutputDataHeader & " All Variables (With Lag/Lead)"
            Try
                ' File number 1 stays open until the table is complete: title, blank line, column
                ' names, then one line per year.
                FileOpen(1, OutputDataVariables, OpenMode.Output)
                PrintLine(1, YearMonth)
                PrintLine(1, "")
            Catch ex As Exception
                MsgBox("Unable to initialize the output variables data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
                CorrFunction_Exception = 1
                Exit Sub
            End Try
            ' Joins names with tabs; the first pass starts the line so there is no leading tab.
            For Counter = 0 To PredictorDataVariables
                If Counter = 0 Then
                    YearMonth = PredictorColNames(0)
                Else
                    YearMonth = YearMonth & ControlChars.Tab & PredictorColNames(Counter)
                End If
            Next
            PrintLine(1, YearMonth)

            ' Counter0 walks the matrix rows while Counter1 only counts the years, giving one
            ' printed line per row.
            Counter0 = 0
            For Counter1 = StartYear To EndYear
                For Counter2 = 0 To PredictorDataVariables
                    If Counter2 = 0 Then
                        YearMonth = CStr(CorrFunction_PredictorDataVariables(Counter0, Counter2))
                    Else
                        YearMonth = YearMonth & ControlChars.Tab & CStr(CorrFunction_PredictorDataVariables(Counter0, Counter2))
                    End If
                Next
                PrintLine(1, YearMonth)
                Counter0 = Counter0 + 1
            Next
            FileClose(1)

            'Worker Progress
            ProgressStatus = ProgressStatus + 1
            BackgroundRun.ReportProgress(CInt(ProgressStatus / TotalAnalysisSteps * 100))
        End If

        'Creating R Input Data File
        CorrFunction_RPredictorDataFile = DendroTools_RWorkingDirectory & "\" & "CorrFunction_RPredictorData.txt"
        ' The R predictor file is the matrix as built above, expanded or not: a tab-delimited name
        ' line, then one line per year, with -99 in cells that have no shifted value.
        FileOpen(1, CorrFunction_RPredictorDataFile, OpenMode.Output)
        For Counter = 0 To PredictorDataVariables
            If Counter = 0 Then
                YearMonth = PredictorColNames(0)
            Else
                YearMonth = YearMonth & ControlChars.Tab & PredictorColNames(Counter)
            End If
        Next
        PrintLine(1, YearMonth)

        Counter0 = 0
        For Counter1 = StartYear To EndYear
            For Counter2 = 0 To PredictorDataVariables
                If Counter2 = 0 Then
                    YearMonth = CStr(CorrFunction_PredictorDataVariables(Counter0, Counter2))
                Else
                    YearMonth = YearMonth & ControlChars.Tab & CStr(CorrFunction_PredictorDataVariables(Counter0, Counter2))
                End If
            Next
            PrintLine(1, YearMonth)
            Counter0 = Counter0 + 1
        Next
        FileClose(1)

        'Worker Progress
        ProgressStatus = ProgressStatus + 1
        BackgroundRun.ReportProgress(CInt(ProgressStatus / TotalAnalysisSteps * 100))

        'Creating R Input Data File
        CorrFunction_RPredictandDataFile = DendroTools_RWorkingDirectory & "\" & "CorrFunction_RPredictandData.txt"
        CorrFunction_RPredictandLagDataFile = DendroTools_RWorkingDirectory & "\" & "CorrFunction_RPredictandLagData.txt"
        FileOpen(1, CorrFunction_RPredictandDataFile, OpenMode.Output)
        ' Numbers 1 and 2 are open together; both files get the same Year and month header, then
        ' the current-year and previous-row matrices.
        FileOpen(2, CorrFunction_RPredictandLagDataFile, OpenMode.Output)
        For Counter = 0 To 12
            If Counter = 0 Then
                YearMonth = ConcatParameterNames(0)
            Else
                YearMonth = YearMonth & ControlChars.Tab & ConcatParameterNames(Counter)
            End If
        Next
        PrintLine(1, YearMonth)
        PrintLine(2, YearMonth)

        Counter0 = 0
        For Counter1 = StartYear To EndYear
            For Counter2 = 0 To 12
                If Counter2 = 0 Then
                    YearMonth = CStr(CorrFunction_PredictandDataVariables(Counter0, Counter2))
                Else
                    YearMonth = YearMonth & ControlChars.Tab & CStr(CorrFunction_PredictandDataVariables(Counter0, Counter2))
                End If
            Next
            PrintLine(1, YearMonth)
            Counter0 = Counter0 + 1
        Next

        ' Lag file rows keep their own year in column 0 beside the previous row's months, and are
        ' -99 across the first row.
        Counter0 = 0
        For Counter1 = StartYear To EndYear
            For Counter2 = 0 To 12
                If Counter2 = 0 Then
                    YearMonth = CStr(CorrFunction_PredictandLagDataVariables(Counter0, Counter2))
                Else
                    YearMonth = YearMonth & ControlChars.Tab & CStr(CorrFunction_PredictandLagDataVariables(Counter0, Counter2))
                End If
            Next
            PrintLine(2, YearMonth)
            Counter0 = Counter0 + 1
        Next

        FileClose(1)
        FileClose(2)

        'Worker Progress
        ProgressStatus = ProgressStatus + 1
        BackgroundRun.ReportProgress(CInt(ProgressStatus / TotalAnalysisSteps * 100))

        'Creating R script file and running R script
        CorrFunction_RScriptFile = DendroTools_Directory & "\" & "CorrFunction.R"

        'Reading R Script File
        LineReader = New System.IO.StreamReader(CorrFunction_RScriptFile)

        'Creating and Writing R Run Script
        CorrFunction_RRunScript = DendroTools_RWorkingDirectory & "\" & "CorrFunction_RRunScript.R"
        ' The R script is copied line by line from the program directory into the working
        ' directory, so the run copy sits beside the data files, and the report step later reads
        ' CorrFunction_ROut.txt from that same directory.
        FileOpen(1, CorrFunction_RRunScript, OpenMode.Output)
        Do While LineReader.Peek <> -1
            Line = LineReader.ReadLine
            PrintLine(1, Line)
        Loop
        LineReader.Close()
        FileClose(1)

        'Worker Progress
        ProgressStatus = ProgressStatus + 1
        BackgroundRun.ReportProgress(CInt(ProgressStatus / TotalAnalysisSteps * 100))

        'Exporting R Script
        'Setup the process to run the R script with RScript.exe
        Dim MyProcess As New Process
        ' Rscript starts with no shell or window, runs in the R working directory and takes the
        ' copied script path as its only argument. WaitForExit blocks the worker until R ends.
        ' Success is judged only when R's output is read below, and an exception from Start
        ' reaches RunWorkerCompleted as e.Error.
        MyProcess.StartInfo.FileName = RScriptLocation
        MyProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        MyProcess.StartInfo.Arguments = CorrFunction_RRunScript
        MyProcess.StartInfo.UseShellExecute = False
        MyProcess.StartInfo.RedirectStandardOutput = False
        MyProcess.StartInfo.CreateNoWindow = True
        MyProcess.Start()
        MyProcess.WaitForExit()
        MyProcess.Dispose()

        'Worker Progress
        ProgressStatus = ProgressStatus + 1
        BackgroundRun.ReportProgress(CInt(ProgressStatus / TotalAnalysisSteps * 100))

        'Reading output data
        Try
            ' OpenMode.Output creates or truncates the report before R's output is opened.
            FileOpen(1, CorrFunction_OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            CorrFunction_Exception = 1
            Exit Sub
        End Try
        PrintLine(1, "Analysis Start Year:" & ControlChars.Tab & CStr(StartYear))
        PrintLine(1, "Analysis End Year:" & ControlChars.Tab & CStr(EndYear))

        'Reading R output and transforming it into the outputdata file.
        Try
            CorrFunction_ROutput = DendroTools_RWorkingDirectory & "\" & "CorrFunction_ROut.txt"
            LineReader = New System.IO.StreamReader(CorrFunction_ROutput)

            ' The first two lines of R's output are skipped.
            Line = LineReader.ReadLine()
            Line = LineReader.ReadLine()
            ' One block per predictor column, using the expanded count when shifts were built.
            ' Each block holds a name line, a value, twelve month triples, another value and
            ' twelve more triples. Each triple is month number, correlation and p-value, one per
            ' line.
            For Counter = 1 To PredictorDataVariables
                PrintLine(1, "-----")
                Line = LineReader.ReadLine()
                PrintLine(1, "Variable:" & ControlChars.Tab & Line)
                PrintLine(1, "")
                PrintLine(1, "Month   " & ControlChars.Tab & "Corr" & ControlChars.Tab & "P-Value   " & ControlChars.Tab & "95% Confidence")

                'For each correlation (non-lag and lag), month and year, retrieve values.
                upper = CDbl(LineReader.ReadLine())
                ' Rounded to four places and repeated in the last column of every (t-1) row of
                ' this block.
                upper = Math.Round(upper, 4)
                For Counter1 = 1 To 12
                    'Open and read correlation data
                    line_count = CInt(LineReader.ReadLine())
                    correlation = CDbl(LineReader.ReadLine())
                    correlation = Math.Round(correlation, 4)
                    pValue = CDbl(LineReader.ReadLine())
                    pValue = Math.Round(pValue, 4)
                    ' p-values are rounded to four places first, so anything below 0.00005 prints
                    ' as p < 0.0001. Example: 0.00004 rounds to 0, while 0.00012 prints as p =
                    ' 0.0001.
                    If pValue = 0 Then
                        ' line_count is R's 1-based month number, so 1 selects Jan.
                        PrintLine(1, MonthNames(line_count - 1) & " (t-1)" & ControlChars.Tab & CStr(correlation) & ControlChars.Tab & "p < 0.0001" & ControlChars.Tab & CStr(upper))
                    Else
                        PrintLine(1, MonthNames(line_count - 1) & " (t-1)" & ControlChars.Tab & CStr(correlation) & ControlChars.Tab & "p = " & CStr(pValue) & ControlChars.Tab & CStr(upper))
                    End If
                Next
                ' The second block is labelled (t) and carries its own value in the last column.
                lower = CDbl(LineReader.ReadLine())
                lower = Math.Round(lower, 4)
                For Counter1 = 1 To 12
                    'Open and read correlation data
                    line_count = CInt(LineReader.ReadLine())
                    correlation = CDbl(LineReader.ReadLine())
                    correlation = Math.Round(correlation, 4)
                    pValue = CDbl(LineReader.ReadLine())
                    pValue = Math.Round(pValue, 4)
                    If pValue = 0 Then
                        PrintLine(1, MonthNames(line_count - 1) & " (t) " & ControlChars.Tab & CStr(correlation) & ControlChars.Tab & "p < 0.0001" & ControlChars.Tab & CStr(lower))
                    Else
                        PrintLine(1, MonthNames(line_count - 1) & " (t) " & ControlChars.Tab & CStr(correlation) & ControlChars.Tab & "p = " & CStr(pValue) & ControlChars.Tab & CStr(lower))
                    End If
                Next
            Next
            LineReader.Close()
        Catch ex As Exception
            MsgBox("Error reading output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            ' The partly written report and the R working files stay on disk in this case.
            CorrFunction_Exception = 1
            LineReader.Close()
            FileClose(1)
            Exit Sub
        End Try

        'Close outputdata file and delete R files
        FileClose(1)

        'Worker Progress
        ProgressStatus = ProgressStatus + 1
        BackgroundRun.ReportProgress(CInt(ProgressStatus / TotalAnalysisSteps * 100))

        'Deleting R Files
        System.IO.File.Delete(CorrFunction_RPredictorDataFile)
        System.IO.File.Delete(CorrFunction_RPredictandDataFile)
        System.IO.File.Delete(CorrFunction_RPredictandLagDataFile)
        System.IO.File.Delete(CorrFunction_RRunScript)
        System.IO.File.Delete(CorrFunction_ROutput)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and moves the bar to the percentage DoWork reported.
    ''' </summary>
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        RunProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' An exception escaping DoWork arrives as e.Error and counts as a failed run even when
        ' CorrFunction_Exception was never set.
        If e.Error IsNot Nothing Then
            CorrFunction_Exception = 1
        End If
        Select Case CorrFunction_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
                ' The report's first two lines are the header and a blank line, so the text shown
                ' starts with the analysis start year line; the plot button is enabled only on
                ' this path.
                Dim Reader As New System.IO.StreamReader(CorrFunction_OutputData)
                Reader.ReadLine()
                Reader.ReadLine()
                OutputStatistics.Text = Reader.ReadLine()
                Do While Reader.Peek <> -1
                    OutputStatistics.Text = OutputStatistics.Text & vbCrLf & Reader.ReadLine()
                Loop
                Reader.Close()
                OutputStatistics.Focus()
                OutputStatistics.SelectionLength = 0
                Button_Plot.Enabled = True
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
                Button_Plot.Enabled = False
        End Select
        ' Reloads all three predictor settings from the form after a lead/lag run. The boxes were
        ' disabled during the run, so they still hold the values RunButton_Click validated, and
        ' CInt succeeds on them.
        If LeadLagPredictorData = 1 Then
            PredictorData = PredictorInputFile.Text
            PredictorDataStartRow = CInt(PredictorStartRow.Text)
            PredictorDataVariables = CInt(InputVariables.Text)
        End If
        SetRunInputsEnabled(True)
        RunButton.Enabled = True
        RunProgress.Value = 0
    End Sub

    ''' <summary>
    ''' Enables or disables all run inputs together; a shift box is enabled only when State is True
    ''' and the master lead/lag box is ticked, matching PredictorLeadLag_CheckedChanged.
    ''' </summary>
    Private Sub SetRunInputsEnabled(ByVal State As Boolean)
        For Each Item As Control In New Control() {PredictorInputFileBrowse, PredictorStartRow, InputVariables, PredictorLeadLag, PredictandInputFileBrowse, PredictandStartRow, OutputFileBrowse, OutputHeader, AnalysisStartYear, AnalysisEndYear}
            Item.Enabled = State
        Next
        For Each Item As Control In New Control() {PredictorLead5, PredictorLead4, PredictorLead3, PredictorLead2, PredictorLead1, Predictor0, PredictorLag1, PredictorLag2, PredictorLag3, PredictorLag4, PredictorLag5}
            Item.Enabled = State And PredictorLeadLag.Checked
        Next
    End Sub

    Private Sub CorrFunction_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        CorrFunctionOpen = 0
    End Sub
End Class
