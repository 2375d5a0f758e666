' Runs the whole regression job on a background worker. It reads the tab-delimited predictand and
' predictor files and checks that every requested year range exists in both. It then loads them
' onto one common year axis, padding years outside a file's range with -99. Optional stages run in
' a fixed order: AR prewhitening, lead/lag expansion, predictor screening and principal
' components. Each stage rewrites predictorDataValueArray, Regression_StoredVariables and
' PredictorDataVariables for the stages after it. Each R step writes a data file and a run script
' copied from a template, runs Rscript and waits for it, parses the text output and deletes the
' temporary files. The statistics report stays open as file number 1 for the whole run, and file
' number 2 is reused for every other file.
Imports System.IO

Partial Public Class Regression
    Inherits Form

    ''' <summary>
    ''' Runs under BackgroundRun.DoWork, so the only live feedback is ReportProgress. Results reach
    ''' the rest of the class through shared fields: Regression_Exception, the output file paths,
    ''' and the calibration years, which this method may shorten. Every failure path shows a message
    ''' box and returns early. Most of them set Regression_Exception to 1; the case where no
    ''' predictor passes screening sets it to 2.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork


        Dim dat As System.IO.StreamReader
        Dim dat2 As System.IO.StreamReader
        Dim datString As String
        Dim datSplit() As String
        Dim dat2Split() As String
        Dim i As Integer
        Dim f As Integer
        Dim d As Integer
        Dim g As Integer
        Dim point1 As Integer
        Dim point2ValueArray(,) As Double
        Dim reconValueArray() As Double
        Dim outputString As String
        Dim outputString2 As String
        Dim percentBack As Integer
        Dim j As Integer
        Dim endYear As Integer
        Dim startYear As Integer
        ' Each stage adds one to counter before calling ReportProgress, so the reported percentage
        ' rises in steps of 100 / counterMax.
        Dim counter As Integer = 0 'How many times did we update the progress bar? Counter will be used to figure out %.
        Dim counterMax As Integer 'How many times will we update the progress bar?
        ' Stays 0 unless the AR output has a block for variable number 2, which maps to the
        ' predictand column. It is later written into the rereddening script as modelorder.
        Dim Regression_ARModelOrder As Integer = 0
        ' Column names in the same order as the columns of predictorDataValueArray: index 0 is
        ' Year, index 1 the predictand, and index 2 onward the predictors. Every stage that
        ' reshapes the data array rebuilds this array too, so names and columns stay aligned for
        ' headers and formulas.
        Dim Regression_StoredVariables() As String



        'check included in the original data its start year with that of the predictors
        Dim predictorDataFile As StreamReader  'Create a variable to store the predictor data file.
        ' Both readers make two passes. The first pass finds each file's year range; the readers
        ' are then rewound and the values loaded. Every early exit before the load finishes closes
        ' both readers.
        predictorDataFile = New StreamReader(PredictorData)
        Dim dataFile As StreamReader  'Create a variable to store data file.
        dataFile = New StreamReader(PredictandData)


        Dim predictorDataString As String

        Dim predictorDataStringSplit() As String
        Dim dataString As String

        Dim predictorDataStartYear As Integer
        Dim predictorDataEndYear As Integer
        Dim dataStartYearPredictand As Integer
        Dim dataEndYearPredictand As Integer

        Dim predictorDataValueArray(,) As Double
        Dim dataValueArray() As Double

        Dim temp As Integer
        Dim modelOrder As Integer
        Dim variableNumber As Integer
        Dim originalVariables As Integer
        Dim colIndex As Integer
        Dim passCount As Integer
        Dim cutoffFound As Integer

        Dim doubleVal As Double


        Dim intercept As Double
        Dim interceptPValue As Double

        Dim coeffValueArray() As Double
        Dim coeffStringArray() As String

        Dim adjRsquared As Double
        Dim stdError As Double
        Dim corr As Double
        Dim pValue As Double
        Dim varName As String
        Dim regString As String

        Dim firstObsFound As Integer
        Dim endMissingCount As Integer
        Dim lastObsFound As Integer
        Dim newStartCalibrationYear As Integer
        Dim newEndCalibrationYear As Integer
        Dim predVal As Double

        Dim rProcess As Process
        Dim rProcess2 As Process

        ' Base number of progress steps; each optional stage adds the steps it reports. For
        ' example, with prewhitening and PCR on, counterMax = 9 + 5 + 4 = 18. The fifth report
        ' then sends 5 / 18 * 100 = 27.8, which is stored in the Integer as 28.
        counterMax = 9

        If PredictorDataPrewhiten = 1 Or PredictandDataPrewhiten = 1 Then
            counterMax = counterMax + 5
        End If
        If LeadLagPredictorData = 1 Then
            counterMax = counterMax + 1
        End If
        If ScreenPredictors = 1 Then
            counterMax = counterMax + 5
        End If
        If PCR = 1 Then
            counterMax = counterMax + 4
        End If


        'skip lines if the start year is not 1

        Dim k As Integer

        ' The start row is 1-based. A value of 3 runs k from 0 to 1 and throws away two lines, so
        ' the next ReadLine returns the third line, which is taken as the header.
        If PredictorDataStartRow <> 1 Then
            For k = 0 To PredictorDataStartRow - 2
                predictorDataString = predictorDataFile.ReadLine
            Next
        End If


        If PredictandDataStartRow <> 1 Then
            For k = 0 To PredictandDataStartRow - 2
                dataString = dataFile.ReadLine
            Next
        End If


        ' In this first pass the header lines are read only to move past them; names are taken
        ' from them on the second pass.
        predictorDataString = predictorDataFile.ReadLine  'Read header info from the predictor data file.
        dataString = dataFile.ReadLine  'Read header info from the data file.


        'determine time range of input data and throw errors if times are off
        j = 0


        ' Only column 0 is parsed here. The first data row gives the start year and the last row
        ' read gives the end year. The load step later reads exactly one line per year between
        ' these bounds, so the rows need to run year by year in ascending order with no gaps.
        Try
            predictorDataString = predictorDataFile.ReadLine
            predictorDataStringSplit = predictorDataString.Split(vbTab)
            predictorDataStartYear = CInt(predictorDataStringSplit(0))
            j = j + 1
            ' With a single data row this loop never runs, so predictorDataEndYear keeps its
            ' default of 0 and the range checks below reject any calibration year.
            Do While predictorDataFile.Peek <> -1 'Keep reading the predictor data file until the end.
                predictorDataString = predictorDataFile.ReadLine
                predictorDataStringSplit = predictorDataString.Split(vbTab)
                predictorDataEndYear = CInt(predictorDataStringSplit(0))
                j = j + 1
            Loop
        Catch ex As Exception
            ' j is still 0 only if the first data row failed to parse. In that case the header or
            ' start-row setting is the likely cause, and no year is available to show.
            If j <> 0 Then
                MsgBox("Error reading the predictor data at or near the following Year:  " & predictorDataStringSplit(0) & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the predictor data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub
        End Try


        'check if prewhitening start year and end years are within the time range

        If PredictorDataPrewhiten = 1 Then

            ' A prewhitening window must lie inside the predictor file's own year range, because
            ' that is the only series it applies to.
            If (PredictorDataPrewhitenStartYear < predictorDataStartYear) Or (PredictorDataPrewhitenStartYear > predictorDataEndYear) Then
                MsgBox("The prewhitening start year could not be found in the predictor data.  Make sure the prewhitening start year for the predictor data is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub
            End If

            If (PredictorDataPrewhitenEndYear > predictorDataEndYear) Or (PredictorDataPrewhitenEndYear < predictorDataStartYear) Then
                MsgBox("The prewhitening end year could not be found in the predictor data.  Make sure the prewhitening end year for the predictor data is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub
            End If

        End If

        ' The calibration years are checked against the predictor range here and against the
        ' predictand range further down. Together the two checks keep calibration inside the
        ' overlap of both files.
        If VarFuncMod.Regression_CalibrationStart < predictorDataStartYear Or VarFuncMod.Regression_CalibrationStart > predictorDataEndYear Then

            MsgBox("The calibration start year could not be found in the predictor data.  Make sure the calibration start year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub

        End If

        If VarFuncMod.Regression_CalibrationEnd > predictorDataEndYear Or VarFuncMod.Regression_CalibrationEnd < predictorDataStartYear Then

            MsgBox("The calibration end year could not be found in the predictor data.  Make sure the calibration end year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub

        End If

        ' -99 means no verification period was requested, so the range checks are skipped. Later
        ' scripts then fall back to the calibration years.
        If VarFuncMod.Regression_VerificationStart <> -99 Then

            If VarFuncMod.Regression_VerificationStart < predictorDataStartYear Or VarFuncMod.Regression_VerificationStart > predictorDataEndYear Then

                MsgBox("The verification start year could not be found in the predictor data.  Make sure the verification start year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub

            End If

        End If

        If VarFuncMod.Regression_VerificationEnd <> -99 Then

            If VarFuncMod.Regression_VerificationEnd > predictorDataEndYear Or VarFuncMod.Regression_VerificationEnd < predictorDataStartYear Then

                MsgBox("The verification end year could not be found in the predictor data.  Make sure the verification end year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub

            End If

        End If


        'Now determine time range of the data

        j = 0

        ' Second scan, this time of the predictand file, with the same rules: only the year column
        ' is parsed, and row order must follow the years.
        Try
            dataString = dataFile.ReadLine
            datSplit = dataString.Split(vbTab)
            dataStartYearPredictand = CInt(datSplit(0))
            j = j + 1
            Do While dataFile.Peek <> -1 'Keep reading the data file until the end.
                dataString = dataFile.ReadLine
                datSplit = dataString.Split(vbTab)
                dataEndYearPredictand = CInt(datSplit(0))
                j = j + 1
            Loop
        Catch ex As Exception
            If j <> 0 Then
                MsgBox("Error reading the predictand data at or near the following Year:  " & datSplit(0) & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Else
                MsgBox("Error reading the predictand data near the header.  Make sure the data start row is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            End If
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub
        End Try



        'check if prewhitening start and end years are within the time range


        If PredictandDataPrewhiten = 1 Then
            ' Same window check as for the predictor data, but for the predictand series and
            ' against its own year range.
            If (PredictandDataPrewhitenStartYear < dataStartYearPredictand) Or (PredictandDataPrewhitenStartYear > dataEndYearPredictand) Then
                MsgBox("The prewhitening start year could not be found in the predictand data.  Make sure the prewhitening start year for the predictand data is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub
            End If
            If (PredictandDataPrewhitenEndYear > dataEndYearPredictand) Or (PredictandDataPrewhitenEndYear < dataStartYearPredictand) Then
                MsgBox("The prewhitening end year could not be found in the predictand data.  Make sure the prewhitening end year for the predictand data is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub
            End If
        End If

        ' After this check and the matching predictor check, the calibration start year lies
        ' within both files' ranges.
        If VarFuncMod.Regression_CalibrationStart < dataStartYearPredictand Or VarFuncMod.Regression_CalibrationStart > dataEndYearPredictand Then
            MsgBox("The calibration start year could not be found in the predictand data.  Make sure the calibration start year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub
        End If

        If VarFuncMod.Regression_CalibrationEnd > dataEndYearPredictand Or VarFuncMod.Regression_CalibrationEnd < dataStartYearPredictand Then
            MsgBox("The calibration end year could not be found in the predictand data.  Make sure the calibration end year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub
        End If

        If VarFuncMod.Regression_VerificationStart <> -99 Then
            If VarFuncMod.Regression_VerificationStart < dataStartYearPredictand Or VarFuncMod.Regression_VerificationStart > dataEndYearPredictand Then
                MsgBox("The verification start year could not be found in the predictand data.  Make sure the verification start year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub
            End If
        End If

        If VarFuncMod.Regression_VerificationEnd <> -99 Then
            If VarFuncMod.Regression_VerificationEnd > dataEndYearPredictand Or VarFuncMod.Regression_VerificationEnd < dataStartYearPredictand Then
                MsgBox("The verification end year could not be found in the predictand data.  Make sure the verification end year is correct.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub
            End If
        End If


        'set up array containing the data

        predictorDataFile.DiscardBufferedData()
        ' DiscardBufferedData must come before the Seek. Otherwise the reader would keep handing
        ' back lines already buffered during the first pass instead of starting again at the top
        ' of the file.
        predictorDataFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        dataFile.DiscardBufferedData()
        dataFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)

        'skip lines if the start year is not 1

        If PredictorDataStartRow <> 1 Then
            For k = 0 To PredictorDataStartRow - 2
                predictorDataString = predictorDataFile.ReadLine
            Next
        End If


        If PredictandDataStartRow <> 1 Then
            For k = 0 To PredictandDataStartRow - 2
                dataString = dataFile.ReadLine
            Next
        End If

        ' The shared axis covers the union of both ranges. With predictors for 1900–2000 and a
        ' predictand for 1950–2010, startYear is 1900 and endYear is 2010, giving 111 rows.
        If predictorDataStartYear < dataStartYearPredictand Then
            startYear = predictorDataStartYear
        Else
            startYear = dataStartYearPredictand
        End If

        If predictorDataEndYear < dataEndYearPredictand Then
            endYear = dataEndYearPredictand
        Else
            endYear = predictorDataEndYear
        End If

        ' VB upper bounds are inclusive, so endYear - startYear gives one row per year. Column 0
        ' holds the year, column 1 the predictand and columns 2 through PredictorDataVariables + 1
        ' the predictors.
        ReDim predictorDataValueArray(endYear - startYear, 1 + PredictorDataVariables) 'Redimension the array.  First dimension is all of the possible years.  Second is the data value (temp, PCP, SPEI, etc).
        ReDim dataValueArray(endYear - startYear)


        f = 0 'Loop counter.
        d = 0 'Second loop counter.

        ' Sized to PredictorDataVariables + 2 entries so it matches the column count of the data
        ' array.
        ReDim Regression_StoredVariables(PredictorDataVariables + 1) '+1 is added to store year
        Regression_StoredVariables(0) = "Year"

        'read header
        dataString = dataFile.ReadLine
        ' The predictand header's second column is its variable name; the first column is the year
        ' label.
        datSplit = dataString.Split(vbTab)

        Regression_StoredVariables(1) = datSplit(1)
        ' Spaces and hyphens become underscores so that each name stays one token when the names
        ' are later joined into the R formula string.
        Regression_StoredVariables(1) = Regression_StoredVariables(1).Replace(" ", "_")
        Regression_StoredVariables(1) = Regression_StoredVariables(1).Replace("-", "_")


        'read the predictor variable names
        predictorDataString = predictorDataFile.ReadLine
        predictorDataStringSplit = predictorDataString.Split(vbTab)
        ' Predictor names come from header columns 1 through PredictorDataVariables. A header with
        ' fewer columns than the configured count throws an index error, which the Catch reports
        ' as a wrong predictor count.
        For f = 0 To PredictorDataVariables - 1
            Try
                Regression_StoredVariables(f + 2) = predictorDataStringSplit(f + 1)
                Regression_StoredVariables(f + 2) = Regression_StoredVariables(f + 2).Replace(" ", "_")
                Regression_StoredVariables(f + 2) = Regression_StoredVariables(f + 2).Replace("-", "_")
            Catch ex As Exception
                MsgBox("The number of predictor variables is incorrect.  Recheck and edit the number of predictor variables.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                predictorDataFile.Close()
                dataFile.Close()
                Exit Sub
            End Try
        Next


        'Check that no two neighbouring variables have the same name

        f = 1
        ' Each pass compares only adjacent entries d-1 and d, starting at the predictand. The
        ' later passes repeat the same neighbour comparisons from further along, so any equal
        ' neighbouring pair stops the run.
        Do
            For d = f + 1 To PredictorDataVariables + 1
                If Regression_StoredVariables(d - 1) = Regression_StoredVariables(d) Then
                    MsgBox("Variables of the same name were detected in the input predictor and/or predictand datasets.  This is not allowed.  Make sure all predictor and predictand header columns (i.e., variable names) are different.", MsgBoxStyle.Critical, "Dendro Tools")
                    Regression_Exception = 1
                    predictorDataFile.Close()
                    dataFile.Close()
                    Exit Sub
                End If
            Next
            f = f + 1
        Loop Until f = PredictorDataVariables + 1


        'Put timeseries data in the array
        f = 0
        d = 0

        ' The year column is filled for every row of the union range, including years that one or
        ' both files do not cover.
        For i = startYear To endYear
            predictorDataValueArray(f, 0) = i 'Store the year in all cases since it is needed for the entire row.
            f = f + 1
        Next


        'Put data file data in the array
        f = 0
        d = 0

        'put the predictand data in the array
        Try
            ' Years outside the predictand file's range get -99, and a line is read only for years
            ' inside it. With startYear 1900 and a predictand starting in 1950, rows 0–49 get -99
            ' and row 50 takes the first data line.
            For i = startYear To endYear
                If i >= dataStartYearPredictand And i <= dataEndYearPredictand Then
                    dataString = dataFile.ReadLine
                    datSplit = dataString.Split(vbTab)
                    ' The string cell is converted to Double by implicit conversion. A non-numeric
                    ' cell throws, and the Catch reports the year i that was being loaded.
                    predictorDataValueArray(d, 1) = datSplit(1)
                    ' dataValueArray keeps the raw observed series. The later stages overwrite
                    ' predictorDataValueArray with whitened or reshaped data, but the rereddening
                    ' input and the final observed column still need the original values.
                    dataValueArray(d) = datSplit(1)
                Else
                    predictorDataValueArray(d, 1) = -99
                    dataValueArray(d) = -99
                End If
                d = d + 1
            Next
        Catch
            MsgBox("Error reading the predictand data at or near the following Year:  " & i & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub
        End Try


        'put the predictor data in the array


        f = 0
        d = 0
        point1 = 0

        Try

            ' point1 indexes rows from 0 while i walks the years. A line is consumed only inside
            ' the predictor file's range, mirroring the predictand load above.
            For i = startYear To endYear
                If i >= predictorDataStartYear And i <= predictorDataEndYear Then
                    predictorDataString = predictorDataFile.ReadLine
                    predictorDataStringSplit = predictorDataString.Split(vbTab)

                    For f = 1 To PredictorDataVariables
                        ' Predictor file column f goes to array column f + 1, because array column
                        ' 1 is already taken by the predictand.
                        predictorDataValueArray(point1, f + 1) = predictorDataStringSplit(f)
                    Next
                Else
                    For f = 1 To PredictorDataVariables
                        predictorDataValueArray(point1, f + 1) = -99
                    Next
                End If
                point1 = point1 + 1
            Next
        Catch
            MsgBox("Error reading the predictor data at or near the following Year:  " & i & ".", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            predictorDataFile.Close()
            dataFile.Close()
            Exit Sub

        End Try


        predictorDataFile.Close()  'Close the data file.
        dataFile.Close()  'Close the data file.

        ' Both input files are fully loaded and closed, which counts as the first progress step.
        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)

        'Create output data file
        temp = VarFuncMod.Regression_OutputData.Length - System.IO.Path.GetExtension(VarFuncMod.Regression_OutputData).Length
        OutputDataStats = VarFuncMod.Regression_OutputData.Insert(temp, " Statistics")
        outputString2 = OutputDataHeader + " Statistics"

        Try
            ' File number 1 stays open for the statistics report until the very end. Each later
            ' exit path closes it before returning.
            FileOpen(1, OutputDataStats, OpenMode.Output)    ' Open the statistics file.
            PrintLine(1, outputString2)
            PrintLine(1, "")
        Catch
            MsgBox("Unable to initialize the output statistics data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            Exit Sub
        End Try


        'write the input data in a file for R
        If PredictorDataPrewhiten = 1 Or PredictandDataPrewhiten = 1 Then

            ' The prewhitening input holds every column, with the year first, because the AR
            ' script receives the full table and returns a whitened copy of it.
            Regression_RDataFile = DendroTools_RWorkingDirectory + "\Regression_RData.txt" 'Set up string to hold location to write data input text file for Dendro Tools R work.
            FileOpen(2, Regression_RDataFile, OpenMode.Output)    'Open the data input text file for Dendro Tools R work.

            'write the header first
            For f = 0 To PredictorDataVariables + 1
                If f = 0 Then
                    datString = Regression_StoredVariables(0)
                Else
                    datString = datString & vbTab & Regression_StoredVariables(f)
                End If
            Next
            PrintLine(2, datString)

            'write the data
            g = 0
            For i = startYear To endYear
                For f = 0 To PredictorDataVariables + 1
                    If f = 0 Then
                        ' The Double converts to text on assignment. The header row and each data
                        ' row are written as tab-joined lines that match
                        ' Regression_StoredVariables.
                        datString = predictorDataValueArray(g, f)
                    Else
                        datString = datString & vbTab & predictorDataValueArray(g, f)
                    End If
                Next
                PrintLine(2, datString)
                g = g + 1
            Next

            FileClose(2)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

            'AR modeling.

            Regression_RScriptFile = DendroTools_Directory + "\ARModel.R"
            ' The template's opening nine lines are copied unchanged. After that, each placeholder
            ' line is consumed with ReadLine and replaced with a generated assignment, so the
            ' template's line layout and these reads must stay in step.
            dat = New StreamReader(Regression_RScriptFile)
            Regression_RRunScript = DendroTools_RWorkingDirectory + "\Regression_RRunScript.R"
            FileOpen(2, Regression_RRunScript, OpenMode.Output)

            For f = 1 To 9 Step 1 'first 9 rows are hard-coded, from file in directory.
                Line = dat.ReadLine
                PrintLine(2, Line)
            Next

            'insert the start year and end year for prewhitening
            Line = dat.ReadLine
            ' Three placeholder lines are dropped here and replaced with the three ardep,
            ' depstartyear and dependyear lines written next.
            Line = dat.ReadLine
            Line = dat.ReadLine


            ' When the predictand is not prewhitened, ardep is 0, but the year variables are still
            ' written, taken from the predictor settings, so that the script has every variable
            ' defined.
            If PredictandDataPrewhiten = 0 Then
                PrintLine(2, "ardep<-0")
                PrintLine(2, "depstartyear<-" & PredictorDataPrewhitenStartYear)
                PrintLine(2, "dependyear<-" & PredictorDataPrewhitenEndYear)
            End If


            If PredictandDataPrewhiten = 1 Then
                PrintLine(2, "ardep<-1")
                PrintLine(2, "depstartyear<-" & PredictandDataPrewhitenStartYear)
                PrintLine(2, "dependyear<-" & PredictandDataPrewhitenEndYear)
            End If

            Line = dat.ReadLine
            Line = dat.ReadLine
            Line = dat.ReadLine

            ' This mirrors the predictand block: arind and the year pair are always written, and
            ' arind's value chooses whether the predictors are whitened.
            If PredictorDataPrewhiten = 0 Then
                PrintLine(2, "arind<-0")
                PrintLine(2, "indstartyear<-" & PredictandDataPrewhitenStartYear)
                PrintLine(2, "indendyear<-" & PredictandDataPrewhitenEndYear)
            End If


            If PredictorDataPrewhiten = 1 Then
                PrintLine(2, "arind<-1")
                PrintLine(2, "indstartyear<-" & PredictorDataPrewhitenStartYear)
                PrintLine(2, "indendyear<-" & PredictorDataPrewhitenEndYear)
            End If

            Line = dat.ReadLine

            ' If RegressionCriterion is neither 1 nor 2, the placeholder line has already been
            ' consumed and no arcriterion line is written.
            If RegressionCriterion = 1 Then
                PrintLine(2, "arcriterion<-1")
            ElseIf RegressionCriterion = 2 Then
                PrintLine(2, "arcriterion<-2")
            End If

            ' Everything after the placeholders is copied as-is until the end of the template.
            Do While dat.Peek <> -1
                Line = dat.ReadLine
                PrintLine(2, Line)
            Loop

            dat.Close()
            FileClose(2)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

            ' Rscript runs hidden and this worker blocks until it exits. The exit code is not
            ' read, so a failed R run shows up only when the output files below are missing or
            ' malformed, which raises an exception inside the following Try.
            rProcess = New System.Diagnostics.Process()
            rProcess.StartInfo.FileName = RScriptLocation
            rProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
            ' The script path is wrapped in quotes so that a working directory containing spaces
            ' is passed as a single argument.
            rProcess.StartInfo.Arguments = """" & Regression_RRunScript & """"
            rProcess.StartInfo.UseShellExecute = False
            rProcess.StartInfo.RedirectStandardOutput = False
            rProcess.StartInfo.CreateNoWindow = True
            rProcess.Start()
            rProcess.WaitForExit()
            rProcess.Dispose()


            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)


            'read outputs from the AR modeling


            Try
                Regression_RAROutput = DendroTools_RWorkingDirectory & "\Regression_ROutAR.txt"
                dat = New StreamReader(Regression_RAROutput)

                dat.ReadLine()
                dat.ReadLine()

                PrintLine(1, "Autoregressive Modeling of Variables")
                PrintLine(1, "------------------------------------")
                PrintLine(1, "")

                Do While dat.Peek <> -1
                    Line = dat.ReadLine
                    variableNumber = CInt(Line)
                    Line = dat.ReadLine
                    modelOrder = CInt(Line)
                    If variableNumber = 2 Then  ' start recording the model order for PCR
                        Regression_ARModelOrder = modelOrder
                    End If
                    Line = dat.ReadLine
                    intercept = CDbl(Line)
                    intercept = Math.Round(intercept, 3)
                    'get model coefficients
                    If modelOrder > 0 Then
                        ' coeffValueArray is resized per block, and only when the order is above
                        ' zero. An AR(0) block has no coefficient lines to read.
                        ReDim coeffValueArray(modelOrder - 1)
                        For f = 0 To modelOrder - 1
                            Line = dat.ReadLine
                            coeffValueArray(f) = CDbl(Line)
                            coeffValueArray(f) = Math.Round(coeffValueArray(f), 3)
                        Next
                    End If

                    ' This skips the block's trailing line so that the next iteration starts on a
                    ' variable number.
                    Line = dat.ReadLine
                    ' variableNumber counts columns from 1, including Year. Subtracting 1 gives
                    ' the matching index in Regression_StoredVariables.
                    PrintLine(1, "Variable:" & vbTab & Regression_StoredVariables(variableNumber - 1))
                    PrintLine(1, "AR Model:" & vbTab & "AR(" & modelOrder & ")")
                    PrintLine(1, "Mean Coeff:" & vbTab & intercept)
                    If modelOrder > 0 Then
                        For f = 0 To modelOrder - 1
                            PrintLine(1, "X(t-" & (f + 1) & ") Coeff:" & vbTab & coeffValueArray(f))
                        Next
                    End If
                    PrintLine(1, "")
                Loop
                dat.Close()

                counter = counter + 1
                percentBack = counter / counterMax * 100
                BackgroundRun.ReportProgress(percentBack)

            Catch ex As Exception
                If dat IsNot Nothing Then dat.Close()
                MsgBox("Error reading autoregressive modeling output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

            'Create output data file for whitened data

            OutputDataWhite = VarFuncMod.Regression_OutputData.Insert(temp, " Whitened Variables")
            outputString = OutputDataHeader + " Variables After Whitening"

            Try
                FileOpen(2, OutputDataWhite, OpenMode.Output)
                PrintLine(2, outputString)
                PrintLine(2, "")
            Catch
                MsgBox("Unable to initialize the output whitened variables data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
                FileClose(1)
                Exit Sub
            End Try

            Try
                Regression_RDataOutput = DendroTools_RWorkingDirectory & "\Regression_ROutARData.txt"
                ' The whitened table replaces predictorDataValueArray row by row from row 0. R's
                ' output therefore needs one row per year from startYear, each with all
                ' PredictorDataVariables + 2 columns. dataValueArray keeps the raw series.
                dat = New StreamReader(Regression_RDataOutput)

                dat.ReadLine()
                dat.ReadLine()

                ' The third line is R's column header. It is copied to the whitened output file
                ' but not parsed.
                Line = dat.ReadLine
                PrintLine(2, Line)

                f = 0

                Do While dat.Peek <> -1
                    Line = dat.ReadLine
                    datSplit = Line.Split(vbTab)
                    For g = 0 To PredictorDataVariables + 1
                        predictorDataValueArray(f, g) = datSplit(g)
                        If g = 0 Then
                            datString = datSplit(g)
                        Else
                            datString = datString & vbTab & datSplit(g)
                        End If

                    Next
                    PrintLine(2, datString)
                    f = f + 1
                Loop
                dat.Close()
                FileClose(2)

                counter = counter + 1
                percentBack = counter / counterMax * 100
                BackgroundRun.ReportProgress(percentBack)

            Catch ex As Exception
                If dat IsNot Nothing Then dat.Close()
                MsgBox("Error reading whitened variables output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

            ' The temporary files are removed only after both outputs were read. Every failure
            ' path above returns before reaching this.
            System.IO.File.Delete(Regression_RDataFile)
            System.IO.File.Delete(Regression_RRunScript)
            System.IO.File.Delete(Regression_RAROutput)
            System.IO.File.Delete(Regression_RDataOutput)


        End If


        'generate lags and leads for the predictors

        If LeadLagPredictorData = 1 Then

            ' dat2Split is borrowed here to hold a copy of the original column names, because
            ' Regression_StoredVariables is about to be resized and cleared.
            ReDim dat2Split(PredictorDataVariables + 1) '+1 is added to store year


            For f = 0 To PredictorDataVariables + 1
                dat2Split(f) = Regression_StoredVariables(f)
            Next

            ReDim point2ValueArray(endYear - startYear, 1 + PredictorDataVariables)
            ' Both arrays have the same shape, so Array.Copy over the full Length copies every
            ' element into the same row and column.
            Array.Copy(predictorDataValueArray, point2ValueArray, predictorDataValueArray.Length)


            originalVariables = PredictorDataVariables

            'figure out how many variables there should be

            g = 0

            ' The eleven flags map to offsets: indices 0–4 are Lead5 down to Lead1, index 5 is the
            ' unshifted series, and indices 6–10 are Lag1 up to Lag5, as the column-building
            ' blocks below show.
            For f = 0 To 10
                If PredictorDataLeadLag(f) = 1 Then
                    g = g + 1
                End If
            Next

            ' Each original predictor gets one column per selected offset. For example, 3
            ' predictors with Lag1, unshifted and Lead1 selected give g = 3 and 9 predictor
            ' columns. With no flag set, the count becomes 0.
            PredictorDataVariables = PredictorDataVariables * g

            'Redimension the array based on number and length of lead/lag
            ReDim Regression_StoredVariables(PredictorDataVariables + 1) '+1 is added to store year
            ' ReDim without Preserve clears both arrays. That is why the names and values were
            ' first copied into dat2Split and point2ValueArray.
            ReDim predictorDataValueArray(endYear - startYear, PredictorDataVariables + 1) 'Redimension the array.  First dimension is all of the possible years.  Second is the data value (temp, PCP, SPEI, etc).

            g = 0

            'add years
            Regression_StoredVariables(0) = dat2Split(0)

            For i = startYear To endYear
                predictorDataValueArray(g, 0) = i
                g = g + 1
            Next

            g = 0

            'add predictand as usual
            Regression_StoredVariables(1) = dat2Split(1)

            ' The predictand column is copied back unchanged; only the predictor columns get
            ' shifted copies.
            For i = startYear To endYear
                predictorDataValueArray(g, 1) = point2ValueArray(g, 1)
                g = g + 1
            Next


            'add first predictor -- carefully!

            colIndex = 2

            ' For each original predictor, columns are added in the order Lag5 … Lag1, unshifted,
            ' Lead1 … Lead5. colIndex advances only for selected offsets, so the columns are
            ' packed with no gaps.
            For f = 1 To originalVariables

                If PredictorDataLeadLag(10) = 1 Then
                    ' A lag of k copies row i - k into row i, and the first k rows have no source
                    ' and get -99. With startYear 1900, the Lag5 value for 1905 is the original
                    ' 1900 value.
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lag5"
                    i = 0
                    ' In these loops g walks the years and i is the row index, which is the
                    ' reverse of how the two counters are used elsewhere in this method.
                    For g = startYear To endYear
                        If i <= 4 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i - 5, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(9) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lag4"
                    i = 0
                    For g = startYear To endYear
                        If i <= 3 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i - 4, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(8) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lag3"
                    i = 0
                    For g = startYear To endYear
                        If i <= 2 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i - 3, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(7) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lag2"
                    i = 0
                    For g = startYear To endYear
                        If i <= 1 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i - 2, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(6) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lag1"
                    i = 0
                    For g = startYear To endYear
                        If i = 0 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i - 1, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(5) = 1 Then
                    ' The unshifted copy keeps the original name with no suffix, so it matches the
                    ' name used when no lead or lag is applied.
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1)
                    i = 0
                    For g = startYear To endYear
                        predictorDataValueArray(i, colIndex) = point2ValueArray(i, f + 1)
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(4) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lead1"
                    i = 0
                    For g = startYear To endYear
                        ' A lead of k copies row i + k into row i, and the last k years get -99.
                        ' Comparing the year g with endYear is the same as testing for the final
                        ' row.
                        If g = endYear Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i + 1, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If


                If PredictorDataLeadLag(3) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lead2"
                    i = 0
                    For g = startYear To endYear
                        ' For Lead2 with endYear 2010, the years 2009 and 2010 become -99 and the
                        ' 2008 row takes the 2010 value.
                        If g >= endYear - 1 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i + 2, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(2) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lead3"
                    i = 0
                    For g = startYear To endYear
                        If g >= endYear - 2 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i + 3, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(1) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lead4"
                    i = 0
                    For g = startYear To endYear
                        If g >= endYear - 3 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i + 4, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

                If PredictorDataLeadLag(0) = 1 Then
                    Regression_StoredVariables(colIndex) = dat2Split(f + 1) & "_Lead5"
                    i = 0
                    For g = startYear To endYear
                        If g >= endYear - 4 Then
                            predictorDataValueArray(i, colIndex) = -99
                        Else
                            predictorDataValueArray(i, colIndex) = point2ValueArray(i + 5, f + 1)
                        End If
                        i = i + 1
                    Next
                    colIndex = colIndex + 1
                End If

            Next


            ' The expanded table is written out for the user with the same layout as the whitened
            ' file: title line, blank line, header, then one row per year.
            OutputDataVariables = VarFuncMod.Regression_OutputData.Insert(temp, " All Variables with Leads and Lags")
            outputString = OutputDataHeader + " All Variables with Leads and Lags"

            Try
                FileOpen(2, OutputDataVariables, OpenMode.Output)    ' Open the variables with leads and lags file.
                PrintLine(2, outputString)
                PrintLine(2, "")
            Catch
                MsgBox("Unable to initialize the variables with leads and lags output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

            For f = 0 To PredictorDataVariables + 1
                If f = 0 Then
                    datString = Regression_StoredVariables(0)
                Else
                    datString = datString & vbTab & Regression_StoredVariables(f)
                End If
            Next
            PrintLine(2, datString)

            'write all data in the file

            point1 = 0

            For i = startYear To endYear
                For f = 0 To PredictorDataVariables + 1
                    If f = 0 Then
                        datString = predictorDataValueArray(point1, f)
                    Else
                        datString = datString & vbTab & predictorDataValueArray(point1, f)
                    End If
                Next
                PrintLine(2, datString)
                point1 = point1 + 1
            Next

            FileClose(2)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

        End If


        'Screen the predictors

        If ScreenPredictors = 1 Then


            'write the variables to a file

            Regression_RDataFile = DendroTools_RWorkingDirectory + "\Regression_RData.txt" 'Set up string to hold location to write data input text file for Dendro Tools R work.
            ' The screening input is the current full table, which may already be whitened or
            ' expanded, because the screening script tests each predictor column against the
            ' predictand.
            FileOpen(2, Regression_RDataFile, OpenMode.Output)    'Open the data input text file for Dendro Tools R work.

            For f = 0 To PredictorDataVariables + 1
                If f = 0 Then
                    datString = Regression_StoredVariables(f)
                Else
                    datString = datString & vbTab & Regression_StoredVariables(f)
                End If
            Next
            PrintLine(2, datString)

            'write the data
            point1 = 0
            For i = startYear To endYear
                For f = 0 To PredictorDataVariables + 1
                    If f = 0 Then
                        datString = predictorDataValueArray(point1, f)
                    Else
                        datString = datString & vbTab & predictorDataValueArray(point1, f)
                    End If
                Next
                PrintLine(2, datString)
                point1 = point1 + 1
            Next

            FileClose(2)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

            Regression_RScriptFile = DendroTools_Directory + "\Screen.R"
            dat = New StreamReader(Regression_RScriptFile)
            Regression_RRunScript = DendroTools_RWorkingDirectory + "\Regression_RRunScript.R"
            FileOpen(2, Regression_RRunScript, OpenMode.Output)


            For f = 1 To 9 Step 1 'first 9 rows are hard-coded, from file in directory.
                Line = dat.ReadLine
                PrintLine(2, Line)
            Next

            'insert the calibration start and end years and the criterion
            Line = dat.ReadLine
            PrintLine(2, "calstartyear<-" & VarFuncMod.Regression_CalibrationStart)

            Line = dat.ReadLine
            PrintLine(2, "calendyear<-" & VarFuncMod.Regression_CalibrationEnd)

            Line = dat.ReadLine
            ' PredictorCriterion is also the p-value threshold applied below when marking each
            ' predictor as passing or failing.
            PrintLine(2, "criterion<-" & PredictorCriterion)

            Do While dat.Peek <> -1
                Line = dat.ReadLine
                PrintLine(2, Line)
            Loop

            dat.Close()
            FileClose(2)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)


            ' The screening script is run the same way as the AR step: a hidden Rscript that this
            ' worker waits on before reading results.
            rProcess2 = New System.Diagnostics.Process()
            rProcess2.StartInfo.FileName = RScriptLocation
            rProcess2.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
            rProcess2.StartInfo.Arguments = """" & Regression_RRunScript & """"
            rProcess2.StartInfo.UseShellExecute = False    'False to use the RScriptLocation location.
            rProcess2.StartInfo.RedirectStandardOutput = False
            rProcess2.StartInfo.CreateNoWindow = True
            rProcess2.Start()
            rProcess2.WaitForExit()
            rProcess2.Dispose()

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

            'read output from the screening

            Try
                Regression_RScreeningOutput = DendroTools_RWorkingDirectory & "\Regression_ROutScreen.txt"
                Regression_RDataOutput = DendroTools_RWorkingDirectory & "\Regression_ROutScreenData.txt"
                ' dataFile is reused for the screened data table. The original predictand reader
                ' was already closed after loading.
                dat2 = New StreamReader(Regression_RScreeningOutput)
                dataFile = New StreamReader(Regression_RDataOutput)

                PrintLine(1, "Screening of Predictors")
                PrintLine(1, "-----------------------")
                PrintLine(1, "")

                passCount = 0

                dat2.ReadLine()
                dat2.ReadLine()

                ' Layout after two header lines: three lines per predictor (name, r, p), in column
                ' order. The loop reads exactly PredictorDataVariables blocks.
                For f = 0 To PredictorDataVariables - 1
                    varName = dat2.ReadLine
                    corr = CDbl(dat2.ReadLine)
                    pValue = CDbl(dat2.ReadLine)
                    corr = Math.Round(corr, 4)
                    pValue = Math.Round(pValue, 4)

                    ' The test uses the p-value rounded to four places. For example, p = 0.00003
                    ' rounds to 0, prints as "p < 0.0001" and passes whenever the criterion is
                    ' above zero.
                    If pValue < PredictorCriterion Then
                        If pValue = 0 Then
                            datString = varName & vbTab & "r = " & corr & ", p < 0.0001, Pass"
                        Else
                            datString = varName & vbTab & "r = " & corr & ", p = " & pValue & ", Pass"
                        End If
                        passCount = passCount + 1
                    Else
                        datString = varName & vbTab & "r = " & corr & ", p = " & pValue & ", Fail"
                    End If
                    PrintLine(1, datString)
                Next
                dat2.Close()

                counter = counter + 1
                percentBack = counter / counterMax * 100
                BackgroundRun.ReportProgress(percentBack)


                ' Regression_Exception = 2 separates "nothing passed" from the error value 1. The
                ' report gets a note and the temporary files are removed before returning.
                If passCount = 0 Then

                    MsgBox("No predictors passed the screening test.  Regression modeling cannot be peformed.", MsgBoxStyle.Exclamation, "Dendro Tools")
                    PrintLine(1, "")
                    PrintLine(1, "**NOTE:  No predictors passed the screening test.  No regression modeling peformed.")

                    dataFile.Close()
                    FileClose(1)
                    Regression_Exception = 2
                    System.IO.File.Delete(Regression_RDataFile)
                    System.IO.File.Delete(Regression_RRunScript)
                    System.IO.File.Delete(Regression_RScreeningOutput)
                    System.IO.File.Delete(Regression_RDataOutput)
                    Exit Sub

                Else

                    PrintLine(1, "")

                    'redimension the variable and data arrays
                    PredictorDataVariables = passCount
                    ReDim Regression_StoredVariables(PredictorDataVariables + 1)
                    ReDim predictorDataValueArray(endYear - startYear, PredictorDataVariables + 1)

                    'skip the first two rows
                    dataFile.ReadLine()
                    dataFile.ReadLine()

                    'Now read the variable names
                    Line = dataFile.ReadLine
                    datSplit = Line.Split(vbTab)
                    ' Names come from R's header, so the column order after screening is whatever
                    ' order R wrote.
                    For f = 0 To PredictorDataVariables + 1
                        Regression_StoredVariables(f) = datSplit(f)
                    Next

                    'Put timeseries data in the array
                    point1 = 0

                    For i = startYear To endYear
                        Line = dataFile.ReadLine
                        datSplit = Line.Split(vbTab)
                        For f = 0 To PredictorDataVariables + 1
                            predictorDataValueArray(point1, f) = datSplit(f)
                        Next
                        point1 = point1 + 1
                    Next


                    dataFile.Close()

                    counter = counter + 1
                    percentBack = counter / counterMax * 100
                    BackgroundRun.ReportProgress(percentBack)

                End If
            Catch ex As Exception
                If dat2 IsNot Nothing Then dat2.Close()
                If dataFile IsNot Nothing Then dataFile.Close()
                MsgBox("Error reading screening data output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

            System.IO.File.Delete(Regression_RDataFile)
            System.IO.File.Delete(Regression_RRunScript)
            System.IO.File.Delete(Regression_RScreeningOutput)
            System.IO.File.Delete(Regression_RDataOutput)

        End If

        'check if enough predictors, if 1 then cannot perform PCR

        If PCR = 1 And PredictorDataVariables = 1 Then

            MsgBox("Not enough predictors for principal components regression.  Simple linear regression will be performed instead.", MsgBoxStyle.Exclamation, "Dendro Tools")

            PrintLine(1, "**NOTE:  Not enough predictors for principal components regression.  Simple linear regression performed instead.")
            PrintLine(1, "")
            PCR = 0

        End If


        'check if the number of predictors is smaller than the length of calibration period, if not then cannot perform PCR

        If PCR = 1 And PredictorDataVariables >= VarFuncMod.Regression_CalibrationEnd - VarFuncMod.Regression_CalibrationStart + 1 Then

            MsgBox("The number of predictors cannot be greater than or equal to the number of observations (i.e., the length of the calibration period).  Principal components analysis cannot be performed.  Multiple linear regression will be performed instead.", MsgBoxStyle.Exclamation, "Dendro Tools")

            PrintLine(1, "**NOTE:  Too many predictors for principal components regression.  Multiple linear regression performed instead.")
            PrintLine(1, "")
            PCR = 0

        End If


        'check if there are any missing observations

        If LeadLagPredictorData = 1 Then

            g = 0
            lastObsFound = 0
            firstObsFound = 0
            endMissingCount = 0

            newStartCalibrationYear = VarFuncMod.Regression_CalibrationStart
            newEndCalibrationYear = VarFuncMod.Regression_CalibrationEnd

            point1 = 0

            ' For each calibration year, g counts that year's missing predictor cells and is reset
            ' after the year. lastObsFound keeps a running total of missing cells over all
            ' calibration years and is used only for the message.
            For i = startYear To endYear


                If i >= VarFuncMod.Regression_CalibrationStart And i <= VarFuncMod.Regression_CalibrationEnd Then


                    For f = 2 To PredictorDataVariables + 1

                        predVal = predictorDataValueArray(point1, f)
                        If predVal = -99 Then 'check if missing
                            g = g + 1
                            lastObsFound = lastObsFound + 1
                        End If
                    Next

                    'Looking for the first year common to all variables
                    If firstObsFound = 0 Then
                        If g <> 0 Then
                            newStartCalibrationYear = newStartCalibrationYear + 1
                        Else
                            firstObsFound = 1
                        End If
                    Else
                        'Looking for the last year common to all variables
                        If endMissingCount = 0 Then
                            If g <> 0 Then
                                ' Example: calibration 1900–2000 with one predictor expanded to
                                ' Lag2 and Lead1, and startYear 1900 and endYear 2000. The Lag2
                                ' gaps in 1900 and 1901 move the start to 1902. The Lead1 gap in
                                ' 2000 sets the end to 1999. Three missing cells are reported.
                                newEndCalibrationYear = i - 1
                                endMissingCount = 1
                            End If
                        End If
                    End If
                    g = 0
                End If
                point1 = point1 + 1
            Next

            ' The shared calibration years are rewritten, so every later script, range and report
            ' line uses the shortened period.
            If lastObsFound <> 0 Then
                VarFuncMod.Regression_CalibrationStart = newStartCalibrationYear
                VarFuncMod.Regression_CalibrationEnd = newEndCalibrationYear

                If lastObsFound = 1 Then  'writing msg depending on the number of missing observations
                    MsgBox("There is 1 missing observation in the predictor dataset during the calibration period.  This is due to the introduction of lags and leads.  The calibration period was automatically reset to a shorter period common to all predictors.", MsgBoxStyle.Exclamation, "Dendro Tools")
                Else
                    MsgBox("There are " & lastObsFound & " missing observations in the predictor dataset during the calibration period.  This is due to the introduction of lags and leads.  The calibration period was automatically reset to a shorter period common to all predictors.", MsgBoxStyle.Exclamation, "Dendro Tools")
                End If
            End If

        End If


        'if PCR is performed, perform PCA on predictors and return PC scores

        If PCR = 1 Then


            'prepare R datafiles
            Regression_RDataAllFile = DendroTools_RWorkingDirectory + "\PCA_RDataAll.txt"
            ' Two predictor-only tables are written, without Year or predictand columns: this one
            ' covers every year, and the next one covers only the calibration years.
            FileOpen(2, Regression_RDataAllFile, OpenMode.Output)

            For f = 2 To PredictorDataVariables + 1
                If f = 2 Then
                    datString = Regression_StoredVariables(2)
                Else
                    datString = datString & vbTab & Regression_StoredVariables(f)
                End If
            Next
            PrintLine(2, datString)

            point1 = 0
            For i = startYear To endYear
                For f = 2 To PredictorDataVariables + 1
                    If f = 2 Then
                        datString = predictorDataValueArray(point1, f)
                    Else
                        datString = datString & vbTab & predictorDataValueArray(point1, f)
                    End If
                Next

                PrintLine(2, datString)
                point1 = point1 + 1
            Next

            Regression_RDataFile = DendroTools_RWorkingDirectory + "\PCA_RData.txt" 'Set up string to hold location to write data input text file for Dendro Tools R work.
            FileOpen(3, Regression_RDataFile, OpenMode.Output)    'Open the data input text file for Dendro Tools R work.

            For f = 2 To PredictorDataVariables + 1
                If f = 2 Then
                    datString = Regression_StoredVariables(2)
                Else
                    datString = datString & vbTab & Regression_StoredVariables(f)
                End If
            Next
            PrintLine(3, datString)

            point1 = 0


            For i = startYear To endYear
                ' Only calibration-year rows go into the second file. The PCA script receives the
                ' calibration start and end years alongside these files.
                If i >= VarFuncMod.Regression_CalibrationStart And i <= VarFuncMod.Regression_CalibrationEnd Then

                    For f = 2 To PredictorDataVariables + 1
                        If f = 2 Then
                            datString = predictorDataValueArray(point1, f)
                        Else
                            datString = datString & vbTab & predictorDataValueArray(point1, f)
                        End If
                    Next
                    PrintLine(3, datString)
                End If
                point1 = point1 + 1
            Next

            FileClose(2)
            FileClose(3)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

            Regression_RScriptFile = DendroTools_Directory + "\PCA.R"
            dat = New StreamReader(Regression_RScriptFile)
            Regression_RRunScript = DendroTools_RWorkingDirectory + "\Regression_RRunScript.R"
            FileOpen(2, Regression_RRunScript, OpenMode.Output)

            ' The PCA template has ten fixed opening lines rather than nine, so its placeholders
            ' start one line later than in the other templates.
            For f = 1 To 10 Step 1 'first 10 rows are hard-coded, from file in directory.
                Line = dat.ReadLine
                PrintLine(2, Line)
            Next

            'insert the start years and calibration end year
            Line = dat.ReadLine
            ' Each of the four placeholder lines is dropped and replaced: the full-series start
            ' year, the calibration start and end years, and the pcr flag.
            PrintLine(2, "startyearall<-" & startYear)

            Line = dat.ReadLine
            PrintLine(2, "startyear<-" & VarFuncMod.Regression_CalibrationStart)

            Line = dat.ReadLine
            PrintLine(2, "endyear<-" & VarFuncMod.Regression_CalibrationEnd)

            Line = dat.ReadLine
            PrintLine(2, "pcr<-1")

            Do While dat.Peek <> -1
                Line = dat.ReadLine
                PrintLine(2, Line)
            Loop

            dat.Close()
            FileClose(2)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

            'Run the R script
            rProcess = New System.Diagnostics.Process()
            rProcess.StartInfo.FileName = RScriptLocation
            rProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
            rProcess.StartInfo.Arguments = """" & Regression_RRunScript & """"
            rProcess.StartInfo.UseShellExecute = False    'False to use the RScriptLocation location.
            rProcess.StartInfo.RedirectStandardOutput = False
            rProcess.StartInfo.CreateNoWindow = True
            rProcess.Start()
            rProcess.WaitForExit()
            rProcess.Dispose()

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)


            'read output from the R script


            Try
                Regression_REigenOutput = DendroTools_RWorkingDirectory & "\PCA_ROutEigen.txt"
                Regression_RLoadingsOutput = DendroTools_RWorkingDirectory & "\PCA_ROutLoadings.txt"
                dat = New StreamReader(Regression_REigenOutput)

                PrintLine(1, "Principal Components Analysis of Predictors")
                PrintLine(1, "-------------------------------------------")
                PrintLine(1, "")


                ' The eigenvalue output is a header line followed by one row per component. The
                ' header is prefixed with "Comp" so its columns line up with the rows, which start
                ' with the component label.
                Line = dat.ReadLine
                outputString = "Comp" & vbTab & Line
                PrintLine(1, outputString)

                'record the number of PC's that explain all variance
                If PCREigenCutoff = 5 Then
                    PCREigenCutoffNumber = PredictorDataVariables
                End If


                ' f is the 1-based component number. When a case's condition first holds on row f,
                ' the count becomes f - 1, the components before it. For example, with case 1 and
                ' second-column values 2.3, 1.4 and 0.8, the condition first holds at f = 3 and
                ' the count becomes 2.
                f = 1
                cutoffFound = 0
                Do While dat.Peek <> -1
                    Line = dat.ReadLine
                    datSplit = Line.Split(vbTab)
                    If PCREigenCutoff <> 2 And PCREigenCutoff <> 5 Then 'do not do this is ALL PCs are needed
                        Select Case PCREigenCutoff 'record the cutoff
                            Case 1
                                If CDbl(datSplit(1)) < 1 And cutoffFound = 0 Then
                                    PCREigenCutoffNumber = f - 1
                                    cutoffFound = 1
                                End If
                            Case 3
                                ' Cases 3 and 4 compare against PCREigenCutoffNumber itself. It
                                ' holds the threshold on entry and is overwritten with a component
                                ' count once the condition is met. If the condition never holds,
                                ' it keeps its entry value.
                                If CDbl(datSplit(2)) < PCREigenCutoffNumber And cutoffFound = 0 Then
                                    PCREigenCutoffNumber = f - 1
                                    cutoffFound = 1
                                End If
                            Case 4
                                'only record those PC's that explain a certain percent of variance
                                If CDbl(datSplit(3)) > PCREigenCutoffNumber And cutoffFound = 0 Then
                                    PCREigenCutoffNumber = f - 1
                                    cutoffFound = 1
                                End If
                        End Select
                    End If
                    PrintLine(1, Line)
                    f = f + 1
                Loop

                dat.Close()

            Catch ex As Exception
                If dat IsNot Nothing Then dat.Close()
                MsgBox("Error reading principal component eigenvalue output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try


            PrintLine(1, "")


            'generate output score file

            OutputDataScores = VarFuncMod.Regression_OutputData.Insert(temp, " PC Scores Considered for Regression Modeling")
            outputString = OutputDataHeader + " Predictor PC Scores Considered for Regression Modeling"

            Try
                FileOpen(2, OutputDataScores, OpenMode.Output)    ' Open the scores file.
                PrintLine(2, outputString)
                PrintLine(2, "")
            Catch
                MsgBox("Unable to initialize the output principal component scores data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

            Try
                Regression_RScoresOutput = DendroTools_RWorkingDirectory & "\PCA_ROutScores.txt"
                dat = New StreamReader(Regression_RScoresOutput)

                ' The scores header lists only component names with no year column, hence
                ' datSplit(f - 1). The data rows below start with the year, so there the
                ' components are datSplit(f).
                Line = dat.ReadLine
                datSplit = Line.Split(vbTab)

                'write the header
                For f = 0 To PCREigenCutoffNumber
                    If f = 0 Then
                        datString = "Year"
                    Else
                        datString = datString & vbTab & datSplit(f - 1)
                    End If
                Next
                PrintLine(2, datString)

                Do While dat.Peek <> -1
                    Line = dat.ReadLine
                    datSplit = Line.Split(vbTab)

                    'write the PC scores
                    For f = 0 To PCREigenCutoffNumber
                        If f = 0 Then
                            datString = datSplit(f)
                        Else
                            datString = datString & vbTab & datSplit(f)
                        End If
                    Next

                    PrintLine(2, datString)
                Loop
                dat.Close()

            Catch ex As Exception
                If dat IsNot Nothing Then dat.Close()
                MsgBox("Error reading principal component scores output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                FileClose(2)
                Exit Sub
            End Try

            FileClose(2)

            counter = counter + 1
            percentBack = counter / counterMax * 100
            BackgroundRun.ReportProgress(percentBack)

            System.IO.File.Delete(Regression_RDataAllFile)
            System.IO.File.Delete(Regression_RDataFile)
            System.IO.File.Delete(Regression_RRunScript)
            System.IO.File.Delete(Regression_REigenOutput)
            System.IO.File.Delete(Regression_RLoadingsOutput)
            System.IO.File.Delete(Regression_RScoresOutput)

        End If


        'perform regression modeling

        Regression_RDataFile = DendroTools_RWorkingDirectory + "\Regression_RData.txt" 'Set up string to hold location to write data input text file for Dendro Tools R work.
        FileOpen(2, Regression_RDataFile, OpenMode.Output)    'Open the data input text file for Dendro Tools R work.


        ' This builds both the regression input table and the formula string. For names Year, Y, A
        ' and B, case 0 gives the tab-joined header and regString "(Y ~ A + B)".
        Select Case PCR
            Case 0
                For f = 0 To PredictorDataVariables + 1
                    If f = 0 Then
                        datString = Regression_StoredVariables(f)
                        regString = "("
                    Else
                        datString = datString & vbTab & Regression_StoredVariables(f)
                        Select Case f
                            Case 1
                                regString = regString & Regression_StoredVariables(f)
                            Case 2
                                regString = regString & " ~ " & Regression_StoredVariables(f)
                            Case Else
                                regString = regString & " + " & Regression_StoredVariables(f)
                        End Select
                    End If
                Next
                regString = regString & ")"
                PrintLine(2, datString)

                point1 = 0
                For i = startYear To endYear
                    For f = 0 To PredictorDataVariables + 1
                        If f = 0 Then
                            datString = predictorDataValueArray(point1, f)
                        Else
                            datString = datString & vbTab & predictorDataValueArray(point1, f)
                        End If
                    Next
                    PrintLine(2, datString)
                    point1 = point1 + 1
                Next
            Case 1
                datString = Regression_StoredVariables(0) & vbTab & Regression_StoredVariables(1)
                regString = "(" & Regression_StoredVariables(1)


                ' The scores file just written is read back. Two title lines are skipped, and its
                ' header supplies the component names used as formula terms.
                dat = New StreamReader(OutputDataScores)

                dat.ReadLine()
                dat.ReadLine()

                Line = dat.ReadLine
                datSplit = Line.Split(vbTab)

                'write the PC scores and header
                For f = 1 To PCREigenCutoffNumber
                    datString = datString & vbTab & datSplit(f)
                    If f = 1 Then
                        regString = regString & " ~ " & datSplit(f)
                    Else
                        regString = regString & " + " & datSplit(f)
                    End If
                Next

                regString = regString & ")"
                PrintLine(2, datString)

                point1 = 0
                ' Each year's predictand value, raw or whitened, is paired with the next scores
                ' row. The scores file therefore needs exactly one row per year from startYear, in
                ' order.
                For i = startYear To endYear
                    datString = predictorDataValueArray(point1, 0) & vbTab & predictorDataValueArray(point1, 1)
                    Line = dat.ReadLine
                    datSplit = Line.Split(vbTab)

                    'write the PC scores and header
                    For g = 1 To PCREigenCutoffNumber
                        datString = datString & vbTab & datSplit(g)
                    Next
                    PrintLine(2, datString)
                    point1 = point1 + 1
                Next

                dat.Close()

        End Select


        FileClose(2)


        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)


        ' Selection runs only with more than one predictor. With a single predictor the formula
        ' built above goes straight to the regression script. In the PCR path this tests the
        ' predictor count, not the number of components kept.
        If PredictorDataVariables > 1 Then

            Regression_RScriptFile = DendroTools_Directory + "\RegressionSelect.R"
            dat2 = New StreamReader(Regression_RScriptFile)
            Regression_RRunScript = DendroTools_RWorkingDirectory + "\Regression_RRunScript.R"
            FileOpen(2, Regression_RRunScript, OpenMode.Output)

            For f = 1 To 9 Step 1 'first 9 rows are hard-coded, from file in directory.
                Line = dat2.ReadLine
                PrintLine(2, Line)
            Next

            'insert the calibration start and end years
            Line = dat2.ReadLine
            PrintLine(2, "calstartyear<-" & VarFuncMod.Regression_CalibrationStart)

            Line = dat2.ReadLine
            PrintLine(2, "calendyear<-" & VarFuncMod.Regression_CalibrationEnd)

            Line = dat2.ReadLine
            If RegressionCriterion = 1 Then
                PrintLine(2, "regcriterion<-1")
            ElseIf RegressionCriterion = 2 Then
                PrintLine(2, "regcriterion<-2")
            End If

            Do While dat2.Peek <> -1
                Line = dat2.ReadLine
                PrintLine(2, Line)
            Loop

            dat2.Close()
            FileClose(2)


            rProcess = New System.Diagnostics.Process()
            rProcess.StartInfo.FileName = RScriptLocation
            rProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
            rProcess.StartInfo.Arguments = """" & Regression_RRunScript & """"
            rProcess.StartInfo.UseShellExecute = False    'False to use the RScriptLocation location.
            rProcess.StartInfo.RedirectStandardOutput = False
            rProcess.StartInfo.CreateNoWindow = True
            rProcess.Start()
            rProcess.WaitForExit()
            rProcess.Dispose()

            'read R output for regression selection (only stats and coefficients)

            Try
                Regression_RStatsOutput = DendroTools_RWorkingDirectory & "\Regression_ROutStats.txt"
                dat2 = New StreamReader(Regression_RStatsOutput)

                ' After three header lines the selection output lists one chosen term per line,
                ' and regString is rebuilt from them. If no terms are listed, the formula becomes
                ' "(Y)" with the predictand name alone.
                dat2.ReadLine()
                dat2.ReadLine()
                dat2.ReadLine()

                'get regression string that will be used for the cross-validation
                regString = "(" & Regression_StoredVariables(1)

                f = 0
                Do While dat2.Peek <> -1
                    Line = dat2.ReadLine

                    If f = 0 Then
                        regString = regString & " ~ " & Line
                    Else
                        regString = regString & " + " & Line
                    End If
                    f = f + 1
                Loop

                regString = regString & ")"

                dat2.Close()

            Catch ex As Exception
                If dat2 IsNot Nothing Then dat2.Close()
                MsgBox("Error reading regression model selection output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

            System.IO.File.Delete(Regression_RRunScript)
            System.IO.File.Delete(Regression_RStatsOutput)

        End If


        ' The final regression template gets the calibration years, the verification years (which
        ' fall back to the calibration years when unset) and the formula chosen above.
        Regression_RScriptFile = DendroTools_Directory + "\Regression.R"
        dat = New StreamReader(Regression_RScriptFile)
        Regression_RRunScript = DendroTools_RWorkingDirectory + "\Regression_RRunScript.R"
        FileOpen(2, Regression_RRunScript, OpenMode.Output)

        For f = 1 To 9 Step 1 'first 9 rows are hard-coded, from file in directory.
            Line = dat.ReadLine
            PrintLine(2, Line)
        Next

        'insert the calibration and verification years and the formula
        Line = dat.ReadLine
        PrintLine(2, "calstartyear<-" & VarFuncMod.Regression_CalibrationStart)
        Line = dat.ReadLine
        PrintLine(2, "calendyear<-" & VarFuncMod.Regression_CalibrationEnd)
        Line = dat.ReadLine
        If VarFuncMod.Regression_VerificationStart = -99 Then
            PrintLine(2, "verstartyear<-" & VarFuncMod.Regression_CalibrationStart)
        Else
            PrintLine(2, "verstartyear<-" & VarFuncMod.Regression_VerificationStart)
        End If
        Line = dat.ReadLine
        If VarFuncMod.Regression_VerificationEnd = -99 Then
            PrintLine(2, "verendyear<-" & VarFuncMod.Regression_CalibrationEnd)
        Else
            PrintLine(2, "verendyear<-" & VarFuncMod.Regression_VerificationEnd)
        End If
        Line = dat.ReadLine
        PrintLine(2, "regformula<-" & regString)

        Do While dat.Peek <> -1
            Line = dat.ReadLine
            PrintLine(2, Line)
        Loop

        dat.Close()
        FileClose(2)

        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)


        'Run the R script
        rProcess2 = New System.Diagnostics.Process()
        rProcess2.StartInfo.FileName = RScriptLocation
        rProcess2.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        rProcess2.StartInfo.Arguments = """" & Regression_RRunScript & """"
        rProcess2.StartInfo.UseShellExecute = False    'False to use the RScriptLocation location.
        rProcess2.StartInfo.RedirectStandardOutput = False
        rProcess2.StartInfo.CreateNoWindow = True
        rProcess2.Start()
        rProcess2.WaitForExit()
        rProcess2.Dispose()

        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)

        'Read output from R


        Try
            ' Layout: three header lines; the intercept and its p; name, estimate and p for each
            ' term until "End of Coefficients"; then adjusted R², standard error, and the
            ' Durbin–Watson statistic and p. Three verification values follow only when both
            ' verification years are set.
            Regression_RStatsOutput = DendroTools_RWorkingDirectory & "\Regression_ROutStats.txt"
            dat2 = New StreamReader(Regression_RStatsOutput)


            'Calibration

            If PredictorDataPrewhiten = 1 Or PredictandDataPrewhiten = 1 Then
                PrintLine(1, "Regression Model Calibration -- Whitened Data")
                PrintLine(1, "---------------------------------------------")
            Else
                PrintLine(1, "Regression Model Calibration")
                PrintLine(1, "----------------------------")
            End If
            PrintLine(1, "")
            PrintLine(1, "Calibration Period:" & vbTab & VarFuncMod.Regression_CalibrationStart & " - " & VarFuncMod.Regression_CalibrationEnd)
            If PredictorDataVariables = 1 Then
                PrintLine(1, "Modeling Type:" & vbTab & vbTab & "Simple Linear")
            End If

            If PredictorDataVariables > 1 And PCR = 0 Then
                PrintLine(1, "Modeling Type:" & vbTab & vbTab & "Forward Stepwise")
            End If

            If PredictorDataVariables > 1 And PCR = 1 Then
                PrintLine(1, "Modeling Type:" & vbTab & vbTab & "Forward Stepwise of Principal Components Scores")
            End If

            PrintLine(1, "")
            PrintLine(1, "Intercept Coefficient:")

            dat2.ReadLine()
            dat2.ReadLine()
            dat2.ReadLine()

            intercept = CDbl(dat2.ReadLine)
            interceptPValue = CDbl(dat2.ReadLine)

            intercept = Math.Round(intercept, 3)
            interceptPValue = Math.Round(interceptPValue, 4)

            ' p-values are rounded to four places before this test, so "p < 0.0001" is printed for
            ' anything that rounds to zero.
            If interceptPValue = 0 Then
                PrintLine(1, vbTab & "Estimate:  " & intercept & ", p < 0.0001")
            Else
                PrintLine(1, vbTab & "Estimate:  " & intercept & ", p = " & interceptPValue)

            End If

            ' The intercept sits at index 0 and each term is appended with ReDim Preserve. g ends
            ' up as the number of terms, and the residuals header below uses it.
            ReDim coeffValueArray(0)
            ReDim coeffStringArray(0)
            coeffValueArray(0) = intercept
            coeffStringArray(0) = "Intercept"

            g = 0

            Do
                Line = dat2.ReadLine
                If Line = "End of Coefficients" Then
                    Exit Do
                End If

                g = g + 1
                ReDim Preserve coeffStringArray(g)
                coeffStringArray(g) = Line
                ' Terms are labelled X1, X2, … in the order R lists them, which is the same order
                ' as the residual file columns.
                PrintLine(1, coeffStringArray(g) & " Coefficient (X" & g & "):")
                doubleVal = CDbl(dat2.ReadLine)
                interceptPValue = CDbl(dat2.ReadLine)
                doubleVal = Math.Round(doubleVal, 3)
                interceptPValue = Math.Round(interceptPValue, 4)

                If interceptPValue = 0 Then
                    PrintLine(1, vbTab & "Estimate:  " & doubleVal & ", p < 0.0001")
                Else
                    PrintLine(1, vbTab & "Estimate:  " & doubleVal & ", p = " & interceptPValue)
                End If

                ReDim Preserve coeffValueArray(g)
                coeffValueArray(g) = doubleVal
            Loop
            PrintLine(1, "")
            adjRsquared = CDbl(dat2.ReadLine)
            adjRsquared = Math.Round(adjRsquared, 3)
            PrintLine(1, "Adjusted R-Squared:" & vbTab & adjRsquared)

            stdError = CDbl(dat2.ReadLine)
            stdError = Math.Round(stdError, 3)
            PrintLine(1, "Standard Error:" & vbTab & vbTab & stdError)

            PrintLine(1, "Durbin-Watson Test:")

            doubleVal = CDbl(dat2.ReadLine)
            interceptPValue = CDbl(dat2.ReadLine)
            doubleVal = Math.Round(doubleVal, 3)
            interceptPValue = Math.Round(interceptPValue, 4)

            If interceptPValue = 0 Then
                PrintLine(1, vbTab & "Statistic:  " & doubleVal & ", p < 0.0001")
            Else
                PrintLine(1, vbTab & "Statistic:  " & doubleVal & ", p = " & interceptPValue)
            End If

            PrintLine(1, "")

            'Verification
            If VarFuncMod.Regression_VerificationStart <> -99 And VarFuncMod.Regression_VerificationEnd <> -99 Then

                If PredictorDataPrewhiten = 1 Or PredictandDataPrewhiten = 1 Then
                    PrintLine(1, "Regression Model Verification -- Whitened Data")
                    PrintLine(1, "----------------------------------------------")
                Else
                    PrintLine(1, "Regression Model Verification")
                    PrintLine(1, "-----------------------------")
                End If

                PrintLine(1, "")
                PrintLine(1, "Verification Period:" & vbTab & VarFuncMod.Regression_VerificationStart & " - " & VarFuncMod.Regression_VerificationEnd)

                doubleVal = CDbl(dat2.ReadLine)
                doubleVal = Math.Round(doubleVal, 3)
                PrintLine(1, "Correlation:" & vbTab & vbTab & doubleVal)

                doubleVal = CDbl(dat2.ReadLine)
                doubleVal = Math.Round(doubleVal, 3)
                PrintLine(1, "Reduction of Error:" & vbTab & doubleVal)

                doubleVal = CDbl(dat2.ReadLine)
                doubleVal = Math.Round(doubleVal, 3)
                PrintLine(1, "Coeff of Efficiency:" & vbTab & doubleVal)

                PrintLine(1, "")
            Else
                PrintLine(1, "**NOTE:  No regression model verification performed.")
                PrintLine(1, "")
            End If


            dat2.Close()

        Catch ex As Exception
            If dat2 IsNot Nothing Then dat2.Close()
            MsgBox("Error reading regression modeling output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            FileClose(1)
            Exit Sub
        End Try


        'Create a residuals file

        Regression_OutputDataResiduals = VarFuncMod.Regression_OutputData.Insert(temp, " Residuals")
        outputString = OutputDataHeader + " Residuals"


        Try
            FileOpen(2, Regression_OutputDataResiduals, OpenMode.Output)
            PrintLine(2, outputString)
            PrintLine(2, "")
        Catch
            MsgBox("Unable to initialize the output residuals data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            FileClose(1)
            Exit Sub
        End Try

        Try
            Regression_RDataOutputResiduals = DendroTools_RWorkingDirectory & "\Regression_ROutResid.txt"
            dat = New StreamReader(Regression_RDataOutputResiduals)

            dat.ReadLine()
            dat.ReadLine()
            dat.ReadLine()


            ' The header is Year, the g term names, then Observed, Y-Hat and Residual. It relies
            ' on g still holding the coefficient count from the calibration block.
            Line = "Year"
            For f = 1 To g
                Line = Line & vbTab & coeffStringArray(f)
            Next
            Line = Line & vbTab & "Observed" & vbTab & "Y-Hat" & vbTab & "Residual"

            PrintLine(2, Line)

            ' After three skipped lines, the residual rows are copied verbatim and not parsed.
            Do While dat.Peek <> -1
                Line = dat.ReadLine
                PrintLine(2, Line)
            Loop
            dat.Close()
        Catch ex As Exception
            If dat IsNot Nothing Then dat.Close()
            MsgBox("Error reading residuals output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            FileClose(1)
            FileClose(2)
            Exit Sub
        End Try

        FileClose(2)


        'Get output data
        ReDim reconValueArray(endYear - startYear)

        'first the final output
        Try
            ' Layout: three header lines, then one row per year from startYear. The reconstruction
            ' is in column 2 of each row.
            Regression_RDataOutput = DendroTools_RWorkingDirectory & "\Regression_ROutData.txt"
            dat2 = New StreamReader(Regression_RDataOutput)

            dat2.ReadLine()
            dat2.ReadLine()
            dat2.ReadLine()

            point1 = 0

            For i = startYear To endYear

                Line = dat2.ReadLine
                datSplit = Line.Split(vbTab)
                ' The string converts to Double on assignment and is then rounded to three places.
                ' These values feed the white reconstruction file and the rereddening input.
                reconValueArray(point1) = datSplit(2)
                reconValueArray(point1) = Math.Round(reconValueArray(point1), 3)
                point1 = point1 + 1
            Next

            dat2.Close()

        Catch ex As Exception
            If dat2 IsNot Nothing Then dat2.Close()
            MsgBox("Error reading reconstruction output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            FileClose(1)
            Exit Sub
        End Try

        ' The white reconstruction file is written only when the predictors were prewhitened.
        If PredictorDataPrewhiten = 1 Then
            'Create white reconstruction output data file
            OutputDataWhiteRecon = VarFuncMod.Regression_OutputData.Insert(temp, " White Reconstruction")
            outputString = OutputDataHeader + " Reconstruction from Whitened Predictor Data"

            Try
                FileOpen(2, OutputDataWhiteRecon, OpenMode.Output)
                PrintLine(2, outputString)
                PrintLine(2, "")
            Catch
                MsgBox("Unable to initialize the white reconstruction output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

            PrintLine(2, "Year" & vbTab & "White Recon")

            point1 = 0

            For i = startYear To endYear
                PrintLine(2, i & vbTab & reconValueArray(point1))
                point1 = point1 + 1
            Next

            FileClose(2)

        End If


        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)

        ' The regression temp files are deleted before the rereddening step, which reuses the same
        ' file names.
        System.IO.File.Delete(Regression_RDataFile)
        System.IO.File.Delete(Regression_RRunScript)
        System.IO.File.Delete(Regression_RStatsOutput)
        System.IO.File.Delete(Regression_RDataOutputResiduals)
        System.IO.File.Delete(Regression_RDataOutput)


        'Put the reconstruction back through the regression together with the observed data.

        Regression_RDataFile = DendroTools_RWorkingDirectory + "\Regression_RData.txt" 'Set up string to hold location to write data input text file for Dendro Tools R work.
        FileOpen(2, Regression_RDataFile, OpenMode.Output)    'Open the data input text file for Dendro Tools R work.
        ' The rereddening input pairs the raw observed series, with -99 for uncovered years, and
        ' the reconstruction for each year on the full axis.
        PrintLine(2, "Year" & vbTab & "Dep" & vbTab & "Recon")

        point1 = 0

        For i = startYear To endYear
            PrintLine(2, i & vbTab & dataValueArray(point1) & vbTab & reconValueArray(point1))
            point1 = point1 + 1
        Next

        FileClose(2)

        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)

        Regression_RScriptFile = DendroTools_Directory + "\RedRegScale.R"
        dat = New StreamReader(Regression_RScriptFile)
        Regression_RRunScript = DendroTools_RWorkingDirectory + "\Regression_RRunScript.R"
        FileOpen(2, Regression_RRunScript, OpenMode.Output)

        For f = 1 To 9 Step 1 'first 9 rows are hard-coded, from file in directory.
            Line = dat.ReadLine
            PrintLine(2, Line)
        Next

        'insert the calibration and verification start and end years
        Line = dat.ReadLine
        ' Two placeholder lines are dropped. The dependent window is the predictand's prewhitening
        ' window if it was whitened, and the calibration period otherwise.
        Line = dat.ReadLine

        Select Case PredictandDataPrewhiten
            Case 0
                PrintLine(2, "depstartyear<-" & VarFuncMod.Regression_CalibrationStart)
                PrintLine(2, "dependyear<-" & VarFuncMod.Regression_CalibrationEnd)
            Case 1
                PrintLine(2, "depstartyear<-" & PredictandDataPrewhitenStartYear)
                PrintLine(2, "dependyear<-" & PredictandDataPrewhitenEndYear)
        End Select

        Line = dat.ReadLine
        PrintLine(2, "calstartyear<-" & VarFuncMod.Regression_CalibrationStart)
        Line = dat.ReadLine
        PrintLine(2, "calendyear<-" & VarFuncMod.Regression_CalibrationEnd)
        Line = dat.ReadLine
        If VarFuncMod.Regression_VerificationStart = -99 Then
            PrintLine(2, "verstartyear<-" & VarFuncMod.Regression_CalibrationStart)
        Else
            PrintLine(2, "verstartyear<-" & VarFuncMod.Regression_VerificationStart)
        End If
        Line = dat.ReadLine
        If VarFuncMod.Regression_VerificationEnd = -99 Then
            PrintLine(2, "verendyear<-" & VarFuncMod.Regression_CalibrationEnd)
        Else
            PrintLine(2, "verendyear<-" & VarFuncMod.Regression_VerificationEnd)
        End If

        Line = dat.ReadLine
        ' The white flag follows only the predictor prewhitening setting, while the depstartyear
        ' and dependyear lines above follow the predictand setting.
        If PredictorDataPrewhiten = 1 Then
            PrintLine(2, "white<-1")
        Else
            PrintLine(2, "white<-0")
        End If

        Line = dat.ReadLine
        ' The predictand's AR order from the prewhitening step, or 0 if that step did not run or
        ' reported no block for it.
        PrintLine(2, "modelorder<-" & Regression_ARModelOrder)

        Do While dat.Peek <> -1
            Line = dat.ReadLine
            PrintLine(2, Line)
        Loop

        dat.Close()
        FileClose(2)

        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)

        'Run the R script
        rProcess = New System.Diagnostics.Process()
        rProcess.StartInfo.FileName = RScriptLocation
        rProcess.StartInfo.WorkingDirectory = DendroTools_RWorkingDirectory
        rProcess.StartInfo.Arguments = """" & Regression_RRunScript & """"
        rProcess.StartInfo.UseShellExecute = False    'False to use the RScriptLocation location.
        rProcess.StartInfo.RedirectStandardOutput = False
        rProcess.StartInfo.CreateNoWindow = True
        rProcess.Start()
        rProcess.WaitForExit()
        rProcess.Dispose()

        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)

        'Read output from R

        If PredictorDataPrewhiten = 1 Or PredictandDataPrewhiten = 1 Then

            Try
                Regression_RStatsOutput = DendroTools_RWorkingDirectory & "\Regression_ROutStats.txt"
                dataFile = New StreamReader(Regression_RStatsOutput)


                'Calibration

                PrintLine(1, "Regression Model Calibration -- Rereddened Data")
                PrintLine(1, "-----------------------------------------------")
                PrintLine(1, "")
                PrintLine(1, "Calibration Period:" & vbTab & VarFuncMod.Regression_CalibrationStart & " - " & VarFuncMod.Regression_CalibrationEnd)

                PrintLine(1, "Modeling Type:" & vbTab & vbTab & "Simple Linear")

                PrintLine(1, "")
                PrintLine(1, "Intercept Coefficient:")

                dataFile.ReadLine()
                dataFile.ReadLine()

                ' This holds the intercept and the single reconstruction coefficient of the simple
                ' regression of observed on reconstruction.
                ReDim coeffValueArray(1)

                intercept = CDbl(dataFile.ReadLine)
                interceptPValue = CDbl(dataFile.ReadLine)

                intercept = Math.Round(intercept, 3)
                interceptPValue = Math.Round(interceptPValue, 4)

                coeffValueArray(0) = intercept

                If interceptPValue = 0 Then
                    PrintLine(1, vbTab & "Estimate:  " & intercept & ", p < 0.0001")
                Else
                    PrintLine(1, vbTab & "Estimate:  " & intercept & ", p = " & interceptPValue)
                End If

                'next, get the coefficient
                intercept = CDbl(dataFile.ReadLine)
                interceptPValue = CDbl(dataFile.ReadLine)

                intercept = Math.Round(intercept, 3)
                interceptPValue = Math.Round(interceptPValue, 4)

                coeffValueArray(1) = intercept
                PrintLine(1, "Reconstruction Coefficient (X1):")

                If interceptPValue = 0 Then
                    PrintLine(1, vbTab & "Estimate:  " & intercept & ", p < 0.0001")
                Else
                    PrintLine(1, vbTab & "Estimate:  " & intercept & ", p = " & interceptPValue)
                End If

                PrintLine(1, "")


                doubleVal = CDbl(dataFile.ReadLine)
                doubleVal = Math.Round(doubleVal, 3)
                PrintLine(1, "Adjusted R-Squared:" & vbTab & doubleVal)

                stdError = CDbl(dataFile.ReadLine)
                stdError = Math.Round(stdError, 3)
                PrintLine(1, "Standard Error:" & vbTab & vbTab & stdError)

                PrintLine(1, "Durbin-Watson Test:")

                doubleVal = CDbl(dataFile.ReadLine)
                interceptPValue = CDbl(dataFile.ReadLine)

                doubleVal = Math.Round(doubleVal, 3)
                interceptPValue = Math.Round(interceptPValue, 4)

                If interceptPValue = 0 Then
                    PrintLine(1, vbTab & "Statistic:  " & doubleVal & ", p < 0.0001")
                Else
                    PrintLine(1, vbTab & "Statistic:  " & doubleVal & ", p = " & interceptPValue)
                End If

                PrintLine(1, "")

                'Verification
                If VarFuncMod.Regression_VerificationStart <> -99 And VarFuncMod.Regression_VerificationEnd <> -99 Then

                    PrintLine(1, "Regression Model Verification -- Rereddened Data")
                    PrintLine(1, "------------------------------------------------")
                    PrintLine(1, "")

                    PrintLine(1, "Verification Period:" & vbTab & VarFuncMod.Regression_VerificationStart & " - " & VarFuncMod.Regression_VerificationEnd)

                    doubleVal = CDbl(dataFile.ReadLine)
                    doubleVal = Math.Round(doubleVal, 3)
                    PrintLine(1, "Correlation:" & vbTab & vbTab & doubleVal)

                    doubleVal = CDbl(dataFile.ReadLine)
                    doubleVal = Math.Round(doubleVal, 3)
                    PrintLine(1, "Reduction of Error:" & vbTab & doubleVal)

                    doubleVal = CDbl(dataFile.ReadLine)
                    doubleVal = Math.Round(doubleVal, 3)
                    PrintLine(1, "Coeff of Efficiency:" & vbTab & doubleVal)


                Else
                    PrintLine(1, "**NOTE:  No regression model verification performed.")

                End If

                dataFile.Close()

            Catch ex As Exception
                If dataFile IsNot Nothing Then dataFile.Close()
                MsgBox("Error reading regression modeling output on rereddened data from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
                Regression_Exception = 1
                FileClose(1)
                Exit Sub
            End Try

        End If

        'first the final output
        Try
            ' Layout: two header lines, two single values, two more header lines, then one row per
            ' year with the reconstruction in column 2. intercept and adjRsquared are reused here
            ' only to hold those two single values.
            Regression_RDataOutput = DendroTools_RWorkingDirectory & "\Regression_ROutData.txt"
            dataFile = New StreamReader(Regression_RDataOutput)

            dataFile.ReadLine()
            dataFile.ReadLine()

            Line = dataFile.ReadLine
            intercept = CDbl(Line)
            intercept = Math.Round(intercept, 3)

            Line = dataFile.ReadLine
            adjRsquared = CDbl(Line)
            adjRsquared = Math.Round(adjRsquared, 3)

            dataFile.ReadLine()
            dataFile.ReadLine()

            point1 = 0

            For i = startYear To endYear
                Line = dataFile.ReadLine
                datSplit = Line.Split(vbTab)
                reconValueArray(point1) = datSplit(2)
                reconValueArray(point1) = Math.Round(reconValueArray(point1), 3)
                point1 = point1 + 1
            Next

            dataFile.Close()

        Catch ex As Exception
            If dataFile IsNot Nothing Then dataFile.Close()
            MsgBox("Error reading final reconstruction output from R: " & ex.Message & vbNewLine & "This could be a bug in the R script written for Dendro Tools.  Restart Dendro Tools and try again.  If you continue to receive this message, please report the error.  See the ""Current Version Status"" link on Dendro Tools' Home Page for details.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            FileClose(1)
            Exit Sub
        End Try

        'Create reconstruction with observed data file
        Try
            ' The main output goes to the user's chosen file name itself, not a suffixed copy.
            FileOpen(2, VarFuncMod.Regression_OutputData, OpenMode.Output)    ' Open the output data file.
            PrintLine(2, OutputDataHeader)
            PrintLine(2, "")
        Catch
            MsgBox("Unable to initialize the output data file.  Check to make certain that the file is not being used by another program.", MsgBoxStyle.Critical, "Dendro Tools")
            Regression_Exception = 1
            FileClose(1)
            Exit Sub
        End Try

        ' The two single values read above are written as the observed and reconstructed means.
        PrintLine(2, "Obs Mean" & vbTab & intercept)
        PrintLine(2, "Recon Mean" & vbTab & adjRsquared)
        PrintLine(2, "")

        PrintLine(2, "Year" & vbTab & Regression_StoredVariables(1) & " Obs" & vbTab & Regression_StoredVariables(1) & " Recon")

        point1 = 0

        For i = startYear To endYear
            ' Where an observed value exists but the reconstruction is -99, the observed value is
            ' copied into the reconstruction column so that year still has a value.
            If dataValueArray(point1) <> -99 And reconValueArray(point1) = -99 Then
                PrintLine(2, i & vbTab & dataValueArray(point1) & vbTab & dataValueArray(point1))
            Else
                PrintLine(2, i & vbTab & dataValueArray(point1) & vbTab & reconValueArray(point1))
            End If
            point1 = point1 + 1
        Next

        ' Both the statistics report and the main output are closed only here, on the success
        ' path.
        FileClose(1)
        FileClose(2)

        counter = counter + 1
        percentBack = counter / counterMax * 100
        BackgroundRun.ReportProgress(percentBack)

        ' The rereddening temp files share their names with the earlier regression step and are
        ' removed last.
        System.IO.File.Delete(Regression_RDataFile)
        System.IO.File.Delete(Regression_RRunScript)
        System.IO.File.Delete(Regression_RStatsOutput)
        System.IO.File.Delete(Regression_RDataOutput)

    End Sub
End Class
