' Fits regression models of Flow on X1-X3 through the Regression form, calibrating on 1901-1940
' and verifying on 1941-1960. It checks the statistics, reconstruction, residuals and
' whitened-variable files written beside the chosen output. Model fills the form without running
' it, so each test can change options first. Estimate pulls a number out of the statistics text.
' The expected values follow the planted relation: a coefficient near 2 for X1 and an intercept
' near 3.
Imports DendroTools

''' <summary>Regression Modeling through its form, on tests/data/predictors.txt (X1, X2, X3 for
''' 1901-1960) and predictand.txt, where Flow = 2 X1 + 3 plus a little noise.</summary>
Public Class RegressionTests

    ''' <summary>
    ''' Leaves Run unclicked; callers change screening, prewhitening or the variable count and then
    ''' call Run.Run.
    ''' </summary>
    Private Shared Function Model(ByVal Run As Driver) As Regression
        Run.Start()
        Dim Form As Regression = Run.Open(Of Regression)(Run.Window.RegressionModelingToolStripMenuItem)
        Run.Choose(Form.PredictorInputFileBrowse, Run.Data("predictors.txt"))
        Run.Choose(Form.PredictandInputFileBrowse, Run.Data("predictand.txt"))
        ' The output goes to a folder whose name holds a dot.
        Directory.CreateDirectory(Run.Path("results.2026"))
        ' The output dialog's answer points into the dotted folder, and the derived files are
        ' expected there under names built from model.
        Run.Choose(Form.OutputFileBrowse, Run.Path("results.2026/model.txt"))
        Form.PredictorStartRow.Text = "1"
        Form.PredictandStartRow.Text = "1"
        Form.InputVariables.Text = "3"
        Form.CalStartYear.Text = "1901"
        Form.CalEndYear.Text = "1940"
        Form.VerStartYear.Text = "1941"
        Form.VerEndYear.Text = "1960"
        Form.OutputHeader.Text = "Model"
        Return Form
    End Function

    ''' <summary>
    ''' Reads the line right after the heading and keeps the text between its first colon and the
    ''' next comma; for example a line "b: 2.01, 0.05" gives 2.01.
    ''' </summary>
    Private Shared Function Estimate(ByVal lines As String(), ByVal heading As String) As Double
        Dim Line As String = lines(Array.IndexOf(lines, heading) + 1)
        Return CDbl(Line.Split(":"c)(1).Split(","c)(0))
    End Function

    <Fact>
    Public Sub ScreeningStepwiseModelAndScalingFindThePlantedRelation()
        Using Run As Driver = Driver.WithR()
            Dim Form As Regression = Model(Run)
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Stats As String() = File.ReadAllLines(Run.Path("results.2026/model Statistics.txt"))
            ' X1 carries the planted signal, so its correlation with Flow starts at 0.99; X2
            ' passes the screen and X3 fails it.
            Assert.StartsWith("X1" & vbTab & "r = 0.99", Stats.Single(Function(Line) Line.StartsWith("X1" & vbTab)))
            Assert.EndsWith("Pass", Stats.Single(Function(Line) Line.StartsWith("X2" & vbTab)))
            Assert.EndsWith("Fail", Stats.Single(Function(Line) Line.StartsWith("X3" & vbTab)))
            Assert.Contains("Modeling Type:" & vbTab & vbTab & "Forward Stepwise", Stats)
            Assert.Equal(2, Estimate(Stats, "X1 Coefficient (X1):"), 1)
            ' Forward stepwise keeps only X1 in the model, even though X2 passed the screen.
            Assert.DoesNotContain(Stats, Function(Line) Line.StartsWith("X2 Coefficient"))
            Assert.Equal(3, Estimate(Stats, "Intercept Coefficient:"), 0)
            Assert.True(CDbl(Stats.Single(Function(Line) Line.StartsWith("Reduction of Error:")).Split(vbTab)(1)) > 0.9)
            Dim Recon As String() = File.ReadAllLines(Run.Path("results.2026/model.txt"))
            Assert.Equal(Tabbed("Year", "Flow Obs", "Flow Recon"), Recon(5))
            Dim First As String() = Recon(6).Split(vbTab)
            ' For the first year, observed and reconstructed Flow must agree when rounded to whole
            ' units.
            Assert.Equal(CDbl(First(1)), CDbl(First(2)), 0)
            ' After the two headers come a column line and one row for each of the 40 calibration
            ' years.
            Assert.Equal(1 + 40, File.ReadAllLines(Run.Path("results.2026/model Residuals.txt")).Length - 2)
            ' Both figures open from their buttons and must save as PNG, the format in
            ' settings.dat.
            Form.Button_Plot.PerformClick()
            Form.ResidualsButton.PerformClick()
            Run.Pump()
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, Run.SaveFigure(Application.OpenForms.OfType(Of RegressionFig).Single()))
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, Run.SaveFigure(Application.OpenForms.OfType(Of RegressionFigResiduals).Single()))
        End Using
    End Sub

    <Fact>
    Public Sub PrewhitenedModelIsRereddenedAndScaled()
        Using Run As Driver = Driver.WithR()
            Dim Form As Regression = Model(Run)
            Form.PredictorPrewhiten.Checked = True
            Form.PredictorPrewhitenStartYear.Text = "1901"
            Form.PredictorPrewhitenEndYear.Text = "1960"
            Form.PredictandPrewhiten.Checked = True
            Form.PredictandPrewhitenStartYear.Text = "1901"
            Form.PredictandPrewhitenEndYear.Text = "1960"
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Stats As String() = File.ReadAllLines(Run.Path("results.2026/model Statistics.txt"))
            Assert.Contains("Autoregressive Modeling of Variables", Stats)
            ' Each variable gets its own autoregressive section, in the order Flow, X1, X2, X3.
            Assert.Equal({"Flow", "X1", "X2", "X3"}, Stats.Where(Function(Line) Line.StartsWith("Variable:")).Select(Function(Line) Line.Split(vbTab)(1)))
            Assert.Contains("Regression Model Calibration -- Rereddened Data", Stats)
            Assert.Equal(1, Estimate(Stats, "Reconstruction Coefficient (X1):"), 1)
            ' The whitened file covers the whole prewhitening span: 60 years plus a column line
            ' after the two headers.
            Assert.Equal(1 + 60, File.ReadAllLines(Run.Path("results.2026/model Whitened Variables.txt")).Length - 2)
        End Using
    End Sub

    <Fact>
    Public Sub OnePredictorWithoutScreeningIsASimpleLinearModel()
        Using Run As Driver = Driver.WithR()
            Dim Form As Regression = Model(Run)
            ' With one input variable the model is fitted on X1 alone.
            Form.InputVariables.Text = "1"
            Form.PerformScreening.Checked = False
            ' A name without an extension, as the output dialog gives under All Files, keeps the
            ' dot in the folder's name.
            Regression_OutputData = Run.Path("results.2026/model")
            ' With that extensionless name, the statistics are written as model Statistics inside
            ' the dotted folder, which is the path read below.
            Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
            Dim Stats As String() = File.ReadAllLines(Run.Path("results.2026/model Statistics"))
            Assert.DoesNotContain("Screening of Predictors", Stats)
            Assert.Contains("Modeling Type:" & vbTab & vbTab & "Simple Linear", Stats)
            Assert.Equal(2, Estimate(Stats, "X1 Coefficient (X1):"), 1)
        End Using
    End Sub

    <Fact>
    Public Sub NoPredictorPassingTheScreenStopsTheRun()
        Using Run As Driver = Driver.WithR()
            Dim Form As Regression = Model(Run)
            ' A criterion of 0 lets no predictor pass, so the run ends with a failure status and a
            ' message box instead of a model.
            Form.ScreeningCriterion.Text = "0"
            Assert.Equal("Status:  No Predictors Passed...Run Failed", Run.Run(Form))
            Assert.Contains("No predictors passed the screening test.  Regression modeling cannot be peformed.", Run.Messages)
        End Using
    End Sub

End Class
