<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.AuthorContact_Label = New System.Windows.Forms.Label()
        Me.License_Label = New System.Windows.Forms.Label()
        Me.ProgramDescription_Label = New System.Windows.Forms.Label()
        Me.ProgramWebsite = New System.Windows.Forms.LinkLabel()
        Me.AuthorContact = New System.Windows.Forms.Label()
        Me.License3 = New System.Windows.Forms.Label()
        Me.License2 = New System.Windows.Forms.Label()
        Me.License1 = New System.Windows.Forms.Label()
        Me.ProgramDescription = New System.Windows.Forms.Label()
        Me.ProgramCopyright = New System.Windows.Forms.Label()
        Me.ProgramVersion = New System.Windows.Forms.Label()
        Me.ProgramName = New System.Windows.Forms.Label()
        Me.MainIcon = New System.Windows.Forms.PictureBox()
        Me.DendroToolsHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.MainIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AuthorContact_Label
        '
        Me.AuthorContact_Label.AutoSize = True
        Me.AuthorContact_Label.BackColor = System.Drawing.Color.Transparent
        Me.AuthorContact_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorContact_Label.ForeColor = System.Drawing.Color.White
        Me.AuthorContact_Label.Location = New System.Drawing.Point(9, 343)
        Me.AuthorContact_Label.Name = "AuthorContact_Label"
        Me.AuthorContact_Label.Size = New System.Drawing.Size(106, 16)
        Me.AuthorContact_Label.TabIndex = 51
        Me.AuthorContact_Label.Text = "Author Contact:"
        '
        'License_Label
        '
        Me.License_Label.AutoSize = True
        Me.License_Label.BackColor = System.Drawing.Color.Transparent
        Me.License_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License_Label.ForeColor = System.Drawing.Color.White
        Me.License_Label.Location = New System.Drawing.Point(9, 144)
        Me.License_Label.Name = "License_Label"
        Me.License_Label.Size = New System.Drawing.Size(61, 16)
        Me.License_Label.TabIndex = 50
        Me.License_Label.Text = "License:"
        '
        'ProgramDescription_Label
        '
        Me.ProgramDescription_Label.AutoSize = True
        Me.ProgramDescription_Label.BackColor = System.Drawing.Color.Transparent
        Me.ProgramDescription_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramDescription_Label.ForeColor = System.Drawing.Color.White
        Me.ProgramDescription_Label.Location = New System.Drawing.Point(9, 85)
        Me.ProgramDescription_Label.Name = "ProgramDescription_Label"
        Me.ProgramDescription_Label.Size = New System.Drawing.Size(142, 16)
        Me.ProgramDescription_Label.TabIndex = 49
        Me.ProgramDescription_Label.Text = "Program Description:"
        '
        'ProgramWebsite
        '
        Me.ProgramWebsite.AutoSize = True
        Me.ProgramWebsite.BackColor = System.Drawing.Color.Transparent
        Me.ProgramWebsite.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramWebsite.ForeColor = System.Drawing.Color.White
        Me.ProgramWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ProgramWebsite.LinkColor = System.Drawing.Color.Yellow
        Me.ProgramWebsite.Location = New System.Drawing.Point(79, 56)
        Me.ProgramWebsite.Name = "ProgramWebsite"
        Me.ProgramWebsite.Size = New System.Drawing.Size(387, 16)
        Me.ProgramWebsite.TabIndex = 48
        Me.ProgramWebsite.TabStop = True
        Me.ProgramWebsite.Text = "Website:  http://www.treerings.example/programs/dendrotools/"
        Me.ProgramWebsite.VisitedLinkColor = System.Drawing.Color.Black
        '
        'AuthorContact
        '
        Me.AuthorContact.AutoSize = True
        Me.AuthorContact.BackColor = System.Drawing.Color.Transparent
        Me.AuthorContact.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorContact.ForeColor = System.Drawing.Color.White
        Me.AuthorContact.Location = New System.Drawing.Point(29, 362)
        Me.AuthorContact.Name = "AuthorContact"
        Me.AuthorContact.Size = New System.Drawing.Size(182, 96)
        Me.AuthorContact.TabIndex = 47
        Me.AuthorContact.Text = "Dr. Jane Doe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Department of Earth Sciences" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "100 Example Hall" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exa" & _
    "mple University" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Example City, ST 00000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "jane.doe@university.example"
        '
        'License3
        '
        Me.License3.BackColor = System.Drawing.Color.Transparent
        Me.License3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License3.ForeColor = System.Drawing.Color.White
        Me.License3.Location = New System.Drawing.Point(29, 303)
        Me.License3.Name = "License3"
        Me.License3.Size = New System.Drawing.Size(429, 40)
        Me.License3.TabIndex = 46
        Me.License3.Text = "You should have received a copy of the GNU General Public License along with this " & _
    "program.  If not, see <http://www.gnu.org/licenses/>." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'License2
        '
        Me.License2.BackColor = System.Drawing.Color.Transparent
        Me.License2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License2.ForeColor = System.Drawing.Color.White
        Me.License2.Location = New System.Drawing.Point(29, 232)
        Me.License2.Name = "License2"
        Me.License2.Size = New System.Drawing.Size(429, 71)
        Me.License2.TabIndex = 45
        Me.License2.Text = resources.GetString("License2.Text")
        '
        'License1
        '
        Me.License1.BackColor = System.Drawing.Color.Transparent
        Me.License1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License1.ForeColor = System.Drawing.Color.White
        Me.License1.Location = New System.Drawing.Point(29, 163)
        Me.License1.Name = "License1"
        Me.License1.Size = New System.Drawing.Size(429, 69)
        Me.License1.TabIndex = 44
        Me.License1.Text = resources.GetString("License1.Text")
        '
        'ProgramDescription
        '
        Me.ProgramDescription.BackColor = System.Drawing.Color.Transparent
        Me.ProgramDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramDescription.ForeColor = System.Drawing.Color.White
        Me.ProgramDescription.Location = New System.Drawing.Point(32, 105)
        Me.ProgramDescription.Name = "ProgramDescription"
        Me.ProgramDescription.Size = New System.Drawing.Size(426, 39)
        Me.ProgramDescription.TabIndex = 43
        Me.ProgramDescription.Text = "A suite of specialized computer programs to assist in the reconstruction and anal" & _
    "ysis of paleoclimate data from tree rings."
        '
        'ProgramCopyright
        '
        Me.ProgramCopyright.AutoSize = True
        Me.ProgramCopyright.BackColor = System.Drawing.Color.Transparent
        Me.ProgramCopyright.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramCopyright.ForeColor = System.Drawing.Color.White
        Me.ProgramCopyright.Location = New System.Drawing.Point(224, 33)
        Me.ProgramCopyright.Name = "ProgramCopyright"
        Me.ProgramCopyright.Size = New System.Drawing.Size(146, 16)
        Me.ProgramCopyright.TabIndex = 42
        Me.ProgramCopyright.Text = "Copyright Information"
        '
        'ProgramVersion
        '
        Me.ProgramVersion.AutoSize = True
        Me.ProgramVersion.BackColor = System.Drawing.Color.Transparent
        Me.ProgramVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramVersion.ForeColor = System.Drawing.Color.White
        Me.ProgramVersion.Location = New System.Drawing.Point(79, 33)
        Me.ProgramVersion.Name = "ProgramVersion"
        Me.ProgramVersion.Size = New System.Drawing.Size(109, 16)
        Me.ProgramVersion.TabIndex = 41
        Me.ProgramVersion.Text = "Version Number"
        '
        'ProgramName
        '
        Me.ProgramName.AutoSize = True
        Me.ProgramName.BackColor = System.Drawing.Color.Transparent
        Me.ProgramName.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramName.ForeColor = System.Drawing.Color.White
        Me.ProgramName.Location = New System.Drawing.Point(79, 8)
        Me.ProgramName.Name = "ProgramName"
        Me.ProgramName.Size = New System.Drawing.Size(110, 18)
        Me.ProgramName.TabIndex = 40
        Me.ProgramName.Text = "Dendro Tools"
        '
        'MainIcon
        '
        Me.MainIcon.BackColor = System.Drawing.Color.Transparent
        Me.MainIcon.Image = CType(resources.GetObject("MainIcon.Image"), System.Drawing.Image)
        Me.MainIcon.Location = New System.Drawing.Point(8, 9)
        Me.MainIcon.Name = "MainIcon"
        Me.MainIcon.Size = New System.Drawing.Size(64, 64)
        Me.MainIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MainIcon.TabIndex = 39
        Me.MainIcon.TabStop = False
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(476, 464)
        Me.Controls.Add(Me.AuthorContact_Label)
        Me.Controls.Add(Me.License_Label)
        Me.Controls.Add(Me.ProgramDescription_Label)
        Me.Controls.Add(Me.ProgramWebsite)
        Me.Controls.Add(Me.AuthorContact)
        Me.Controls.Add(Me.License3)
        Me.Controls.Add(Me.License2)
        Me.Controls.Add(Me.License1)
        Me.Controls.Add(Me.ProgramDescription)
        Me.Controls.Add(Me.ProgramCopyright)
        Me.Controls.Add(Me.ProgramVersion)
        Me.Controls.Add(Me.ProgramName)
        Me.Controls.Add(Me.MainIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.DendroToolsHelp.SetHelpKeyword(Me, "introduction.html")
        Me.DendroToolsHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.DendroToolsHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Dendro Tools"
        CType(Me.MainIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AuthorContact_Label As System.Windows.Forms.Label
    Friend WithEvents License_Label As System.Windows.Forms.Label
    Friend WithEvents ProgramDescription_Label As System.Windows.Forms.Label
    Friend WithEvents ProgramWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents AuthorContact As System.Windows.Forms.Label
    Friend WithEvents License3 As System.Windows.Forms.Label
    Friend WithEvents License2 As System.Windows.Forms.Label
    Friend WithEvents License1 As System.Windows.Forms.Label
    Friend WithEvents ProgramDescription As System.Windows.Forms.Label
    Friend WithEvents ProgramCopyright As System.Windows.Forms.Label
    Friend WithEvents ProgramVersion As System.Windows.Forms.Label
    Friend WithEvents ProgramName As System.Windows.Forms.Label
    Friend WithEvents MainIcon As System.Windows.Forms.PictureBox
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider

End Class
