<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Update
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Update))
        Me.UpdateInfo = New System.Windows.Forms.GroupBox()
        Me.DownloadUpdate = New System.Windows.Forms.LinkLabel()
        Me.UpdateDetails = New System.Windows.Forms.LinkLabel()
        Me.UpdateInfo_Label = New System.Windows.Forms.Label()
        Me.UpdatePicture = New System.Windows.Forms.PictureBox()
        Me.InstalledVersion_Label = New System.Windows.Forms.Label()
        Me.LatestVersion_Label = New System.Windows.Forms.Label()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        Me.UpdateInfo.SuspendLayout()
        CType(Me.UpdatePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UpdateInfo
        '
        Me.UpdateInfo.BackColor = System.Drawing.Color.Transparent
        Me.UpdateInfo.Controls.Add(Me.DownloadUpdate)
        Me.UpdateInfo.Controls.Add(Me.UpdateDetails)
        Me.UpdateInfo.Controls.Add(Me.UpdateInfo_Label)
        Me.UpdateInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateInfo.ForeColor = System.Drawing.Color.White
        Me.UpdateInfo.Location = New System.Drawing.Point(11, 82)
        Me.UpdateInfo.Name = "UpdateInfo"
        Me.UpdateInfo.Size = New System.Drawing.Size(353, 129)
        Me.UpdateInfo.TabIndex = 12
        Me.UpdateInfo.TabStop = False
        Me.UpdateInfo.Text = "Update Information"
        '
        'DownloadUpdate
        '
        Me.DownloadUpdate.AutoSize = True
        Me.DownloadUpdate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DownloadUpdate.LinkColor = System.Drawing.Color.White
        Me.DownloadUpdate.Location = New System.Drawing.Point(210, 105)
        Me.DownloadUpdate.Name = "DownloadUpdate"
        Me.DownloadUpdate.Size = New System.Drawing.Size(121, 16)
        Me.DownloadUpdate.TabIndex = 4
        Me.DownloadUpdate.TabStop = True
        Me.DownloadUpdate.Text = "Download Update..."
        Me.DownloadUpdate.Visible = False
        Me.DownloadUpdate.VisitedLinkColor = System.Drawing.Color.DarkRed
        '
        'UpdateDetails
        '
        Me.UpdateDetails.AutoSize = True
        Me.UpdateDetails.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.UpdateDetails.LinkColor = System.Drawing.Color.White
        Me.UpdateDetails.Location = New System.Drawing.Point(210, 81)
        Me.UpdateDetails.Name = "UpdateDetails"
        Me.UpdateDetails.Size = New System.Drawing.Size(137, 16)
        Me.UpdateDetails.TabIndex = 3
        Me.UpdateDetails.TabStop = True
        Me.UpdateDetails.Text = "View Update Details..."
        Me.UpdateDetails.Visible = False
        Me.UpdateDetails.VisitedLinkColor = System.Drawing.Color.DarkRed
        '
        'UpdateInfo_Label
        '
        Me.UpdateInfo_Label.BackColor = System.Drawing.Color.Transparent
        Me.UpdateInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateInfo_Label.Location = New System.Drawing.Point(6, 22)
        Me.UpdateInfo_Label.Name = "UpdateInfo_Label"
        Me.UpdateInfo_Label.Size = New System.Drawing.Size(342, 51)
        Me.UpdateInfo_Label.TabIndex = 0
        Me.UpdateInfo_Label.Text = "Dendro Tools is checking treeringlab.example for updates..."
        '
        'UpdatePicture
        '
        Me.UpdatePicture.BackColor = System.Drawing.Color.Transparent
        Me.UpdatePicture.Image = CType(resources.GetObject("UpdatePicture.Image"), System.Drawing.Image)
        Me.UpdatePicture.Location = New System.Drawing.Point(43, 12)
        Me.UpdatePicture.Name = "UpdatePicture"
        Me.UpdatePicture.Size = New System.Drawing.Size(64, 64)
        Me.UpdatePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.UpdatePicture.TabIndex = 15
        Me.UpdatePicture.TabStop = False
        '
        'InstalledVersion_Label
        '
        Me.InstalledVersion_Label.AutoSize = True
        Me.InstalledVersion_Label.BackColor = System.Drawing.Color.Transparent
        Me.InstalledVersion_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstalledVersion_Label.ForeColor = System.Drawing.Color.White
        Me.InstalledVersion_Label.Location = New System.Drawing.Point(149, 19)
        Me.InstalledVersion_Label.Name = "InstalledVersion_Label"
        Me.InstalledVersion_Label.Size = New System.Drawing.Size(107, 16)
        Me.InstalledVersion_Label.TabIndex = 13
        Me.InstalledVersion_Label.Text = "Installed Version:"
        '
        'LatestVersion_Label
        '
        Me.LatestVersion_Label.AutoSize = True
        Me.LatestVersion_Label.BackColor = System.Drawing.Color.Transparent
        Me.LatestVersion_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatestVersion_Label.ForeColor = System.Drawing.Color.White
        Me.LatestVersion_Label.Location = New System.Drawing.Point(149, 46)
        Me.LatestVersion_Label.Name = "LatestVersion_Label"
        Me.LatestVersion_Label.Size = New System.Drawing.Size(95, 16)
        Me.LatestVersion_Label.TabIndex = 14
        Me.LatestVersion_Label.Text = "Latest Version:"
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Enabled = True
        Me.UpdateTimer.Interval = 2000
        '
        'Update
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(376, 222)
        Me.Controls.Add(Me.UpdateInfo)
        Me.Controls.Add(Me.UpdatePicture)
        Me.Controls.Add(Me.InstalledVersion_Label)
        Me.Controls.Add(Me.LatestVersion_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "runningdendrotools.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Update"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dendro Tools Update"
        Me.UpdateInfo.ResumeLayout(False)
        Me.UpdateInfo.PerformLayout()
        CType(Me.UpdatePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UpdateInfo As System.Windows.Forms.GroupBox
    Friend WithEvents DownloadUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents UpdateDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents UpdateInfo_Label As System.Windows.Forms.Label
    Friend WithEvents UpdatePicture As System.Windows.Forms.PictureBox
    Friend WithEvents InstalledVersion_Label As System.Windows.Forms.Label
    Friend WithEvents LatestVersion_Label As System.Windows.Forms.Label
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider
End Class
