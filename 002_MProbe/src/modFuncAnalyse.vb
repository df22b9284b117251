' Probes the empirical shape, region effect, effectiveness and redundancy of model functions by
' evaluating them at sampled points along random line segments. AnalyseOneFunction samples
' segments inside the current variable bounds, one function at a time. It feeds the deviation of
' each interior value from the chord between the endpoint values into a shape histogram, and it
' tallies bound satisfaction at the endpoints. RegionAnalysis first secures a point inside the
' sampling enclosure through GotNewPoint0, which calls Bootstrap when needed. It then alternates
' GetNewPoints, which draws a hit-and-run chord through the enclosure and records which enclosure
' constraint or variable bound ends it, with AnalyzeOneLineConvex, which samples sub-segments of
' that chord for every listed function at once. Both paths turn their counts into coded results
' through the Deduce functions and write them onto the Con, Obj and Varb records, with
' module-level arrays carrying the state between steps.
Option Explicit On 

Imports System.math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Module modFuncAnalyse
    Public CurFuncNum As Integer
    Public CurFuncType As Short
    ''' <summary>
    ''' Highest index of the slope, function-value and line limit arrays; declared with this bound
    ''' they hold eleven elements, and the default setters fill indices 0 to 9 and report ten cells
    ''' used.
    ''' </summary>
    Public Const c_MaxCells As Short = 10
    ''' <summary>
    ''' Number of limits in the full shape table; ShapeHistSetToDefault fills all twelve, and
    ''' AnalyseOneFunction takes a centred run of ShapeHistCellsUsed of them, so a smaller count
    ''' drops limits equally from both ends.
    ''' </summary>
    Public Const c_ShapeMaxCells As Short = 12
    ''' <summary>
    ''' Largest share of failed evaluations tolerated before a result is reported as an error; for
    ''' example 20 failures beside 100 valid points gives 20 &gt; 120 × 0.15 = 18, so
    ''' DeduceFunctionShape reports too many math errors.
    ''' </summary>
    Public Const c_FractionMathErrAllowed As Double = 0.15
    ''' <summary>
    ''' Minimum sample size for a verdict: DeduceFunctionShape needs at least this many classified
    ''' points, while DeduceEffectiveness needs strictly more than this many satisfied-or-not (or
    ''' LT/EQ/GT) points.
    ''' </summary>
    Public Const c_MinPointsNeeded As Short = 25
    ''' <summary>
    ''' Histogram kind codes; the first three are passed to frmHistSetup.myLoad to choose which
    ''' limit table a setup form edits, and the shape code tags ShapeHist, since VB matches c_Shape
    ''' to c_shape regardless of case.
    ''' </summary>
    Public Const c_slope As Short = 0
    Public Const c_funcval As Short = 1
    Public Const c_line As Short = 2
    Public Const c_shape As Short = 3
    ''' <summary>
    ''' Number of random segments per analysis; AnalyseOneFunction draws exactly this many, and
    ''' RegionAnalysis uses it as a floor on its iteration count.
    ''' </summary>
    Public NumLineSeg As Integer
    ''' <summary>
    ''' Interior points tested on each segment, placed at equal fractions k/(NumPtsPerLine+1); with
    ''' the default of 3 they sit at 0.25, 0.5 and 0.75 of the way along.
    ''' </summary>
    Public NumPtsPerLine As Integer
    ''' <summary>
    ''' Band around zero, for the interpolated value minus the actual value, that counts as linear;
    ''' it also serves as the bisection stopping width and the tightness test for enclosure
    ''' constraints.
    ''' </summary>
    Public LinTolerance As Double
    ''' <summary>
    ''' Wider band: differences beyond LinTolerance but within this value are tallied as almost
    ''' linear, and differences beyond it as nonlinear.
    ''' </summary>
    Public ALTolerance As Double

    ''' <summary>
    ''' Number of limits in use in each histogram table; the Limits arrays below hold the boundaries
    ''' handed to Histogram.SetupHistogram.
    ''' </summary>
    Public ShapeHistCellsUsed As Integer
    Public LineHistCellsUsed As Integer
    Public SlopeHistCellsUsed As Integer
    Public funcvalHistCellsUsed As Integer
    Public ShapeHistLimits(c_ShapeMaxCells) As Double
    Public SlopeHistLimits(c_MaxCells) As Double
    Public FuncvalHistLimits(c_MaxCells) As Double
    Public LineHistLimits(c_MaxCells) As Double
    ''' <summary>
    ''' Failure counts for the most recent AnalyseOneFunction run, reset at its start and read
    ''' through GetMathErrors and GetLineErrors.
    ''' </summary>
    Private NumMathErrors As Integer
    Private NumLineErrors As Integer
    ''' <summary>
    ''' Endpoints of the current segment in OneLineVarBnd. Only the analysed function's variables
    ''' are written, so every other entry keeps the zero set when AnalyseOneFunction re-dimensions
    ''' them.
    ''' </summary>
    Private EndLeft() As Double
    Private EndRight() As Double

    ''' <summary>
    ''' Function values at EndLeft and EndRight, kept so interior points can be compared with the
    ''' straight-line interpolation between them.
    ''' </summary>
    Private FuncValLeft As Double
    Private FuncValRight As Double

    Private ograd() As OgradStruct
    Private cgrad() As CgradStruct

    ''' <summary>
    ''' Number of variables in the function being sampled by OneLineVarBnd.
    ''' </summary>
    Private gradcount As Integer

    ''' <summary>
    ''' Set to 1 when the value, line and slope histograms are being filled; the shape histogram is
    ''' filled regardless.
    ''' </summary>
    Private HistogramsActive As Integer
    ''' <summary>
    ''' Step between interior points as a fraction of the segment, 1/(NumPtsPerLine+1).
    ''' </summary>
    Private SegFraction As Double
    ''' <summary>
    ''' Count of interior points evaluated during one AnalyseOneFunction run.
    ''' </summary>
    Private ActualNumPts As Integer
    ''' <summary>
    ''' Setup forms for the three editable histogram tables; OneSlopeHist, OneLineHist and
    ''' OnefuncvalHist below record whether each form has been created, so Close and Dispose are
    ''' only called on existing forms.
    ''' </summary>
    Private funcvalHistSetup As frmHistSetup
    Private LineHistSetup As frmHistSetup
    Private SlopeHistSetup As frmHistSetup

    ''' <summary>
    ''' Histograms created once by InitFuncAnalyse and reinitialised per analysis; FuncanalCleanup
    ''' and the Show methods dereference them.
    ''' </summary>
    Private FuncValueHist As Histogram
    Private LineHist As Histogram
    Private SlopeHist As Histogram
    Private ShapeHist As Histogram

    ''' <summary>
    ''' Effectiveness tallies for the single function in AnalyseOneFunction: Sat and NotSat for
    ''' inequality constraints, EQ, LT and GT for equality constraints, and Other for failed or
    ''' infinite evaluations.
    ''' </summary>
    Private EffSat As Integer
    Private EffNotSat As Integer
    Private EffOther As Integer

    Private EffGT As Integer
    Private EffLT As Integer
    Private EffEQ As Integer
    Private OneSlopeHist As Integer
    Private OneLineHist As Integer
    Private OnefuncvalHist As Integer
    ''' <summary>
    ''' Current search direction, one entry per variable; segment points are Point0 plus a
    ''' multiplier times this vector.
    ''' </summary>
    Private Direction() As Double

    ''' <summary>
    ''' Indices of the functions sampled by AnalyzeOneLineConvex: sampled constraints (Con indices)
    ''' first, then every objective (Obj indices), so a position below NumAnalyzeCons always means a
    ''' constraint.
    ''' </summary>
    Private AnalyzeFunc() As Integer
    ''' <summary>
    ''' NumEnclosureCons is the length of EnclosureCon; NumAnalyzeCons and NumAnalyzeObjs split
    ''' AnalyzeFunc into its constraint part and its objective part.
    ''' </summary>
    Private NumEnclosureCons As Integer
    Private NumAnalyzeCons As Integer
    Private NumAnalyzeObjs As Integer

    Private NumEQAnalyzeCons As Integer
    Private NumNonEQAnalyzeCons As Integer
    ''' <summary>
    ''' Per-position counts, parallel to AnalyzeFunc, of interior points in each deviation band
    ''' during region analysis; failures are kept apart in NumLineErrorsConvex and
    ''' NumMathErrorsConvex.
    ''' </summary>
    Private nlNegCount() As Integer
    Private nlPosCount() As Integer
    Private alPosCount() As Integer
    Private alNegCount() As Integer
    Private linCount() As Integer
    Private NumLineErrorsConvex() As Integer
    Private NumMathErrorsConvex() As Integer

    ''' <summary>
    ''' Per-position slot, parallel to AnalyzeFunc, into the region effectiveness tallies: a
    ''' negative value indexes the equality arrays by its absolute value, a positive value the
    ''' inequality arrays, and 0 means no tally.
    ''' </summary>
    Private EffectivenessIndex() As Integer

    ''' <summary>
    ''' Region-analysis effectiveness tallies indexed by EffectivenessIndex; slot 0 is not handed
    ''' out because GetAnalyzeFuncsList numbers slots from 1.
    ''' </summary>
    Private NumSat() As Integer
    Private NumNotSat() As Integer
    Private NumNonEqualityOther() As Integer
    Private NumEQ() As Integer
    Private NumLT() As Integer
    Private NumGT() As Integer
    Private NumEqualityOther() As Integer

    ''' <summary>
    ''' Redundancy tallies per enclosure position, in EnclosureCon order. GetNewPoints charges two
    ''' redundant counts per chord, then moves one to necessary or weakly redundant for each chord
    ''' end a constraint defines.
    ''' </summary>
    Private NumRedundant() As Integer
    Private NumWeaklyRedundant() As Integer
    Private NumNecessary() As Integer
    Private NumRedOther() As Integer

    ''' <summary>
    ''' The same tallies for variable bounds: indices 0 to n_var-1 are lower bounds and n_var to
    ''' 2·n_var-1 are upper bounds.
    ''' </summary>
    Private VBNumRedundant() As Integer
    Private VBNumWeaklyRedundant() As Integer
    Private VBNumNecessary() As Integer
    Private VBNumRedOther() As Integer

    ''' <summary>
    ''' Enclosure constraints split by whether the current Point0 satisfies them; SwitchLists moves
    ''' entries from ECNotSat to ECSat, and the counts track the lengths of the arrays.
    ''' </summary>
    Private ECSat() As Integer
    Private NumECSat As Integer
    Private ECNotSat() As Integer
    Private NumECNotSat As Integer

    ''' <summary>
    ''' Best log-slack score so far and the point that achieved it; GetNewPoints accepts a new
    ''' midpoint only if it beats this score.
    ''' </summary>
    Private AnalyticCentreMeasure As Double
    Private ACPoint() As Double

    ''' <summary>
    ''' Iteration limit for the feasibility search, read from the frmFeasible dialog in Bootstrap.
    ''' </summary>
    Public NumIterations As Integer

    Public StopAndExit As Boolean
    ''' <summary>
    ''' Samples one random sub-segment of the chord Point1–Point2 that GetNewPoints produced,
    ''' evaluating every function in AnalyzeFunc at both ends and at NumPtsPerLine interior points.
    ''' Interior deviations from linear interpolation go into the per-function band counters,
    ''' constraint values feed EffAccumulateConvex, and objective values feed CheckObjectiveExtreme.
    ''' A function that fails at either end is dropped from the rest of this segment through its
    ''' bsnapped flag.
    ''' </summary>
    Private Sub AnalyzeOneLineConvex()
        ' The local EndRight hides the module-level array of the same name, so OneLineVarBnd's
        ' endpoints are left untouched.
        Dim EndRight(), EndPoint(), LinePoint(), tempval(), tempval2() As Double
        Dim bsnapped() As Boolean
        Dim Discrete() As Boolean
        Dim Lambda As Double
        Dim Gamma, SnappedPoint() As Double
        Dim leftval, funcval, TestVal As Double
        Dim defaultCondition, i, lamct, CheckCon, TempInt As Integer

        Dim NumAnalyzeFuncs As Integer = AnalyzeFunc.Length
        Dim myRetVal As Short
        Dim mySlope As Double

        ' An empty AnalyzeFunc leaves nothing to evaluate.
        If NumAnalyzeFuncs <= 0 Then
            Exit Sub
        End If

        ReDim tempval(NumAnalyzeFuncs - 1)
        ReDim tempval2(NumAnalyzeFuncs - 1)
        ReDim LinePoint(stats.n_var - 1)
        ReDim EndPoint(stats.n_var - 1)
        ReDim EndRight(stats.n_var - 1)
        ' bsnapped marks the functions still usable on this segment; it is cleared on an endpoint
        ' failure so that later points skip that function.
        ReDim bsnapped(NumAnalyzeFuncs - 1)

        For i = 0 To NumAnalyzeFuncs - 1
            bsnapped(i) = True
        Next
        ' Discrete flags the constraints whose effectiveness comes from the point rounded by
        ' SnapPoint instead of the raw point; shape counts always use the raw value.
        ReDim Discrete(NumAnalyzeCons - 1)

        If SnapDiscreteVariables Then
            ReDim SnappedPoint(stats.n_var - 1)

            For CheckCon = 0 To NumAnalyzeCons - 1
                If Con(AnalyzeFunc(CheckCon)).NumBinVars + Con(AnalyzeFunc(CheckCon)).NumIntVars > 0 Then
                    Discrete(CheckCon) = True
                Else
                    Discrete(CheckCon) = False
                End If
            Next
        Else
            For CheckCon = 0 To NumAnalyzeCons - 1
                Discrete(CheckCon) = False
            Next
        End If

        ' Get the next two individual points (End Points).
        Lambda = Rnd()
        Gamma = Rnd()

        ' The sub-segment length is |Lambda − Gamma| times the chord length. A length above 1e10
        ' is charged as a line error to every function, and the segment is abandoned.
        TestVal = 0.0#
        For i = 0 To stats.n_var - 1
            mySlope = (Lambda - Gamma) * (Point1(i) - Point2(i))
            TestVal = TestVal + mySlope * mySlope
        Next
        TestVal = Math.Sqrt(TestVal)
        If TestVal > 10000000000.0# Then
            For i = 0 To NumAnalyzeFuncs - 1
                NumLineErrorsConvex(i) += 1
            Next
            Exit Sub
        End If

        'Get first point
        For i = 0 To stats.n_var - 1
            'find position relative to line between Point1 and Point2
            'For first point, using Lambda
            EndPoint(i) = Point1(i) + Lambda * (Point2(i) - Point1(i))
        Next

        ' The snapped copy is made once per point and reused for every discrete constraint.
        If SnapDiscreteVariables Then
            SnapPoint(EndPoint, SnappedPoint)
        End If

        ' The type code passed to MPrFuncVal is 1 for constraints and 0 for objectives. Because
        ' constraints precede objectives in AnalyzeFunc, it flips once at NumAnalyzeCons, so it
        ' must be reset to 1 before every pass.
        defaultCondition = 1
        For TempInt = 0 To NumAnalyzeFuncs - 1
            If TempInt >= NumAnalyzeCons Then defaultCondition = 0
            myRetVal = MPrFuncVal(leftval, defaultCondition, AnalyzeFunc(TempInt), EndPoint)

            ' MPrFuncVal signals success with a negative return; any non-negative return, or a
            ' magnitude above 1e10, disqualifies the function for this segment.
            If myRetVal >= 0 Or Math.Abs(leftval) > 10000000000.0# Then
                bsnapped(TempInt) = False
                NumLineErrorsConvex(TempInt) += 1
            Else
                ' tempval keeps the raw value at the first end as the left anchor of the
                ' interpolation.
                tempval(TempInt) = leftval

                If TempInt < NumAnalyzeCons Then
                    ' For a discrete constraint the rounded point is evaluated too. Its failure
                    ' counts as a math error and as an 'other' outcome in the matching
                    ' effectiveness slot, and its success is what gets tallied.
                    If Discrete(TempInt) Then
                        myRetVal = MPrFuncVal(leftval, defaultCondition, AnalyzeFunc(TempInt), SnappedPoint)
                        If myRetVal >= 0 Or leftval > 10000000000.0# Then
                            NumMathErrorsConvex(TempInt) += 1
                            Select Case EffectivenessIndex(TempInt)
                                Case Is < 0
                                    NumEqualityOther(Math.Abs(EffectivenessIndex(TempInt))) += 1
                                Case Is > 0
                                    NumNonEqualityOther(EffectivenessIndex(TempInt)) += 1
                            End Select
                        Else
                            EffAccumulateConvex(TempInt, leftval)
                        End If
                    Else
                        EffAccumulateConvex(TempInt, tempval(TempInt))
                    End If
                End If
            End If
        Next

        'For objectives, record the best point so far
        If NumAnalyzeObjs > 0 Then
            ' Objective entries sit after the constraints, so position NumAnalyzeCons + k holds
            ' objective k.
            For TempInt = 0 To NumAnalyzeObjs - 1
                If bsnapped(NumAnalyzeCons + TempInt) Then CheckObjectiveExtreme(AnalyzeFunc(NumAnalyzeCons + TempInt), tempval(NumAnalyzeCons + TempInt), EndPoint)
            Next
        End If

        'Get the next point.
        For i = 0 To stats.n_var - 1
            'find position relative to line between Point1 and Point2
            'For second point, use Gamma
            EndRight(i) = Point1(i) + Gamma * (Point2(i) - Point1(i))
        Next

        If SnapDiscreteVariables Then
            SnapPoint(EndRight, SnappedPoint)
        End If

        ' At the second end, functions already dropped at the first end are skipped, and tempval2
        ' becomes the right anchor.
        defaultCondition = 1
        For TempInt = 0 To NumAnalyzeFuncs - 1
            If bsnapped(TempInt) Then

                If TempInt >= NumAnalyzeCons Then defaultCondition = 0
                myRetVal = MPrFuncVal(leftval, defaultCondition, AnalyzeFunc(TempInt), EndRight)
                If myRetVal >= 0 Or Math.Abs(leftval) > 10000000000.0# Then
                    bsnapped(TempInt) = False
                    NumLineErrorsConvex(TempInt) += 1
                Else
                    tempval2(TempInt) = leftval

                    If TempInt < NumAnalyzeCons Then
                        If Discrete(TempInt) Then
                            myRetVal = MPrFuncVal(leftval, defaultCondition, AnalyzeFunc(TempInt), SnappedPoint)
                            If myRetVal >= 0 Or leftval > 10000000000.0# Then
                                NumMathErrorsConvex(TempInt) += 1
                                Select Case EffectivenessIndex(TempInt)
                                    Case Is < 0
                                        NumEqualityOther(Math.Abs(EffectivenessIndex(TempInt))) += 1
                                    Case Is > 0
                                        NumNonEqualityOther(EffectivenessIndex(TempInt)) += 1
                                End Select
                            Else
                                EffAccumulateConvex(TempInt, leftval)
                            End If
                        Else
                            EffAccumulateConvex(TempInt, tempval2(TempInt))
                        End If
                    End If
                End If
            End If
        Next

        If NumAnalyzeObjs > 0 Then
            For TempInt = 0 To NumAnalyzeObjs - 1
                If bsnapped(NumAnalyzeCons + TempInt) Then CheckObjectiveExtreme(AnalyzeFunc(NumAnalyzeCons + TempInt), tempval2(NumAnalyzeCons + TempInt), EndRight)
            Next
        End If

        '
        ' The line between endpoint one and two is now known
        '
        ' Get the points on the line segment to test for linearity
        Lambda = 1.0# / (NumPtsPerLine + 1)
        ' Interior points go at fractions lamct/(NumPtsPerLine+1) of the way from EndPoint to
        ' EndRight; with three points these are 0.25, 0.5 and 0.75.
        For lamct = 1 To NumPtsPerLine
            Gamma = Lambda * lamct
            For i = 0 To stats.n_var - 1
                'Find position relative to line between left and right endpoints
                LinePoint(i) = EndPoint(i) + Gamma * (EndRight(i) - EndPoint(i))
            Next

            If SnapDiscreteVariables Then SnapPoint(LinePoint, SnappedPoint)

            defaultCondition = 1
            For TempInt = 0 To NumAnalyzeFuncs - 1
                If bsnapped(TempInt) Then
                    If TempInt >= NumAnalyzeCons Then defaultCondition = 0
                    myRetVal = MPrFuncVal(funcval, defaultCondition, AnalyzeFunc(TempInt), LinePoint)
                    If myRetVal >= 0 Or funcval > 10000000000.0# Then
                        NumMathErrorsConvex(TempInt) += 1
                        ' For discrete constraints the effectiveness tally comes only from the
                        ' snapped evaluation, which is skipped after a raw failure, so only
                        ' non-discrete constraints add an 'other' outcome here.
                        If TempInt < NumAnalyzeCons AndAlso Not Discrete(TempInt) Then
                            Select Case EffectivenessIndex(TempInt)
                                Case Is < 0
                                    NumEqualityOther(Math.Abs(EffectivenessIndex(TempInt))) += 1
                                Case Is > 0
                                    NumNonEqualityOther(EffectivenessIndex(TempInt)) += 1
                            End Select
                        End If
                    Else
                        ' Chord value minus actual value at this point; a positive result means
                        ' the function lies below the chord. Example: ends 0 and 4 with a midpoint
                        ' value of 1 give 2 − 1 = 1, which exceeds the default ALTolerance of 0.1
                        ' and counts as nlPos.
                        TestVal = tempval(TempInt) + Lambda * lamct * (tempval2(TempInt) - tempval(TempInt)) - funcval

                        ' With the defaults 0.0001 and 0.1 the bands are: below −0.1 nlNeg, −0.1
                        ' to −0.0001 alNeg, within ±0.0001 lin, up to 0.1 alPos, and above that
                        ' nlPos. DeduceFunctionShape reads these counts.
                        If TestVal < -ALTolerance Then
                            nlNegCount(TempInt) += 1
                        ElseIf TestVal < -LinTolerance Then
                            alNegCount(TempInt) += 1
                        ElseIf TestVal <= LinTolerance Then
                            linCount(TempInt) += 1
                        ElseIf TestVal <= ALTolerance Then
                            alPosCount(TempInt) += 1
                        Else
                            nlPosCount(TempInt) += 1
                        End If

                        ' Objectives only track the best value seen; constraints go on to the
                        ' effectiveness tallies.
                        If TempInt >= NumAnalyzeCons Then
                            CheckObjectiveExtreme(AnalyzeFunc(TempInt), funcval, LinePoint)
                        Else
                            If Discrete(TempInt) Then
                                myRetVal = MPrFuncVal(leftval, defaultCondition, AnalyzeFunc(TempInt), SnappedPoint)
                                If myRetVal >= 0 Or leftval > 10000000000.0# Then
                                    NumMathErrorsConvex(TempInt) += 1
                                    Select Case EffectivenessIndex(TempInt)
                                        Case Is < 0
                                            NumEqualityOther(Math.Abs(EffectivenessIndex(TempInt))) += 1
                                        Case Is > 0
                                            NumNonEqualityOther(EffectivenessIndex(TempInt)) += 1
                                    End Select
                                Else
                                    EffAccumulateConvex(TempInt, leftval)
                                End If
                            Else
                                EffAccumulateConvex(TempInt, funcval)
                            End If
                        End If
                    End If
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Runs the bound-box analysis for whichever constraint or objective is selected in its sort
    ''' table, with the value, line and slope histograms enabled. Any other FuncType, or a negative
    ''' selection, returns without analysing.
    ''' </summary>
    Public Sub AnalyzeSelectedFunction(ByRef FuncType As Short)
        Dim ConstraintNum As Integer
        Dim CurForm As System.Windows.Forms.Form
        Dim myRetVal As Short

        ' The histograms' open windows are closed first because AnalyseOneFunction reinitialises
        ' those histograms.
        FuncanalCleanup()

        ' Get current constraint or objective number from the sort table
        ' (Global variable GlobalCurrentConstraint or GlobalCurrentObjective set when the user clicks on a cell.)
        If FuncType = c_constraint Then
            ConstraintNum = GlobalCurrentConstraint
            CurForm = frmSortConstraints.DefInstance
        ElseIf FuncType = c_objective Then
            ConstraintNum = GlobalCurrentObjective
            CurForm = frmSortObjectives.DefInstance
        Else
            Exit Sub
        End If

        If ConstraintNum < 0 Then Exit Sub

        'Create the appropriate histogram
        CurForm.Cursor = Cursors.WaitCursor
        ' HistAc 1 fills the function value, line and slope histograms as well as the shape
        ' histogram; a negative result returns before the cursor is reset.
        myRetVal = AnalyseOneFunction(FuncType, ConstraintNum, 1)
        If myRetVal < 0 Then Exit Sub
        CurForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs AnalyseOneFunction without the extra histograms on every objective and then on every
    ''' constraint, driving a progress bar and writing one trace line per function when tracing is
    ''' on. AnalyzeAllRunning and the main form's model-loading controls are switched for the run
    ''' and restored by the closing steps.
    ''' </summary>
    Public Sub AnalyzeAll()
        Dim i As Integer
        Dim ProgressMax As Integer
        Dim AnalyzeType As Short
        Dim AnalyzeHist As Integer
        Dim myretval As Short
        Dim temp As String

        AnalyzeAllRunning = True

        frmMain.DefInstance.DisableGettingAModel()
        FuncanalCleanup()

        'Reset effectiveness strings and math errors label
        With frmHistogramChoice.DefInstance
            ' The histogram choice form's labels are blanked and the form is hidden before the
            ' batch run.
            .lblConOrObj.Text = ""
            .lblFunctionName.Text = ""
            .lblLineErrors.Text = "0"
            .lblNumMathErrors.Text = "0"
            .Hide()
        End With

        frmProgress.DefInstance.Show()

        frmProgress.DefInstance.Text = "Progress: Analysis within Variable Bounds"
        frmProgress.DefInstance.progRegionAnalysis.Minimum = 0
        ' One progress step per function: objectives first, then constraints.
        frmProgress.DefInstance.progRegionAnalysis.Maximum = stats.n_obj + stats.n_con
        ProgressMax = 0
        frmProgress.DefInstance.BringToFront()

        If TraceOn = 1 Then
            temp = ""
            TraceString(temp)
            temp = "Summary of ANALYZE ALL results:"
            TraceString(temp)
            temp = ""
            TraceString(temp)
            temp = "  Objectives:"
            TraceString(temp)
            temp = "  ==========="
            TraceString(temp)
            temp = "  fcn no. | fcn name | emp. shape | empirical optimum effect"
            TraceString(temp)
            temp = ""
            TraceString(temp)
        End If
        'For each objective...
        For i = 0 To stats.n_obj - 1
            ProgressMax = ProgressMax + 1
            frmProgress.DefInstance.progRegionAnalysis.Value = ProgressMax
            ' DoEvents lets the progress form process clicks, so StopNow can be set between
            ' functions.
            System.Windows.Forms.Application.DoEvents()
            If frmProgress.DefInstance.StopNow = True Then Exit For
            AnalyzeType = c_objective
            ' AnalyzeHist 0 skips the value, line and slope histograms; only the shape histogram
            ' and the Deduce results are produced.
            AnalyzeHist = 0
            myretval = AnalyseOneFunction(AnalyzeType, i, AnalyzeHist)
            ' A negative result returns at once, without the closing steps after the loops.
            If myretval < 0 Then Exit Sub

            If TraceOn = 1 Then
                temp = "  " & i & " | " & Obj(i).name & " | " & StringFromConst(Obj(i).EmpShape) & " | " & StringFromConst(Obj(i).RegShape)
                TraceString(temp)
            End If

        Next
        If TraceOn = 1 Then
            temp = ""
            TraceString(temp)
            temp = "  Constraints:"
            TraceString(temp)
            temp = "  ============"
            TraceString(temp)
            temp = "  fcn no. | fcn name | emp. shape | emp. reg. effect | effectiveness"
            TraceString(temp)
            temp = ""
            TraceString(temp)
        End If

        For i = 0 To stats.n_con - 1
            ProgressMax = ProgressMax + 1
            frmProgress.DefInstance.progRegionAnalysis.Value = ProgressMax
            System.Windows.Forms.Application.DoEvents()
            If frmProgress.DefInstance.StopNow = True Then Exit For
            AnalyzeType = c_constraint
            AnalyzeHist = 0
            myretval = AnalyseOneFunction(AnalyzeType, i, AnalyzeHist)
            ' Exit For here still runs the closing steps below.
            If myretval < 0 Then Exit For

            If TraceOn = 1 Then
                temp = "  " & i & " | " & Con(i).name & " | " & StringFromConst(Con(i).EmpShape) & " | " & StringFromConst(Con(i).RegShape) & " | " & Con(i).Effectiveness
                TraceString(temp)
            End If
        Next

        ' StopNow is set True before the form closes, in the same closing order that
        ' RegionAnalysis uses.
        frmProgress.DefInstance.StopNow = True

        frmProgress.DefInstance.Close()
        frmMain.DefInstance.EnableStartAmpl()
        frmMain.DefInstance.EnableGettingAModel()
        AnalyzeAllRunning = False
    End Sub
    ''' <summary>
    ''' Searches for a Point0 that satisfies every enclosure constraint and reports the outcome in
    ''' Status. It uses −1 for a cancelled dialog or an unreadable iteration count, 0 if no
    ''' enclosure constraint could be satisfied, 1 if only some could, and 2 if all hold. After a
    ''' consensus phase with parameters from the frmFeasible dialog, it repeatedly draws lines
    ''' through Point0 over the enclosure variables and clips them where a satisfied constraint or
    ''' variable bound would break. It then samples points on the clipped segment, keeping any point
    ''' that satisfies more constraints.
    ''' </summary>
    Private Sub Bootstrap(ByRef Status As Short)
        'Need to find the bounds on the limited line segments

        Dim LineDirection As Double
        Dim IntPoint(stats.n_var - 1) As Double
        Dim Breakout, BoundLimited() As Boolean
        Dim HitFirst, HitSecond As Integer
        Dim HitFirstType, HitSecondType As Short
        Dim HitFirstBound() As Short
        Dim PointsSat() As Integer
        Dim FirstCons(), SecondCons(), TempCons() As Integer
        Dim NumSat, tempvarnum, tempvarbndtype, lamct, varctr, i, j, k, m As Integer
        Dim ctr, ctrct, tempcounter, templbnd, htctr, htctr2, TempNumSat As Integer
        Dim mult1, mult2, tempmult As Double
        Dim TempLimit, TempLimit2, TempLimitBack As Double
        Dim mybrkout As Boolean
        Dim mynumECNOTsAT As Integer

        mynumECNOTsAT = EnclosureCon.Length
        ' Status stays −1 on every early exit before a search result is known.
        Status = -1

        'Reset ECSat and ECNotSat lists in case user changes enclosure
        ECSat = Nothing
        ' Every enclosure constraint starts in the not-satisfied list; SwitchLists promotes them
        ' as points are found.
        ReDim ECNotSat(mynumECNOTsAT - 1)
        NumECNotSat = mynumECNOTsAT
        For i = 0 To mynumECNOTsAT - 1
            ECNotSat(i) = EnclosureCon(i)
        Next

        NumECSat = 0

        'Local array BoundLimited() keeps track of which constraints are
        'in the enclosure set
        ReDim BoundLimited(stats.n_con - 1)
        ' BoundLimited marks, over all constraints, those in the enclosure set, for
        ' ConstraintConsensusMethod.
        For i = 0 To stats.n_con - 1
            BoundLimited(i) = False
        Next
        For i = 0 To mynumECNOTsAT - 1
            BoundLimited(EnclosureCon(i)) = True
        Next
        ' The dialog is shown modelessly and polled with DoEvents until it sets Done.
        frmFeasible.DefInstance.Show()
        frmFeasible.DefInstance.Done = False
        frmFeasible.DefInstance.CalledFrom = "Bootstrap"
        frmFeasible.DefInstance.lblProgress.Text = "Set parameters to search for an initial feasible point for the convex enclosure."
        frmFeasible.DefInstance.txtNumPoints.Text = "100"
        frmFeasible.DefInstance.lblProgress.Refresh()

        Do While frmFeasible.DefInstance.Done = False
            System.Windows.Forms.Application.DoEvents()
        Loop

        ' A non-empty CalledFrom after the dialog finishes is treated as a cancel, leaving Status
        ' at −1.
        If frmFeasible.DefInstance.CalledFrom <> "" Then Exit Sub

        ' txtNumPoints must hold an integer within Short range; otherwise Status stays -1.
        Dim tempIter As Short
        If Not Short.TryParse(frmFeasible.DefInstance.txtNumPoints.Text, tempIter) Then
            frmFeasible.DefInstance.Hide()
            Exit Sub
        End If
        NumIterations = tempIter
        Breakout = False
        ' Each iteration starts ConstraintConsensusMethod from a uniform random point in the
        ' current variable bounds; varctr equals stats.n_var after the inner loop when it is
        ' passed.
        For m = 0 To NumIterations - 1
            frmFeasible.DefInstance.lblProgress.Text = _
                "On iteration " & m & " of " & frmFeasible.DefInstance.txtNumPoints.Text _
                & " maximum."
            frmFeasible.DefInstance.lblProgress.Refresh()
            System.Windows.Forms.Application.DoEvents()

            'get the point
            For varctr = 0 To stats.n_var - 1
                Point0(varctr) = Varb(varctr).CurBound.lwr + Rnd() * (Varb(varctr).CurBound.upr - Varb(varctr).CurBound.lwr)
            Next
            Call ConstraintConsensusMethod(Point0, BoundLimited, Breakout, varctr)
            ' Breakout, a stop request on the progress form, or the other module's StopAndExit
            ' flag ends the consensus phase early.
            If Breakout Or frmProgress.DefInstance.StopNow Or modBoxApproxFeasRegion.StopAndExit Then Exit For
        Next m


        frmFeasible.DefInstance.Hide()
        BoundLimited = Nothing
        frmSortConstraints.DefInstance.Cursor = Cursors.WaitCursor
        ' SwitchLists sorts the enclosure constraints by whether the final consensus point
        ' satisfies them.
        Call SwitchLists(Point0)

        'If NumECSat is 0 then the only way to change its value is using ECNotSat constraints

        If NumECSat > 0 Then
        Else
            'Now try to start from random points
            'until some enclosure constraint is satisfied
            For m = 0 To NumLineSeg * NumPtsPerLine
                For k = 0 To stats.n_var - 1
                    Point0(k) = Varb(k).CurBound.lwr + Rnd() * (Varb(k).CurBound.upr - Varb(k).CurBound.lwr)
                Next
                Call SwitchLists(Point0)

                ' After at most NumLineSeg × NumPtsPerLine + 1 random box points (1501 with the
                ' defaults), the search stops at the first point that satisfies any enclosure
                ' constraint.
                If NumECSat > 0 Then Exit For
            Next

            If NumECSat = 0 Then
                Status = 0
                Exit Sub
            End If
        End If

        ' Point1 and Point2 are re-dimensioned here so the clipping loop below can write the
        ' segment ends.
        ReDim Point1(stats.n_var - 1)
        ReDim Point2(stats.n_var - 1)
        If NumECSat = mynumECNOTsAT Then
            ' All enclosure constraints are satisfied.  Point0 is good enough.
            Status = 2
            Exit Sub
        End If

        'Collect the variables that appear in the enclosure constraints
        If NumECSat > 0 Then

            ' IntPoint is borrowed as a marker array: a 1 flags every variable that appears in any
            ' enclosure constraint, and PointsSat then lists those variables so that directions
            ' only move them.
            For k = 0 To mynumECNOTsAT - 1
                For j = 0 To Con(EnclosureCon(k)).NumVars - 1
                    IntPoint(Con(EnclosureCon(k)).VarNum(j)) = 1.0#
                Next
            Next
            tempcounter = 0
            For k = 0 To stats.n_var - 1
                If IntPoint(k) > 0 Then
                    ReDim Preserve PointsSat(tempcounter)
                    PointsSat(tempcounter) = k
                    tempcounter = tempcounter + 1
                End If
            Next
        End If

' Jumping back here restarts the For counter, so every gain in satisfied constraints renews the
' budget of NumLineSeg lines. The jumps are bounded because SwitchLists only ever raises NumECSat,
' at most once per enclosure constraint.
retry_1:
        For NumSat = 1 To NumLineSeg

            ReDim HitFirstBound(NumECSat - 1)
            ' Direction is random over the PointsSat variables only, scaled by each variable's
            ' range; all other components are zero.
            Call GetLimitedDirection(PointsSat, tempcounter)

            'find first hitting bound as variable increases
            TempLimit = 10000000000.0#
            ' Forward step to the nearest variable bound: each moving variable allows (bound −
            ' x)/d, and the smallest value wins. Example: x = 2, upper bound 5 and d = 0.5 give 6,
            ' while x = 1, lower bound 0 and d = −0.25 give 4, so TempLimit is 4. Components
            ' smaller than LinTolerance count as never reaching a bound.
            For varctr = 0 To tempcounter - 1
                tempvarnum = PointsSat(varctr)
                LineDirection = Direction(tempvarnum)
                If Math.Abs(LineDirection) < LinTolerance Then
                    TempLimit2 = 10000000000.0#
                    If LineDirection >= 0 Then
                        tempvarbndtype = 1
                    Else
                        tempvarbndtype = 0
                    End If
                Else
                    If LineDirection > 0 Then
                        TempLimit2 = (Varb(tempvarnum).CurBound.upr - Point0(tempvarnum)) / LineDirection
                        tempvarbndtype = 1
                    ElseIf LineDirection < 0 Then
                        TempLimit2 = (Varb(tempvarnum).CurBound.lwr - Point0(tempvarnum)) / LineDirection
                        tempvarbndtype = 0
                    End If
                End If
                If TempLimit2 < TempLimit Then
                    TempLimit = TempLimit2
                    HitFirst = tempvarnum
                    HitFirstType = CShort(tempvarbndtype)
                End If
            Next

            'find second hitting bound as variable decreases
            TempLimitBack = 10000000000.0#

            ' The same search runs along −Direction; the result is negated afterwards, so
            ' TempLimitBack is a non-positive multiplier along Direction.
            For varctr = 0 To tempcounter - 1
                tempvarnum = PointsSat(varctr)
                LineDirection = -Direction(tempvarnum)
                If Math.Abs(LineDirection) < LinTolerance Then
                    TempLimit2 = 10000000000.0#

                    If LineDirection >= 0 Then
                        tempvarbndtype = 0
                    Else
                        tempvarbndtype = 1
                    End If
                Else
                    If LineDirection > 0 Then
                        TempLimit2 = (Varb(tempvarnum).CurBound.upr - Point0(tempvarnum)) / LineDirection
                        tempvarbndtype = 1
                    ElseIf LineDirection < 0 Then
                        TempLimit2 = (Varb(tempvarnum).CurBound.lwr - Point0(tempvarnum)) / LineDirection
                        tempvarbndtype = 0
                    End If
                End If
                If TempLimit2 < TempLimitBack Then
                    TempLimitBack = TempLimit2
                    HitSecond = tempvarnum
                    HitSecondType = CShort(tempvarbndtype)
                End If
            Next
            TempLimitBack = -TempLimitBack

            For i = 0 To stats.n_var - 1
                IntPoint(i) = Point0(i) + TempLimit * Direction(i)
            Next

            ' Each satisfied constraint is coded by where it breaks: 1 at the forward bound point,
            ' 2 at the backward one, 3 at both, and 0 if it holds at both ends.
            For i = 0 To NumECSat - 1
                HitFirstBound(i) = 0
                If EnclosureConSatisfied(ECSat(i), IntPoint, mybrkout) = False Then
                    HitFirstBound(i) = HitFirstBound(i) + 1
                End If
            Next

            For i = 0 To stats.n_var - 1
                IntPoint(i) = Point0(i) + TempLimitBack * Direction(i)
            Next

            For i = 0 To NumECSat - 1
                If EnclosureConSatisfied(ECSat(i), IntPoint, mybrkout) = False Then
                    HitFirstBound(i) = HitFirstBound(i) + 2
                End If
            Next

            ' FirstCons and SecondCons collect the positions in ECSat of the constraints broken at
            ' the forward end and at the backward end.
            Erase FirstCons
            Erase SecondCons

            htctr = 0
            htctr2 = 0
            For i = 0 To NumECSat - 1
                Select Case HitFirstBound(i)
                    Case 0
                        'This enclosure constraint not binding
                    Case 1
                        ReDim Preserve FirstCons(htctr)
                        FirstCons(htctr) = i
                        htctr = htctr + 1
                    Case 2
                        ReDim Preserve SecondCons(htctr2)
                        SecondCons(htctr2) = i
                        htctr2 = htctr2 + 1
                    Case 3
                        ReDim Preserve FirstCons(htctr)
                        FirstCons(htctr) = i
                        htctr = htctr + 1
                        ReDim Preserve SecondCons(htctr2)
                        SecondCons(htctr2) = i
                        htctr2 = htctr2 + 1
                End Select
            Next
            Erase HitFirstBound

            ' No satisfied constraint breaks at the forward end, so Point1 is the variable-bound
            ' point.
            If htctr = 0 Then
                'Special case: the line hits a variable bound first
                For ctrct = 0 To stats.n_var - 1
                    Point1(ctrct) = Point0(ctrct) + TempLimit * Direction(ctrct)
                Next
            Else
                'Normal case: need to find limiting constraint
                mult2 = TempLimit
                mult1 = 0.0#
                tempmult = (mult1 + mult2) / 2.0#

                ' With several candidates, bisection on the multiplier keeps only those still
                ' broken at the midpoint. Example: candidates A and B on [0, 8]; at 4 only B is
                ' broken, so B alone remains and the loop stops, leaving GetHitPointMult to refine
                ' between 0 and 8 starting from 4. Had neither been broken, the search would move
                ' up to [4, 8].
                TempNumSat = FirstCons.Length
                If TempNumSat > 1 Then
                    Do
                        If TempNumSat = 1 Then Exit Do
                        If Math.Abs(mult2 - mult1) < LinTolerance Then Exit Do

                        For i = 0 To stats.n_var - 1
                            IntPoint(i) = Point0(i) + tempmult * Direction(i)
                        Next

                        ctr = 0
                        ReDim TempCons(TempNumSat - 1)
                        For k = 0 To TempNumSat - 1
                            templbnd = FirstCons(k)
                            If EnclosureConSatisfied(ECSat(templbnd), IntPoint, mybrkout) = False Then
                                'This constraint not satisfied at tempmult
                                TempCons(ctr) = templbnd
                                ctr = ctr + 1
                            End If
                        Next
                        If ctr = 0 Then
                            'none of the enclosure constraints of interest are violated
                            'move mult1
                            mult1 = tempmult
                            tempmult = (tempmult + mult2) / 2.0#
                        Else
                            'at least one constraint is violated,
                            'move mult2
                            TempNumSat = ctr
                            ReDim FirstCons(TempNumSat - 1)
                            For k = 0 To TempNumSat - 1
                                FirstCons(k) = TempCons(k)
                            Next

                            If TempNumSat = 1 Then Exit Do
                            mult2 = tempmult
                            tempmult = (mult1 + mult2) / 2.0#

                        End If
                    Loop
                End If
                ' GetHitPointMult updates mult1, tempmult and mult2 by reference; on its normal
                ' exits the final tempmult places Point1 where the chosen constraint still holds,
                ' close to its boundary.
                Call GetHitPointMult(ECSat(FirstCons(0)), mult1, tempmult, mult2)

                For ctrct = 0 To stats.n_var - 1
                    Point1(ctrct) = Point0(ctrct) + tempmult * Direction(ctrct)
                Next
            End If

            ' The backward end repeats the search with negative multipliers between TempLimitBack
            ' and 0.
            If htctr2 = 0 Then
                For ctrct = 0 To stats.n_var - 1
                    Point2(ctrct) = Point0(ctrct) + TempLimitBack * Direction(ctrct)
                Next
            Else
                'find hitpoint of second constraint
                mult2 = TempLimitBack
                mult1 = 0.0#
                tempmult = (mult1 + mult2) / 2.0#
                TempNumSat = SecondCons.Length
                If TempNumSat > 1 Then
                    Do
                        If TempNumSat = 1 Then Exit Do
                        If Math.Abs(mult2 - mult1) < LinTolerance Then Exit Do

                        For i = 0 To stats.n_var - 1
                            IntPoint(i) = Point0(i) + tempmult * Direction(i)
                        Next

                        ctr = 0
                        ReDim TempCons(TempNumSat - 1)
                        For k = 0 To TempNumSat - 1
                            templbnd = SecondCons(k)
                            If EnclosureConSatisfied(ECSat(templbnd), IntPoint, mybrkout) = False Then
                                'This constraint not satisfied at tempmult
                                TempCons(ctr) = templbnd
                                ctr = ctr + 1
                            End If
                        Next
                        If ctr = 0 Then
                            'none of the enclosure constraints of interest are violated
                            'move mult1
                            mult1 = tempmult
                            tempmult = (tempmult + mult2) / 2.0#
                        Else
                            'at least one constraint is violated,
                            'move mult2
                            TempNumSat = ctr
                            ReDim SecondCons(TempNumSat - 1)

                            For k = 0 To TempNumSat - 1
                                SecondCons(k) = TempCons(k)
                            Next

                            If TempNumSat = 1 Then Exit Do
                            mult2 = tempmult
                            tempmult = (mult1 + mult2) / 2.0#
                        End If
                    Loop
                End If
                Call GetHitPointMult(ECSat(SecondCons(0)), mult1, tempmult, mult2)
                For ctrct = 0 To stats.n_var - 1
                    Point2(ctrct) = Point0(ctrct) + tempmult * Direction(ctrct)
                Next
            End If

            'Take NumPtsPerLine random points on Point1 to Point2

            For lamct = 1 To NumPtsPerLine
                ' Each trial point is a uniform random position on the clipped segment from Point1
                ' to Point2.
                mult1 = Rnd()
                For i = 0 To stats.n_var - 1
                    Point0(i) = Point1(i) + mult1 * (Point2(i) - Point1(i))
                Next
                ' ctr keeps the satisfied count from before the trial, so any gain can be detected
                ' after SwitchLists.
                ctr = NumECSat
                Call SwitchLists(Point0)
                If NumECSat = mynumECNOTsAT Then
                    Status = 2
                    Exit Sub
                End If
                'If made progress in satisfying the constraints, then retry
                If NumECSat > ctr Then GoTo retry_1
            Next

            'No luck in finding a better point, take middle of Point1 and Point2
            For i = 0 To stats.n_var - 1
                Point0(i) = Point1(i) + 0.5 * (Point2(i) - Point1(i))
            Next
        Next

        'Not all enclosure constraints could be satisfied
        Status = 1
    End Sub

    ''' <summary>
    ''' Keeps the best objective value seen in the objective's Effectiveness string and copies the
    ''' point into each variable's ObjBestPoint slot for that objective. Maximisation keeps strictly
    ''' larger values and every other sense strictly smaller ones, so the first of several equal
    ''' best values is kept. Callers seed the string with ±c_PlusInfinity so that a finite first
    ''' value replaces it.
    ''' </summary>
    Private Sub CheckObjectiveExtreme(ByRef ObjNum As Integer, ByRef ObjVal As Double, ByRef Point As Double())
        Dim tempctr As Integer
        ' Indices outside the objective range return without any change.
        If ObjNum < 0 Or ObjNum > stats.n_obj - 1 Then Exit Sub  ' Extra check

        If Obj(ObjNum).BoundType = c_MaxProblem Then
            If ObjVal > CDbl(Obj(ObjNum).Effectiveness) Then
                Obj(ObjNum).Effectiveness = CStr(ObjVal)
                For tempctr = 0 To stats.n_var - 1
                    Varb(tempctr).ObjBestPoint(ObjNum) = Point(tempctr)
                Next
            End If
        Else
            If ObjVal < CDbl(Obj(ObjNum).Effectiveness) Then
                Obj(ObjNum).Effectiveness = CStr(ObjVal)
                For tempctr = 0 To stats.n_var - 1
                    Varb(tempctr).ObjBestPoint(ObjNum) = Point(tempctr)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns effectiveness tallies into a display string. For inequality constraints it is the
    ''' fraction of points violating the bounds: 60 satisfied, 40 not and 5 failed give 5/105 ≈
    ''' 0.048, below 0.15, so the result is "0.4000". Too few valid points gives "Too many errors",
    ''' and too many failures gives "Error fraction too large".
    ''' </summary>
    Private Function DeduceEffectiveness( _
        ByRef ConBoundType As Short, ByRef NumSat As Integer, _
        ByRef NumNotSat As Integer, ByRef numOther As Integer, ByRef NumEQ As Integer, _
        ByRef NumLT As Integer, ByRef NumGT As Integer) As String
        'This function is valid for all function types, via different calls...
        Dim TotalNum As Integer
        If ConBoundType <> c_EqualityConstraint Then
            ' The point-count check runs first, so the error-fraction division never has a zero
            ' denominator.
            If NumSat + NumNotSat > c_MinPointsNeeded Then
                If numOther / (NumSat + NumNotSat + numOther) < c_FractionMathErrAllowed Then
                    DeduceEffectiveness = VB6.Format(NumNotSat / (NumSat + NumNotSat), "0.0000")
                Else
                    DeduceEffectiveness = "Error fraction too large"
                End If
            Else
                DeduceEffectiveness = "Too many errors"
            End If
        ElseIf NumLT + NumEQ + NumGT > c_MinPointsNeeded Then
            If numOther / (NumLT + NumEQ + NumGT + numOther) < c_FractionMathErrAllowed Then

                ' If every valid point lies strictly below or strictly above the equality band,
                ' the result is "1.0000". Otherwise the shares of the three outcomes are listed;
                ' for example 10 LT, 20 EQ and 20 GT give LT:0.2000 EQ:0.4000 GT:0.4000.
                If NumLT + NumEQ = 0 Or NumGT + NumEQ = 0 Then
                    DeduceEffectiveness = "1.0000"
                Else
                    TotalNum = NumLT + NumEQ + NumGT
                    DeduceEffectiveness = "Possible. LT:" & VB6.Format(NumLT / TotalNum, "0.0000") & "  EQ:" & VB6.Format(NumEQ / TotalNum, "0.0000") & "  GT:" & VB6.Format(NumGT / TotalNum, "0.0000")
                End If
            Else
                DeduceEffectiveness = "Error fraction too large"
            End If
        Else
            DeduceEffectiveness = "Too many errors"
        End If
    End Function

    ''' <summary>
    ''' Maps counts of interpolation deviations to a shape code. Positive differences, where the
    ''' chord lies above the function, point to the convex codes; negative differences point to
    ''' concave; large deviations of both signs give nonconvex; only small deviations give the
    ''' linear-family codes. The checks run in order, so too few points and too many failures are
    ''' reported before any shape.
    ''' </summary>
    Private Function DeduceFunctionShape(ByRef nlNegCount As Integer, ByRef nlPosCount As Integer, ByRef alPosCount As Integer, ByRef alNegCount As Integer, ByRef linCount As Integer, ByRef myNumMathErrors As Integer) As Short
        Dim Validcount As Integer
        Validcount = nlNegCount + (nlPosCount + alPosCount + alNegCount + linCount)
        If Validcount < c_MinPointsNeeded Then
            DeduceFunctionShape = c_NotEnoughPoints
        ElseIf myNumMathErrors > ((Validcount + myNumMathErrors) * c_FractionMathErrAllowed) Then
            DeduceFunctionShape = c_TooManyMathErrors
        ElseIf (nlNegCount + alNegCount + alPosCount + nlPosCount) = 0 Then
            DeduceFunctionShape = c_Constant
        ElseIf (nlNegCount + nlPosCount) = 0 Then
            If alNegCount = 0 And alPosCount > 0 Then
                DeduceFunctionShape = c_monincreasing
            ElseIf alNegCount > 0 And alPosCount = 0 Then
                DeduceFunctionShape = c_mondecreasing
            Else
                DeduceFunctionShape = c_AllLinear
            End If
        ElseIf (nlNegCount + alNegCount) = 0 And nlPosCount > 0 Then
            DeduceFunctionShape = c_ConvexNonNeg
        ElseIf nlNegCount = 0 And alNegCount > 0 And nlPosCount > 0 Then
            DeduceFunctionShape = c_ConvexNonPos
        ElseIf (alPosCount + nlPosCount) = 0 And nlNegCount > 0 Then
            DeduceFunctionShape = c_ConcaveNonNeg
        ElseIf nlNegCount > 0 And alPosCount > 0 And nlPosCount = 0 Then
            DeduceFunctionShape = c_ConcaveNonPos
        ElseIf nlNegCount > 0 And nlPosCount > 0 Then
            DeduceFunctionShape = c_NonConvex
        Else
            DeduceFunctionShape = c_NotEnoughPoints
        End If
    End Function
    ''' <summary>
    ''' Translates an objective's empirical shape and sense into an optimum-effect code, returning
    ''' literal codes as they stand. Constant, linear and nonconvex shapes are decided without the
    ''' sense, while monotone and curved shapes depend on whether BoundType is c_MaxProblem.
    ''' </summary>
    Private Function DeduceOptimumEffect(ByRef ObjEmpShape As Short, ByRef ObjSense As Short) As Short
        Select Case ObjEmpShape
            Case c_Constant
                DeduceOptimumEffect = c_alwaysactive
            Case c_monincreasing
                If ObjSense = c_MaxProblem Then
                    DeduceOptimumEffect = c_neveractive
                Else
                    DeduceOptimumEffect = c_alwaysactive
                End If
            Case c_mondecreasing
                If ObjSense = c_MaxProblem Then
                    DeduceOptimumEffect = c_alwaysactive
                Else
                    DeduceOptimumEffect = c_neveractive
                End If
            Case c_AllLinear
                DeduceOptimumEffect = c_neveractive
            Case c_ConvexNonNeg
                If ObjSense = c_MaxProblem Then
                    DeduceOptimumEffect = 36
                Else
                    DeduceOptimumEffect = c_alwaysactive
                End If
            Case c_ConvexNonPos
                If ObjSense = c_MaxProblem Then
                    DeduceOptimumEffect = 36
                Else
                    DeduceOptimumEffect = c_neveractive
                End If
            Case c_ConcaveNonNeg
                If ObjSense = c_MaxProblem Then
                    DeduceOptimumEffect = c_alwaysactive
                Else
                    DeduceOptimumEffect = 36
                End If
            Case c_ConcaveNonPos
                If ObjSense = c_MaxProblem Then
                    DeduceOptimumEffect = c_neveractive
                Else
                    DeduceOptimumEffect = 36
                End If
            Case c_NonConvex
                DeduceOptimumEffect = 36
            Case c_Ignore
                DeduceOptimumEffect = 31
            Case 19
                DeduceOptimumEffect = 32
            Case c_NotEnoughPoints
                DeduceOptimumEffect = c_NotEnoughInfo
            Case c_TooManyMathErrors
                DeduceOptimumEffect = c_TooManyErrors
            Case Else
                DeduceOptimumEffect = c_ErrorDoingAnalysis
        End Select
    End Function
    ''' <summary>
    ''' Classifies an enclosure constraint or variable bound from its chord-end tallies. Any count
    ''' as the sole limit of a chord end makes it necessary, otherwise any shared end makes it
    ''' weakly redundant, and otherwise it is redundant. An all-zero tally reports
    ''' c_NotEnoughPoints, and an 'other' share above 15% reports c_TooManyMathErrors.
    ''' </summary>
    Private Function DeduceRedundancy(ByRef NumNec As Integer, ByRef NumWeak As Integer, ByRef numRed As Integer, ByRef numOther As Integer) As Short
        If NumNec + NumWeak + numRed + numOther <= 0 Then
            DeduceRedundancy = c_NotEnoughPoints
        ElseIf numOther / (NumNec + NumWeak + numRed + numOther) > c_FractionMathErrAllowed Then
            DeduceRedundancy = c_TooManyMathErrors
        ElseIf NumNec > 0 Then
            DeduceRedundancy = c_IsNecessary
        ElseIf NumWeak > 0 Then
            DeduceRedundancy = c_IsWeaklyRedundant
        Else
            DeduceRedundancy = c_IsRedundant
        End If
    End Function
    ''' <summary>
    ''' Translates a constraint's empirical shape and bound type into a region-effect code,
    ''' returning literal codes as they stand. Monotone and curved shapes depend on whether the
    ''' bound type is c_EnclosureUpperLimited or c_EnclosureLowerLimited.
    ''' </summary>
    Private Function DeduceRegionEffect(ByRef EmpFunctionShape As Short, ByRef ConBoundType As Short) As Short
        Select Case EmpFunctionShape
            Case c_Constant
                DeduceRegionEffect = c_DetermineSample
            Case c_monincreasing
                If ConBoundType = c_EnclosureUpperLimited Then
                    DeduceRegionEffect = c_DetermineSample
                Else
                    DeduceRegionEffect = c_NotSignificant
                End If
            Case c_mondecreasing
                If ConBoundType = c_EnclosureLowerLimited Then
                    DeduceRegionEffect = c_DetermineSample
                Else
                    DeduceRegionEffect = c_NotSignificant
                End If
            Case c_AllLinear
                DeduceRegionEffect = c_NotSignificant
            Case c_ConvexNonNeg
                If ConBoundType = c_EnclosureUpperLimited Then
                    DeduceRegionEffect = c_DetermineSample
                Else
                    DeduceRegionEffect = 30
                End If
            Case c_ConvexNonPos
                If ConBoundType = c_EnclosureUpperLimited Then
                    DeduceRegionEffect = c_NotSignificant
                Else
                    DeduceRegionEffect = 30
                End If
            Case c_ConcaveNonNeg
                If ConBoundType = c_EnclosureLowerLimited Then
                    DeduceRegionEffect = c_DetermineSample
                Else
                    DeduceRegionEffect = 30
                End If
            Case c_ConcaveNonPos
                If ConBoundType = c_EnclosureLowerLimited Then
                    DeduceRegionEffect = c_NotSignificant
                Else
                    DeduceRegionEffect = 30
                End If
            Case c_NonConvex
                DeduceRegionEffect = 30
            Case c_Ignore
                DeduceRegionEffect = 31
            Case 19
                DeduceRegionEffect = 32
            Case c_NotEnoughPoints
                DeduceRegionEffect = c_NotEnoughInfo
            Case c_TooManyMathErrors
                DeduceRegionEffect = c_TooManyErrors
            Case Else
                DeduceRegionEffect = c_ErrorDoingAnalysis
        End Select
    End Function
    ''' <summary>
    ''' Adds one constraint value to the region effectiveness tallies through the slot in
    ''' EffectivenessIndex. Equality slots use a LinTolerance band around [L_Bound, U_Bound].
    ''' Inequality slots test the raw bounds, and for c_EnclosureBounded constraints the Sampling
    ''' mode picks which bounds apply. Slot 0 records nothing.
    ''' </summary>
    Private Sub EffAccumulateConvex(ByRef AnalyzeFuncIndex As Integer, ByRef ConVal As Double)
        Dim tempctr, condtr As Integer
        tempctr = EffectivenessIndex(AnalyzeFuncIndex)
        condtr = AnalyzeFunc(AnalyzeFuncIndex)
        'If tempctr < 0 then equality constraint
        Select Case tempctr
            Case 0 'do nothing
            Case Is < 0 'Equality constraint
                tempctr = 0 - tempctr
                ' Example: bounds 5 to 5 with LinTolerance 0.0001 count 5.00005 as EQ, 4.9 as LT
                ' and 5.2 as GT.
                If ConVal >= Con(condtr).L_Bound - LinTolerance And ConVal <= Con(condtr).U_Bound + LinTolerance Then
                    NumEQ(tempctr) += 1
                ElseIf ConVal < Con(condtr).L_Bound Then
                    NumLT(tempctr) += 1
                Else
                    NumGT(tempctr) += 1
                End If
            Case Is > 0 'Non-equality constraint
                ' c_aboveEnclose checks only the lower bound and c_belowEnclose only the upper
                ' bound; a Sampling value outside these three modes adds no tally.
                If Con(condtr).BoundType = c_EnclosureBounded Then
                    Select Case Con(condtr).Sampling
                        Case c_inenclose
                            If ConVal >= Con(condtr).L_Bound And ConVal <= Con(condtr).U_Bound Then
                                NumSat(tempctr) += 1
                            Else
                                NumNotSat(tempctr) += 1
                            End If
                        Case c_aboveEnclose
                            If ConVal >= Con(condtr).L_Bound Then
                                NumSat(tempctr) += 1
                            Else
                                NumNotSat(tempctr) += 1
                            End If
                        Case c_belowEnclose
                            If ConVal <= Con(condtr).U_Bound Then
                                NumSat(tempctr) += 1
                            Else
                                NumNotSat(tempctr) += 1
                            End If
                    End Select
                Else
                    If ConVal >= Con(condtr).L_Bound And ConVal <= Con(condtr).U_Bound Then
                        NumSat(tempctr) += 1
                    Else
                        NumNotSat(tempctr) += 1
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Tests one enclosure constraint at a point against the bounds its Sampling mode uses, and
    ''' sets IsTight when a used bound lies within LinTolerance of the value. A failed evaluation,
    ''' or a Sampling mode outside the three enclosure modes, counts as not satisfied. Example:
    ''' U_Bound 10 and a value of 9.99995 under c_belowEnclose give satisfied and tight.
    ''' </summary>
    Public Function EnclosureConSatisfied(ByRef myCon As Integer, ByRef myPoint() As Double, ByRef IsTight As Boolean) As Boolean
        Dim value As Double
        Dim myretval As Short

        EnclosureConSatisfied = False
        IsTight = False
        ' Type code 1 evaluates the index as a constraint.
        myretval = MPrFuncVal(value, 1, myCon, myPoint)
        If myretval < 0 Then
            Select Case Con(myCon).Sampling
                Case c_inenclose
                    If value >= Con(myCon).L_Bound And value <= Con(myCon).U_Bound Then
                        EnclosureConSatisfied = True
                        If (Math.Abs(value - Con(myCon).L_Bound) < LinTolerance) Or (Math.Abs(Con(myCon).U_Bound - value) < LinTolerance) Then IsTight = True
                    End If
                Case c_aboveEnclose
                    If value >= Con(myCon).L_Bound Then
                        EnclosureConSatisfied = True
                        If Math.Abs(value - Con(myCon).L_Bound) < LinTolerance Then IsTight = True
                    End If
                Case c_belowEnclose
                    If value <= Con(myCon).U_Bound Then
                        EnclosureConSatisfied = True
                        If Math.Abs(Con(myCon).U_Bound - value) < LinTolerance Then IsTight = True
                    End If
            End Select
        End If
    End Function
    ''' <summary>
    ''' Builds AnalyzeFunc, with sampled constraints first and then every objective, and assigns
    ''' effectiveness slots. arrayctr advances only for sampled constraints, so the return value
    ''' is the number of sampled constraints.
    ''' </summary>
    Private Function GetAnalyzeFuncsList() As Integer
        Dim regions, i, arrayctr, EQCtr, NEQCtr As Integer
        'Get the list of functions to analyze, and set the effectiveness pointer
        regions = 0
        ' Effectiveness index 0 means "not tallied", so the tallies are numbered from 1.
        EQCtr = 1
        NEQCtr = 1

        AnalyzeFunc = Nothing
        EffectivenessIndex = Nothing
        arrayctr = 0
        'Add functions to list...
        If stats.n_con > 0 Then
            For i = 0 To stats.n_con - 1
                If Not Con(i).Sampling = c_unsampled Then
                    ReDim Preserve AnalyzeFunc(arrayctr)
                    ReDim Preserve EffectivenessIndex(arrayctr)
                    AnalyzeFunc(arrayctr) = i
                    ' Constraints with Sampling 42 get a slot by bound type and are counted in
                    ' regions. Enclosure constraints in c_inenclose mode get slot 0, and the above
                    ' and below modes get an inequality slot.
                    If Con(i).Sampling = 42 Then
                        regions = regions + 1
                        If Con(i).BoundType = c_EqualityConstraint Then
                            EffectivenessIndex(arrayctr) = -EQCtr
                            EQCtr = EQCtr + 1
                        Else
                            EffectivenessIndex(arrayctr) = NEQCtr
                            NEQCtr = NEQCtr + 1
                        End If
                    Else
                        Select Case Con(i).Sampling
                            Case c_inenclose
                                EffectivenessIndex(arrayctr) = 0
                            Case c_aboveEnclose, c_belowEnclose
                                EffectivenessIndex(arrayctr) = NEQCtr
                                NEQCtr = NEQCtr + 1
                        End Select
                    End If
                    arrayctr = arrayctr + 1
                End If
            Next
        End If

        'NumAnalyzeCons must be set BEFORE adding objectives to count
        GetAnalyzeFuncsList = arrayctr

        If stats.n_obj > 0 Then
            For i = 0 To stats.n_obj - 1
                ReDim Preserve AnalyzeFunc(arrayctr)
                AnalyzeFunc(arrayctr) = i
                arrayctr = arrayctr + 1
            Next
        End If
        If regions = 0 Then
            MsgBox("Warning: there are only enclosure constraints for analysis. Proceeding with redundancy analysis only.", MsgBoxStyle.Exclamation, "MProbe")
        End If

        ' Band and error counters get one entry per AnalyzeFunc position, constraints and
        ' objectives alike.
        ReDim nlNegCount(arrayctr - 1)
        ReDim nlPosCount(arrayctr - 1)
        ReDim alPosCount(arrayctr - 1)
        ReDim alNegCount(arrayctr - 1)
        ReDim linCount(arrayctr - 1)
        ReDim NumLineErrorsConvex(arrayctr - 1)
        ReDim NumMathErrorsConvex(arrayctr - 1)

        ' EQCtr and NEQCtr end one past the last slot handed out, so these arrays cover slots 1 to
        ' that last slot with slot 0 unused. Because both counters start at 1, the arrays exist
        ' even when no slots are given.
        If EQCtr > 0 Then
            ReDim NumEQ(EQCtr - 1)
            ReDim NumLT(EQCtr - 1)
            ReDim NumGT(EQCtr - 1)
            ReDim NumEqualityOther(EQCtr - 1)
        End If
        If NEQCtr > 0 Then
            ReDim NumSat(NEQCtr - 1)
            ReDim NumNotSat(NEQCtr - 1)
            ReDim NumNonEqualityOther(NEQCtr - 1)
        End If
    End Function
    ''' <summary>
    ''' Fills Direction with a random unit vector using the polar method: pairs of uniform points in
    ''' the unit disc become pairs of independent normal values, and normalising a vector of normals
    ''' gives a direction uniform over the sphere. Direction must already hold stats.n_var entries.
    ''' </summary>
    Private Sub GetHSDirection()
        'Create an unbiased direction
        Dim ctr As Integer
        Dim U1, U2, Weight, NormDiag As Double
        ctr = -1
Back1:
        U1 = 2.0# * Rnd() - 1.0#
        U2 = 2.0# * Rnd() - 1.0#
        Weight = U1 * U1 + U2 * U2
        ' Pairs outside the unit disc are rejected and redrawn; for an odd variable count the
        ' second value of the last pair is discarded.
        If Weight < 1 Then
            ' Example: U1 = 0.3 and U2 = 0.4 give Weight 0.25 and a factor of sqrt(−2 ln 0.25 /
            ' 0.25) ≈ 3.33, so the normals are about 1.0 and 1.33.
            Weight = Math.Sqrt(-2 * Math.Log(Weight) / Weight)
            ctr = ctr + 1
            Direction(ctr) = U1 * Weight
            If ctr = stats.n_var - 1 Then
                GoTo alldone
            Else
                ctr = ctr + 1
                Direction(ctr) = U2 * Weight
                If ctr = stats.n_var - 1 Then GoTo alldone
            End If
        End If
        GoTo Back1
alldone:
        NormDiag = 0.0#
        For ctr = 0 To stats.n_var - 1
            NormDiag = NormDiag + Direction(ctr) * Direction(ctr)
        Next
        NormDiag = Math.Sqrt(NormDiag)
        For ctr = 0 To stats.n_var - 1
            Direction(ctr) = Direction(ctr) / NormDiag
        Next
    End Sub
    ''' <summary>
    ''' Draws the same normalised normal vector as GetHSDirection, then stretches each component by
    ''' its variable's range. The result is therefore not unit length, and wide variables move more.
    ''' Direction must already hold stats.n_var entries.
    ''' </summary>
    Private Sub GetHEDirection()
        'Create an unbiased direction
        'Scale variable bounds...
        Dim ctr As Integer
        Dim U1, U2, Weight, NormDiag As Double
        ctr = -1
Back1:
        U1 = 2.0# * Rnd() - 1.0#
        U2 = 2.0# * Rnd() - 1.0#
        Weight = U1 * U1 + U2 * U2
        If Weight < 1 Then
            Weight = Math.Sqrt(-2 * Math.Log(Weight) / Weight)
            ctr = ctr + 1
            Direction(ctr) = U1 * Weight
            If ctr = stats.n_var - 1 Then
                GoTo alldone
            Else
                ctr = ctr + 1
                Direction(ctr) = U2 * Weight
                If ctr = stats.n_var - 1 Then GoTo alldone
            End If
        End If
        GoTo Back1
alldone:
        NormDiag = 0.0#
        For ctr = 0 To stats.n_var - 1
            NormDiag = NormDiag + Math.Pow(Direction(ctr), 2)
        Next
        NormDiag = Math.Sqrt(NormDiag)
        For ctr = 0 To stats.n_var - 1
            Direction(ctr) = Direction(ctr) / NormDiag * (Varb(ctr).CurBound.upr - Varb(ctr).CurBound.lwr)
        Next
    End Sub
    ''' <summary>
    ''' Sets Direction to the difference of two uniform random points in the variable box, so each
    ''' component lies between minus and plus its variable's range; the method re-dimensions
    ''' Direction itself.
    ''' </summary>
    Private Sub GetBoxDirection()
        Dim varctr As Integer
        Dim width As Double
        Dim PointL, PointR As Double
        ReDim Direction(stats.n_var - 1)
        For varctr = 0 To stats.n_var - 1
            width = Varb(varctr).CurBound.upr - Varb(varctr).CurBound.lwr
            PointR = Varb(varctr).CurBound.lwr + Rnd() * width
            PointL = Varb(varctr).CurBound.lwr + Rnd() * width
            Direction(varctr) = PointL - PointR
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds EnclosureCon from every constraint in one of the three enclosure Sampling modes,
    ''' sizes the redundancy tallies to match, and returns the count. With no such constraint it
    ''' warns, returns 0 and leaves the tallies unsized, which RegionAnalysis treats as an abort.
    ''' </summary>
    Public Function GetEnclosure() As Short
        Dim tempcounter, i As Integer

        GetEnclosure = -1
        EnclosureCon = Nothing
        tempcounter = 0
        'fill array EnclosureCon, and keep track of the count of added constraints
        For i = 0 To stats.n_con - 1
            If Con(i).Sampling = c_inenclose Or Con(i).Sampling = c_belowEnclose Or Con(i).Sampling = c_aboveEnclose Then
                ReDim Preserve EnclosureCon(tempcounter)
                EnclosureCon(tempcounter) = i
                tempcounter = tempcounter + 1
            End If
        Next
        GetEnclosure = CShort(tempcounter)
        If tempcounter <= 0 Then
            MsgBox("No convex inequalities in sampling enclosure.  Analysis aborted.", MsgBoxStyle.Exclamation, "MProbe")
            Exit Function
        End If

        ReDim NumRedundant(tempcounter - 1)
        ReDim NumWeaklyRedundant(tempcounter - 1)
        ReDim NumNecessary(tempcounter - 1)
        ReDim NumRedOther(tempcounter - 1)

        ' Variable-bound tallies hold 2·n_var entries: lower bounds first, then upper bounds at
        ' n_var + index.
        tempcounter = (2 * stats.n_var) - 1

        ReDim VBNumRedundant(tempcounter)
        ReDim VBNumWeaklyRedundant(tempcounter)
        ReDim VBNumNecessary(tempcounter)
        ReDim VBNumRedOther(tempcounter)
    End Function
    ''' <summary>
    ''' Bisects on the multiplier between mLower, where HitCon is expected to hold, and mUpper,
    ''' where it fails, testing mCurrent on each pass. It stops at a satisfied point that is tight
    ''' or whose bracket is narrower than LinTolerance, on a stop request, or after 501 passes. The
    ''' three multipliers are updated by reference for the caller. Example: (0, 4, 8) with 4
    ''' satisfied moves to (4, 6, 8); if 6 then fails, it moves to (4, 5, 6).
    ''' </summary>
    Private Sub GetHitPointMult(ByRef HitCon As Integer, ByRef mLower As Double, ByRef mCurrent As Double, ByRef mUpper As Double)

        'Does a modified bisection method to find the hitting point between mLower and mUpper

        Dim ctr, ctr2 As Integer
        Dim brkout As Boolean
        Dim IntPoint() As Double
        ReDim IntPoint(stats.n_var - 1)

        Do
            ctr2 = ctr2 + 1

            For ctr = 0 To stats.n_var - 1
                IntPoint(ctr) = Point0(ctr) + mCurrent * Direction(ctr)
            Next
            brkout = False

            If EnclosureConSatisfied(HitCon, IntPoint, brkout) Then
                ' The narrow-bracket exit is checked only at satisfied points, so on these exits
                ' mCurrent lies where the constraint holds.
                If (brkout) Or (Math.Abs(mUpper - mLower) < LinTolerance) Then
                    Exit Do
                End If
                mLower = mCurrent
                mCurrent = (mCurrent + mUpper) / 2.0#
            Else
                mUpper = mCurrent
                mCurrent = (mCurrent + mLower) / 2.0#
            End If
            System.Windows.Forms.Application.DoEvents()
            If frmProgress.DefInstance.StopNow = True Then Exit Do
            If ctr2 > 500 Then Exit Do
        Loop

    End Sub

    ''' <summary>
    ''' Works like GetHEDirection, but only the NumVarbs variables listed in ThisVarb get random,
    ''' range-scaled components. Direction is re-dimensioned first, so every other component is
    ''' zero. NumVarbs must be at least 1 and no larger than ThisVarb's length.
    ''' </summary>
    Private Sub GetLimitedDirection(ByRef ThisVarb() As Integer, ByRef NumVarbs As Integer)
        'Create an unbiased direction
        'Scale variable bounds...
        Dim ctr, ctrA As Integer
        Dim U1, U2, Weight, NormDiag As Double
        ReDim Direction(stats.n_var - 1)
        ctr = 0
Back1:
        U1 = 2.0# * Rnd() - 1.0#
        U2 = 2.0# * Rnd() - 1.0#
        Weight = U1 * U1 + U2 * U2
        If Weight < 1 Then
            Weight = Math.Sqrt(-2 * Math.Log(Weight) / Weight)
            Direction(ThisVarb(ctr)) = U1 * Weight
            ctr = ctr + 1
            If ctr = NumVarbs Then
                GoTo alldone
            Else
                Direction(ThisVarb(ctr)) = U2 * Weight
                ctr = ctr + 1
                If ctr = NumVarbs Then GoTo alldone
            End If
        End If
        GoTo Back1
alldone:
        NormDiag = 0.0#
        For ctr = 0 To NumVarbs - 1
            NormDiag = NormDiag + Math.Pow(Direction(ThisVarb(ctr)), 2)
        Next
        NormDiag = Math.Sqrt(NormDiag)
        For ctr = 0 To NumVarbs - 1
            ctrA = ThisVarb(ctr)
            Direction(ctrA) = Direction(ctrA) / NormDiag * (Varb(ctrA).CurBound.upr - Varb(ctrA).CurBound.lwr)
        Next


    End Sub


    ''' <summary>
    ''' Builds a box-difference direction over the listed variables only; all other components stay
    ''' zero after the re-dimension.
    ''' </summary>
    Private Sub GetLimitedBoxDirection(ByRef ThisVarb() As Integer, ByRef NumVarbs As Integer)
        Dim ctr, varctr As Integer
        Dim width As Double
        Dim PointL, PointR As Double
        ReDim Direction(stats.n_var - 1)
        For ctr = 0 To NumVarbs - 1
            varctr = ThisVarb(ctr)
            width = Varb(varctr).CurBound.upr - Varb(varctr).CurBound.lwr
            PointR = Varb(varctr).CurBound.lwr + Rnd() * width
            PointL = Varb(varctr).CurBound.lwr + Rnd() * width
            Direction(varctr) = PointL - PointR
        Next
    End Sub
    ''' <summary>
    ''' Performs one hit-and-run step from Point0. It draws a random direction and finds where the
    ''' line leaves the variable box and the enclosure in both directions, giving the chord ends
    ''' Point1 and Point2, and records which enclosure constraint or variable bound defines each
    ''' end. Point0 then moves to the chord midpoint if that raises the log-slack score, or returns
    ''' to the best point so far. AnalyzeOneLineConvex samples the chord afterwards.
    ''' </summary>
    Private Sub GetNewPoints()

        'Use hit and run to get a new point, but search until a point is in ECs
        Dim ConstraintVal As Double
        Dim ModPoint(stats.n_var - 1) As Double
        Dim hitup, HitDown As Double
        Dim HitDirectionDown, HitDirectionUp As Integer
        Dim HitTypeDown, HitTypeUp As Short
        Dim HitCon() As Integer
        Dim totalcons As Integer
        Dim ConRedund() As Short

        Dim ZeroOrPoint1Con() As Integer
        Dim ZeroOrPoint2Con() As Integer
        Dim mult1, mult2, tempmult, sum1 As Double
        Dim temp_num, tempactcount, ctr, ctr2, VarCtr, ConCtr As Integer
        Dim brkout2 As Boolean

        Dim myret As Short
        Dim templbcon As Integer
        Dim Point1Actcount As Integer
        Dim Point2Actcount As Integer

        Dim myCon As Integer
        totalcons = EnclosureCon.Length
        ReDim ConRedund(totalcons - 1)

        ' Every constraint and bound is first charged two redundant counts, one per chord end.
        ' Each end then moves one count from redundant to necessary or weakly redundant for
        ' whatever defines it, so each item's three tallies rise by exactly 2 per call.
        For ctr = 0 To NumEnclosureCons - 1
            NumRedundant(ctr) += 2
        Next
        For ctr = 0 To (2 * stats.n_var) - 1
            VBNumRedundant(ctr) += 2
        Next

        ' Directions alternate at random between the uniform-sphere kind and the box-difference
        ' kind; GetBoxDirection also re-dimensions Direction.
        If Rnd() > 0.5 Then
            Call GetHSDirection()
        Else
            Call GetBoxDirection()
        End If

        'find first hitting variable bound as the line moves up
        hitup = 10000000000.0#
        ' hitup is the smallest forward multiplier reaching any variable bound, and HitTypeUp
        ' records 1 for an upper bound or 0 for a lower one. The backward search below works on
        ' −Direction and is then negated, so HitDown is non-positive.
        For VarCtr = 0 To stats.n_var - 1
            sum1 = Direction(VarCtr)
            If Math.Abs(sum1) < LinTolerance Then
                mult1 = 10000000000.0#
                If sum1 >= 0 Then
                    temp_num = 1
                Else
                    temp_num = 0
                End If
            ElseIf sum1 > 0 Then
                mult1 = (Varb(VarCtr).CurBound.upr - Point0(VarCtr)) / sum1
                temp_num = 1
            ElseIf sum1 < 0 Then
                mult1 = (Varb(VarCtr).CurBound.lwr - Point0(VarCtr)) / sum1
                temp_num = 0
            End If
            If mult1 < hitup Then
                hitup = mult1
                HitDirectionUp = VarCtr
                HitTypeUp = CShort(temp_num)
            End If
        Next

        'find second hitting variable bound as the line moves down
        HitDown = 10000000000.0#
        For VarCtr = 0 To stats.n_var - 1
            sum1 = -Direction(VarCtr)
            If Math.Abs(sum1) < LinTolerance Then
                mult1 = 10000000000.0#
                If sum1 >= 0 Then
                    temp_num = 0
                Else
                    temp_num = 1
                End If
            ElseIf sum1 > 0 Then
                mult1 = (Varb(VarCtr).CurBound.upr - Point0(VarCtr)) / sum1
                temp_num = 1
            ElseIf sum1 < 0 Then
                mult1 = (Varb(VarCtr).CurBound.lwr - Point0(VarCtr)) / sum1
                temp_num = 0
            End If
            If mult1 < HitDown Then
                HitDown = mult1
                HitDirectionDown = VarCtr
                HitTypeDown = CShort(temp_num)
            End If
        Next
        HitDown = -HitDown

        'Check which enclosure constraints are violated at the variable bound hit points
        For VarCtr = 0 To stats.n_var - 1
            ModPoint(VarCtr) = Point0(VarCtr) + hitup * Direction(VarCtr)
        Next

        ' Codes 1, 2 and 3 mark constraints broken at the forward bound point, at the backward
        ' one, or at both.
        For ConCtr = 0 To totalcons - 1
            ConRedund(ConCtr) = 0
            myCon = EnclosureCon(ConCtr)
            If EnclosureConSatisfied(myCon, ModPoint, brkout2) = False Then
                ConRedund(ConCtr) = ConRedund(ConCtr) + 1
            End If
        Next

        For VarCtr = 0 To stats.n_var - 1
            ModPoint(VarCtr) = Point0(VarCtr) + HitDown * Direction(VarCtr)
        Next

        For ConCtr = 0 To totalcons - 1
            myCon = EnclosureCon(ConCtr)
            If EnclosureConSatisfied(myCon, ModPoint, brkout2) = False Then
                ConRedund(ConCtr) = ConRedund(ConCtr) + 2
            End If
        Next
        'HitCon stores the constraints violated in the up direction,
        'ZeroOrPoint2Con those violated in the down direction.

        Point1Actcount = 0
        Point2Actcount = 0
        For ConCtr = 0 To totalcons - 1

            Select Case ConRedund(ConCtr)
                Case 0
                    'nothing to do, no constraint here
                Case 1
                    ReDim Preserve HitCon(Point1Actcount)
                    HitCon(Point1Actcount) = ConCtr
                    Point1Actcount = Point1Actcount + 1
                Case 2
                    ReDim Preserve ZeroOrPoint2Con(Point2Actcount)
                    ZeroOrPoint2Con(Point2Actcount) = ConCtr
                    Point2Actcount = Point2Actcount + 1
                Case 3
                    ReDim Preserve HitCon(Point1Actcount)
                    HitCon(Point1Actcount) = ConCtr
                    Point1Actcount = Point1Actcount + 1
                    ReDim Preserve ZeroOrPoint2Con(Point2Actcount)
                    ZeroOrPoint2Con(Point2Actcount) = ConCtr
                    Point2Actcount = Point2Actcount + 1
            End Select
        Next
        Erase ConRedund

        ' A zero count means no enclosure constraint breaks before the forward variable bound, so
        ' that bound alone defines this end.
        If Point1Actcount = 0 Then
            'If there are no violated constraints, then Point1 is at a variable bound
            If HitTypeUp = 0 Then
                VBNumRedundant(HitDirectionUp) -= 1
                VBNumNecessary(HitDirectionUp) += 1
            Else
                ' Upper-bound tallies sit at n_var + variable index, and lower-bound tallies at
                ' the variable index.
                ctr = stats.n_var + HitDirectionUp
                VBNumRedundant(ctr) -= 1
                VBNumNecessary(ctr) += 1
            End If
            For ctr = 0 To stats.n_var - 1
                Point1(ctr) = Point0(ctr) + hitup * Direction(ctr)
            Next
        Else
            'Hit point of the constraints must be found
            mult2 = hitup
            mult1 = 0.0#

            tempmult = (mult1 + mult2) / 2.0#

            ' Bisection as in Bootstrap narrows the candidates to those still broken nearest
            ' Point0; it stops with one survivor or with a bracket narrower than LinTolerance.
            tempactcount = HitCon.Length
            If tempactcount > 1 Then
                Do

                    If tempactcount = 1 Then Exit Do
                    If Math.Abs(mult2 - mult1) < LinTolerance Then Exit Do

                    For ctr = 0 To stats.n_var - 1
                        ModPoint(ctr) = Point0(ctr) + tempmult * Direction(ctr)
                    Next

                    ctr2 = 0
                    ReDim ZeroOrPoint1Con(tempactcount - 1)
                    For ctr = 0 To tempactcount - 1
                        templbcon = HitCon(ctr)
                        myCon = EnclosureCon(templbcon)
                        If EnclosureConSatisfied(myCon, ModPoint, brkout2) = False Then
                            'This constraint not satisfied at tempmult
                            ZeroOrPoint1Con(ctr2) = templbcon
                            ctr2 = ctr2 + 1
                        End If
                    Next

                    If ctr2 = 0 Then
                        'None of the enclosure constraints of interest are violated
                        'move mult1
                        mult1 = tempmult
                        tempmult = (tempmult + mult2) / 2.0#
                    Else
                        'At least one constraint is violated,
                        'move mult2
                        tempactcount = ctr2
                        ReDim HitCon(tempactcount - 1)
                        For ctr = 0 To tempactcount - 1
                            HitCon(ctr) = ZeroOrPoint1Con(ctr)
                        Next

                        If tempactcount = 1 Then Exit Do
                        mult2 = tempmult
                        tempmult = (mult1 + mult2) / 2.0#

                    End If
                Loop
            End If

            ' A single survivor is the sole limit of this end and counts as necessary; several
            ' survivors share the end, and each counts as weakly redundant.
            If tempactcount = 1 Then
                temp_num = HitCon(0)
                NumRedundant(temp_num) -= 1
                NumNecessary(temp_num) += 1
            Else
                For ctr = 0 To tempactcount - 1
                    temp_num = HitCon(ctr)
                    NumRedundant(temp_num) -= 1
                    NumWeaklyRedundant(temp_num) += 1
                Next
            End If

            Call GetHitPointMult(EnclosureCon(HitCon(0)), mult1, tempmult, mult2)

            ' If the constraint's hit multiplier lies within LinTolerance of the bound's
            ' multiplier, the end is shared: the bound becomes weakly redundant, and a sole
            ' constraint is demoted from necessary to weakly redundant.
            If Math.Abs(hitup - tempmult) < LinTolerance Then
                'The constraint hit point coincides with the variable bound
                If HitTypeUp = 0 Then
                    VBNumRedundant(HitDirectionUp) -= 1
                    VBNumWeaklyRedundant(HitDirectionUp) += 1
                Else
                    temp_num = stats.n_var + HitDirectionUp
                    VBNumRedundant(temp_num) -= 1
                    VBNumWeaklyRedundant(temp_num) += 1
                End If
                If tempactcount = 1 Then
                    temp_num = HitCon(0)
                    NumNecessary(temp_num) -= 1
                    NumWeaklyRedundant(temp_num) += 1
                End If
            End If

            For ctr = 0 To stats.n_var - 1
                Point1(ctr) = Point0(ctr) + tempmult * Direction(ctr)
            Next
        End If


        'The following is for the other end of the line segment.
        If Point2Actcount = 0 Then
            'Point2 (other end of the line) is at a variable bound
            If HitTypeDown = 0 Then
                VBNumRedundant(HitDirectionDown) -= 1
                VBNumNecessary(HitDirectionDown) += 1
            Else
                ctr = stats.n_var + HitDirectionDown
                VBNumRedundant(ctr) -= 1
                VBNumNecessary(ctr) += 1
            End If
            For ctr = 0 To stats.n_var - 1
                Point2(ctr) = Point0(ctr) + HitDown * Direction(ctr)
            Next
        Else
            'hit point of second constraint must be found.

            mult2 = HitDown
            ' The backward end repeats the same steps with multipliers between HitDown and 0.
            mult1 = 0.0#
            tempmult = (mult1 + mult2) / 2.0#

            tempactcount = ZeroOrPoint2Con.Length
            If tempactcount > 1 Then
                Do

                    If tempactcount = 1 Then Exit Do
                    If Math.Abs(mult2 - mult1) < LinTolerance Then Exit Do

                    For ctr = 0 To stats.n_var - 1
                        ModPoint(ctr) = Point0(ctr) + tempmult * Direction(ctr)
                    Next


                    ctr2 = 0
                    ReDim ZeroOrPoint1Con(tempactcount - 1)
                    For ctr = 0 To tempactcount - 1
                        templbcon = ZeroOrPoint2Con(ctr)
                        myCon = EnclosureCon(templbcon)
                        If EnclosureConSatisfied(myCon, ModPoint, brkout2) = False Then
                            'This constraint not satisfied at tempmult
                            ZeroOrPoint1Con(ctr2) = templbcon
                            ctr2 = ctr2 + 1
                        End If
                    Next

                    If ctr2 = 0 Then
                        'None of the enclosure constraints of interest are violated
                        'move mult1
                        mult1 = tempmult
                        tempmult = (tempmult + mult2) / 2.0#
                    Else
                        'At least one constraint is violated,
                        'move mult2
                        tempactcount = ctr2
                        ReDim ZeroOrPoint2Con(tempactcount - 1)

                        For ctr = 0 To tempactcount - 1
                            ZeroOrPoint2Con(ctr) = ZeroOrPoint1Con(ctr)
                        Next

                        If tempactcount = 1 Then Exit Do
                        mult2 = tempmult
                        tempmult = (mult1 + mult2) / 2.0#
                    End If
                Loop
            End If

            If tempactcount = 1 Then
                temp_num = ZeroOrPoint2Con(0)
                NumRedundant(temp_num) -= 1
                NumNecessary(temp_num) += 1
            Else
                For ctr = 0 To tempactcount - 1
                    temp_num = ZeroOrPoint2Con(ctr)
                    NumRedundant(temp_num) -= 1
                    NumWeaklyRedundant(temp_num) += 1
                Next
            End If

            Call GetHitPointMult(EnclosureCon(ZeroOrPoint2Con(0)), mult1, tempmult, mult2)

            If Math.Abs(HitDown - tempmult) < LinTolerance Then
                'The constraint hit point coincides with the variable bound
                If HitTypeDown = 0 Then
                    VBNumRedundant(HitDirectionDown) -= 1
                    VBNumWeaklyRedundant(HitDirectionDown) += 1
                Else
                    temp_num = stats.n_var + HitDirectionDown
                    VBNumRedundant(temp_num) -= 1
                    VBNumWeaklyRedundant(temp_num) += 1
                End If
                If tempactcount = 1 Then
                    temp_num = ZeroOrPoint2Con(0)
                    NumNecessary(temp_num) -= 1
                    NumWeaklyRedundant(temp_num) += 1
                End If
            End If

            For ctr = 0 To stats.n_var - 1
                Point2(ctr) = Point0(ctr) + tempmult * Direction(ctr)
            Next
        End If
        ' MinSampled and MaxSampled widen to cover both chord ends; RegionAnalysis starts them
        ' inverted so that the first ends replace them.
        For VarCtr = 0 To stats.n_var - 1
            If Point1(VarCtr) < Varb(VarCtr).MinSampled Then Varb(VarCtr).MinSampled = Point1(VarCtr)
            If Point2(VarCtr) < Varb(VarCtr).MinSampled Then Varb(VarCtr).MinSampled = Point2(VarCtr)
            If Point1(VarCtr) > Varb(VarCtr).MaxSampled Then Varb(VarCtr).MaxSampled = Point1(VarCtr)
            If Point2(VarCtr) > Varb(VarCtr).MaxSampled Then Varb(VarCtr).MaxSampled = Point2(VarCtr)
        Next

        ' ConstraintVal first holds the midpoint fraction and is then reused as the score.
        ConstraintVal = 0.5
        For ctr = 0 To stats.n_var - 1
            Point0(ctr) = Point1(ctr) + ConstraintVal * (Point2(ctr) - Point1(ctr))
        Next

        'Find out if the new point is better than the current ACPoint
        ConstraintVal = 0.0#
        ' The score is a sum of log slacks over enclosure constraints with NumNecessary > 0 and
        ' over variable bounds with VBNumNecessary > 0. A zero or negative slack adds −1e10, and a
        ' failed evaluation adds nothing. Example: slacks of 2 and 0.5 give ln 2 + ln 0.5 = 0. The
        ' set of terms changes as the tallies change, so scores from different calls can cover
        ' different terms.
        For ctr = 0 To totalcons - 1
            templbcon = EnclosureCon(ctr)
            If NumNecessary(ctr) > 0 Then
                myret = MPrFuncVal(sum1, 1, templbcon, Point0)
                If myret < 0 Then
                    If Con(templbcon).BoundType = c_EnclosureUpperLimited Or Con(templbcon).BoundType = c_EnclosureBounded Then

                        If Con(templbcon).U_Bound - sum1 <= 0.0# Then
                            ConstraintVal = ConstraintVal - 10000000000.0#
                        Else
                            ConstraintVal = ConstraintVal + Math.Log(Con(templbcon).U_Bound - sum1)
                        End If
                    End If
                    If Con(templbcon).BoundType = c_EnclosureLowerLimited Or Con(templbcon).BoundType = c_EnclosureBounded Then
                        If sum1 - Con(templbcon).L_Bound <= 0.0# Then
                            ConstraintVal = ConstraintVal - 10000000000.0#
                        Else
                            ConstraintVal = ConstraintVal + Math.Log(sum1 - Con(templbcon).L_Bound)
                        End If
                    End If
                End If
            End If
        Next

        For VarCtr = 0 To stats.n_var - 1
            If VBNumNecessary(VarCtr) > 0 Then
                If Point0(VarCtr) - Varb(VarCtr).CurBound.lwr <= 0.0# Then
                    ConstraintVal = ConstraintVal - 10000000000.0#
                Else
                    ConstraintVal = ConstraintVal + Math.Log(Point0(VarCtr) - Varb(VarCtr).CurBound.lwr)
                End If
            End If
            If VBNumNecessary(stats.n_var + VarCtr) > 0 Then
                If Varb(VarCtr).CurBound.upr - Point0(VarCtr) <= 0.0# Then
                    ConstraintVal = ConstraintVal - 10000000000.0#
                Else
                    ConstraintVal = ConstraintVal + Math.Log(Varb(VarCtr).CurBound.upr - Point0(VarCtr))
                End If
            End If
        Next
        ' A higher score makes the midpoint the new analytic-centre estimate; otherwise Point0
        ' goes back to ACPoint, so the next chord starts from the best-scoring point.
        If ConstraintVal > AnalyticCentreMeasure Then
            AnalyticCentreMeasure = ConstraintVal
            For VarCtr = 0 To stats.n_var - 1
                ACPoint(VarCtr) = Point0(VarCtr)
            Next
        Else
            For VarCtr = 0 To stats.n_var - 1
                Point0(VarCtr) = ACPoint(VarCtr)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Makes sure Point0 lies inside the enclosure before region analysis, using Point0Status: 2
    ''' accepts the current point, 0 means there is no point yet, and 1 means an existing point is
    ''' checked against the variable bounds and the enclosure constraints. Any failure runs
    ''' Bootstrap and maps its Status to a message and the return value; only Status 2 from
    ''' Bootstrap returns True.
    ''' </summary>
    Private Function GotNewPoint0() As Boolean
        Dim ctr As Integer
        Dim Status As Short
        GotNewPoint0 = False

        If Point0Status = 2 Then
            GotNewPoint0 = True
        Else
            If Point0Status = 0 Then
                ' A zero-filled Point0 is allocated for Bootstrap to fill.
                ReDim Point0(stats.n_var - 1)
                GoTo EC_Failure
            ElseIf Point0Status = 1 Then
                'Check whether the feasible point is infeasible because of an enclosure
                'constraint
                For ctr = 0 To stats.n_var - 1
                    If Point0(ctr) < Varb(ctr).CurBound.lwr Or Point0(ctr) > Varb(ctr).CurBound.upr Then
                        GoTo EC_Failure
                    End If
                Next

                If EnclosureViolations(Point0) > 0 Then GoTo EC_Failure
            End If
            Point0Status = 2
            GotNewPoint0 = True
            Exit Function

EC_Failure:
            'At least some enclosure constraints are not satisfied
            If EnclosureCon.Length > 0 Then
                ' Bootstrap can leave a wait cursor on the constraint sort form; it is restored
                ' here.
                Call Bootstrap(Status)
                frmSortConstraints.DefInstance.Cursor = Cursors.Default
                System.Windows.Forms.Application.DoEvents()

                Select Case Status
                    Case -1
                        GotNewPoint0 = False
                        MsgBox("Error in finding a feasible point for the enclosure. Region analysis aborted.", MsgBoxStyle.OkOnly, "MProbe")
                        Exit Function
                    Case 0
                        MsgBox("Not able to satisfy any of the enclosure constraints. Region analysis aborted.", MsgBoxStyle.OkOnly, "MProbe")
                        Exit Function
                    Case 1
                        MsgBox("Able to satisfy " & NumECSat & " of " & (NumECSat + NumECNotSat) & " enclosure constraints. Region analysis aborted.", MsgBoxStyle.OkOnly, "MProbe")
                        Exit Function
                    ' Status 2 falls out of the Select to the success path; any unlisted value
                    ' returns False.
                    Case 2
                    Case Else
                        Exit Function
                End Select
                GotNewPoint0 = True
                If Point0Status = 0 Then
                    ReDim Point1(stats.n_var - 1)
                    ReDim Point2(stats.n_var - 1)
                End If
                Point0Status = 2
            End If
        End If
    End Function

    ''' <summary>
    ''' Samples one random segment for a single function inside the variable box. Both ends are
    ''' drawn uniformly over the function's own variables, and the function is evaluated at the ends
    ''' and at NumPtsPerLine interior points. Each interior deviation from the chord goes into
    ''' ShapeHist. Endpoint values also feed EffAccumulate, objective extremes and, when
    ''' HistogramsActive is 1, the value, slope and line histograms.
    ''' </summary>
    Private Sub OneLineVarBnd(ByRef ftype As Short, ByRef fnum As Integer)

        Dim varnum As Integer
        Dim tempret As Double
        Dim myRetVal, recheckretval As Short
        Dim varctr, seg_ctr, tempct As Integer
        Dim FuncValStep, Slope As Double
        Dim TempPoint() As Double
        Dim recheck As Boolean

        Dim LineLength As Double
        Dim recheckPoint() As Double


        LineLength = 0.0#

        If ftype = c_objective Then
            gradcount = Obj(fnum).NumVars

            If Obj(fnum).NumBinVars + Obj(fnum).NumIntVars > 0 Then
                recheck = True
            Else
                recheck = False
            End If
        Else
            gradcount = Con(fnum).NumVars
            If Con(fnum).NumBinVars + Con(fnum).NumIntVars > 0 Then
                recheck = True
            Else
                recheck = False
            End If
        End If

        ' Rounded re-evaluation is used only when the function has binary or integer variables and
        ' snapping is on; recheckPoint is allocated only in that case.
        If recheck And SnapDiscreteVariables Then
            ReDim recheckPoint(stats.n_var - 1)
        Else
            recheck = False
        End If


        For varctr = 0 To gradcount - 1
            If ftype = c_objective Then
                varnum = Obj(fnum).VarNum(varctr)
            Else
                varnum = Con(fnum).VarNum(varctr)
            End If

            tempct = varnum
            EndLeft(varnum) = Varb(tempct).CurBound.lwr + Rnd() * (Varb(tempct).CurBound.upr - Varb(tempct).CurBound.lwr)
            EndRight(varnum) = Varb(tempct).CurBound.lwr + Rnd() * (Varb(tempct).CurBound.upr - Varb(tempct).CurBound.lwr)

            ' Length is measured over the function's variables only; a coordinate gap above 1e10
            ' ends the segment through newpoint.
            tempret = EndLeft(varnum) - EndRight(varnum)
            If Math.Abs(tempret) > 10000000000.0# Then
                NumLineErrors = NumLineErrors + 1
                GoTo newpoint
            Else
                LineLength = LineLength + tempret * tempret
            End If
        Next

        ' Segments longer than 1e10 or shorter than 1e-6 are rejected as line errors; the slope
        ' below divides by this length.
        LineLength = Math.Sqrt(LineLength)
        If LineLength > 10000000000.0# Then
            NumLineErrors = NumLineErrors + 1
            Exit Sub
        End If

        'Point 1
        If LineLength < 0.000001 Then
            'leave routine...
            NumLineErrors = NumLineErrors + 1
            Exit Sub
        End If

        ' myRetVal is preset to 1, a failure value, before each evaluation. With recheck,
        ' effectiveness uses the value at the rounded point, while the shape work and the failure
        ' check use the raw value; a failure here counts as both a math error and a line error.
        myRetVal = 1
        myRetVal = MPrFuncVal(FuncValLeft, ftype, fnum, EndLeft)
        If recheck Then
            SnapPoint(EndLeft, recheckPoint)
            recheckretval = MPrFuncVal(tempret, ftype, fnum, recheckPoint)
            EffAccumulate(ftype, fnum, recheckretval, tempret)
        Else
            EffAccumulate(ftype, fnum, myRetVal, FuncValLeft)
        End If
        If myRetVal >= 0 Or Math.Abs(FuncValLeft) > 10000000000.0# Then
            NumMathErrors = NumMathErrors + 1
            NumLineErrors = NumLineErrors + 1
            GoTo newpoint
        End If
        If ftype = c_objective Then CheckObjectiveExtreme(fnum, FuncValLeft, EndLeft)

        'Point 2
        myRetVal = 1
        myRetVal = MPrFuncVal(FuncValRight, ftype, fnum, EndRight)
        If recheck Then
            SnapPoint(EndRight, recheckPoint)
            recheckretval = MPrFuncVal(tempret, ftype, fnum, recheckPoint)
            EffAccumulate(ftype, fnum, recheckretval, tempret)
        Else
            EffAccumulate(ftype, fnum, myRetVal, FuncValRight)
        End If
        If myRetVal >= 0 Or Math.Abs(FuncValRight) > 10000000000.0# Then
            NumMathErrors = NumMathErrors + 1
            NumLineErrors = NumLineErrors + 1
            GoTo newpoint
        End If
        If ftype = c_objective Then CheckObjectiveExtreme(fnum, FuncValRight, EndRight)

        ' Slope is the absolute change in value per unit length; for example values 3 and 7 over a
        ' length of 2 give 2.
        Slope = Math.Abs(FuncValRight - FuncValLeft) / LineLength
        If HistogramsActive = 1 Then
            FuncValueHist.AcceptDataPoint((FuncValLeft))
            FuncValueHist.AcceptDataPoint((FuncValRight))
            SlopeHist.AcceptDataPoint((Slope))
            LineHist.AcceptDataPoint((LineLength))
        End If

        ReDim TempPoint(stats.n_var - 1)
        ' Interior points sit at (k+1)·SegFraction along the segment; only the function's
        ' variables are interpolated. These points feed ShapeHist and objective extremes but not
        ' the effectiveness tallies.
        For seg_ctr = 0 To NumPtsPerLine - 1
            'Generate point between the two end points
            For varctr = 0 To gradcount - 1
                If ftype = c_objective Then
                    varnum = Obj(fnum).VarNum(varctr)
                Else
                    varnum = Con(fnum).VarNum(varctr)
                End If
                TempPoint(varnum) = EndLeft(varnum) + ((seg_ctr + 1) * SegFraction) * (EndRight(varnum) - EndLeft(varnum))
            Next

            ActualNumPts = ActualNumPts + 1
            myRetVal = 1
            myRetVal = MPrFuncVal(tempret, ftype, fnum, TempPoint)
            If recheck Then
                SnapPoint(TempPoint, recheckPoint)
                recheckretval = MPrFuncVal(Slope, ftype, fnum, recheckPoint)
            End If

            If myRetVal >= 0 Or (Math.Abs(tempret) > 10000000000.0#) Then
                NumMathErrors = NumMathErrors + 1
            Else
                If HistogramsActive = 1 Then

                End If
                ' Example: end values 1 and 9 with three interior points; at the second point
                ' (fraction 0.5) the chord value is 5, so an actual value of 4 adds +1 to
                ' ShapeHist.
                FuncValStep = FuncValLeft + (seg_ctr + 1) * SegFraction * (FuncValRight - FuncValLeft)
                'Slope holds the interpolated value minus the model function value here
                Slope = FuncValStep - tempret

                ShapeHist.AcceptDataPoint((Slope))
                If ftype = c_objective Then CheckObjectiveExtreme(fnum, tempret, TempPoint)
            End If
        Next
        TempPoint = Nothing

newpoint:

    End Sub


    ''' <summary>
    ''' Classifies one constraint or objective from NumLineSeg random segments in the variable box.
    ''' It then writes EmpShape, RegShape and, for constraints, Effectiveness onto the record and
    ''' returns the shape code. Counters and histograms are reset first. The shape histogram is
    ''' always built, while HistAc 1 also builds the value, line and slope histograms and enables
    ''' detailed trace output. Returns −1 after calling KillAll when
    ''' StudentVersionMoreThanMaxVarbsPerFunc returns True.
    ''' </summary>
    Public Function AnalyseOneFunction(ByRef FuncType As Short, ByRef FuncNum As Integer, ByRef HistAc As Integer) As Integer
        'The function value, line and slope histograms are filled only if HistAc = 1
        Dim TotalNegCells, TotalPosCells, Zerocell, returnval, AcceptedLines As Integer
        Dim NegCell2, NegCell1, PosCell1, i As Integer
        Dim zerocount, negcount1, poscount1 As Integer
        Dim fshape As Short
        Dim FuncName As String

        If StudentVersionMoreThanMaxVarbsPerFunc(FuncType, FuncNum) Then
            frmMain.DefInstance.KillAll()
            Return -1
        End If

        ' An objective's best value is seeded at −c_PlusInfinity for maximisation and at
        ' +c_PlusInfinity otherwise, so CheckObjectiveExtreme replaces it with the first finite
        ' value.
        If FuncType = c_objective Then
            FuncName = Obj(FuncNum).name
            If Obj(FuncNum).BoundType = c_MaxProblem Then
                Obj(FuncNum).Effectiveness = CStr(-c_PlusInfinity)
            Else
                Obj(FuncNum).Effectiveness = CStr(c_PlusInfinity)
            End If
        Else
            FuncName = Con(FuncNum).name
        End If

        HistogramsActive = HistAc

        NumMathErrors = 0
        NumLineErrors = 0
        ActualNumPts = 0
        SegFraction = 1.0# / (NumPtsPerLine + 1)

        'Zero out the effectiveness counters
        EffSat = 0
        EffNotSat = 0
        EffOther = 0
        EffEQ = 0
        EffLT = 0
        EffGT = 0

        If HistogramsActive = 1 Then
            FuncValueHist.Init()
            FuncValueHist.SetupHistogram(FuncvalHistLimits, funcvalHistCellsUsed)
            FuncValueHist.name = "Function Value Histogram: " & FuncName

            LineHist.Init()
            LineHist.SetupHistogram(LineHistLimits, LineHistCellsUsed)
            LineHist.name = "Line Histogram: " & FuncName

            SlopeHist.Init()
            SlopeHist.SetupHistogram(SlopeHistLimits, SlopeHistCellsUsed)
            SlopeHist.name = "Slope Histogram: " & FuncName

        End If
        ShapeHist.Init()
        ShapeHist.myTag = c_Shape
        'Take only the used cells from the middle of the shape histogram limits
        Dim tempa(ShapeHistCellsUsed) As Double
        Dim arraycount As Integer
        arraycount = 0
        For i = CInt((c_ShapeMaxCells - ShapeHistCellsUsed) / 2) To CInt(((c_ShapeMaxCells + ShapeHistCellsUsed) / 2) - 1)
            tempa(arraycount) = ShapeHistLimits(i)
            arraycount = arraycount + 1
        Next

        ShapeHist.SetupHistogram(tempa, ShapeHistCellsUsed)
        ShapeHist.name = "Shape Histogram: " & FuncName
        Erase tempa

        ' Fresh zero-filled endpoints are made for this function; OneLineVarBnd writes only the
        ' function's variables.
        ReDim EndLeft(stats.n_var - 1)
        ReDim EndRight(stats.n_var - 1)

        For AcceptedLines = 0 To NumLineSeg - 1
            Call OneLineVarBnd(FuncType, FuncNum)
        Next

        Erase EndLeft
        Erase EndRight

        ' Counts are read around the cell that FirstPositiveCellNum reports, which is taken as the
        ' zero band. Cells two or more below count as nonlinear negative, the next cell below as
        ' almost-linear negative, the next above as almost-linear positive, and the cells further
        ' above as nonlinear positive.
        Zerocell = ShapeHist.FirstPositiveCellNum()

        PosCell1 = Zerocell + 1
        NegCell1 = Zerocell - 1
        NegCell2 = Zerocell - 2

        TotalNegCells = 0
        For i = 0 To NegCell2
            TotalNegCells = TotalNegCells + ShapeHist.ReturnCellCount(i)
        Next

        negcount1 = ShapeHist.ReturnCellCount(NegCell1)
        zerocount = ShapeHist.ReturnCellCount(Zerocell)
        poscount1 = ShapeHist.ReturnCellCount(PosCell1)

        TotalPosCells = 0
        For i = PosCell1 + 1 To ShapeHistCellsUsed
            TotalPosCells = TotalPosCells + ShapeHist.ReturnCellCount(i)
        Next

        ' The argument order matches DeduceFunctionShape's parameters: nonlinear negative,
        ' nonlinear positive, almost-linear positive, almost-linear negative, zero band, failures.
        fshape = DeduceFunctionShape(TotalNegCells, TotalPosCells, poscount1, negcount1, zerocount, NumMathErrors)

        If FuncType = c_constraint Then
            Con(FuncNum).EmpShape = fshape
            returnval = Con(FuncNum).EmpShape
            Con(FuncNum).Effectiveness = DeduceEffectiveness(Con(FuncNum).BoundType, EffSat, EffNotSat, EffOther, EffEQ, EffLT, EffGT)
            Con(FuncNum).RegShape = DeduceRegionEffect(fshape, Con(FuncNum).BoundType)
        Else
            Obj(FuncNum).EmpShape = fshape
            returnval = Obj(FuncNum).EmpShape
            Obj(FuncNum).RegShape = DeduceOptimumEffect(fshape, Obj(FuncNum).BoundType)

        End If

        ' Detailed trace output is written only for single analyses with histograms; AnalyzeAll
        ' writes its own summary lines.
        If TraceOn = 1 And HistogramsActive = 1 Then
            Dim tempstr As String

            TraceLine()
            tempstr = StringFromConst(FuncType) & ": " & FuncName
            TraceString(tempstr)
            tempstr = "Empirical shape: " & StringFromConst(fshape)
            TraceString(tempstr)
            If FuncType = c_constraint Then
                tempstr = "Empirical region effect: " & StringFromConst(Con(FuncNum).RegShape)
                TraceString(tempstr)

                tempstr = "Constraint effectiveness: " & Con(FuncNum).Effectiveness
                TraceString(tempstr)
            Else
                tempstr = "Empirical optimum effect: " & StringFromConst(Obj(FuncNum).RegShape)
                TraceString(tempstr)
            End If
            TraceLine()
            TraceHistogram(ShapeHist, "SHAPE HISTOGRAM: ")

            tempstr = "Number of math errors: " & NumMathErrors
            TraceString(tempstr)
            tempstr = "Number of line errors: " & NumLineErrors
            TraceString(tempstr)

            TraceHistogram(FuncValueHist, "FUNCTION VALUE HISTOGRAM: ")
            TraceHistogram(LineHist, "LINE HISTOGRAM: ")
            TraceHistogram(SlopeHist, "SLOPE HISTOGRAM: ")

        End If
        Return returnval

    End Function

    ''' <summary>
    ''' Counts the enclosure constraints that EnclosureConSatisfied reports as not met at
    ''' CheckPoint; an empty EnclosureCon gives 0.
    ''' </summary>
    Private Function EnclosureViolations(ByRef CheckPoint() As Double) As Integer
        Dim ctr As Integer
        Dim Status, NoneSat As Integer

        Dim brkout As Boolean
        Status = EnclosureCon.Length

        NoneSat = 0

        If Status > 0 Then
            For ctr = 0 To Status - 1
                If EnclosureConSatisfied(EnclosureCon(ctr), CheckPoint, brkout) = False Then
                    NoneSat = NoneSat + 1
                End If
            Next
        End If
        EnclosureViolations = NoneSat
    End Function

    ''' <summary>
    ''' Runs the enclosure analysis: it gathers the enclosure constraints, secures a feasible
    ''' Point0, sizes the tallies, and resets per-run fields on constraints, variables and
    ''' objectives. Each iteration then draws a chord with GetNewPoints and samples it with
    ''' AnalyzeOneLineConvex. Afterwards it deduces redundancy and surface shares for enclosure
    ''' constraints and variable bounds, and shape, effect and effectiveness for the listed
    ''' functions. ExitedOK is False when no enclosure exists or no feasible point is found, and
    ''' every path ends at CleanUp.
    ''' </summary>
    Public Sub RegionAnalysis(ByRef ExitedOK As Boolean)
        Dim i, tempcon, tempvb, iterations, npointview As Integer

        ExitedOK = True

        'Get the enclosure constraints...
        NumEnclosureCons = GetEnclosure()

        If NumEnclosureCons = 0 Then
            ExitedOK = False
            GoTo CleanUp
        End If

        'Initialization...
        ReDim Direction(stats.n_var - 1)

        ' The point found here is reused on later runs through Point0Status.
        If Not GotNewPoint0() Then
            MsgBox("Not able to find a point satisfying all of the sampling enclosure constraints.  Analysis aborted. Try ignoring the most effective enclosure constraints.", MsgBoxStyle.Exclamation, "MProbe")
            ExitedOK = False
            GoTo CleanUp
        End If

        'Point0 is now a feasible point within the enclosure

        frmMain.DefInstance.DisableGettingAModel()

        frmProgress.DefInstance.Show()
        frmProgress.DefInstance.Text = "Analyzing Sampling Enclosure"
        frmProgress.DefInstance.Refresh()
        frmProgress.DefInstance.BringToFront()
        ' GetAnalyzeFuncsList must run before NumAnalyzeObjs is derived, since it rebuilds
        ' AnalyzeFunc and returns the constraint count.
        NumAnalyzeCons = GetAnalyzeFuncsList()
        NumAnalyzeObjs = AnalyzeFunc.Length - NumAnalyzeCons

        ReDim Point1(stats.n_var - 1)
        ReDim Point2(stats.n_var - 1)


        If stats.n_obj > 0 Then
            For i = 0 To stats.n_obj - 1
                If Obj(i).BoundType = c_MaxProblem Then
                    Obj(i).Effectiveness = CStr(-c_PlusInfinity)
                Else
                    Obj(i).Effectiveness = CStr(c_PlusInfinity)
                End If
            Next
        End If

        'Reset the sampled range of each variable
        For tempvb = 0 To stats.n_var - 1
            ' The inverted start, with the minimum at the upper bound and the maximum at the
            ' lower, lets the first sampled chord ends replace both.
            Varb(tempvb).MinSampled = Varb(tempvb).CurBound.upr
            Varb(tempvb).MaxSampled = Varb(tempvb).CurBound.lwr
        Next

        ' Unsampled constraints get c_Ignore results, Sampling 42 constraints get Redundancy 50,
        ' and c_inenclose constraints get the effectiveness text "n.a."; Surface is cleared for
        ' all of them before the enclosure tallies set it.
        For tempcon = 0 To stats.n_con - 1
            Select Case Con(tempcon).Sampling
                Case c_unsampled
                    Con(tempcon).Effectiveness = StringFromConst(CShort(c_Ignore))
                    Con(tempcon).EmpShape = CShort(c_Ignore)
                    Con(tempcon).Redundancy = CShort(c_Ignore)
                    Con(tempcon).RegShape = CShort(c_Ignore)
                Case 42
                    Con(tempcon).Redundancy = 50
                Case c_inenclose
                    Con(tempcon).Effectiveness = "n.a."
            End Select
            Con(tempcon).Surface = 0
        Next

        For tempvb = 0 To stats.n_var - 1
            Varb(tempvb).LoRedund = CShort(c_Ignore)
            Varb(tempvb).UpRedund = CShort(c_Ignore)
            Varb(tempvb).LoSurface = 0
            Varb(tempvb).UpSurface = 0
        Next


        'Initialize analytic center
        AnalyticCentreMeasure = -c_PlusInfinity
        ' The analytic centre starts at the feasible Point0 with a score of −c_PlusInfinity, so
        ' any higher first score replaces it.
        ReDim ACPoint(stats.n_var - 1)
        For tempvb = 0 To stats.n_var - 1
            ACPoint(tempvb) = Point0(tempvb)
        Next


        'Change the progress bar
        iterations = NumEnclosureCons * 2
        ' Iterations are at least two per enclosure constraint and at least NumLineSeg: 8
        ' constraints with the default of 500 give 500, while 300 constraints give 600.
        If NumLineSeg > iterations Then iterations = NumLineSeg
        frmProgress.DefInstance.progRegionAnalysis.Minimum = 1
        frmProgress.DefInstance.progRegionAnalysis.Maximum = iterations

        'Now sample line segments in the enclosure

        For npointview = 1 To iterations
            frmProgress.DefInstance.progRegionAnalysis.Value = npointview
            If frmProgress.DefInstance.StopNow = True Then Exit For

            Call GetNewPoints()
            System.Windows.Forms.Application.DoEvents()

            Call AnalyzeOneLineConvex()
        Next



        ' Surface is the share of chord ends an item helped define, (necessary + weakly redundant)
        ' / (2 × iterations); for example 30 + 10 over 500 iterations gives 0.04. It is set only
        ' for necessary or weakly redundant items.
        For i = 0 To NumEnclosureCons - 1
            tempcon = EnclosureCon(i)
            Con(tempcon).Redundancy = DeduceRedundancy(NumNecessary(i), NumWeaklyRedundant(i), NumRedundant(i), NumRedOther(i))
            If Con(tempcon).Redundancy = c_IsNecessary Or Con(tempcon).Redundancy = c_IsWeaklyRedundant Then _
                    Con(tempcon).Surface = (NumNecessary(i) + NumWeaklyRedundant(i)) / (iterations * 2)

            ' The region effectiveness loop below runs after this one, so for a constraint with a
            ' nonzero effectiveness slot its result replaces this value.
            If Con(tempcon).BoundType = c_EnclosureUpperLimited Or Con(tempcon).BoundType = c_EnclosureLowerLimited Then
                Con(tempcon).Effectiveness = StringFromConst(CShort(50))
            End If
        Next

        ' Lower-bound tallies occupy indices 0 to n_var-1, and the loop after this one reads the
        ' upper-bound tallies at n_var to 2·n_var-1.
        For i = 0 To stats.n_var - 1
            Varb(i).LoRedund = DeduceRedundancy(VBNumNecessary(i), VBNumWeaklyRedundant(i), VBNumRedundant(i), VBNumRedOther(i))
            If Varb(i).LoRedund = c_IsNecessary Or Varb(i).LoRedund = c_IsWeaklyRedundant Then _
                    Varb(i).LoSurface = (VBNumNecessary(i) + VBNumWeaklyRedundant(i)) / (iterations * 2)
        Next

        For i = stats.n_var To (2 * stats.n_var) - 1
            tempvb = i - stats.n_var
            Varb(tempvb).UpRedund = DeduceRedundancy(VBNumNecessary(i), VBNumWeaklyRedundant(i), VBNumRedundant(i), VBNumRedOther(i))
            If Varb(tempvb).UpRedund = c_IsNecessary Or Varb(tempvb).UpRedund = c_IsWeaklyRedundant Then _
                    Varb(tempvb).UpSurface = (VBNumNecessary(i) + VBNumWeaklyRedundant(i)) / (iterations * 2)
        Next


        If NumAnalyzeCons > 0 Then
            For i = 0 To NumAnalyzeCons - 1
                tempcon = AnalyzeFunc(i)
                Con(tempcon).EmpShape = DeduceFunctionShape(nlNegCount(i), nlPosCount(i), alPosCount(i), alNegCount(i), linCount(i), NumMathErrorsConvex(i))
                Con(tempcon).RegShape = DeduceRegionEffect(Con(tempcon).EmpShape, Con(tempcon).BoundType)
                ' Equality slots pass LT, EQ and GT counts with zero Sat and NotSat, and
                ' inequality slots the reverse; slot 0 leaves Effectiveness as set earlier.
                If EffectivenessIndex(i) < 0 Then
                    tempvb = Math.Abs(EffectivenessIndex(i))

                    Con(tempcon).Effectiveness = DeduceEffectiveness(Con(tempcon).BoundType, 0, 0, NumEqualityOther(tempvb), NumEQ(tempvb), NumLT(tempvb), NumGT(tempvb))
                ElseIf EffectivenessIndex(i) > 0 Then
                    tempvb = EffectivenessIndex(i)

                    Con(tempcon).Effectiveness = DeduceEffectiveness(Con(tempcon).BoundType, NumSat(tempvb), NumNotSat(tempvb), NumNonEqualityOther(tempvb), 0, 0, 0)
                End If
            Next
        End If

        If NumAnalyzeObjs > 0 Then
            For i = NumAnalyzeCons To (NumAnalyzeCons + NumAnalyzeObjs - 1)
                tempcon = AnalyzeFunc(i)
                Obj(tempcon).EmpShape = DeduceFunctionShape(nlNegCount(i), nlPosCount(i), alPosCount(i), alNegCount(i), linCount(i), NumMathErrorsConvex(i))
                Obj(tempcon).RegShape = DeduceOptimumEffect(Obj(tempcon).EmpShape, Obj(tempcon).BoundType)
            Next
        End If

' Module arrays are released so the next run rebuilds them; EnclosureCon is among them, so
' GetEnclosure must run again before any routine that reads it.
CleanUp:
        'Free up memory used in the region analysis
        Erase Direction
        Erase EnclosureCon

        Erase AnalyzeFunc
        Erase EffectivenessIndex


        Erase NumSat
        Erase NumNotSat
        Erase NumNonEqualityOther
        Erase NumEQ
        Erase NumLT
        Erase NumGT
        Erase NumEqualityOther
        Erase nlNegCount
        Erase nlPosCount
        Erase alNegCount
        Erase alPosCount
        Erase linCount
        Erase NumRedundant
        Erase NumWeaklyRedundant
        Erase NumNecessary

        Erase Point1
        Erase Point2

        Erase VBNumRedundant
        Erase VBNumWeaklyRedundant
        Erase VBNumNecessary
        Erase VBNumRedOther
        Erase ACPoint

        ' StopNow is set before the progress form closes, matching AnalyzeAll.
        frmProgress.DefInstance.StopNow = True
        frmProgress.DefInstance.Close()
        frmMain.DefInstance.EnableGettingAModel()
    End Sub

    ''' <summary>
    ''' Restores the twelve symmetric shape limits and both tolerances. The inner limits ±0.0001 and
    ''' ±0.1 equal LinTolerance and ALTolerance, so the histogram limits and the band tests share
    ''' the same cut points. myLimits is typed Object, so the element assignments are late bound.
    ''' </summary>
    Public Sub ShapeHistSetToDefault(ByRef myLimits As Object, ByRef myCellsUsed As Integer)
        'use this hist to analyze shape functions
        myCellsUsed = c_ShapeMaxCells
        myLimits(0) = -1000
        myLimits(1) = -100
        myLimits(2) = -10
        myLimits(3) = -1
        myLimits(4) = -0.1
        myLimits(5) = -0.0001
        myLimits(6) = 0.0001
        myLimits(7) = 0.1
        myLimits(8) = 1
        myLimits(9) = 10
        myLimits(10) = 100
        myLimits(11) = 1000
        LinTolerance = 0.0001
        ALTolerance = 0.1
    End Sub
    ''' <summary>
    ''' Sets every table and sampling default, creates the four histograms, clears the setup-form
    ''' flags, and sets Point0Status to 0 so that the first region analysis searches for a feasible
    ''' point. It must run before any analysis, Show method or FuncanalCleanup.
    ''' </summary>
    Public Sub InitFuncAnalyse()
        SlopeHistSetToDefault(SlopeHistLimits, SlopeHistCellsUsed)
        lineHistSetToDefault(LineHistLimits, LineHistCellsUsed)
        funcvalHistSetToDefault(FuncvalHistLimits, funcvalHistCellsUsed)
        ShapeHistSetToDefault(ShapeHistLimits, ShapeHistCellsUsed)
        SampleSetToDefault()
        FuncValueHist = New Histogram
        LineHist = New Histogram
        SlopeHist = New Histogram
        ShapeHist = New Histogram
        OneSlopeHist = 0
        OneLineHist = 0
        OnefuncvalHist = 0
        Point0Status = 0
    End Sub

    ''' <summary>
    ''' Ten limits symmetric about zero, spaced by powers of ten from ±0.1 to ±1000.
    ''' </summary>
    Public Sub funcvalHistSetToDefault(ByRef myLimits() As Double, ByRef myCellsUsed As Integer)
        myCellsUsed = c_MaxCells
        myLimits(0) = -1000
        myLimits(1) = -100
        myLimits(2) = -10
        myLimits(3) = -1
        myLimits(4) = -0.1
        myLimits(5) = 0.1
        myLimits(6) = 1
        myLimits(7) = 10
        myLimits(8) = 100
        myLimits(9) = 1000
    End Sub

    ''' <summary>
    ''' Ten increasing limits from 1 to 1000 for slopes, which OneLineVarBnd computes as absolute
    ''' values.
    ''' </summary>
    Public Sub SlopeHistSetToDefault(ByRef myLimits() As Double, ByRef myCellsUsed As Integer)
        myCellsUsed = c_MaxCells
        myLimits(0) = 1
        myLimits(1) = 5
        myLimits(2) = 10
        myLimits(3) = 25
        myLimits(4) = 50
        myLimits(5) = 100
        myLimits(6) = 250
        myLimits(7) = 500
        myLimits(8) = 750
        myLimits(9) = 1000
    End Sub

    ''' <summary>
    ''' The same ten limits as the slope table, applied to segment lengths.
    ''' </summary>
    Public Sub lineHistSetToDefault(ByRef myLimits() As Double, ByRef myCellsUsed As Integer)
        myCellsUsed = c_MaxCells
        myLimits(0) = 1
        myLimits(1) = 5
        myLimits(2) = 10
        myLimits(3) = 25
        myLimits(4) = 50
        myLimits(5) = 100
        myLimits(6) = 250
        myLimits(7) = 500
        myLimits(8) = 750
        myLimits(9) = 1000
    End Sub

    ''' <summary>
    ''' With 500 segments and 3 interior points, AnalyseOneFunction makes up to 1500 interior
    ''' evaluations per function.
    ''' </summary>
    Public Sub SampleSetToDefault()
        'Number of lines to sample and number of points per line segment
        NumLineSeg = 500
        NumPtsPerLine = 3
    End Sub
    ''' <summary>
    ''' Each Show method displays its histogram as filled by the last analysis.
    ''' </summary>
    Public Sub ShowShapeHistogram()
        ShapeHist.ShowHistogram()
    End Sub

    Public Sub ShowSlopeHistogram()
        SlopeHist.ShowHistogram()
    End Sub

    Public Sub ShowLineHistogram()
        LineHist.ShowHistogram()
    End Sub

    Public Sub ShowfuncvalHistogram()
        FuncValueHist.ShowHistogram()
    End Sub
    ''' <summary>
    ''' Each histogram's window is checked for existence and visibility before Close, so the method
    ''' can run when nothing has been shown.
    ''' </summary>
    Public Sub FuncanalCleanup()
        'Close up any open windows
        If Not LineHist.myHistForm Is Nothing Then
            If LineHist.myHistForm.Visible = True Then LineHist.myHistForm.Close()
        End If
        If Not ShapeHist.myHistForm Is Nothing Then
            If ShapeHist.myHistForm.Visible = True Then ShapeHist.myHistForm.Close()
        End If
        If Not SlopeHist.myHistForm Is Nothing Then
            If SlopeHist.myHistForm.Visible = True Then SlopeHist.myHistForm.Close()
        End If
        If Not FuncValueHist.myHistForm Is Nothing Then
            If FuncValueHist.myHistForm.Visible = True Then FuncValueHist.myHistForm.Close()
        End If
    End Sub


    ''' <summary>
    ''' Both error counts come from the most recent AnalyseOneFunction call, which resets them at
    ''' its start.
    ''' </summary>
    Public Function GetMathErrors() As Integer
        GetMathErrors = NumMathErrors
    End Function

    Public Function GetLineErrors() As Integer
        GetLineErrors = NumLineErrors
    End Function
    ''' <summary>
    ''' Keeps a single line-histogram setup form. The first call creates it; later calls bring a
    ''' visible form to the front, or dispose a hidden one and create a fresh form. OneLineHist
    ''' stays 1 until CloseHistSetup clears it.
    ''' </summary>
    Public Sub OpenLineHistSetup()
        If OneLineHist = 0 Then
            OneLineHist = 1
        Else
            If LineHistSetup.Visible Then
                LineHistSetup.BringToFront()
                Exit Sub
            Else
                LineHistSetup.Dispose()
            End If
        End If
        LineHistSetup = New frmHistSetup
        LineHistSetup.myLoad(c_line)
    End Sub
    ''' <summary>
    ''' Same single-form pattern as OpenLineHistSetup, applied to the slope table.
    ''' </summary>
    Public Sub OpenSlopeHistSetup()
        If OneSlopeHist = 0 Then
            OneSlopeHist = 1
        Else
            If SlopeHistSetup.Visible Then
                SlopeHistSetup.BringToFront()
                Exit Sub
            Else
                SlopeHistSetup.Dispose()
            End If

        End If
        SlopeHistSetup = New frmHistSetup
        SlopeHistSetup.myLoad(c_slope)

    End Sub

    ''' <summary>
    ''' Closes and disposes whichever setup forms the flags show were created, then clears those
    ''' flags so the next Open call creates a new form.
    ''' </summary>
    Public Sub CloseHistSetup()
        If OneSlopeHist = 1 Then
            SlopeHistSetup.Close()
            SlopeHistSetup.Dispose()
            OneSlopeHist = 0
        End If
        If OneLineHist = 1 Then
            LineHistSetup.Close()
            LineHistSetup.Dispose()
            OneLineHist = 0
        End If
        If OnefuncvalHist = 1 Then
            funcvalHistSetup.Close()
            funcvalHistSetup.Dispose()
            OnefuncvalHist = 0
        End If
    End Sub


    ''' <summary>
    ''' Same single-form pattern as OpenLineHistSetup, applied to the function-value table.
    ''' </summary>
    Public Sub OpenfuncvalHistSetup()
        If OnefuncvalHist = 0 Then
            OnefuncvalHist = 1
        Else
            If funcvalHistSetup.Visible Then
                funcvalHistSetup.BringToFront()
                Exit Sub
            Else
                funcvalHistSetup.Dispose()
            End If
        End If
        funcvalHistSetup = New frmHistSetup
        funcvalHistSetup.myLoad(c_funcval)
    End Sub

    ''' <summary>
    ''' Adds one evaluation to the single-function effectiveness counters. Objectives are ignored,
    ''' and a magnitude at or beyond c_PlusInfinity or a failed evaluation counts as other. Both
    ''' tests use a LinTolerance band around [L_Bound, U_Bound]; an equality value outside it counts
    ''' as GT above the band and LT otherwise. With bounds 0 to 0 and tolerance 0.0001, 0.00005
    ''' counts as EQ, 0.3 as GT and −0.3 as LT.
    ''' </summary>
    Private Sub EffAccumulate(ByRef ftype As Short, ByRef fnum As Integer, ByRef RetVal As Short, ByRef funcval As Double)
        If ftype = c_objective Then
            Exit Sub
        ElseIf Math.Abs(funcval) >= c_PlusInfinity Then
            EffOther = EffOther + 1
        ElseIf RetVal >= 0 Then
            EffOther = EffOther + 1
        Else
            If Con(fnum).BoundType = c_EqualityConstraint Then
                If funcval >= Con(fnum).L_Bound - LinTolerance And funcval <= Con(fnum).U_Bound + LinTolerance Then
                    EffEQ = EffEQ + 1
                ElseIf funcval > Con(fnum).U_Bound + LinTolerance Then
                    EffGT = EffGT + 1
                Else
                    EffLT = EffLT + 1
                End If
            Else
                If funcval >= Con(fnum).L_Bound - LinTolerance And funcval <= Con(fnum).U_Bound + LinTolerance Then
                    EffSat = EffSat + 1
                Else
                    EffNotSat = EffNotSat + 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes into SnappedPoint a copy of RealPoint with binary variables rounded to 0 or 1 at 0.5,
    ''' and integer variables rounded half up and then moved one step back inside the current bounds
    ''' if rounding left them. Other variables are copied, and SnappedPoint must already hold
    ''' stats.n_var entries.
    ''' </summary>
    Private Sub SnapPoint(ByRef RealPoint() As Double, ByRef SnappedPoint() As Double)
        Dim varctr As Integer
        Dim intdum As Double
        For varctr = 0 To stats.n_var - 1
            Select Case Varb(varctr).Type
                Case VariableType.c_Binary
                    If RealPoint(varctr) < 0.5 Then
                        SnappedPoint(varctr) = 0.0#
                    Else
                        SnappedPoint(varctr) = 1.0#
                    End If
                Case VariableType.c_Integer
                    ' Int floors, so halves round up even for negative values: 2.5 gives 3 and
                    ' −2.5 gives −2. With a lower bound of 2.3, the value 2.4 rounds to 2 and is
                    ' nudged to 3.
                    intdum = Int(RealPoint(varctr))
                    If RealPoint(varctr) - intdum >= 0.5 Then
                        SnappedPoint(varctr) = intdum + 1.0#
                    Else
                        SnappedPoint(varctr) = intdum
                    End If
                    If SnappedPoint(varctr) < Varb(varctr).CurBound.lwr Then
                        SnappedPoint(varctr) = SnappedPoint(varctr) + 1.0#
                    End If
                    If SnappedPoint(varctr) > Varb(varctr).CurBound.upr Then
                        SnappedPoint(varctr) = SnappedPoint(varctr) - 1.0#
                    End If
                Case Else
                    SnappedPoint(varctr) = RealPoint(varctr)
            End Select
        Next
    End Sub


    ''' <summary>
    ''' Moves the enclosure constraints that Point satisfies from ECNotSat to the end of ECSat and
    ''' compacts ECNotSat, keeping the order of those left. Constraints already in ECSat are only
    ''' rechecked, with a message box if one fails, and this method never moves them back, so
    ''' NumECSat never falls here.
    ''' </summary>
    Private Sub SwitchLists(ByRef Point() As Double)
        Dim tempArray() As Integer
        Dim ctr, ctr2, tempnumECsat As Integer
        Dim myCon As Integer
        Dim brkout As Boolean

        ' tempArray has room for every unsatisfied constraint, which is the most that can remain.
        ReDim tempArray(NumECNotSat - 1)

        For ctr = 0 To NumECSat - 1
            If frmProgress.DefInstance.StopNow = True Then Exit For
            myCon = ECSat(ctr)
            If EnclosureConSatisfied(myCon, Point, brkout) = False Then
                'Confirm that this constraint is still satisfied
                MsgBox("Allegedly satisfied constraint " & ECSat(ctr) & " not actually satisfied!", MsgBoxStyle.OkOnly, "MProbe debug test")
            End If
        Next

        ctr2 = 0
        For ctr = 0 To NumECNotSat - 1
            myCon = ECNotSat(ctr)
            If EnclosureConSatisfied(myCon, Point, brkout) = True Then
                ReDim Preserve ECSat(NumECSat)
                ECSat(NumECSat) = ECNotSat(ctr)
                NumECSat = NumECSat + 1
            Else
                tempArray(ctr2) = ECNotSat(ctr)
                ctr2 = ctr2 + 1
            End If
        Next

        tempnumECsat = ctr2
        ' With none left, ECNotSat is erased; with no change it is kept as it is; otherwise it is
        ' replaced by the compacted copy.
        If tempnumECsat = 0 Then
            NumECNotSat = 0
            Erase ECNotSat
        Else
            If tempnumECsat = NumECNotSat Then
            Else
                'If NumECNotSat changes, then save the smaller ECnotsat array
                NumECNotSat = ctr2
                ReDim ECNotSat(NumECNotSat - 1)
                For ctr = 0 To NumECNotSat - 1
                    ECNotSat(ctr) = tempArray(ctr)
                Next
            End If
        End If
    End Sub


End Module
