' Runs a principal component analysis through an external R script and turns R's output into three
' tab-delimited result files. The TextChanged and browse handlers store the user's entries in
' fields, and RunButton_Click checks them in a fixed order before starting the BackgroundRun
' worker. DoWork writes a trimmed copy of the input table for R and builds a run script from a
' template, patching in the year range and the component setting. It then runs Rscript, waits for
' it, and reformats the eigenvalue, loadings and scores outputs into files and display strings.
' PCA_Exception carries success or failure from DoWork to RunWorkerCompleted, which only fills the
' result tabs when it is still 0.
Imports System.IO
Imports System.Math

Public Class PCA
    'PCA Options
    Private InputData As String
    Private PCA_RScriptFile As String
    Private PCA_RDataFile As String
    Private PCA_RRunScript As String
    Private PCA_ROutputEigen As String
    Private PCA_ROutputLoadings As String
    Private PCA_ROutputScores As String
    ''' <summary>
    ''' The Display fields are built up in DoWork as newline-separated text and copied into the
    ''' result tabs only after a successful run.
    ''' </summary>
    Private DisplayEigen As String
    Private DisplayLoadings As String
    Private DisplayScores As String

    Private Line As String
    ''' <summary>
    ''' One-based row number of the header line; DoWork skips the lines above it.
    ''' </summary>
    Private InputDataStartRow As Integer
    Private InputDataStartYear As Integer
    Private InputDataEndYear As Integer
    Private InputDataVariables As Integer
    ''' <summary>
    ''' 0 for an unrotated run and 1 for varimax; it selects both the R template and how the
    ''' eigenvalue output is parsed.
    ''' </summary>
    Private RotateVarimax As Integer
    ''' <summary>
    ''' Written into the run script only when RotateVarimax is 1.
    ''' </summary>
    Private PCs As Integer
    Private OutputDataHeader As String
    ''' <summary>
    ''' 0 while a run is going well; any failure in DoWork, or an unhandled exception reported to
    ''' RunWorkerCompleted, sets it to 1.
    ''' </summary>
    Private PCA_Exception As Integer

    'Paint background
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Fills the client area with a diagonal gradient from DimGray at the top left to Black at
        ' the bottom right; the brush is disposed at once because a new one is made on every
        ' paint.
        MyBase.OnPaint(e)
        Dim gBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(gBrush, Me.ClientRectangle)
        gBrush.Dispose()
    End Sub

    Private Sub PCA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The result tabs stay disabled until a run completes successfully.
        TabbedResults.Enabled = False
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

#Region "    Input Data Selection"
    Private Sub InputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileBrowse.Click
        'clear any previous errors on form
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        'set essential elements of dialog box
        Dim InputFileDialog As New OpenFileDialog
        InputFileDialog.Title = "Select Input Data File"
        InputFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog starts in the folder of the last chosen input file, but only while the text
        ' box is not empty.
        If InputFile.Text <> "" Then InputFileDialog.InitialDirectory = Path.GetDirectoryName(InputData)

        'show the dialog box
        If InputFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            InputData = InputFileDialog.FileName
            InputFile.Text = InputData
            ' Moving the caret to the end keeps the file name, not the start of a long path, in
            ' view.
            InputFile.SelectionStart = InputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' The assignment converts the text to Integer implicitly; non-numeric text throws, which is
    ''' caught and shown on the error provider. On failure the field keeps its old value, so
    ''' RunButton_Click checks the provider's error text before running.
    ''' </summary>
    Private Sub InputStartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputStartRow.TextChanged
        EntryError.SetError(InputStartRow, "")
        If InputStartRow.Text <> "" Then
            Try
                InputDataStartRow = InputStartRow.Text
            Catch ex As Exception
                EntryError.SetError(InputStartRow, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Compared inclusively with each data row's year in DoWork and written into the run script.
    ''' </summary>
    Private Sub InputStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputStartYear.TextChanged
        EntryError.SetError(InputStartYear, "")
        If InputStartYear.Text <> "" Then
            Try
                InputDataStartYear = InputStartYear.Text
            Catch ex As Exception
                EntryError.SetError(InputStartYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Upper bound of the year range, also inclusive.
    ''' </summary>
    Private Sub InputEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputEndYear.TextChanged
        EntryError.SetError(InputEndYear, "")
        If InputEndYear.Text <> "" Then
            Try
                InputDataEndYear = InputEndYear.Text
            Catch ex As Exception
                EntryError.SetError(InputEndYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Number of variable columns to the right of the year column; the header row must have more
    ''' fields than this.
    ''' </summary>
    Private Sub InputVariables_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputVariables.TextChanged
        EntryError.SetError(InputVariables, "")
        If InputVariables.Text <> "" Then
            Try
                InputDataVariables = InputVariables.Text
            Catch ex As Exception
                EntryError.SetError(InputVariables, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
#End Region

#Region "    PCA Options"
    Private Sub RotationVarimax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotationVarimax.CheckedChanged
        ' Varimax is True, so the second Case matches a checked box.
        Dim Varimax As Boolean = True
        Select Case RotationVarimax.Checked
            Case False
                RotateVarimax = 0
                ' The component count only applies to a rotated run, so its controls are enabled
                ' only while varimax is checked.
                NumberPCsLabel.Enabled = False
                NumberPCs.Enabled = False
            Case Varimax
                RotateVarimax = 1
                NumberPCsLabel.Enabled = True
                NumberPCs.Enabled = True
        End Select
    End Sub

    Private Sub NumberPCs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberPCs.TextChanged
        EntryError.SetError(NumberPCs, "")
        If NumberPCs.Text <> "" Then
            Try
                PCs = NumberPCs.Text
            Catch ex As Exception
                EntryError.SetError(NumberPCs, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
#End Region

#Region "    Output Data File Selection"
    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click
        'clear any previous errors on form
        EntryError.SetError(OutputFile, "")

        'set essential elements of dialog box
        Dim OutputFileDialog As New SaveFileDialog
        OutputFileDialog.Title = "Select Location and Enter Name for Output Data File"
        OutputFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' PCA_OutputData is shared outside this form; it is also the base name for the Loadings
        ' and Scores files made in DoWork.
        If OutputFile.Text <> "" Then OutputFileDialog.InitialDirectory = Path.GetDirectoryName(PCA_OutputData)

        'show the dialog box
        If OutputFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PCA_OutputData = OutputFileDialog.FileName
            OutputFile.Text = PCA_OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If
    End Sub

    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged
        EntryError.SetError(OutputHeader, "")
        ' The header becomes the first line of the main output file, and with " Loadings" or "
        ' Scores" appended, of the other two.
        OutputDataHeader = OutputHeader.Text
    End Sub
#End Region

#Region "    Make Figures Button"
    Private Sub Button_Eigenvalues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Eigenvalues.Click
        ' The shared flag allows only one eigenvalue figure window at a time; while it is nonzero
        ' the click does nothing.
        If PCAFigEigenOpen = 0 Then
            PCAFigEigenOpen = 1
            Dim PCA_Eigen As New PCAFigEigen
            PCA_Eigen.MdiParent = MainParent
            PCA_Eigen.Show()
        End If
    End Sub

    Private Sub Button_Loadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadings.Click
        ' Same single-instance rule for the loadings figure.
        If PCAFigLoadingsOpen = 0 Then
            PCAFigLoadingsOpen = 1
            Dim PCA_Loadings As New PCAFigLoadings
            PCA_Loadings.MdiParent = MainParent
            PCA_Loadings.Show()
        End If
    End Sub

    Private Sub Button_Scores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Scores.Click
        ' Same single-instance rule for the scores figure.
        If PCAFigScoresOpen = 0 Then
            PCAFigScoresOpen = 1
            Dim PCA_Scores As New PCAFigScores
            PCA_Scores.MdiParent = MainParent
            PCA_Scores.Show()
        End If
    End Sub
#End Region

#Region "    Run Button"
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click
        ' The checks run in order and stop at the first problem, so only one error is flagged per
        ' click.
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the location of the ""Rscript"" executable file has not been set.  You can set this location in the ""Edit"" > ""Settings..."" menu.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            Exit Sub
        End If
        If InputData = "" Then
            EntryError.SetError(InputFile, "Input dataset missing.")
            Exit Sub
        End If
        If InputStartRow.Text = "" Then
            EntryError.SetError(InputStartRow, "Required input data information missing.")
            Exit Sub
        End If
        ' A non-empty error here means the last text typed could not be converted, so the field
        ' may not match the box.
        If EntryError.GetError(InputStartRow) <> "" Then Exit Sub
        If InputStartYear.Text = "" Then
            EntryError.SetError(InputStartYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(InputStartYear) <> "" Then Exit Sub
        If InputEndYear.Text = "" Then
            EntryError.SetError(InputEndYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(InputEndYear) <> "" Then Exit Sub
        If InputVariables.Text = "" Then
            EntryError.SetError(InputVariables, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(InputVariables) <> "" Then Exit Sub
        ' The component count is required only for a varimax run.
        If RotationVarimax.Checked = True AndAlso NumberPCs.Text = "" Then
            EntryError.SetError(NumberPCs, "Required input data information missing.")
            Exit Sub
        End If
        If RotationVarimax.Checked = True AndAlso EntryError.GetError(NumberPCs) <> "" Then Exit Sub
        If PCA_OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        If InputData = PCA_OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        Try
            ' Opening and closing file number 1 at once proves the input is readable before the
            ' worker starts, and frees that number for DoWork.
            FileOpen(1, InputData, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            Exit Sub
        End Try
        ' The flag is reset before each run, and the Run button is disabled so the worker cannot
        ' be started again while it is busy.
        PCA_Exception = 0
        TabbedResults.Enabled = False
        RunButton.Enabled = False
        BackgroundRun.RunWorkerAsync()
    End Sub


    'Background Worker Handles for PCA
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        'Create the R Script
        'Local variables
        Dim Year As Integer
        Dim InputLine As String
        Dim LineArray() As String
        Dim InputDataValue As Double
        Dim Var As Integer
        Dim Row As Integer
        Dim FileLocationMark As Integer
        Dim OutputHeaderLoadings As String
        Dim OutputHeaderScores As String
        Dim VarNames(0) As String
        Dim LongestLabel As Integer
        Dim DataLabels As String
        Dim EigenPERC() As Double
        Dim EigenCUMSUM() As Double
        Dim EigenLOAD() As Double

        'Local tasks
        Select Case RotateVarimax
            ' The two templates differ in layout, and the line-by-line patching below depends on
            ' which one is used.
            Case 0
                PCA_RScriptFile = DendroTools_Directory & "\PCA.R"
            Case 1
                PCA_RScriptFile = DendroTools_Directory & "\Rotated_PCA.R"
        End Select
        Dim InputDataR As StreamReader = New StreamReader(InputData)
        Dim PCA_Script As StreamReader = New StreamReader(PCA_RScriptFile)
        ' Four equal steps: data file, run script, R run, and output parsing; each adds 25 to the
        ' progress bar.
        Dim CompletedSteps As Integer = 0
        Dim TotalSteps As Integer = 4
        'skip down to where the real data starts
        If InputDataStartRow <> 1 Then
            For Row = 0 To InputDataStartRow - 2
                InputLine = InputDataR.ReadLine()
            Next
        End If
        'Create R data file
        PCA_RDataFile = DendroTools_RWorkingDirectory & "\PCA_RData.txt"
        FileOpen(1, PCA_RDataFile, OpenMode.Output)
        Try
            ' If the file ends before the header, ReadLine gives Nothing and Split throws, which
            ' lands in the same error message.
            InputLine = InputDataR.ReadLine()
            LineArray = InputLine.Split(vbTab)
            ' Field 0 is the year column, so n variables need at least n+1 fields; with 5
            ' variables a header of 5 fields is rejected.
            If LineArray.Length <= InputDataVariables Then Throw New IndexOutOfRangeException()
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            PCA_Exception = 1
            FileClose(1)
            InputDataR.Close()
            PCA_Script.Close()
            Exit Sub
        End Try
        For Var = 1 To InputDataVariables
            ' Spaces and hyphens in variable names become underscores before the names reach R and
            ' the loadings table.
            LineArray(Var) = LineArray(Var).Replace(" ", "_")
            LineArray(Var) = LineArray(Var).Replace("-", "_")
        Next
        For Var = 1 To InputDataVariables
            If Var = 1 Then
                DataLabels = LineArray(1)
            Else
                DataLabels = DataLabels & vbTab & LineArray(Var)
            End If
            ' VarNames is grown after each name is stored, so it always ends with one empty slot;
            ' the loadings code stops one short of its end for that reason.
            VarNames(Var - 1) = LineArray(Var)
            ReDim Preserve VarNames(Var)
        Next
        ' The R data header lists only the variable names, with no label for the year column.
        PrintLine(1, DataLabels)
        Try
            While InputDataR.Peek <> -1
                InputLine = InputDataR.ReadLine
                LineArray = InputLine.Split(vbTab)
                ' The year is converted implicitly; a non-numeric first field throws and stops the
                ' run.
                Year = LineArray(0)
                If Year >= InputDataStartYear And Year <= InputDataEndYear Then
                    For Var = 1 To InputDataVariables
                        If Var = 1 Then
                            ' Assigning each cell to a Double forces a numeric check, so a bad
                            ' cell aborts the run, but the original text, not the parsed number,
                            ' is written. Columns past InputDataVariables are dropped, and the
                            ' year itself is not written.
                            InputDataValue = LineArray(1)
                            DataLabels = LineArray(1)
                        Else
                            InputDataValue = LineArray(Var)
                            DataLabels = DataLabels & vbTab & LineArray(Var)
                        End If
                    Next
                    PrintLine(1, DataLabels)
                End If
            End While
        Catch ex As Exception
            ' Year holds the last year that converted, so when the failing row's year is itself
            ' unreadable, the message names the row before it.
            MsgBox("Error reading the input data at or near the following Year:  " & Year & ".", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            PCA_Exception = 1
            FileClose(1)
            InputDataR.Close()
            PCA_Script.Close()
            Exit Sub
        End Try
        InputDataR.Close()
        FileClose(1)
        ' Report progress
        CompletedSteps += 1
        ' The division is done in floating point and then stored as an Integer, giving 25, 50, 75
        ' and 100.
        Dim progress As Integer = CompletedSteps / TotalSteps * 100
        BackgroundRun.ReportProgress(progress)

        'Create R run script
        PCA_RRunScript = DendroTools_RWorkingDirectory & "\PCA_RRunScript.R"
        FileOpen(1, PCA_RRunScript, OpenMode.Output)
        ' The first nine template lines are copied unchanged; everything after this depends on the
        ' template's lines being in the expected positions.
        For Var = 1 To 9
            InputLine = PCA_Script.ReadLine()
            PrintLine(1, InputLine)
        Next
        ' For the unrotated template, two template lines are read and dropped, and a single
        ' startyearall line is written in their place.
        If RotateVarimax = 0 Then
            InputLine = PCA_Script.ReadLine()
            InputLine = PCA_Script.ReadLine()
            PrintLine(1, "startyearall<-" & InputDataStartYear)
        End If
        ' Each ReadLine here discards a template line and the PrintLine after it writes the user's
        ' value in its place.
        InputLine = PCA_Script.ReadLine()
        PrintLine(1, "startyear<-" & InputDataStartYear)
        InputLine = PCA_Script.ReadLine()
        PrintLine(1, "endyear<-" & InputDataEndYear)
        ' The last patched line becomes the component count for a rotated run and pcr<-0
        ' otherwise.
        If RotateVarimax = 1 Then
            InputLine = PCA_Script.ReadLine
            PrintLine(1, "comps<-" & PCs)
        Else
            InputLine = PCA_Script.ReadLine
            PrintLine(1, "pcr<-0")
        End If
        ' The rest of the template is copied through unchanged.
        While PCA_Script.Peek <> -1
            InputLine = PCA_Script.ReadLine()
            PrintLine(1, InputLine)
        End While
        PCA_Script.Close()
        FileClose(1)
        ' Report progress
        CompletedSteps += 1
        progress = CompletedSteps / TotalSteps * 100
        BackgroundRun.ReportProgress(progress)

        'Run the R-script
        Dim PCA_RProcess As Process = New Process
        PCA_RProcess.StartInfo.FileName = RScriptLocation
        PCA_RProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        ' The script path is quoted so a working directory containing spaces still forms a single
        ' argument.
        PCA_RProcess.StartInfo.Arguments = """" & PCA_RRunScript & """"
        PCA_RProcess.StartInfo.UseShellExecute = False
        PCA_RProcess.StartInfo.RedirectStandardOutput = False
        ' No console window is shown. WaitForExit blocks only the worker thread, and the exit code
        ' is not read, so a failed R run shows up later as an error opening or reading R's output
        ' files.
        PCA_RProcess.StartInfo.CreateNoWindow = True
        PCA_RProcess.Start()
        PCA_RProcess.WaitForExit()
        PCA_RProcess.Dispose()
        ' Report progress
        CompletedSteps += 1
        progress = CompletedSteps / TotalSteps * 100
        BackgroundRun.ReportProgress(progress)

        'Show the R Output
        'Input Data File - Initialize an output data file for the loadings and scores
        FileLocationMark = PCA_OutputData.Length - System.IO.Path.GetExtension(PCA_OutputData).Length

        ' The tag is inserted before the file name's extension, if any. For example, results.txt
        ' gives "results Loadings.txt" and "results Scores.txt".
        PCA_OutputDataLoadings = PCA_OutputData.Insert(FileLocationMark, " Loadings")
        OutputHeaderLoadings = OutputDataHeader & " Loadings"

        PCA_OutputDataScores = PCA_OutputData.Insert(FileLocationMark, " Scores")
        OutputHeaderScores = OutputDataHeader & " Scores"

        'Try To Initialize the output data files
        'PCA_OutputData
        Try
            ' File numbers 1, 2 and 3 hold the main, loadings and scores outputs; each later
            ' failure closes the numbers already opened.
            FileOpen(1, PCA_OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            PCA_Exception = 1
            Exit Sub
        End Try

        'PCA_OutputDataLoadings Output Data File
        Try
            FileOpen(2, PCA_OutputDataLoadings, OpenMode.Output)
            PrintLine(2, OutputHeaderLoadings)
            PrintLine(2, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output loadings data file.  Check to make certain that the file is not being used by another program.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            PCA_Exception = 1
            FileClose(1)
            Exit Sub
        End Try
        'PCA_OutputDataScores Output Data File
        Try
            FileOpen(3, PCA_OutputDataScores, OpenMode.Output)
            PrintLine(3, OutputHeaderScores)
            PrintLine(3, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output scores data file.  Check to make certain that the file is not being used by another program.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            PCA_Exception = 1
            FileClose(1)
            FileClose(2)
            Exit Sub
        End Try

        'Read the R data outputs
        'Eigenvalues
        Dim PCA_OutputEigen As StreamReader = Nothing
        Try
            PCA_ROutputEigen = DendroTools_RWorkingDirectory & "\PCA_ROutEigen.txt"
            PCA_OutputEigen = New StreamReader(PCA_ROutputEigen)
            Select Case RotateVarimax
                ' Unrotated output is copied as is, with "Comp" added in front of its header line
                ' to label the first column.
                Case 0
                    InputLine = PCA_OutputEigen.ReadLine()
                    DataLabels = "Comp" & vbTab & InputLine
                    PrintLine(1, DataLabels)
                    DisplayEigen = DataLabels
                    While PCA_OutputEigen.Peek <> -1
                        InputLine = PCA_OutputEigen.ReadLine
                        PrintLine(1, InputLine)
                        DisplayEigen = DisplayEigen & vbCrLf & InputLine
                    End While
                Case 1
                    ' For a varimax run the header is written here, and the values are picked out
                    ' of R's printed summary text.
                    PrintLine(1, "Comp" & vbTab & "Eigen" & vbTab & "PropVar" & vbTab & "CumVar")
                    DisplayEigen = "Comp" & vbTab & "Eigen" & vbTab & "PropVar" & vbTab & "CumVar"
                    While PCA_OutputEigen.Peek <> -1
                        InputLine = PCA_OutputEigen.ReadLine
                        ' Splitting on single spaces turns each run of padding into empty fields,
                        ' so the values are taken from fixed field indexes and depend on R's exact
                        ' column spacing.
                        LineArray = InputLine.Split(" ")
                        ' The line starting "SS loadings" gives values from field 12 onward, and
                        ' the next two lines give the proportion and cumulative values from field
                        ' 9 onward.
                        If LineArray(0) = "SS" AndAlso LineArray(1) = "loadings" Then
                            For Var = 0 To LineArray.Length - 13
                                ReDim Preserve EigenLOAD(Var)
                                EigenLOAD(Var) = LineArray(Var + 12)
                            Next
                            InputLine = PCA_OutputEigen.ReadLine
                            LineArray = InputLine.Split(" ")
                            For Var = 0 To LineArray.Length - 10
                                ReDim Preserve EigenPERC(Var)
                                EigenPERC(Var) = LineArray(Var + 9)
                            Next
                            InputLine = PCA_OutputEigen.ReadLine
                            LineArray = InputLine.Split(" ")
                            For Var = 0 To LineArray.Length - 10
                                ReDim Preserve EigenCUMSUM(Var)
                                EigenCUMSUM(Var) = LineArray(Var + 9)
                            Next
                        End If
                    End While
                    ' Each stored value is squared and rounded to three places, for example 1.5
                    ' becomes 2.25.
                    For Var = 0 To EigenLOAD.Length - 1
                        EigenLOAD(Var) = Round((EigenLOAD(Var) ^ 2), 3)
                    Next
                    ' One row per component, labelled PC1, PC2 and so on. If no "SS loadings" line
                    ' was found, EigenLOAD is Nothing and reading its Length throws, which is
                    ' reported below.
                    For Var = 0 To EigenLOAD.Length - 1
                        PrintLine(1, "PC" & Var + 1 & vbTab & EigenLOAD(Var) & vbTab & EigenPERC(Var) & vbTab & EigenCUMSUM(Var))
                        DisplayEigen = DisplayEigen & vbCrLf & "PC" & Var + 1 & vbTab & EigenLOAD(Var) & vbTab & EigenPERC(Var) & vbTab & EigenCUMSUM(Var)
                    Next
            End Select
            PCA_OutputEigen.Close()
        Catch ex As Exception
            MsgBox("Error reading eigen output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            If PCA_OutputEigen IsNot Nothing Then PCA_OutputEigen.Close()
            PCA_Exception = 1
            FileClose(1)
            FileClose(2)
            FileClose(3)
            Exit Sub
        End Try

        'Loadings 
        Dim PCA_OutputLoadings As StreamReader = Nothing
        Try
            PCA_ROutputLoadings = DendroTools_RWorkingDirectory & "\PCA_ROutLoadings.txt"
            PCA_OutputLoadings = New StreamReader(PCA_ROutputLoadings)
            ' The longest variable name sets a common label width; the trailing empty slot of
            ' VarNames is skipped.
            LongestLabel = 0
            For Var = 0 To VarNames.Length - 2
                If VarNames(Var).Length > LongestLabel Then
                    LongestLabel = VarNames(Var).Length
                End If
            Next
            InputLine = PCA_OutputLoadings.ReadLine()
            DataLabels = "Var"
            ' "Var" is padded with spaces to that width; with a longest name of 8 characters it
            ' gets 5 spaces.
            If LongestLabel > 3 Then
                For Var = 1 To LongestLabel - 3
                    DataLabels = DataLabels & " "
                Next
            End If
            DataLabels = DataLabels & vbTab & InputLine
            PrintLine(2, DataLabels)
            DisplayLoadings = DataLabels
            While PCA_OutputLoadings.Peek <> -1
                InputLine = PCA_OutputLoadings.ReadLine
                LineArray = InputLine.Split(vbTab)

                DataLabels = LineArray(0)
                ' Each row's first field, the variable name as R returned it, is padded the same
                ' way before its values are appended tab-separated.
                If LongestLabel > LineArray(0).Length Then
                    For Var = 1 To LongestLabel - LineArray(0).Length
                        DataLabels = DataLabels & " "
                    Next
                End If
                For Var = 1 To LineArray.Length - 1
                    DataLabels = DataLabels & vbTab & LineArray(Var)
                Next
                PrintLine(2, DataLabels)
                DisplayLoadings = DisplayLoadings & vbCrLf & DataLabels
            End While
            PCA_OutputLoadings.Close()
        Catch ex As Exception
            If PCA_OutputLoadings IsNot Nothing Then PCA_OutputLoadings.Close()
            MsgBox("Error reading loadings output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            PCA_Exception = 1
            FileClose(1)
            FileClose(2)
            FileClose(3)
            Exit Sub
        End Try

        'Scores
        Dim PCA_OutputScores As StreamReader = Nothing
        Try
            PCA_ROutputScores = DendroTools_RWorkingDirectory & "\PCA_ROutScores.txt"
            PCA_OutputScores = New StreamReader(PCA_ROutputScores)
            InputLine = PCA_OutputScores.ReadLine()
            ' "Year" labels the first column of the scores header; the data rows are copied
            ' unchanged.
            DataLabels = "Year" & vbTab & InputLine
            PrintLine(3, DataLabels)
            DisplayScores = DataLabels
            While PCA_OutputScores.Peek <> -1
                InputLine = PCA_OutputScores.ReadLine
                PrintLine(3, InputLine)
                DisplayScores = DisplayScores & vbCrLf & InputLine
            End While
            PCA_OutputScores.Close()
        Catch ex As Exception
            If PCA_OutputScores IsNot Nothing Then PCA_OutputScores.Close()
            MsgBox("Error reading scores output from R: " & ex.Message & vbCrLf & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Dendro Tools")
            PCA_Exception = 1
            FileClose(1)
            FileClose(2)
            FileClose(3)
            Exit Sub
        End Try

        FileClose(1)
        FileClose(2)
        FileClose(3)
        ' Report progress
        CompletedSteps += 1
        progress = CompletedSteps / TotalSteps * 100
        BackgroundRun.ReportProgress(progress)

        'Clean up - delete the temporary data and script files from R
        System.IO.File.Delete(PCA_RDataFile)
        System.IO.File.Delete(PCA_RRunScript)
        System.IO.File.Delete(PCA_ROutputEigen)
        System.IO.File.Delete(PCA_ROutputLoadings)
        System.IO.File.Delete(PCA_ROutputScores)
    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' Runs on the UI thread, so the progress bar can be updated here and not in DoWork.
        RunProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' An exception that escaped DoWork, for example a missing template or an Rscript that will
        ' not start, arrives in e.Error and counts as a failure.
        If e.Error IsNot Nothing Then PCA_Exception = 1
        Select Case PCA_Exception
            Case 0
                StatusLabel.Text = "Status:  Run Completed Successfully"
                TabbedResults.Enabled = True
                Results_Eigenvalues.Text = DisplayEigen
                Results_Loadings.Text = DisplayLoadings
                Results_Scores.Text = DisplayScores
            Case 1
                StatusLabel.Text = "Status:  Run Failed"
        End Select
        ' On success or failure the Run button comes back and the bar resets, ready for another
        ' run.
        RunButton.Enabled = True
        RunProgress.Value = 0
    End Sub
#End Region

    Private Sub PCA_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the shared flag that marks this form as open.
        PCAOpen = 0
    End Sub

End Class
