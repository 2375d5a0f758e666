<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CorrFunctionFig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim YearDivider As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CorrFunctionFig))
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.PageSetupButton = New System.Windows.Forms.Button()
        Me.CopyBitmapButton = New System.Windows.Forms.Button()
        Me.AddGrid = New System.Windows.Forms.CheckBox()
        Me.FigureDataLabel = New System.Windows.Forms.Label()
        Me.VariableSelect = New System.Windows.Forms.ComboBox()
        Me.CorrelationPlot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.AddPoints = New System.Windows.Forms.CheckBox()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.CorrelationPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(694, 657)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(120, 27)
        Me.PrintButton.TabIndex = 7
        Me.PrintButton.Text = "Print..."
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        Me.SaveAsButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAsButton.Location = New System.Drawing.Point(694, 624)
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.Size = New System.Drawing.Size(120, 27)
        Me.SaveAsButton.TabIndex = 5
        Me.SaveAsButton.Text = "Save As..."
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'PageSetupButton
        '
        Me.PageSetupButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageSetupButton.Location = New System.Drawing.Point(568, 657)
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.Size = New System.Drawing.Size(120, 27)
        Me.PageSetupButton.TabIndex = 6
        Me.PageSetupButton.Text = "Page Setup..."
        Me.PageSetupButton.UseVisualStyleBackColor = True
        '
        'CopyBitmapButton
        '
        Me.CopyBitmapButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmapButton.Location = New System.Drawing.Point(568, 624)
        Me.CopyBitmapButton.Name = "CopyBitmapButton"
        Me.CopyBitmapButton.Size = New System.Drawing.Size(120, 27)
        Me.CopyBitmapButton.TabIndex = 4
        Me.CopyBitmapButton.Text = "Copy as Bitmap"
        Me.CopyBitmapButton.UseVisualStyleBackColor = True
        '
        'AddGrid
        '
        Me.AddGrid.AutoSize = True
        Me.AddGrid.BackColor = System.Drawing.Color.Transparent
        Me.AddGrid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddGrid.ForeColor = System.Drawing.Color.White
        Me.AddGrid.Location = New System.Drawing.Point(16, 661)
        Me.AddGrid.Name = "AddGrid"
        Me.AddGrid.Size = New System.Drawing.Size(171, 20)
        Me.AddGrid.TabIndex = 2
        Me.AddGrid.Text = "Display Background Grid"
        Me.AddGrid.UseVisualStyleBackColor = False
        '
        'FigureDataLabel
        '
        Me.FigureDataLabel.AutoSize = True
        Me.FigureDataLabel.BackColor = System.Drawing.Color.Transparent
        Me.FigureDataLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FigureDataLabel.ForeColor = System.Drawing.Color.White
        Me.FigureDataLabel.Location = New System.Drawing.Point(13, 627)
        Me.FigureDataLabel.Name = "FigureDataLabel"
        Me.FigureDataLabel.Size = New System.Drawing.Size(58, 16)
        Me.FigureDataLabel.TabIndex = 29
        Me.FigureDataLabel.Text = "Variable:"
        '
        'VariableSelect
        '
        Me.VariableSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VariableSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VariableSelect.FormattingEnabled = True
        Me.VariableSelect.Location = New System.Drawing.Point(77, 624)
        Me.VariableSelect.Name = "VariableSelect"
        Me.VariableSelect.Size = New System.Drawing.Size(246, 24)
        Me.VariableSelect.TabIndex = 1
        '
        'CorrelationPlot
        '
        YearDivider.ClipToChartArea = "MainChart"
        YearDivider.IsInfinitive = True
        YearDivider.LineColor = System.Drawing.Color.Gray
        YearDivider.LineWidth = 2
        YearDivider.Name = "YearDivider"
        Me.CorrelationPlot.Annotations.Add(YearDivider)
        ChartArea2.AxisX.Interval = 1.0R
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.LineWidth = 2
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea2.AxisX.MajorTickMark.LineWidth = 2
        ChartArea2.AxisX.MajorTickMark.Size = 2.0!
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea2.AxisX.Title = "Month (Year t-1) vs. Month (Year t)"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.LineWidth = 2
        ChartArea2.AxisY.MajorGrid.Enabled = False
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea2.AxisY.MajorTickMark.LineWidth = 2
        ChartArea2.AxisY.MajorTickMark.Size = 2.0!
        ChartArea2.AxisY.Maximum = 1.0R
        ChartArea2.AxisY.Minimum = -1.0R
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea2.AxisY.Title = "Correlation"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.CursorX.IsUserEnabled = True
        ChartArea2.CursorX.IsUserSelectionEnabled = True
        ChartArea2.CursorY.IsUserEnabled = True
        ChartArea2.CursorY.IsUserSelectionEnabled = True
        ChartArea2.Name = "MainChart"
        Me.CorrelationPlot.ChartAreas.Add(ChartArea2)
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.DockedToChartArea = "MainChart"
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsDockedInsideChartArea = False
        Legend2.IsTextAutoFit = False
        Legend2.Name = "MainLegend"
        Me.CorrelationPlot.Legends.Add(Legend2)
        Me.CorrelationPlot.Location = New System.Drawing.Point(13, 9)
        Me.CorrelationPlot.Name = "CorrelationPlot"
        Series5.BorderWidth = 2
        Series5.ChartArea = "MainChart"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.DarkRed
        Series5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series5.Legend = "MainLegend"
        Series5.LegendText = "Correlation"
        Series5.MarkerSize = 7
        Series5.Name = "MainSeries"
        Series6.BorderWidth = 2
        Series6.ChartArea = "MainChart"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Blue
        Series6.Legend = "MainLegend"
        Series6.LegendText = "p = 0.05"
        Series6.Name = "HighCriticalValue"
        Series7.BorderWidth = 2
        Series7.ChartArea = "MainChart"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Blue
        Series7.IsVisibleInLegend = False
        Series7.Legend = "MainLegend"
        Series7.Name = "LowCriticalValue"
        Series8.BorderWidth = 2
        Series8.ChartArea = "MainChart"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Black
        Series8.IsVisibleInLegend = False
        Series8.Legend = "MainLegend"
        Series8.Name = "ZeroLine"
        Me.CorrelationPlot.Series.Add(Series5)
        Me.CorrelationPlot.Series.Add(Series6)
        Me.CorrelationPlot.Series.Add(Series7)
        Me.CorrelationPlot.Series.Add(Series8)
        Me.CorrelationPlot.Size = New System.Drawing.Size(800, 600)
        Me.CorrelationPlot.TabIndex = 28
        Title2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "MainTitle"
        Me.CorrelationPlot.Titles.Add(Title2)
        '
        'AddPoints
        '
        Me.AddPoints.AutoSize = True
        Me.AddPoints.BackColor = System.Drawing.Color.Transparent
        Me.AddPoints.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddPoints.ForeColor = System.Drawing.Color.White
        Me.AddPoints.Location = New System.Drawing.Point(193, 661)
        Me.AddPoints.Name = "AddPoints"
        Me.AddPoints.Size = New System.Drawing.Size(111, 20)
        Me.AddPoints.TabIndex = 3
        Me.AddPoints.Text = "Display Points"
        Me.AddPoints.UseVisualStyleBackColor = False
        '
        'CorrFunctionFig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(826, 692)
        Me.Controls.Add(Me.AddPoints)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.PageSetupButton)
        Me.Controls.Add(Me.CopyBitmapButton)
        Me.Controls.Add(Me.AddGrid)
        Me.Controls.Add(Me.FigureDataLabel)
        Me.Controls.Add(Me.VariableSelect)
        Me.Controls.Add(Me.CorrelationPlot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "corrfunction.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CorrFunctionFig"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monthly Correlations"
        CType(Me.CorrelationPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsButton As System.Windows.Forms.Button
    Friend WithEvents PageSetupButton As System.Windows.Forms.Button
    Friend WithEvents CopyBitmapButton As System.Windows.Forms.Button
    Friend WithEvents AddGrid As System.Windows.Forms.CheckBox
    Friend WithEvents FigureDataLabel As System.Windows.Forms.Label
    Friend WithEvents VariableSelect As System.Windows.Forms.ComboBox
    Friend WithEvents CorrelationPlot As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents AddPoints As System.Windows.Forms.CheckBox
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
