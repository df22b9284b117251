Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math

''' <summary>
''' Shared settings and routines that sample near-feasible points. Variable bounds come from Varb,
''' constraints from Con, and array sizes from stats.n_var and stats.n_con.
''' </summary>
Module modBoxApproxFeasRegion

    ''' <summary>
    ''' Gradient components are clamped to plus or minus this value, so each squared term is at most
    ''' 1e20 and the gradient length stays finite. In the AMPL text, bounds at or beyond it are left
    ''' out.
    ''' </summary>
    Private Const Plinfy As Double = 10000000000.0#

    ''' <summary>
    ''' A constraint whose scaled violation (deviation divided by gradient length) is at or below
    ''' this value counts as satisfied and adds nothing to the consensus vector.
    ''' </summary>
    Public estSINFtolerance As Double

    Public NumRandomPoints As Integer
    Public MaxFeasibilityIterations As Integer
    ''' <summary>
    ''' Both public routines clear this at entry, so setting it only matters during a run. The loops
    ''' poll it after each DoEvents.
    ''' </summary>
    Public StopAndExit As Boolean
    ''' <summary>
    ''' A consensus vector shorter than this ends the attempt without success.
    ''' </summary>
    Public MovementTolerance As Double

    ''' <summary>
    ''' Point is changed in place and stays moved even when the attempt does not succeed. Every step
    ''' is clamped to Varb().Bound, not CurBound. Point must hold stats.n_var entries and
    ''' ConstraintIn stats.n_con.
    ''' </summary>
    Public Sub ConstraintConsensusMethod(ByRef Point() As Double, ByRef ConstraintIn() As Boolean, ByRef SuccessFinal As Boolean, ByRef Iterations As Integer)
        'This is a subroutine that attempts to find a feasible point for NLP from 
        'an arbitrary starting point by utilizing a subroutine found in
        '('Constraint-Following Approach to Solving a Class of
        ' Nonlinear Programming Problems' TS 328, WWW, Nov 1974, page 9)
        'It finds the constraint consensus vector, or a vector which tries to push 
        'all nonlinear contraints towards feasibility simultaneously.
        '
        'It is applied to a subset of the problem's constraints, given
        'in ConstraintIn(), a n_con vector.  Those constraints where ConstraintIn(i) =
        'True are the only ones that are addressed in the core of the subroutine. 
        'The code does *not* alter this array, so all infeasible constraints
        'must be listed in ConstraintIn(i) at the time the subroutine is called.
        '
        'A starting point is given in the n_var vector Point().  If a feasible
        'point for the constraints listed in ContraintIn is found, SuccessFinal
        ' is set to True and Point() contains the solution.  Otherwise a failure is 
        'indicated with SuccessFinal=False, Point() contains
        'the current point, and Iterations is set to -1. If StopAndExit is set by
        'another process, then the subroutine exits at once without any message;
        'again SuccessFinal=False.
        '

        Dim d As Double
        Dim Var As Integer
        Dim i As Integer, j As Integer
        Dim Deviation, scaleRun As Double
        Dim sign As Short
        Dim Mag, Length As Double
        Dim ConZero As Boolean

        Dim k As Integer
        Dim m As Integer
        Dim IterNum As Integer
        Dim ProjectVector(), ErrVal As Double
        Dim ConGradient() As Double
        Dim Scale As Double
        Dim NumActiveCons As Integer
        Dim rowCount() As Integer
        Dim ErrValInf As Boolean
        Dim FuncErr As Short
        ' Reset so that a stop request left over from an earlier run does not end this one at
        ' once.
        StopAndExit = False
        SuccessFinal = False
        Iterations = 0

        frmProgress.DefInstance.progRegionAnalysis.Minimum = 1
        ' k counts constraint visits across all iterations, so the bar reaches its maximum after
        ' MaxFeasibilityIterations full passes over the constraints.
        frmProgress.DefInstance.progRegionAnalysis.Maximum = MaxFeasibilityIterations * stats.n_con + 1

        k = 1
        For IterNum = 1 To MaxFeasibilityIterations

            ' Only the first iteration refreshes here; later refreshes come from the
            ' per-1000-visits check inside the constraint loop.
            If IterNum = 1 Then
                frmProgress.DefInstance.progRegionAnalysis.Value = k
                frmProgress.DefInstance.Text = "Progress: Finding Near-Feasible Point [" & VB6.Format(k / frmProgress.DefInstance.progRegionAnalysis.Maximum, "#0.000") & "]"
                Application.DoEvents()
                If frmProgress.DefInstance.StopNow Then Exit For
            End If

            ' Exit Sub skips ExitLoops, so on this path Iterations keeps the 0 set above rather
            ' than -1, and SuccessFinal stays False.
            If StopAndExit Then Exit Sub

            ReDim ProjectVector(stats.n_var - 1)
            d = 0
            NumActiveCons = 0
            ErrValInf = False
            ReDim rowCount(stats.n_var - 1)
            For j = 0 To stats.n_con - 1
                k = k + 1
                ' The form is refreshed and polled once per 1000 constraint visits, not on each
                ' one.
                If k Mod 1000 = 0 Then
                    frmProgress.DefInstance.progRegionAnalysis.Value = k
                    frmProgress.DefInstance.Text = "Progress: Finding Near-Feasible Point [" & VB6.Format(k / frmProgress.DefInstance.progRegionAnalysis.Maximum, "#0.000") & "]"
                    Application.DoEvents()
                    ' Leaves both loops with SuccessFinal still False, so Iterations becomes -1.
                    If frmProgress.DefInstance.StopNow Then GoTo ExitLoops
                End If
                If ConstraintIn(j) Then
                    'ConstraintIn(j) is true, so apply this constraint
                    '
                    i = NumActiveCons
                    '
                    'We'll need to know the *actual* value of
                    'Constraint(j) at our current test point
                    '
                    ConZero = False

                    ' A return value of zero or more signals an evaluation error. The constraint
                    ' is skipped for this pass, but ErrValInf records the error, and that flag
                    ' decides the outcome if nothing else is active.
                    FuncErr = MPrFuncVal(ErrVal, 1, j, Point)

                    ' sign is +1 when the value is below its lower bound, so the step goes along
                    ' the gradient to raise it. It is -1 when the value is above its upper bound,
                    ' so the step goes against the gradient.
                    sign = 1
                    If FuncErr >= 0 Then
                        ErrValInf = True
                    Else

                        'determine if constraint is feasible and, (if not)
                        'calc deviation from feasibility
                        Select Case Con(j).BoundType
                            Case GAMSlib.GAMSequ.dcGreatEqu
                                If ErrVal < Con(j).L_Bound Then
                                    'this is infeasible, so calculate magnitude of infeasibility
                                    Deviation = Con(j).L_Bound - ErrVal
                                    ConZero = True
                                    sign = 1
                                End If
                            Case GAMSlib.GAMSequ.dcLessEqu
                                If ErrVal > Con(j).U_Bound Then
                                    'this is infeasible, so calculate magnitude of infeasibility
                                    Deviation = ErrVal - Con(j).U_Bound
                                    sign = -1
                                    ConZero = True
                                End If
                            ' Both tests run, so if both hold, the upper-bound violation is the
                            ' one kept.
                            Case GAMSlib.GAMSequ.dcRange
                                If ErrVal < Con(j).L_Bound Then
                                    'this is infeasible, so calculate magnitude of infeasibility
                                    Deviation = Con(j).L_Bound - ErrVal
                                    ConZero = True
                                    sign = 1
                                End If
                                If ErrVal > Con(j).U_Bound Then
                                    'this is infeasible, so calculate magnitude of infeasibility
                                    Deviation = ErrVal - Con(j).U_Bound
                                    sign = -1
                                    ConZero = True
                                End If
                            ' Tested against both bounds, so the constraint counts as satisfied
                            ' only when ErrVal lies in [L_Bound, U_Bound].
                            Case GAMSlib.GAMSequ.dcEqu
                                If ErrVal < Con(j).L_Bound Then
                                    'this is infeasible, so calculate magnitude of infeasibility
                                    Deviation = Con(j).L_Bound - ErrVal
                                    ConZero = True
                                    sign = 1
                                ElseIf ErrVal > Con(j).U_Bound Then
                                    'this is infeasible, so calculate magnitude of infeasibility
                                    Deviation = ErrVal - Con(j).U_Bound
                                    sign = -1
                                    ConZero = True
                                End If
                        End Select

                    End If
                    If ConZero Then
                        'we have an active, *infeasible* constraint

                        ReDim ConGradient(stats.n_var - 1)

                        ' The fresh ReDim above zeroes every component, so variables outside
                        ' Con(j).VarNum keep a zero partial.
                        FuncErr = MPrGradVal(ConGradient, 1, j, Point)

                        If FuncErr >= 0 Then
                            ErrValInf = True
                        Else

                            'If we are here, then the constraint and its gradient are ok,
                            'so calculate the length of the gradient vector

                            Length = 0
                            ' Only the variables listed in Con(j).VarNum enter the length.
                            For m = 0 To Con(j).NumVars - 1
                                Var = Con(j).VarNum(m)

                                If ConGradient(Var) > Plinfy Then
                                    'Protect against overflows
                                    ConGradient(Var) = Plinfy

                                ElseIf ConGradient(Var) < -Plinfy Then
                                    'Protect against overflows
                                    ConGradient(Var) = -Plinfy

                                End If
                                Length = Length + ConGradient(Var) * ConGradient(Var)
                            Next m
                            Length = Sqrt(Length)
                            ' An infeasible constraint with a zero gradient gives no direction to
                            ' move, so it is flagged like an evaluation error.
                            If Length <= 0 Then
                                ErrValInf = True

                            Else
                                'Normalize the length of the gradient
                                scaleRun = Deviation / Length

                                'Next test the scalerun for feasibility
                                'If ok, this constraint contributes to the
                                'consensus vector

                                If scaleRun <= estSINFtolerance Then
                                Else
                                    ' scaleRun is the first-order step length that would remove
                                    ' the violation. For example, deviation 2 with gradient (3, 4)
                                    ' gives length 5 and scaleRun 0.4. The loop below turns this
                                    ' into (0.24, 0.32) times sign.
                                    NumActiveCons = NumActiveCons + 1
                                    d = d + scaleRun
                                    For m = 0 To Con(j).NumVars - 1
                                        'Transform the gradient into the
                                        'feasibility vector of this constraint
                                        'by scaling the gradient components
                                        Var = Con(j).VarNum(m)
                                        ' rowCount(Var) counts the contributing constraints that
                                        ' involve Var, so each component is later averaged only
                                        ' over those constraints.
                                        rowCount(Var) = rowCount(Var) + 1


                                        ' Unit gradient times sign times scaleRun gives this
                                        ' constraint's feasibility vector.
                                        ConGradient(Var) = (ConGradient(Var) / Length * sign) * scaleRun
                                        ProjectVector(Var) = ProjectVector(Var) + ConGradient(Var)


                                    Next m
                                End If
                            End If
                        End If

                    End If
                End If
            Next j

            ' ErrValInf is checked first. One evaluation error in a pass with no remaining
            ' violations therefore ends the attempt without success, even when every evaluated
            ' constraint is satisfied.
            If NumActiveCons = 0 Then
                'If no active constraints were found, then we have a feasible point
                'or a function or gradient evaluation error, two cases:

                If ErrValInf Then
                    'Constraint or gradient evaln error; Constraint-Consensus Method fails
                    SuccessFinal = False
                    Exit For

                Else
                    'This is a successful termination for this approach, but
                    'we'll let the higher-level routine check the function 
                    '     and gradient values for all of the constraints
                    SuccessFinal = True
                    Mag = 0
                    Exit For
                End If
            End If

            ' Each component is averaged over its own contributing constraints, not divided by
            ' NumActiveCons. If two constraints move x by 0.4 and 0.2 and a third does not involve
            ' x, x moves by 0.3.
            For Var = 0 To stats.n_var - 1
                If rowCount(Var) > 0 Then
                    ProjectVector(Var) = ProjectVector(Var) / rowCount(Var)
                Else
                    ProjectVector(Var) = 0
                End If
            Next Var
            'Now calculate the length of the projection vector

            Mag = 0
            For Var = 0 To stats.n_var - 1
                Mag = Mag + ProjectVector(Var) * ProjectVector(Var)
            Next Var
            Mag = Sqrt(Mag)

            ' Leaves with SuccessFinal False, so Iterations becomes -1. The pushes of the violated
            ' constraints have averaged out to almost nothing.
            If Mag < MovementTolerance Then Exit For

            ' A full consensus step; no line search is done.
            Scale = 1.0#

            ' Clamping uses Varb().Bound, not CurBound, so a point can end outside CurBound
            ' wherever Bound is wider.
            For Var = 0 To stats.n_var - 1
                'Update the current point using the projection vector

                Point(Var) = Point(Var) + (Scale * ProjectVector(Var))

                'Make sure that the point is within bounds

                If Point(Var) < Varb(Var).Bound.lwr Then
                    Point(Var) = Varb(Var).Bound.lwr
                End If
                If Point(Var) > Varb(Var).Bound.upr Then
                    Point(Var) = Varb(Var).Bound.upr
                End If
            Next Var

        Next IterNum

' Reached by the normal loop end, by Exit For, or by a stop request from the progress form.
ExitLoops:
        If SuccessFinal Then
            ' IterNum - 1 counts the steps actually taken: a starting point that is already
            ' feasible leaves at IterNum 1 and reports 0. If the loop runs out, SuccessFinal is
            ' False and -1 is reported.
            Iterations = IterNum - 1
        Else
            Iterations = -1
        End If

    End Sub


    ''' <summary>
    ''' Reports statistics on frmFeasible and in optional text files; it does not change Varb.
    ''' Starting points are drawn uniformly within CurBound.
    ''' </summary>
    Public Sub GenerateApproxFeasPoints()
        'This procedure used simple random points,
        '
        'This procedure applies three concepts
        '
        '   1) the constraint consensus method, which tries to find a feasible
        '      point from an arbitrary starting point, based on successive projection and 
        '      averaging of the infeasibility vectors indicated by the current active
        '      constraints. For more detail see the subroutine ConstraintConsensusMethod,
        '      which carries out a single such attempt 
        '
        '   2) the idea that if this procedure works, then it's likely to work
        '      well from several different initial points, with most good final points
        '      being reached from a subset of the random starting points. This 
        '      procedure randomly generates NumRandomPoints initial points and 
        '      attempts to calculate near-feasible points from each, outputing one
        '      to the file FeasiblePoints.txt for each trial.
        '
        '   3) the idea that a properly-tuned constraint consensus procedure
        '      won't just follow the most-infeasible constraint, but must try to
        '      simultaneously push as many constraints listed in the active set as
        '      possible towards the feasible region.  This idea is not directly
        '      used in a strict way in this procedure, but its implication is
        '      on my mind.
        '

        Dim k As Integer
        Dim TestNum As Integer
        Dim SumMinToBond, SumSquaresWithin As Double
        Dim NumInterPoints As Double

        Dim i, j As Integer
        Dim Simplexlength As Double
        Dim GradientErrors, GradientEvaluations, FunctionErrors, FunctionEvaluations As Integer
        Dim GradientErrorsAll, GradientEvaluationsAll, FunctionErrorsAll, FunctionEvaluationsAll As Integer
        ' Verbose levels: above 0 opens RandomPoints.txt (file 1) and FeasiblePoints.txt (file 2)
        ' for per-trial summaries. Above 1 adds point coordinates. Above 2 also opens
        ' IterationsLog.txt (file 3) with per-iteration vectors.
        Dim Verbose As Short
        StopAndExit = False

        If Verbose > 0 Then
            FileOpen(1, "RandomPoints.txt", OpenMode.Output, OpenAccess.Write)
            FileOpen(2, "FeasiblePoints.txt", OpenMode.Output, OpenAccess.Write)
        End If
        If Verbose > 2 Then
            FileOpen(3, "IterationsLog.txt", OpenMode.Output, OpenAccess.Write)
        End If

        Dim AMPLcheck As Boolean
        AMPLcheck = False
        ' When set, file 4 gets AMPL text for each trial. This is an objective measuring distance
        ' to the start or end point, plus var declarations with the finite CurBound limits and
        ' that point as the initial value.
        If AMPLcheck Then
            FileOpen(4, "AMPLtest.txt", OpenMode.Output, OpenAccess.Write)
        End If

        '

        Dim JacobianRow(stats.n_var - 1) As Double 'Used as grad from nonlinear programming function call
        Dim ExtractedVector(stats.n_var - 1) As Double
        Dim ProjectVector(stats.n_var - 1) As Double
        Dim k2, k3 As Integer
        Dim n As Integer
        Dim Line As String
        Dim r As Integer
        Dim Mag As Double
        Dim ActionNumberLast As Integer
        Dim Ind As Integer
        Dim ErrVal As Double
        Dim ErrValInf As Boolean
        Dim Scale As Double
        Dim EvalError As Short
        Dim ConstraintIncr As Short
        Dim ConstraintDir As Double
        Dim Infeasible As Boolean
        Dim Success As Boolean
        Dim c1, c2, c3, c4, c5 As Integer
        Dim RowNumbers() As Integer

        'First, write the names of the variables on the 1st line of the file
        If Verbose > 0 Then
            PrintLine(1, "List of variable names in order")
            For k = 0 To stats.n_var - 1
                PrintLine(1, "  " & Varb(k).Name)
            Next k

        End If

        'initialize the various counters
        c2 = 0
        c3 = 0
        c1 = 0
        FunctionEvaluationsAll = 0
        FunctionErrorsAll = 0
        c5 = 0
        GradientEvaluationsAll = 0
        GradientErrorsAll = 0
        c4 = 0
        For TestNum = 1 To NumRandomPoints
            Success = False
            FunctionEvaluations = 0
            FunctionErrors = 0
            GradientEvaluations = 0
            GradientErrors = 0
            Line = ""

            'first, create a random starting point
            For j = 0 To stats.n_var - 1
                ProjectVector(j) = Varb(j).CurBound.lwr + Rnd() * (Varb(j).CurBound.upr - Varb(j).CurBound.lwr)
                If Verbose > 1 Then
                    Line = Line & ProjectVector(j) & ", "
                End If
            Next j
            If Verbose > 1 Then PrintLine(1, TestNum & " Point= " & Line)
            Line = ""
            If AMPLcheck Then
                PrintLine(4)
                PrintLine(4, "# Added objective function to test distance to initial point")
                PrintLine(4, "minimize DistToFeas: sqrt(")
                For j = 0 To stats.n_var - 1
                    Line = "  (" & Varb(j).Name & "-(" & ProjectVector(j) & "))**2"
                    If j < stats.n_var - 1 Then Line = Line & " +"
                    PrintLine(4, Line)
                Next j
                PrintLine(4, ");")

                For j = 0 To stats.n_var - 1
                    Line = "var " & Varb(j).Name & " "
                    k = 0
                    ' k is a two-bit code: 1 means a finite lower bound, 2 a finite upper bound, 3
                    ' both. With lower 0 and upper 1e10 it is 1, and the line reads "var x >= 0,
                    ' := value;". k is set again as the iteration counter below.
                    If Varb(j).CurBound.lwr > Plinfy * -1 Then k += 1
                    If Varb(j).CurBound.upr < Plinfy Then k += 2
                    If k = 1 Or k = 3 Then Line = Line & ">= " & Varb(j).CurBound.lwr
                    If k = 3 Then Line = Line & ", "
                    If k = 2 Or k = 3 Then Line = Line & "<= " & Varb(j).CurBound.upr
                    If k > 0 Then Line = Line & ","
                    Line = Line & " := " & ProjectVector(j) & ";"
                    PrintLine(4, Line)
                Next
            End If
            'begin the core of the iteration
            For k = 1 To MaxFeasibilityIterations

                ' DoEvents on every iteration is what lets StopAndExit change during the run.
                frmFeasible.DefInstance.lblProgress.Text = "Point " & TestNum & ", iteration " & k & "."
                frmFeasible.DefInstance.lblProgress.Refresh()
                Application.DoEvents()
                ' Closes all four file numbers and returns without writing the summary.
                If StopAndExit Then
                    FileClose(1)
                    FileClose(2)
                    FileClose(3)
                    FileClose(4)
                    Exit Sub
                End If

                ReDim ExtractedVector(stats.n_var - 1)
                NumInterPoints = 0
                k3 = 0
                ErrValInf = False
                ReDim RowNumbers(stats.n_var - 1)

                'consider each constraint in term.  Note that we
                'are using *all* constraints, as we want to find a true
                'point in the feasible region.


                For k2 = 0 To stats.n_con - 1
                    ActionNumberLast = k3

                    'First, evaluate the nonlinear functions
                    EvalError = MPrFuncVal(ErrVal, 1, k2, ProjectVector)
                    FunctionEvaluations = FunctionEvaluations + 1
                    ConstraintIncr = 1


                    If EvalError >= 0 Then
                        ErrValInf = True
                        FunctionErrors = FunctionErrors + 1

                    Else
                        'determine if constraint is feasible and, (if not)
                        'calc deviation from feasibility
                        Infeasible = False
                        ' Unlike ConstraintConsensusMethod, the range and equality tests here use
                        ' <= and >=. A value exactly on a bound therefore also fetches a gradient,
                        ' but its Mag is 0, so it adds nothing unless estSINFtolerance is
                        ' negative.
                        Select Case Con(k2).BoundType
                            Case GAMSlib.GAMSequ.dcGreatEqu
                                If ErrVal >= Con(k2).L_Bound Then
                                    'constraint is feasible
                                    GoTo NextConstraint
                                End If
                                Mag = Con(k2).L_Bound - ErrVal
                                Infeasible = True
                                ConstraintIncr = 1
                            Case GAMSlib.GAMSequ.dcLessEqu
                                If ErrVal <= Con(k2).U_Bound Then
                                    'constraint is feasible
                                    GoTo NextConstraint
                                End If
                                Mag = ErrVal - Con(k2).U_Bound
                                ConstraintIncr = -1
                                Infeasible = True
                            Case GAMSlib.GAMSequ.dcRange
                                If ErrVal <= Con(k2).L_Bound Then
                                    Mag = Con(k2).L_Bound - ErrVal
                                    Infeasible = True
                                    ConstraintIncr = 1
                                End If
                                If ErrVal >= Con(k2).U_Bound Then
                                    Mag = ErrVal - Con(k2).U_Bound
                                    ConstraintIncr = -1
                                    Infeasible = True
                                End If
                            Case GAMSlib.GAMSequ.dcEqu
                                If ErrVal <= Con(k2).L_Bound Then
                                    Mag = Con(k2).L_Bound - ErrVal
                                    Infeasible = True
                                    ConstraintIncr = 1
                                ElseIf ErrVal >= Con(k2).U_Bound Then
                                    Mag = ErrVal - Con(k2).U_Bound
                                    ConstraintIncr = -1
                                    Infeasible = True
                                End If
                        End Select
                        If Not Infeasible Then GoTo NextConstraint

                        'if we are here, then the constraint
                        'is infeasible by distance Mag, so let's calculate
                        'the gradient and store its scaled components
                        'in ExtractedVector().  Variables with zero partial
                        'derivative will have values which were previously
                        'zeroed--and will remain zero

                        ReDim JacobianRow(stats.n_var - 1)

                        EvalError = MPrGradVal(JacobianRow, 1, k2, ProjectVector)
                        GradientEvaluations = GradientEvaluations + 1

                        If EvalError >= 0 Then
                            ErrValInf = True
                            GradientErrors = GradientErrors + 1

                        Else
                            'If we are here, then the constraint and its gradient
                            'are ok, so calculate the length of the gradient vector

                            Simplexlength = 0
                            For i = 0 To Con(k2).NumVars - 1
                                Ind = Con(k2).VarNum(i)

                                'Protect against some bizarre trick by the nonlinear
                                'functions defined in GAMS to return near-infinite derivatives
                                If JacobianRow(Ind) > Plinfy Then
                                    JacobianRow(Ind) = Plinfy
                                ElseIf JacobianRow(Ind) < (-1 * Plinfy) Then
                                    JacobianRow(Ind) = (-1 * Plinfy)
                                End If

                                Simplexlength = Simplexlength + JacobianRow(Ind) * JacobianRow(Ind)
                            Next i


                            Simplexlength = Sqrt(Simplexlength)
                            If Simplexlength <= 0 Then
                                'This indicates that the programmed gradient values are
                                'zero for this constraint, and since it is infeasible,
                                'this will lead to no steps, so:
                                ErrValInf = True
                            Else
                                'Normalize the length of the gradient

                                'Next test the scaled distance for feasibility
                                'If ok, this constraint contributes to the
                                'consensus vector

                                ConstraintDir = Mag / Simplexlength
                                ' ConstraintDir is the first-order distance to this constraint's
                                ' bound. For example, Mag 2 with gradient (3, 4) gives 0.4.
                                If ConstraintDir <= estSINFtolerance Then
                                Else
                                    k3 = k3 + 1
                                    ' NumInterPoints sums these distances and is printed as eSINF.
                                    ' After the trials, the same variable holds the averaged
                                    ' gradient evaluations.
                                    NumInterPoints = NumInterPoints + ConstraintDir
                                    If Verbose > 2 Then Line = Con(k2).name & " FeasVector: "
                                    For i = 0 To Con(k2).NumVars - 1
                                        Ind = Con(k2).VarNum(i)
                                        ' RowNumbers counts the contributing constraints per
                                        ' variable for the averaging below.
                                        RowNumbers(Ind) = RowNumbers(Ind) + 1


                                        JacobianRow(Ind) = JacobianRow(Ind) / Simplexlength * ConstraintIncr * ConstraintDir
                                        ExtractedVector(Ind) = ExtractedVector(Ind) + JacobianRow(Ind)
                                        If Verbose > 2 Then Line = Line & JacobianRow(Ind) & ","
                                    Next i
                                    If Verbose > 2 Then PrintLine(3, Line)
                                End If
                            End If
                        End If
                    End If
NextConstraint:
                Next k2


                'OK. If we are here, then ExtractedVector() contains the
                'sum of the feasibility vectors

                If k3 = 0 Then
                    'If no gradients were found, then we have a feasible point
                    'or a function or gradient evaluation error, two cases:
                    If ErrValInf Then
                        'Constraint or gradient evaln error; Constraint-Consensus Method fails
                        Success = False
                        If Verbose > 0 Then
                            Line = "Aborted: NINF=0, but func or grad evaln problems."
                            PrintLine(2, Line)
                            If Verbose > 2 Then PrintLine(3, Line)
                        End If
                        Exit For
                    Else
                        'This is a successful termination for this approach
                        Success = True
                        ' So the summary line shows a zero feasibility-vector length for a
                        ' success.
                        SumMinToBond = 0
                        Exit For
                    End If
                End If

                Line = "vector: "
                ' Each component is averaged over the constraints that involve it; variables no
                ' constraint touched get 0.
                For n = 0 To stats.n_var - 1
                    If RowNumbers(n) > 0 Then
                        ExtractedVector(n) = ExtractedVector(n) / RowNumbers(n)
                    Else
                        ExtractedVector(n) = 0
                    End If
                    Line = Line & ExtractedVector(n) & ", "
                Next n
                If Verbose > 2 Then PrintLine(3, Line)

                Line = ""

                'Now calculate the length of the projection vector
                SumMinToBond = 0.0
                For n = 0 To stats.n_var - 1
                    SumMinToBond = SumMinToBond + ExtractedVector(n) * ExtractedVector(n)
                Next n
                ' Length of the averaged vector, printed as LFV.
                SumMinToBond = Sqrt(SumMinToBond)
                If k = 1 AndAlso Verbose > 0 Then
                    PrintLine(1, TestNum & " estSINF=" & NumInterPoints & " LFV=" & SumMinToBond & " NINF=" & k3)
                End If

                ' Success stays False on this exit.
                If SumMinToBond < MovementTolerance Then
                    If Verbose > 0 Then
                        Line = "Aborted: final feasibility vector too short."
                        PrintLine(2, Line)
                        If Verbose > 2 Then PrintLine(3, Line)
                    End If
                    Exit For
                End If
                Scale = 1.0#
                Line = TestNum & ", " & k & ", eSINF:" & NumInterPoints & ", fac:" & Scale & ", NINF=" & k3 & vbCrLf
                For n = 0 To stats.n_var - 1
                    'Update the current point using the projection vector

                    ProjectVector(n) = ProjectVector(n) + (Scale * ExtractedVector(n))

                    'Make sure that the point is within bounds
                    If ProjectVector(n) < Varb(n).Bound.lwr Then
                        ProjectVector(n) = Varb(n).Bound.lwr
                    End If
                    If ProjectVector(n) > Varb(n).Bound.upr Then
                        ProjectVector(n) = Varb(n).Bound.upr
                    End If
                    If Verbose > 1 Then Line = Line & ProjectVector(n) & ", "
                Next n
                If Verbose > 2 Then PrintLine(3, Line & vbCrLf)
                Line = ""
            Next k 'loop back for next iteration
            ' After Exit For at iteration k, k - 1 steps were taken. After a full run the counter
            ' ends at MaxFeasibilityIterations + 1, so this gives MaxFeasibilityIterations. This
            ' matches IterNum - 1 in ConstraintConsensusMethod.
            k = k - 1

            Line = TestNum & " eSINF=" & NumInterPoints & " LFV=" & SumMinToBond & " NINF=" & k3 & " itns=" & k & " FuncErrs=" & FunctionErrors & " of " & FunctionEvaluations & " GradErrs=" & GradientErrors & " of " & GradientEvaluations
            If Success Then
                c3 = c3 + 1
                c2 = c2 + k
                c5 = c5 + FunctionEvaluations
                c4 = c4 + GradientEvaluations
                Line = Line & " success "
                If Verbose > 0 Then PrintLine(2, Line)
            Else
                c1 = c1 + 1
                Line = Line & " failed"
                If Verbose > 0 Then PrintLine(2, Line)
            End If
            If Verbose > 2 Then PrintLine(3, Line)
            If Verbose > 1 Then

                Line = "Point= "
                For n = 0 To stats.n_var - 1
                    Line = Line & ProjectVector(n) & ", "
                Next n
                PrintLine(2, Line)
                If Verbose > 2 Then
                    PrintLine(3, Line)
                End If
            End If
            Line = ""

            If AMPLcheck Then
                PrintLine(4)
                PrintLine(4, "# Added objective function to test distance to final point")
                PrintLine(4, "minimize DistToFeas: sqrt(")
                For j = 0 To stats.n_var - 1
                    Line = "  (" & Varb(j).Name & "-(" & ProjectVector(j) & "))**2"
                    If j < stats.n_var - 1 Then Line = Line & " +"
                    PrintLine(4, Line)
                Next j
                PrintLine(4, ");")
                For j = 0 To stats.n_var - 1
                    Line = "var " & Varb(j).Name & " "
                    r = 0
                    ' Same finite-bound test as the one using Plinfy, written with a literal of
                    ' equal value.
                    If Varb(j).CurBound.lwr > -1.0E+10 Then r = r + 1
                    If Varb(j).CurBound.upr < 1.0E+10 Then r = r + 2
                    If r = 1 Or r = 3 Then Line = Line & ">= " & Varb(j).CurBound.lwr
                    If r = 3 Then Line = Line & ", "
                    If r = 2 Or r = 3 Then Line = Line & "<= " & Varb(j).CurBound.upr
                    If r > 0 Then Line = Line & ","
                    Line = Line & " := " & ProjectVector(j) & ";"
                    PrintLine(4, Line)
                Next
            End If
            ' These totals cover all trials, including failures, and feed the final label.
            FunctionErrorsAll = FunctionErrorsAll + FunctionErrors
            FunctionEvaluationsAll = FunctionEvaluationsAll + FunctionEvaluations
            GradientErrorsAll = GradientErrorsAll + GradientErrors
            GradientEvaluationsAll = GradientEvaluationsAll + GradientEvaluations

        Next TestNum 'Loop back for next random point
        ' The three variables are reused for per-success averages of iterations, function
        ' evaluations and gradient evaluations. They stay 0 when no trial succeeded, which avoids
        ' dividing by zero.
        SumSquaresWithin = 0
        SumMinToBond = 0
        NumInterPoints = 0
        If c3 > 0 Then
            SumSquaresWithin = c2 / c3
            SumMinToBond = c5 / c3
            NumInterPoints = c4 / c3
        End If
        If Verbose > 0 Then

            PrintLine(2, "Trials=" & NumRandomPoints & " Successes=" & c3 & " Failures=" & c1 & " AvgSuccessItns=" & SumSquaresWithin & " AvgFcnEvalns/Success=" & SumMinToBond & " AvgGradEvalns/Success=" & NumInterPoints)

        End If

        frmFeasible.DefInstance.lblProgress.Text = "Done. Trials=" & NumRandomPoints & " Successes=" & c3 & " Failures=" & c1 & ". Function evaluation failures=" & FunctionErrorsAll & " of " & FunctionEvaluationsAll & ". Gradient evaluation failures=" & GradientErrorsAll & " of " & GradientEvaluationsAll & "."
        frmFeasible.DefInstance.lblProgress.Refresh()


        FileClose(1)
        FileClose(2)
        FileClose(3)
        FileClose(4)

    End Sub

    ''' <summary>
    ''' Changes Varb().CurBound in place. Each variable reached by at least one successful attempt
    ''' gets bounds no wider than its box widened by half the box width on each side. Bounds are
    ''' only tightened, never loosened.
    ''' </summary>
    Public Sub TightenBoundsViaConstraintConsensus()
        'Call this subroutine by selecting Analysis menu item "Tighten bounds via CC"
        'It generates a list of near-feasible points using the constraint 
        'consensus method, builds a box around them, and then tightens 
        'bounds on each variable appropriately.
        Dim BoxLwr(), BoxUpr() As Double
        Dim MarginLwr(), MarginUpr() As Double

        'The following is just an array to record the state of the box
        'in each dimension, and is not returned to the calling program
        Dim Box_With_All_Optimization_Variables() As Short
        Dim WidthBefore As Double
        Dim Success, Failure As Integer
        Dim Outside As Integer
        Dim BoundsTightened As Integer
        Dim DimTyped As Integer
        Dim i As Integer
        Dim DeltaBeside As Double
        Dim TempNewBound As Double
        Dim RandomDraw As Double
        Dim ConstraintList() As Boolean
        Dim Point() As Double
        Dim SumSquaresWithin As Double
        Dim SuccessLatest As Boolean
        Dim SuccessFinal As Boolean
        Dim BoxMargin As Double
        Dim Exitmessage As String
        Dim DoneMessage As String
        Dim NumSuccessfulEndings As Integer
        Dim Iterations As Integer
        Dim TestNum As Integer
        Dim Needs, Have As Integer
        Dim DiffCurrent As Double
        ReDim BoxLwr(stats.n_var - 1)
        ReDim BoxUpr(stats.n_var - 1)
        ReDim MarginLwr(stats.n_var - 1)
        ReDim MarginUpr(stats.n_var - 1)
        ReDim Point(stats.n_var - 1)
        ReDim Box_With_All_Optimization_Variables(stats.n_var - 1)
        ' All True, which meets ConstraintConsensusMethod's rule that every infeasible constraint
        ' must be listed.
        ReDim ConstraintList(stats.n_con - 1)

        For i = 0 To stats.n_var - 1
            Box_With_All_Optimization_Variables(i) = 0
        Next i

        'In this subroutine we will be generating random points using the
        'constraint consensus method, applied to all constraints
        For i = 0 To stats.n_con - 1
            ConstraintList(i) = True
        Next i

        StopAndExit = False
        SuccessFinal = False
        ' Margin width on each side of the box: with estSINFtolerance 1e-6 it is 1e-5.
        BoxMargin = 10 * estSINFtolerance
        '
        'First, set the test variables to their starting values
        SumSquaresWithin = 0
        Success = 0
        NumSuccessfulEndings = 0
        Needs = 0
        Have = 0
        Outside = 0
        Failure = 0
        '

        For TestNum = 1 To NumRandomPoints
            If StopAndExit Then Exit For

            frmFeasible.DefInstance.lblProgress.Text = "Random point " & TestNum & " of " & NumRandomPoints & "."
            frmFeasible.DefInstance.lblProgress.Refresh()
            Application.DoEvents()
            If StopAndExit Then Exit For

            ' Per-coordinate schedule: state 0 draws from all of CurBound, and state 1 draws from
            ' the margin. State 2 draws within the box 10% of the time, the margin 70%, and beyond
            ' the margin 20%.
            For DimTyped = 0 To stats.n_var - 1
                'Variables not yet in the box get a starting coordinate
                'chosen anywhere within their current bounds
                If Box_With_All_Optimization_Variables(DimTyped) = 0 Then
                    GoTo ChooseProportion
                End If

                'Choose at random whether to look to the left or to the right
                SuccessLatest = False
                ' SuccessLatest is reused here as a side flag: True picks the lower side.
                If Rnd() < 0.5 Then SuccessLatest = True
                If Box_With_All_Optimization_Variables(DimTyped) = 1 Then
                    GoTo SelectVertex
                End If

                'Choose between selecting within the current box,
                'within the margin around it, or beyond the margin

                RandomDraw = Rnd()
                ' A draw below 0.1 falls through to SelectWithin.
                If RandomDraw < 0.1 Then
                    'Choose within the current box
                ElseIf RandomDraw < 0.8 Then
                    GoTo SelectVertex
                Else
                    GoTo SelectOutside
                End If

' Needs, Have, Outside and Failure count how often each region was used: inside the box, the
' margin, beyond the margin, and the whole CurBound range.
SelectWithin:
                'Select a coordinate inside the current box
                'along the respective axis
                Point(DimTyped) = BoxLwr(DimTyped) + Rnd() * (BoxUpr(DimTyped) - BoxLwr(DimTyped))
                Needs = Needs + 1
                GoTo DoneVertex
                '
SelectVertex:
                'Select a coordinate in the margin next to the box
                If SuccessLatest Then
                    'Choose the left side
                    If BoxLwr(DimTyped) = MarginLwr(DimTyped) Then GoTo SelectOutside

                    ' Reached only when the margin on this side is nonempty; a margin that has
                    ' collapsed onto the box goes on to SelectOutside.
                    Point(DimTyped) = MarginLwr(DimTyped) + Rnd() * (BoxLwr(DimTyped) - MarginLwr(DimTyped))
                Else
                    'Choose the right side
                    If BoxUpr(DimTyped) = MarginUpr(DimTyped) Then GoTo SelectOutside

                    Point(DimTyped) = BoxUpr(DimTyped) + Rnd() * (MarginUpr(DimTyped) - BoxUpr(DimTyped))
                End If
                Have = Have + 1
                GoTo DoneVertex
SelectOutside:
                'Select a coordinate between the margin and the current bound
                If SuccessLatest Then
                    ' If the region beyond the margin on this side is empty, the draw uses the
                    ' whole CurBound range.
                    If Varb(DimTyped).CurBound.lwr = MarginLwr(DimTyped) Then GoTo ChooseProportion

                    Point(DimTyped) = Varb(DimTyped).CurBound.lwr + Rnd() * (MarginLwr(DimTyped) - Varb(DimTyped).CurBound.lwr)
                Else
                    If Varb(DimTyped).CurBound.upr = MarginUpr(DimTyped) Then GoTo ChooseProportion

                    Point(DimTyped) = MarginUpr(DimTyped) + Rnd() * (Varb(DimTyped).CurBound.upr - MarginUpr(DimTyped))
                End If
                Outside = Outside + 1
                GoTo DoneVertex
ChooseProportion:
                'Choose a random coordinate within the current bounds

                Point(DimTyped) = Varb(DimTyped).CurBound.lwr + Rnd() * (Varb(DimTyped).CurBound.upr - Varb(DimTyped).CurBound.lwr)
                ' Failure counts whole-range draws, not failed attempts.
                Failure = Failure + 1
DoneVertex:
            Next DimTyped


            'Try to find a feasible point from this starting point
            'using the constraint consensus method

            Call ConstraintConsensusMethod(Point, ConstraintList, SuccessFinal, Iterations)
            ' Counts every run that returns a non-negative count, and SumSquaresWithin sums their
            ' iterations. The message below reports NumSuccessfulEndings instead.
            If Iterations >= 0 Then
                Success = Success + 1
                SumSquaresWithin = SumSquaresWithin + Iterations
            End If
            If SuccessFinal Then
                NumSuccessfulEndings = NumSuccessfulEndings + 1
            End If

            '
            'Now it's time to use this feasible point to update
            'the current box boundaries
            If SuccessFinal Then
                'The box spans the minimum and maximum of the
                'near-feasible points; the margin lies around it
                '
                For DimTyped = 0 To stats.n_var - 1
                    If SuccessFinal Then
                        If Box_With_All_Optimization_Variables(DimTyped) = 0 Then
                            'First point in the box for this variable
                            BoxLwr(DimTyped) = Point(DimTyped)
                            BoxUpr(DimTyped) = Point(DimTyped)
                            ' The margin extends BoxMargin beyond the box but never past CurBound.
                            MarginLwr(DimTyped) = BoxLwr(DimTyped) - BoxMargin
                            If MarginLwr(DimTyped) < Varb(DimTyped).CurBound.lwr Then
                                MarginLwr(DimTyped) = Varb(DimTyped).CurBound.lwr
                            End If
                            MarginUpr(DimTyped) = BoxUpr(DimTyped) + BoxMargin
                            If MarginUpr(DimTyped) > Varb(DimTyped).CurBound.upr Then
                                MarginUpr(DimTyped) = Varb(DimTyped).CurBound.upr
                            End If
                            Box_With_All_Optimization_Variables(DimTyped) = 1
                        Else
                            'Test for adjusting the left side
                            If Point(DimTyped) < BoxLwr(DimTyped) Then
                                BoxLwr(DimTyped) = Point(DimTyped)
                                MarginLwr(DimTyped) = BoxLwr(DimTyped) - BoxMargin
                                If MarginLwr(DimTyped) < Varb(DimTyped).CurBound.lwr Then
                                    MarginLwr(DimTyped) = Varb(DimTyped).CurBound.lwr
                                End If
                            End If
                            'Test for adjusting the right side
                            If Point(DimTyped) > BoxUpr(DimTyped) Then
                                BoxUpr(DimTyped) = Point(DimTyped)
                                MarginUpr(DimTyped) = BoxUpr(DimTyped) + BoxMargin
                                If MarginUpr(DimTyped) > Varb(DimTyped).CurBound.upr Then
                                    MarginUpr(DimTyped) = Varb(DimTyped).CurBound.upr
                                End If
                            End If
                        End If
                    End If
                    ' Points are clamped to Bound, not CurBound, so a box edge can pass CurBound.
                    ' This keeps the margin enclosing the box in that case.
                    If MarginLwr(DimTyped) > BoxLwr(DimTyped) Then
                        MarginLwr(DimTyped) = BoxLwr(DimTyped)
                    End If
                    If MarginUpr(DimTyped) < BoxUpr(DimTyped) Then
                        MarginUpr(DimTyped) = BoxUpr(DimTyped)
                    End If
                    ' Refreshes the state after the box edges may have moved apart.
                    If Box_With_All_Optimization_Variables(DimTyped) > 0 Then
                        If BoxLwr(DimTyped) = BoxUpr(DimTyped) Then
                            Box_With_All_Optimization_Variables(DimTyped) = 1
                        Else
                            Box_With_All_Optimization_Variables(DimTyped) = 2
                        End If
                    End If

                Next DimTyped
            End If
        Next TestNum
        '
        'Note: Box_With_All_Optimization_Variables is 0 when the variable is *not*
        '      in the box, 1 if the box has zero width in that dimension and 2 if
        '      the box has a positive width in that dimension

        'OK, we are done creating the points, so now tighten the bounds
        'to the box, widened by half its width on each side

        WidthBefore = 0
        BoundsTightened = 0
        For DimTyped = 0 To stats.n_var - 1

            'Only variables that are in the box are considered
            SuccessFinal = False
            If Box_With_All_Optimization_Variables(DimTyped) > 0 Then
                ' With box [2, 4] and CurBound [0, 10], DeltaBeside is 1 and the new bounds are
                ' [1, 5]. A zero-width box gives DeltaBeside 0, so each bound moves to that single
                ' coordinate wherever that is tighter.
                DeltaBeside = (BoxUpr(DimTyped) - BoxLwr(DimTyped)) / 2
                DiffCurrent = Varb(DimTyped).CurBound.upr - Varb(DimTyped).CurBound.lwr
                TempNewBound = BoxLwr(DimTyped) - DeltaBeside
                ' Each side moves only inward.
                If TempNewBound > Varb(DimTyped).CurBound.lwr Then
                    Varb(DimTyped).CurBound.lwr = TempNewBound
                    SuccessFinal = True
                End If
                TempNewBound = BoxUpr(DimTyped) + DeltaBeside
                If TempNewBound < Varb(DimTyped).CurBound.upr Then
                    Varb(DimTyped).CurBound.upr = TempNewBound
                    SuccessFinal = True
                End If
            End If
            ' Counted once per variable, even when both sides were tightened.
            If SuccessFinal Then
                BoundsTightened = BoundsTightened + 1
            End If
            WidthBefore = WidthBefore + DiffCurrent - (Varb(DimTyped).CurBound.upr - Varb(DimTyped).CurBound.lwr)
        Next DimTyped
        WidthBefore = WidthBefore / stats.n_var

        'Provide output here containing the number of successful endings
        'and the number of bounds tightened
        If Success > 0 Then
            SumSquaresWithin = SumSquaresWithin / Success
        End If

        ' Exit For leaves TestNum at the trial about to start, so TestNum - 1 trials were done.
        If StopAndExit Then
            Exitmessage = "Halted after " & TestNum - 1 & " random starting points."
        Else
            Exitmessage = "Finished."
        End If
        DoneMessage = Exitmessage & " " & NumSuccessfulEndings & " successful terminations. Bounds tightened on " & BoundsTightened & " of " & stats.n_var & " variables."

        frmFeasible.DefInstance.lblProgress.Text = "Waiting to begin."
        frmFeasible.DefInstance.lblProgress.Refresh()
        ' The form is hidden before the modal message box appears.
        frmFeasible.DefInstance.Hide()
        MsgBox(DoneMessage, MsgBoxStyle.OKOnly, "MProbe: Bounds Tightened via Constraint Consensus Method")

        'Update the variables dialogue as well
        frmSortVariables.DefInstance.UpdateGrid()
        frmSortVariables.DefInstance.Refresh()
    End Sub
End Module
