<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtractGHCNDaily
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtractGHCNDaily))
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.StartRow = New System.Windows.Forms.TextBox()
        Me.InputFile = New System.Windows.Forms.TextBox()
        Me.InputFileBrowse = New System.Windows.Forms.Button()
        Me.StartRowLabel = New System.Windows.Forms.Label()
        Me.InputFileLabel = New System.Windows.Forms.Label()
        Me.ExtractionOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.PrecipUnitsPanel = New System.Windows.Forms.Panel()
        Me.PrecipMM = New System.Windows.Forms.RadioButton()
        Me.PrecipCM = New System.Windows.Forms.RadioButton()
        Me.PrecipInches = New System.Windows.Forms.RadioButton()
        Me.TempUnitsPanel = New System.Windows.Forms.Panel()
        Me.TempDegF = New System.Windows.Forms.RadioButton()
        Me.TempDegC = New System.Windows.Forms.RadioButton()
        Me.TempOutputPanel = New System.Windows.Forms.Panel()
        Me.TempMean = New System.Windows.Forms.RadioButton()
        Me.TempMinMax = New System.Windows.Forms.RadioButton()
        Me.PrecipUnitsLabel = New System.Windows.Forms.Label()
        Me.TempOuputUnitsLabel = New System.Windows.Forms.Label()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputHeader = New System.Windows.Forms.TextBox()
        Me.OutputHeaderLabel = New System.Windows.Forms.Label()
        Me.OutputFile = New System.Windows.Forms.TextBox()
        Me.OutputFileBrowse = New System.Windows.Forms.Button()
        Me.OutputFileLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ZeroPercentLabel = New System.Windows.Forms.Label()
        Me.RunProgress = New System.Windows.Forms.ProgressBar()
        Me.HundredPercentLabel = New System.Windows.Forms.Label()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.InputGroup.SuspendLayout()
        Me.ExtractionOptionsGroup.SuspendLayout()
        Me.PrecipUnitsPanel.SuspendLayout()
        Me.TempUnitsPanel.SuspendLayout()
        Me.TempOutputPanel.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.StartRow)
        Me.InputGroup.Controls.Add(Me.InputFile)
        Me.InputGroup.Controls.Add(Me.InputFileBrowse)
        Me.InputGroup.Controls.Add(Me.StartRowLabel)
        Me.InputGroup.Controls.Add(Me.InputFileLabel)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.ForeColor = System.Drawing.Color.White
        Me.InputGroup.Location = New System.Drawing.Point(8, 9)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(536, 92)
        Me.InputGroup.TabIndex = 2
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input Data"
        '
        'StartRow
        '
        Me.StartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartRow.Location = New System.Drawing.Point(98, 59)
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
        'ExtractionOptionsGroup
        '
        Me.ExtractionOptionsGroup.BackColor = System.Drawing.Color.Transparent
        Me.ExtractionOptionsGroup.Controls.Add(Me.PrecipUnitsPanel)
        Me.ExtractionOptionsGroup.Controls.Add(Me.TempUnitsPanel)
        Me.ExtractionOptionsGroup.Controls.Add(Me.TempOutputPanel)
        Me.ExtractionOptionsGroup.Controls.Add(Me.PrecipUnitsLabel)
        Me.ExtractionOptionsGroup.Controls.Add(Me.TempOuputUnitsLabel)
        Me.ExtractionOptionsGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractionOptionsGroup.ForeColor = System.Drawing.Color.White
        Me.ExtractionOptionsGroup.Location = New System.Drawing.Point(8, 107)
        Me.ExtractionOptionsGroup.Name = "ExtractionOptionsGroup"
        Me.ExtractionOptionsGroup.Size = New System.Drawing.Size(536, 128)
        Me.ExtractionOptionsGroup.TabIndex = 3
        Me.ExtractionOptionsGroup.TabStop = False
        Me.ExtractionOptionsGroup.Text = "Extraction Options"
        '
        'PrecipUnitsPanel
        '
        Me.PrecipUnitsPanel.Controls.Add(Me.PrecipMM)
        Me.PrecipUnitsPanel.Controls.Add(Me.PrecipCM)
        Me.PrecipUnitsPanel.Controls.Add(Me.PrecipInches)
        Me.PrecipUnitsPanel.Location = New System.Drawing.Point(315, 54)
        Me.PrecipUnitsPanel.Name = "PrecipUnitsPanel"
        Me.PrecipUnitsPanel.Size = New System.Drawing.Size(189, 29)
        Me.PrecipUnitsPanel.TabIndex = 10
        '
        'PrecipMM
        '
        Me.PrecipMM.AutoSize = True
        Me.PrecipMM.Checked = True
        Me.PrecipMM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipMM.Location = New System.Drawing.Point(124, 3)
        Me.PrecipMM.Name = "PrecipMM"
        Me.PrecipMM.Size = New System.Drawing.Size(48, 20)
        Me.PrecipMM.TabIndex = 8
        Me.PrecipMM.TabStop = True
        Me.PrecipMM.Text = "mm"
        Me.PrecipMM.UseVisualStyleBackColor = True
        '
        'PrecipCM
        '
        Me.PrecipCM.AutoSize = True
        Me.PrecipCM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipCM.Location = New System.Drawing.Point(74, 3)
        Me.PrecipCM.Name = "PrecipCM"
        Me.PrecipCM.Size = New System.Drawing.Size(44, 20)
        Me.PrecipCM.TabIndex = 7
        Me.PrecipCM.Text = "cm"
        Me.PrecipCM.UseVisualStyleBackColor = True
        '
        'PrecipInches
        '
        Me.PrecipInches.AutoSize = True
        Me.PrecipInches.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipInches.Location = New System.Drawing.Point(4, 3)
        Me.PrecipInches.Name = "PrecipInches"
        Me.PrecipInches.Size = New System.Drawing.Size(64, 20)
        Me.PrecipInches.TabIndex = 6
        Me.PrecipInches.Text = "inches"
        Me.PrecipInches.UseVisualStyleBackColor = True
        '
        'TempUnitsPanel
        '
        Me.TempUnitsPanel.Controls.Add(Me.TempDegF)
        Me.TempUnitsPanel.Controls.Add(Me.TempDegC)
        Me.TempUnitsPanel.Location = New System.Drawing.Point(30, 89)
        Me.TempUnitsPanel.Name = "TempUnitsPanel"
        Me.TempUnitsPanel.Size = New System.Drawing.Size(188, 29)
        Me.TempUnitsPanel.TabIndex = 9
        '
        'TempDegF
        '
        Me.TempDegF.AutoSize = True
        Me.TempDegF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempDegF.Location = New System.Drawing.Point(85, 3)
        Me.TempDegF.Name = "TempDegF"
        Me.TempDegF.Size = New System.Drawing.Size(14, 13)
        Me.TempDegF.TabIndex = 4
        Me.TempDegF.UseVisualStyleBackColor = True
        '
        'TempDegC
        '
        Me.TempDegC.AutoSize = True
        Me.TempDegC.Checked = True
        Me.TempDegC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempDegC.Location = New System.Drawing.Point(3, 3)
        Me.TempDegC.Name = "TempDegC"
        Me.TempDegC.Size = New System.Drawing.Size(14, 13)
        Me.TempDegC.TabIndex = 3
        Me.TempDegC.TabStop = True
        Me.TempDegC.UseVisualStyleBackColor = True
        '
        'TempOutputPanel
        '
        Me.TempOutputPanel.Controls.Add(Me.TempMean)
        Me.TempOutputPanel.Controls.Add(Me.TempMinMax)
        Me.TempOutputPanel.Location = New System.Drawing.Point(30, 54)
        Me.TempOutputPanel.Name = "TempOutputPanel"
        Me.TempOutputPanel.Size = New System.Drawing.Size(189, 29)
        Me.TempOutputPanel.TabIndex = 8
        '
        'TempMean
        '
        Me.TempMean.AutoSize = True
        Me.TempMean.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempMean.Location = New System.Drawing.Point(85, 3)
        Me.TempMean.Name = "TempMean"
        Me.TempMean.Size = New System.Drawing.Size(58, 20)
        Me.TempMean.TabIndex = 2
        Me.TempMean.Text = "Mean"
        Me.TempMean.UseVisualStyleBackColor = True
        '
        'TempMinMax
        '
        Me.TempMinMax.AutoSize = True
        Me.TempMinMax.Checked = True
        Me.TempMinMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempMinMax.Location = New System.Drawing.Point(3, 3)
        Me.TempMinMax.Name = "TempMinMax"
        Me.TempMinMax.Size = New System.Drawing.Size(76, 20)
        Me.TempMinMax.TabIndex = 1
        Me.TempMinMax.TabStop = True
        Me.TempMinMax.Text = "Min/Max"
        Me.TempMinMax.UseVisualStyleBackColor = True
        '
        'PrecipUnitsLabel
        '
        Me.PrecipUnitsLabel.AutoSize = True
        Me.PrecipUnitsLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipUnitsLabel.Location = New System.Drawing.Point(312, 30)
        Me.PrecipUnitsLabel.Name = "PrecipUnitsLabel"
        Me.PrecipUnitsLabel.Size = New System.Drawing.Size(118, 16)
        Me.PrecipUnitsLabel.TabIndex = 7
        Me.PrecipUnitsLabel.Text = "Precipitation Units:"
        '
        'TempOuputUnitsLabel
        '
        Me.TempOuputUnitsLabel.AutoSize = True
        Me.TempOuputUnitsLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempOuputUnitsLabel.Location = New System.Drawing.Point(6, 30)
        Me.TempOuputUnitsLabel.Name = "TempOuputUnitsLabel"
        Me.TempOuputUnitsLabel.Size = New System.Drawing.Size(185, 16)
        Me.TempOuputUnitsLabel.TabIndex = 4
        Me.TempOuputUnitsLabel.Text = "Temperature Output and Units:"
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
        Me.OutputGroup.Location = New System.Drawing.Point(8, 241)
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
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(10, 414)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(95, 16)
        Me.StatusLabel.TabIndex = 65
        Me.StatusLabel.Text = "Status:  Ready"
        '
        'ZeroPercentLabel
        '
        Me.ZeroPercentLabel.AutoSize = True
        Me.ZeroPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZeroPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroPercentLabel.ForeColor = System.Drawing.Color.White
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(10, 386)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 63
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(43, 381)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(453, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 62
        '
        'HundredPercentLabel
        '
        Me.HundredPercentLabel.AutoSize = True
        Me.HundredPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.HundredPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HundredPercentLabel.ForeColor = System.Drawing.Color.White
        Me.HundredPercentLabel.Location = New System.Drawing.Point(502, 386)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 64
        Me.HundredPercentLabel.Text = "100%"
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(216, 344)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(120, 27)
        Me.RunButton.TabIndex = 61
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
        'ExtractGHCNDaily
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(553, 435)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ExtractionOptionsGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "extractghcndaily.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExtractGHCNDaily"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Extract GHCN Daily Station Data"
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.ExtractionOptionsGroup.ResumeLayout(False)
        Me.ExtractionOptionsGroup.PerformLayout()
        Me.PrecipUnitsPanel.ResumeLayout(False)
        Me.PrecipUnitsPanel.PerformLayout()
        Me.TempUnitsPanel.ResumeLayout(False)
        Me.TempUnitsPanel.PerformLayout()
        Me.TempOutputPanel.ResumeLayout(False)
        Me.TempOutputPanel.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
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
    Friend WithEvents ExtractionOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrecipUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents PrecipMM As System.Windows.Forms.RadioButton
    Friend WithEvents PrecipCM As System.Windows.Forms.RadioButton
    Friend WithEvents PrecipInches As System.Windows.Forms.RadioButton
    Friend WithEvents TempUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents TempDegF As System.Windows.Forms.RadioButton
    Friend WithEvents TempDegC As System.Windows.Forms.RadioButton
    Friend WithEvents TempOutputPanel As System.Windows.Forms.Panel
    Friend WithEvents TempMean As System.Windows.Forms.RadioButton
    Friend WithEvents TempMinMax As System.Windows.Forms.RadioButton
    Friend WithEvents PrecipUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents TempOuputUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputHeader As System.Windows.Forms.TextBox
    Friend WithEvents OutputHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFile As System.Windows.Forms.TextBox
    Friend WithEvents OutputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents OutputFileLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
