Imports DendroTools

''' <summary>The Dataset menu's jobs that need no R, and Return Time, each run through its form.</summary>
Public Class DatasetTests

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
            Assert.Equal("Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Min" & vbTab & "Max" & vbTab & "Precip" & vbTab & "Snow" & vbTab & "SnowDepth", Lines(0))
            Assert.Equal("2000" & vbTab & "1" & vbTab & "1" & vbTab & "-5" & vbTab & "10" & vbTab & "25.4" & vbTab & "100" & vbTab & "254", Lines(1))
            Assert.Equal(1 + 31 + 29, Lines.Length)

            Form.TempMean.Checked = True
            Form.TempDegF.Checked = True
            Form.PrecipInches.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = Output(Run.Path("daily.txt"))
            Assert.Equal("2000" & vbTab & "1" & vbTab & "1" & vbTab & "36.5" & vbTab & "1" & vbTab & "3.94" & vbTab & "10", Lines(1))
            Assert.Equal("2000" & vbTab & "1" & vbTab & "31" & vbTab & "-99", String.Join(vbTab, Lines(31).Split(vbTab).Take(4)))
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
            Assert.Equal(1 + 24, Lines.Length)
            Assert.Equal({"1950" & vbTab & "1" & vbTab & "-5.2", "1950" & vbTab & "2" & vbTab & "10.5"}, Lines.Skip(1).Take(2))
            Assert.Equal("1950" & vbTab & "12" & vbTab & "-99", Lines(12))
            Assert.Equal("1951" & vbTab & "1" & vbTab & "1", Lines(13))

            Form.PrecipData.Checked = True
            Form.OutputUnits3.Checked = True
            Run.Choose(Form.InputFileBrowse, Run.Data("ghcnm_prcp.dat"))
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Lines = Output(Run.Path("monthly.txt"))
            Assert.Equal({"Year" & vbTab & "Month" & vbTab & "Precip", "1950" & vbTab & "1" & vbTab & "25.4", "1950" & vbTab & "2" & vbTab & "0", "1950" & vbTab & "3" & vbTab & "-99", "1950" & vbTab & "4" & vbTab & "10"}, Lines.Take(5))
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
            Assert.Equal({"Year" & vbTab & "Month" & vbTab & "Temp", "1950" & vbTab & "1" & vbTab & "12.3", "1950" & vbTab & "2" & vbTab & "-99", "1950" & vbTab & "3" & vbTab & "5"}, Lines.Take(4))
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
            Assert.Equal("Status:  Run Completed Successfully...Number of Gaps = 2", Run.Run(Form))
            Assert.Equal({"1950" & vbTab & "1" & vbTab & "2" & vbTab & "2.5", "1950" & vbTab & "1" & vbTab & "3" & vbTab & "-99", "1950" & vbTab & "1" & vbTab & "4" & vbTab & "-99", "1950" & vbTab & "1" & vbTab & "5" & vbTab & "3.5"}, Output(Run.Path("filled.txt")).Skip(2).Take(4))

            Form.Format2.Checked = True
            Run.Choose(Form.InputFileBrowse, Run.Data("gap_monthly.txt"))
            Assert.Equal("Status:  Run Completed Successfully...Number of Gaps = 2", Run.Run(Form))
            Assert.Equal({"1950" & vbTab & "11" & vbTab & "1", "1950" & vbTab & "12" & vbTab & "-99", "1951" & vbTab & "1" & vbTab & "-99", "1951" & vbTab & "2" & vbTab & "4"}, Output(Run.Path("filled.txt")).Skip(1).Take(4))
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
            Assert.Equal("1950" & vbTab & "12" & vbTab & "12", Lines(12))
            Assert.Equal("1951" & vbTab & "3" & vbTab & "30", Lines(15))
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
            For Each Month As CheckBox In {Form.CheckNov, Form.CheckDec, Form.CheckJan}
                Month.Checked = True
            Next
            Form.Total.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Assert.Equal({"Year" & vbTab & "Month" & vbTab & "Precip" & vbTab & "Flags", "1950" & vbTab & "11" & vbTab & "465" & vbTab & "0", "1950" & vbTab & "12" & vbTab & "465" & vbTab & "1", "1951" & vbTab & "1" & vbTab & "496" & vbTab & "0"}, Output(Run.Path("totals.txt")))

            Form.Average.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Assert.Equal({"1950" & vbTab & "11" & vbTab & "15.5" & vbTab & "0", "1950" & vbTab & "12" & vbTab & "15.5" & vbTab & "1", "1951" & vbTab & "1" & vbTab & "16" & vbTab & "0"}, Output(Run.Path("totals.txt")).Skip(1))

            Form.Format2.Checked = True
            Form.ComputeRange.Checked = True
            Form.StartMonth.SelectedIndex = 6
            Form.EndMonth.SelectedIndex = 8
            Run.Choose(Form.InputFileBrowse, Run.Data("monthly.txt"))
            Form.DataColumn.Text = "3"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Assert.Equal({"Year" & vbTab & "Temp" & vbTab & "Flags", "1950" & vbTab & "7" & vbTab & "0", "1951" & vbTab & "19" & vbTab & "0"}, Output(Run.Path("totals.txt")))

            Form.Total.Checked = True
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Assert.Equal({"1950" & vbTab & "21" & vbTab & "0", "1951" & vbTab & "57" & vbTab & "0"}, Output(Run.Path("totals.txt")).Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub ReturnTimeWritesIntervalAndProbabilitiesAndOpensItsFigure()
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
            Assert.Equal("Return Interval:" & vbTab & vbTab & "10 years", Lines(4))
            Assert.Equal("Probability In Any Year:" & vbTab & "0.1", Lines(5))
            Assert.Equal({"1" & vbTab & "0.1", "2" & vbTab & "0.19", "3" & vbTab & "0.271"}, Lines.Skip(8))

            Dim Figure As ReturnTimeFig = Application.OpenForms.OfType(Of ReturnTimeFig).Single()
            Run.Choose(Figure.SaveAsButton, Run.Path("return.bmp"))
            Using Saved As New Drawing.Bitmap(Run.Path("return.bmp"))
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
            Form.RunButton.PerformClick()
            Assert.Equal("Required output header information missing.", Form.EntryError.GetError(Form.OutputHeader))
            Assert.False(File.Exists(Run.Path("columns.txt")))
        End Using
    End Sub

End Class
