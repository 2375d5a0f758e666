' Runs principal components analysis on columns A and B of rings.txt for 1951-1962 through the PCA
' form. It checks the three files written beside pca.txt, the figure windows and their redraw
' errors. RunPca fills the form the same way for both tests apart from the rotation choice. Each
' test then reads the files after their two leading header lines.
Imports DendroTools

''' <summary>Principal components of A and B from tests/data/rings.txt, through the PCA form. Their
''' correlation is r = 0.0998, so the eigenvalues are 1 + r and 1 - r.</summary>
Public Class PcaTests

    ''' <summary>
    ''' Answers the input and output dialogs through the Driver's file queue, runs the form, and
    ''' fails unless the status line reports success.
    ''' </summary>
    Private Shared Function RunPca(ByVal Run As Driver, ByVal rotate As Boolean) As PCA
        Run.Start()
        Dim Form As PCA = Run.Open(Of PCA)(Run.Window.PrincipalComponentsAnalysisToolStripMenuItem)
        Run.Choose(Form.InputFileBrowse, Run.Data("rings.txt"))
        Run.Choose(Form.OutputFileBrowse, Run.Path("pca.txt"))
        Form.InputStartRow.Text = "1"
        Form.InputStartYear.Text = "1951"
        Form.InputEndYear.Text = "1962"
        Form.InputVariables.Text = "2"
        Form.RotationVarimax.Checked = rotate
        Form.NumberPCs.Text = "2"
        Form.OutputHeader.Text = "Components"
        Assert.Equal("Status:  Run Completed Successfully", Run.Run(Form))
        Return Form
    End Function

    <Fact>
    Public Sub UnrotatedComponentsAndTheirFigures()
        Using Run As Driver = Driver.WithR()
            Dim Form As PCA = RunPca(Run, False)
            ' With r = 0.0998 the eigenvalues are 1.0998 and 0.9002. Each divided by the total of
            ' 2 gives PropVar 0.5499 and 0.4501, and the cumulative share ends at 1.
            Assert.Equal({Tabbed("Comp", "Eigen", "PropVar", "CumVar"), Tabbed("PC1", 1.0998, 0.5499, 0.5499), Tabbed("PC2", 0.9002, 0.4501, 1)}, File.ReadAllLines(Run.Path("pca.txt")).Skip(2))
            Dim Loadings As String() = File.ReadAllLines(Run.Path("pca Loadings.txt")).Skip(2).ToArray()
            Assert.Equal(Tabbed("Var", "PC1", "PC2"), Loadings(0))
            ' For two standardized variables each loading is 1/√2 ≈ 0.7071; its sign may come out
            ' either way, hence the absolute value.
            Assert.Equal(0.7071, Math.Abs(CDbl(Loadings(1).Split(vbTab)(1))), 4)
            Dim Scores As String() = File.ReadAllLines(Run.Path("pca Scores.txt")).Skip(2).ToArray()
            Assert.Equal(Tabbed("Year", "PC1", "PC2"), Scores(0))
            Assert.Equal({"1951", "1962"}, {Scores(1).Split(vbTab)(0), Scores.Last().Split(vbTab)(0)})
            For Each Plot As Button In {Form.Button_Eigenvalues, Form.Button_Loadings, Form.Button_Scores}
                ' Each plot button sits on its own tab page, which is made current before the
                ' click.
                Form.TabbedResults.SelectedTab = Plot.Parent
                Plot.PerformClick()
                Run.Pump()
            Next
            For Each Figure As Form In {Application.OpenForms.OfType(Of PCAFigEigen).Single(), Application.OpenForms.OfType(Of PCAFigLoadings).Single(), Application.OpenForms.OfType(Of PCAFigScores).Single()}
                Assert.Equal(Drawing.Imaging.ImageFormat.Png, Run.SaveFigure(Figure))
            Next
            ' Choosing another component in figures whose files no longer read is reported twice.
            File.WriteAllLines(Run.Path("pca Loadings.txt"), Enumerable.Repeat("x", 6))
            File.WriteAllLines(Run.Path("pca Scores.txt"), Enumerable.Repeat("x", 6))
            ' Changing the selected component makes each figure reread its overwritten file, so
            ' each of the two figures adds one failure message.
            Application.OpenForms.OfType(Of PCAFigLoadings).Single().PCSelect.SelectedIndex = 1
            Application.OpenForms.OfType(Of PCAFigScores).Single().PCSelect.SelectedIndex = 1
            Assert.Equal(2, Run.Messages.Where(Function(Message) Message.StartsWith("Unable to read the output data file.")).Count())
        End Using
    End Sub

    <Fact>
    Public Sub VarimaxRotatedComponentsKeepTheTotalVariance()
        Using Run As Driver = Driver.WithR()
            RunPca(Run, True)
            Dim Rows As String()() = File.ReadAllLines(Run.Path("pca.txt")).Skip(3).Select(Function(Line) Line.Split(vbTab)).ToArray()
            Assert.Equal({"PC1", "PC2"}, Rows.Select(Function(Row) Row(0)))
            ' Rotation moves variance between the components but keeps the total at 2, the number
            ' of variables, so PC1's eigenvalue is still twice its proportion.
            Assert.Equal(2, Rows.Sum(Function(Row) CDbl(Row(1))), 2)
            Assert.Equal(1, CDbl(Rows(1)(3)), 4)
            Assert.Equal(CDbl(Rows(0)(2)) * 2, CDbl(Rows(0)(1)), 2)
            ' After the two headers come one column-heading line and the 12 years 1951-1962.
            Assert.Equal(1 + 12, File.ReadAllLines(Run.Path("pca Scores.txt")).Length - 2)
        End Using
    End Sub

End Class
