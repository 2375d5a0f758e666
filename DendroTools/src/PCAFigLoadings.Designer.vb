<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCAFigLoadings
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
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PCAFigLoadings))
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.PageSetupButton = New System.Windows.Forms.Button()
        Me.CopyBitmapButton = New System.Windows.Forms.Button()
        Me.AddGrid = New System.Windows.Forms.CheckBox()
        Me.CompLabel = New System.Windows.Forms.Label()
        Me.PCSelect = New System.Windows.Forms.ComboBox()
        Me.LoadingsPlot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.LoadingsPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(694, 658)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(120, 27)
        Me.PrintButton.TabIndex = 6
        Me.PrintButton.Text = "Print..."
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        Me.SaveAsButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAsButton.Location = New System.Drawing.Point(694, 625)
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.Size = New System.Drawing.Size(120, 27)
        Me.SaveAsButton.TabIndex = 4
        Me.SaveAsButton.Text = "Save As..."
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'PageSetupButton
        '
        Me.PageSetupButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageSetupButton.Location = New System.Drawing.Point(568, 658)
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.Size = New System.Drawing.Size(120, 27)
        Me.PageSetupButton.TabIndex = 5
        Me.PageSetupButton.Text = "Page Setup..."
        Me.PageSetupButton.UseVisualStyleBackColor = True
        '
        'CopyBitmapButton
        '
        Me.CopyBitmapButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmapButton.Location = New System.Drawing.Point(568, 625)
        Me.CopyBitmapButton.Name = "CopyBitmapButton"
        Me.CopyBitmapButton.Size = New System.Drawing.Size(120, 27)
        Me.CopyBitmapButton.TabIndex = 3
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
        'CompLabel
        '
        Me.CompLabel.AutoSize = True
        Me.CompLabel.BackColor = System.Drawing.Color.Transparent
        Me.CompLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompLabel.ForeColor = System.Drawing.Color.White
        Me.CompLabel.Location = New System.Drawing.Point(13, 628)
        Me.CompLabel.Name = "CompLabel"
        Me.CompLabel.Size = New System.Drawing.Size(100, 16)
        Me.CompLabel.TabIndex = 12
        Me.CompLabel.Text = "Displayed Data:"
        '
        'PCSelect
        '
        Me.PCSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCSelect.FormattingEnabled = True
        Me.PCSelect.Location = New System.Drawing.Point(119, 625)
        Me.PCSelect.Name = "PCSelect"
        Me.PCSelect.Size = New System.Drawing.Size(92, 24)
        Me.PCSelect.TabIndex = 1
        '
        'LoadingsPlot
        '
        ChartArea7.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea7.AxisX.IsLabelAutoFit = False
        ChartArea7.AxisX.LabelStyle.Angle = -90
        ChartArea7.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisX.LineWidth = 2
        ChartArea7.AxisX.MajorGrid.Enabled = False
        ChartArea7.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea7.AxisX.MajorTickMark.LineWidth = 2
        ChartArea7.AxisX.MajorTickMark.Size = 2.0!
        ChartArea7.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea7.AxisX.Title = "Variable"
        ChartArea7.AxisX.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea7.AxisY.IsLabelAutoFit = False
        ChartArea7.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisY.LineWidth = 2
        ChartArea7.AxisY.MajorGrid.Enabled = False
        ChartArea7.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea7.AxisY.MajorTickMark.LineWidth = 2
        ChartArea7.AxisY.MajorTickMark.Size = 2.0!
        ChartArea7.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea7.AxisY.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.CursorX.IsUserEnabled = True
        ChartArea7.CursorX.IsUserSelectionEnabled = True
        ChartArea7.CursorY.IsUserEnabled = True
        ChartArea7.CursorY.IsUserSelectionEnabled = True
        ChartArea7.Name = "MainChart"
        Me.LoadingsPlot.ChartAreas.Add(ChartArea7)
        Me.LoadingsPlot.Location = New System.Drawing.Point(13, 10)
        Me.LoadingsPlot.Name = "LoadingsPlot"
        Series7.BorderWidth = 2
        Series7.ChartArea = "MainChart"
        Series7.Color = System.Drawing.Color.DarkRed
        Series7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series7.MarkerSize = 7
        Series7.Name = "MainSeries"
        Me.LoadingsPlot.Series.Add(Series7)
        Me.LoadingsPlot.Size = New System.Drawing.Size(800, 600)
        Me.LoadingsPlot.TabIndex = 9
        Title7.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title7.Name = "MainTitle"
        Me.LoadingsPlot.Titles.Add(Title7)
        '
        'PCAFigLoadings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(826, 693)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.PageSetupButton)
        Me.Controls.Add(Me.CopyBitmapButton)
        Me.Controls.Add(Me.AddGrid)
        Me.Controls.Add(Me.CompLabel)
        Me.Controls.Add(Me.PCSelect)
        Me.Controls.Add(Me.LoadingsPlot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "pca.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PCAFigLoadings"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Principal Component Loadings"
        CType(Me.LoadingsPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsButton As System.Windows.Forms.Button
    Friend WithEvents PageSetupButton As System.Windows.Forms.Button
    Friend WithEvents CopyBitmapButton As System.Windows.Forms.Button
    Friend WithEvents AddGrid As System.Windows.Forms.CheckBox
    Friend WithEvents CompLabel As System.Windows.Forms.Label
    Friend WithEvents PCSelect As System.Windows.Forms.ComboBox
    Friend WithEvents LoadingsPlot As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
