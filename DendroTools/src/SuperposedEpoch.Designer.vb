<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SuperposedEpoch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SuperposedEpoch))
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.EventYears = New System.Windows.Forms.TextBox()
        Me.EventYearsLabel = New System.Windows.Forms.Label()
        Me.StartRow = New System.Windows.Forms.TextBox()
        Me.InputFile = New System.Windows.Forms.TextBox()
        Me.InputFileBrowse = New System.Windows.Forms.Button()
        Me.StartRowLabel = New System.Windows.Forms.Label()
        Me.InputFileLabel = New System.Windows.Forms.Label()
        Me.ParametersGroup = New System.Windows.Forms.GroupBox()
        Me.Resamples = New System.Windows.Forms.TextBox()
        Me.ResamplesLabel = New System.Windows.Forms.Label()
        Me.LagYears = New System.Windows.Forms.TextBox()
        Me.LagYearsLabel = New System.Windows.Forms.Label()
        Me.AnalysisPeriodLabel = New System.Windows.Forms.Label()
        Me.AnalysisEndYear = New System.Windows.Forms.TextBox()
        Me.AnalysisStartYear = New System.Windows.Forms.TextBox()
        Me.CalEndYearLabel = New System.Windows.Forms.Label()
        Me.CalStartYearLabel = New System.Windows.Forms.Label()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputHeader = New System.Windows.Forms.TextBox()
        Me.OutputHeaderLabel = New System.Windows.Forms.Label()
        Me.OutputFile = New System.Windows.Forms.TextBox()
        Me.OutputFileBrowse = New System.Windows.Forms.Button()
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.OutputSEAGroup = New System.Windows.Forms.GroupBox()
        Me.OutputSEA = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.HundredPercentLabel = New System.Windows.Forms.Label()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.InputGroup.SuspendLayout()
        Me.ParametersGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.OutputSEAGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.EventYears)
        Me.InputGroup.Controls.Add(Me.EventYearsLabel)
        Me.InputGroup.Controls.Add(Me.StartRow)
        Me.InputGroup.Controls.Add(Me.InputFile)
        Me.InputGroup.Controls.Add(Me.InputFileBrowse)
        Me.InputGroup.Controls.Add(Me.StartRowLabel)
        Me.InputGroup.Controls.Add(Me.InputFileLabel)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.ForeColor = System.Drawing.Color.White
        Me.InputGroup.Location = New System.Drawing.Point(8, 9)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(536, 190)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input Data"
        '
        'EventYears
        '
        Me.EventYears.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventYears.Location = New System.Drawing.Point(98, 89)
        Me.EventYears.Multiline = True
        Me.EventYears.Name = "EventYears"
        Me.EventYears.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EventYears.Size = New System.Drawing.Size(113, 93)
        Me.EventYears.TabIndex = 3
        '
        'EventYearsLabel
        '
        Me.EventYearsLabel.AutoSize = True
        Me.EventYearsLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventYearsLabel.Location = New System.Drawing.Point(6, 92)
        Me.EventYearsLabel.Name = "EventYearsLabel"
        Me.EventYearsLabel.Size = New System.Drawing.Size(81, 16)
        Me.EventYearsLabel.TabIndex = 24
        Me.EventYearsLabel.Text = "Event Years:"
        '
        'StartRow
        '
        Me.StartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartRow.Location = New System.Drawing.Point(98, 58)
        Me.StartRow.Name = "StartRow"
        Me.StartRow.Size = New System.Drawing.Size(57, 22)
        Me.StartRow.TabIndex = 2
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
        'StartRowLabel
        '
        Me.StartRowLabel.AutoSize = True
        Me.StartRowLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartRowLabel.Location = New System.Drawing.Point(6, 61)
        Me.StartRowLabel.Name = "StartRowLabel"
        Me.StartRowLabel.Size = New System.Drawing.Size(69, 16)
        Me.StartRowLabel.TabIndex = 1
        Me.StartRowLabel.Text = "Start Row:"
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
        'ParametersGroup
        '
        Me.ParametersGroup.BackColor = System.Drawing.Color.Transparent
        Me.ParametersGroup.Controls.Add(Me.Resamples)
        Me.ParametersGroup.Controls.Add(Me.ResamplesLabel)
        Me.ParametersGroup.Controls.Add(Me.LagYears)
        Me.ParametersGroup.Controls.Add(Me.LagYearsLabel)
        Me.ParametersGroup.Controls.Add(Me.AnalysisPeriodLabel)
        Me.ParametersGroup.Controls.Add(Me.AnalysisEndYear)
        Me.ParametersGroup.Controls.Add(Me.AnalysisStartYear)
        Me.ParametersGroup.Controls.Add(Me.CalEndYearLabel)
        Me.ParametersGroup.Controls.Add(Me.CalStartYearLabel)
        Me.ParametersGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParametersGroup.ForeColor = System.Drawing.Color.White
        Me.ParametersGroup.Location = New System.Drawing.Point(8, 303)
        Me.ParametersGroup.Name = "ParametersGroup"
        Me.ParametersGroup.Size = New System.Drawing.Size(536, 110)
        Me.ParametersGroup.TabIndex = 3
        Me.ParametersGroup.TabStop = False
        Me.ParametersGroup.Text = "Parameters"
        '
        'Resamples
        '
        Me.Resamples.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Resamples.Location = New System.Drawing.Point(402, 79)
        Me.Resamples.Name = "Resamples"
        Me.Resamples.Size = New System.Drawing.Size(57, 22)
        Me.Resamples.TabIndex = 4
        Me.Resamples.Text = "1000"
        '
        'ResamplesLabel
        '
        Me.ResamplesLabel.AutoSize = True
        Me.ResamplesLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResamplesLabel.Location = New System.Drawing.Point(256, 82)
        Me.ResamplesLabel.Name = "ResamplesLabel"
        Me.ResamplesLabel.Size = New System.Drawing.Size(140, 16)
        Me.ResamplesLabel.TabIndex = 19
        Me.ResamplesLabel.Text = "Number of Resamples:"
        '
        'LagYears
        '
        Me.LagYears.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LagYears.Location = New System.Drawing.Point(402, 51)
        Me.LagYears.Name = "LagYears"
        Me.LagYears.Size = New System.Drawing.Size(57, 22)
        Me.LagYears.TabIndex = 3
        Me.LagYears.Text = "5"
        '
        'LagYearsLabel
        '
        Me.LagYearsLabel.AutoSize = True
        Me.LagYearsLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LagYearsLabel.Location = New System.Drawing.Point(230, 54)
        Me.LagYearsLabel.Name = "LagYearsLabel"
        Me.LagYearsLabel.Size = New System.Drawing.Size(166, 16)
        Me.LagYearsLabel.TabIndex = 17
        Me.LagYearsLabel.Text = "Years +/- Event to Analyze:"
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
        Me.OutputGroup.Location = New System.Drawing.Point(8, 205)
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
        'OutputSEAGroup
        '
        Me.OutputSEAGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputSEAGroup.Controls.Add(Me.OutputSEA)
        Me.OutputSEAGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputSEAGroup.ForeColor = System.Drawing.Color.White
        Me.OutputSEAGroup.Location = New System.Drawing.Point(550, 9)
        Me.OutputSEAGroup.Name = "OutputSEAGroup"
        Me.OutputSEAGroup.Size = New System.Drawing.Size(536, 404)
        Me.OutputSEAGroup.TabIndex = 5
        Me.OutputSEAGroup.TabStop = False
        Me.OutputSEAGroup.Text = "Output Superposed Epoch Analysis"
        '
        'OutputSEA
        '
        Me.OutputSEA.BackColor = System.Drawing.Color.DimGray
        Me.OutputSEA.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputSEA.ForeColor = System.Drawing.Color.White
        Me.OutputSEA.Location = New System.Drawing.Point(11, 21)
        Me.OutputSEA.Multiline = True
        Me.OutputSEA.Name = "OutputSEA"
        Me.OutputSEA.ReadOnly = True
        Me.OutputSEA.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.OutputSEA.Size = New System.Drawing.Size(514, 371)
        Me.OutputSEA.TabIndex = 1
        Me.OutputSEA.TabStop = False
        Me.OutputSEA.WordWrap = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(7, 498)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 51
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(7, 468)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 49
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(40, 463)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(1003, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 48
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(487, 425)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(120, 27)
        Me.RunButton.TabIndex = 4
        Me.RunButton.Text = "Run"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'HundredPercentLabel
        '
        Me.HundredPercentLabel.AutoSize = True
        Me.HundredPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.HundredPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HundredPercentLabel.ForeColor = System.Drawing.Color.White
        Me.HundredPercentLabel.Location = New System.Drawing.Point(1049, 468)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 50
        Me.HundredPercentLabel.Text = "100%"
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'SuperposedEpoch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1096, 520)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.OutputSEAGroup)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ParametersGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "superposedepoch.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SuperposedEpoch"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Superposed Epoch Analysis"
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.ParametersGroup.ResumeLayout(False)
        Me.ParametersGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.OutputSEAGroup.ResumeLayout(False)
        Me.OutputSEAGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StartRow As System.Windows.Forms.TextBox
    Friend WithEvents InputFile As System.Windows.Forms.TextBox
    Friend WithEvents InputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents StartRowLabel As System.Windows.Forms.Label
    Friend WithEvents InputFileLabel As System.Windows.Forms.Label
    Friend WithEvents ParametersGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AnalysisPeriodLabel As System.Windows.Forms.Label
    Friend WithEvents AnalysisEndYear As System.Windows.Forms.TextBox
    Friend WithEvents AnalysisStartYear As System.Windows.Forms.TextBox
    Friend WithEvents CalEndYearLabel As System.Windows.Forms.Label
    Friend WithEvents CalStartYearLabel As System.Windows.Forms.Label
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputHeader As System.Windows.Forms.TextBox
    Friend WithEvents OutputHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFile As System.Windows.Forms.TextBox
    Friend WithEvents OutputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents OutputFileLabel As System.Windows.Forms.Label
    Friend WithEvents OutputSEAGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputSEA As System.Windows.Forms.TextBox
    Friend WithEvents LagYears As System.Windows.Forms.TextBox
    Friend WithEvents LagYearsLabel As System.Windows.Forms.Label
    Friend WithEvents Resamples As System.Windows.Forms.TextBox
    Friend WithEvents ResamplesLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents EventYears As System.Windows.Forms.TextBox
    Friend WithEvents EventYearsLabel As System.Windows.Forms.Label
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
