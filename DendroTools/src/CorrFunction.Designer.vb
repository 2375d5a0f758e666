<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CorrFunction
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CorrFunction))
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.PredictandStartRow = New System.Windows.Forms.TextBox()
        Me.PredictandInputFile = New System.Windows.Forms.TextBox()
        Me.PredictandInputFileBrowse = New System.Windows.Forms.Button()
        Me.PredictandStartRowLabel = New System.Windows.Forms.Label()
        Me.PredictandInputFileLabel = New System.Windows.Forms.Label()
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.OutputCorrelationsGroup = New System.Windows.Forms.GroupBox()
        Me.Button_Plot = New System.Windows.Forms.Button()
        Me.OutputStatistics = New System.Windows.Forms.TextBox()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.AnalysisPeriodLabel = New System.Windows.Forms.Label()
        Me.AnalysisEndYear = New System.Windows.Forms.TextBox()
        Me.AnalysisStartYear = New System.Windows.Forms.TextBox()
        Me.CalEndYearLabel = New System.Windows.Forms.Label()
        Me.CalStartYearLabel = New System.Windows.Forms.Label()
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.InputVariables = New System.Windows.Forms.TextBox()
        Me.InputVariablesLabel = New System.Windows.Forms.Label()
        Me.PredictorLag5 = New System.Windows.Forms.CheckBox()
        Me.PredictorLag4 = New System.Windows.Forms.CheckBox()
        Me.PredictorLag3 = New System.Windows.Forms.CheckBox()
        Me.PredictorLag2 = New System.Windows.Forms.CheckBox()
        Me.PredictorLag1 = New System.Windows.Forms.CheckBox()
        Me.Predictor0 = New System.Windows.Forms.CheckBox()
        Me.PredictorLead1 = New System.Windows.Forms.CheckBox()
        Me.PredictorLead2 = New System.Windows.Forms.CheckBox()
        Me.PredictorLead3 = New System.Windows.Forms.CheckBox()
        Me.PredictorLead5 = New System.Windows.Forms.CheckBox()
        Me.PredictorLead4 = New System.Windows.Forms.CheckBox()
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.PredictorInputGroup = New System.Windows.Forms.GroupBox()
        Me.PredictorLeadLag = New System.Windows.Forms.CheckBox()
        Me.PredictorStartRow = New System.Windows.Forms.TextBox()
        Me.PredictorInputFile = New System.Windows.Forms.TextBox()
        Me.PredictorInputFileBrowse = New System.Windows.Forms.Button()
        Me.PredictorStartRowLabel = New System.Windows.Forms.Label()
        Me.PredictorInputFileLabel = New System.Windows.Forms.Label()
        Me.HundredPercentLabel = New System.Windows.Forms.Label()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputHeader = New System.Windows.Forms.TextBox()
        Me.OutputHeaderLabel = New System.Windows.Forms.Label()
        Me.OutputFile = New System.Windows.Forms.TextBox()
        Me.OutputFileBrowse = New System.Windows.Forms.Button()
        Me.ParametersGroup = New System.Windows.Forms.GroupBox()
        Me.PredictandInputGroup = New System.Windows.Forms.GroupBox()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.OutputCorrelationsGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PredictorInputGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.ParametersGroup.SuspendLayout()
        Me.PredictandInputGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(6, 593)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 46
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'PredictandStartRow
        '
        Me.PredictandStartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandStartRow.Location = New System.Drawing.Point(98, 61)
        Me.PredictandStartRow.Name = "PredictandStartRow"
        Me.PredictandStartRow.Size = New System.Drawing.Size(57, 22)
        Me.PredictandStartRow.TabIndex = 2
        '
        'PredictandInputFile
        '
        Me.PredictandInputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandInputFile.Location = New System.Drawing.Point(98, 27)
        Me.PredictandInputFile.Name = "PredictandInputFile"
        Me.PredictandInputFile.ReadOnly = True
        Me.PredictandInputFile.Size = New System.Drawing.Size(302, 22)
        Me.PredictandInputFile.TabIndex = 3
        Me.PredictandInputFile.TabStop = False
        '
        'PredictandInputFileBrowse
        '
        Me.PredictandInputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandInputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PredictandInputFileBrowse.Location = New System.Drawing.Point(406, 25)
        Me.PredictandInputFileBrowse.Name = "PredictandInputFileBrowse"
        Me.PredictandInputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.PredictandInputFileBrowse.TabIndex = 1
        Me.PredictandInputFileBrowse.Text = "Browse..."
        Me.PredictandInputFileBrowse.UseVisualStyleBackColor = True
        '
        'PredictandStartRowLabel
        '
        Me.PredictandStartRowLabel.AutoSize = True
        Me.PredictandStartRowLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandStartRowLabel.Location = New System.Drawing.Point(6, 64)
        Me.PredictandStartRowLabel.Name = "PredictandStartRowLabel"
        Me.PredictandStartRowLabel.Size = New System.Drawing.Size(69, 16)
        Me.PredictandStartRowLabel.TabIndex = 1
        Me.PredictandStartRowLabel.Text = "Start Row:"
        '
        'PredictandInputFileLabel
        '
        Me.PredictandInputFileLabel.AutoSize = True
        Me.PredictandInputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandInputFileLabel.Location = New System.Drawing.Point(6, 30)
        Me.PredictandInputFileLabel.Name = "PredictandInputFileLabel"
        Me.PredictandInputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.PredictandInputFileLabel.TabIndex = 0
        Me.PredictandInputFileLabel.Text = "File:"
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'OutputCorrelationsGroup
        '
        Me.OutputCorrelationsGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputCorrelationsGroup.Controls.Add(Me.Button_Plot)
        Me.OutputCorrelationsGroup.Controls.Add(Me.OutputStatistics)
        Me.OutputCorrelationsGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputCorrelationsGroup.ForeColor = System.Drawing.Color.White
        Me.OutputCorrelationsGroup.Location = New System.Drawing.Point(550, 12)
        Me.OutputCorrelationsGroup.Name = "OutputCorrelationsGroup"
        Me.OutputCorrelationsGroup.Size = New System.Drawing.Size(536, 495)
        Me.OutputCorrelationsGroup.TabIndex = 6
        Me.OutputCorrelationsGroup.TabStop = False
        Me.OutputCorrelationsGroup.Text = "Output Monthly Correlations"
        '
        'Button_Plot
        '
        Me.Button_Plot.Enabled = False
        Me.Button_Plot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Plot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Plot.Location = New System.Drawing.Point(11, 457)
        Me.Button_Plot.Name = "Button_Plot"
        Me.Button_Plot.Size = New System.Drawing.Size(120, 27)
        Me.Button_Plot.TabIndex = 2
        Me.Button_Plot.Text = "Plot..."
        Me.Button_Plot.UseVisualStyleBackColor = True
        '
        'OutputStatistics
        '
        Me.OutputStatistics.BackColor = System.Drawing.Color.DimGray
        Me.OutputStatistics.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputStatistics.ForeColor = System.Drawing.Color.White
        Me.OutputStatistics.Location = New System.Drawing.Point(11, 21)
        Me.OutputStatistics.Multiline = True
        Me.OutputStatistics.Name = "OutputStatistics"
        Me.OutputStatistics.ReadOnly = True
        Me.OutputStatistics.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.OutputStatistics.Size = New System.Drawing.Size(514, 429)
        Me.OutputStatistics.TabIndex = 1
        Me.OutputStatistics.TabStop = False
        Me.OutputStatistics.WordWrap = False
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'AnalysisPeriodLabel
        '
        Me.AnalysisPeriodLabel.AutoSize = True
        Me.AnalysisPeriodLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisPeriodLabel.Location = New System.Drawing.Point(6, 27)
        Me.AnalysisPeriodLabel.Name = "AnalysisPeriodLabel"
        Me.AnalysisPeriodLabel.Size = New System.Drawing.Size(103, 16)
        Me.AnalysisPeriodLabel.TabIndex = 16
        Me.AnalysisPeriodLabel.Text = "Analysis Period:"
        '
        'AnalysisEndYear
        '
        Me.AnalysisEndYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisEndYear.Location = New System.Drawing.Point(119, 79)
        Me.AnalysisEndYear.Name = "AnalysisEndYear"
        Me.AnalysisEndYear.Size = New System.Drawing.Size(57, 22)
        Me.AnalysisEndYear.TabIndex = 2
        '
        'AnalysisStartYear
        '
        Me.AnalysisStartYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisStartYear.Location = New System.Drawing.Point(119, 51)
        Me.AnalysisStartYear.Name = "AnalysisStartYear"
        Me.AnalysisStartYear.Size = New System.Drawing.Size(57, 22)
        Me.AnalysisStartYear.TabIndex = 1
        '
        'CalEndYearLabel
        '
        Me.CalEndYearLabel.AutoSize = True
        Me.CalEndYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalEndYearLabel.Location = New System.Drawing.Point(35, 82)
        Me.CalEndYearLabel.Name = "CalEndYearLabel"
        Me.CalEndYearLabel.Size = New System.Drawing.Size(65, 16)
        Me.CalEndYearLabel.TabIndex = 1
        Me.CalEndYearLabel.Text = "End Year:"
        '
        'CalStartYearLabel
        '
        Me.CalStartYearLabel.AutoSize = True
        Me.CalStartYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalStartYearLabel.Location = New System.Drawing.Point(35, 54)
        Me.CalStartYearLabel.Name = "CalStartYearLabel"
        Me.CalStartYearLabel.Size = New System.Drawing.Size(70, 16)
        Me.CalStartYearLabel.TabIndex = 0
        Me.CalStartYearLabel.Text = "Start Year:"
        '
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(6, 563)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 44
        Me.ZeroPercentLabel.Text = "0%"
        '
        'InputVariables
        '
        Me.InputVariables.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputVariables.Location = New System.Drawing.Point(140, 91)
        Me.InputVariables.Name = "InputVariables"
        Me.InputVariables.Size = New System.Drawing.Size(57, 22)
        Me.InputVariables.TabIndex = 3
        '
        'InputVariablesLabel
        '
        Me.InputVariablesLabel.AutoSize = True
        Me.InputVariablesLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputVariablesLabel.Location = New System.Drawing.Point(6, 94)
        Me.InputVariablesLabel.Name = "InputVariablesLabel"
        Me.InputVariablesLabel.Size = New System.Drawing.Size(128, 16)
        Me.InputVariablesLabel.TabIndex = 19
        Me.InputVariablesLabel.Text = "Number of Variables:"
        '
        'PredictorLag5
        '
        Me.PredictorLag5.AutoSize = True
        Me.PredictorLag5.Enabled = False
        Me.PredictorLag5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag5.Location = New System.Drawing.Point(484, 153)
        Me.PredictorLag5.Name = "PredictorLag5"
        Me.PredictorLag5.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag5.TabIndex = 15
        Me.PredictorLag5.Text = "+5"
        Me.PredictorLag5.UseVisualStyleBackColor = True
        '
        'PredictorLag4
        '
        Me.PredictorLag4.AutoSize = True
        Me.PredictorLag4.Enabled = False
        Me.PredictorLag4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag4.Location = New System.Drawing.Point(440, 153)
        Me.PredictorLag4.Name = "PredictorLag4"
        Me.PredictorLag4.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag4.TabIndex = 14
        Me.PredictorLag4.Text = "+4"
        Me.PredictorLag4.UseVisualStyleBackColor = True
        '
        'PredictorLag3
        '
        Me.PredictorLag3.AutoSize = True
        Me.PredictorLag3.Enabled = False
        Me.PredictorLag3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag3.Location = New System.Drawing.Point(392, 153)
        Me.PredictorLag3.Name = "PredictorLag3"
        Me.PredictorLag3.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag3.TabIndex = 13
        Me.PredictorLag3.Text = "+3"
        Me.PredictorLag3.UseVisualStyleBackColor = True
        '
        'PredictorLag2
        '
        Me.PredictorLag2.AutoSize = True
        Me.PredictorLag2.Enabled = False
        Me.PredictorLag2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag2.Location = New System.Drawing.Point(348, 153)
        Me.PredictorLag2.Name = "PredictorLag2"
        Me.PredictorLag2.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag2.TabIndex = 12
        Me.PredictorLag2.Text = "+2"
        Me.PredictorLag2.UseVisualStyleBackColor = True
        '
        'PredictorLag1
        '
        Me.PredictorLag1.AutoSize = True
        Me.PredictorLag1.Enabled = False
        Me.PredictorLag1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag1.Location = New System.Drawing.Point(304, 153)
        Me.PredictorLag1.Name = "PredictorLag1"
        Me.PredictorLag1.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag1.TabIndex = 11
        Me.PredictorLag1.Text = "+1"
        Me.PredictorLag1.UseVisualStyleBackColor = True
        '
        'Predictor0
        '
        Me.Predictor0.AutoSize = True
        Me.Predictor0.Enabled = False
        Me.Predictor0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Predictor0.Location = New System.Drawing.Point(260, 153)
        Me.Predictor0.Name = "Predictor0"
        Me.Predictor0.Size = New System.Drawing.Size(34, 20)
        Me.Predictor0.TabIndex = 10
        Me.Predictor0.Text = "0"
        Me.Predictor0.UseVisualStyleBackColor = True
        '
        'PredictorLead1
        '
        Me.PredictorLead1.AutoSize = True
        Me.PredictorLead1.Enabled = False
        Me.PredictorLead1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead1.Location = New System.Drawing.Point(216, 153)
        Me.PredictorLead1.Name = "PredictorLead1"
        Me.PredictorLead1.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead1.TabIndex = 9
        Me.PredictorLead1.Text = "-1"
        Me.PredictorLead1.UseVisualStyleBackColor = True
        '
        'PredictorLead2
        '
        Me.PredictorLead2.AutoSize = True
        Me.PredictorLead2.Enabled = False
        Me.PredictorLead2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead2.Location = New System.Drawing.Point(172, 153)
        Me.PredictorLead2.Name = "PredictorLead2"
        Me.PredictorLead2.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead2.TabIndex = 8
        Me.PredictorLead2.Text = "-2"
        Me.PredictorLead2.UseVisualStyleBackColor = True
        '
        'PredictorLead3
        '
        Me.PredictorLead3.AutoSize = True
        Me.PredictorLead3.Enabled = False
        Me.PredictorLead3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead3.Location = New System.Drawing.Point(128, 153)
        Me.PredictorLead3.Name = "PredictorLead3"
        Me.PredictorLead3.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead3.TabIndex = 7
        Me.PredictorLead3.Text = "-3"
        Me.PredictorLead3.UseVisualStyleBackColor = True
        '
        'PredictorLead5
        '
        Me.PredictorLead5.AutoSize = True
        Me.PredictorLead5.Enabled = False
        Me.PredictorLead5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead5.Location = New System.Drawing.Point(40, 153)
        Me.PredictorLead5.Name = "PredictorLead5"
        Me.PredictorLead5.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead5.TabIndex = 5
        Me.PredictorLead5.Text = "-5"
        Me.PredictorLead5.UseVisualStyleBackColor = True
        '
        'PredictorLead4
        '
        Me.PredictorLead4.AutoSize = True
        Me.PredictorLead4.Enabled = False
        Me.PredictorLead4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead4.Location = New System.Drawing.Point(84, 153)
        Me.PredictorLead4.Name = "PredictorLead4"
        Me.PredictorLead4.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead4.TabIndex = 6
        Me.PredictorLead4.Text = "-4"
        Me.PredictorLead4.UseVisualStyleBackColor = True
        '
        'OutputFileLabel
        '
        Me.OutputFileLabel.AutoSize = True
        Me.OutputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLabel.Location = New System.Drawing.Point(6, 30)
        Me.OutputFileLabel.Name = "OutputFileLabel"
        Me.OutputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.OutputFileLabel.TabIndex = 4
        Me.OutputFileLabel.Text = "File:"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(39, 558)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(1003, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 43
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(486, 520)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(120, 27)
        Me.RunButton.TabIndex = 5
        Me.RunButton.Text = "Run"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'PredictorInputGroup
        '
        Me.PredictorInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.PredictorInputGroup.Controls.Add(Me.InputVariables)
        Me.PredictorInputGroup.Controls.Add(Me.InputVariablesLabel)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLag5)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLag4)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLag3)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLag2)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLag1)
        Me.PredictorInputGroup.Controls.Add(Me.Predictor0)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLead1)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLead2)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLead3)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLead4)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLead5)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLeadLag)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorStartRow)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorInputFile)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorInputFileBrowse)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorStartRowLabel)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorInputFileLabel)
        Me.PredictorInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorInputGroup.ForeColor = System.Drawing.Color.White
        Me.PredictorInputGroup.Location = New System.Drawing.Point(8, 9)
        Me.PredictorInputGroup.Name = "PredictorInputGroup"
        Me.PredictorInputGroup.Size = New System.Drawing.Size(536, 183)
        Me.PredictorInputGroup.TabIndex = 1
        Me.PredictorInputGroup.TabStop = False
        Me.PredictorInputGroup.Text = "Input Annual Predictor Data"
        '
        'PredictorLeadLag
        '
        Me.PredictorLeadLag.AutoSize = True
        Me.PredictorLeadLag.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLeadLag.Location = New System.Drawing.Point(9, 127)
        Me.PredictorLeadLag.Name = "PredictorLeadLag"
        Me.PredictorLeadLag.Size = New System.Drawing.Size(92, 20)
        Me.PredictorLeadLag.TabIndex = 4
        Me.PredictorLeadLag.Text = "Lead / Lag:"
        Me.PredictorLeadLag.UseVisualStyleBackColor = True
        '
        'PredictorStartRow
        '
        Me.PredictorStartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorStartRow.Location = New System.Drawing.Point(140, 59)
        Me.PredictorStartRow.Name = "PredictorStartRow"
        Me.PredictorStartRow.Size = New System.Drawing.Size(57, 22)
        Me.PredictorStartRow.TabIndex = 2
        '
        'PredictorInputFile
        '
        Me.PredictorInputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorInputFile.Location = New System.Drawing.Point(98, 27)
        Me.PredictorInputFile.Name = "PredictorInputFile"
        Me.PredictorInputFile.ReadOnly = True
        Me.PredictorInputFile.Size = New System.Drawing.Size(302, 22)
        Me.PredictorInputFile.TabIndex = 3
        Me.PredictorInputFile.TabStop = False
        '
        'PredictorInputFileBrowse
        '
        Me.PredictorInputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorInputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PredictorInputFileBrowse.Location = New System.Drawing.Point(406, 25)
        Me.PredictorInputFileBrowse.Name = "PredictorInputFileBrowse"
        Me.PredictorInputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.PredictorInputFileBrowse.TabIndex = 1
        Me.PredictorInputFileBrowse.Text = "Browse..."
        Me.PredictorInputFileBrowse.UseVisualStyleBackColor = True
        '
        'PredictorStartRowLabel
        '
        Me.PredictorStartRowLabel.AutoSize = True
        Me.PredictorStartRowLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorStartRowLabel.Location = New System.Drawing.Point(6, 62)
        Me.PredictorStartRowLabel.Name = "PredictorStartRowLabel"
        Me.PredictorStartRowLabel.Size = New System.Drawing.Size(69, 16)
        Me.PredictorStartRowLabel.TabIndex = 1
        Me.PredictorStartRowLabel.Text = "Start Row:"
        '
        'PredictorInputFileLabel
        '
        Me.PredictorInputFileLabel.AutoSize = True
        Me.PredictorInputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorInputFileLabel.Location = New System.Drawing.Point(6, 30)
        Me.PredictorInputFileLabel.Name = "PredictorInputFileLabel"
        Me.PredictorInputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.PredictorInputFileLabel.TabIndex = 0
        Me.PredictorInputFileLabel.Text = "File:"
        '
        'HundredPercentLabel
        '
        Me.HundredPercentLabel.AutoSize = True
        Me.HundredPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.HundredPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HundredPercentLabel.ForeColor = System.Drawing.Color.White
        Me.HundredPercentLabel.Location = New System.Drawing.Point(1048, 563)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 45
        Me.HundredPercentLabel.Text = "100%"
        '
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.OutputHeader)
        Me.OutputGroup.Controls.Add(Me.OutputHeaderLabel)
        Me.OutputGroup.Controls.Add(Me.OutputFile)
        Me.OutputGroup.Controls.Add(Me.OutputFileBrowse)
        Me.OutputGroup.Controls.Add(Me.OutputFileLabel)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.ForeColor = System.Drawing.Color.White
        Me.OutputGroup.Location = New System.Drawing.Point(8, 299)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(536, 92)
        Me.OutputGroup.TabIndex = 3
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output Data"
        '
        'OutputHeader
        '
        Me.OutputHeader.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputHeader.Location = New System.Drawing.Point(98, 61)
        Me.OutputHeader.Name = "OutputHeader"
        Me.OutputHeader.Size = New System.Drawing.Size(302, 22)
        Me.OutputHeader.TabIndex = 2
        '
        'OutputHeaderLabel
        '
        Me.OutputHeaderLabel.AutoSize = True
        Me.OutputHeaderLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputHeaderLabel.Location = New System.Drawing.Point(6, 64)
        Me.OutputHeaderLabel.Name = "OutputHeaderLabel"
        Me.OutputHeaderLabel.Size = New System.Drawing.Size(53, 16)
        Me.OutputHeaderLabel.TabIndex = 7
        Me.OutputHeaderLabel.Text = "Header:"
        '
        'OutputFile
        '
        Me.OutputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFile.Location = New System.Drawing.Point(98, 27)
        Me.OutputFile.Name = "OutputFile"
        Me.OutputFile.ReadOnly = True
        Me.OutputFile.Size = New System.Drawing.Size(302, 22)
        Me.OutputFile.TabIndex = 6
        Me.OutputFile.TabStop = False
        '
        'OutputFileBrowse
        '
        Me.OutputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OutputFileBrowse.Location = New System.Drawing.Point(406, 25)
        Me.OutputFileBrowse.Name = "OutputFileBrowse"
        Me.OutputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.OutputFileBrowse.TabIndex = 1
        Me.OutputFileBrowse.Text = "Browse..."
        Me.OutputFileBrowse.UseVisualStyleBackColor = True
        '
        'ParametersGroup
        '
        Me.ParametersGroup.BackColor = System.Drawing.Color.Transparent
        Me.ParametersGroup.Controls.Add(Me.AnalysisPeriodLabel)
        Me.ParametersGroup.Controls.Add(Me.AnalysisEndYear)
        Me.ParametersGroup.Controls.Add(Me.AnalysisStartYear)
        Me.ParametersGroup.Controls.Add(Me.CalEndYearLabel)
        Me.ParametersGroup.Controls.Add(Me.CalStartYearLabel)
        Me.ParametersGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParametersGroup.ForeColor = System.Drawing.Color.White
        Me.ParametersGroup.Location = New System.Drawing.Point(8, 397)
        Me.ParametersGroup.Name = "ParametersGroup"
        Me.ParametersGroup.Size = New System.Drawing.Size(536, 110)
        Me.ParametersGroup.TabIndex = 4
        Me.ParametersGroup.TabStop = False
        Me.ParametersGroup.Text = "Parameters"
        '
        'PredictandInputGroup
        '
        Me.PredictandInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.PredictandInputGroup.Controls.Add(Me.PredictandStartRow)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandInputFile)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandInputFileBrowse)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandStartRowLabel)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandInputFileLabel)
        Me.PredictandInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandInputGroup.ForeColor = System.Drawing.Color.White
        Me.PredictandInputGroup.Location = New System.Drawing.Point(8, 198)
        Me.PredictandInputGroup.Name = "PredictandInputGroup"
        Me.PredictandInputGroup.Size = New System.Drawing.Size(536, 95)
        Me.PredictandInputGroup.TabIndex = 2
        Me.PredictandInputGroup.TabStop = False
        Me.PredictandInputGroup.Text = "Input Monthly Predictand Data"
        '
        'CorrFunction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1094, 614)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.OutputCorrelationsGroup)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.PredictorInputGroup)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ParametersGroup)
        Me.Controls.Add(Me.PredictandInputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "corrfunction.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CorrFunction"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Correlation Function Analysis"
        Me.OutputCorrelationsGroup.ResumeLayout(False)
        Me.OutputCorrelationsGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PredictorInputGroup.ResumeLayout(False)
        Me.PredictorInputGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.ParametersGroup.ResumeLayout(False)
        Me.ParametersGroup.PerformLayout()
        Me.PredictandInputGroup.ResumeLayout(False)
        Me.PredictandInputGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents PredictandStartRow As System.Windows.Forms.TextBox
    Friend WithEvents PredictandInputFile As System.Windows.Forms.TextBox
    Friend WithEvents PredictandInputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents PredictandStartRowLabel As System.Windows.Forms.Label
    Friend WithEvents PredictandInputFileLabel As System.Windows.Forms.Label
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents OutputCorrelationsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Plot As System.Windows.Forms.Button
    Friend WithEvents OutputStatistics As System.Windows.Forms.TextBox
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents PredictorInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InputVariables As System.Windows.Forms.TextBox
    Friend WithEvents InputVariablesLabel As System.Windows.Forms.Label
    Friend WithEvents PredictorLag5 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLag4 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLag3 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLag2 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLag1 As System.Windows.Forms.CheckBox
    Friend WithEvents Predictor0 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLead1 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLead2 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLead3 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLead4 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLead5 As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorLeadLag As System.Windows.Forms.CheckBox
    Friend WithEvents PredictorStartRow As System.Windows.Forms.TextBox
    Friend WithEvents PredictorInputFile As System.Windows.Forms.TextBox
    Friend WithEvents PredictorInputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents PredictorStartRowLabel As System.Windows.Forms.Label
    Friend WithEvents PredictorInputFileLabel As System.Windows.Forms.Label
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputHeader As System.Windows.Forms.TextBox
    Friend WithEvents OutputHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFile As System.Windows.Forms.TextBox
    Friend WithEvents OutputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents OutputFileLabel As System.Windows.Forms.Label
    Friend WithEvents ParametersGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AnalysisPeriodLabel As System.Windows.Forms.Label
    Friend WithEvents AnalysisEndYear As System.Windows.Forms.TextBox
    Friend WithEvents AnalysisStartYear As System.Windows.Forms.TextBox
    Friend WithEvents CalEndYearLabel As System.Windows.Forms.Label
    Friend WithEvents CalStartYearLabel As System.Windows.Forms.Label
    Friend WithEvents PredictandInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
