<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoubleMassFig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DoubleMassFig))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.DoubleMassPlot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.PageSetupButton = New System.Windows.Forms.Button()
        Me.CopyBitmapButton = New System.Windows.Forms.Button()
        Me.AddGrid = New System.Windows.Forms.CheckBox()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.DoubleMassPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DoubleMassPlot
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
        Me.DoubleMassPlot.ChartAreas.Add(ChartArea1)
        Me.DoubleMassPlot.Location = New System.Drawing.Point(12, 12)
        Me.DoubleMassPlot.Name = "DoubleMassPlot"
        Series1.BorderWidth = 2
        Series1.ChartArea = "MainChart"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.DarkRed
        Series1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.MarkerColor = System.Drawing.Color.DarkBlue
        Series1.MarkerSize = 7
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "MainSeries"
        Series2.ChartArea = "MainChart"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.MarkerBorderColor = System.Drawing.Color.Black
        Series2.MarkerColor = System.Drawing.Color.Red
        Series2.MarkerSize = 15
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star6
        Series2.Name = "BreakSeries"
        Me.DoubleMassPlot.Series.Add(Series1)
        Me.DoubleMassPlot.Series.Add(Series2)
        Me.DoubleMassPlot.Size = New System.Drawing.Size(800, 600)
        Me.DoubleMassPlot.TabIndex = 17
        Title1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "MainTitle"
        Me.DoubleMassPlot.Titles.Add(Title1)
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(693, 660)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(120, 27)
        Me.PrintButton.TabIndex = 5
        Me.PrintButton.Text = "Print..."
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        Me.SaveAsButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAsButton.Location = New System.Drawing.Point(693, 627)
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.Size = New System.Drawing.Size(120, 27)
        Me.SaveAsButton.TabIndex = 3
        Me.SaveAsButton.Text = "Save As..."
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'PageSetupButton
        '
        Me.PageSetupButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageSetupButton.Location = New System.Drawing.Point(567, 660)
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.Size = New System.Drawing.Size(120, 27)
        Me.PageSetupButton.TabIndex = 4
        Me.PageSetupButton.Text = "Page Setup..."
        Me.PageSetupButton.UseVisualStyleBackColor = True
        '
        'CopyBitmapButton
        '
        Me.CopyBitmapButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmapButton.Location = New System.Drawing.Point(567, 627)
        Me.CopyBitmapButton.Name = "CopyBitmapButton"
        Me.CopyBitmapButton.Size = New System.Drawing.Size(120, 27)
        Me.CopyBitmapButton.TabIndex = 2
        Me.CopyBitmapButton.Text = "Copy as Bitmap"
        Me.CopyBitmapButton.UseVisualStyleBackColor = True
        '
        'AddGrid
        '
        Me.AddGrid.AutoSize = True
        Me.AddGrid.BackColor = System.Drawing.Color.Transparent
        Me.AddGrid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddGrid.ForeColor = System.Drawing.Color.White
        Me.AddGrid.Location = New System.Drawing.Point(15, 664)
        Me.AddGrid.Name = "AddGrid"
        Me.AddGrid.Size = New System.Drawing.Size(171, 20)
        Me.AddGrid.TabIndex = 1
        Me.AddGrid.Text = "Display Background Grid"
        Me.AddGrid.UseVisualStyleBackColor = False
        '
        'DoubleMassFig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(825, 698)
        Me.Controls.Add(Me.DoubleMassPlot)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.PageSetupButton)
        Me.Controls.Add(Me.CopyBitmapButton)
        Me.Controls.Add(Me.AddGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "doublemass.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DoubleMassFig"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Double Mass Plot"
        CType(Me.DoubleMassPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DoubleMassPlot As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsButton As System.Windows.Forms.Button
    Friend WithEvents PageSetupButton As System.Windows.Forms.Button
    Friend WithEvents CopyBitmapButton As System.Windows.Forms.Button
    Friend WithEvents AddGrid As System.Windows.Forms.CheckBox
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
