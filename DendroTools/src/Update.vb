' Checks online for a newer release and reports the result on this form. On the first timer tick
' it reads the first line of a remote version file and compares that text with the application's
' product version. It then colours the labels and shows the two update links when the versions
' differ. Load resets the run flag and the working directory, and Closed clears the shared
' UpdateOpen flag.
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Net

Public Class Update
    ''' <summary>
    ''' Holds 0 until the first timer tick and 1 afterwards, so later ticks return early and the
    ''' online check runs once per load of the form.
    ''' </summary>
    Private RunOnce As Integer
    '
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Fills the client area with a gradient that runs from dim gray at the top-left corner to
        ' black at the bottom-right corner.
        Using brush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
            e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        End Using
    End Sub
    '
    Private Sub Update_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        RunOnce = 0
        '
        ' Set current directory
        System.IO.Directory.SetCurrentDirectory(DendroTools_Directory)
        '
    End Sub
    '
    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        '
        ' Set the Help procedure
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide
        '
        ' If the application form has been displayed already don't run application again
        If RunOnce = 1 Then
            Exit Sub
        End If
        '
        RunOnce = 1
        '
        ' Get the installed version
        Dim CharArray() As Char = "."
        Dim VersionStringPos As Integer
        Dim InstalledVersion As String
        VersionStringPos = Application.ProductVersion.LastIndexOfAny(CharArray)
        InstalledVersion = Application.ProductVersion
        InstalledVersion_Label.Text = "Installed Version:  " & InstalledVersion
        '
        ' Go online and gather information about version
        Dim DendroToolsLatestVersion As String
        LatestVersion_Label.Text = "Latest Version:  NA"
        '
        Using web As New WebClient()
        ' Sends a browser-style user-agent header with the request made through this client.
        web.Headers.Add("user-agent", "Mozilla/5.0 (Windows NT 6.3; rv:36.0) Gecko/20100101 Firefox/36.0")
        Try

            Using stream As Stream = web.OpenRead("http://www.treeringlab.example/programs/dendrotools/version.dat")
            Using reader As New StreamReader(stream)
            ' Only the first line of the remote file is taken as the latest version.
            DendroToolsLatestVersion = reader.ReadLine
            stream.Close()
            reader.Close()
            End Using
            End Using
        Catch ex As Exception
            ' Any failure while opening or reading the file lands here and exits the handler. The
            ' latest-version label then stays "NA", and because RunOnce is already 1 the check is
            ' not retried until the form loads again.
            MsgBox("Dendro Tools is unable to connect to treeringlab.example.  This could be because:  1) your firewall is not allowing the file ""DendroTools.exe"" to access the Internet, 2) treeringlab.example is temporarily unavailable, or 3) your computer is not connected to the Internet.  Check your Internet connection and any firewall and try again or try again in a few hours.", MsgBoxStyle.Critical, "Dendro Tools")
            UpdateInfo_Label.ForeColor = Color.Yellow
            UpdateInfo_Label.Text = "Dendro Tools failed to check for an update."
            Exit Sub
        End Try
        End Using
        '
        ' Determine if there is an update
        '
        If DendroToolsLatestVersion <> InstalledVersion Then
            LatestVersion_Label.ForeColor = Color.Yellow
            LatestVersion_Label.Text = "Latest Version:  " & DendroToolsLatestVersion
            UpdateInfo_Label.Text = "An update is available.  Click on the links below for details about the new version and to download it."
            ' The two links are made visible only on this branch.
            UpdateDetails.Visible = True
            DownloadUpdate.Visible = True
        Else
            LatestVersion_Label.ForeColor = Color.LightGreen
            LatestVersion_Label.Text = "Latest Version:  " & DendroToolsLatestVersion
            UpdateInfo_Label.Text = "There are no updates available.  You are running the latest version of Dendro Tools."
        End If
        '
    End Sub
    '
    Private Sub UpdateDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UpdateDetails.LinkClicked
        ' Opens the page through the shell, which normally uses the default browser.
        System.Diagnostics.Process.Start("http://www.treeringlab.example/programs/dendrotools/history.html")
    End Sub
    '
    Private Sub DownloadUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DownloadUpdate.LinkClicked
        System.Diagnostics.Process.Start("http://www.treeringlab.example/programs/dendrotools/upgrade.html")
    End Sub
    '
    Private Sub Update_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        '
        UpdateOpen = 0
        '
    End Sub
    '
End Class
