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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.CancelSettings = New System.Windows.Forms.Button()
        Me.SaveSettings = New System.Windows.Forms.Button()
        Me.RscriptFile = New System.Windows.Forms.TextBox()
        Me.RscriptFileBrowse = New System.Windows.Forms.Button()
        Me.RscriptFileLabel = New System.Windows.Forms.Label()
        Me.RSettingsGroup = New System.Windows.Forms.GroupBox()
        Me.PlotDefaultSettingsGroup = New System.Windows.Forms.GroupBox()
        Me.ImageTIF = New System.Windows.Forms.RadioButton()
        Me.ImagePNG = New System.Windows.Forms.RadioButton()
        Me.ImageJPEG = New System.Windows.Forms.RadioButton()
        Me.ImageGIF = New System.Windows.Forms.RadioButton()
        Me.ImageEMF = New System.Windows.Forms.RadioButton()
        Me.ImageBitmap = New System.Windows.Forms.RadioButton()
        Me.PlotDefaultLabel = New System.Windows.Forms.Label()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.RSettingsGroup.SuspendLayout()
        Me.PlotDefaultSettingsGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelSettings
        '
        Me.CancelSettings.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelSettings.Location = New System.Drawing.Point(353, 156)
        Me.CancelSettings.Name = "CancelSettings"
        Me.CancelSettings.Size = New System.Drawing.Size(170, 27)
        Me.CancelSettings.TabIndex = 14
        Me.CancelSettings.Text = "Close Without Saving"
        Me.CancelSettings.UseVisualStyleBackColor = True
        '
        'SaveSettings
        '
        Me.SaveSettings.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveSettings.Location = New System.Drawing.Point(124, 156)
        Me.SaveSettings.Name = "SaveSettings"
        Me.SaveSettings.Size = New System.Drawing.Size(170, 27)
        Me.SaveSettings.TabIndex = 13
        Me.SaveSettings.Text = "Save Settings and Close"
        Me.SaveSettings.UseVisualStyleBackColor = True
        '
        'RscriptFile
        '
        Me.RscriptFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RscriptFile.Location = New System.Drawing.Point(192, 26)
        Me.RscriptFile.Name = "RscriptFile"
        Me.RscriptFile.ReadOnly = True
        Me.RscriptFile.Size = New System.Drawing.Size(302, 22)
        Me.RscriptFile.TabIndex = 16
        Me.RscriptFile.TabStop = False
        '
        'RscriptFileBrowse
        '
        Me.RscriptFileBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RscriptFileBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RscriptFileBrowse.Location = New System.Drawing.Point(500, 24)
        Me.RscriptFileBrowse.Name = "RscriptFileBrowse"
        Me.RscriptFileBrowse.Size = New System.Drawing.Size(120, 27)
        Me.RscriptFileBrowse.TabIndex = 12
        Me.RscriptFileBrowse.Text = "Browse..."
        Me.RscriptFileBrowse.UseVisualStyleBackColor = True
        '
        'RscriptFileLabel
        '
        Me.RscriptFileLabel.AutoSize = True
        Me.RscriptFileLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RscriptFileLabel.ForeColor = System.Drawing.Color.White
        Me.RscriptFileLabel.Location = New System.Drawing.Point(6, 29)
        Me.RscriptFileLabel.Name = "RscriptFileLabel"
        Me.RscriptFileLabel.Size = New System.Drawing.Size(180, 16)
        Me.RscriptFileLabel.TabIndex = 15
        Me.RscriptFileLabel.Text = "Location of ""Rscript.exe"" File:"
        '
        'RSettingsGroup
        '
        Me.RSettingsGroup.BackColor = System.Drawing.Color.Transparent
        Me.RSettingsGroup.Controls.Add(Me.RscriptFileLabel)
        Me.RSettingsGroup.Controls.Add(Me.RscriptFile)
        Me.RSettingsGroup.Controls.Add(Me.RscriptFileBrowse)
        Me.RSettingsGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSettingsGroup.ForeColor = System.Drawing.Color.White
        Me.RSettingsGroup.Location = New System.Drawing.Point(8, 9)
        Me.RSettingsGroup.Name = "RSettingsGroup"
        Me.RSettingsGroup.Size = New System.Drawing.Size(628, 66)
        Me.RSettingsGroup.TabIndex = 17
        Me.RSettingsGroup.TabStop = False
        Me.RSettingsGroup.Text = "R Settings"
        '
        'PlotDefaultSettingsGroup
        '
        Me.PlotDefaultSettingsGroup.BackColor = System.Drawing.Color.Transparent
        Me.PlotDefaultSettingsGroup.Controls.Add(Me.ImageTIF)
        Me.PlotDefaultSettingsGroup.Controls.Add(Me.ImagePNG)
        Me.PlotDefaultSettingsGroup.Controls.Add(Me.ImageJPEG)
        Me.PlotDefaultSettingsGroup.Controls.Add(Me.ImageGIF)
        Me.PlotDefaultSettingsGroup.Controls.Add(Me.ImageEMF)
        Me.PlotDefaultSettingsGroup.Controls.Add(Me.ImageBitmap)
        Me.PlotDefaultSettingsGroup.Controls.Add(Me.PlotDefaultLabel)
        Me.PlotDefaultSettingsGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotDefaultSettingsGroup.ForeColor = System.Drawing.Color.White
        Me.PlotDefaultSettingsGroup.Location = New System.Drawing.Point(8, 81)
        Me.PlotDefaultSettingsGroup.Name = "PlotDefaultSettingsGroup"
        Me.PlotDefaultSettingsGroup.Size = New System.Drawing.Size(628, 63)
        Me.PlotDefaultSettingsGroup.TabIndex = 18
        Me.PlotDefaultSettingsGroup.TabStop = False
        Me.PlotDefaultSettingsGroup.Text = "Plot Default Settings"
        '
        'ImageTIF
        '
        Me.ImageTIF.AutoSize = True
        Me.ImageTIF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageTIF.Location = New System.Drawing.Point(469, 26)
        Me.ImageTIF.Name = "ImageTIF"
        Me.ImageTIF.Size = New System.Drawing.Size(40, 20)
        Me.ImageTIF.TabIndex = 19
        Me.ImageTIF.TabStop = True
        Me.ImageTIF.Text = ".tif"
        Me.ImageTIF.UseVisualStyleBackColor = True
        '
        'ImagePNG
        '
        Me.ImagePNG.AutoSize = True
        Me.ImagePNG.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImagePNG.Location = New System.Drawing.Point(412, 26)
        Me.ImagePNG.Name = "ImagePNG"
        Me.ImagePNG.Size = New System.Drawing.Size(51, 20)
        Me.ImagePNG.TabIndex = 5
        Me.ImagePNG.TabStop = True
        Me.ImagePNG.Text = ".png"
        Me.ImagePNG.UseVisualStyleBackColor = True
        '
        'ImageJPEG
        '
        Me.ImageJPEG.AutoSize = True
        Me.ImageJPEG.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageJPEG.Location = New System.Drawing.Point(359, 26)
        Me.ImageJPEG.Name = "ImageJPEG"
        Me.ImageJPEG.Size = New System.Drawing.Size(47, 20)
        Me.ImageJPEG.TabIndex = 4
        Me.ImageJPEG.TabStop = True
        Me.ImageJPEG.Text = ".jpg"
        Me.ImageJPEG.UseVisualStyleBackColor = True
        '
        'ImageGIF
        '
        Me.ImageGIF.AutoSize = True
        Me.ImageGIF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageGIF.Location = New System.Drawing.Point(310, 26)
        Me.ImageGIF.Name = "ImageGIF"
        Me.ImageGIF.Size = New System.Drawing.Size(43, 20)
        Me.ImageGIF.TabIndex = 3
        Me.ImageGIF.TabStop = True
        Me.ImageGIF.Text = ".gif"
        Me.ImageGIF.UseVisualStyleBackColor = True
        '
        'ImageEMF
        '
        Me.ImageEMF.AutoSize = True
        Me.ImageEMF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageEMF.Location = New System.Drawing.Point(253, 26)
        Me.ImageEMF.Name = "ImageEMF"
        Me.ImageEMF.Size = New System.Drawing.Size(51, 20)
        Me.ImageEMF.TabIndex = 2
        Me.ImageEMF.TabStop = True
        Me.ImageEMF.Text = ".emf"
        Me.ImageEMF.UseVisualStyleBackColor = True
        '
        'ImageBitmap
        '
        Me.ImageBitmap.AutoSize = True
        Me.ImageBitmap.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageBitmap.Location = New System.Drawing.Point(192, 26)
        Me.ImageBitmap.Name = "ImageBitmap"
        Me.ImageBitmap.Size = New System.Drawing.Size(55, 20)
        Me.ImageBitmap.TabIndex = 1
        Me.ImageBitmap.TabStop = True
        Me.ImageBitmap.Text = ".bmp"
        Me.ImageBitmap.UseVisualStyleBackColor = True
        '
        'PlotDefaultLabel
        '
        Me.PlotDefaultLabel.AutoSize = True
        Me.PlotDefaultLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotDefaultLabel.Location = New System.Drawing.Point(6, 28)
        Me.PlotDefaultLabel.Name = "PlotDefaultLabel"
        Me.PlotDefaultLabel.Size = New System.Drawing.Size(161, 16)
        Me.PlotDefaultLabel.TabIndex = 0
        Me.PlotDefaultLabel.Text = "Default Image File Format:"
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(647, 195)
        Me.Controls.Add(Me.PlotDefaultSettingsGroup)
        Me.Controls.Add(Me.RSettingsGroup)
        Me.Controls.Add(Me.CancelSettings)
        Me.Controls.Add(Me.SaveSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "runningdendrotools.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dendro Tools Settings"
        Me.RSettingsGroup.ResumeLayout(False)
        Me.RSettingsGroup.PerformLayout()
        Me.PlotDefaultSettingsGroup.ResumeLayout(False)
        Me.PlotDefaultSettingsGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelSettings As System.Windows.Forms.Button
    Friend WithEvents SaveSettings As System.Windows.Forms.Button
    Friend WithEvents RscriptFile As System.Windows.Forms.TextBox
    Friend WithEvents RscriptFileBrowse As System.Windows.Forms.Button
    Friend WithEvents RscriptFileLabel As System.Windows.Forms.Label
    Friend WithEvents RSettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PlotDefaultSettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents ImageTIF As System.Windows.Forms.RadioButton
    Friend WithEvents ImagePNG As System.Windows.Forms.RadioButton
    Friend WithEvents ImageJPEG As System.Windows.Forms.RadioButton
    Friend WithEvents ImageGIF As System.Windows.Forms.RadioButton
    Friend WithEvents ImageEMF As System.Windows.Forms.RadioButton
    Friend WithEvents ImageBitmap As System.Windows.Forms.RadioButton
    Friend WithEvents PlotDefaultLabel As System.Windows.Forms.Label
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider

End Class
