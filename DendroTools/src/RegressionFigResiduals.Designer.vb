<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegressionFigResiduals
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegressionFigResiduals))
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.PageSetupButton = New System.Windows.Forms.Button()
        Me.CopyBitmapButton = New System.Windows.Forms.Button()
        Me.AddGrid = New System.Windows.Forms.CheckBox()
        Me.DisplayedDataLabel = New System.Windows.Forms.Label()
        Me.DataSelectXYhat = New System.Windows.Forms.ComboBox()
        Me.ResidualPlot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.DataSelectObsRes = New System.Windows.Forms.ComboBox()
        Me.DisplayedDataVs = New System.Windows.Forms.Label()
        Me.ReplotButton = New System.Windows.Forms.Button()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.ResidualPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(694, 657)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(120, 27)
        Me.PrintButton.TabIndex = 8
        Me.PrintButton.Text = "Print..."
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        Me.SaveAsButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAsButton.Location = New System.Drawing.Point(694, 624)
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.Size = New System.Drawing.Size(120, 27)
        Me.SaveAsButton.TabIndex = 6
        Me.SaveAsButton.Text = "Save As..."
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'PageSetupButton
        '
        Me.PageSetupButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageSetupButton.Location = New System.Drawing.Point(568, 657)
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.Size = New System.Drawing.Size(120, 27)
        Me.PageSetupButton.TabIndex = 7
        Me.PageSetupButton.Text = "Page Setup..."
        Me.PageSetupButton.UseVisualStyleBackColor = True
        '
        'CopyBitmapButton
        '
        Me.CopyBitmapButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmapButton.Location = New System.Drawing.Point(568, 624)
        Me.CopyBitmapButton.Name = "CopyBitmapButton"
        Me.CopyBitmapButton.Size = New System.Drawing.Size(120, 27)
        Me.CopyBitmapButton.TabIndex = 5
        Me.CopyBitmapButton.Text = "Copy as Bitmap"
        Me.CopyBitmapButton.UseVisualStyleBackColor = True
        '
        'AddGrid
        '
        Me.AddGrid.AutoSize = True
        Me.AddGrid.BackColor = System.Drawing.Color.Transparent
        Me.AddGrid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddGrid.ForeColor = System.Drawing.Color.White
        Me.AddGrid.Location = New System.Drawing.Point(142, 661)
        Me.AddGrid.Name = "AddGrid"
        Me.AddGrid.Size = New System.Drawing.Size(171, 20)
        Me.AddGrid.TabIndex = 4
        Me.AddGrid.Text = "Display Background Grid"
        Me.AddGrid.UseVisualStyleBackColor = False
        '
        'DisplayedDataLabel
        '
        Me.DisplayedDataLabel.AutoSize = True
        Me.DisplayedDataLabel.BackColor = System.Drawing.Color.Transparent
        Me.DisplayedDataLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayedDataLabel.ForeColor = System.Drawing.Color.White
        Me.DisplayedDataLabel.Location = New System.Drawing.Point(13, 627)
        Me.DisplayedDataLabel.Name = "DisplayedDataLabel"
        Me.DisplayedDataLabel.Size = New System.Drawing.Size(100, 16)
        Me.DisplayedDataLabel.TabIndex = 29
        Me.DisplayedDataLabel.Text = "Displayed Data:"
        '
        'DataSelectXYhat
        '
        Me.DataSelectXYhat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataSelectXYhat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataSelectXYhat.FormattingEnabled = True
        Me.DataSelectXYhat.Location = New System.Drawing.Point(119, 624)
        Me.DataSelectXYhat.Name = "DataSelectXYhat"
        Me.DataSelectXYhat.Size = New System.Drawing.Size(178, 24)
        Me.DataSelectXYhat.TabIndex = 1
        '
        'ResidualPlot
        '
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LineWidth = 2
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisX.MajorTickMark.LineWidth = 2
        ChartArea1.AxisX.MajorTickMark.Size = 2.0!
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LineWidth = 2
        ChartArea1.AxisY.MajorGrid.Enabled = False
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisY.MajorTickMark.LineWidth = 2
        ChartArea1.AxisY.MajorTickMark.Size = 2.0!
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.CursorX.IsUserEnabled = True
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.IsUserEnabled = True
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.Name = "MainChart"
        Me.ResidualPlot.ChartAreas.Add(ChartArea1)
        Me.ResidualPlot.Location = New System.Drawing.Point(13, 9)
        Me.ResidualPlot.Name = "ResidualPlot"
        Series1.BorderWidth = 2
        Series1.ChartArea = "MainChart"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.DarkRed
        Series1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.LegendText = "Reconstructed"
        Series1.MarkerSize = 7
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "ResidualSeries"
        Series2.BorderWidth = 2
        Series2.ChartArea = "MainChart"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Black
        Series2.LegendText = "Reconstructed Mean"
        Series2.Name = "ZeroLine"
        Me.ResidualPlot.Series.Add(Series1)
        Me.ResidualPlot.Series.Add(Series2)
        Me.ResidualPlot.Size = New System.Drawing.Size(800, 600)
        Me.ResidualPlot.TabIndex = 28
        Title1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "MainTitle"
        Me.ResidualPlot.Titles.Add(Title1)
        '
        'DataSelectObsRes
        '
        Me.DataSelectObsRes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataSelectObsRes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataSelectObsRes.FormattingEnabled = True
        Me.DataSelectObsRes.Location = New System.Drawing.Point(330, 624)
        Me.DataSelectObsRes.Name = "DataSelectObsRes"
        Me.DataSelectObsRes.Size = New System.Drawing.Size(178, 24)
        Me.DataSelectObsRes.TabIndex = 2
        '
        'DisplayedDataVs
        '
        Me.DisplayedDataVs.AutoSize = True
        Me.DisplayedDataVs.BackColor = System.Drawing.Color.Transparent
        Me.DisplayedDataVs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayedDataVs.ForeColor = System.Drawing.Color.White
        Me.DisplayedDataVs.Location = New System.Drawing.Point(303, 627)
        Me.DisplayedDataVs.Name = "DisplayedDataVs"
        Me.DisplayedDataVs.Size = New System.Drawing.Size(24, 16)
        Me.DisplayedDataVs.TabIndex = 31
        Me.DisplayedDataVs.Text = "vs."
        '
        'ReplotButton
        '
        Me.ReplotButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReplotButton.Location = New System.Drawing.Point(16, 657)
        Me.ReplotButton.Name = "ReplotButton"
        Me.ReplotButton.Size = New System.Drawing.Size(120, 27)
        Me.ReplotButton.TabIndex = 3
        Me.ReplotButton.Text = "Replot"
        Me.ReplotButton.UseVisualStyleBackColor = True
        '
        'RegressionFigResiduals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(826, 692)
        Me.Controls.Add(Me.ReplotButton)
        Me.Controls.Add(Me.DisplayedDataVs)
        Me.Controls.Add(Me.DataSelectObsRes)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.PageSetupButton)
        Me.Controls.Add(Me.CopyBitmapButton)
        Me.Controls.Add(Me.AddGrid)
        Me.Controls.Add(Me.DisplayedDataLabel)
        Me.Controls.Add(Me.DataSelectXYhat)
        Me.Controls.Add(Me.ResidualPlot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.DendroToolsHelp.SetHelpKeyword(Me, "regression.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegressionFigResiduals"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regression Model Residual Analysis"
        CType(Me.ResidualPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsButton As System.Windows.Forms.Button
    Friend WithEvents PageSetupButton As System.Windows.Forms.Button
    Friend WithEvents CopyBitmapButton As System.Windows.Forms.Button
    Friend WithEvents AddGrid As System.Windows.Forms.CheckBox
    Friend WithEvents DisplayedDataLabel As System.Windows.Forms.Label
    Friend WithEvents DataSelectXYhat As System.Windows.Forms.ComboBox
    Friend WithEvents ResidualPlot As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DataSelectObsRes As System.Windows.Forms.ComboBox
    Friend WithEvents DisplayedDataVs As System.Windows.Forms.Label
    Friend WithEvents ReplotButton As System.Windows.Forms.Button
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
