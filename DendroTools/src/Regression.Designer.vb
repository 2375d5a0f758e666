Partial Class Regression
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Regression))
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.PredictorInputGroup = New System.Windows.Forms.GroupBox()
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
        Me.PredictorLead4 = New System.Windows.Forms.CheckBox()
        Me.PredictorLead5 = New System.Windows.Forms.CheckBox()
        Me.PredictorPrewhitenEndYear = New System.Windows.Forms.TextBox()
        Me.PredictorPrewhitenEndYearLabel = New System.Windows.Forms.Label()
        Me.PredictorPrewhitenStartYear = New System.Windows.Forms.TextBox()
        Me.PredictorPrewhitenStartYearLabel = New System.Windows.Forms.Label()
        Me.PredictorLeadLag = New System.Windows.Forms.CheckBox()
        Me.PredictorPrewhiten = New System.Windows.Forms.CheckBox()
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
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.PredictandInputGroup = New System.Windows.Forms.GroupBox()
        Me.PredictandPrewhitenEndYear = New System.Windows.Forms.TextBox()
        Me.PredictandPrewhitenEndYearLabel = New System.Windows.Forms.Label()
        Me.PredictandPrewhitenStartYear = New System.Windows.Forms.TextBox()
        Me.PredictandPrewhitenStartYearLabel = New System.Windows.Forms.Label()
        Me.PredictandPrewhiten = New System.Windows.Forms.CheckBox()
        Me.PredictandStartRow = New System.Windows.Forms.TextBox()
        Me.PredictandInputFile = New System.Windows.Forms.TextBox()
        Me.PredictandInputFileBrowse = New System.Windows.Forms.Button()
        Me.PredictandStartRowLabel = New System.Windows.Forms.Label()
        Me.PredictandInputFileLabel = New System.Windows.Forms.Label()
        Me.ParametersGroup = New System.Windows.Forms.GroupBox()
        Me.ScreeningCriterion = New System.Windows.Forms.TextBox()
        Me.ScreeningCriterionLabel = New System.Windows.Forms.Label()
        Me.RegressionSelection = New System.Windows.Forms.ComboBox()
        Me.PerformScreening = New System.Windows.Forms.CheckBox()
        Me.PerformPCR = New System.Windows.Forms.CheckBox()
        Me.EigenCutoff = New System.Windows.Forms.ComboBox()
        Me.EigenCutoffNumber = New System.Windows.Forms.TextBox()
        Me.VerificationPeriodLabel = New System.Windows.Forms.Label()
        Me.CalibrationPeriodLabel = New System.Windows.Forms.Label()
        Me.RegressionCriterionLabel = New System.Windows.Forms.Label()
        Me.EigenvalueCutoffLabel = New System.Windows.Forms.Label()
        Me.VerEndYear = New System.Windows.Forms.TextBox()
        Me.VerStartYear = New System.Windows.Forms.TextBox()
        Me.CalEndYear = New System.Windows.Forms.TextBox()
        Me.CalStartYear = New System.Windows.Forms.TextBox()
        Me.VerEndYearLabel = New System.Windows.Forms.Label()
        Me.VerStartYearLabel = New System.Windows.Forms.Label()
        Me.CalEndYearLabel = New System.Windows.Forms.Label()
        Me.CalStartYearLabel = New System.Windows.Forms.Label()
        Me.OutputStatisticsGroup = New System.Windows.Forms.GroupBox()
        Me.ResidualsButton = New System.Windows.Forms.Button()
        Me.Button_Plot = New System.Windows.Forms.Button()
        Me.OutputStatistics = New System.Windows.Forms.TextBox()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.PredictorInputGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.PredictandInputGroup.SuspendLayout()
        Me.ParametersGroup.SuspendLayout()
        Me.OutputStatisticsGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(4, 623)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 34
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(37, 618)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(1003, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 33
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(484, 580)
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
        Me.PredictorInputGroup.Controls.Add(Me.PredictorPrewhitenEndYear)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorPrewhitenEndYearLabel)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorPrewhitenStartYear)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorPrewhitenStartYearLabel)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorLeadLag)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorPrewhiten)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorStartRow)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorInputFile)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorInputFileBrowse)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorStartRowLabel)
        Me.PredictorInputGroup.Controls.Add(Me.PredictorInputFileLabel)
        Me.PredictorInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorInputGroup.ForeColor = System.Drawing.Color.White
        Me.PredictorInputGroup.Location = New System.Drawing.Point(6, 12)
        Me.PredictorInputGroup.Name = "PredictorInputGroup"
        Me.PredictorInputGroup.Size = New System.Drawing.Size(536, 265)
        Me.PredictorInputGroup.TabIndex = 1
        Me.PredictorInputGroup.TabStop = False
        Me.PredictorInputGroup.Text = "Input Predictor Data"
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
        Me.PredictorLag5.Location = New System.Drawing.Point(484, 235)
        Me.PredictorLag5.Name = "PredictorLag5"
        Me.PredictorLag5.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag5.TabIndex = 18
        Me.PredictorLag5.Text = "+5"
        Me.PredictorLag5.UseVisualStyleBackColor = True
        '
        'PredictorLag4
        '
        Me.PredictorLag4.AutoSize = True
        Me.PredictorLag4.Enabled = False
        Me.PredictorLag4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag4.Location = New System.Drawing.Point(440, 235)
        Me.PredictorLag4.Name = "PredictorLag4"
        Me.PredictorLag4.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag4.TabIndex = 17
        Me.PredictorLag4.Text = "+4"
        Me.PredictorLag4.UseVisualStyleBackColor = True
        '
        'PredictorLag3
        '
        Me.PredictorLag3.AutoSize = True
        Me.PredictorLag3.Enabled = False
        Me.PredictorLag3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag3.Location = New System.Drawing.Point(392, 235)
        Me.PredictorLag3.Name = "PredictorLag3"
        Me.PredictorLag3.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag3.TabIndex = 16
        Me.PredictorLag3.Text = "+3"
        Me.PredictorLag3.UseVisualStyleBackColor = True
        '
        'PredictorLag2
        '
        Me.PredictorLag2.AutoSize = True
        Me.PredictorLag2.Enabled = False
        Me.PredictorLag2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag2.Location = New System.Drawing.Point(348, 235)
        Me.PredictorLag2.Name = "PredictorLag2"
        Me.PredictorLag2.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag2.TabIndex = 15
        Me.PredictorLag2.Text = "+2"
        Me.PredictorLag2.UseVisualStyleBackColor = True
        '
        'PredictorLag1
        '
        Me.PredictorLag1.AutoSize = True
        Me.PredictorLag1.Enabled = False
        Me.PredictorLag1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLag1.Location = New System.Drawing.Point(304, 235)
        Me.PredictorLag1.Name = "PredictorLag1"
        Me.PredictorLag1.Size = New System.Drawing.Size(42, 20)
        Me.PredictorLag1.TabIndex = 14
        Me.PredictorLag1.Text = "+1"
        Me.PredictorLag1.UseVisualStyleBackColor = True
        '
        'Predictor0
        '
        Me.Predictor0.AutoSize = True
        Me.Predictor0.Enabled = False
        Me.Predictor0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Predictor0.Location = New System.Drawing.Point(260, 235)
        Me.Predictor0.Name = "Predictor0"
        Me.Predictor0.Size = New System.Drawing.Size(34, 20)
        Me.Predictor0.TabIndex = 13
        Me.Predictor0.Text = "0"
        Me.Predictor0.UseVisualStyleBackColor = True
        '
        'PredictorLead1
        '
        Me.PredictorLead1.AutoSize = True
        Me.PredictorLead1.Enabled = False
        Me.PredictorLead1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead1.Location = New System.Drawing.Point(216, 235)
        Me.PredictorLead1.Name = "PredictorLead1"
        Me.PredictorLead1.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead1.TabIndex = 12
        Me.PredictorLead1.Text = "-1"
        Me.PredictorLead1.UseVisualStyleBackColor = True
        '
        'PredictorLead2
        '
        Me.PredictorLead2.AutoSize = True
        Me.PredictorLead2.Enabled = False
        Me.PredictorLead2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead2.Location = New System.Drawing.Point(172, 235)
        Me.PredictorLead2.Name = "PredictorLead2"
        Me.PredictorLead2.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead2.TabIndex = 11
        Me.PredictorLead2.Text = "-2"
        Me.PredictorLead2.UseVisualStyleBackColor = True
        '
        'PredictorLead3
        '
        Me.PredictorLead3.AutoSize = True
        Me.PredictorLead3.Enabled = False
        Me.PredictorLead3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead3.Location = New System.Drawing.Point(128, 235)
        Me.PredictorLead3.Name = "PredictorLead3"
        Me.PredictorLead3.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead3.TabIndex = 10
        Me.PredictorLead3.Text = "-3"
        Me.PredictorLead3.UseVisualStyleBackColor = True
        '
        'PredictorLead4
        '
        Me.PredictorLead4.AutoSize = True
        Me.PredictorLead4.Enabled = False
        Me.PredictorLead4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead4.Location = New System.Drawing.Point(84, 235)
        Me.PredictorLead4.Name = "PredictorLead4"
        Me.PredictorLead4.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead4.TabIndex = 9
        Me.PredictorLead4.Text = "-4"
        Me.PredictorLead4.UseVisualStyleBackColor = True
        '
        'PredictorLead5
        '
        Me.PredictorLead5.AutoSize = True
        Me.PredictorLead5.Enabled = False
        Me.PredictorLead5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLead5.Location = New System.Drawing.Point(40, 235)
        Me.PredictorLead5.Name = "PredictorLead5"
        Me.PredictorLead5.Size = New System.Drawing.Size(38, 20)
        Me.PredictorLead5.TabIndex = 8
        Me.PredictorLead5.Text = "-5"
        Me.PredictorLead5.UseVisualStyleBackColor = True
        '
        'PredictorPrewhitenEndYear
        '
        Me.PredictorPrewhitenEndYear.Enabled = False
        Me.PredictorPrewhitenEndYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorPrewhitenEndYear.Location = New System.Drawing.Point(113, 176)
        Me.PredictorPrewhitenEndYear.Name = "PredictorPrewhitenEndYear"
        Me.PredictorPrewhitenEndYear.Size = New System.Drawing.Size(57, 22)
        Me.PredictorPrewhitenEndYear.TabIndex = 6
        '
        'PredictorPrewhitenEndYearLabel
        '
        Me.PredictorPrewhitenEndYearLabel.AutoSize = True
        Me.PredictorPrewhitenEndYearLabel.Enabled = False
        Me.PredictorPrewhitenEndYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorPrewhitenEndYearLabel.Location = New System.Drawing.Point(37, 179)
        Me.PredictorPrewhitenEndYearLabel.Name = "PredictorPrewhitenEndYearLabel"
        Me.PredictorPrewhitenEndYearLabel.Size = New System.Drawing.Size(65, 16)
        Me.PredictorPrewhitenEndYearLabel.TabIndex = 9
        Me.PredictorPrewhitenEndYearLabel.Text = "End Year:"
        '
        'PredictorPrewhitenStartYear
        '
        Me.PredictorPrewhitenStartYear.Enabled = False
        Me.PredictorPrewhitenStartYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorPrewhitenStartYear.Location = New System.Drawing.Point(113, 148)
        Me.PredictorPrewhitenStartYear.Name = "PredictorPrewhitenStartYear"
        Me.PredictorPrewhitenStartYear.Size = New System.Drawing.Size(57, 22)
        Me.PredictorPrewhitenStartYear.TabIndex = 5
        '
        'PredictorPrewhitenStartYearLabel
        '
        Me.PredictorPrewhitenStartYearLabel.AutoSize = True
        Me.PredictorPrewhitenStartYearLabel.Enabled = False
        Me.PredictorPrewhitenStartYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorPrewhitenStartYearLabel.Location = New System.Drawing.Point(37, 151)
        Me.PredictorPrewhitenStartYearLabel.Name = "PredictorPrewhitenStartYearLabel"
        Me.PredictorPrewhitenStartYearLabel.Size = New System.Drawing.Size(70, 16)
        Me.PredictorPrewhitenStartYearLabel.TabIndex = 7
        Me.PredictorPrewhitenStartYearLabel.Text = "Start Year:"
        '
        'PredictorLeadLag
        '
        Me.PredictorLeadLag.AutoSize = True
        Me.PredictorLeadLag.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorLeadLag.Location = New System.Drawing.Point(9, 209)
        Me.PredictorLeadLag.Name = "PredictorLeadLag"
        Me.PredictorLeadLag.Size = New System.Drawing.Size(92, 20)
        Me.PredictorLeadLag.TabIndex = 7
        Me.PredictorLeadLag.Text = "Lead / Lag:"
        Me.PredictorLeadLag.UseVisualStyleBackColor = True
        '
        'PredictorPrewhiten
        '
        Me.PredictorPrewhiten.AutoSize = True
        Me.PredictorPrewhiten.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictorPrewhiten.Location = New System.Drawing.Point(9, 125)
        Me.PredictorPrewhiten.Name = "PredictorPrewhiten"
        Me.PredictorPrewhiten.Size = New System.Drawing.Size(88, 20)
        Me.PredictorPrewhiten.TabIndex = 4
        Me.PredictorPrewhiten.Text = "Prewhiten:"
        Me.PredictorPrewhiten.UseVisualStyleBackColor = True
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
        Me.HundredPercentLabel.Location = New System.Drawing.Point(1046, 623)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 35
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
        Me.OutputGroup.Location = New System.Drawing.Point(6, 471)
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
        'PredictandInputGroup
        '
        Me.PredictandInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.PredictandInputGroup.Controls.Add(Me.PredictandPrewhitenEndYear)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandPrewhitenEndYearLabel)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandPrewhitenStartYear)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandPrewhitenStartYearLabel)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandPrewhiten)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandStartRow)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandInputFile)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandInputFileBrowse)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandStartRowLabel)
        Me.PredictandInputGroup.Controls.Add(Me.PredictandInputFileLabel)
        Me.PredictandInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandInputGroup.ForeColor = System.Drawing.Color.White
        Me.PredictandInputGroup.Location = New System.Drawing.Point(6, 283)
        Me.PredictandInputGroup.Name = "PredictandInputGroup"
        Me.PredictandInputGroup.Size = New System.Drawing.Size(536, 182)
        Me.PredictandInputGroup.TabIndex = 2
        Me.PredictandInputGroup.TabStop = False
        Me.PredictandInputGroup.Text = "Input Predictand Data"
        '
        'PredictandPrewhitenEndYear
        '
        Me.PredictandPrewhitenEndYear.Enabled = False
        Me.PredictandPrewhitenEndYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandPrewhitenEndYear.Location = New System.Drawing.Point(113, 147)
        Me.PredictandPrewhitenEndYear.Name = "PredictandPrewhitenEndYear"
        Me.PredictandPrewhitenEndYear.Size = New System.Drawing.Size(57, 22)
        Me.PredictandPrewhitenEndYear.TabIndex = 5
        '
        'PredictandPrewhitenEndYearLabel
        '
        Me.PredictandPrewhitenEndYearLabel.AutoSize = True
        Me.PredictandPrewhitenEndYearLabel.Enabled = False
        Me.PredictandPrewhitenEndYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandPrewhitenEndYearLabel.Location = New System.Drawing.Point(37, 150)
        Me.PredictandPrewhitenEndYearLabel.Name = "PredictandPrewhitenEndYearLabel"
        Me.PredictandPrewhitenEndYearLabel.Size = New System.Drawing.Size(65, 16)
        Me.PredictandPrewhitenEndYearLabel.TabIndex = 9
        Me.PredictandPrewhitenEndYearLabel.Text = "End Year:"
        '
        'PredictandPrewhitenStartYear
        '
        Me.PredictandPrewhitenStartYear.Enabled = False
        Me.PredictandPrewhitenStartYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandPrewhitenStartYear.Location = New System.Drawing.Point(113, 119)
        Me.PredictandPrewhitenStartYear.Name = "PredictandPrewhitenStartYear"
        Me.PredictandPrewhitenStartYear.Size = New System.Drawing.Size(57, 22)
        Me.PredictandPrewhitenStartYear.TabIndex = 4
        '
        'PredictandPrewhitenStartYearLabel
        '
        Me.PredictandPrewhitenStartYearLabel.AutoSize = True
        Me.PredictandPrewhitenStartYearLabel.Enabled = False
        Me.PredictandPrewhitenStartYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandPrewhitenStartYearLabel.Location = New System.Drawing.Point(37, 122)
        Me.PredictandPrewhitenStartYearLabel.Name = "PredictandPrewhitenStartYearLabel"
        Me.PredictandPrewhitenStartYearLabel.Size = New System.Drawing.Size(70, 16)
        Me.PredictandPrewhitenStartYearLabel.TabIndex = 7
        Me.PredictandPrewhitenStartYearLabel.Text = "Start Year:"
        '
        'PredictandPrewhiten
        '
        Me.PredictandPrewhiten.AutoSize = True
        Me.PredictandPrewhiten.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PredictandPrewhiten.Location = New System.Drawing.Point(9, 96)
        Me.PredictandPrewhiten.Name = "PredictandPrewhiten"
        Me.PredictandPrewhiten.Size = New System.Drawing.Size(88, 20)
        Me.PredictandPrewhiten.TabIndex = 3
        Me.PredictandPrewhiten.Text = "Prewhiten:"
        Me.PredictandPrewhiten.UseVisualStyleBackColor = True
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
        'ParametersGroup
        '
        Me.ParametersGroup.BackColor = System.Drawing.Color.Transparent
        Me.ParametersGroup.Controls.Add(Me.ScreeningCriterion)
        Me.ParametersGroup.Controls.Add(Me.ScreeningCriterionLabel)
        Me.ParametersGroup.Controls.Add(Me.RegressionSelection)
        Me.ParametersGroup.Controls.Add(Me.PerformScreening)
        Me.ParametersGroup.Controls.Add(Me.PerformPCR)
        Me.ParametersGroup.Controls.Add(Me.EigenCutoff)
        Me.ParametersGroup.Controls.Add(Me.EigenCutoffNumber)
        Me.ParametersGroup.Controls.Add(Me.VerificationPeriodLabel)
        Me.ParametersGroup.Controls.Add(Me.CalibrationPeriodLabel)
        Me.ParametersGroup.Controls.Add(Me.RegressionCriterionLabel)
        Me.ParametersGroup.Controls.Add(Me.EigenvalueCutoffLabel)
        Me.ParametersGroup.Controls.Add(Me.VerEndYear)
        Me.ParametersGroup.Controls.Add(Me.VerStartYear)
        Me.ParametersGroup.Controls.Add(Me.CalEndYear)
        Me.ParametersGroup.Controls.Add(Me.CalStartYear)
        Me.ParametersGroup.Controls.Add(Me.VerEndYearLabel)
        Me.ParametersGroup.Controls.Add(Me.VerStartYearLabel)
        Me.ParametersGroup.Controls.Add(Me.CalEndYearLabel)
        Me.ParametersGroup.Controls.Add(Me.CalStartYearLabel)
        Me.ParametersGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParametersGroup.ForeColor = System.Drawing.Color.White
        Me.ParametersGroup.Location = New System.Drawing.Point(548, 12)
        Me.ParametersGroup.Name = "ParametersGroup"
        Me.ParametersGroup.Size = New System.Drawing.Size(539, 229)
        Me.ParametersGroup.TabIndex = 4
        Me.ParametersGroup.TabStop = False
        Me.ParametersGroup.Text = "Parameters"
        '
        'ScreeningCriterion
        '
        Me.ScreeningCriterion.Enabled = False
        Me.ScreeningCriterion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningCriterion.Location = New System.Drawing.Point(241, 132)
        Me.ScreeningCriterion.Name = "ScreeningCriterion"
        Me.ScreeningCriterion.Size = New System.Drawing.Size(57, 22)
        Me.ScreeningCriterion.TabIndex = 23
        Me.ScreeningCriterion.Text = "0.10"
        '
        'ScreeningCriterionLabel
        '
        Me.ScreeningCriterionLabel.AutoSize = True
        Me.ScreeningCriterionLabel.Enabled = False
        Me.ScreeningCriterionLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningCriterionLabel.Location = New System.Drawing.Point(37, 135)
        Me.ScreeningCriterionLabel.Name = "ScreeningCriterionLabel"
        Me.ScreeningCriterionLabel.Size = New System.Drawing.Size(125, 16)
        Me.ScreeningCriterionLabel.TabIndex = 22
        Me.ScreeningCriterionLabel.Text = "Probability Criterion:"
        '
        'RegressionSelection
        '
        Me.RegressionSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RegressionSelection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegressionSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegressionSelection.FormattingEnabled = True
        Me.RegressionSelection.Items.AddRange(New Object() {"Minimum AICc", "Minimum BIC"})
        Me.RegressionSelection.Location = New System.Drawing.Point(51, 188)
        Me.RegressionSelection.Name = "RegressionSelection"
        Me.RegressionSelection.Size = New System.Drawing.Size(184, 24)
        Me.RegressionSelection.TabIndex = 21
        '
        'PerformScreening
        '
        Me.PerformScreening.AutoSize = True
        Me.PerformScreening.Checked = True
        Me.PerformScreening.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PerformScreening.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PerformScreening.Location = New System.Drawing.Point(11, 110)
        Me.PerformScreening.Name = "PerformScreening"
        Me.PerformScreening.Size = New System.Drawing.Size(302, 20)
        Me.PerformScreening.TabIndex = 20
        Me.PerformScreening.Text = "Screen Predictors Prior to Regression Modeling"
        Me.PerformScreening.UseVisualStyleBackColor = True
        '
        'PerformPCR
        '
        Me.PerformPCR.AutoSize = True
        Me.PerformPCR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PerformPCR.Location = New System.Drawing.Point(11, 24)
        Me.PerformPCR.Name = "PerformPCR"
        Me.PerformPCR.Size = New System.Drawing.Size(272, 20)
        Me.PerformPCR.TabIndex = 19
        Me.PerformPCR.Text = "Perform Principal Components Regression"
        Me.PerformPCR.UseVisualStyleBackColor = True
        '
        'EigenCutoff
        '
        Me.EigenCutoff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EigenCutoff.Enabled = False
        Me.EigenCutoff.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EigenCutoff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EigenCutoff.FormattingEnabled = True
        Me.EigenCutoff.Items.AddRange(New Object() {"Eigenvalue < 1", "Number of Eigenvalues =", "Proportional Variance <", "Cumulative Variance >", "All Eigenvalues"})
        Me.EigenCutoff.Location = New System.Drawing.Point(51, 74)
        Me.EigenCutoff.Name = "EigenCutoff"
        Me.EigenCutoff.Size = New System.Drawing.Size(184, 24)
        Me.EigenCutoff.TabIndex = 18
        '
        'EigenCutoffNumber
        '
        Me.EigenCutoffNumber.Enabled = False
        Me.EigenCutoffNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EigenCutoffNumber.Location = New System.Drawing.Point(241, 74)
        Me.EigenCutoffNumber.Name = "EigenCutoffNumber"
        Me.EigenCutoffNumber.Size = New System.Drawing.Size(57, 22)
        Me.EigenCutoffNumber.TabIndex = 6
        '
        'VerificationPeriodLabel
        '
        Me.VerificationPeriodLabel.AutoSize = True
        Me.VerificationPeriodLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerificationPeriodLabel.Location = New System.Drawing.Point(325, 110)
        Me.VerificationPeriodLabel.Name = "VerificationPeriodLabel"
        Me.VerificationPeriodLabel.Size = New System.Drawing.Size(116, 16)
        Me.VerificationPeriodLabel.TabIndex = 17
        Me.VerificationPeriodLabel.Text = "Verification Period:"
        '
        'CalibrationPeriodLabel
        '
        Me.CalibrationPeriodLabel.AutoSize = True
        Me.CalibrationPeriodLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalibrationPeriodLabel.Location = New System.Drawing.Point(325, 25)
        Me.CalibrationPeriodLabel.Name = "CalibrationPeriodLabel"
        Me.CalibrationPeriodLabel.Size = New System.Drawing.Size(114, 16)
        Me.CalibrationPeriodLabel.TabIndex = 16
        Me.CalibrationPeriodLabel.Text = "Calibration Period:"
        '
        'RegressionCriterionLabel
        '
        Me.RegressionCriterionLabel.AutoSize = True
        Me.RegressionCriterionLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegressionCriterionLabel.Location = New System.Drawing.Point(9, 163)
        Me.RegressionCriterionLabel.Name = "RegressionCriterionLabel"
        Me.RegressionCriterionLabel.Size = New System.Drawing.Size(175, 16)
        Me.RegressionCriterionLabel.TabIndex = 15
        Me.RegressionCriterionLabel.Text = "Criterion for Model Selection:"
        '
        'EigenvalueCutoffLabel
        '
        Me.EigenvalueCutoffLabel.AutoSize = True
        Me.EigenvalueCutoffLabel.Enabled = False
        Me.EigenvalueCutoffLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EigenvalueCutoffLabel.Location = New System.Drawing.Point(37, 49)
        Me.EigenvalueCutoffLabel.Name = "EigenvalueCutoffLabel"
        Me.EigenvalueCutoffLabel.Size = New System.Drawing.Size(163, 16)
        Me.EigenvalueCutoffLabel.TabIndex = 10
        Me.EigenvalueCutoffLabel.Text = "Eigenvalue Cutoff Criterion:"
        '
        'VerEndYear
        '
        Me.VerEndYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerEndYear.Location = New System.Drawing.Point(438, 165)
        Me.VerEndYear.Name = "VerEndYear"
        Me.VerEndYear.Size = New System.Drawing.Size(57, 22)
        Me.VerEndYear.TabIndex = 11
        '
        'VerStartYear
        '
        Me.VerStartYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerStartYear.Location = New System.Drawing.Point(438, 136)
        Me.VerStartYear.Name = "VerStartYear"
        Me.VerStartYear.Size = New System.Drawing.Size(57, 22)
        Me.VerStartYear.TabIndex = 10
        '
        'CalEndYear
        '
        Me.CalEndYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalEndYear.Location = New System.Drawing.Point(438, 77)
        Me.CalEndYear.Name = "CalEndYear"
        Me.CalEndYear.Size = New System.Drawing.Size(57, 22)
        Me.CalEndYear.TabIndex = 9
        '
        'CalStartYear
        '
        Me.CalStartYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalStartYear.Location = New System.Drawing.Point(438, 49)
        Me.CalStartYear.Name = "CalStartYear"
        Me.CalStartYear.Size = New System.Drawing.Size(57, 22)
        Me.CalStartYear.TabIndex = 8
        '
        'VerEndYearLabel
        '
        Me.VerEndYearLabel.AutoSize = True
        Me.VerEndYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerEndYearLabel.Location = New System.Drawing.Point(354, 168)
        Me.VerEndYearLabel.Name = "VerEndYearLabel"
        Me.VerEndYearLabel.Size = New System.Drawing.Size(65, 16)
        Me.VerEndYearLabel.TabIndex = 8
        Me.VerEndYearLabel.Text = "End Year:"
        '
        'VerStartYearLabel
        '
        Me.VerStartYearLabel.AutoSize = True
        Me.VerStartYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerStartYearLabel.Location = New System.Drawing.Point(354, 139)
        Me.VerStartYearLabel.Name = "VerStartYearLabel"
        Me.VerStartYearLabel.Size = New System.Drawing.Size(70, 16)
        Me.VerStartYearLabel.TabIndex = 7
        Me.VerStartYearLabel.Text = "Start Year:"
        '
        'CalEndYearLabel
        '
        Me.CalEndYearLabel.AutoSize = True
        Me.CalEndYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalEndYearLabel.Location = New System.Drawing.Point(354, 80)
        Me.CalEndYearLabel.Name = "CalEndYearLabel"
        Me.CalEndYearLabel.Size = New System.Drawing.Size(65, 16)
        Me.CalEndYearLabel.TabIndex = 1
        Me.CalEndYearLabel.Text = "End Year:"
        '
        'CalStartYearLabel
        '
        Me.CalStartYearLabel.AutoSize = True
        Me.CalStartYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalStartYearLabel.Location = New System.Drawing.Point(354, 52)
        Me.CalStartYearLabel.Name = "CalStartYearLabel"
        Me.CalStartYearLabel.Size = New System.Drawing.Size(70, 16)
        Me.CalStartYearLabel.TabIndex = 0
        Me.CalStartYearLabel.Text = "Start Year:"
        '
        'OutputStatisticsGroup
        '
        Me.OutputStatisticsGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputStatisticsGroup.Controls.Add(Me.ResidualsButton)
        Me.OutputStatisticsGroup.Controls.Add(Me.Button_Plot)
        Me.OutputStatisticsGroup.Controls.Add(Me.OutputStatistics)
        Me.OutputStatisticsGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputStatisticsGroup.ForeColor = System.Drawing.Color.White
        Me.OutputStatisticsGroup.Location = New System.Drawing.Point(548, 247)
        Me.OutputStatisticsGroup.Name = "OutputStatisticsGroup"
        Me.OutputStatisticsGroup.Size = New System.Drawing.Size(536, 316)
        Me.OutputStatisticsGroup.TabIndex = 6
        Me.OutputStatisticsGroup.TabStop = False
        Me.OutputStatisticsGroup.Text = "Output Statistics"
        '
        'ResidualsButton
        '
        Me.ResidualsButton.Enabled = False
        Me.ResidualsButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResidualsButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResidualsButton.Location = New System.Drawing.Point(405, 280)
        Me.ResidualsButton.Name = "ResidualsButton"
        Me.ResidualsButton.Size = New System.Drawing.Size(120, 27)
        Me.ResidualsButton.TabIndex = 3
        Me.ResidualsButton.Text = "Residuals..."
        Me.ResidualsButton.UseVisualStyleBackColor = True
        '
        'Button_Plot
        '
        Me.Button_Plot.Enabled = False
        Me.Button_Plot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Plot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Plot.Location = New System.Drawing.Point(11, 280)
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
        Me.OutputStatistics.Size = New System.Drawing.Size(514, 249)
        Me.OutputStatistics.TabIndex = 1
        Me.OutputStatistics.TabStop = False
        Me.OutputStatistics.WordWrap = False
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(4, 653)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 36
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'Regression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1094, 675)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.OutputStatisticsGroup)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.PredictorInputGroup)
        Me.Controls.Add(Me.PredictandInputGroup)
        Me.Controls.Add(Me.ParametersGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "regression.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Regression"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regression Modeling"
        Me.PredictorInputGroup.ResumeLayout(False)
        Me.PredictorInputGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.PredictandInputGroup.ResumeLayout(False)
        Me.PredictandInputGroup.PerformLayout()
        Me.ParametersGroup.ResumeLayout(False)
        Me.ParametersGroup.PerformLayout()
        Me.OutputStatisticsGroup.ResumeLayout(False)
        Me.OutputStatisticsGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
