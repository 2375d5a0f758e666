<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReturnTime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReturnTime))
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputFileBrowse = New System.Windows.Forms.Button()
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.OutputFile = New System.Windows.Forms.TextBox()
        Me.OutputHeaderLabel = New System.Windows.Forms.Label()
        Me.OutputHeader = New System.Windows.Forms.TextBox()
        Me.AnalysisGroup = New System.Windows.Forms.GroupBox()
        Me.CriticalAboveBelowSelect = New System.Windows.Forms.ComboBox()
        Me.NYearLabel = New System.Windows.Forms.Label()
        Me.NYearEntry = New System.Windows.Forms.TextBox()
        Me.EndYearEntry = New System.Windows.Forms.TextBox()
        Me.StartYearEntry = New System.Windows.Forms.TextBox()
        Me.EndYearLabel = New System.Windows.Forms.Label()
        Me.StartYearLabel = New System.Windows.Forms.Label()
        Me.CriticalValueLabel = New System.Windows.Forms.Label()
        Me.CriticalValueEntry = New System.Windows.Forms.TextBox()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.InputFileBrowse = New System.Windows.Forms.Button()
        Me.DataColumn = New System.Windows.Forms.TextBox()
        Me.DataColumnLabel = New System.Windows.Forms.Label()
        Me.StartRow = New System.Windows.Forms.TextBox()
        Me.StartRowLabel = New System.Windows.Forms.Label()
        Me.InputFileLabel = New System.Windows.Forms.Label()
        Me.InputFile = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.HundredPercentLabel = New System.Windows.Forms.Label()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.OutputGroup.SuspendLayout()
        Me.AnalysisGroup.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.OutputFileBrowse)
        Me.OutputGroup.Controls.Add(Me.OutputFileLabel)
        Me.OutputGroup.Controls.Add(Me.OutputFile)
        Me.OutputGroup.Controls.Add(Me.OutputHeaderLabel)
        Me.OutputGroup.Controls.Add(Me.OutputHeader)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.ForeColor = System.Drawing.Color.White
        Me.OutputGroup.Location = New System.Drawing.Point(8, 231)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(591, 95)
        Me.OutputGroup.TabIndex = 3
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'OutputFileBrowse
        '
        Me.OutputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OutputFileBrowse.Location = New System.Drawing.Point(447, 23)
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
        Me.OutputFileLabel.Location = New System.Drawing.Point(8, 28)
        Me.OutputFileLabel.Name = "OutputFileLabel"
        Me.OutputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.OutputFileLabel.TabIndex = 33
        Me.OutputFileLabel.Text = "File:"
        Me.OutputFileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFile
        '
        Me.OutputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFile.Location = New System.Drawing.Point(136, 25)
        Me.OutputFile.Name = "OutputFile"
        Me.OutputFile.ReadOnly = True
        Me.OutputFile.Size = New System.Drawing.Size(305, 22)
        Me.OutputFile.TabIndex = 32
        Me.OutputFile.TabStop = False
        '
        'OutputHeaderLabel
        '
        Me.OutputHeaderLabel.AutoSize = True
        Me.OutputHeaderLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputHeaderLabel.Location = New System.Drawing.Point(8, 62)
        Me.OutputHeaderLabel.Name = "OutputHeaderLabel"
        Me.OutputHeaderLabel.Size = New System.Drawing.Size(53, 16)
        Me.OutputHeaderLabel.TabIndex = 25
        Me.OutputHeaderLabel.Text = "Header:"
        Me.OutputHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputHeader
        '
        Me.OutputHeader.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputHeader.Location = New System.Drawing.Point(136, 59)
        Me.OutputHeader.Name = "OutputHeader"
        Me.OutputHeader.Size = New System.Drawing.Size(305, 22)
        Me.OutputHeader.TabIndex = 2
        '
        'AnalysisGroup
        '
        Me.AnalysisGroup.BackColor = System.Drawing.Color.Transparent
        Me.AnalysisGroup.Controls.Add(Me.CriticalAboveBelowSelect)
        Me.AnalysisGroup.Controls.Add(Me.NYearLabel)
        Me.AnalysisGroup.Controls.Add(Me.NYearEntry)
        Me.AnalysisGroup.Controls.Add(Me.EndYearEntry)
        Me.AnalysisGroup.Controls.Add(Me.StartYearEntry)
        Me.AnalysisGroup.Controls.Add(Me.EndYearLabel)
        Me.AnalysisGroup.Controls.Add(Me.StartYearLabel)
        Me.AnalysisGroup.Controls.Add(Me.CriticalValueLabel)
        Me.AnalysisGroup.Controls.Add(Me.CriticalValueEntry)
        Me.AnalysisGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisGroup.ForeColor = System.Drawing.Color.White
        Me.AnalysisGroup.Location = New System.Drawing.Point(8, 132)
        Me.AnalysisGroup.Name = "AnalysisGroup"
        Me.AnalysisGroup.Size = New System.Drawing.Size(591, 93)
        Me.AnalysisGroup.TabIndex = 2
        Me.AnalysisGroup.TabStop = False
        Me.AnalysisGroup.Text = "Analysis Input"
        '
        'CriticalAboveBelowSelect
        '
        Me.CriticalAboveBelowSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CriticalAboveBelowSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriticalAboveBelowSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CriticalAboveBelowSelect.Items.AddRange(New Object() {"> =", "< ="})
        Me.CriticalAboveBelowSelect.Location = New System.Drawing.Point(411, 24)
        Me.CriticalAboveBelowSelect.Name = "CriticalAboveBelowSelect"
        Me.CriticalAboveBelowSelect.Size = New System.Drawing.Size(89, 24)
        Me.CriticalAboveBelowSelect.TabIndex = 3
        '
        'NYearLabel
        '
        Me.NYearLabel.AutoSize = True
        Me.NYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NYearLabel.Location = New System.Drawing.Point(293, 63)
        Me.NYearLabel.Name = "NYearLabel"
        Me.NYearLabel.Size = New System.Drawing.Size(181, 16)
        Me.NYearLabel.TabIndex = 75
        Me.NYearLabel.Text = "Years to Compute Probability:"
        Me.NYearLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NYearEntry
        '
        Me.NYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NYearEntry.Location = New System.Drawing.Point(511, 60)
        Me.NYearEntry.Name = "NYearEntry"
        Me.NYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.NYearEntry.TabIndex = 5
        Me.NYearEntry.Text = "100"
        '
        'EndYearEntry
        '
        Me.EndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry.Location = New System.Drawing.Point(196, 59)
        Me.EndYearEntry.Name = "EndYearEntry"
        Me.EndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndYearEntry.TabIndex = 2
        '
        'StartYearEntry
        '
        Me.StartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry.Location = New System.Drawing.Point(196, 26)
        Me.StartYearEntry.Name = "StartYearEntry"
        Me.StartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartYearEntry.TabIndex = 1
        '
        'EndYearLabel
        '
        Me.EndYearLabel.AutoSize = True
        Me.EndYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearLabel.Location = New System.Drawing.Point(8, 63)
        Me.EndYearLabel.Name = "EndYearLabel"
        Me.EndYearLabel.Size = New System.Drawing.Size(133, 16)
        Me.EndYearLabel.TabIndex = 73
        Me.EndYearLabel.Text = "Year to End Analysis:"
        Me.EndYearLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartYearLabel
        '
        Me.StartYearLabel.AutoSize = True
        Me.StartYearLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearLabel.Location = New System.Drawing.Point(8, 29)
        Me.StartYearLabel.Name = "StartYearLabel"
        Me.StartYearLabel.Size = New System.Drawing.Size(138, 16)
        Me.StartYearLabel.TabIndex = 72
        Me.StartYearLabel.Text = "Year to Start Analysis:"
        Me.StartYearLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CriticalValueLabel
        '
        Me.CriticalValueLabel.AutoSize = True
        Me.CriticalValueLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriticalValueLabel.Location = New System.Drawing.Point(293, 28)
        Me.CriticalValueLabel.Name = "CriticalValueLabel"
        Me.CriticalValueLabel.Size = New System.Drawing.Size(88, 16)
        Me.CriticalValueLabel.TabIndex = 49
        Me.CriticalValueLabel.Text = "Critical Value:"
        Me.CriticalValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CriticalValueEntry
        '
        Me.CriticalValueEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriticalValueEntry.Location = New System.Drawing.Point(511, 25)
        Me.CriticalValueEntry.Name = "CriticalValueEntry"
        Me.CriticalValueEntry.Size = New System.Drawing.Size(56, 22)
        Me.CriticalValueEntry.TabIndex = 4
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.InputFileBrowse)
        Me.InputGroup.Controls.Add(Me.DataColumn)
        Me.InputGroup.Controls.Add(Me.DataColumnLabel)
        Me.InputGroup.Controls.Add(Me.StartRow)
        Me.InputGroup.Controls.Add(Me.StartRowLabel)
        Me.InputGroup.Controls.Add(Me.InputFileLabel)
        Me.InputGroup.Controls.Add(Me.InputFile)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.ForeColor = System.Drawing.Color.White
        Me.InputGroup.Location = New System.Drawing.Point(8, 9)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(591, 114)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'InputFileBrowse
        '
        Me.InputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InputFileBrowse.Location = New System.Drawing.Point(447, 17)
        Me.InputFileBrowse.Name = "InputFileBrowse"
        Me.InputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.InputFileBrowse.TabIndex = 1
        Me.InputFileBrowse.Text = "Browse..."
        Me.InputFileBrowse.UseVisualStyleBackColor = True
        '
        'DataColumn
        '
        Me.DataColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn.Location = New System.Drawing.Point(196, 83)
        Me.DataColumn.Name = "DataColumn"
        Me.DataColumn.Size = New System.Drawing.Size(56, 22)
        Me.DataColumn.TabIndex = 3
        '
        'DataColumnLabel
        '
        Me.DataColumnLabel.AutoSize = True
        Me.DataColumnLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumnLabel.Location = New System.Drawing.Point(8, 86)
        Me.DataColumnLabel.Name = "DataColumnLabel"
        Me.DataColumnLabel.Size = New System.Drawing.Size(136, 16)
        Me.DataColumnLabel.TabIndex = 46
        Me.DataColumnLabel.Text = "Data Column Number:"
        Me.DataColumnLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartRow
        '
        Me.StartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartRow.Location = New System.Drawing.Point(196, 51)
        Me.StartRow.Name = "StartRow"
        Me.StartRow.Size = New System.Drawing.Size(56, 22)
        Me.StartRow.TabIndex = 2
        '
        'StartRowLabel
        '
        Me.StartRowLabel.AutoSize = True
        Me.StartRowLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartRowLabel.Location = New System.Drawing.Point(8, 54)
        Me.StartRowLabel.Name = "StartRowLabel"
        Me.StartRowLabel.Size = New System.Drawing.Size(69, 16)
        Me.StartRowLabel.TabIndex = 36
        Me.StartRowLabel.Text = "Start Row:"
        Me.StartRowLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLabel
        '
        Me.InputFileLabel.AutoSize = True
        Me.InputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLabel.Location = New System.Drawing.Point(8, 22)
        Me.InputFileLabel.Name = "InputFileLabel"
        Me.InputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.InputFileLabel.TabIndex = 3
        Me.InputFileLabel.Text = "File:"
        Me.InputFileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFile
        '
        Me.InputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFile.Location = New System.Drawing.Point(136, 19)
        Me.InputFile.Name = "InputFile"
        Me.InputFile.ReadOnly = True
        Me.InputFile.Size = New System.Drawing.Size(305, 22)
        Me.InputFile.TabIndex = 4
        Me.InputFile.TabStop = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(5, 416)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 46
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(5, 385)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 44
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(38, 380)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(514, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 43
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(244, 340)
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
        Me.HundredPercentLabel.Location = New System.Drawing.Point(558, 385)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 45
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
        'ReturnTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(608, 440)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.AnalysisGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "returntime.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReturnTime"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Return Time Analysis"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.AnalysisGroup.ResumeLayout(False)
        Me.AnalysisGroup.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputFileLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFile As System.Windows.Forms.TextBox
    Friend WithEvents OutputHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OutputHeader As System.Windows.Forms.TextBox
    Friend WithEvents AnalysisGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CriticalAboveBelowSelect As System.Windows.Forms.ComboBox
    Friend WithEvents NYearLabel As System.Windows.Forms.Label
    Friend WithEvents NYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndYearLabel As System.Windows.Forms.Label
    Friend WithEvents StartYearLabel As System.Windows.Forms.Label
    Friend WithEvents CriticalValueLabel As System.Windows.Forms.Label
    Friend WithEvents CriticalValueEntry As System.Windows.Forms.TextBox
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DataColumn As System.Windows.Forms.TextBox
    Friend WithEvents DataColumnLabel As System.Windows.Forms.Label
    Friend WithEvents StartRow As System.Windows.Forms.TextBox
    Friend WithEvents StartRowLabel As System.Windows.Forms.Label
    Friend WithEvents InputFileLabel As System.Windows.Forms.Label
    Friend WithEvents InputFile As System.Windows.Forms.TextBox
    Friend WithEvents InputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents OutputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
