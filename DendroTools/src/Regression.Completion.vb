' Shows a background regression run's progress and outcome on this form, and clears a shared flag
' when the form closes. The worker's progress reports drive the progress bar. On completion,
' Regression_Exception picks the outcome, and a worker error forces it to 1. Only a successful run
' loads the statistics file into the output box and enables plotting.
Imports System.ComponentModel
Imports System.IO

Partial Public Class Regression
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, _
          ByVal e As System.ComponentModel.ProgressChangedEventArgs) _
          Handles BackgroundRun.ProgressChanged

        ' The reported percentage goes straight into the bar, so it must stay within the bar's
        ' Minimum and Maximum or the assignment throws.
        Me.RunProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, _
          ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
          Handles BackgroundRun.RunWorkerCompleted

        ' A worker error overrides whatever code the worker left, so the failure branch runs.
        If e.Error IsNot Nothing Then Regression_Exception = 1
        Select Case Regression_Exception
            Case 0 'no exceptions
                StatusLabel.Text = "Status:  Run Completed Successfully"
                Dim objReader As New System.IO.StreamReader(OutputDataStats)

                'first two stat output lines are skipped
                objReader.ReadLine()
                objReader.ReadLine()
                ' The first kept line is assigned alone so the text has no leading newline.
                OutputStatistics.Text = objReader.ReadLine

                ' Peek returns -1 at end of stream, so every remaining line is appended.
                Do While objReader.Peek() <> -1
                    OutputStatistics.Text = OutputStatistics.Text + vbNewLine + objReader.ReadLine
                Loop
                objReader.Close()

                OutputStatistics.Focus()
                OutputStatistics.SelectionLength = 0

                ' Each branch copies these inputs into shared state, and CInt throws if any box
                ' holds non-numeric text.
                PredictorDataVariables = CInt(InputVariables.Text)
                VarFuncMod.Regression_CalibrationStart = CInt(CalStartYear.Text)
                VarFuncMod.Regression_CalibrationEnd = CInt(CalEndYear.Text)

                If PerformPCR.Checked = True Then
                    PCR = 1
                End If

                'enable plot button now
                Button_Plot.Enabled = True
                ResidualsButton.Enabled = True

            Case 1 'exceptions
                StatusLabel.Text = "Status:  Run Failed"

                PredictorDataVariables = CInt(InputVariables.Text)
                VarFuncMod.Regression_CalibrationStart = CInt(CalStartYear.Text)
                VarFuncMod.Regression_CalibrationEnd = CInt(CalEndYear.Text)

                If PerformPCR.Checked = True Then
                    PCR = 1
                End If

                Button_Plot.Enabled = False
                ResidualsButton.Enabled = False
            Case 2 'no predictors
                StatusLabel.Text = "Status:  No Predictors Passed...Run Failed"

                PredictorDataVariables = CInt(InputVariables.Text)
                VarFuncMod.Regression_CalibrationStart = CInt(CalStartYear.Text)
                VarFuncMod.Regression_CalibrationEnd = CInt(CalEndYear.Text)

                If PerformPCR.Checked = True Then
                    PCR = 1
                End If

                Button_Plot.Enabled = False
                ResidualsButton.Enabled = False
        End Select

        ' For any code, including ones outside 0 to 2, the run can be restarted and the bar
        ' returns to 0.
        RunButton.Enabled = True
        RunProgress.Value = 0

    End Sub

    Private Sub Regression_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        VarFuncMod.RegressionOpen = 0
    End Sub

End Class
