' Gathers the settings for a regression run from the form's controls into shared variables, with
' one event handler per control, so the values are in place before any later step reads them.
' Numeric text boxes convert their text on every change and mark the box through EntryError when
' that assignment throws. Check boxes store 0 or 1 and enable or disable the controls that depend
' on them. Combo boxes turn their selected index into a numeric code. Three browse buttons fill
' the predictor, predictand and output paths from file dialogs, and two buttons open figure
' windows as MDI children of MainParent, each guarded by an open flag.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Regression
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints a diagonal gradient, dim gray at the top-left corner fading to black at the
    ''' bottom-right, over the whole client area after the base painting has run.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The Using block disposes the brush after each paint, so repeated repaints do not pile up
        ' undisposed GDI brushes.
        Using linearBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), _
                                                               New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
                                                               Color.DimGray, Color.Black)
        e.Graphics.FillRectangle(linearBrush, Me.ClientRectangle)
        End Using
    End Sub

    ''' <summary>
    ''' Sets the starting state the other handlers assume: PCR cutoff option, screening on at 0.1,
    ''' the first regression algorithm, and the help namespace.
    ''' </summary>
    Private Sub Regression_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting SelectedIndex raises SelectedIndexChanged when the index actually changes, so
        ' EigenCutoff_SelectedIndexChanged stores PCREigenCutoff = 1 and disables
        ' EigenCutoffNumber.
        EigenCutoff.SelectedIndex = 0  '1 eigenwert cutoff for PCR
        ' These two defaults are written straight to the variables rather than through
        ' PerformScreening or ScreeningCriterion. They stay in force until the user touches those
        ' controls, and an empty criterion box leaves 0.1 in place.
        ScreenPredictors = 1  ' 1 for screening performed
        PredictorCriterion = 0.1

        ' Raising RegressionSelection_SelectedIndexChanged with index 0 also yields
        ' RegressionCriterion = 1, which matches the value written on the next line.
        RegressionSelection.SelectedIndex = 0
        RegressionCriterion = 1

        ' Adds help file
        DendroToolsHelp.HelpNamespace = DendroTools_UsersGuide

    End Sub

#Region "Predictors File and Parameters"
    ''' <summary>
    ''' Lets the user pick the predictor data file and stores the full path in PredictorData, which
    ''' is what the rest of the program reads, not the text box.
    ''' </summary>
    Private Sub PredictorInputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorInputFileBrowse.Click

        ' Clears earlier error marks on the path box and the output box so that a new choice
        ' starts without stale warnings.
        EntryError.SetError(PredictorInputFile, "")
        EntryError.SetError(OutputFile, "")

        Dim PredictorFS As New OpenFileDialog
        PredictorFS.Title = "Select Predictor Data File"
        PredictorFS.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' InitialDirectory is given the previous file's folder, and only when the box already
        ' holds a path, so the first dialog opens at the dialog's default location.
        If PredictorInputFile.Text <> "" Then
            PredictorFS.InitialDirectory = Path.GetDirectoryName(PredictorData)
        End If
        ' On Cancel nothing changes, so the previous path in PredictorData and in the box is kept.
        If PredictorFS.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The variable is set before the box, and the box only displays it. The next browse
            ' therefore derives its folder from PredictorData.
            PredictorData = PredictorFS.FileName
            PredictorInputFile.Text = PredictorData
            ' Moving the caret to the end of a long path keeps the file name itself in view in the
            ' narrow box.
            PredictorInputFile.SelectionStart = PredictorInputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' The start row is converted on every keystroke. A box cleared to empty leaves the last stored
    ''' value untouched instead of resetting it.
    ''' </summary>
    Private Sub PredictorStartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorStartRow.TextChanged

        EntryError.SetError(PredictorStartRow, "")

        If PredictorStartRow.Text <> "" Then
            Try
                ' The string is converted to the variable's type on assignment. If the conversion
                ' throws, the variable keeps its previous value and only the error mark shows the
                ' bad entry.
                PredictorDataStartRow = PredictorStartRow.Text
            Catch ex As Exception
                EntryError.SetError(PredictorStartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the start row: a non-empty entry is converted into
    ''' PredictorDataVariables, and a failed conversion only marks the box.
    ''' </summary>
    Private Sub InputVariables_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputVariables.TextChanged

        EntryError.SetError(InputVariables, "")

        If InputVariables.Text <> "" Then
            Try
                PredictorDataVariables = InputVariables.Text
            Catch ex As Exception
                EntryError.SetError(InputVariables, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Stores the prewhitening flag as 0 or 1 and enables the two year boxes only while
    ''' prewhitening is on.
    ''' </summary>
    Private Sub PredictorPrewhiten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorPrewhiten.CheckedChanged
        Select Case PredictorPrewhiten.Checked
            Case False
                ' Turning prewhitening off does not clear PredictorDataPrewhitenStartYear or
                ' EndYear, so earlier year values remain stored.
                PredictorDataPrewhiten = 0

                PredictorPrewhitenStartYearLabel.Enabled = False
                PredictorPrewhitenStartYear.Enabled = False

                PredictorPrewhitenEndYearLabel.Enabled = False
                PredictorPrewhitenEndYear.Enabled = False
            Case True
                PredictorDataPrewhiten = 1

                PredictorPrewhitenStartYearLabel.Enabled = True
                PredictorPrewhitenStartYear.Enabled = True

                PredictorPrewhitenEndYearLabel.Enabled = True
                PredictorPrewhitenEndYear.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Converts the prewhitening start year. An empty box or a failed conversion leaves the
    ''' previous year in place.
    ''' </summary>
    Private Sub PredictorPrewhitenStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorPrewhitenStartYear.TextChanged

        EntryError.SetError(PredictorPrewhitenStartYear, "")

        If PredictorPrewhitenStartYear.Text <> "" Then
            Try
                PredictorDataPrewhitenStartYear = PredictorPrewhitenStartYear.Text
            Catch ex As Exception
                EntryError.SetError(PredictorPrewhitenStartYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' This mirrors the start-year handler for the end year. No check here ties the end year to the
    ''' start year.
    ''' </summary>
    Private Sub PredictorPrewhitenEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorPrewhitenEndYear.TextChanged

        EntryError.SetError(PredictorPrewhitenEndYear, "")

        If PredictorPrewhitenEndYear.Text <> "" Then
            Try
                PredictorDataPrewhitenEndYear = PredictorPrewhitenEndYear.Text
            Catch ex As Exception
                EntryError.SetError(PredictorPrewhitenEndYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sets LeadLagPredictorData to 0 or 1 and enables or disables all eleven lead/lag boxes
    ''' together.
    ''' </summary>
    Private Sub PredictorLeadLag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLeadLag.CheckedChanged
        Select Case PredictorLeadLag.Checked
            Case False
                ' Disabling the boxes does not uncheck them, so the PredictorDataLeadLag entries
                ' keep whatever the boxes last set.
                LeadLagPredictorData = 0

                PredictorLead5.Enabled = False
                PredictorLead4.Enabled = False
                PredictorLead3.Enabled = False
                PredictorLead2.Enabled = False
                PredictorLead1.Enabled = False
                Predictor0.Enabled = False
                PredictorLag1.Enabled = False
                PredictorLag2.Enabled = False
                PredictorLag3.Enabled = False
                PredictorLag4.Enabled = False
                PredictorLag5.Enabled = False

            Case True
                LeadLagPredictorData = 1

                PredictorLead5.Enabled = True
                PredictorLead4.Enabled = True
                PredictorLead3.Enabled = True
                PredictorLead2.Enabled = True
                PredictorLead1.Enabled = True
                Predictor0.Enabled = True
                PredictorLag1.Enabled = True
                PredictorLag2.Enabled = True
                PredictorLag3.Enabled = True
                PredictorLag4.Enabled = True
                PredictorLag5.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' PredictorDataLeadLag holds eleven 0/1 flags ordered from lead 5 at index 0 through the zero
    ''' shift at index 5 to lag 5 at index 10. Lead 5 therefore writes index 0.
    ''' </summary>
    Private Sub PredictorLead5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead5.CheckedChanged

        ' Every lead/lag box clears the error mark on the PredictorLeadLag check box, so any mark
        ' set there disappears as soon as one shift is toggled.
        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLead5.Checked
            Case False
                PredictorDataLeadLag(0) = 0
            Case True
                PredictorDataLeadLag(0) = 1

        End Select
    End Sub

    ''' <summary>
    ''' Lead 4 sits at index 1, one step nearer the zero shift than lead 5.
    ''' </summary>
    Private Sub PredictorLead4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead4.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLead4.Checked
            Case False
                PredictorDataLeadLag(1) = 0
            Case True
                PredictorDataLeadLag(1) = 1

        End Select

    End Sub

    ''' <summary>
    ''' Lead 3 writes index 2 of PredictorDataLeadLag.
    ''' </summary>
    Private Sub PredictorLead3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead3.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLead3.Checked
            Case False
                PredictorDataLeadLag(2) = 0
            Case True
                PredictorDataLeadLag(2) = 1

        End Select

    End Sub

    ''' <summary>
    ''' Lead 2 writes index 3 of PredictorDataLeadLag.
    ''' </summary>
    Private Sub PredictorLead2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead2.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLead2.Checked
            Case False
                PredictorDataLeadLag(3) = 0
            Case True
                PredictorDataLeadLag(3) = 1

        End Select

    End Sub

    ''' <summary>
    ''' Lead 1 writes index 4, the last lead before the zero shift.
    ''' </summary>
    Private Sub PredictorLead1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLead1.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLead1.Checked
            Case False
                PredictorDataLeadLag(4) = 0
            Case True
                PredictorDataLeadLag(4) = 1

        End Select

    End Sub

    ''' <summary>
    ''' The unshifted predictor is the middle entry, index 5, so leads and lags sit symmetrically
    ''' around it, five on each side.
    ''' </summary>
    Private Sub Predictor0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Predictor0.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case Predictor0.Checked
            Case False
                PredictorDataLeadLag(5) = 0
            Case True
                PredictorDataLeadLag(5) = 1
        End Select

    End Sub

    ''' <summary>
    ''' Lag 1 writes index 6, the first entry after the zero shift.
    ''' </summary>
    Private Sub PredictorLag1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag1.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLag1.Checked
            Case False
                PredictorDataLeadLag(6) = 0
            Case True
                PredictorDataLeadLag(6) = 1
        End Select

    End Sub

    ''' <summary>
    ''' Lag 2 writes index 7. In general, lag n writes index 5 + n.
    ''' </summary>
    Private Sub PredictorLag2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag2.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLag2.Checked
            Case False
                PredictorDataLeadLag(7) = 0
            Case True
                PredictorDataLeadLag(7) = 1
        End Select

    End Sub

    ''' <summary>
    ''' Lag 3 writes index 8 (5 + 3).
    ''' </summary>
    Private Sub PredictorLag3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag3.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLag3.Checked
            Case False
                PredictorDataLeadLag(8) = 0
            Case True
                PredictorDataLeadLag(8) = 1
        End Select

    End Sub

    ''' <summary>
    ''' Lag 4 writes index 9 (5 + 4).
    ''' </summary>
    Private Sub PredictorLag4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag4.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLag4.Checked
            Case False
                PredictorDataLeadLag(9) = 0
            Case True
                PredictorDataLeadLag(9) = 1
        End Select

    End Sub

    ''' <summary>
    ''' Lag 5 writes index 10, the last of the eleven flags.
    ''' </summary>
    Private Sub PredictorLag5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictorLag5.CheckedChanged

        EntryError.SetError(PredictorLeadLag, "")

        Select Case PredictorLag5.Checked
            Case False
                PredictorDataLeadLag(10) = 0
            Case True
                PredictorDataLeadLag(10) = 1
        End Select

    End Sub

#End Region

#Region "Predictand File and Parameters"
    ''' <summary>
    ''' Works like the predictor browse but stores the chosen path in PredictandData. It also clears
    ''' the output-file mark.
    ''' </summary>
    Private Sub PredictandInputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictandInputFileBrowse.Click

        EntryError.SetError(PredictandInputFile, "") 'For error handling
        EntryError.SetError(OutputFile, "")

        Dim PredictandFS As New OpenFileDialog
        PredictandFS.Title = "Select Predictand Data File"
        PredictandFS.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The starting folder comes from PredictandData and is used only once the box already
        ' shows a path.
        If PredictandInputFile.Text <> "" Then
            PredictandFS.InitialDirectory = Path.GetDirectoryName(PredictandData)
        End If
        ' Cancel leaves PredictandData and the box unchanged.
        If PredictandFS.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PredictandData = PredictandFS.FileName
            PredictandInputFile.Text = PredictandData
            PredictandInputFile.SelectionStart = PredictandInputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Converts the predictand start row. An empty box keeps the last value, and a failed
    ''' conversion only marks the box.
    ''' </summary>
    Private Sub PredictandStartRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictandStartRow.TextChanged

        EntryError.SetError(PredictandStartRow, "")

        If PredictandStartRow.Text <> "" Then
            Try
                PredictandDataStartRow = PredictandStartRow.Text
            Catch ex As Exception
                EntryError.SetError(PredictandStartRow, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sets PredictandDataPrewhiten to 0 or 1 and enables the predictand year boxes only while it
    ''' is on. Stored years survive unchecking.
    ''' </summary>
    Private Sub PredictandPrewhiten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictandPrewhiten.CheckedChanged

        Select Case PredictandPrewhiten.Checked
            Case False
                PredictandDataPrewhiten = 0

                PredictandPrewhitenStartYearLabel.Enabled = False
                PredictandPrewhitenStartYear.Enabled = False

                PredictandPrewhitenEndYearLabel.Enabled = False
                PredictandPrewhitenEndYear.Enabled = False
            Case True
                PredictandDataPrewhiten = 1

                PredictandPrewhitenStartYearLabel.Enabled = True
                PredictandPrewhitenStartYear.Enabled = True

                PredictandPrewhitenEndYearLabel.Enabled = True
                PredictandPrewhitenEndYear.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Converts the predictand prewhitening start year under the same empty and error rules as the
    ''' other numeric boxes.
    ''' </summary>
    Private Sub PredictandPrewhitenStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictandPrewhitenStartYear.TextChanged

        EntryError.SetError(PredictandPrewhitenStartYear, "")

        If PredictandPrewhitenStartYear.Text <> "" Then
            Try
                PredictandDataPrewhitenStartYear = PredictandPrewhitenStartYear.Text
            Catch ex As Exception
                EntryError.SetError(PredictandPrewhitenStartYear, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Converts the predictand prewhitening end year. It is not compared with the start year here.
    ''' </summary>
    Private Sub PredictandPrewhitenEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredictandPrewhitenEndYear.TextChanged

        EntryError.SetError(PredictandPrewhitenEndYear, "")

        If PredictandPrewhitenEndYear.Text <> "" Then
            Try
                PredictandDataPrewhitenEndYear = PredictandPrewhitenEndYear.Text
            Catch ex As Exception
                EntryError.SetError(PredictandPrewhitenEndYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

#End Region

#Region "Output Format and File"

    ''' <summary>
    ''' Chooses the output path with a SaveFileDialog, so the file may be new. The path is stored in
    ''' Regression_OutputData.
    ''' </summary>
    Private Sub OutputFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBrowse.Click

        EntryError.SetError(OutputFile, "")

        Dim RegressionOutputFS As New SaveFileDialog
        RegressionOutputFS.Title = "Select Location and Enter Name for Output Data File"
        RegressionOutputFS.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog reopens in the folder of the last chosen output once the box holds a path.
        If OutputFile.Text <> "" Then
            RegressionOutputFS.InitialDirectory = Path.GetDirectoryName(Regression_OutputData)
        End If
        If RegressionOutputFS.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Regression_OutputData = RegressionOutputFS.FileName
            OutputFile.Text = Regression_OutputData
            OutputFile.SelectionStart = OutputFile.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' The header is copied as typed with no conversion. Unlike the numeric boxes, an empty header
    ''' is stored as well.
    ''' </summary>
    Private Sub OutputHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHeader.TextChanged

        EntryError.SetError(OutputHeader, "")

        OutputDataHeader = OutputHeader.Text

    End Sub
#End Region

#Region "PCR Parameters"
    ''' <summary>
    ''' Sets PCR to 0 or 1 and enables the eigenvalue cutoff controls only while PCR is on.
    ''' </summary>
    Private Sub PerformPCR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerformPCR.CheckedChanged

        Select Case PerformPCR.Checked
            Case False
                PCR = 0

                EigenvalueCutoffLabel.Enabled = False
                EigenCutoff.Enabled = False
                ' The number box is disabled whenever PCR is off, whatever cutoff option is
                ' selected.
                EigenCutoffNumber.Enabled = False

            Case True
                PCR = 1

                EigenvalueCutoffLabel.Enabled = True
                EigenCutoff.Enabled = True

                ' Re-applies the rule from EigenCutoff_SelectedIndexChanged: options 1 to 3 take a
                ' number from EigenCutoffNumber, while options 0 and 4 do not. For example, index
                ' 2 enables the box.
                Select Case EigenCutoff.SelectedIndex
                    Case 0, 4
                        EigenCutoffNumber.Enabled = False
                    Case 1, 2, 3
                        EigenCutoffNumber.Enabled = True
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Stores the cutoff option as the selected index plus one, so index 0 gives 1 and index 4
    ''' gives 5. Only options 2 to 4 (indices 1 to 3) enable the number box.
    ''' </summary>
    Private Sub EigenCutoff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EigenCutoff.SelectedIndexChanged
        Select Case EigenCutoff.SelectedIndex

            Case 0
                PCREigenCutoff = 1
                EigenCutoffNumber.Enabled = False

            Case 1
                PCREigenCutoff = 2
                EigenCutoffNumber.Enabled = True

            Case 2
                PCREigenCutoff = 3
                EigenCutoffNumber.Enabled = True

            Case 3
                PCREigenCutoff = 4
                EigenCutoffNumber.Enabled = True

            Case 4
                PCREigenCutoff = 5
                EigenCutoffNumber.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Converts the eigenvalue cutoff number. The value is kept even when the selected option
    ''' disables the box.
    ''' </summary>
    Private Sub EigenvalueNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EigenCutoffNumber.TextChanged

        EntryError.SetError(EigenCutoffNumber, "")

        If EigenCutoffNumber.Text <> "" Then
            Try
                PCREigenCutoffNumber = EigenCutoffNumber.Text
            Catch ex As Exception
                EntryError.SetError(EigenCutoffNumber, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub
#End Region

#Region "Screening Parameters"
    ''' <summary>
    ''' Sets ScreenPredictors to 0 or 1 and enables the criterion box only while screening is on.
    ''' PredictorCriterion keeps its value either way.
    ''' </summary>
    Private Sub PerformScreening_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerformScreening.CheckedChanged

        Select Case PerformScreening.Checked
            Case False
                ScreenPredictors = 0

                ScreeningCriterionLabel.Enabled = False
                ScreeningCriterion.Enabled = False

            Case True
                ScreenPredictors = 1

                ScreeningCriterionLabel.Enabled = True
                ScreeningCriterion.Enabled = True

        End Select
    End Sub

    ''' <summary>
    ''' Replaces the 0.1 default from Load with any entry that converts. A cleared box keeps the
    ''' last value.
    ''' </summary>
    Private Sub ScreeningCriterion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreeningCriterion.TextChanged

        EntryError.SetError(ScreeningCriterion, "")

        If ScreeningCriterion.Text <> "" Then
            Try
                PredictorCriterion = ScreeningCriterion.Text
            Catch ex As Exception
                EntryError.SetError(ScreeningCriterion, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub
#End Region

#Region "Regression Algorithm Parameters"
    ''' <summary>
    ''' Maps the algorithm list to RegressionCriterion: index 0 gives 1 and index 1 gives 2. Any
    ''' other index leaves the code as it was.
    ''' </summary>
    Private Sub RegressionSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegressionSelection.SelectedIndexChanged
        Select Case RegressionSelection.SelectedIndex

            Case 0
                RegressionCriterion = 1

            Case 1
                RegressionCriterion = 2

        End Select
    End Sub
#End Region

#Region "Calibration-Verification Parameters"
    ''' <summary>
    ''' Converts the calibration start year. An empty box or a failed conversion keeps the previous
    ''' year.
    ''' </summary>
    Private Sub CalStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalStartYear.TextChanged

        EntryError.SetError(CalStartYear, "")

        If CalStartYear.Text <> "" Then
            Try
                Regression_CalibrationStart = CalStartYear.Text
            Catch ex As Exception
                EntryError.SetError(CalStartYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Converts the calibration end year. Its order relative to the start year is not checked here.
    ''' </summary>
    Private Sub CalEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalEndYear.TextChanged

        EntryError.SetError(CalEndYear, "")

        If CalEndYear.Text <> "" Then
            Try
                Regression_CalibrationEnd = CalEndYear.Text
            Catch ex As Exception
                EntryError.SetError(CalEndYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Converts the verification start year under the same rules as the calibration years.
    ''' </summary>
    Private Sub VerStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerStartYear.TextChanged

        EntryError.SetError(VerStartYear, "")

        If VerStartYear.Text <> "" Then
            Try
                Regression_VerificationStart = VerStartYear.Text
            Catch ex As Exception
                EntryError.SetError(VerStartYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Converts the verification end year. An empty box leaves the prior value in place.
    ''' </summary>
    Private Sub VerEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerEndYear.TextChanged

        EntryError.SetError(VerEndYear, "")

        If VerEndYear.Text <> "" Then
            Try
                Regression_VerificationEnd = VerEndYear.Text
            Catch ex As Exception
                EntryError.SetError(VerEndYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

#End Region

#Region "Show Figure"
    ''' <summary>
    ''' Opens the regression figure as an MDI child of MainParent.
    ''' </summary>
    Private Sub Button_Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Plot.Click

        ' The flag is set before the window is created. A click while it is 1 does nothing, and
        ' nothing in this handler sets it back to 0.
        If RegressionFigOpen = 0 Then
            RegressionFigOpen = 1 'ensures only one window is open
            Dim RegressionFig As New RegressionFig
            RegressionFig.MdiParent = MainParent
            RegressionFig.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens the residuals figure under its own flag, RegressionFigResidualsOpen, so it is
    ''' independent of the regression figure window.
    ''' </summary>
    Private Sub ResidualsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResidualsButton.Click
        If RegressionFigResidualsOpen = 0 Then
            RegressionFigResidualsOpen = 1 'ensures only one window is open
            Dim RegressionFigResiduals As New RegressionFigResiduals
            RegressionFigResiduals.MdiParent = MainParent
            RegressionFigResiduals.Show()
        End If
    End Sub

#End Region

End Class
