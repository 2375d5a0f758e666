' Main is the program's MDI parent window. On load it fills shared global variables: the parent
' form, the program folder, the user's guide path and the R working folder. It then reads a
' two-line "settings.dat": the first line holds the Rscript path or a marker word, and the second
' holds an image format code that maps to ImageDefault 1–6. The Settings menu runs a separate
' settings program, waits for it to exit, and then reads the same file again. Each tool menu item
' opens one child form inside this window, guarded by a shared Open flag that the item sets to 1.
Imports System.IO

Public Class Main

	'Here we set global variables
	Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		'Set up global variables
		MainParent = Me
		' The working directory is not always the folder holding the executable, so the user's
		' guide path and "settings.dat" are both built from the executable's folder instead.
		DendroTools_Directory = Application.StartupPath
		DendroTools_UsersGuide = DendroTools_Directory & "\" & "DendroToolsUG.chm"
		' Unlike the guide path, the R working folder is a fixed absolute path and does not depend
		' on where the program is installed.
		DendroTools_RWorkingDirectory = "C:\DendroToolsR"

		'Set up default for help
		Me.DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

		'read in setup information
		Dim TempCurrentPos As String
        ' Any exception while reading lands in the Catch block, which rewrites the file. This
        ' includes a missing file and a file with fewer than two lines, because LineInput past the
        ' end throws.
        Try
			' File number 1 is used by every FileOpen in this class, so it has to be closed before
			' the next open on any path.
			FileOpen(1, DendroTools_Directory & "\" & "settings.dat", OpenMode.Input)
			TempCurrentPos = LineInput(1)
			' "None" and "Nada" are marker words, not paths, and in those two cases
			' RScriptLocation is left as it was.
			Select Case TempCurrentPos
				Case "None"
                    MsgBox("This is the first time Dendro Tools has been run.  The program requires R (www.r-project.org) and the location of the ""Rscript"" executable file.  You can set this location in the ""Edit"" > ""Settings..."" menu.  Once you save those settings, Dendro Tools will automatically download and install the required packages for R if they have not been installed already.", MsgBoxStyle.Exclamation, "Dendro Tools")
                Case "Nada"
					MsgBox("The ""settings.dat"" file was recently restored.  You will need to reset the location of the ""Rscript"" executable file in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Exclamation, "Dendro Tools")
                Case Else
					' Any other first line is taken as the full path to the Rscript executable.
					RScriptLocation = TempCurrentPos

					' The path is checked on disk, and a missing file clears RScriptLocation to ""
					' so that later code sees no location set.
					If File.Exists(RScriptLocation) = False Then
						RScriptLocation = ""
						MsgBox("Dendro Tools could not validate the ""Rscript"" file.  This is likely due to the installation of a new version of R, and the uninstallation of the old version of R.  You will need to reset the location of the ""Rscript"" file in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Exclamation, "Dendro Tools")
					End If
			End Select
			' The second line picks the default image format, so "JPG" gives 4 and "TIF" gives 6.
			' An unrecognised value leaves ImageDefault unchanged.
			TempCurrentPos = LineInput(1)
			Select Case TempCurrentPos
				Case "BMP"
					ImageDefault = 1
				Case "EMF"
					ImageDefault = 2
				Case "GIF"
					ImageDefault = 3
				Case "JPG"
					ImageDefault = 4
				Case "PNG"
					ImageDefault = 5
				Case "TIF"
					ImageDefault = 6
			End Select
			FileClose(1)
		Catch ex As Exception
			' Closes the handle in case the failure came after the open succeeded, so file number
			' 1 is free to be reopened for writing.
			FileClose(1)

			'reset settings (this will happen the first time the application is used, also)
			FileOpen(1, DendroTools_Directory & "\" & "settings.dat", OpenMode.Output)
			' The rebuilt file holds "Nada" and "PNG", so the next start shows the restored-file
			' message and sets ImageDefault to 5.
			PrintLine(1, "Nada")
			PrintLine(1, "PNG")
			FileClose(1)
			MsgBox("Dendro Tools was unable to open the ""settings.dat"" file.  This could be because the file has been accidentally deleted or has become corrupted.  A new ""settings.dat"" file has been created, but you will need to reset the location of the ""Rscript"" executable file in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Exclamation, "Dendro Tools")
        End Try

    End Sub

	Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
		'Close the program
		Me.Close()
	End Sub

	Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

		'copy text
		If Me.ActiveMdiChild Is Nothing OrElse Me.ActiveMdiChild.ActiveControl Is Nothing Then Exit Sub
		' Copies the whole Text of whichever control has focus in the active child, and does
		' nothing when there is no child or no focused control.
		Clipboard.SetDataObject(Me.ActiveMdiChild.ActiveControl.Text)

	End Sub

	Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

		'paste text
		Dim MyObject As IDataObject
		' The clipboard is read before the guard, so it is fetched even when there is nowhere to
		' paste.
		MyObject = Clipboard.GetDataObject
		If Me.ActiveMdiChild Is Nothing OrElse Me.ActiveMdiChild.ActiveControl Is Nothing Then Exit Sub
		' Replaces the focused control's entire Text with the clipboard text instead of inserting
		' at the caret.
		Me.ActiveMdiChild.ActiveControl.Text = MyObject.GetData(DataFormats.Text)

	End Sub

	Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click

		'Call settings form
		Dim TempProcess As New Process
		Dim TempString As String

		Try
			' The settings program is expected in the same folder as this executable and runs with
			' that folder as its working directory.
			TempProcess.StartInfo.FileName = DendroTools_Directory & "\" & "DendroToolsSettings.exe"
			TempProcess.StartInfo.WorkingDirectory = DendroTools_Directory
			TempProcess.Start()
			' Blocks until the settings program exits, so that the reread below sees whatever it
			' saved.
			TempProcess.WaitForExit()
		Catch ex As Exception
			' Any failure to start the settings program is reported with this one message, and the
			' reread below still runs afterwards.
			MsgBox("The current settings cannot be adjusted.  Dendro Tools requires administrator rights in order to adjust the settings.", MsgBoxStyle.Critical, "Dendro Tools")
		End Try
		TempProcess.Dispose()

		'set variables according to recently read settings
		FileOpen(1, DendroTools_Directory & "\" & "settings.dat", OpenMode.Input)
		' Unlike at load, both marker words clear RScriptLocation here, and a path read from the
		' file is accepted without checking that it exists.
		TempString = LineInput(1)
		Select Case TempString
			Case "None"
				RScriptLocation = ""
			Case "Nada"
				RScriptLocation = ""
			Case Else
				RScriptLocation = TempString
		End Select
		' Uses the same text-to-number mapping as at load, so "PNG" gives 5, and an unknown code
		' keeps the previous ImageDefault.
		TempString = LineInput(1)
		Select Case TempString
			Case "BMP"
				ImageDefault = 1
			Case "EMF"
				ImageDefault = 2
			Case "GIF"
				ImageDefault = 3
			Case "JPG"
				ImageDefault = 4
			Case "PNG"
				ImageDefault = 5
			Case "TIF"
				ImageDefault = 6
		End Select
		FileClose(1)

    End Sub

	Private Sub ComputeAdjustedLatewoodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeAdjustedLatewoodToolStripMenuItem.Click

		'Call form to compute adjusted latewood
		If ComputeAdjLWOpen = 0 Then
			' The flag is set before the form is created, so a second click while it is 1 opens
			' nothing until some other code sets it back to 0.
			ComputeAdjLWOpen = 1
			Dim ComputeAdjLWForm As New ComputeAdjLW
			' MainParent was set to this form during load, so the child opens inside the main
			' window instead of as a separate top-level window.
			ComputeAdjLWForm.MdiParent = MainParent
			ComputeAdjLWForm.Show()
		End If

	End Sub

    Private Sub ExtractGHCNDailyStationDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractGHCNDailyStationDataToolStripMenuItem.Click

		'Call form to extract GHCN daily station data
		If ExtractGHCNDailyOpen = 0 Then
			' Same single-instance guard as above, this time keyed on ExtractGHCNDailyOpen.
			ExtractGHCNDailyOpen = 1
			Dim ExtractGHCNDailyForm As New ExtractGHCNDaily
			ExtractGHCNDailyForm.MdiParent = MainParent
			ExtractGHCNDailyForm.Show()
		End If

	End Sub

	Private Sub ExtractGHCNMonthlyStationDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractGHCNMonthlyStationDataToolStripMenuItem.Click

		'Call form to extract GHCN monthly station data
		If ExtractGHCNMonthlyOpen = 0 Then
			' The monthly GHCN extractor has its own flag, so it can be open at the same time as
			' the daily one.
			ExtractGHCNMonthlyOpen = 1
			Dim ExtractGHCNMonthlyForm As New ExtractGHCNMonthly
			ExtractGHCNMonthlyForm.MdiParent = MainParent
			ExtractGHCNMonthlyForm.Show()
		End If

	End Sub

	Private Sub ExtractUSHCNMonthlyStationDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractUSHCNMonthlyStationDataToolStripMenuItem.Click

		'Call form to extract USHCN monthly station data
		If ExtractUSHCNMonthlyOpen = 0 Then
			' The USHCN extractor is guarded separately from both GHCN extractors.
			ExtractUSHCNMonthlyOpen = 1
			Dim ExtractUSHCNMonthlyForm As New ExtractUSHCNMonthly
			ExtractUSHCNMonthlyForm.MdiParent = MainParent
			ExtractUSHCNMonthlyForm.Show()
		End If

	End Sub

	Private Sub GapCheckAndFillToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GapCheckAndFillToolStripMenuItem.Click

		'Call form to check for gaps and fill them
		If GapCheckFillOpen = 0 Then
			' Only one GapCheckFill form can be open at a time, while the flag stays at 1.
			GapCheckFillOpen = 1
			Dim GapCheckFillForm As New GapCheckFill
			GapCheckFillForm.MdiParent = MainParent
			GapCheckFillForm.Show()
		End If

	End Sub

	Private Sub TransformMonthlyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransformMonthlyDataToolStripMenuItem.Click

		'Call form to transform monthly data
		If TransformMonthOpen = 0 Then
			' TransformMonthOpen is set to 1 before TransformMonth is created, following the same
			' guard pattern.
			TransformMonthOpen = 1
			Dim TransformMonthForm As New TransformMonth
			TransformMonthForm.MdiParent = MainParent
			TransformMonthForm.Show()
		End If

	End Sub

	Private Sub ComputeAveragesAndTotalsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeAveragesAndTotalsToolStripMenuItem.Click

		'Call form to compute averages and totals
		If ComputeAvgTotalOpen = 0 Then
			' The averages and totals form follows the same pattern and opens inside this window.
			ComputeAvgTotalOpen = 1
			Dim ComputeAvgTotalForm As New ComputeAvgTotal
			ComputeAvgTotalForm.MdiParent = MainParent
			ComputeAvgTotalForm.Show()
		End If

	End Sub

	Private Sub ContingencyTableAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContingencyTableAnalysisToolStripMenuItem.Click

		'Call form to perform contingency table analysis
		If ContingencyTableOpen = 0 Then
			' The contingency table form is guarded by ContingencyTableOpen in the same way.
			ContingencyTableOpen = 1
			Dim ContingencyTableForm As New ContingencyTable
			ContingencyTableForm.MdiParent = MainParent
			ContingencyTableForm.Show()
		End If

	End Sub

	Private Sub DescriptiveStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptiveStatisticsToolStripMenuItem.Click

		'Call form to descriptive statistical analysis
		If DescriptiveStatsOpen = 0 Then
			' DescriptiveStatsOpen stops a second descriptive statistics form from opening.
			DescriptiveStatsOpen = 1
			Dim DescriptiveStatsForm As New DescriptiveStats
			DescriptiveStatsForm.MdiParent = MainParent
			DescriptiveStatsForm.Show()
		End If

	End Sub

	Private Sub DoubleMassAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleMassAnalysisToolStripMenuItem.Click

		'Call form to perform double mass analysis
		If DoubleMassOpen = 0 Then
			' The double mass form has its own flag, independent of all the other tools.
			DoubleMassOpen = 1
			Dim DoubleMassForm As New DoubleMass
			DoubleMassForm.MdiParent = MainParent
			DoubleMassForm.Show()
		End If

	End Sub

	Private Sub ComputeCorrelationMatrixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeCorrelationMatrixToolStripMenuItem.Click

		'Call form to compute correlation matrix
		If CorrMatrixOpen = 0 Then
			' The correlation matrix and running correlation forms each use their own flag.
			CorrMatrixOpen = 1
			Dim CorrMatrixForm As New CorrMatrix
			CorrMatrixForm.MdiParent = MainParent
			CorrMatrixForm.Show()
		End If

	End Sub

	Private Sub ComputeRunningCorrelationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeRunningCorrelationsToolStripMenuItem.Click

		'Call form to compute running correlations
		If RunningCorrOpen = 0 Then
			' RunningCorrOpen is set to 1 here, so clicking again does nothing.
			RunningCorrOpen = 1
			Dim RunningCorrForm As New RunningCorr
			RunningCorrForm.MdiParent = MainParent
			RunningCorrForm.Show()
		End If

	End Sub

	Private Sub CorrelationFunctionAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorrelationFunctionAnalysisToolStripMenuItem.Click

		'Call form to do correlation function analysis
		If CorrFunctionOpen = 0 Then
			' The correlation function form follows the same open-once guard.
			CorrFunctionOpen = 1
			Dim CorrFunctionForm As New CorrFunction
			CorrFunctionForm.MdiParent = MainParent
			CorrFunctionForm.Show()
		End If

	End Sub

	Private Sub PrincipalComponentsAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrincipalComponentsAnalysisToolStripMenuItem.Click

		'Call form to do Principal Components Analysis
		If PCAOpen = 0 Then
			' PCAOpen keeps only one PCA form open inside this window.
			PCAOpen = 1
			Dim PCAForm As New PCA
			PCAForm.MdiParent = MainParent
			PCAForm.Show()
		End If

	End Sub

	Private Sub RegressionModelingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegressionModelingToolStripMenuItem.Click

		'Call form to do regression modeling
		If RegressionOpen = 0 Then
			' The regression form is opened once and shown inside this window.
			RegressionOpen = 1
			Dim RegressionForm As New Regression
			RegressionForm.MdiParent = MainParent
			RegressionForm.Show()
		End If

	End Sub

	Private Sub SuperposedEpochAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuperposedEpochAnalysisToolStripMenuItem.Click

		'Call form to do superposed epoch analysis
		If SuperposedEpochOpen = 0 Then
			' The superposed epoch form is guarded by its own flag.
			SuperposedEpochOpen = 1
			Dim SuperposedEpochForm As New SuperposedEpoch
			SuperposedEpochForm.MdiParent = MainParent
			SuperposedEpochForm.Show()
		End If

	End Sub

	Private Sub ComputeSplineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeSplineToolStripMenuItem.Click

		'Call form to compute spline
		If SplineOpen = 0 Then
			' SplineOpen is set to 1 before the spline form is shown.
			SplineOpen = 1
			Dim SplineForm As New Spline
			SplineForm.MdiParent = MainParent
			SplineForm.Show()
		End If

    End Sub

	Private Sub ReturnTimeAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnTimeAnalysisToolStripMenuItem.Click

		'Call form to do return time analysis
		If ReturnTimeOpen = 0 Then
			' The return time form follows the same single-instance guard.
			ReturnTimeOpen = 1
			Dim ReturnTimeForm As New ReturnTime
			ReturnTimeForm.MdiParent = MainParent
			ReturnTimeForm.Show()
		End If

	End Sub

	''' <summary>
	''' Process.Start hands the .chm path to its associated viewer. The path is built from the
	''' executable's folder at load.
	''' </summary>
	Private Sub UsersGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersGuideToolStripMenuItem.Click

		'open users guide help file
		System.Diagnostics.Process.Start(DendroTools_UsersGuide)

	End Sub

	Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click

		'Call form to check for updates
		If UpdateOpen = 0 Then
			' The update form is also a child of this window and is limited to one instance.
			UpdateOpen = 1
			Dim UpdateForm As New Update
			UpdateForm.MdiParent = MainParent
			UpdateForm.Show()
		End If

	End Sub

	Private Sub AboutDendroToolsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutDendroToolsToolStripMenuItem.Click

		'call form with information about program
		If AboutOpen = 0 Then
			' The about form is guarded in the same way, so repeated clicks do not stack copies of
			' it.
			AboutOpen = 1
			Dim AboutForm As New About
			AboutForm.MdiParent = MainParent
			AboutForm.Show()
		End If

	End Sub

End Class
