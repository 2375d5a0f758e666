Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the programs as a user does: a run folder like the installed one, the main window, its
''' menus, and an answer for every message box and file dialog the program opens.
''' </summary>
Public Class Driver
    Implements IDisposable

    Public Shared ReadOnly Repo As String = FindRepo()
    Public Shared ReadOnly Rscript As String = IO.Path.Combine(Repo, "stubs", "Rscript")

    ''' <summary>The folder the stand-in web server serves by host; nothing is served until a test
    ''' publishes it.</summary>
    Public Shared ReadOnly Web As String = Serve()

    ''' <summary>The folder the programs take as their own: the running executable's, which holds
    ''' settings.dat, the R templates and the settings program.</summary>
    Public Shared ReadOnly Install As String = Application.StartupPath
    Public Shared ReadOnly SettingsFile As String = IO.Path.Combine(Install, "settings.dat")

    Public ReadOnly Folder As String
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Paths typed, in turn, into the file dialogs the program opens.</summary>
    Public ReadOnly FileAnswers As New Queue(Of String)
    Public Window As DendroTools.Main
    Private WithEvents Answerer As New Timer With {.Interval = 100}

    ''' <summary>A fresh run folder, made the current directory, holding the R working folder; the
    ''' R templates and settings.dat with the given lines (none: no settings.dat) go to Install.</summary>
    Public Sub New(ParamArray settings As String())
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "dendrotools-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(IO.Path.Combine(Folder, "C:", "DendroToolsR"))
        For Each Template As String In Directory.GetFiles(Repo, "*.R", SearchOption.AllDirectories)
            If Template.Contains(IO.Path.DirectorySeparatorChar & "R" & IO.Path.DirectorySeparatorChar) Then
                File.Copy(Template, IO.Path.Combine(Install, IO.Path.GetFileName(Template)), True)
            End If
        Next
        File.Delete(SettingsFile)
        If settings.Length > 0 Then File.WriteAllLines(SettingsFile, settings)
        Directory.SetCurrentDirectory(Folder)
        Answerer.Start()
    End Sub

    ''' <summary>Settings for a working R: the Rscript stand-in and PNG images.</summary>
    Public Shared Function WithR() As Driver
        Return New Driver(Rscript, "PNG")
    End Function

    ''' <summary>Shows the main window, as the program's start does.</summary>
    Public Function Start() As DendroTools.Main
        DendroTools.RScriptLocation = Nothing
        DendroTools.ImageDefault = 0
        Window = New DendroTools.Main
        Window.Show()
        Pump()
        Return Window
    End Function

    ''' <summary>Clicks a menu item of the main window and returns the window it opened.</summary>
    Public Function Open(Of T As Form)(ByVal item As ToolStripMenuItem) As T
        If Window Is Nothing Then Start()
        item.PerformClick()
        Pump()
        Return Application.OpenForms.OfType(Of T).Last()
    End Function

    Public Function Path(ByVal name As String) As String
        Return IO.Path.Combine(Folder, name)
    End Function

    ''' <summary>Copies a file from tests/data into the run folder and returns its path there.</summary>
    Public Function Data(ByVal name As String) As String
        File.Copy(IO.Path.Combine(Repo, "tests", "data", name), Path(name), True)
        Return Path(name)
    End Function

    ''' <summary>Clicks a Browse button and answers its file dialog with the path.</summary>
    Public Sub Choose(ByVal browse As Button, ByVal file As String)
        FileAnswers.Enqueue(file)
        browse.PerformClick()
    End Sub

    ''' <summary>Clicks a figure window's Save As..., answers with a .png file and returns the image
    ''' format that was written.</summary>
    Public Function SaveFigure(ByVal figure As Form) As Drawing.Imaging.ImageFormat
        Dim File As String = Path(figure.Name & ".png")
        Choose(figure.Controls.Find("SaveAsButton", True)(0), File)
        Using Saved As Drawing.Image = Drawing.Image.FromFile(File)
            Return Saved.RawFormat
        End Using
    End Function

    ''' <summary>Clicks Run and waits until the form's status line says the run has ended.</summary>
    Public Function Run(ByVal form As Form) As String
        Dim Status As Label = form.Controls.Find("StatusLabel", True)(0)
        CType(form.Controls.Find("RunButton", True)(0), Button).PerformClick()
        Pump(Function() Status.Text.Contains("Completed") OrElse Status.Text.Contains("Failed"), 120)
        Return Status.Text
    End Function

    ''' <summary>Lets the window process its messages, until the condition holds or the time is up.</summary>
    Public Sub Pump(Optional ByVal condition As Func(Of Boolean) = Nothing, Optional ByVal seconds As Double = 0.3)
        Dim Until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition IsNot Nothing AndAlso condition() Then Exit Sub
            Threading.Thread.Sleep(20)
        Loop While DateTime.Now < Until
        If condition IsNot Nothing Then Throw New TimeoutException(String.Join(" | ", Messages))
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            Select Case Open.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open))
                    Open.Close()
                Case "DialogForm"
                    Dim Controls As List(Of Control) = AllControls(Open)
                    Dim Name As ComboBox = Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList)
                    Dim Accept As Button = Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Save" OrElse b.Text = "Open" OrElse b.Text = "OK")
                    If Name IsNot Nothing AndAlso FileAnswers.Count > 0 Then
                        Name.Text = FileAnswers.Dequeue()
                        Accept.PerformClick()
                    ElseIf Name Is Nothing Then
                        Messages.Add(Open.Text)
                        Open.Close()
                    End If
            End Select
        Next
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim Found As New List(Of Control)
        For Each Child As Control In parent.Controls
            Found.Add(Child)
            Found.AddRange(AllControls(Child))
        Next
        Return Found
    End Function

    ''' <summary>Starts the stand-in web server on a free port, serving an empty folder, and points
    ''' this process and the R it starts at it.</summary>
    Private Shared Function Serve() As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "dendrotools-web-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, Net.IPEndPoint).Port
        Probe.Stop()
        Dim Server As New Threading.Thread(Sub() WebServer.WebServer.Main({Folder, Port.ToString()})) With {.IsBackground = True}
        Server.Start()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Port)
        Return Folder
    End Function

    ''' <summary>Puts a file for the stand-in web server to serve as http://host/path.</summary>
    Public Shared Sub Publish(ByVal host As String, ByVal path As String, ByVal text As String)
        Dim Target As String = IO.Path.Combine(Web, host, path)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(Target))
        File.WriteAllText(Target, text)
    End Sub

    Private Shared Function FindRepo() As String
        Dim Here As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(IO.Path.Combine(Here, "build.sh"))
            Here = IO.Path.GetDirectoryName(Here)
        Loop
        Return Here
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            Open.Close()
        Next
        Pump()
        Answerer.Stop()
        For Each Site As String In Directory.GetDirectories(Web)
            Directory.Delete(Site, True)
        Next
        Directory.SetCurrentDirectory(Repo)
    End Sub

End Class

Public Module Fields

    ''' <summary>The fields joined by tabs, as the program writes a line of its output files.</summary>
    Public Function Tabbed(ParamArray fields As Object()) As String
        Return String.Join(vbTab, fields)
    End Function

End Module
