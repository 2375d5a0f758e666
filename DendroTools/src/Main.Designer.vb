<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
		Me.MainMenu = New System.Windows.Forms.MenuStrip()
		Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DatasetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ComputeAdjustedLatewoodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.ExtractGHCNDailyStationDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ExtractGHCNMonthlyStationDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.GapCheckAndFillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TransformMonthlyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ComputeAveragesAndTotalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ContingencyTableAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DescriptiveStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DoubleMassAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ComputeCorrelationMatrixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ComputeRunningCorrelationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.CorrelationFunctionAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PrincipalComponentsAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.RegressionModelingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SuperposedEpochAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TimeSeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ComputeSplineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ReturnTimeAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.UsersGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.AboutDendroToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
		Me.MainMenu.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu
		'
		Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.DatasetToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.TimeSeriesToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
		Me.MainMenu.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu.MdiWindowListItem = Me.WindowToolStripMenuItem
		Me.MainMenu.Name = "MainMenu"
		Me.MainMenu.Size = New System.Drawing.Size(1234, 24)
		Me.MainMenu.TabIndex = 1
		Me.MainMenu.Text = "MainMenu"
		'
		'FileToolStripMenuItem
		'
		Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
		Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
		Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
		Me.FileToolStripMenuItem.Text = "&File"
		'
		'ExitToolStripMenuItem
		'
		Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
		Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
		Me.ExitToolStripMenuItem.Text = "E&xit"
		'
		'EditToolStripMenuItem
		'
		Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator1, Me.SettingsToolStripMenuItem})
		Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
		Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
		Me.EditToolStripMenuItem.Text = "&Edit"
		'
		'CopyToolStripMenuItem
		'
		Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
		Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
		Me.CopyToolStripMenuItem.Text = "&Copy"
		'
		'PasteToolStripMenuItem
		'
		Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
		Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
		Me.PasteToolStripMenuItem.Text = "&Paste"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
		'
		'SettingsToolStripMenuItem
		'
		Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
		Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
		Me.SettingsToolStripMenuItem.Text = "&Settings..."
		'
		'DatasetToolStripMenuItem
		'
		Me.DatasetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputeAdjustedLatewoodToolStripMenuItem, Me.ToolStripSeparator3, Me.ExtractGHCNDailyStationDataToolStripMenuItem, Me.ExtractGHCNMonthlyStationDataToolStripMenuItem, Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem, Me.ToolStripSeparator2, Me.GapCheckAndFillToolStripMenuItem, Me.TransformMonthlyDataToolStripMenuItem, Me.ComputeAveragesAndTotalsToolStripMenuItem})
		Me.DatasetToolStripMenuItem.Name = "DatasetToolStripMenuItem"
		Me.DatasetToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
		Me.DatasetToolStripMenuItem.Text = "&Dataset"
		'
		'ComputeAdjustedLatewoodToolStripMenuItem
		'
		Me.ComputeAdjustedLatewoodToolStripMenuItem.Name = "ComputeAdjustedLatewoodToolStripMenuItem"
		Me.ComputeAdjustedLatewoodToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.ComputeAdjustedLatewoodToolStripMenuItem.Text = "Compute Adjusted &Latewood"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(264, 6)
		'
		'ExtractGHCNDailyStationDataToolStripMenuItem
		'
		Me.ExtractGHCNDailyStationDataToolStripMenuItem.Name = "ExtractGHCNDailyStationDataToolStripMenuItem"
		Me.ExtractGHCNDailyStationDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.ExtractGHCNDailyStationDataToolStripMenuItem.Text = "Extract GHCN &Daily Station Data"
		'
		'ExtractGHCNMonthlyStationDataToolStripMenuItem
		'
		Me.ExtractGHCNMonthlyStationDataToolStripMenuItem.Name = "ExtractGHCNMonthlyStationDataToolStripMenuItem"
		Me.ExtractGHCNMonthlyStationDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.ExtractGHCNMonthlyStationDataToolStripMenuItem.Text = "Extract GHCN &Monthly Station Data"
		'
		'ExtractUSHCNMonthlyStationDataToolStripMenuItem
		'
		Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem.Name = "ExtractUSHCNMonthlyStationDataToolStripMenuItem"
		Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem.Text = "Extract &USHCN Monthly Station Data"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(264, 6)
		'
		'GapCheckAndFillToolStripMenuItem
		'
		Me.GapCheckAndFillToolStripMenuItem.Name = "GapCheckAndFillToolStripMenuItem"
		Me.GapCheckAndFillToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.GapCheckAndFillToolStripMenuItem.Text = "&Gap Check and Fill"
		'
		'TransformMonthlyDataToolStripMenuItem
		'
		Me.TransformMonthlyDataToolStripMenuItem.Name = "TransformMonthlyDataToolStripMenuItem"
		Me.TransformMonthlyDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.TransformMonthlyDataToolStripMenuItem.Text = "&Transform Monthly Data"
		'
		'ComputeAveragesAndTotalsToolStripMenuItem
		'
		Me.ComputeAveragesAndTotalsToolStripMenuItem.Name = "ComputeAveragesAndTotalsToolStripMenuItem"
		Me.ComputeAveragesAndTotalsToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.ComputeAveragesAndTotalsToolStripMenuItem.Text = "Compute &Averages and Totals"
		'
		'StatisticsToolStripMenuItem
		'
		Me.StatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContingencyTableAnalysisToolStripMenuItem, Me.DescriptiveStatisticsToolStripMenuItem, Me.DoubleMassAnalysisToolStripMenuItem, Me.ComputeCorrelationMatrixToolStripMenuItem, Me.ComputeRunningCorrelationsToolStripMenuItem, Me.CorrelationFunctionAnalysisToolStripMenuItem, Me.PrincipalComponentsAnalysisToolStripMenuItem, Me.RegressionModelingToolStripMenuItem, Me.SuperposedEpochAnalysisToolStripMenuItem})
		Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
		Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
		Me.StatisticsToolStripMenuItem.Text = "&Statistics"
		'
		'ContingencyTableAnalysisToolStripMenuItem
		'
		Me.ContingencyTableAnalysisToolStripMenuItem.Name = "ContingencyTableAnalysisToolStripMenuItem"
		Me.ContingencyTableAnalysisToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.ContingencyTableAnalysisToolStripMenuItem.Text = "Contingency &Table Analysis"
		'
		'DescriptiveStatisticsToolStripMenuItem
		'
		Me.DescriptiveStatisticsToolStripMenuItem.Name = "DescriptiveStatisticsToolStripMenuItem"
		Me.DescriptiveStatisticsToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.DescriptiveStatisticsToolStripMenuItem.Text = "&Descriptive Statistics"
		'
		'DoubleMassAnalysisToolStripMenuItem
		'
		Me.DoubleMassAnalysisToolStripMenuItem.Name = "DoubleMassAnalysisToolStripMenuItem"
		Me.DoubleMassAnalysisToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.DoubleMassAnalysisToolStripMenuItem.Text = "Double &Mass Analysis"
		'
		'ComputeCorrelationMatrixToolStripMenuItem
		'
		Me.ComputeCorrelationMatrixToolStripMenuItem.Name = "ComputeCorrelationMatrixToolStripMenuItem"
		Me.ComputeCorrelationMatrixToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.ComputeCorrelationMatrixToolStripMenuItem.Text = "&Compute Correlation Matrices"
		'
		'ComputeRunningCorrelationsToolStripMenuItem
		'
		Me.ComputeRunningCorrelationsToolStripMenuItem.Name = "ComputeRunningCorrelationsToolStripMenuItem"
		Me.ComputeRunningCorrelationsToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.ComputeRunningCorrelationsToolStripMenuItem.Text = "Compute R&unning Correlations"
		'
		'CorrelationFunctionAnalysisToolStripMenuItem
		'
		Me.CorrelationFunctionAnalysisToolStripMenuItem.Name = "CorrelationFunctionAnalysisToolStripMenuItem"
		Me.CorrelationFunctionAnalysisToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.CorrelationFunctionAnalysisToolStripMenuItem.Text = "Correlation &Function Analysis"
		'
		'PrincipalComponentsAnalysisToolStripMenuItem
		'
		Me.PrincipalComponentsAnalysisToolStripMenuItem.Name = "PrincipalComponentsAnalysisToolStripMenuItem"
		Me.PrincipalComponentsAnalysisToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.PrincipalComponentsAnalysisToolStripMenuItem.Text = "&Principal Components Analysis"
		'
		'RegressionModelingToolStripMenuItem
		'
		Me.RegressionModelingToolStripMenuItem.Name = "RegressionModelingToolStripMenuItem"
		Me.RegressionModelingToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.RegressionModelingToolStripMenuItem.Text = "&Regression Modeling"
		'
		'SuperposedEpochAnalysisToolStripMenuItem
		'
		Me.SuperposedEpochAnalysisToolStripMenuItem.Name = "SuperposedEpochAnalysisToolStripMenuItem"
		Me.SuperposedEpochAnalysisToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
		Me.SuperposedEpochAnalysisToolStripMenuItem.Text = "&Superposed Epoch Analysis"
		'
		'TimeSeriesToolStripMenuItem
		'
		Me.TimeSeriesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputeSplineToolStripMenuItem, Me.ReturnTimeAnalysisToolStripMenuItem})
		Me.TimeSeriesToolStripMenuItem.Name = "TimeSeriesToolStripMenuItem"
		Me.TimeSeriesToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
		Me.TimeSeriesToolStripMenuItem.Text = "&Time Series"
		'
		'ComputeSplineToolStripMenuItem
		'
		Me.ComputeSplineToolStripMenuItem.Name = "ComputeSplineToolStripMenuItem"
		Me.ComputeSplineToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
		Me.ComputeSplineToolStripMenuItem.Text = "&Compute Spline"
		'
		'ReturnTimeAnalysisToolStripMenuItem
		'
		Me.ReturnTimeAnalysisToolStripMenuItem.Name = "ReturnTimeAnalysisToolStripMenuItem"
		Me.ReturnTimeAnalysisToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
		Me.ReturnTimeAnalysisToolStripMenuItem.Text = "&Return Time Analysis"
		'
		'WindowToolStripMenuItem
		'
		Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
		Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
		Me.WindowToolStripMenuItem.Text = "&Window"
		'
		'HelpToolStripMenuItem
		'
		Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsersGuideToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.AboutDendroToolsToolStripMenuItem})
		Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
		Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
		Me.HelpToolStripMenuItem.Text = "&Help"
		'
		'UsersGuideToolStripMenuItem
		'
		Me.UsersGuideToolStripMenuItem.Name = "UsersGuideToolStripMenuItem"
		Me.UsersGuideToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
		Me.UsersGuideToolStripMenuItem.Text = "&User's Guide..."
		'
		'CheckForUpdatesToolStripMenuItem
		'
		Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
		Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
		Me.CheckForUpdatesToolStripMenuItem.Text = "&Check for Updates..."
		'
		'AboutDendroToolsToolStripMenuItem
		'
		Me.AboutDendroToolsToolStripMenuItem.Name = "AboutDendroToolsToolStripMenuItem"
		Me.AboutDendroToolsToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
		Me.AboutDendroToolsToolStripMenuItem.Text = "&About Dendro Tools"
		'
		'Main
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1234, 766)
		Me.Controls.Add(Me.MainMenu)
		Me.DendroToolsHelp.SetHelpKeyword(Me, "introduction.html")
		Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.MainMenuStrip = Me.MainMenu
		Me.Name = "Main"
		Me.DendroToolsHelp.SetShowHelp(Me, True)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Dendro Tools"
		Me.MainMenu.ResumeLayout(False)
		Me.MainMenu.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
	Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents PrincipalComponentsAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents UsersGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents AboutDendroToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents RegressionModelingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DescriptiveStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DatasetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ExtractGHCNDailyStationDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ExtractGHCNMonthlyStationDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ExtractUSHCNMonthlyStationDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents GapCheckAndFillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ComputeAveragesAndTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ComputeCorrelationMatrixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CorrelationFunctionAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TimeSeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ReturnTimeAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ComputeSplineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ComputeAdjustedLatewoodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ComputeRunningCorrelationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TransformMonthlyDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DoubleMassAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents SuperposedEpochAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ContingencyTableAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider

End Class
