' Checks the regression form's settings when Run is pressed and, if they all pass, starts the
' background worker that does the analysis. The checks go in a fixed order: R location, predictor
' input, predictand input, output file, calibration and verification years, then the PCR and
' screening options. The first problem stops the run, and it is marked on its control through
' EntryError. The year values such as Regression_CalibrationStart are read from fields, not parsed
' from the text boxes, so they must already hold the current entries. Both input files are then
' test-opened, the buttons are locked and BackgroundRun.RunWorkerAsync is called.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class Regression
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each check exits on the first failure, so at most one new error is flagged per click and the
    ''' user must press Run again after correcting it.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        'Check for existance of R
        If RScriptLocation = "" Then
            MsgBox("Dendro Tools requires R (www.r-project.org) and the specific location of the ""Rscript"" executable file has not been set.  You can set this location in the ""Edit"" > ""Settings..."" menu.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End If

        'Check inputs for errors
        If PredictorData = "" Then
            EntryError.SetError(PredictorInputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If PredictorStartRow.Text = "" Then
            EntryError.SetError(PredictorStartRow, "Required input data information missing.")
            Exit Sub
        End If
        ' A field that is filled in can still block the run if an error is already attached to its
        ' control. The existing error text is left as it is.
        If EntryError.GetError(PredictorStartRow) <> "" Then Exit Sub
        If InputVariables.Text = "" Then
            EntryError.SetError(InputVariables, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(InputVariables) <> "" Then Exit Sub
        If PredictorPrewhiten.Checked = True Then
            If PredictorPrewhitenStartYear.Text = "" Then
                EntryError.SetError(PredictorPrewhitenStartYear, "Required input data information missing.")
                Exit Sub
            End If
            If EntryError.GetError(PredictorPrewhitenStartYear) <> "" Then Exit Sub
            If PredictorPrewhitenEndYear.Text = "" Then
                EntryError.SetError(PredictorPrewhitenEndYear, "Required input data information missing.")
                Exit Sub
            End If
            If EntryError.GetError(PredictorPrewhitenEndYear) <> "" Then Exit Sub
        End If
        If PredictorLeadLag.Checked = True Then
            ' All eleven offset boxes unchecked (lead 5 to lead 1, zero, lag 1 to lag 5) means no
            ' offset was chosen. The error is attached to the PredictorLeadLag checkbox itself.
            If (PredictorLead5.Checked = False And PredictorLead4.Checked = False And PredictorLead3.Checked = False And PredictorLead2.Checked = False And PredictorLead1.Checked = False And Predictor0.Checked = False And PredictorLag1.Checked = False And PredictorLag2.Checked = False And PredictorLag3.Checked = False And PredictorLag4.Checked = False And PredictorLag5.Checked = False) Then
                EntryError.SetError(PredictorLeadLag, "Required input data information missing.")
                Exit Sub
            End If
        End If
        If PredictandData = "" Then
            EntryError.SetError(PredictandInputFile, "Required input dataset missing.")
            Exit Sub
        End If
        If PredictandStartRow.Text = "" Then
            EntryError.SetError(PredictandStartRow, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(PredictandStartRow) <> "" Then Exit Sub
        If PredictandPrewhiten.Checked = True Then
            If PredictandPrewhitenStartYear.Text = "" Then
                EntryError.SetError(PredictandPrewhitenStartYear, "Required input data information missing.")
                Exit Sub
            End If
            If EntryError.GetError(PredictandPrewhitenStartYear) <> "" Then Exit Sub
            If PredictandPrewhitenEndYear.Text = "" Then
                EntryError.SetError(PredictandPrewhitenEndYear, "Required input data information missing.")
                Exit Sub
            End If
            If EntryError.GetError(PredictandPrewhitenEndYear) <> "" Then Exit Sub
        End If

        If Regression_OutputData = "" Then
            EntryError.SetError(OutputFile, "Output dataset missing.")
            Exit Sub
        End If
        ' This is plain string equality, so the same file written as a different path string is
        ' not caught here.
        If PredictorData = Regression_OutputData Or PredictandData = Regression_OutputData Then
            EntryError.SetError(OutputFile, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If OutputHeader.Text = "" Then
            EntryError.SetError(OutputHeader, "Required output header information missing.")
            Exit Sub
        End If

        If CalStartYear.Text = "" Then
            EntryError.SetError(CalStartYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(CalStartYear) <> "" Then Exit Sub
        If CalEndYear.Text = "" Then
            EntryError.SetError(CalEndYear, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(CalEndYear) <> "" Then Exit Sub
        ' A blank verification year does not stop the run. It sets -99, the value these checks
        ' also use to mean no verification. The existing-error check below still applies to a
        ' non-blank entry.
        If VerStartYear.Text = "" Then
            Regression_VerificationStart = -99
        End If
        If EntryError.GetError(VerStartYear) <> "" Then Exit Sub
        If VerEndYear.Text = "" Then
            Regression_VerificationEnd = -99
        End If
        If EntryError.GetError(VerEndYear) <> "" Then Exit Sub
        If PerformPCR.Checked = True Then
            ' Only EigenCutoff choices 1, 2 and 3 need EigenCutoffNumber. With any other selection
            ' the number box is ignored, even if it is empty or has an error.
            If (EigenCutoff.SelectedIndex = 1 Or EigenCutoff.SelectedIndex = 2 Or EigenCutoff.SelectedIndex = 3) And EigenCutoffNumber.Text = "" Then

                EntryError.SetError(EigenCutoffNumber, "Required input data information missing.")
                Exit Sub
            End If
            If (EigenCutoff.SelectedIndex = 1 Or EigenCutoff.SelectedIndex = 2 Or EigenCutoff.SelectedIndex = 3) And EntryError.GetError(EigenCutoffNumber) <> "" Then Exit Sub
        End If
        If PerformScreening.Checked = True Then
            If ScreeningCriterion.Text = "" Then
                EntryError.SetError(ScreeningCriterion, "Required input data information missing.")
                Exit Sub
            End If
            If EntryError.GetError(ScreeningCriterion) <> "" Then Exit Sub

        End If

        ' The overlap test is inclusive at both ends. For example, with calibration 1900–1950, a
        ' verification start of 1920 or 1950 overlaps, but 1899 does not. The start is set to -99
        ' before the question is shown, so it stays -99 even when the user answers No.
        If (VerStartYear.Text <> "") Then
            If Regression_VerificationStart >= Regression_CalibrationStart And Regression_VerificationStart <= Regression_CalibrationEnd Then
                Regression_VerificationStart = -99
                Dim Answer As MsgBoxResult = MsgBox("The verification start year includes the calibration period.  No verification will be performed.  Do you want to continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Dendro Tools")
                If Answer = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If
        ' This mirrors the start-year test above. For example, with calibration 1900–1950, a
        ' verification end of 1900 counts as overlapping and is set to -99.
        If VerEndYear.Text <> "" Then
            If Regression_VerificationEnd >= Regression_CalibrationStart And Regression_VerificationEnd <= Regression_CalibrationEnd Then

                Regression_VerificationEnd = -99
                Dim Answer As MsgBoxResult = MsgBox("The verification end year includes the calibration period.  No verification will be performed.  Do you want to continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Dendro Tools")
                If Answer = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If


        'Check that the files can be read
        Try
            ' The file is opened under file number 1 and closed at once, only to prove it can be
            ' read before the worker starts. File number 1 must be free at this point or the open
            ' fails.
            FileOpen(1, PredictorData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input predictor data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try
        Try
            FileOpen(1, PredictandData, OpenMode.Input)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Unable to read the input predictand data.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Exit Sub
        End Try

        StatusLabel.Text = "Status:  Running..."
        ' Regression_Exception is reset to 0 before each run starts.
        Regression_Exception = 0
        ' Run and Plot are disabled so that a second run or a plot cannot start while
        ' BackgroundRun is busy.
        RunButton.Enabled = False
        Button_Plot.Enabled = False

        ' Clears the statistics from any previous run before the new results arrive.
        OutputStatistics.Text = ""

        'Run
        BackgroundRun.RunWorkerAsync()

    End Sub

End Class
