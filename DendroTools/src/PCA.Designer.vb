<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PCA))
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.NumberPCs = New System.Windows.Forms.TextBox()
        Me.NumberPCsLabel = New System.Windows.Forms.Label()
        Me.RotationVarimax = New System.Windows.Forms.CheckBox()
        Me.InputVariables = New System.Windows.Forms.TextBox()
        Me.InputVariablesLabel = New System.Windows.Forms.Label()
        Me.InputEndYear = New System.Windows.Forms.TextBox()
        Me.InputEndYearLabel = New System.Windows.Forms.Label()
        Me.InputStartYear = New System.Windows.Forms.TextBox()
        Me.InputStartYearLabel = New System.Windows.Forms.Label()
        Me.InputStartRow = New System.Windows.Forms.TextBox()
        Me.InputFile = New System.Windows.Forms.TextBox()
        Me.InputFileBrowse = New System.Windows.Forms.Button()
        Me.InputStartRowLabel = New System.Windows.Forms.Label()
        Me.InputFileLabel = New System.Windows.Forms.Label()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputHeader = New System.Windows.Forms.TextBox()
        Me.OutputHeaderLabel = New System.Windows.Forms.Label()
        Me.OutputFile = New System.Windows.Forms.TextBox()
        Me.OutputFileBrowse = New System.Windows.Forms.Button()
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.HundredPercentLabel = New System.Windows.Forms.Label()
        Me.OutputResultsGroup = New System.Windows.Forms.GroupBox()
        Me.TabbedResults = New System.Windows.Forms.TabControl()
        Me.TabbedResults_Eigenvalues = New System.Windows.Forms.TabPage()
        Me.Results_Eigenvalues = New System.Windows.Forms.TextBox()
        Me.Button_Eigenvalues = New System.Windows.Forms.Button()
        Me.TabbedResults_Loadings = New System.Windows.Forms.TabPage()
        Me.Results_Loadings = New System.Windows.Forms.TextBox()
        Me.Button_Loadings = New System.Windows.Forms.Button()
        Me.TabbedResults_PCScores = New System.Windows.Forms.TabPage()
        Me.Results_Scores = New System.Windows.Forms.TextBox()
        Me.Button_Scores = New System.Windows.Forms.Button()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.InputGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.OutputResultsGroup.SuspendLayout()
        Me.TabbedResults.SuspendLayout()
        Me.TabbedResults_Eigenvalues.SuspendLayout()
        Me.TabbedResults_Loadings.SuspendLayout()
        Me.TabbedResults_PCScores.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.NumberPCs)
        Me.InputGroup.Controls.Add(Me.NumberPCsLabel)
        Me.InputGroup.Controls.Add(Me.RotationVarimax)
        Me.InputGroup.Controls.Add(Me.InputVariables)
        Me.InputGroup.Controls.Add(Me.InputVariablesLabel)
        Me.InputGroup.Controls.Add(Me.InputEndYear)
        Me.InputGroup.Controls.Add(Me.InputEndYearLabel)
        Me.InputGroup.Controls.Add(Me.InputStartYear)
        Me.InputGroup.Controls.Add(Me.InputStartYearLabel)
        Me.InputGroup.Controls.Add(Me.InputStartRow)
        Me.InputGroup.Controls.Add(Me.InputFile)
        Me.InputGroup.Controls.Add(Me.InputFileBrowse)
        Me.InputGroup.Controls.Add(Me.InputStartRowLabel)
        Me.InputGroup.Controls.Add(Me.InputFileLabel)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.ForeColor = System.Drawing.Color.White
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(536, 255)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input Data"
        '
        'NumberPCs
        '
        Me.NumberPCs.Enabled = False
        Me.NumberPCs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberPCs.Location = New System.Drawing.Point(301, 218)
        Me.NumberPCs.Name = "NumberPCs"
        Me.NumberPCs.Size = New System.Drawing.Size(57, 22)
        Me.NumberPCs.TabIndex = 7
        '
        'NumberPCsLabel
        '
        Me.NumberPCsLabel.AutoSize = True
        Me.NumberPCsLabel.Enabled = False
        Me.NumberPCsLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberPCsLabel.Location = New System.Drawing.Point(35, 221)
        Me.NumberPCsLabel.Name = "NumberPCsLabel"
        Me.NumberPCsLabel.Size = New System.Drawing.Size(260, 16)
        Me.NumberPCsLabel.TabIndex = 14
        Me.NumberPCsLabel.Text = "Number of Principal Components to Output:"
        '
        'RotationVarimax
        '
        Me.RotationVarimax.AutoSize = True
        Me.RotationVarimax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RotationVarimax.Location = New System.Drawing.Point(9, 190)
        Me.RotationVarimax.Name = "RotationVarimax"
        Me.RotationVarimax.Size = New System.Drawing.Size(175, 20)
        Me.RotationVarimax.TabIndex = 6
        Me.RotationVarimax.Text = "Perform Varimax Rotation"
        Me.RotationVarimax.UseVisualStyleBackColor = True
        '
        'InputVariables
        '
        Me.InputVariables.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputVariables.Location = New System.Drawing.Point(140, 155)
        Me.InputVariables.Name = "InputVariables"
        Me.InputVariables.Size = New System.Drawing.Size(57, 22)
        Me.InputVariables.TabIndex = 5
        '
        'InputVariablesLabel
        '
        Me.InputVariablesLabel.AutoSize = True
        Me.InputVariablesLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputVariablesLabel.Location = New System.Drawing.Point(6, 158)
        Me.InputVariablesLabel.Name = "InputVariablesLabel"
        Me.InputVariablesLabel.Size = New System.Drawing.Size(128, 16)
        Me.InputVariablesLabel.TabIndex = 11
        Me.InputVariablesLabel.Text = "Number of Variables:"
        '
        'InputEndYear
        '
        Me.InputEndYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputEndYear.Location = New System.Drawing.Point(140, 123)
        Me.InputEndYear.Name = "InputEndYear"
        Me.InputEndYear.Size = New System.Drawing.Size(57, 22)
        Me.InputEndYear.TabIndex = 4
        '
        'InputEndYearLabel
        '
        Me.InputEndYearLabel.AutoSize = True
        Me.InputEndYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputEndYearLabel.Location = New System.Drawing.Point(6, 126)
        Me.InputEndYearLabel.Name = "InputEndYearLabel"
        Me.InputEndYearLabel.Size = New System.Drawing.Size(65, 16)
        Me.InputEndYearLabel.TabIndex = 9
        Me.InputEndYearLabel.Text = "End Year:"
        '
        'InputStartYear
        '
        Me.InputStartYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputStartYear.Location = New System.Drawing.Point(140, 91)
        Me.InputStartYear.Name = "InputStartYear"
        Me.InputStartYear.Size = New System.Drawing.Size(57, 22)
        Me.InputStartYear.TabIndex = 3
        '
        'InputStartYearLabel
        '
        Me.InputStartYearLabel.AutoSize = True
        Me.InputStartYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputStartYearLabel.Location = New System.Drawing.Point(6, 94)
        Me.InputStartYearLabel.Name = "InputStartYearLabel"
        Me.InputStartYearLabel.Size = New System.Drawing.Size(70, 16)
        Me.InputStartYearLabel.TabIndex = 7
        Me.InputStartYearLabel.Text = "Start Year:"
        '
        'InputStartRow
        '
        Me.InputStartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputStartRow.Location = New System.Drawing.Point(140, 59)
        Me.InputStartRow.Name = "InputStartRow"
        Me.InputStartRow.Size = New System.Drawing.Size(57, 22)
        Me.InputStartRow.TabIndex = 2
        '
        'InputFile
        '
        Me.InputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFile.Location = New System.Drawing.Point(98, 27)
        Me.InputFile.Name = "InputFile"
        Me.InputFile.ReadOnly = True
        Me.InputFile.Size = New System.Drawing.Size(302, 22)
        Me.InputFile.TabIndex = 3
        Me.InputFile.TabStop = False
        '
        'InputFileBrowse
        '
        Me.InputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InputFileBrowse.Location = New System.Drawing.Point(406, 25)
        Me.InputFileBrowse.Name = "InputFileBrowse"
        Me.InputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.InputFileBrowse.TabIndex = 1
        Me.InputFileBrowse.Text = "Browse..."
        Me.InputFileBrowse.UseVisualStyleBackColor = True
        '
        'InputStartRowLabel
        '
        Me.InputStartRowLabel.AutoSize = True
        Me.InputStartRowLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputStartRowLabel.Location = New System.Drawing.Point(6, 62)
        Me.InputStartRowLabel.Name = "InputStartRowLabel"
        Me.InputStartRowLabel.Size = New System.Drawing.Size(69, 16)
        Me.InputStartRowLabel.TabIndex = 1
        Me.InputStartRowLabel.Text = "Start Row:"
        '
        'InputFileLabel
        '
        Me.InputFileLabel.AutoSize = True
        Me.InputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLabel.Location = New System.Drawing.Point(6, 30)
        Me.InputFileLabel.Name = "InputFileLabel"
        Me.InputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.InputFileLabel.TabIndex = 0
        Me.InputFileLabel.Text = "File:"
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
        Me.OutputGroup.Location = New System.Drawing.Point(12, 273)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(536, 92)
        Me.OutputGroup.TabIndex = 2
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
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(18, 432)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 38
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(51, 427)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(440, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 37
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunButton.Location = New System.Drawing.Point(212, 384)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(120, 27)
        Me.RunButton.TabIndex = 3
        Me.RunButton.Text = "Run"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'HundredPercentLabel
        '
        Me.HundredPercentLabel.AutoSize = True
        Me.HundredPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.HundredPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HundredPercentLabel.ForeColor = System.Drawing.Color.White
        Me.HundredPercentLabel.Location = New System.Drawing.Point(497, 432)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 39
        Me.HundredPercentLabel.Text = "100%"
        '
        'OutputResultsGroup
        '
        Me.OutputResultsGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputResultsGroup.Controls.Add(Me.TabbedResults)
        Me.OutputResultsGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputResultsGroup.ForeColor = System.Drawing.Color.White
        Me.OutputResultsGroup.Location = New System.Drawing.Point(554, 12)
        Me.OutputResultsGroup.Name = "OutputResultsGroup"
        Me.OutputResultsGroup.Size = New System.Drawing.Size(628, 476)
        Me.OutputResultsGroup.TabIndex = 40
        Me.OutputResultsGroup.TabStop = False
        Me.OutputResultsGroup.Text = "Results"
        '
        'TabbedResults
        '
        Me.TabbedResults.Controls.Add(Me.TabbedResults_Eigenvalues)
        Me.TabbedResults.Controls.Add(Me.TabbedResults_Loadings)
        Me.TabbedResults.Controls.Add(Me.TabbedResults_PCScores)
        Me.TabbedResults.Location = New System.Drawing.Point(6, 21)
        Me.TabbedResults.Name = "TabbedResults"
        Me.TabbedResults.SelectedIndex = 0
        Me.TabbedResults.Size = New System.Drawing.Size(616, 442)
        Me.TabbedResults.TabIndex = 4
        '
        'TabbedResults_Eigenvalues
        '
        Me.TabbedResults_Eigenvalues.BackColor = System.Drawing.Color.DimGray
        Me.TabbedResults_Eigenvalues.Controls.Add(Me.Results_Eigenvalues)
        Me.TabbedResults_Eigenvalues.Controls.Add(Me.Button_Eigenvalues)
        Me.TabbedResults_Eigenvalues.Location = New System.Drawing.Point(4, 25)
        Me.TabbedResults_Eigenvalues.Name = "TabbedResults_Eigenvalues"
        Me.TabbedResults_Eigenvalues.Padding = New System.Windows.Forms.Padding(3)
        Me.TabbedResults_Eigenvalues.Size = New System.Drawing.Size(608, 413)
        Me.TabbedResults_Eigenvalues.TabIndex = 0
        Me.TabbedResults_Eigenvalues.Text = "Eigenvalues"
        '
        'Results_Eigenvalues
        '
        Me.Results_Eigenvalues.BackColor = System.Drawing.Color.DimGray
        Me.Results_Eigenvalues.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Results_Eigenvalues.ForeColor = System.Drawing.Color.White
        Me.Results_Eigenvalues.Location = New System.Drawing.Point(6, 6)
        Me.Results_Eigenvalues.Multiline = True
        Me.Results_Eigenvalues.Name = "Results_Eigenvalues"
        Me.Results_Eigenvalues.ReadOnly = True
        Me.Results_Eigenvalues.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Results_Eigenvalues.Size = New System.Drawing.Size(596, 359)
        Me.Results_Eigenvalues.TabIndex = 5
        Me.Results_Eigenvalues.WordWrap = False
        '
        'Button_Eigenvalues
        '
        Me.Button_Eigenvalues.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Eigenvalues.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Eigenvalues.Location = New System.Drawing.Point(6, 378)
        Me.Button_Eigenvalues.Name = "Button_Eigenvalues"
        Me.Button_Eigenvalues.Size = New System.Drawing.Size(120, 27)
        Me.Button_Eigenvalues.TabIndex = 4
        Me.Button_Eigenvalues.Text = "Plot..."
        Me.Button_Eigenvalues.UseVisualStyleBackColor = True
        '
        'TabbedResults_Loadings
        '
        Me.TabbedResults_Loadings.Controls.Add(Me.Results_Loadings)
        Me.TabbedResults_Loadings.Controls.Add(Me.Button_Loadings)
        Me.TabbedResults_Loadings.Location = New System.Drawing.Point(4, 25)
        Me.TabbedResults_Loadings.Name = "TabbedResults_Loadings"
        Me.TabbedResults_Loadings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabbedResults_Loadings.Size = New System.Drawing.Size(608, 413)
        Me.TabbedResults_Loadings.TabIndex = 1
        Me.TabbedResults_Loadings.Text = "Loadings"
        Me.TabbedResults_Loadings.UseVisualStyleBackColor = True
        '
        'Results_Loadings
        '
        Me.Results_Loadings.BackColor = System.Drawing.Color.DimGray
        Me.Results_Loadings.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Results_Loadings.ForeColor = System.Drawing.Color.White
        Me.Results_Loadings.Location = New System.Drawing.Point(6, 6)
        Me.Results_Loadings.Multiline = True
        Me.Results_Loadings.Name = "Results_Loadings"
        Me.Results_Loadings.ReadOnly = True
        Me.Results_Loadings.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Results_Loadings.Size = New System.Drawing.Size(596, 359)
        Me.Results_Loadings.TabIndex = 6
        Me.Results_Loadings.WordWrap = False
        '
        'Button_Loadings
        '
        Me.Button_Loadings.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Loadings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Loadings.Location = New System.Drawing.Point(6, 378)
        Me.Button_Loadings.Name = "Button_Loadings"
        Me.Button_Loadings.Size = New System.Drawing.Size(120, 27)
        Me.Button_Loadings.TabIndex = 5
        Me.Button_Loadings.Text = "Plot..."
        Me.Button_Loadings.UseVisualStyleBackColor = True
        '
        'TabbedResults_PCScores
        '
        Me.TabbedResults_PCScores.Controls.Add(Me.Results_Scores)
        Me.TabbedResults_PCScores.Controls.Add(Me.Button_Scores)
        Me.TabbedResults_PCScores.Location = New System.Drawing.Point(4, 25)
        Me.TabbedResults_PCScores.Name = "TabbedResults_PCScores"
        Me.TabbedResults_PCScores.Size = New System.Drawing.Size(608, 413)
        Me.TabbedResults_PCScores.TabIndex = 2
        Me.TabbedResults_PCScores.Text = "Scores"
        Me.TabbedResults_PCScores.UseVisualStyleBackColor = True
        '
        'Results_Scores
        '
        Me.Results_Scores.BackColor = System.Drawing.Color.DimGray
        Me.Results_Scores.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Results_Scores.ForeColor = System.Drawing.Color.White
        Me.Results_Scores.Location = New System.Drawing.Point(6, 6)
        Me.Results_Scores.Multiline = True
        Me.Results_Scores.Name = "Results_Scores"
        Me.Results_Scores.ReadOnly = True
        Me.Results_Scores.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Results_Scores.Size = New System.Drawing.Size(596, 359)
        Me.Results_Scores.TabIndex = 7
        Me.Results_Scores.WordWrap = False
        '
        'Button_Scores
        '
        Me.Button_Scores.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Scores.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Scores.Location = New System.Drawing.Point(6, 378)
        Me.Button_Scores.Name = "Button_Scores"
        Me.Button_Scores.Size = New System.Drawing.Size(120, 27)
        Me.Button_Scores.TabIndex = 6
        Me.Button_Scores.Text = "Plot..."
        Me.Button_Scores.UseVisualStyleBackColor = True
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
        Me.StatusLabel.Location = New System.Drawing.Point(18, 463)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 41
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'PCA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1194, 500)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.OutputResultsGroup)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "pca.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PCA"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Principal Components Analysis"
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.OutputResultsGroup.ResumeLayout(False)
        Me.TabbedResults.ResumeLayout(False)
        Me.TabbedResults_Eigenvalues.ResumeLayout(False)
        Me.TabbedResults_Eigenvalues.PerformLayout()
        Me.TabbedResults_Loadings.ResumeLayout(False)
        Me.TabbedResults_Loadings.PerformLayout()
        Me.TabbedResults_PCScores.ResumeLayout(False)
        Me.TabbedResults_PCScores.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InputEndYear As System.Windows.Forms.TextBox
    Friend WithEvents InputEndYearLabel As System.Windows.Forms.Label
    Friend WithEvents InputStartYear As System.Windows.Forms.TextBox
    Friend WithEvents InputStartYearLabel As System.Windows.Forms.Label
    Friend WithEvents InputStartRow As System.Windows.Forms.TextBox
    Friend WithEvents InputFile As System.Windows.Forms.TextBox
    Friend WithEvents InputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents InputStartRowLabel As System.Windows.Forms.Label
    Friend WithEvents InputFileLabel As System.Windows.Forms.Label
    Friend WithEvents InputVariables As System.Windows.Forms.TextBox
    Friend WithEvents InputVariablesLabel As System.Windows.Forms.Label
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputHeader As System.Windows.Forms.TextBox
    Friend WithEvents OutputHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFile As System.Windows.Forms.TextBox
    Friend WithEvents OutputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents OutputFileLabel As System.Windows.Forms.Label
    Friend WithEvents NumberPCs As System.Windows.Forms.TextBox
    Friend WithEvents NumberPCsLabel As System.Windows.Forms.Label
    Friend WithEvents RotationVarimax As System.Windows.Forms.CheckBox
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents OutputResultsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TabbedResults As System.Windows.Forms.TabControl
    Friend WithEvents TabbedResults_Eigenvalues As System.Windows.Forms.TabPage
    Friend WithEvents TabbedResults_Loadings As System.Windows.Forms.TabPage
    Friend WithEvents TabbedResults_PCScores As System.Windows.Forms.TabPage
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button_Eigenvalues As System.Windows.Forms.Button
    Friend WithEvents Button_Loadings As System.Windows.Forms.Button
    Friend WithEvents Button_Scores As System.Windows.Forms.Button
    Friend WithEvents Results_Eigenvalues As System.Windows.Forms.TextBox
    Friend WithEvents Results_Loadings As System.Windows.Forms.TextBox
    Friend WithEvents Results_Scores As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
