#Region "Imported Namespaces"
Imports System.ComponentModel
Imports System.IO
#End Region

''' <summary>
''' Form that reads a tab-delimited file, keeps the rows in a year range, and runs an R script on
''' each variable. It writes the summary statistics to a file and shows them on screen.
''' </summary>
Public Class DescriptiveStats

#Region "Declarations"

    ''' <summary>
    ''' Full path of the input file; its folder is used as the dialog's initial directory on the next browse.
    ''' </summary>
    Private InputData As String

    Private DescriptiveStats_RScriptFile As String
    Private DescriptiveStats_RDataFile As String
    Private DescriptiveStats_RRunScript As String
    Private DescriptiveStats_ROutput As String

    Private OutputData As String

    ''' <summary>
    ''' A 1-based line number of the header line; data rows follow it.
    ''' </summary>
    Private InputDataStartRow As Integer
    ''' <summary>
    ''' Counts variable columns only, excluding the leading year column.
    ''' </summary>
    Private InputVariables As Integer

    Private InputDataStartYear As Integer
    Private InputDataEndYear As Integer

    Private OutputDataHeader As String

    ' Exception handling for R code:
    ' 0 - Successful R run
    ' 1 - Unsuccessful run, unspecified error
    Private DescriptiveStats_Exception As Integer


#End Region


#Region "Form Launch and Exit"

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' Linear gradient background...
        Dim Gradient As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
        ' The gradient runs diagonally from the top-left corner (DimGray) to the bottom-right
        ' corner (Black).
        e.Graphics.FillRectangle(Gradient, Me.ClientRectangle)
        Gradient.Dispose()

    End Sub

    Private Sub DescriptiveStats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Help file...
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
    End Sub

    Private Sub DescriptiveStats_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        DescriptiveStatsOpen = 0
    End Sub

#End Region


#Region "Form I/O - Browse / Entry"

    Private Sub InputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileBrowse.Click
        ' Clear entry error...
        EntryError.SetError(InputFile, "")
        EntryError.SetError(OutputFile, "")

        Dim OpenDialog As New OpenFileDialog

        OpenDialog.Title = "Select Input Data File"
        OpenDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        ' Utilize the last-used input data directory as the initial directory in the open dialog...
        If InputFile.Text <> "" Then
            OpenDialog.InitialDirectory = Path.GetDirectoryName(InputData)
        End If

        ' Nothing changes when the dialog is cancelled, so the previous path is kept.
        If OpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Define, store, and enter the input data file location...
            InputData = OpenDialog.FileName

            InputFile.Text = InputData
            ' Forces cursor to the end of the text string in the text box...
            InputFile.SelectionStart = InputFile.Text.Length
        End If

    End Sub

    Private Sub StartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRow.TextChanged
        ' Clear entry error...
        EntryError.SetError(StartRow, "")

        ' Empty text leaves the last parsed value in place; RunButton_Click checks the text box
        ' itself, so a cleared box still blocks the run.
        If StartRow.Text <> "" Then
            Try
                ' CInt rounds fractional text, so "3.6" becomes 4. Non-numeric text throws, and
                ' the field keeps its previous value while the error icon is shown.
                InputDataStartRow = CInt(StartRow.Text)
            Catch ex As Exception
                EntryError.SetError(StartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Variables_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Variables.TextChanged
        ' Clear entry error...
        EntryError.SetError(Variables, "")

        If Variables.Text <> "" Then
            Try
                InputVariables = CInt(Variables.Text)
            Catch ex As Exception
                EntryError.SetError(Variables, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub StartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartYear.TextChanged
        ' Clear entry error...
        EntryError.SetError(StartYear, "")

        If StartYear.Text <> "" Then
            Try
                InputDataStartYear = CInt(StartYear.Text)
            Catch ex As Exception
                EntryError.SetError(StartYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub EndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndYear.TextChanged
        ' Clear entry error...
        EntryError.SetError(EndYear, "")

        If EndYear.Text <> "" Then
            Try
                InputDataEndYear = CInt(EndYear.Text)
            Catch ex As Exception
                EntryError.SetError(EndYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click
        ' Clear entry error...
        EntryError.SetError(OutputFile, "")

        Dim OpenDialog As New SaveFileDialog

        OpenDialog.Title = "Select Location and Enter Name for Output Data File"
        OpenDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        ' Utilize the last-used Output directory as the initial directory in the save dialog...
        If OutputFile.Text <> "" Then
            OpenDialog.InitialDirectory = Path.GetDirectoryName(OutputData)
        End If

        If OpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Define, store, and enter the Output file location...
            OutputData = OpenDialog.FileName

            ' Combine the pathname and filename...
            OutputFile.Text = OutputData
            ' Forces cursor to the end of the text string in the text box...
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If

    End Sub

    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged
        ' Clear entry error...
        EntryError.SetError(OutputHeader, "")

        OutputDataHeader = OutputHeader.Text

    End Sub

#End Region


#Region "R Code - Run Button and Background Worker"

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        ' Check that path to executable R program has been defined...
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the specific location of the ""Rscript"" executable file has not been set.  You can set this location in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If

        ' Check for input dataset...
        If InputData = "" Then
            EntryError.SetError(InputFile, "Required input dataset missing.")
            Exit Sub
        End If

        If StartRow.Text = "" Then
            EntryError.SetError(StartRow, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(StartRow) <> "" Then
            Exit Sub
        End If

        If Variables.Text = "" Then
            EntryError.SetError(Variables, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Variables) <> "" Then
            Exit Sub
        End If

        If StartYear.Text = "" Then
            EntryError.SetError(StartYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(StartYear) <> "" Then
            Exit Sub
        End If

        If EndYear.Text = "" Then
            EntryError.SetError(EndYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(EndYear) <> "" Then
            Exit Sub
        End If


        ' Check for output dataset...
        If OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If

        ' Make certain that INPUT and OUTPUT datasets are different from one another...
        If InputData = OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        ' Check that OUTPUT Data Header has been set...
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        ' Open INPUT dataset...
        Try
            ' Opening and closing the file at once tests that it is readable, so this failure is
            ' reported before the worker starts.
            FileOpen(1, InputData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        ' Update status bar...
        StatusLabel.Text = "Status:  Running..."

        ' Ready background worker...
        DescriptiveStats_Exception = 0
        ' Disabled so that RunWorkerAsync cannot be called while the worker is busy;
        ' BackgroundWorker throws in that case. It is re-enabled in RunWorkerCompleted.
        RunButton.Enabled = False
        OutputStatistics.Text = ""
        BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs off the UI thread in this order: read the input, write the R data file, copy the R
    ''' script, run Rscript, then turn the R output into the output file. Each later step depends on
    ''' files from the earlier ones.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        ' All input data is tested and, to the best of my knowledge, ready to run through R...

        ' Progress bar...
        Dim ProgressStep As Integer
        Dim TotalSteps As Integer
        ProgressStep = 0
        TotalSteps = 5
        Dim PercentProgress As Integer

        ' Dimension variables...
        Dim LocalData(,) As Double
        Dim LineTokens() As String
        Dim LineItem As Integer
        Dim HeaderTokens() As String
        Dim HeaderLine As String
        ' Local counters...
        Dim VariableColumn As Integer
        Dim DataRow As Integer
        ' File open test...
        Dim TestStreamReader As System.IO.StreamReader
        ' R Code Variables...
        Dim LocalVariable As Double
        Dim LocalString As String
        ' Define list of variables for stats run...
        Dim LocalDataVariables(InputVariables) As String

        ' Read input data file and save it as a variable within the program...
        Dim InputDataReader As New StreamReader(InputData)

        ' Skip through starting rows...
        If InputDataStartRow <> 1 Then
            Dim StartRowCounter As Integer
            ' Reads StartRow - 1 lines so the header is line StartRow. For example, StartRow 3
            ' discards two lines.
            For StartRowCounter = 0 To (InputDataStartRow - 2)
                HeaderLine = InputDataReader.ReadLine()
            Next
        End If

        ' Define array within which to store the data...
        ReDim LocalData(InputDataEndYear - InputDataStartYear, InputVariables)

        ' Populate the variable list stored in the first row of the file...
        Try
            HeaderLine = InputDataReader.ReadLine()
            HeaderTokens = HeaderLine.Split(CChar(ControlChars.Tab))
            For VariableColumn = 0 To InputVariables
                ' Column 0 is the year and columns 1 to InputVariables are the variables, so the
                ' header needs InputVariables + 1 tab-separated fields. Fewer fields, or a file
                ' ending before the header, throw and are caught below.
                LocalDataVariables(VariableColumn) = HeaderTokens(VariableColumn)
            Next
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            DescriptiveStats_Exception = 1
            InputDataReader.Close()
            Exit Sub
        End Try

        ' Populate the tree-ring chronologies...
        DataRow = 0
        LineItem = 0
        ' The array holds EndYear - StartYear + 1 rows. For example, 1900 to 1999 gives 100 rows,
        ' indexed 0 to 99.
        Try
            Do While InputDataReader.Peek <> -1
                HeaderLine = InputDataReader.ReadLine()
                LineTokens = HeaderLine.Split(CChar(ControlChars.Tab))
                ' The first field is converted to an Integer year here. A non-numeric first field
                ' throws, and LineItem still holds the last good year, or 0 if none was read yet,
                ' which picks the message below.
                LineItem = LineTokens(0)
                If LineItem >= InputDataStartYear And LineItem <= InputDataEndYear Then
                    For VariableColumn = 0 To InputVariables
                        ' Only rows inside the year range are stored, in file order, so they need
                        ' not be sorted by year. More in-range rows than the array holds, for
                        ' example a duplicated year, overflow the array and raise the error
                        ' reported with that year.
                        LocalData(DataRow, VariableColumn) = LineTokens(VariableColumn)
                    Next
                    DataRow = DataRow + 1
                End If
            Loop
        Catch ex As Exception
            ' LineItem was reset to 0 before the loop, so 0 means no data line was parsed and the
            ' fault is blamed on the start row.
            If LineItem <> 0 Then
                MsgBox("Error reading the input data at or near the following Year:  " & LineItem & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            DescriptiveStats_Exception = 1
            InputDataReader.Close()
            Exit Sub
        End Try

        ' Close the input data reader...
        InputDataReader.Close()

        ' Update progress bar...
        ProgressStep = ProgressStep + 1
        ' Five steps give 20, 40, 60, 80 and 100 percent, which fits the progress bar's 0 to 100
        ' range.
        PercentProgress = CInt(ProgressStep / TotalSteps * 100)
        BackgroundRun.ReportProgress(PercentProgress)


        '(1) WRITE SELECTED DATA TO TEMPORARY DATA FILE...

        ' Assign file name and location for R input data file...
        DescriptiveStats_RDataFile = DendroTools_RWorkingDirectory & "\DescriptiveStats_RData.txt"

        ' Open the file...
        FileOpen(1, DescriptiveStats_RDataFile, OpenMode.Output)

        ' Print the header...
        For VariableColumn = 1 To InputVariables
            ' Starts at 1, so the year column is left out of the R data file; only the variables
            ' are written.
            If VariableColumn = 1 Then
                LocalString = LocalDataVariables(VariableColumn)
            Else
                LocalString = LocalString & ControlChars.Tab & LocalDataVariables(VariableColumn)
            End If
        Next
        PrintLine(1, LocalString)

        ' Print the data for the analysis range...
        Dim StoredRows As Integer = DataRow
        DataRow = 0
        ' Writes one line per stored row, taking stored rows in the order they were
        ' read.
        For LineItem = 1 To StoredRows
            For VariableColumn = 1 To InputVariables
                If VariableColumn = 1 Then
                    LocalString = CStr(LocalData(DataRow, VariableColumn))
                Else
                    LocalString = LocalString & ControlChars.Tab & CStr(LocalData(DataRow, VariableColumn))
                End If
            Next
            PrintLine(1, LocalString)
            DataRow = DataRow + 1
        Next

        ' Close the file...
        FileClose(1)


        '(2) INITIALIZE FILES AND SCRIPTS NEEDED TO RUN THE R SCRIPT...

        ' Update progress bar...
        ProgressStep = ProgressStep + 1
        PercentProgress = CInt(ProgressStep / TotalSteps * 100)
        BackgroundRun.ReportProgress(PercentProgress)

        ' Assign the location of the disection R script file...
        DescriptiveStats_RScriptFile = DendroTools_Directory & "\DescriptiveStats.R"

        ' Open the file...
        TestStreamReader = New System.IO.StreamReader(DescriptiveStats_RScriptFile)

        ' Assign file name and location for the R run script...
        DescriptiveStats_RRunScript = DendroTools_RWorkingDirectory & "\DescriptiveStats_RRunScript.R"

        ' Create the R run script...
        FileOpen(1, DescriptiveStats_RRunScript, OpenMode.Output)
        ' Copies the script line by line into the R working directory, and that copy is what
        ' Rscript runs.
        Do While TestStreamReader.Peek <> -1
            LocalString = TestStreamReader.ReadLine()
            PrintLine(1, LocalString)
        Loop
        ' Close the R script file...
        TestStreamReader.Close()
        ' Close R run script...
        FileClose(1)


        ' Update progress bar...
        ProgressStep = ProgressStep + 1
        PercentProgress = CInt(ProgressStep / TotalSteps * 100)
        BackgroundRun.ReportProgress(PercentProgress)


        ' (3) RUN R PROGRAM...

        ' Start R
        Dim WriteProcess As Process

        WriteProcess = New Process()

        With WriteProcess.StartInfo
            .FileName = RScriptLocation
            .WorkingDirectory = DendroTools_RWorkingDirectory
            ' The script path is quoted so that a working directory containing spaces still
            ' arrives as one argument.
            .Arguments = """" & DescriptiveStats_RRunScript & """"
            .UseShellExecute = False
            .RedirectStandardOutput = False
            .CreateNoWindow = True
        End With

        ' Start the process...
        WriteProcess.Start()

        ' Wait until R is done before proceeding...
        WriteProcess.WaitForExit()
        ' WaitForExit above must come first, because the R output file read in step 4 exists only
        ' after R finishes.
        WriteProcess.Dispose()


        ' Update progress bar...
        ProgressStep = ProgressStep + 1
        PercentProgress = CInt(ProgressStep / TotalSteps * 100)
        BackgroundRun.ReportProgress(PercentProgress)


        '(4) Process and save results...
        Try
            'Create empty output data file...
            FileOpen(1, OutputData, OpenMode.Output)
            PrintLine(1, OutputDataHeader)
            PrintLine(1, "")
        Catch ex As Exception
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            DescriptiveStats_Exception = 1
            Exit Sub
        End Try

        ' These lines fall outside the Try, so they rely on the open above having succeeded.
        PrintLine(1, "Analysis Start Year:" & ControlChars.Tab & InputDataStartYear)
        PrintLine(1, "Analysis End Year:" & ControlChars.Tab & InputDataEndYear)

        Try

            DescriptiveStats_ROutput = DendroTools_RWorkingDirectory & "\DescriptiveStats_ROut.txt"
            TestStreamReader = New System.IO.StreamReader(DescriptiveStats_ROutput)

            ' Skip past two junk lines (these include the function call and a blank line)...
            HeaderLine = TestStreamReader.ReadLine
            HeaderLine = TestStreamReader.ReadLine

            ' Load and store the calculated statistics...
            For VariableColumn = 1 To InputVariables
                ' Each variable consumes 13 lines of R output in this fixed order: name, minimum,
                ' 25th percentile, mean, median, 75th percentile, maximum, standard deviation,
                ' variance, skewness, kurtosis, W statistic, p-value. Reordering the reads without
                ' changing the R output mislabels every value.
                Dim Pvalue As Double

                PrintLine(1, "-----")

                HeaderLine = TestStreamReader.ReadLine
                PrintLine(1, "Variable:" & ControlChars.Tab & HeaderLine)

                ' Load and print minimum value...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                ' Only the value rounded to two decimals reaches the output file.
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Minimum:" & ControlChars.Tab & LocalVariable)

                ' Load and print 25% percentile...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "25th Pct:" & ControlChars.Tab & LocalVariable)

                ' Load and print mean...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Mean:" & ControlChars.Tab & ControlChars.Tab & LocalVariable)

                ' Load and print median...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Median:" & ControlChars.Tab & ControlChars.Tab & LocalVariable)

                ' Load and print 75% percentile...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "75th Pct:" & ControlChars.Tab & LocalVariable)

                ' Load and print maximum value...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Maximum:" & ControlChars.Tab & LocalVariable)

                ' Load and print standard deviation...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Std Dev:" & ControlChars.Tab & LocalVariable)

                ' Load and print variance...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Variance:" & ControlChars.Tab & LocalVariable)

                ' Load and print skewness...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Skewness:" & ControlChars.Tab & LocalVariable)

                ' Load and print kurtosis...
                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)
                PrintLine(1, "Kurtosis:" & ControlChars.Tab & LocalVariable)

                ' Load and print normality test results...
                PrintLine(1, "Shapiro-Wilk Normality Test:")

                HeaderLine = TestStreamReader.ReadLine
                LocalVariable = CDbl(HeaderLine)
                LocalVariable = System.Math.Round(LocalVariable, 2)

                HeaderLine = TestStreamReader.ReadLine
                Pvalue = CDbl(HeaderLine)
                ' p is rounded to 4 places, so any p below 0.00005 becomes 0. For example, 0.00003
                ' prints as "p < 0.0001".
                Pvalue = System.Math.Round(Pvalue, 4)

                If Pvalue = 0 Then
                    PrintLine(1, ControlChars.Tab & "Statistic:  " & LocalVariable & ", p < 0.0001")
                Else
                    PrintLine(1, ControlChars.Tab & "Statistic:  " & LocalVariable & ", p = " & Pvalue)
                End If

            Next

            ' Close file...
            TestStreamReader.Close()

        Catch ex As Exception
            MsgBox("Error reading output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            DescriptiveStats_Exception = 1
            TestStreamReader.Close()
            FileClose(1)
            Exit Sub
        End Try

        ' Close file...
        FileClose(1)

        ' Update progress bar...
        ProgressStep = ProgressStep + 1
        PercentProgress = CInt(ProgressStep / TotalSteps * 100)
        BackgroundRun.ReportProgress(PercentProgress)


        ' Delete temporary R files...
        File.Delete(DescriptiveStats_RDataFile)
        File.Delete(DescriptiveStats_RRunScript)
        File.Delete(DescriptiveStats_ROutput)
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started it, so the progress bar can be set
    ''' directly here.
    ''' </summary>
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' This method is called when the backgroundworker reports an event progress update...

        ' Update status bar...
        RunProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' This method is called when the backgroundWorker signals completion of processing.

        ' Check for error if successful condition...
        If e.Error IsNot Nothing Then
            DescriptiveStats_Exception = 1
        End If
        Select Case DescriptiveStats_Exception
            ' DoWork sets 1 on each failure path it catches, so 0 means the output file was fully
            ' written.
            Case 0
                ' Update status bar...
                StatusLabel.Text = "Status:  Run Completed Successfully"

                ' Load results to screen for viewing...
                Dim TestStreamReader As System.IO.StreamReader
                ' Skips the header line and the blank line written first, so the screen shows
                ' results from "Analysis Start Year" onward.
                TestStreamReader = New System.IO.StreamReader(OutputData)
                TestStreamReader.ReadLine()
                TestStreamReader.ReadLine()
                OutputStatistics.Text = TestStreamReader.ReadLine
                Do While TestStreamReader.Peek <> -1
                    OutputStatistics.Text = OutputStatistics.Text & vbNewLine & TestStreamReader.ReadLine
                Loop
                TestStreamReader.Close()

                OutputStatistics.Focus()
                OutputStatistics.SelectionLength = 0

            Case 1
                ' Update status bar...
                StatusLabel.Text = "Status:  Run Failed"
        End Select

        ' Reset progress bar...
        RunButton.Enabled = True
        RunProgress.Value = 0
    End Sub

#End Region

End Class
