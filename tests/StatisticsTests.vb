' Drives each statistics form end to end: a Driver starts the main window, the form is opened from
' its menu item, Run.Choose supplies the input and output paths, the text boxes are filled and
' Run.Run returns the status text. The output file is then read, and chosen lines are compared
' with values worked by hand from the summary's data. Most tests rerun one form with a single
' field changed and reuse line positions found in the first output, so the output layout must stay
' fixed between runs.
Imports DendroTools

''' <summary>
''' The jobs that run an R template, each through its form with R behind stubs/Rscript, on
''' tests/data/rings.txt: A = 3 1 4 1 5 9 2 6 5 3 5 8, B = 2 7 1 8 2 8 1 8 2 8 4 5,
''' C = 1 4 1 4 2 1 3 5 6 2 3 7 for 1951-1962.
''' </summary>
Public Class StatisticsTests

    <Fact>
    Public Sub AdjustedLatewoodByLeastSquaresAndByRobustLine()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As ComputeAdjLW = Run.Open(Of ComputeAdjLW)(Run.Window.ComputeAdjustedLatewoodToolStripMenuItem)
            Run.Choose(Form.EarlywoodInputFileBrowse, Run.Data("earlywood.txt"))
            Run.Choose(Form.LatewoodInputFileBrowse, Run.Data("latewood.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("adjusted.txt"))
            Form.EarlywoodStartRow.Text = "1"
            Form.LatewoodStartRow.Text = "1"
            Form.OutputHeader.Text = "Adjusted"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            ' Least squares: LW = 4.238208 + 0.102594 EW, r = 0.0998 (p = 0.7576).
            Dim Lines As String() = File.ReadAllLines(Run.Path("adjusted.txt"))
            Assert.Equal("Earlywood and Latewood Correlation:  0.0998, p = 0.7576", Lines(2))
            Assert.Equal({Tabbed(1951, -2.509434), Tabbed(1952, 2.726415)}, Lines.Skip(5).Take(2))
            ' Five lines come before the data, then one row per year from 1951 to 1962: 5 + 12.
            Assert.Equal(5 + 12, Lines.Length)

            ' Theil-Sen: the median pairwise slope 0.125, intercept 3.6875.
            Form.Robust.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = File.ReadAllLines(Run.Path("adjusted.txt"))
            ' Rows 5 and 16 hold 1951 and 1962.
            Assert.Equal({Tabbed(1951, -2.0625), Tabbed(1962, 0.3125)}, {Lines(5), Lines(16)})

            ' Latewood that skips 1956 has the same first and last years but would pair its
            ' values with the wrong earlywood years.
            File.WriteAllLines(Run.Path("latewood.txt"), File.ReadAllLines(Run.Path("latewood.txt")).Where(Function(Line) Not Line.StartsWith("1956")))
            ' Dropping 1956 leaves eleven latewood years against twelve earlywood years, so the
            ' run stops with a message.
            Assert.Equal("Status:  Run Failed", Run.Run(Form))
            Assert.Contains("different numbers of years", Run.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ContingencyTablesByMedianAndByQuartiles()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As ContingencyTable = Run.Open(Of ContingencyTable)(Run.Window.ContingencyTableAnalysisToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("rings.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("table.txt"))
            Form.StartRow.Text = "1"
            Form.Variable1Column.Text = "2"
            Form.Variable2Column.Text = "3"
            Form.AnalysisStartYear.Text = "1951"
            Form.AnalysisEndYear.Text = "1962"
            Form.OutputHeader.Text = "Table"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = File.ReadAllLines(Run.Path("table.txt"))
            ' A and B both have median 4.5, splitting each into six years at or below and six
            ' above; every cross cell then holds 3 (A low with B low in 1951, 1953 and 1957), so
            ' observed equals expected, both tables show this row, and p = 1.
            Assert.Equal(2, Lines.Count(Function(Line) Line = Tabbed("<=50th", 3, 3)))
            Assert.Equal("Chi-Squared Test:" & vbTab & "p = 1", Lines.Last())

            ' Quartile classes of A (columns) against C (rows): chi-squared 46/3 on 9 degrees of
            ' freedom.
            Form.Variable2Column.Text = "4"
            Form.Table4x4.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = File.ReadAllLines(Run.Path("table.txt"))
            ' Both indexes are reused for the drydays output below.
            Dim Observed As Integer = Array.IndexOf(Lines, "Observed Frequencies:")
            ' Each column class of A holds three years, so each expected cell is the row total
            ' times 3 over 12: the <=25th row totals 3 and gives 0.75, and the <=50th row totals 4
            ' and gives 1.
            Assert.Equal({Tabbed("<=25th", 0, 2, 0, 1), Tabbed("<=50th", 1, 1, 2, 0), Tabbed("<=75th", 2, 0, 0, 0), Tabbed(" >75th", 0, 0, 1, 2)}, Lines.Skip(Observed + 2).Take(4))
            Dim Expected As Integer = Array.IndexOf(Lines, "Expected Frequencies:")
            Assert.Equal({Tabbed("<=25th", 0.75, 0.75, 0.75, 0.75), Tabbed("<=50th", 1, 1, 1, 1)}, Lines.Skip(Expected + 2).Take(2))
            Assert.Equal("Chi-Squared Test:" & vbTab & "p = 0.0822", Lines.Last())

            ' Dry days are 0 in eleven of sixteen years, so their first two quartiles are both 0:
            ' the <=50th class stays empty and the test runs over the three classes that hold values.
            Run.Choose(Form.InputFileBrowse, Run.Data("drydays.txt"))
            Form.Variable2Column.Text = "3"
            Form.AnalysisStartYear.Text = "1962"
            Form.AnalysisEndYear.Text = "1977"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = File.ReadAllLines(Run.Path("table.txt"))
            Assert.Equal({Tabbed("<=25th", 0, 3, 4, 4), Tabbed("<=50th", 0, 0, 0, 0), Tabbed("<=75th", 0, 1, 0, 0), Tabbed(" >75th", 4, 0, 0, 0)}, Lines.Skip(Observed + 2).Take(4))
            ' Expected + 3 skips the <=25th row; with four years in each column class over sixteen
            ' years, the single <=75th year gives 1 × 4 / 16 = 0.25 per cell, and the empty <=50th
            ' row gives 0.
            Assert.Equal({Tabbed("<=50th", 0, 0, 0, 0), Tabbed("<=75th", 0.25, 0.25, 0.25, 0.25)}, Lines.Skip(Expected + 3).Take(2))
            Assert.Equal("Chi-Squared Test:" & vbTab & "p = 0.0043", Lines.Last())
        End Using
    End Sub

    ''' <summary>Opens Correlation Matrices from the started program and fills it for A, B and C.</summary>
    Private Shared Function Matrix(ByVal Run As Driver) As CorrMatrix
        ' Starts the program itself, so callers pass a Driver that has not been started.
        Run.Start()
        Dim Form As CorrMatrix = Run.Open(Of CorrMatrix)(Run.Window.ComputeCorrelationMatrixToolStripMenuItem)
        Run.Choose(Form.InputFileBrowse, Run.Data("rings.txt"))
        Run.Choose(Form.OutputFileBrowse, Run.Path("matrix.txt"))
        Form.StartRow.Text = "1"
        Form.Variables.Text = "3"
        Form.StartYear.Text = "1951"
        Form.EndYear.Text = "1962"
        Form.OutputHeader.Text = "Matrix"
        Return Form
    End Function

    <Fact>
    Public Sub CorrelationMatricesOfThreeVariables()
        Using Run As Driver = Driver.WithR()
            Dim Form As CorrMatrix = Matrix(Run)
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = File.ReadAllLines(Run.Path("matrix.txt"))
            ' Block returns the two lines after a title: the column header and the row for A.
            Dim Block = Function(Title As String) Lines.Skip(Array.IndexOf(Lines, Title) + 2).Take(2).ToArray()
            ' A against B gives r = 0.0998 and p = 0.7576, the same figures as in the adjusted
            ' latewood test.
            Assert.Equal({Tabbed("Var", "A", "B", "C"), Tabbed("A", 1, 0.0998, 0.1431)}, Block("Pearson Correlations"))
            Assert.Equal(Tabbed("A", 0, 0.7576, 0.6574), Block("Pearson P-Values")(1))
            Assert.Equal(Tabbed("A", 1, 0.1416), String.Join(vbTab, Block("Spearman Correlations")(1).Split(vbTab).Take(3)))
            Assert.Equal(Tabbed("Var", "A", "B", "C"), Block("Kendall P-Values")(0))

            ' Years past the end of the data add no rows of zeros.
            Form.EndYear.Text = "1970"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = File.ReadAllLines(Run.Path("matrix.txt"))
            ' End year 1970 runs eight years past the data, yet A's Pearson row is unchanged.
            Assert.Equal(Tabbed("A", 1, 0.0998, 0.1431), Block("Pearson Correlations")(1))

            ' A year that is not a number is refused, not replaced by the last one read.
            File.Delete(Run.Path("matrix.txt"))
            ' With the old output deleted, a missing file and a re-enabled Run button show that
            ' the run was refused.
            Form.StartYear.Text = "1955x"
            Form.RunButton.PerformClick()
            Run.Pump()
            Assert.True(Form.RunButton.Enabled)
            Assert.False(File.Exists(Run.Path("matrix.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub DescriptiveStatisticsOfOneVariable()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As DescriptiveStats = Run.Open(Of DescriptiveStats)(Run.Window.DescriptiveStatisticsToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("rings.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("stats.txt"))
            Form.StartRow.Text = "1"
            Form.Variables.Text = "1"
            Form.StartYear.Text = "1951"
            Form.EndYear.Text = "1962"
            Form.OutputHeader.Text = "Stats"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = File.ReadAllLines(Run.Path("stats.txt"))
            Dim First As Integer = Array.IndexOf(Lines, Tabbed("Variable:", "A"))
            ' A sorted is 1 1 2 3 3 4 5 5 5 6 8 9: mean 52 / 12 = 4.33, median 4.5, the 25th
            ' percentile at position 1 + 11 × 0.25 = 3.75 gives 2 + 0.75 × (3 − 2) = 2.75, and the
            ' variance is (296 − 52² / 12) / 11 = 6.42.
            Assert.Equal({Tabbed("Minimum:", 1), Tabbed("25th Pct:", 2.75), Tabbed("Mean:", "", 4.33), Tabbed("Median:", "", 4.5), Tabbed("75th Pct:", 5.25), Tabbed("Maximum:", 9), Tabbed("Std Dev:", 2.53), Tabbed("Variance:", 6.42)}, Lines.Skip(First + 1).Take(8))

            ' Years past the end of the data add no zeros to the statistics.
            Form.EndYear.Text = "1970"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = File.ReadAllLines(Run.Path("stats.txt"))
            Assert.Equal({Tabbed("Minimum:", 1), Tabbed("25th Pct:", 2.75)}, Lines.Skip(First + 1).Take(2))
        End Using
    End Sub

    <Fact>
    Public Sub MissingRscriptIsReportedBeforeARun()
        ' Nada as the Rscript entry leaves R unset, so the run stops with a message before any
        ' output is written.
        Using Run As New Driver("Nada", "PNG")
            Dim Form As CorrMatrix = Matrix(Run)
            Form.RunButton.PerformClick()
            Run.Pump()
            Assert.Contains("has not been set", Run.Messages.Last())
            Assert.False(File.Exists(Run.Path("matrix.txt")))
        End Using
    End Sub

End Class
