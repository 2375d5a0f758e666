' Runs the Dataset menu jobs and Return Time end to end against sample data files, one test per
' job. Each test builds a Driver, starts it, opens the form through its main-window menu item,
' picks the input and output files through the form's browse buttons, fills the entry fields and
' runs the form. It then checks the returned status text and the lines written to the output file.
' Several tests change options on the same open form and run it again, so entries set for an
' earlier run still hold for later ones.
Imports DendroTools

''' <summary>The Dataset menu's jobs that need no R, and Return Time, each run through its form.</summary>
Public Class DatasetTests

    ''' <summary>
    ''' Drops the first two lines of the written file, so index 0 of the result is the column header
    ''' row and the data rows start at index 1.
    ''' </summary>
    Private Shared Function Output(ByVal file As String) As String()
        Return IO.File.ReadAllLines(file).Skip(2).ToArray()
    End Function

    <Fact>
    Public Sub ExtractGhcnDailyMinMaxAndMeanInTheChosenUnits()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Dim Form As ExtractGHCNDaily = Run.Open(Of ExtractGHCNDaily)(Run.Window.ExtractGHCNDailyStationDataToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("ghcnd.dly"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("daily.txt"))
            Form.StartRow.Text = "1"
            Form.OutputHeader.Text = "Station"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = Output(Run.Path("daily.txt"))
            Assert.Equal(Tabbed("Year", "Month", "Day", "Min", "Max", "Precip", "Snow", "SnowDepth"), Lines(0))
            Assert.Equal(Tabbed("2000", "1", "1", "-5", "10", "25.4", "100", "254"), Lines(1))
            ' One header row plus the 31 days of January and the 29 days of February 2000, a leap
            ' year.
            Assert.Equal(1 + 31 + 29, Lines.Length)

            ' The same form is run a second time with these options added; the file choices, start
            ' row and header from the first run stay set.
            Form.TempMean.Checked = True
            Form.TempDegF.Checked = True
            Form.PrecipInches.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = Output(Run.Path("daily.txt"))
            ' This first row matches the raw row above: the mean of -5 and 10 is 2.5 °C, which is
            ' 36.5 °F, and 25.4, 100 and 254 divided by 25.4 give 1, 3.94 (rounded) and 10.
            Assert.Equal(Tabbed("2000", "1", "1", "36.5", "1", "3.94", "10"), Lines(1))
            ' Only the first four columns of the row for 31 January are compared; that day's value
            ' is -99, the same value the gap-fill test expects for filled days.
            Assert.Equal(Tabbed("2000", "1", "31", "-99"), String.Join(vbTab, Lines(31).Split(vbTab).Take(4)))
        End Using
    End Sub

    <Fact>
    Public Sub ExtractGhcnMonthlyTemperatureAndPrecipitation()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Dim Form As ExtractGHCNMonthly = Run.Open(Of ExtractGHCNMonthly)(Run.Window.ExtractGHCNMonthlyStationDataToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("ghcnm_temp.dat"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("monthly.txt"))
            Form.StartRow.Text = "1"
            Form.StationNumber.Text = "10160355000"
            Form.OutputHeader.Text = "Station"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = Output(Run.Path("monthly.txt"))
            ' One header row plus 24 months, 1950 and 1951, for the chosen station; December 1950
            ' comes out as -99.
            Assert.Equal(1 + 24, Lines.Length)
            Assert.Equal({Tabbed("1950", "1", "-5.2"), Tabbed("1950", "2", "10.5")}, Lines.Skip(1).Take(2))
            Assert.Equal(Tabbed("1950", "12", "-99"), Lines(12))
            Assert.Equal(Tabbed("1951", "1", "1"), Lines(13))

            ' The station number, header and output file from the first run stay set; only the
            ' data type, the units option and the input file change, and the data column header
            ' becomes Precip.
            Form.PrecipData.Checked = True
            Form.OutputUnits3.Checked = True
            Run.Choose(Form.InputFileBrowse, Run.Data("ghcnm_prcp.dat"))
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = Output(Run.Path("monthly.txt"))
            Assert.Equal({Tabbed("Year", "Month", "Precip"), Tabbed("1950", "1", "25.4"), Tabbed("1950", "2", "0"), Tabbed("1950", "3", "-99"), Tabbed("1950", "4", "10")}, Lines.Take(5))
        End Using
    End Sub

    <Fact>
    Public Sub ExtractUshcnMonthlyTemperature()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Dim Form As ExtractUSHCNMonthly = Run.Open(Of ExtractUSHCNMonthly)(Run.Window.ExtractUSHCNMonthlyStationDataToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("ushcn_temp.dat"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("ushcn.txt"))
            Form.StartRow.Text = "1"
            Form.OutputHeader.Text = "Station"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = Output(Run.Path("ushcn.txt"))
            Assert.Equal({Tabbed("Year", "Month", "Temp"), Tabbed("1950", "1", "12.3"), Tabbed("1950", "2", "-99"), Tabbed("1950", "3", "5")}, Lines.Take(4))
            Assert.Equal(1 + 24, Lines.Length)
        End Using
    End Sub

    <Fact>
    Public Sub GapCheckFillsMissingDaysAndMonths()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Dim Form As GapCheckFill = Run.Open(Of GapCheckFill)(Run.Window.GapCheckAndFillToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("gap_daily.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("filled.txt"))
            Form.StartRow.Text = "1"
            Form.DataColumns.Text = "1"
            Form.OutputHeader.Text = "Filled"
            ' The status reports 2 gaps, and days 3 and 4 of January 1950 come out as -99 between
            ' the given days 2 and 5; Skip(2) passes the header and the 1 January row.
            Assert.Equal("Status:  Run Completed Successfully...Number of Gaps = 2", Run.Run(Form))
            Assert.Equal({Tabbed("1950", "1", "2", "2.5"), Tabbed("1950", "1", "3", "-99"), Tabbed("1950", "1", "4", "-99"), Tabbed("1950", "1", "5", "3.5")}, Output(Run.Path("filled.txt")).Skip(2).Take(4))

            ' A day given twice is written twice and fills nothing.
            Dim Days As String() = File.ReadAllLines(Run.Data("gap_daily.txt"))
            File.WriteAllLines(Run.Path("twice.txt"), Days.Take(3).Concat(Days.Skip(2)))
            Run.Choose(Form.InputFileBrowse, Run.Path("twice.txt"))
            Assert.Equal("Status:  Run Completed Successfully...Number of Gaps = 2", Run.Run(Form))
            Assert.Equal({Tabbed("1950", "1", "2", "2.5"), Tabbed("1950", "1", "2", "2.5"), Tabbed("1950", "1", "3", "-99")}, Output(Run.Path("filled.txt")).Skip(2).Take(3))

            ' Format2 switches to the monthly layout; here Skip(1) passes only the header, and the
            ' two filled months, December 1950 and January 1951, run across the year end.
            Form.Format2.Checked = True
            Run.Choose(Form.InputFileBrowse, Run.Data("gap_monthly.txt"))
            Assert.Equal("Status:  Run Completed Successfully...Number of Gaps = 2", Run.Run(Form))
            Assert.Equal({Tabbed("1950", "11", "1"), Tabbed("1950", "12", "-99"), Tabbed("1951", "1", "-99"), Tabbed("1951", "2", "4")}, Output(Run.Path("filled.txt")).Skip(1).Take(4))
        End Using
    End Sub

    <Fact>
    Public Sub TransformMonthlyDataWritesOneRowPerMonth()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Dim Form As TransformMonth = Run.Open(Of TransformMonth)(Run.Window.TransformMonthlyDataToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("transform.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("columns.txt"))
            Form.StartRow.Text = "1"
            Form.OutputHeader.Text = "Columns"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = Output(Run.Path("columns.txt"))
            Assert.Equal(1 + 24, Lines.Length)
            Assert.Equal(Tabbed("1950", "12", "12"), Lines(12))
            Assert.Equal(Tabbed("1951", "3", "30"), Lines(15))
        End Using
    End Sub

    <Fact>
    Public Sub AveragesAndTotalsByMonthAndByRange()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Dim Form As ComputeAvgTotal = Run.Open(Of ComputeAvgTotal)(Run.Window.ComputeAveragesAndTotalsToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("daily.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("totals.txt"))
            Form.StartRow.Text = "1"
            Form.DataColumn.Text = "4"
            Form.OutputHeader.Text = "Totals"
            ' Only November, December and January are chosen, so one row comes out per chosen
            ' month, across the year end.
            For Each Month As CheckBox In {Form.CheckNov, Form.CheckDec, Form.CheckJan}
                Month.Checked = True
            Next
            Form.Total.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Assert.Equal({Tabbed("Year", "Month", "Precip", "Flags"), Tabbed("1950", "11", "465", "0"), Tabbed("1950", "12", "465", "1"), Tabbed("1951", "1", "496", "0")}, Output(Run.Path("totals.txt")))

            Form.Average.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            ' The averages match the totals: 465 / 30 = 15.5 for November and 496 / 31 = 16 for
            ' January, while December's 465 also averages to 15.5, so it is over 30 days, one
            ' fewer than December's 31, on the row with flag 1.
            Assert.Equal({Tabbed("1950", "11", "15.5", "0"), Tabbed("1950", "12", "15.5", "1"), Tabbed("1951", "1", "16", "0")}, Output(Run.Path("totals.txt")).Skip(1))

            Form.Format2.Checked = True
            Form.ComputeRange.Checked = True
            ' The months are picked by list index; the results show three months in the range each
            ' year, since each total is three times the average (21 = 3 × 7, 57 = 3 × 19).
            Form.StartMonth.SelectedIndex = 6
            Form.EndMonth.SelectedIndex = 8
            Run.Choose(Form.InputFileBrowse, Run.Data("monthly.txt"))
            Form.DataColumn.Text = "3"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Assert.Equal({Tabbed("Year", "Temp", "Flags"), Tabbed("1950", "7", "0"), Tabbed("1951", "19", "0")}, Output(Run.Path("totals.txt")))

            Form.Total.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Assert.Equal({Tabbed("1950", "21", "0"), Tabbed("1951", "57", "0")}, Output(Run.Path("totals.txt")).Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub ReturnTimeWritesIntervalAndProbabilitiesAndOpensItsFigure()
        ' Return Time runs through R, so this test is built with Driver.Rscript and BMP instead of
        ' "None" and PNG.
        Using Run As New Driver(Driver.Rscript, "BMP")
            Run.Start()
            Dim Form As ReturnTime = Run.Open(Of ReturnTime)(Run.Window.ReturnTimeAnalysisToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("annual.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("return.txt"))
            Form.StartRow.Text = "1"
            Form.DataColumn.Text = "2"
            Form.StartYearEntry.Text = "1901"
            Form.EndYearEntry.Text = "1999"
            Form.CriticalValueEntry.Text = "91"
            Form.NYearEntry.Text = "3"
            Form.OutputHeader.Text = "Floods"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = Output(Run.Path("return.txt"))
            ' 9 of the 99 years reach 91, so the interval is 100 / 9 years.
            Assert.Equal("Return Interval:" & vbTab & vbTab & "11.1 years", Lines(4))
            ' 0.09 matches 9 of the 99 years, 0.0909, to two places.
            Assert.Equal(Tabbed("Probability In Any Year:", "0.09"), Lines(5))
            ' The n-year rows follow 1 - (1 - 0.09)^n: 1 - 0.91^2 = 0.1719 and 1 - 0.91^3 =
            ' 0.246429, written as 0.2464; Skip(8) passes the lines above them.
            Assert.Equal({Tabbed("1", "0.09"), Tabbed("2", "0.1719"), Tabbed("3", "0.2464")}, Lines.Skip(8))

            ' Single fails unless the run left exactly one ReturnTimeFig open.
            Dim Figure As ReturnTimeFig = Application.OpenForms.OfType(Of ReturnTimeFig).Single()
            Run.Choose(Figure.SaveAsButton, Run.Path("return.bmp"))
            Using Saved As New Drawing.Bitmap(Run.Path("return.bmp"))
                ' The saved image is checked only by its size, which must equal the plot control's
                ' size.
                Assert.Equal(Figure.ProbPlot.Size, Saved.Size)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MissingOutputHeaderStopsTheRun()
        Using Run As New Driver("None", "PNG")
            Run.Start()
            Dim Form As TransformMonth = Run.Open(Of TransformMonth)(Run.Window.TransformMonthlyDataToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("transform.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("columns.txt"))
            Form.StartRow.Text = "1"
            ' The button is clicked directly rather than through Run.Run; the empty OutputHeader
            ' must leave its message on the form's error provider and no output file on disk.
            Form.RunButton.PerformClick()
            Assert.Equal("Required output header information missing.", Form.EntryError.GetError(Form.OutputHeader))
            Assert.False(File.Exists(Run.Path("columns.txt")))
        End Using
    End Sub

End Class
