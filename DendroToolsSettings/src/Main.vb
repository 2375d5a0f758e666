Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Net

Public Class Main

    'DELCARATION OF VARIABLES
    Dim RScriptFileLocation As String 'Rscript.exe file location
    Dim DendroTools_Directory As String 'DendroTools default directory
    Dim DendroTools_UsersGuide As String 'DendroTools Users Guide file
    Dim DendroTools_RWorkingDirectory As String 'Default R package working folder file
    ''' <summary>
    ''' 1 when the connectivity check succeeded, 0 otherwise.
    ''' </summary>
    Dim InternetAvailable As Integer

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        MyBase.OnPaint(e)

        ' Diagonal gradient from DimGray at the top left to Black at the bottom right, filling the
        ' whole client area.
        Using linGrBrush As LinearGradientBrush = New LinearGradientBrush( _
           New Point(0, 0), _
           New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
           Color.DimGray, _
           Color.Black)

        e.Graphics.FillRectangle(linGrBrush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Description: window load procedure.

        'OBTAIN DENDROTOOLS DEFAULT SETTINGS
        DendroTools_Directory = Application.StartupPath  'Root directory
        ' Built from the executable's folder. The help file must sit beside settings.dat.
        DendroTools_UsersGuide = DendroTools_Directory & "\DendroToolsUG.chm" 'Default guide file location
        DendroTools_RWorkingDirectory = "C:\DendroToolsR"  'Default R working directory


        Me.DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide 'Connect help file with this form 

        'READ THE SETTINGS FILE
        'CHECK IF RSCRIPT EXISTS IN THE SETTINGS FILE
        FileOpen(1, DendroTools_Directory & "\settings.dat", OpenMode.Input)
        Dim SettingsString As String
        SettingsString = LineInput(1) 'Read in one line from the open file.
        Select Case SettingsString
            ' "None" and "Nada" both mean no Rscript location has been set yet.
            Case "None"
                RScriptFileLocation = ""
            Case "Nada"
                RScriptFileLocation = ""
            Case Else
                RScriptFileLocation = SettingsString
                ' A stale path is cleared, so saving stays blocked until the user browses again.
                If (IO.File.Exists(RScriptFileLocation) = False) Then
                    RScriptFileLocation = "" 'If the file from settings file does not exist, set the script to nada
                End If
        End Select


        'CHECK IF THE DEFAULT IMAGE FILE READS IN THE PROPER FORMAT
        SettingsString = LineInput(1) 'Read in one line from the open file.    
        ' These codes must match the ones written in SaveSettings_Click. An unknown code leaves
        ' every format option unchecked.
        Select Case SettingsString
            Case "BMP"
                ImageBitmap.Checked = True
            Case "EMF"
                ImageEMF.Checked = True
            Case "GIF"
                ImageGIF.Checked = True
            Case "JPG"
                ImageJPEG.Checked = True
            Case "PNG"
                ImagePNG.Checked = True
            Case "TIF"
                ImageTIF.Checked = True
        End Select

        FileClose(1)

        If (RScriptFileLocation <> "") Then
            RscriptFile.Text = RScriptFileLocation 'Then pass the location to this GUI form
            ' Puts the caret at the end so the tail of a long path is what the box shows.
            RscriptFile.SelectionStart = RscriptFile.Text.Length
        End If

    End Sub


    Private Sub RscriptFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RscriptFileBrowse.Click
        'Description: button to manually define the location of Rscript.exe file location
        EntryError.SetError(Me.RscriptFile, "") 'Remove the error message that requests entry of R Script file location

        Dim FILE_NAME As String
        Dim ofd As New OpenFileDialog


        ofd.Title = "Select Rscript Executable File"
        ofd.Filter = "Executable Files (*.exe)|*.exe|All Files (*.*)|*.*"
        If ofd.ShowDialog() = DialogResult.OK Then
            FILE_NAME = ofd.FileName
            'Passing the file location to the text box and global string only if the user actually selects the file...
            'read the file location into the string variable
            RScriptFileLocation = FILE_NAME
            RscriptFile.Text = RScriptFileLocation 'Pass the location to the text box in this GUI form
            RscriptFile.SelectionStart = RscriptFile.Text.Length
        End If

    End Sub

    Private Sub SaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettings.Click

        'Description: updates settings.dat file if the user changed it in this GUI window
        If (RScriptFileLocation = "") Then
            EntryError.SetError(Me.RscriptFile, "Rscript executable file location missing.")
            'Do not continue
        Else
            'OPEN THE SETTINGS FILE TO SAVE NEW SCRIPT LOCATION INTO IT
            FileOpen(1, DendroTools_Directory & "\settings.dat", OpenMode.Output)
            PrintLine(1, RScriptFileLocation)

            ' The radio buttons share one group box, so at most one format line is written.
            If (ImageBitmap.Checked = True) Then
                PrintLine(1, "BMP")
            End If
            If (ImageEMF.Checked = True) Then
                PrintLine(1, "EMF")
            End If
            If (ImageGIF.Checked = True) Then
                PrintLine(1, "GIF")
            End If
            If (ImageJPEG.Checked = True) Then
                PrintLine(1, "JPG")
            End If
            If (ImagePNG.Checked = True) Then
                PrintLine(1, "PNG")
            End If
            If (ImageTIF.Checked = True) Then
                PrintLine(1, "TIF")
            End If

            FileClose(1)

            'CHECK IF INTERNET CONNECTION EXISTS  
            'Attempt to open the google web page
            'If the web page does not open, the connection is marked as not available (0)
            Try
                ' Any failure to open the page, including a timeout, counts as no connection.
                Using client = New WebClient()
                    Using stream = client.OpenRead("http://www.google.com")
                        InternetAvailable = 1 'Internet connection is available
                    End Using
                End Using
            Catch ex As Exception
                InternetAvailable = 0 'If an error occurred, then assume that internet connection is not available
            End Try

            'DO THE FOLLOWING IF THE INTERNET IS AVAILABLE
            Select Case InternetAvailable
                Case 0 'There is no internet connection, so do not connect with the library.
                    MsgBox("Dendro Tools could not establish a connection to the Internet.  Therefore, it was unable to verify that the required packages are installed.  If necessary, check your Internet connection, open Dendro Tools Settings, and resave the settings again.", MsgBoxStyle.Exclamation, "Dendro Tools") 'Warn that Internet connection is not available
                Case 1
                    'START THE PROCEDURE TO DETECT IF PACKAGES ARE INSTALLED

                    'DISPLAY WAIT WINDOWS 
                    CheckPackages.Show()

                    'CHECK IF THE PACKAGE IS INSTALLED
                    Dim PackageCheckerFileName As String
                    PackageCheckerFileName = DendroTools_Directory & "\Packages.R"  'Name of the package checker script
                    Dim PackageChecker As New System.IO.StreamReader(PackageCheckerFileName) 'Loads PackageChecker script with the StreamReader...
                    Dim PackageCheckerFileName_RScript As String
                    PackageCheckerFileName_RScript = DendroTools_RWorkingDirectory & "\Packages_RRunScript.R"  'Name of the script that will loaded into R
                    ' File number 1 is free again because the settings file was closed above.
                    ' C:\DendroToolsR must already exist.
                    FileOpen(1, PackageCheckerFileName_RScript, OpenMode.Output) 'Open a new working script
                    Do While PackageChecker.Peek <> -1
                        Dim OneLine As String 'Variable that holds one line from the script
                        OneLine = PackageChecker.ReadLine 'Reads line by line
                        PrintLine(1, OneLine) 'Write the line into a new script
                    Loop
                    PackageChecker.Close() 'Close the file that contains the script
                    FileClose(1)


                    'START R 
                    Dim R_Process As New Process()
                    R_Process.StartInfo.FileName = RScriptFileLocation
                    R_Process.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
                    R_Process.StartInfo.Arguments = PackageCheckerFileName_RScript
                    R_Process.StartInfo.UseShellExecute = False
                    R_Process.StartInfo.RedirectStandardOutput = False
                    R_Process.StartInfo.CreateNoWindow = True
                    R_Process.Start()

                    ' Blocks the UI thread until R exits, so the output file is complete before it
                    ' is read below.
                    R_Process.WaitForExit()
                    R_Process.Dispose()

                    'CHECK THE OUPUT FROM R SCRIPT
                    Dim RCheckPackageOutputFileLocation As String
                    ' Output file layout: two header lines, then one integer per package in the
                    ' order dplR, lmtest, psych, where 1 means R installed it in this run.
                    ' Example: values 1, 0, 1 give a counter of 2 and the list "dplR psych".
                    RCheckPackageOutputFileLocation = DendroTools_RWorkingDirectory & "\Packages_ROut.txt" 'Name of the output file.
                    Dim RCheckPackageOutputFile As New System.IO.StreamReader(RCheckPackageOutputFileLocation) 'Loads the output file with the StreamReader...

                    Dim InstalledPackagesCounter As Integer 'Counter that holds the value of how many packages were installed 
                    Dim InstalledPackagesName As String ' String that holds list of packages that were installed
                    Dim RCheckPackageOneLine As String 'Variable that loads one line from the Output file
                    Dim RCheckPackageFileValue As Integer 'Variable that check one line in the output file
                    InstalledPackagesCounter = 0
                    InstalledPackagesName = ""

                    RCheckPackageOneLine = RCheckPackageOutputFile.ReadLine 'Skip the first row
                    RCheckPackageOneLine = RCheckPackageOutputFile.ReadLine 'Skip the second row

                    'READ IN THE VALUES reflecting if the package was installed
                    'First check "dplR" package
                    RCheckPackageFileValue = CInt(RCheckPackageOutputFile.ReadLine)
                    If (RCheckPackageFileValue = 1) Then
                        InstalledPackagesCounter = InstalledPackagesCounter + 1 'This package was installed, so increase the counter.
                        InstalledPackagesName = "dplR" 'List that will hold all installed packages
                    End If

                    'Second check "lmtest" package
                    RCheckPackageFileValue = CInt(RCheckPackageOutputFile.ReadLine)
                    If (RCheckPackageFileValue = 1) Then
                        InstalledPackagesCounter = InstalledPackagesCounter + 1
                        ' The leading space separates names. If dplR was not installed, the list
                        ' starts with a space, as in " lmtest".
                        InstalledPackagesName = InstalledPackagesName & " lmtest"
                    End If

                    'Third check "psych" package
                    RCheckPackageFileValue = CInt(RCheckPackageOutputFile.ReadLine)
                    If (RCheckPackageFileValue = 1) Then
                        InstalledPackagesCounter = InstalledPackagesCounter + 1
                        InstalledPackagesName = InstalledPackagesName & " psych"
                    End If

                    RCheckPackageOutputFile.Close() 'Close the output file
                    CheckPackages.Close() 'Close the wait dialog
                    Select Case InstalledPackagesCounter
                        Case 0
                            MsgBox("Dendro Tools verified that all required packages are installed.", MsgBoxStyle.Information, "Dendro Tools")
                        Case Else
                            MsgBox("Dendro Tools installed the following packages:  " & InstalledPackagesName, MsgBoxStyle.Information, "Dendro Tools")
                    End Select
                    ' The working copy and the output file are removed only after a complete run,
                    ' so the next save writes both fresh.
                    File.Delete(PackageCheckerFileName_RScript)
                    File.Delete(RCheckPackageOutputFileLocation)
            End Select

            ' Reached both online and offline, so the window closes after every successful save.
            Me.Close()
        End If
    End Sub

    Private Sub CancelSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelSettings.Click
        'Description: choice to leave this window without saving data into settings.dat file
        Me.Close()
    End Sub

End Class
