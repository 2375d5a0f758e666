<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComputeAvgTotal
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComputeAvgTotal))
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.OutputFileBrowse = New System.Windows.Forms.Button
        Me.OutputFileLabel = New System.Windows.Forms.Label
        Me.OutputFile = New System.Windows.Forms.TextBox
        Me.OutputHeaderLabel = New System.Windows.Forms.Label
        Me.OutputHeader = New System.Windows.Forms.TextBox
        Me.ParametersGroup = New System.Windows.Forms.GroupBox
        Me.Total = New System.Windows.Forms.RadioButton
        Me.Average = New System.Windows.Forms.RadioButton
        Me.ComputationType = New System.Windows.Forms.Panel
        Me.EndMonth = New System.Windows.Forms.ComboBox
        Me.StartMonth = New System.Windows.Forms.ComboBox
        Me.CheckDec = New System.Windows.Forms.CheckBox
        Me.CheckNov = New System.Windows.Forms.CheckBox
        Me.CheckOct = New System.Windows.Forms.CheckBox
        Me.CheckSep = New System.Windows.Forms.CheckBox
        Me.CheckAug = New System.Windows.Forms.CheckBox
        Me.CheckJul = New System.Windows.Forms.CheckBox
        Me.CheckJun = New System.Windows.Forms.CheckBox
        Me.CheckMay = New System.Windows.Forms.CheckBox
        Me.CheckApr = New System.Windows.Forms.CheckBox
        Me.CheckMar = New System.Windows.Forms.CheckBox
        Me.CheckFeb = New System.Windows.Forms.CheckBox
        Me.CheckJan = New System.Windows.Forms.CheckBox
        Me.ComputeMonth = New System.Windows.Forms.RadioButton
        Me.ComputeRange = New System.Windows.Forms.RadioButton
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.Format2 = New System.Windows.Forms.RadioButton
        Me.DataFormatLabel = New System.Windows.Forms.Label
        Me.Format1 = New System.Windows.Forms.RadioButton
        Me.InputFileBrowse = New System.Windows.Forms.Button
        Me.DataColumn = New System.Windows.Forms.TextBox
        Me.DataColumnLabel = New System.Windows.Forms.Label
        Me.StartRow = New System.Windows.Forms.TextBox
        Me.StartRowLabel = New System.Windows.Forms.Label
        Me.InputFileLabel = New System.Windows.Forms.Label
        Me.InputFile = New System.Windows.Forms.TextBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.ZeroPercentLabel = New System.Windows.Forms.Label
        Me.RunProgress = New System.Windows.Forms.ProgressBar
        Me.HundredPercentLabel = New System.Windows.Forms.Label
        Me.RunButton = New System.Windows.Forms.Button
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.ParametersGroup.SuspendLayout()
        Me.ComputationType.SuspendLayout()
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
        Me.OutputGroup.Location = New System.Drawing.Point(8, 387)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(556, 95)
        Me.OutputGroup.TabIndex = 7
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'OutputFileBrowse
        '
        Me.OutputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OutputFileBrowse.Location = New System.Drawing.Point(426, 21)
        Me.OutputFileBrowse.Name = "OutputFileBrowse"
        Me.OutputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.OutputFileBrowse.TabIndex = 34
        Me.OutputFileBrowse.Text = "Browse..."
        Me.OutputFileBrowse.UseVisualStyleBackColor = True
        '
        'OutputFileLabel
        '
        Me.OutputFileLabel.AutoSize = True
        Me.OutputFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLabel.Location = New System.Drawing.Point(8, 26)
        Me.OutputFileLabel.Name = "OutputFileLabel"
        Me.OutputFileLabel.Size = New System.Drawing.Size(33, 16)
        Me.OutputFileLabel.TabIndex = 33
        Me.OutputFileLabel.Text = "File:"
        Me.OutputFileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFile
        '
        Me.OutputFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFile.Location = New System.Drawing.Point(136, 26)
        Me.OutputFile.Name = "OutputFile"
        Me.OutputFile.ReadOnly = True
        Me.OutputFile.Size = New System.Drawing.Size(284, 22)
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
        Me.OutputHeader.Size = New System.Drawing.Size(284, 22)
        Me.OutputHeader.TabIndex = 2
        '
        'ParametersGroup
        '
        Me.ParametersGroup.BackColor = System.Drawing.Color.Transparent
        Me.ParametersGroup.Controls.Add(Me.Total)
        Me.ParametersGroup.Controls.Add(Me.Average)
        Me.ParametersGroup.Controls.Add(Me.ComputationType)
        Me.ParametersGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParametersGroup.ForeColor = System.Drawing.Color.White
        Me.ParametersGroup.Location = New System.Drawing.Point(8, 162)
        Me.ParametersGroup.Name = "ParametersGroup"
        Me.ParametersGroup.Size = New System.Drawing.Size(556, 219)
        Me.ParametersGroup.TabIndex = 6
        Me.ParametersGroup.TabStop = False
        Me.ParametersGroup.Text = "Parameters"
        '
        'Total
        '
        Me.Total.AutoSize = True
        Me.Total.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Total.Location = New System.Drawing.Point(89, 27)
        Me.Total.Name = "Total"
        Me.Total.Size = New System.Drawing.Size(53, 20)
        Me.Total.TabIndex = 52
        Me.Total.Text = "Total"
        Me.Total.UseVisualStyleBackColor = True
        '
        'Average
        '
        Me.Average.AutoSize = True
        Me.Average.Checked = True
        Me.Average.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Average.Location = New System.Drawing.Point(11, 27)
        Me.Average.Name = "Average"
        Me.Average.Size = New System.Drawing.Size(72, 20)
        Me.Average.TabIndex = 51
        Me.Average.TabStop = True
        Me.Average.Text = "Average"
        Me.Average.UseVisualStyleBackColor = True
        '
        'ComputationType
        '
        Me.ComputationType.Controls.Add(Me.EndMonth)
        Me.ComputationType.Controls.Add(Me.StartMonth)
        Me.ComputationType.Controls.Add(Me.CheckDec)
        Me.ComputationType.Controls.Add(Me.CheckNov)
        Me.ComputationType.Controls.Add(Me.CheckOct)
        Me.ComputationType.Controls.Add(Me.CheckSep)
        Me.ComputationType.Controls.Add(Me.CheckAug)
        Me.ComputationType.Controls.Add(Me.CheckJul)
        Me.ComputationType.Controls.Add(Me.CheckJun)
        Me.ComputationType.Controls.Add(Me.CheckMay)
        Me.ComputationType.Controls.Add(Me.CheckApr)
        Me.ComputationType.Controls.Add(Me.CheckMar)
        Me.ComputationType.Controls.Add(Me.CheckFeb)
        Me.ComputationType.Controls.Add(Me.CheckJan)
        Me.ComputationType.Controls.Add(Me.ComputeMonth)
        Me.ComputationType.Controls.Add(Me.ComputeRange)
        Me.ComputationType.Location = New System.Drawing.Point(-3, 56)
        Me.ComputationType.Name = "ComputationType"
        Me.ComputationType.Size = New System.Drawing.Size(381, 152)
        Me.ComputationType.TabIndex = 50
        '
        'EndMonth
        '
        Me.EndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EndMonth.Enabled = False
        Me.EndMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndMonth.Items.AddRange(New Object() {"End Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.EndMonth.Location = New System.Drawing.Point(228, 116)
        Me.EndMonth.Name = "EndMonth"
        Me.EndMonth.Size = New System.Drawing.Size(136, 24)
        Me.EndMonth.TabIndex = 24
        '
        'StartMonth
        '
        Me.StartMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartMonth.Enabled = False
        Me.StartMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartMonth.Items.AddRange(New Object() {"Start Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.StartMonth.Location = New System.Drawing.Point(63, 116)
        Me.StartMonth.Name = "StartMonth"
        Me.StartMonth.Size = New System.Drawing.Size(136, 24)
        Me.StartMonth.TabIndex = 23
        '
        'CheckDec
        '
        Me.CheckDec.AutoSize = True
        Me.CheckDec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckDec.Location = New System.Drawing.Point(317, 63)
        Me.CheckDec.Name = "CheckDec"
        Me.CheckDec.Size = New System.Drawing.Size(50, 20)
        Me.CheckDec.TabIndex = 21
        Me.CheckDec.Text = "Dec"
        Me.CheckDec.UseVisualStyleBackColor = True
        '
        'CheckNov
        '
        Me.CheckNov.AutoSize = True
        Me.CheckNov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNov.Location = New System.Drawing.Point(263, 63)
        Me.CheckNov.Name = "CheckNov"
        Me.CheckNov.Size = New System.Drawing.Size(48, 20)
        Me.CheckNov.TabIndex = 20
        Me.CheckNov.Text = "Nov"
        Me.CheckNov.UseVisualStyleBackColor = True
        '
        'CheckOct
        '
        Me.CheckOct.AutoSize = True
        Me.CheckOct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOct.Location = New System.Drawing.Point(213, 63)
        Me.CheckOct.Name = "CheckOct"
        Me.CheckOct.Size = New System.Drawing.Size(48, 20)
        Me.CheckOct.TabIndex = 19
        Me.CheckOct.Text = "Oct"
        Me.CheckOct.UseVisualStyleBackColor = True
        '
        'CheckSep
        '
        Me.CheckSep.AutoSize = True
        Me.CheckSep.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSep.Location = New System.Drawing.Point(163, 63)
        Me.CheckSep.Name = "CheckSep"
        Me.CheckSep.Size = New System.Drawing.Size(50, 20)
        Me.CheckSep.TabIndex = 18
        Me.CheckSep.Text = "Sep"
        Me.CheckSep.UseVisualStyleBackColor = True
        '
        'CheckAug
        '
        Me.CheckAug.AutoSize = True
        Me.CheckAug.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAug.Location = New System.Drawing.Point(113, 63)
        Me.CheckAug.Name = "CheckAug"
        Me.CheckAug.Size = New System.Drawing.Size(50, 20)
        Me.CheckAug.TabIndex = 17
        Me.CheckAug.Text = "Aug"
        Me.CheckAug.UseVisualStyleBackColor = True
        '
        'CheckJul
        '
        Me.CheckJul.AutoSize = True
        Me.CheckJul.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJul.Location = New System.Drawing.Point(63, 63)
        Me.CheckJul.Name = "CheckJul"
        Me.CheckJul.Size = New System.Drawing.Size(43, 20)
        Me.CheckJul.TabIndex = 16
        Me.CheckJul.Text = "Jul"
        Me.CheckJul.UseVisualStyleBackColor = True
        '
        'CheckJun
        '
        Me.CheckJun.AutoSize = True
        Me.CheckJun.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJun.Location = New System.Drawing.Point(317, 37)
        Me.CheckJun.Name = "CheckJun"
        Me.CheckJun.Size = New System.Drawing.Size(47, 20)
        Me.CheckJun.TabIndex = 15
        Me.CheckJun.Text = "Jun"
        Me.CheckJun.UseVisualStyleBackColor = True
        '
        'CheckMay
        '
        Me.CheckMay.AutoSize = True
        Me.CheckMay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMay.Location = New System.Drawing.Point(263, 37)
        Me.CheckMay.Name = "CheckMay"
        Me.CheckMay.Size = New System.Drawing.Size(52, 20)
        Me.CheckMay.TabIndex = 14
        Me.CheckMay.Text = "May"
        Me.CheckMay.UseVisualStyleBackColor = True
        '
        'CheckApr
        '
        Me.CheckApr.AutoSize = True
        Me.CheckApr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckApr.Location = New System.Drawing.Point(213, 37)
        Me.CheckApr.Name = "CheckApr"
        Me.CheckApr.Size = New System.Drawing.Size(47, 20)
        Me.CheckApr.TabIndex = 13
        Me.CheckApr.Text = "Apr"
        Me.CheckApr.UseVisualStyleBackColor = True
        '
        'CheckMar
        '
        Me.CheckMar.AutoSize = True
        Me.CheckMar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMar.Location = New System.Drawing.Point(163, 37)
        Me.CheckMar.Name = "CheckMar"
        Me.CheckMar.Size = New System.Drawing.Size(49, 20)
        Me.CheckMar.TabIndex = 12
        Me.CheckMar.Text = "Mar"
        Me.CheckMar.UseVisualStyleBackColor = True
        '
        'CheckFeb
        '
        Me.CheckFeb.AutoSize = True
        Me.CheckFeb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFeb.Location = New System.Drawing.Point(113, 37)
        Me.CheckFeb.Name = "CheckFeb"
        Me.CheckFeb.Size = New System.Drawing.Size(49, 20)
        Me.CheckFeb.TabIndex = 11
        Me.CheckFeb.Text = "Feb"
        Me.CheckFeb.UseVisualStyleBackColor = True
        '
        'CheckJan
        '
        Me.CheckJan.AutoSize = True
        Me.CheckJan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJan.Location = New System.Drawing.Point(63, 37)
        Me.CheckJan.Name = "CheckJan"
        Me.CheckJan.Size = New System.Drawing.Size(47, 20)
        Me.CheckJan.TabIndex = 10
        Me.CheckJan.Text = "Jan"
        Me.CheckJan.UseVisualStyleBackColor = True
        '
        'ComputeMonth
        '
        Me.ComputeMonth.AutoSize = True
        Me.ComputeMonth.Checked = True
        Me.ComputeMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeMonth.Location = New System.Drawing.Point(13, 10)
        Me.ComputeMonth.Name = "ComputeMonth"
        Me.ComputeMonth.Size = New System.Drawing.Size(142, 20)
        Me.ComputeMonth.TabIndex = 9
        Me.ComputeMonth.TabStop = True
        Me.ComputeMonth.Text = "Compute By Month:"
        '
        'ComputeRange
        '
        Me.ComputeRange.AutoSize = True
        Me.ComputeRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeRange.Location = New System.Drawing.Point(13, 89)
        Me.ComputeRange.Name = "ComputeRange"
        Me.ComputeRange.Size = New System.Drawing.Size(143, 20)
        Me.ComputeRange.TabIndex = 22
        Me.ComputeRange.Text = "Compute By Range:"
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.Format2)
        Me.InputGroup.Controls.Add(Me.DataFormatLabel)
        Me.InputGroup.Controls.Add(Me.Format1)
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
        Me.InputGroup.Size = New System.Drawing.Size(556, 147)
        Me.InputGroup.TabIndex = 5
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'Format2
        '
        Me.Format2.AutoSize = True
        Me.Format2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format2.Location = New System.Drawing.Point(197, 82)
        Me.Format2.Name = "Format2"
        Me.Format2.Size = New System.Drawing.Size(72, 20)
        Me.Format2.TabIndex = 49
        Me.Format2.Text = "Monthly"
        Me.Format2.UseVisualStyleBackColor = True
        '
        'DataFormatLabel
        '
        Me.DataFormatLabel.AutoSize = True
        Me.DataFormatLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFormatLabel.Location = New System.Drawing.Point(8, 86)
        Me.DataFormatLabel.Name = "DataFormatLabel"
        Me.DataFormatLabel.Size = New System.Drawing.Size(84, 16)
        Me.DataFormatLabel.TabIndex = 50
        Me.DataFormatLabel.Text = "Data Format:"
        '
        'Format1
        '
        Me.Format1.AutoSize = True
        Me.Format1.Checked = True
        Me.Format1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format1.Location = New System.Drawing.Point(136, 82)
        Me.Format1.Name = "Format1"
        Me.Format1.Size = New System.Drawing.Size(55, 20)
        Me.Format1.TabIndex = 48
        Me.Format1.TabStop = True
        Me.Format1.Text = "Daily"
        Me.Format1.UseVisualStyleBackColor = True
        '
        'InputFileBrowse
        '
        Me.InputFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InputFileBrowse.Location = New System.Drawing.Point(426, 17)
        Me.InputFileBrowse.Name = "InputFileBrowse"
        Me.InputFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.InputFileBrowse.TabIndex = 47
        Me.InputFileBrowse.Text = "Browse..."
        Me.InputFileBrowse.UseVisualStyleBackColor = True
        '
        'DataColumn
        '
        Me.DataColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn.Location = New System.Drawing.Point(136, 115)
        Me.DataColumn.Name = "DataColumn"
        Me.DataColumn.Size = New System.Drawing.Size(56, 22)
        Me.DataColumn.TabIndex = 3
        '
        'DataColumnLabel
        '
        Me.DataColumnLabel.AutoSize = True
        Me.DataColumnLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumnLabel.Location = New System.Drawing.Point(8, 118)
        Me.DataColumnLabel.Name = "DataColumnLabel"
        Me.DataColumnLabel.Size = New System.Drawing.Size(87, 16)
        Me.DataColumnLabel.TabIndex = 46
        Me.DataColumnLabel.Text = "Data Column:"
        Me.DataColumnLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartRow
        '
        Me.StartRow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartRow.Location = New System.Drawing.Point(136, 51)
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
        Me.InputFile.Size = New System.Drawing.Size(284, 22)
        Me.InputFile.TabIndex = 4
        Me.InputFile.TabStop = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(5, 565)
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
        Me.ZeroPercentLabel.Location = New System.Drawing.Point(5, 534)
        Me.ZeroPercentLabel.Name = "ZeroPercentLabel"
        Me.ZeroPercentLabel.Size = New System.Drawing.Size(27, 16)
        Me.ZeroPercentLabel.TabIndex = 63
        Me.ZeroPercentLabel.Text = "0%"
        '
        'RunProgress
        '
        Me.RunProgress.Location = New System.Drawing.Point(38, 529)
        Me.RunProgress.Name = "RunProgress"
        Me.RunProgress.Size = New System.Drawing.Size(478, 27)
        Me.RunProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RunProgress.TabIndex = 62
        '
        'HundredPercentLabel
        '
        Me.HundredPercentLabel.AutoSize = True
        Me.HundredPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.HundredPercentLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HundredPercentLabel.ForeColor = System.Drawing.Color.White
        Me.HundredPercentLabel.Location = New System.Drawing.Point(522, 534)
        Me.HundredPercentLabel.Name = "HundredPercentLabel"
        Me.HundredPercentLabel.Size = New System.Drawing.Size(41, 16)
        Me.HundredPercentLabel.TabIndex = 64
        Me.HundredPercentLabel.Text = "100%"
        '
        'RunButton
        '
        Me.RunButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(227, 492)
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
        'ComputeAvgTotal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(575, 588)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ZeroPercentLabel)
        Me.Controls.Add(Me.RunProgress)
        Me.Controls.Add(Me.HundredPercentLabel)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ParametersGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "computeavgtot.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComputeAvgTotal"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compute Averages and Totals"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.ParametersGroup.ResumeLayout(False)
        Me.ParametersGroup.PerformLayout()
        Me.ComputationType.ResumeLayout(False)
        Me.ComputationType.PerformLayout()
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
    Friend WithEvents ParametersGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ComputationType As System.Windows.Forms.Panel
    Friend WithEvents EndMonth As System.Windows.Forms.ComboBox
    Friend WithEvents StartMonth As System.Windows.Forms.ComboBox
    Friend WithEvents CheckDec As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNov As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOct As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSep As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAug As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJul As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJun As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMay As System.Windows.Forms.CheckBox
    Friend WithEvents CheckApr As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMar As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFeb As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJan As System.Windows.Forms.CheckBox
    Friend WithEvents ComputeMonth As System.Windows.Forms.RadioButton
    Friend WithEvents ComputeRange As System.Windows.Forms.RadioButton
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DataColumn As System.Windows.Forms.TextBox
    Friend WithEvents DataColumnLabel As System.Windows.Forms.Label
    Friend WithEvents StartRow As System.Windows.Forms.TextBox
    Friend WithEvents StartRowLabel As System.Windows.Forms.Label
    Friend WithEvents InputFileLabel As System.Windows.Forms.Label
    Friend WithEvents InputFile As System.Windows.Forms.TextBox
    Friend WithEvents InputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents OutputFileBrowse As System.Windows.Forms.Button
    Friend WithEvents Total As System.Windows.Forms.RadioButton
    Friend WithEvents Average As System.Windows.Forms.RadioButton
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ZeroPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents HundredPercentLabel As System.Windows.Forms.Label
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents Format2 As System.Windows.Forms.RadioButton
    Friend WithEvents DataFormatLabel As System.Windows.Forms.Label
    Friend WithEvents Format1 As System.Windows.Forms.RadioButton
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
