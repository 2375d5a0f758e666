<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCAFigEigen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PCAFigEigen))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.EigenPlot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.FigureData = New System.Windows.Forms.ComboBox()
        Me.FigureDataLabel = New System.Windows.Forms.Label()
        Me.InvertYAxis = New System.Windows.Forms.CheckBox()
        Me.AddGrid = New System.Windows.Forms.CheckBox()
        Me.CopyBitmapButton = New System.Windows.Forms.Button()
        Me.PageSetupButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.AddPoints = New System.Windows.Forms.CheckBox()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.EigenPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EigenPlot
        '
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LineWidth = 2
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisX.MajorTickMark.LineWidth = 2
        ChartArea1.AxisX.MajorTickMark.Size = 2.0!
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisX.Title = "Component"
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
        Me.EigenPlot.ChartAreas.Add(ChartArea1)
        Me.EigenPlot.Location = New System.Drawing.Point(12, 12)
        Me.EigenPlot.Name = "EigenPlot"
        Series1.BorderWidth = 2
        Series1.ChartArea = "MainChart"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.DarkRed
        Series1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.MarkerSize = 7
        Series1.Name = "MainSeries"
        Me.EigenPlot.Series.Add(Series1)
        Me.EigenPlot.Size = New System.Drawing.Size(800, 600)
        Me.EigenPlot.TabIndex = 0
        Title1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "MainTitle"
        Me.EigenPlot.Titles.Add(Title1)
        '
        'FigureData
        '
        Me.FigureData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FigureData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FigureData.FormattingEnabled = True
        Me.FigureData.Items.AddRange(New Object() {"Eigenvalues", "Proportional Variance", "Cumulative Variance"})
        Me.FigureData.Location = New System.Drawing.Point(118, 627)
        Me.FigureData.Name = "FigureData"
        Me.FigureData.Size = New System.Drawing.Size(267, 24)
        Me.FigureData.TabIndex = 1
        '
        'FigureDataLabel
        '
        Me.FigureDataLabel.AutoSize = True
        Me.FigureDataLabel.BackColor = System.Drawing.Color.Transparent
        Me.FigureDataLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FigureDataLabel.ForeColor = System.Drawing.Color.White
        Me.FigureDataLabel.Location = New System.Drawing.Point(12, 630)
        Me.FigureDataLabel.Name = "FigureDataLabel"
        Me.FigureDataLabel.Size = New System.Drawing.Size(100, 16)
        Me.FigureDataLabel.TabIndex = 2
        Me.FigureDataLabel.Text = "Displayed Data:"
        '
        'InvertYAxis
        '
        Me.InvertYAxis.AutoSize = True
        Me.InvertYAxis.BackColor = System.Drawing.Color.Transparent
        Me.InvertYAxis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvertYAxis.ForeColor = System.Drawing.Color.White
        Me.InvertYAxis.Location = New System.Drawing.Point(15, 664)
        Me.InvertYAxis.Name = "InvertYAxis"
        Me.InvertYAxis.Size = New System.Drawing.Size(99, 20)
        Me.InvertYAxis.TabIndex = 2
        Me.InvertYAxis.Text = "Invert Y-Axis"
        Me.InvertYAxis.UseVisualStyleBackColor = False
        '
        'AddGrid
        '
        Me.AddGrid.AutoSize = True
        Me.AddGrid.BackColor = System.Drawing.Color.Transparent
        Me.AddGrid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddGrid.ForeColor = System.Drawing.Color.White
        Me.AddGrid.Location = New System.Drawing.Point(120, 664)
        Me.AddGrid.Name = "AddGrid"
        Me.AddGrid.Size = New System.Drawing.Size(171, 20)
        Me.AddGrid.TabIndex = 3
        Me.AddGrid.Text = "Display Background Grid"
        Me.AddGrid.UseVisualStyleBackColor = False
        '
        'CopyBitmapButton
        '
        Me.CopyBitmapButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmapButton.Location = New System.Drawing.Point(565, 627)
        Me.CopyBitmapButton.Name = "CopyBitmapButton"
        Me.CopyBitmapButton.Size = New System.Drawing.Size(120, 27)
        Me.CopyBitmapButton.TabIndex = 5
        Me.CopyBitmapButton.Text = "Copy as Bitmap"
        Me.CopyBitmapButton.UseVisualStyleBackColor = True
        '
        'PageSetupButton
        '
        Me.PageSetupButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageSetupButton.Location = New System.Drawing.Point(565, 660)
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.Size = New System.Drawing.Size(120, 27)
        Me.PageSetupButton.TabIndex = 7
        Me.PageSetupButton.Text = "Page Setup..."
        Me.PageSetupButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        Me.SaveAsButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAsButton.Location = New System.Drawing.Point(691, 627)
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.Size = New System.Drawing.Size(120, 27)
        Me.SaveAsButton.TabIndex = 6
        Me.SaveAsButton.Text = "Save As..."
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(691, 660)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(120, 27)
        Me.PrintButton.TabIndex = 8
        Me.PrintButton.Text = "Print..."
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'AddPoints
        '
        Me.AddPoints.AutoSize = True
        Me.AddPoints.BackColor = System.Drawing.Color.Transparent
        Me.AddPoints.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddPoints.ForeColor = System.Drawing.Color.White
        Me.AddPoints.Location = New System.Drawing.Point(297, 664)
        Me.AddPoints.Name = "AddPoints"
        Me.AddPoints.Size = New System.Drawing.Size(111, 20)
        Me.AddPoints.TabIndex = 4
        Me.AddPoints.Text = "Display Points"
        Me.AddPoints.UseVisualStyleBackColor = False
        '
        'PCAFigEigen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(826, 695)
        Me.Controls.Add(Me.AddPoints)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.PageSetupButton)
        Me.Controls.Add(Me.CopyBitmapButton)
        Me.Controls.Add(Me.AddGrid)
        Me.Controls.Add(Me.InvertYAxis)
        Me.Controls.Add(Me.FigureDataLabel)
        Me.Controls.Add(Me.FigureData)
        Me.Controls.Add(Me.EigenPlot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "pca.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PCAFigEigen"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importance of Components"
        CType(Me.EigenPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EigenPlot As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents FigureData As System.Windows.Forms.ComboBox
    Friend WithEvents FigureDataLabel As System.Windows.Forms.Label
    Friend WithEvents InvertYAxis As CheckBox
    Friend WithEvents AddGrid As CheckBox
    Friend WithEvents CopyBitmapButton As Button
    Friend WithEvents PageSetupButton As Button
    Friend WithEvents SaveAsButton As Button
    Friend WithEvents PrintButton As Button
    Friend WithEvents AddPoints As CheckBox
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
