<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCAFigScores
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
        Dim ChartArea As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PCAFigScores))
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.PageSetupButton = New System.Windows.Forms.Button()
        Me.CopyBitmapButton = New System.Windows.Forms.Button()
        Me.AddGrid = New System.Windows.Forms.CheckBox()
        Me.FigureDataLabel = New System.Windows.Forms.Label()
        Me.PCSelect = New System.Windows.Forms.ComboBox()
        Me.ScoresPlot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.AddPoints = New System.Windows.Forms.CheckBox()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.ScoresPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(694, 658)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(120, 27)
        Me.PrintButton.TabIndex = 7
        Me.PrintButton.Text = "Print..."
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        Me.SaveAsButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAsButton.Location = New System.Drawing.Point(694, 625)
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.Size = New System.Drawing.Size(120, 27)
        Me.SaveAsButton.TabIndex = 5
        Me.SaveAsButton.Text = "Save As..."
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'PageSetupButton
        '
        Me.PageSetupButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageSetupButton.Location = New System.Drawing.Point(568, 658)
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.Size = New System.Drawing.Size(120, 27)
        Me.PageSetupButton.TabIndex = 6
        Me.PageSetupButton.Text = "Page Setup..."
        Me.PageSetupButton.UseVisualStyleBackColor = True
        '
        'CopyBitmapButton
        '
        Me.CopyBitmapButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmapButton.Location = New System.Drawing.Point(568, 625)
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
        Me.AddGrid.Location = New System.Drawing.Point(16, 662)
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
        Me.FigureDataLabel.Location = New System.Drawing.Point(13, 628)
        Me.FigureDataLabel.Name = "FigureDataLabel"
        Me.FigureDataLabel.Size = New System.Drawing.Size(100, 16)
        Me.FigureDataLabel.TabIndex = 12
        Me.FigureDataLabel.Text = "Displayed Data:"
        '
        'PCSelect
        '
        Me.PCSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCSelect.FormattingEnabled = True
        Me.PCSelect.Location = New System.Drawing.Point(119, 625)
        Me.PCSelect.Name = "PCSelect"
        Me.PCSelect.Size = New System.Drawing.Size(104, 24)
        Me.PCSelect.TabIndex = 1
        '
        'ScoresPlot
        '
        ChartArea.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea.AxisX.IsLabelAutoFit = False
        ChartArea.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea.AxisX.LineWidth = 2
        ChartArea.AxisX.MajorGrid.Enabled = False
        ChartArea.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea.AxisX.MajorTickMark.LineWidth = 2
        ChartArea.AxisX.MajorTickMark.Size = 2.0!
        ChartArea.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea.AxisX.Title = "Year"
        ChartArea.AxisX.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea.AxisY.IsLabelAutoFit = False
        ChartArea.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea.AxisY.LineWidth = 2
        ChartArea.AxisY.MajorGrid.Enabled = False
        ChartArea.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea.AxisY.MajorTickMark.LineWidth = 2
        ChartArea.AxisY.MajorTickMark.Size = 2.0!
        ChartArea.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea.AxisY.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea.CursorX.IsUserEnabled = True
        ChartArea.CursorX.IsUserSelectionEnabled = True
        ChartArea.CursorY.IsUserEnabled = True
        ChartArea.CursorY.IsUserSelectionEnabled = True
        ChartArea.Name = "MainChart"
        Me.ScoresPlot.ChartAreas.Add(ChartArea)
        Me.ScoresPlot.Location = New System.Drawing.Point(13, 10)
        Me.ScoresPlot.Name = "ScoresPlot"
        Series.BorderWidth = 2
        Series.ChartArea = "MainChart"
        Series.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series.Color = System.Drawing.Color.DarkRed
        Series.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series.MarkerSize = 7
        Series.Name = "MainSeries"
        Me.ScoresPlot.Series.Add(Series)
        Me.ScoresPlot.Size = New System.Drawing.Size(800, 600)
        Me.ScoresPlot.TabIndex = 9
        Title.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title.Name = "MainTitle"
        Me.ScoresPlot.Titles.Add(Title)
        '
        'AddPoints
        '
        Me.AddPoints.AutoSize = True
        Me.AddPoints.BackColor = System.Drawing.Color.Transparent
        Me.AddPoints.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddPoints.ForeColor = System.Drawing.Color.White
        Me.AddPoints.Location = New System.Drawing.Point(193, 662)
        Me.AddPoints.Name = "AddPoints"
        Me.AddPoints.Size = New System.Drawing.Size(111, 20)
        Me.AddPoints.TabIndex = 3
        Me.AddPoints.Text = "Display Points"
        Me.AddPoints.UseVisualStyleBackColor = False
        '
        'PCAFigScores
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
        Me.Controls.Add(Me.PCSelect)
        Me.Controls.Add(Me.ScoresPlot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "pca.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PCAFigScores"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Principal Component Scores"
        CType(Me.ScoresPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsButton As System.Windows.Forms.Button
    Friend WithEvents PageSetupButton As System.Windows.Forms.Button
    Friend WithEvents CopyBitmapButton As System.Windows.Forms.Button
    Friend WithEvents AddGrid As System.Windows.Forms.CheckBox
    Friend WithEvents FigureDataLabel As System.Windows.Forms.Label
    Friend WithEvents PCSelect As System.Windows.Forms.ComboBox
    Friend WithEvents ScoresPlot As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents AddPoints As System.Windows.Forms.CheckBox
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
