Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Module members are shared by every form. Numeric fields start at 0 and strings at Nothing until
''' a form assigns them.
''' </summary>
Module VarFuncMod

    ' Define Global Variables (available everywhere)
    ' 
    '
    ' Path to Dendro Tools data
    Public DendroTools_Directory As String
    '
    ' Path to the Help file
    Public DendroTools_UsersGuide As String
    '
    ' Path and name of R scripts
    Public DendroTools_RWorkingDirectory As String
    Public RScriptLocation As String
    '
    ' Graphs
    Public MainParent As New Main         ' Define the main window (parent)
    Public ImageDefault As Integer         ' image default width, height, dpi, etc....
    '
    ' Program Open Index if Zero program is closed, if 1 program is open
    Public ComputeAdjLWOpen As Integer
    ''' <summary>
    ''' Like ComputeAdjLWOpen, each flag below is 0 while its window is closed and 1 while it is
    ''' open.
    ''' </summary>
    Public ExtractGHCNDailyOpen As Integer
    Public ExtractGHCNMonthlyOpen As Integer
    Public ExtractUSHCNMonthlyOpen As Integer
    Public GapCheckFillOpen As Integer
    Public TransformMonthOpen As Integer
    Public ComputeAvgTotalOpen As Integer
    Public ContingencyTableOpen As Integer
    Public DescriptiveStatsOpen As Integer
    Public DoubleMassOpen As Integer
    Public DoubleMassFigOpen As Integer
    Public CorrMatrixOpen As Integer
    Public RunningCorrOpen As Integer
    Public RunningCorrFigOpen As Integer
    Public CorrFunctionOpen As Integer
    Public CorrFunctionFigOpen As Integer
    Public PCAOpen As Integer
    Public PCAFigEigenOpen As Integer
    Public PCAFigLoadingsOpen As Integer
    Public PCAFigScoresOpen As Integer
    Public RegressionOpen As Integer
    Public RegressionFigOpen As Integer
    Public RegressionFigResidualsOpen As Integer
    Public SuperposedEpochOpen As Integer
    Public SplineOpen As Integer
    Public SplineFigOpen As Integer
    Public ReturnTimeOpen As Integer
    Public ReturnTimeFigOpen As Integer
    Public TimeSeriesPlotOpen As Integer
    Public AboutOpen As Integer
    ''' <summary>
    ''' Reset to 0 by the Update form's Closed handler.
    ''' </summary>
    Public UpdateOpen As Integer
    
    ' Common data files
    Public DoubleMass_OutputData As String
    Public RunningCorr_OutputData As String
    Public CorrFunction_OutputData As String
    Public PCA_OutputData As String
    Public PCA_OutputDataLoadings As String
    Public PCA_OutputDataScores As String
    Public Regression_OutputData As String
    Public Regression_OutputDataResiduals As String
    '
    Public Regression_CalibrationStart As Integer   '  Define the time period of the calibration
    Public Regression_CalibrationEnd As Integer              '
    Public Regression_VerificationStart As Integer   '  Define the time period of the verification
    Public Regression_VerificationEnd As Integer              '
    Public Spline_OutputData As String
    Public ReturnTime_OutputData As String
    '
End Module
