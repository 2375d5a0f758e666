Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing.Drawing2D

Public Class About

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs from the top-left to the bottom-right corner of the client area, and
        ' Using disposes the brush after each paint.
        Using gradientBrush As New LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.DimGray, Color.Black)
            e.Graphics.FillRectangle(gradientBrush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub About_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim PeriodPosition As Integer = Application.ProductVersion.LastIndexOfAny(".")
        ProgramVersion.Text = "Version " + Application.ProductVersion
        ProgramCopyright.Text = My.Application.Info.Copyright + " " + Application.CompanyName

        ' Sets the help provider's HelpNamespace so that help requested from this form uses
        ' DendroTools_UsersGuide.
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide


    End Sub

    Private Sub ProgramWebsite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ProgramWebsite.LinkClicked
        System.Diagnostics.Process.Start("http://www.treerings.example/programs/dendrotools/")
    End Sub

    Private Sub About_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        ' Resetting this on close lets code that checks AboutOpen treat the window as no longer
        ' open.
        AboutOpen = 0
    End Sub

End Class
