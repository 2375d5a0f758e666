''' <summary>
''' Wait window shown by Main.SaveSettings_Click while R checks and installs the required packages.
''' </summary>
Public Class CheckPackages
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim WaitLabel As New Label
        WaitLabel.Text = "Dendro Tools is checking that the required R packages are installed.  Please wait..."
        WaitLabel.Dock = DockStyle.Fill
        WaitLabel.TextAlign = ContentAlignment.MiddleCenter
        Me.Controls.Add(WaitLabel)
        Me.ClientSize = New Size(360, 80)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Dendro Tools Settings"
    End Sub

End Class
