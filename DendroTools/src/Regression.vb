' Designer-generated partial form class that declares the regression dialog's controls and a set
' of private path, setting and option fields. The constructor calls InitializeComponent to build
' the controls, and Dispose releases the designer's component container before handing off to the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Regression
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is False on the finalizer path, so the managed container is
            ' released only on an explicit Dispose, and only when the designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the other part of this partial class bind to these
    ''' controls' events.
    ''' </summary>
    Friend WithEvents PerformPCR As System.Windows.Forms.CheckBox
    Friend WithEvents PerformScreening As System.Windows.Forms.CheckBox
    Friend WithEvents RegressionSelection As System.Windows.Forms.ComboBox
    Friend WithEvents ScreeningCriterion As System.Windows.Forms.TextBox
    Friend WithEvents ScreeningCriterionLabel As System.Windows.Forms.Label
    Friend WithEvents ResidualsButton As System.Windows.Forms.Button
    Friend WithEvents DendroToolsHelp As System.Windows.Forms.HelpProvider

    'Indeces that define multiple paths and files required
    Dim PredictorData As String
    ''' <summary>
    ''' Dim at class level makes these Private fields, and Strings start as Nothing until assigned.
    ''' </summary>
    Dim PredictandData As String
    Dim Regression_RScriptFile As String
    Dim Regression_RDataAllFile As String
    Dim Regression_RDataFile As String
    Dim Regression_RRunScript As String
    Dim Regression_RAROutput As String
    Dim Regression_RScreeningOutput As String
    Dim Regression_RStatsOutput As String
    Dim Regression_RDataOutput As String
    Dim Regression_RDataOutputResiduals As String
    Dim Regression_REigenOutput As String
    Dim Regression_RLoadingsOutput As String
    Dim Regression_RScoresOutput As String
    Dim OutputDataStats As String
    Dim OutputDataWhite As String
    Dim OutputDataVariables As String
    Dim OutputDataScores As String
    Dim OutputDataWhiteRecon As String
    Dim Line As String


    ''' <summary>
    ''' Integer and Double fields start at zero until code assigns them.
    ''' </summary>
    Dim PredictorDataStartRow As Integer
    Dim PredictorDataVariables As Integer
    Dim PredictorDataPrewhiten As Integer
    Dim PredictorDataPrewhitenStartYear As Integer
    Dim PredictorDataPrewhitenEndYear As Integer
    Dim LeadLagPredictorData As Integer
    ''' <summary>
    ''' An upper bound of 10 gives eleven elements, indices 0 through 10.
    ''' </summary>
    Dim PredictorDataLeadLag(10) As Integer
    Dim PredictandDataStartRow As Integer
    Dim PredictandDataPrewhiten As Integer
    Dim PredictandDataPrewhitenStartYear As Integer
    Dim PredictandDataPrewhitenEndYear As Integer
    Dim OutputDataHeader As String
    Dim PCR As Integer
    Dim PCREigenCutoff As Integer
    Dim PCREigenCutoffNumber As Double
    Dim ScreenPredictors As Integer
    Dim PredictorCriterion As Double
    Dim RegressionCriterion As Integer
    Dim Regression_Exception As Integer

    ''' <summary>
    ''' InitializeComponent must run first, otherwise the WithEvents control fields stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
