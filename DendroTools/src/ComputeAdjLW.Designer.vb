<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComputeAdjLW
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComputeAdjLW))
        Me.EarlywoodInputGroup = New System.Windows.Forms.GroupBox()
        Me.EarlywoodStartRow = New System.Windows.Forms.TextBox()
        Me.EarlywoodInputFile = New System.Windows.Forms.TextBox()
        Me.EarlywoodInputFileBrowse = New System.Windows.Forms.Button()
        Me.EarlywoodStartRowLabel = New System.Windows.Forms.Label()
        Me.EarlywoodInputFileLabel = New System.Windows.Forms.Label()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputHeader = New System.Windows.Forms.TextBox()
        Me.OutputHeaderLabel = New System.Windows.Forms.Label()
        Me.OutputFile = New System.Windows.Forms.TextBox()
        Me.OutputFileBrowse = New System.Windows.Forms.Button()
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.LatewoodInputGroup = New System.Windows.Forms.GroupBox()
        Me.LatewoodStartRow = New System.Windows.Forms.TextBox()
        Me.LatewoodInputFile = New System.Windows.Forms.TextBox()
        Me.LatewoodInputFileBrowse = New System.Windows.Forms.Button()
        Me.LatewoodStartRowLabel = New System.Windows.Forms.Label()
        Me.LatewoodInputFileLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.HundredPercentLabel = New System.Windows.Forms.Label()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.ParametersInputGroup = New System.Windows.Forms.GroupBox()
        Me.Robust = New System.Windows.Forms.RadioButton()
        Me.OLS = New System.Windows.Forms.RadioButton()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.EarlywoodInputGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.LatewoodInputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParametersInputGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'EarlywoodInputGroup
        '
        Me.EarlywoodInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.EarlywoodInputGroup.Controls.Add(Me.EarlywoodStartRow)
        Me.EarlywoodInputGroup.Controls.Add(Me.EarlywoodInputFile)
        Me.EarlywoodInputGroup.Controls.Add(Me.EarlywoodInputFileBrowse)
        Me.EarlywoodInputGroup.Controls.Add(Me.EarlywoodStartRowLabel)
        Me.EarlywoodInputGroup.Controls.Add(Me.EarlywoodInputFileLabel)
        Me.EarlywoodInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlywoodInputGroup.ForeColor = System.Drawing.Color.White
        Me.EarlywoodInputGroup.Location = New System.Drawing.Point(8, 9)
        Me.EarlywoodInputGroup.Name = "EarlywoodInputGroup"
        Me.EarlywoodInputGroup.Size = New System.Drawing.Size(536, 94)
        Me.EarlywoodInputGroup.TabIndex = 1
        Me.EarlywoodInputGroup.TabStop = False
        Me.EarlywoodInputGroup.Text = "Input Earlywood Chronology"
        '
        'EarlywoodStartRow
        '
        Me.EarlywoodStartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlywoodStartRow.Location = New System.Drawing.Point(98, 59)
        Me.EarlywoodStartRow.Name = "EarlywoodStartRow"
        Me.EarlywoodStartRow.Size = New System.Drawing.Size(57, 22)
        Me.EarlywoodStartRow.TabIndex = 2
        '
        'EarlywoodInputFile
        '
        Me.EarlywoodInputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlywoodInputFile.Location = New System.Drawing.Point(98, 27)
        Me.EarlywoodInputFile.Name = "EarlywoodInputFile"
        Me.EarlywoodInputFile.ReadOnly = True
        Me.EarlywoodInputFile.Size = New System.Drawing.Size(302, 22)
        Me.EarlywoodInputFile.TabIndex = 3
        Me.EarlywoodInputFile.TabStop = False
        '
        'EarlywoodInputFileBrowse
        '
        Me.EarlywoodInputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlywoodInputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EarlywoodInputFileBrowse.Location = New System.Drawing.Point(406, 25)
        Me.EarlywoodInputFileBrowse.Name = "EarlywoodInputFileBrowse"
        Me.EarlywoodInputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.EarlywoodInputFileBrowse.TabIndex = 1
        Me.EarlywoodInputFileBrowse.Text = "Browse..."
        Me.EarlywoodInputFileBrowse.UseVisualStyleBackColor = True
        '
        'EarlywoodStartRowLabel
        '
        Me.EarlywoodStartRowLabel.AutoSize = True
        Me.EarlywoodStartRowLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlywoodStartRowLabel.Location = New System.Drawing.Point(6, 62)
        Me.EarlywoodStartRowLabel.Name = "EarlywoodStartRowLabel"
        Me.EarlywoodStartRowLabel.Size = New System.Drawing.Size(69, 16)
        Me.EarlywoodStartRowLabel.TabIndex = 1
        Me.EarlywoodStartRowLabel.Text = "Start Row:"
        '
        'EarlywoodInputFileLabel
        '
        Me.EarlywoodInputFileLabel.AutoSize = True
        Me.EarlywoodInputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlywoodInputFileLabel.Location = New System.Drawing.Point(6, 30)
        Me.EarlywoodInputFileLabel.Name = "EarlywoodInputFileLabel"
        Me.EarlywoodInputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.EarlywoodInputFileLabel.TabIndex = 0
        Me.EarlywoodInputFileLabel.Text = "File:"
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
        Me.OutputGroup.Location = New System.Drawing.Point(8, 296)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(536, 92)
        Me.OutputGroup.TabIndex = 4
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
        'LatewoodInputGroup
        '
        Me.LatewoodInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.LatewoodInputGroup.Controls.Add(Me.LatewoodStartRow)
        Me.LatewoodInputGroup.Controls.Add(Me.LatewoodInputFile)
        Me.LatewoodInputGroup.Controls.Add(Me.LatewoodInputFileBrowse)
        Me.LatewoodInputGroup.Controls.Add(Me.LatewoodStartRowLabel)
        Me.LatewoodInputGroup.Controls.Add(Me.LatewoodInputFileLabel)
        Me.LatewoodInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatewoodInputGroup.ForeColor = System.Drawing.Color.White
        Me.LatewoodInputGroup.Location = New System.Drawing.Point(8, 109)
        Me.LatewoodInputGroup.Name = "LatewoodInputGroup"
        Me.LatewoodInputGroup.Size = New System.Drawing.Size(536, 95)
        Me.LatewoodInputGroup.TabIndex = 2
        Me.LatewoodInputGroup.TabStop = False
        Me.LatewoodInputGroup.Text = "Input Latewood Chronology"
        '
        'LatewoodStartRow
        '
        Me.LatewoodStartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatewoodStartRow.Location = New System.Drawing.Point(98, 61)
        Me.LatewoodStartRow.Name = "LatewoodStartRow"
        Me.LatewoodStartRow.Size = New System.Drawing.Size(57, 22)
        Me.LatewoodStartRow.TabIndex = 2
        '
        'LatewoodInputFile
        '
        Me.LatewoodInputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatewoodInputFile.Location = New System.Drawing.Point(98, 27)
        Me.LatewoodInputFile.Name = "LatewoodInputFile"
        Me.LatewoodInputFile.ReadOnly = True
        Me.LatewoodInputFile.Size = New System.Drawing.Size(302, 22)
        Me.LatewoodInputFile.TabIndex = 3
        Me.LatewoodInputFile.TabStop = False
        '
        'LatewoodInputFileBrowse
        '
        Me.LatewoodInputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatewoodInputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LatewoodInputFileBrowse.Location = New System.Drawing.Point(406, 25)
        Me.LatewoodInputFileBrowse.Name = "LatewoodInputFileBrowse"
        Me.LatewoodInputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.LatewoodInputFileBrowse.TabIndex = 1
        Me.LatewoodInputFileBrowse.Text = "Browse..."
        Me.LatewoodInputFileBrowse.UseVisualStyleBackColor = True
        '
        'LatewoodStartRowLabel
        '
        Me.LatewoodStartRowLabel.AutoSize = True
        Me.LatewoodStartRowLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatewoodStartRowLabel.Location = New System.Drawing.Point(6, 64)
        Me.LatewoodStartRowLabel.Name = "LatewoodStartRowLabel"
        Me.LatewoodStartRowLabel.Size = New System.Drawing.Size(69, 16)
        Me.LatewoodStartRowLabel.TabIndex = 1
        Me.LatewoodStartRowLabel.Text = "Start Row:"
        '
        'LatewoodInputFileLabel
        '
        Me.LatewoodInputFileLabel.AutoSize = True
        Me.LatewoodInputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatewoodInputFileLabel.Location = New System.Drawing.Point(6, 30)
        Me.LatewoodInputFileLabel.Name = "LatewoodInputFileLabel"
        Me.LatewoodInputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.LatewoodInputFileLabel.TabIndex = 0
        Me.LatewoodInputFileLabel.Text = "File:"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(9, 469)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 60
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(12, 442)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 58
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(45, 437)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(453, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 57
        '
        'HundredPercentLabel
        '
        Me.HundredPercentLabel.AutoSize = True
        Me.HundredPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.HundredPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HundredPercentLabel.ForeColor = System.Drawing.Color.White
        Me.HundredPercentLabel.Location = New System.Drawing.Point(502, 442)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 59
        Me.HundredPercentLabel.Text = "100%"
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(216, 399)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(120, 27)
        Me.RunButton.TabIndex = 5
        Me.RunButton.Text = "Run"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'ParametersInputGroup
        '
        Me.ParametersInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.ParametersInputGroup.Controls.Add(Me.Robust)
        Me.ParametersInputGroup.Controls.Add(Me.OLS)
        Me.ParametersInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParametersInputGroup.ForeColor = System.Drawing.Color.White
        Me.ParametersInputGroup.Location = New System.Drawing.Point(8, 210)
        Me.ParametersInputGroup.Name = "ParametersInputGroup"
        Me.ParametersInputGroup.Size = New System.Drawing.Size(536, 80)
        Me.ParametersInputGroup.TabIndex = 3
        Me.ParametersInputGroup.TabStop = False
        Me.ParametersInputGroup.Text = "Parameters"
        '
        'Robust
        '
        Me.Robust.AutoSize = True
        Me.Robust.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Robust.Location = New System.Drawing.Point(9, 50)
        Me.Robust.Name = "Robust"
        Me.Robust.Size = New System.Drawing.Size(287, 20)
        Me.Robust.TabIndex = 2
        Me.Robust.Text = "Robust Regression / Distribution Independent"
        Me.Robust.UseVisualStyleBackColor = True
        '
        'OLS
        '
        Me.OLS.AutoSize = True
        Me.OLS.Checked = True
        Me.OLS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OLS.Location = New System.Drawing.Point(9, 24)
        Me.OLS.Name = "OLS"
        Me.OLS.Size = New System.Drawing.Size(405, 20)
        Me.OLS.TabIndex = 1
        Me.OLS.TabStop = True
        Me.OLS.Text = "Ordinary Least Squares Regression / Assume Normal Distribution"
        Me.OLS.UseVisualStyleBackColor = True
        '
        'ComputeAdjLW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(553, 492)
        Me.Controls.Add(Me.ParametersInputGroup)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.EarlywoodInputGroup)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.LatewoodInputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "computeadjlw.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComputeAdjLW"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compute Adjusted Latewood"
        Me.EarlywoodInputGroup.ResumeLayout(False)
        Me.EarlywoodInputGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.LatewoodInputGroup.ResumeLayout(False)
        Me.LatewoodInputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParametersInputGroup.ResumeLayout(False)
        Me.ParametersInputGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EarlywoodInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EarlywoodStartRow As System.Windows.Forms.TextBox
    Friend WithEvents EarlywoodInputFile As System.Windows.Forms.TextBox
    Friend WithEvents EarlywoodInputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents EarlywoodStartRowLabel As System.Windows.Forms.Label
    Friend WithEvents EarlywoodInputFileLabel As System.Windows.Forms.Label
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputHeader As System.Windows.Forms.TextBox
    Friend WithEvents OutputHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFile As System.Windows.Forms.TextBox
    Friend WithEvents OutputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents OutputFileLabel As System.Windows.Forms.Label
    Friend WithEvents LatewoodInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LatewoodStartRow As System.Windows.Forms.TextBox
    Friend WithEvents LatewoodInputFile As System.Windows.Forms.TextBox
    Friend WithEvents LatewoodInputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents LatewoodStartRowLabel As System.Windows.Forms.Label
    Friend WithEvents LatewoodInputFileLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents ParametersInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Robust As System.Windows.Forms.RadioButton
    Friend WithEvents OLS As System.Windows.Forms.RadioButton
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
