<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ContingencyTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContingencyTable))
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.Variable2Column = New System.Windows.Forms.TextBox()
        Me.Variable2ColumnLabel = New System.Windows.Forms.Label()
        Me.Variable1Column = New System.Windows.Forms.TextBox()
        Me.Variable1ColumnLabel = New System.Windows.Forms.Label()
        Me.StartRow = New System.Windows.Forms.TextBox()
        Me.InputFile = New System.Windows.Forms.TextBox()
        Me.InputFileBrowse = New System.Windows.Forms.Button()
        Me.StartRowLabel = New System.Windows.Forms.Label()
        Me.InputFileLabel = New System.Windows.Forms.Label()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputHeader = New System.Windows.Forms.TextBox()
        Me.OutputHeaderLabel = New System.Windows.Forms.Label()
        Me.OutputFile = New System.Windows.Forms.TextBox()
        Me.OutputFileBrowse = New System.Windows.Forms.Button()
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.ParametersGroup = New System.Windows.Forms.GroupBox()
        Me.Table4x4 = New System.Windows.Forms.RadioButton()
        Me.Table2x2 = New System.Windows.Forms.RadioButton()
        Me.ContingencyTableTypeLabel = New System.Windows.Forms.Label()
        Me.AnalysisPeriodLabel = New System.Windows.Forms.Label()
        Me.AnalysisEndYear = New System.Windows.Forms.TextBox()
        Me.AnalysisStartYear = New System.Windows.Forms.TextBox()
        Me.CalEndYearLabel = New System.Windows.Forms.Label()
        Me.CalStartYearLabel = New System.Windows.Forms.Label()
        Me.OutputContingencyTableGroup = New System.Windows.Forms.GroupBox()
        Me.OutputContingencyTable = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.HundredPercentLabel = New System.Windows.Forms.Label()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.InputGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.ParametersGroup.SuspendLayout()
        Me.OutputContingencyTableGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.Variable2Column)
        Me.InputGroup.Controls.Add(Me.Variable2ColumnLabel)
        Me.InputGroup.Controls.Add(Me.Variable1Column)
        Me.InputGroup.Controls.Add(Me.Variable1ColumnLabel)
        Me.InputGroup.Controls.Add(Me.StartRow)
        Me.InputGroup.Controls.Add(Me.InputFile)
        Me.InputGroup.Controls.Add(Me.InputFileBrowse)
        Me.InputGroup.Controls.Add(Me.StartRowLabel)
        Me.InputGroup.Controls.Add(Me.InputFileLabel)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.ForeColor = System.Drawing.Color.White
        Me.InputGroup.Location = New System.Drawing.Point(8, 9)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(536, 157)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input Data"
        '
        'Variable2Column
        '
        Me.Variable2Column.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Variable2Column.Location = New System.Drawing.Point(178, 124)
        Me.Variable2Column.Name = "Variable2Column"
        Me.Variable2Column.Size = New System.Drawing.Size(57, 22)
        Me.Variable2Column.TabIndex = 4
        '
        'Variable2ColumnLabel
        '
        Me.Variable2ColumnLabel.AutoSize = True
        Me.Variable2ColumnLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Variable2ColumnLabel.Location = New System.Drawing.Point(6, 127)
        Me.Variable2ColumnLabel.Name = "Variable2ColumnLabel"
        Me.Variable2ColumnLabel.Size = New System.Drawing.Size(166, 16)
        Me.Variable2ColumnLabel.TabIndex = 20
        Me.Variable2ColumnLabel.Text = "Variable 2 Column Number:"
        '
        'Variable1Column
        '
        Me.Variable1Column.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Variable1Column.Location = New System.Drawing.Point(178, 91)
        Me.Variable1Column.Name = "Variable1Column"
        Me.Variable1Column.Size = New System.Drawing.Size(57, 22)
        Me.Variable1Column.TabIndex = 3
        '
        'Variable1ColumnLabel
        '
        Me.Variable1ColumnLabel.AutoSize = True
        Me.Variable1ColumnLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Variable1ColumnLabel.Location = New System.Drawing.Point(6, 94)
        Me.Variable1ColumnLabel.Name = "Variable1ColumnLabel"
        Me.Variable1ColumnLabel.Size = New System.Drawing.Size(166, 16)
        Me.Variable1ColumnLabel.TabIndex = 19
        Me.Variable1ColumnLabel.Text = "Variable 1 Column Number:"
        '
        'StartRow
        '
        Me.StartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartRow.Location = New System.Drawing.Point(178, 59)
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
        Me.StartRowLabel.Location = New System.Drawing.Point(6, 62)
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
        Me.OutputGroup.Location = New System.Drawing.Point(8, 172)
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
        'ParametersGroup
        '
        Me.ParametersGroup.BackColor = System.Drawing.Color.Transparent
        Me.ParametersGroup.Controls.Add(Me.Table4x4)
        Me.ParametersGroup.Controls.Add(Me.Table2x2)
        Me.ParametersGroup.Controls.Add(Me.ContingencyTableTypeLabel)
        Me.ParametersGroup.Controls.Add(Me.AnalysisPeriodLabel)
        Me.ParametersGroup.Controls.Add(Me.AnalysisEndYear)
        Me.ParametersGroup.Controls.Add(Me.AnalysisStartYear)
        Me.ParametersGroup.Controls.Add(Me.CalEndYearLabel)
        Me.ParametersGroup.Controls.Add(Me.CalStartYearLabel)
        Me.ParametersGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParametersGroup.ForeColor = System.Drawing.Color.White
        Me.ParametersGroup.Location = New System.Drawing.Point(8, 270)
        Me.ParametersGroup.Name = "ParametersGroup"
        Me.ParametersGroup.Size = New System.Drawing.Size(536, 110)
        Me.ParametersGroup.TabIndex = 3
        Me.ParametersGroup.TabStop = False
        Me.ParametersGroup.Text = "Parameters"
        '
        'Table4x4
        '
        Me.Table4x4.AutoSize = True
        Me.Table4x4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Table4x4.Location = New System.Drawing.Point(275, 78)
        Me.Table4x4.Name = "Table4x4"
        Me.Table4x4.Size = New System.Drawing.Size(55, 20)
        Me.Table4x4.TabIndex = 4
        Me.Table4x4.Text = "4 x 4"
        Me.Table4x4.UseVisualStyleBackColor = True
        '
        'Table2x2
        '
        Me.Table2x2.AutoSize = True
        Me.Table2x2.Checked = True
        Me.Table2x2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Table2x2.Location = New System.Drawing.Point(275, 52)
        Me.Table2x2.Name = "Table2x2"
        Me.Table2x2.Size = New System.Drawing.Size(55, 20)
        Me.Table2x2.TabIndex = 3
        Me.Table2x2.TabStop = True
        Me.Table2x2.Text = "2 x 2"
        Me.Table2x2.UseVisualStyleBackColor = True
        '
        'ContingencyTableTypeLabel
        '
        Me.ContingencyTableTypeLabel.AutoSize = True
        Me.ContingencyTableTypeLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContingencyTableTypeLabel.Location = New System.Drawing.Point(237, 27)
        Me.ContingencyTableTypeLabel.Name = "ContingencyTableTypeLabel"
        Me.ContingencyTableTypeLabel.Size = New System.Drawing.Size(163, 16)
        Me.ContingencyTableTypeLabel.TabIndex = 17
        Me.ContingencyTableTypeLabel.Text = "Type of Contingency Table:"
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
        'OutputContingencyTableGroup
        '
        Me.OutputContingencyTableGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputContingencyTableGroup.Controls.Add(Me.OutputContingencyTable)
        Me.OutputContingencyTableGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputContingencyTableGroup.ForeColor = System.Drawing.Color.White
        Me.OutputContingencyTableGroup.Location = New System.Drawing.Point(550, 9)
        Me.OutputContingencyTableGroup.Name = "OutputContingencyTableGroup"
        Me.OutputContingencyTableGroup.Size = New System.Drawing.Size(536, 371)
        Me.OutputContingencyTableGroup.TabIndex = 5
        Me.OutputContingencyTableGroup.TabStop = False
        Me.OutputContingencyTableGroup.Text = "Output Contingency Table"
        '
        'OutputContingencyTable
        '
        Me.OutputContingencyTable.BackColor = System.Drawing.Color.DimGray
        Me.OutputContingencyTable.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputContingencyTable.ForeColor = System.Drawing.Color.White
        Me.OutputContingencyTable.Location = New System.Drawing.Point(11, 21)
        Me.OutputContingencyTable.Multiline = True
        Me.OutputContingencyTable.Name = "OutputContingencyTable"
        Me.OutputContingencyTable.ReadOnly = True
        Me.OutputContingencyTable.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.OutputContingencyTable.Size = New System.Drawing.Size(514, 338)
        Me.OutputContingencyTable.TabIndex = 1
        Me.OutputContingencyTable.TabStop = False
        Me.OutputContingencyTable.WordWrap = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(6, 464)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 56
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(6, 434)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 54
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(39, 429)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(1003, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 53
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(486, 391)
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
        Me.HundredPercentLabel.Location = New System.Drawing.Point(1048, 434)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 55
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
        'ContingencyTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1095, 486)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.OutputContingencyTableGroup)
        Me.Controls.Add(Me.ParametersGroup)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "contingencytable.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ContingencyTable"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contingency Table Analysis"
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.ParametersGroup.ResumeLayout(False)
        Me.ParametersGroup.PerformLayout()
        Me.OutputContingencyTableGroup.ResumeLayout(False)
        Me.OutputContingencyTableGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Variable2Column As System.Windows.Forms.TextBox
    Friend WithEvents Variable2ColumnLabel As System.Windows.Forms.Label
    Friend WithEvents Variable1Column As System.Windows.Forms.TextBox
    Friend WithEvents Variable1ColumnLabel As System.Windows.Forms.Label
    Friend WithEvents StartRow As System.Windows.Forms.TextBox
    Friend WithEvents InputFile As System.Windows.Forms.TextBox
    Friend WithEvents InputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents StartRowLabel As System.Windows.Forms.Label
    Friend WithEvents InputFileLabel As System.Windows.Forms.Label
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
    Friend WithEvents OutputContingencyTableGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputContingencyTable As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents Table4x4 As System.Windows.Forms.RadioButton
    Friend WithEvents Table2x2 As System.Windows.Forms.RadioButton
    Friend WithEvents ContingencyTableTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider

End Class
