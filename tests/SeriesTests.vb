' Runs five R-backed analyses through their forms, each fed a file from tests/data that holds a
' planted signal, and checks exact lines of the output files. Run.Run clicks Run and waits for a
' Completed or Failed status. Some figure windows are already open at that point, and others open
' from a Plot button; each figure is saved as PNG. Several tests then overwrite an output file
' with junk and change a figure's selection, to check that the redraw error reaches a message box.
' Epochs prepares the Superposed Epoch form for two tests.
Imports DendroTools

''' <summary>Double mass, running correlations, superposed epochs, correlation functions and splines,
''' each run through its form with R, and the figure windows that draw their results.</summary>
Public Class SeriesTests

    <Fact>
    Public Sub DoubleMassFindsAPlantedBreakpointAndPlotsIt()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As DoubleMass = Run.Open(Of DoubleMass)(Run.Window.DoubleMassAnalysisToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("doublemass.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("mass.txt"))
            Form.StartRow.Text = "1"
            Form.Variable1Column.Text = "2"
            Form.Variable2Column.Text = "3"
            Form.AnalysisStartYear.Text = "1901"
            Form.AnalysisEndYear.Text = "1940"
            Form.OutputHeader.Text = "Mass"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            ' The neighbour follows the gauge until 1920 and doubles it from 1921.
            Dim Lines As String() = File.ReadAllLines(Run.Path("mass.txt"))
            ' The sixth line reports exactly one breakpoint, and the 1921 row is the only one
            ' marked with an asterisk.
            Assert.Equal(Tabbed("Detected Breakpoints:", 1), Lines(5))
            Assert.Equal({"1921"}, Lines.Where(Function(Line) Line.EndsWith("*")).Select(Function(Line) Line.Split(vbTab)(0)))
            Assert.Equal(Tabbed("Year", "Cumulative Gauge", "Cumulative Neighbour", "Breakpoint"), Lines(7))
            ' The third row after the header is 1902, with cumulative sums 22 and 21.84 and a
            ' single space where no breakpoint star is set.
            Assert.Equal(Tabbed(1902, 22, 21.84, " "), Lines(9))
            ' This figure is open after the run without any plot click.
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, Run.SaveFigure(Application.OpenForms.OfType(Of DoubleMassFig).Single()))
        End Using
    End Sub

    <Fact>
    Public Sub RunningCorrelationsOverAFiveYearWindow()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As RunningCorr = Run.Open(Of RunningCorr)(Run.Window.ComputeRunningCorrelationsToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("rings.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("running.txt"))
            Form.StartRow.Text = "1"
            Form.StartYear.Text = "1951"
            Form.EndYear.Text = "1962"
            ' A 5-year window over the 12 years 1951-1962 gives 12 - 5 + 1 = 8 rows, the first
            ' labelled with its centre year 1953.
            Form.WindowSize.Text = "5"
            Form.OutputHeader.Text = "Running"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            ' 1951-1955 of A and B: r = -0.9057, p = 0.0343; the critical r for 5 years is 0.8783.
            Dim Lines As String() = File.ReadAllLines(Run.Path("running.txt"))
            ' The header must match exactly, including the spaces padding P-Value; the rows start
            ' right after it.
            Dim Rows As String() = Lines.Skip(Array.IndexOf(Lines, Tabbed("Year", "Corr", "P-Value   ", "95% Confidence")) + 1).ToArray()
            Assert.Equal(Tabbed(1953, -0.9057, "p = 0.0343", 0.8783), Rows(0))
            Assert.Equal(8, Rows.Length)
            Form.PlotButton.PerformClick()
            Run.Pump()
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, Run.SaveFigure(Application.OpenForms.OfType(Of RunningCorrFig).Single()))
        End Using
    End Sub

    ''' <summary>Opens Superposed Epoch Analysis from the started program and fills it for epoch.txt.</summary>
    Private Shared Function Epochs(ByVal Run As Driver, ParamArray events As String()) As SuperposedEpoch
        Run.Start()
        Dim Form As SuperposedEpoch = Run.Open(Of SuperposedEpoch)(Run.Window.SuperposedEpochAnalysisToolStripMenuItem)
        Run.Choose(Form.InputFileBrowse, Run.Data("epoch.txt"))
        Run.Choose(Form.OutputFileBrowse, Run.Path("epoch-out.txt"))
        Form.StartRow.Text = "1"
        Form.AnalysisStartYear.Text = "1901"
        Form.AnalysisEndYear.Text = "1960"
        Form.EventYears.Lines = events
        Form.OutputHeader.Text = "Epochs"
        Return Form
    End Function

    <Fact>
    Public Sub SuperposedEpochFindsThePlantedDrop()
        Using Run As Driver = Driver.WithR()
            ' Events come every 15 years, so with lag 2 the windows run from 1908-1912 to
            ' 1953-1957, all inside 1901-1960.
            Dim Form As SuperposedEpoch = Epochs(Run, "1910", "1925", "1940", "1955")
            Form.LagYears.Text = "2"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Lines As String() = File.ReadAllLines(Run.Path("epoch-out.txt"))
            Dim Rows As String() = Lines.Skip(Array.IndexOf(Lines, Tabbed("Year", "P-Value")) + 1).ToArray()
            ' A lag of 2 gives five rows, from t-2 to t+2.
            Assert.Equal({"t-2", "t-1", "t", "t+1", "t+2"}, Rows.Select(Function(Row) Row.Split(vbTab)(0)))
            Assert.Equal(Tabbed("t", "p < 0.001"), Rows(2))
            ' Every row except t holds text of the form p = value, and the number after the equals
            ' sign must exceed 0.05.
            Assert.All(Rows.Where(Function(Row) Not Row.StartsWith("t" & vbTab)), Sub(Row) Assert.True(CDbl(Row.Split("=")(1)) > 0.05, Row))
        End Using
    End Sub

    <Fact>
    Public Sub CorrelationFunctionFindsTheJuneSignal()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As CorrFunction = Run.Open(Of CorrFunction)(Run.Window.CorrelationFunctionAnalysisToolStripMenuItem)
            Run.Choose(Form.PredictorInputFileBrowse, Run.Data("rings.txt"))
            Run.Choose(Form.PredictandInputFileBrowse, Run.Data("climate.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("function.txt"))
            Form.PredictorStartRow.Text = "1"
            Form.PredictandStartRow.Text = "1"
            ' One predictor column, A, is correlated against the monthly climate file.
            Form.InputVariables.Text = "1"
            Form.AnalysisStartYear.Text = "1951"
            Form.AnalysisEndYear.Text = "1962"
            Form.OutputHeader.Text = "Function"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            ' June of year t is 2A + 1, so r = 1; the critical r for 12 years is 0.5760, for the 11
            ' years of the previous-year block 0.6021.
            Dim Lines As String() = File.ReadAllLines(Run.Path("function.txt"))
            Assert.Equal(Tabbed("Variable:", "A"), Lines(5))
            ' Only the label and the critical r of this row are fixed; its other two fields are
            ' copied from the line itself.
            Assert.Equal(Tabbed("Jan (t-1)", Lines(8).Split(vbTab)(1), Lines(8).Split(vbTab)(2), 0.6021), Lines(8))
            Assert.Equal(Tabbed("Jun (t) ", 1, "p < 0.0001", 0.576), Lines(8 + 12 + 5))
            ' March of year t gives p = 0.28865002, which rounds up only from more than 7 digits.
            Assert.Equal("p = 0.2887", Lines(8 + 12 + 2).Split(vbTab)(2))
            ' Unlike the double mass figure, this one opens only from the Plot button.
            Form.Button_Plot.PerformClick()
            Run.Pump()
            Dim Figure As CorrFunctionFig = Application.OpenForms.OfType(Of CorrFunctionFig).Single()
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, Run.SaveFigure(Figure))
            ' A redraw from an output file that no longer reads is reported.
            File.WriteAllLines(Run.Path("function.txt"), Enumerable.Repeat("x", 6))
            ' Clearing the selection makes the figure redraw from the now unreadable file.
            Figure.VariableSelect.SelectedIndex = -1
            Assert.Contains(Run.Messages, Function(Message) Message.StartsWith("Unable to read the output data file."))
        End Using
    End Sub

    <Fact>
    Public Sub SplineHalvesAWaveOfItsOwnLength()
        Using Run As Driver = Driver.WithR()
            Run.Start()
            Dim Form As Spline = Run.Open(Of Spline)(Run.Window.ComputeSplineToolStripMenuItem)
            Run.Choose(Form.InputFileBrowse, Run.Data("sine.txt"))
            Run.Choose(Form.OutputFileBrowse, Run.Path("spline.txt"))
            Form.StartRow.Text = "1"
            Form.Column.Text = "2"
            Form.NYearSplines.Lines = {"20", "200"}
            Form.OutputHeader.Text = "Spline"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            ' A 20-year spline keeps half of a 20-year wave; a 200-year spline keeps almost none.
            Dim Rows = File.ReadAllLines(Run.Path("spline.txt")).Skip(5).Select(Function(Line) Line.Split(vbTab)).Where(Function(Row) CInt(Row(0)) > 1700 AndAlso CInt(Row(0)) < 1900).ToArray()
            ' Among the years 1701-1899 kept above, column 2, the 20-year spline, must peak at 0.5
            ' to two decimals. Column 3, the 200-year spline, must stay below 0.01 in size.
            Assert.Equal(0.5, Rows.Max(Function(Row) CDbl(Row(2))), 2)
            Assert.True(Rows.Max(Function(Row) Math.Abs(CDbl(Row(3)))) < 0.01)
            ' The spline figure is already open after the run.
            Dim Figure As SplineFig = Application.OpenForms.OfType(Of SplineFig).Single()
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, Run.SaveFigure(Figure))
            File.WriteAllLines(Run.Path("spline.txt"), Enumerable.Repeat("x", 6))
            ' Choosing the second spline rereads the overwritten file and records the failure.
            Figure.SplineSelect.SelectedIndex = 1
            Assert.Contains(Run.Messages, Function(Message) Message.StartsWith("Unable to read the output data file."))
        End Using
    End Sub

    <Fact>
    Public Sub EventYearBeforeTheAnalysisIsRefused()
        Using Run As Driver = Driver.WithR()
            Dim Form As SuperposedEpoch = Epochs(Run, "1890", "1925")
            ' Clicked directly and followed by a short pump, rather than through Run.Run, which
            ' waits for a Completed or Failed status.
            Form.RunButton.PerformClick()
            Run.Pump()
            ' 1890 falls before the analysis start of 1901, so the form's only message names that
            ' year and no output file is written.
            Assert.Contains("The event year, 1890, occurs before the analysis start year.", Run.Messages.Single())
            Assert.False(File.Exists(Run.Path("epoch-out.txt")))
        End Using
    End Sub

End Class
