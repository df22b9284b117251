Option Strict Off
Option Explicit On
Module modShrinkBox
    Private VLo() As Double
    Private VUp() As Double
    Private CVLTLo() As Double
    Private CVLTUp() As Double
    Private CVGTLo() As Double
    Private CVGTUp() As Double

    ''' <summary>
    ''' Rounds binary and integer entries of ThisPoint in place and leaves other types unchanged.
    ''' ThisPoint must hold stats.n_var entries.
    ''' </summary>
    Public Sub SnapThisPoint(ByRef ThisPoint() As Double)
        Dim i As Integer
        Dim IntValue As Double
        For i = 0 To stats.n_var - 1
            Select Case Varb(i).Type
                Case VariableConst.Binary
                    If ThisPoint(i) < 0.5 Then
                        ThisPoint(i) = 0
                    Else
                        ThisPoint(i) = 1
                    End If
                Case VariableConst.Integer_Renamed
                    ' Int floors, so halves round up even for negatives: 2.5 gives 3 and -2.5
                    ' gives -2.
                    IntValue = Int(ThisPoint(i))
                    If ThisPoint(i) - IntValue >= 0.5 Then
                        ThisPoint(i) = IntValue + 1
                    Else
                        ThisPoint(i) = IntValue
                    End If
                    ' Rounding can step past a bound, and one step back returns it inside: 3.7
                    ' with upr 3.8 rounds to 4 and goes back to 3.
                    If ThisPoint(i) < Varb(i).CurBound.lwr Then
                        ThisPoint(i) = ThisPoint(i) + 1
                    End If
                    If ThisPoint(i) > Varb(i).CurBound.upr Then
                        ThisPoint(i) = ThisPoint(i) - 1
                    End If
            End Select
        Next i
    End Sub
    ''' <summary>
    ''' GuessLo and GuessUp are indexed by position within ThisCon, while grad and ThisPoint are
    ''' indexed by variable number.
    ''' </summary>
    Private Sub EstimateActiveBounds(ByRef ThisCon As Integer, ByRef ThisPoint() As Double, ByRef LHS As Double, ByRef GuessLo() As Double, ByRef GuessUp() As Double)
        Dim grad() As Double
        ReDim grad(stats.n_var - 1)
        Dim myvar As Integer
        Dim errcode As Integer
        Dim iv As Integer
        Dim Lo, Up As Boolean
        Dim i As Integer
        For i = 0 To Con(ThisCon).NumVars - 1
            iv = Con(ThisCon).VarNum(i)
            ' The defaults of ±1e10 are kept when the gradient fails, when its entry is within
            ' LinTolerance of zero, or when the constraint has no bound on that side.
            GuessLo(i) = -10000000000.0#
            GuessUp(i) = 10000000000.0#
        Next i
        errcode = MPrGradVal(grad, 1, ThisCon, ThisPoint)
        If errcode >= 0 Then
            Exit Sub
        End If
        'Are we at LHS ~ UPPER?
        If LHS <= Con(ThisCon).U_Bound + LinTolerance Then
            Up = True
        Else
            Up = False
        End If
        If LHS >= Con(ThisCon).L_Bound - LinTolerance Then
            Lo = True
        Else
            Lo = False
        End If
        ' Each guess is one linear step from the current value toward a bound. With x 2, LHS 5,
        ' U_Bound 7 and grad 2, GuessUp is 3.
        For i = 0 To Con(ThisCon).NumVars - 1
            iv = Con(ThisCon).VarNum(i)
            If System.Math.Abs(grad(iv)) > LinTolerance Then
                ' Type 3 has no upper bound and type 2 has no lower bound.
                If Con(ThisCon).BoundType <> 3 Then
                    If Up Then
                        If grad(iv) > 0 Then
                            GuessUp(i) = ThisPoint(iv) + (Con(ThisCon).U_Bound - LHS) / grad(iv)
                        Else
                            GuessUp(i) = ThisPoint(iv) - (Con(ThisCon).U_Bound - LHS) / grad(iv)
                        End If
                    Else
                        If grad(iv) > 0 Then
                            GuessUp(i) = ThisPoint(iv) - (LHS - Con(ThisCon).U_Bound) / grad(iv)
                        Else
                            GuessUp(i) = ThisPoint(iv) + (LHS - Con(ThisCon).U_Bound) / grad(iv)
                        End If
                    End If
                End If
                If Con(ThisCon).BoundType <> 2 Then
                    If Lo Then
                        If grad(iv) > 0 Then
                            GuessLo(i) = ThisPoint(iv) - (LHS - Con(ThisCon).L_Bound) / grad(iv)
                        Else
                            GuessLo(i) = ThisPoint(iv) + (LHS - Con(ThisCon).L_Bound) / grad(iv)
                        End If
                    Else
                        If grad(iv) > 0 Then
                            GuessLo(i) = ThisPoint(iv) + (Con(ThisCon).L_Bound - LHS) / grad(iv)
                        Else
                            GuessLo(i) = ThisPoint(iv) - (Con(ThisCon).L_Bound - LHS) / grad(iv)
                        End If
                    End If
                End If
            End If
            ' Clamping to ±1e10 also limits large steps from a gradient just above LinTolerance.
            If GuessUp(i) > 10000000000.0# Then
                GuessUp(i) = 10000000000.0#
            End If
            If GuessLo(i) < -10000000000.0# Then
                GuessLo(i) = -10000000000.0#
            End If
        Next i
    End Sub

    Private Sub GetNucleus(ByRef ThisCon As Integer)
        'Clamps the ranges of the variables in constraint ThisCon to intervals around zero of
        'width 10^(j-1), j = 1 to 5, and tests random points in each interval.  The bounds are
        'finally clamped with the largest interval in which points passed the test.

        Dim ThisPoint() As Double
        Dim GridPoint() As Double
        Dim ReshapedPoint() As Double
        Dim LHS As Double
        Dim myvar As Integer
        Dim errcode As Integer
        Dim i, k, kvar, j As Integer
        Dim NumPass, NumNeg, NumPos As Integer
        Dim HasPass As Boolean
        Dim digits As Integer
        Dim shrink As Double
        Dim NumTest As Integer = 100
        Dim IsTight As Boolean

        ReDim ThisPoint(Con(ThisCon).NumVars - 1)
        ReDim GridPoint(Con(ThisCon).NumVars - 1)
        ReDim ReshapedPoint(stats.n_var - 1)
        digits = 0
        ' The windows grow tenfold, with shrink at 1, 10, 100, 1000 and 10000. A range that has
        ' zero as an end or inside is clipped to [-shrink, shrink]. A range that does not reach
        ' zero is sampled whole.
        For j = 1 To 5
            HasPass = False
            shrink = 10 ^ (j - 1)
            For i = 0 To Con(ThisCon).NumVars - 1
                myvar = Con(ThisCon).VarNum(i)
                GridPoint(i) = Varb(myvar).CurBound.lwr
                ThisPoint(i) = Varb(myvar).CurBound.upr
                If Varb(myvar).CurBound.lwr = 0 Then
                    GridPoint(i) = 0
                    If Varb(myvar).CurBound.upr > shrink Then
                        ThisPoint(i) = shrink
                    End If
                ElseIf Varb(myvar).CurBound.upr = 0 Then
                    ThisPoint(i) = 0
                    If Varb(myvar).CurBound.lwr < -shrink Then
                        GridPoint(i) = -shrink
                    End If
                Else
                    If Varb(myvar).CurBound.lwr <= 0 And Varb(myvar).CurBound.upr >= 0 Then
                        If Varb(myvar).CurBound.lwr < -shrink Then
                            GridPoint(i) = -shrink
                        End If
                        If Varb(myvar).CurBound.upr > shrink Then
                            ThisPoint(i) = shrink
                        End If
                    End If
                End If
                If GridPoint(i) > Varb(myvar).CurBound.lwr Or ThisPoint(i) < Varb(myvar).CurBound.upr Then 'There would be some shrinkage
                    HasPass = True
                End If
            Next i

            ' Windows only widen as j grows, so once no variable is clipped, a larger j cannot
            ' clip either.
            If Not HasPass Then 'This shrinkage will have no effect on the variables in the constraint
                ' The whole ranges are then the largest interval, so nothing is clamped.
                digits = 0
                Exit For
            Else
                NumPass = 0
                NumPos = 0
                NumNeg = 0
                For k = 1 To NumTest
                    For i = 0 To Con(ThisCon).NumVars - 1
                        myvar = Con(ThisCon).VarNum(i)
                        ' ReshapedPoint spans all variables, but only this constraint's variables
                        ' are drawn. The rest keep their earlier values, zero at first.
                        ReshapedPoint(myvar) = GridPoint(i) + Rnd() * (ThisPoint(i) - GridPoint(i))
                    Next i
                    If SnapDiscreteVariables Then
                        SnapThisPoint(ReshapedPoint)
                    End If
                    ' Types 2 and 3 test through ConSatisfied, which allows LinTolerance. Types 4
                    ' and 5 compare LHS to the bounds exactly and also count misses below L_Bound
                    ' (NumNeg) and above U_Bound (NumPos).
                    If Con(ThisCon).BoundType = 2 Or Con(ThisCon).BoundType = 3 Then
                        If ConSatisfied(ThisCon, ReshapedPoint, IsTight) Then
                            NumPass = NumPass + 1
                        End If
                    Else
                        errcode = MPrFuncVal(LHS, 1, ThisCon, ReshapedPoint)
                        If errcode < 0 Then
                            If LHS <= Con(ThisCon).U_Bound And LHS >= Con(ThisCon).L_Bound Then
                                NumPass = NumPass + 1
                            ElseIf LHS <= Con(ThisCon).U_Bound Then
                                NumNeg = NumNeg + 1
                            ElseIf LHS >= Con(ThisCon).L_Bound Then
                                NumPos = NumPos + 1
                            End If
                        End If
                    End If
                Next k
                ' digits keeps the largest j whose window passed. A later j that fails does not
                ' reset it. For types 4 and 5, misses on both sides of the band also make the
                ' window pass.
                Select Case Con(ThisCon).BoundType
                    Case 2, 3
                        If NumPass > 0 Then
                            digits = j
                        End If
                    Case 4, 5
                        If (NumNeg > 0 And NumPos > 0) Or NumPass > 0 Then
                            digits = j
                        End If
                End Select
            End If
        Next j
        ' When digits is 0 no window passed or the windows grew to the whole ranges, and the
        ' bounds stay as they are. Otherwise the
        ' passing window is applied: digits 3 clips [-500, 800] to [-100, 100].
        If digits > 0 Then
            shrink = 10 ^ (digits - 1)
            For i = 0 To Con(ThisCon).NumVars - 1
                myvar = Con(ThisCon).VarNum(i)
                If Varb(myvar).CurBound.lwr = 0 Then
                    If Varb(myvar).CurBound.upr > shrink Then
                        Varb(myvar).CurBound.upr = shrink
                    End If
                ElseIf Varb(myvar).CurBound.upr = 0 Then
                    If Varb(myvar).CurBound.lwr < -shrink Then
                        Varb(myvar).CurBound.lwr = -shrink
                    End If
                Else
                    If Varb(myvar).CurBound.lwr <= 0 And Varb(myvar).CurBound.upr >= 0 Then
                        If Varb(myvar).CurBound.lwr < -shrink Then
                            Varb(myvar).CurBound.lwr = -shrink
                        End If
                        If Varb(myvar).CurBound.upr > shrink Then
                            Varb(myvar).CurBound.upr = shrink
                        End If
                    End If
                End If
                If GridPoint(i) > Varb(myvar).CurBound.lwr Or ThisPoint(i) < Varb(myvar).CurBound.upr Then
                    'There would be some shrinkage
                    HasPass = True
                End If
            Next i
        End If
    End Sub

    Private Sub LinearInterval(ByRef ThisCon As Integer)
        'If we have linearity in variable x_j over the current data ranges of some constraint,
        'ThisCon, a bound that is violated everywhere in part of a variable's test interval lets
        'the test interval be shrunk immediately.

        'Get the derivatives of the constraint using the midpoints of the ranges of all variables.

        Dim grad(stats.n_var - 1) As Double
        Dim deriv(Con(ThisCon).NumVars - 1) As Double
        Dim errcode, myvar As Integer
        Dim ThisLimit, lo_limit As Double
        Dim IVar(,) As Integer

        Dim dlow, dup, CheckVar, iv, i, j As Integer
        Dim ThisLHS As Double
        Dim checkpoint(stats.n_var - 1) As Double

        For i = 0 To Con(ThisCon).NumVars - 1
            myvar = Con(ThisCon).VarNum(i)
            checkpoint(myvar) = (Varb(myvar).CurBound.lwr + Varb(myvar).CurBound.upr) / 2
        Next i
        If SnapDiscreteVariables Then
            SnapThisPoint(checkpoint)
        End If
        errcode = MPrGradVal(grad, 1, ThisCon, checkpoint) 'Mid-point derivatives
        ' A non-negative errcode means the gradient could not be evaluated, and no bounds change.
        If errcode >= 0 Then
            Exit Sub
        End If
        For i = 0 To Con(ThisCon).NumVars - 1
            myvar = Con(ThisCon).VarNum(i)
            deriv(i) = grad(myvar)
        Next i
        ' The constraint is treated as the sum of deriv(j) times variable j, with deriv taken at
        ' the midpoint. For the upper bound the other terms take their smallest possible sum, so
        ' deriv(i) * x_i <= U_Bound - lo_limit must hold.
        If Con(ThisCon).BoundType <> 3 Then 'Ckeck upper bound
            For i = 0 To Con(ThisCon).NumVars - 1
                If System.Math.Abs(deriv(i)) > LinTolerance Then
                    'We have a non-zero derivative of the upper bound of the offending constraint with respect to var i
                    myvar = Con(ThisCon).VarNum(i)
                    'Check each other varible to come up with a limit on myvar
                    lo_limit = 0
                    For j = 0 To Con(ThisCon).NumVars - 1
                        If j <> i Then 'different variable contributes to the choice
                            dlow = Con(ThisCon).VarNum(j)
                            If deriv(j) < 0 Then
                                lo_limit = lo_limit + deriv(j) * Varb(dlow).CurBound.upr
                            Else
                                lo_limit = lo_limit + deriv(j) * Varb(dlow).CurBound.lwr
                            End If
                        End If
                    Next j
                    'The lower value of myvar that can allow constraint ThisCon to be satisfied is ThisLimit.
                    ThisLimit = (Con(ThisCon).U_Bound - lo_limit) / deriv(i)
                    ' Example: 2x + 3y <= 12 with y in [1, 5] gives lo_limit 3 and x <= 4.5. A
                    ' negative deriv flips the inequality into a lower limit. A limit beyond the
                    ' opposite bound means no value of the variable meets the constraint.
                    If deriv(i) > 0 Then 'Then the following limit is a new upper limit for myvar  16/10/2002
                        If ThisLimit < Varb(myvar).CurBound.upr Then
                            If ThisLimit >= Varb(myvar).CurBound.lwr Then
                                ' Bounds change in place, so variables checked later in the same
                                ' pass already see the tightened ranges.
                                Varb(myvar).CurBound.upr = ThisLimit
                            Else
                                ' The message does not stop the pass. Bounds stay as they were,
                                ' and one constraint can raise several messages.
                                MsgBox("Linear infeasibility involving constraint " & Con(ThisCon).name & " detected!  Apply the infeasibility analysis tools in a reputable LP solver to the linear constraints in the model.", , "MProbe")
                            End If
                        End If
                    Else 'This is a new Lower limit
                        If ThisLimit > Varb(myvar).CurBound.lwr Then
                            If ThisLimit <= Varb(myvar).CurBound.upr Then
                                Varb(myvar).CurBound.lwr = ThisLimit
                            Else
                                MsgBox("Linear infeasibility involving constraint " & Con(ThisCon).name & " detected!  Apply the infeasibility analysis tools in a reputable LP solver to the linear constraints in the model.", , "MProbe")
                            End If
                        End If
                    End If
                End If
            Next i
        End If
        ' Here lo_limit holds the largest possible sum of the other terms, so deriv(i) * x_i >=
        ' L_Bound - lo_limit must hold. Example: 2x + 3y >= 12 with y in [1, 2] gives lo_limit 6
        ' and x >= 3.
        If Con(ThisCon).BoundType <> 2 Then 'Ckeck lower bound
            For i = 0 To Con(ThisCon).NumVars - 1
                If System.Math.Abs(deriv(i)) > LinTolerance Then
                    'We have a non-zero derivative of the lower bound of the offending constraint with respect to var i
                    myvar = Con(ThisCon).VarNum(i)
                    'Check each other varible to come up with a limit on myvar
                    lo_limit = 0
                    For j = 0 To Con(ThisCon).NumVars - 1
                        If j <> i Then 'different variable contributes to the choice
                            dlow = Con(ThisCon).VarNum(j)
                            If deriv(j) < 0 Then
                                lo_limit = lo_limit + deriv(j) * Varb(dlow).CurBound.lwr
                            Else
                                lo_limit = lo_limit + deriv(j) * Varb(dlow).CurBound.upr
                            End If
                        End If
                    Next j
                    ThisLimit = (Con(ThisCon).L_Bound - lo_limit) / deriv(i)
                    If deriv(i) > 0 Then 'Then the following limit is a new lower limit for myvar
                        If ThisLimit > Varb(myvar).CurBound.lwr Then
                            If ThisLimit <= Varb(myvar).CurBound.upr Then
                                Varb(myvar).CurBound.lwr = ThisLimit
                            Else
                                MsgBox("Linear infeasibility involving constraint " & Con(ThisCon).name & " detected!  Apply the infeasibility analysis tools in a reputable LP solver to the linear constraints in the model.", , "MProbe")
                            End If
                        End If
                    Else 'This is a new upper limit
                        If ThisLimit < Varb(myvar).CurBound.upr Then
                            If ThisLimit >= Varb(myvar).CurBound.lwr Then
                                Varb(myvar).CurBound.upr = ThisLimit
                            Else
                                MsgBox("Linear infeasibility involving constraint " & Con(ThisCon).name & " detected!  Apply the infeasibility analysis tools in a reputable LP solver to the linear constraints in the model.", , "MProbe")
                            End If
                        End If
                    End If
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Stages 1 to 3 of Tighten Bounds, CutTightenAllBounds being stage 4. Each stage runs over the
    ''' constraints that sampling does not ignore (Sampling 43): GetNucleus clamps very wide ranges
    ''' around zero, LinearInterval applies the linear limits, and ActiveInterval the sampled ones.
    ''' Shows frmProgress, which CutTightenAllBounds closes; a stop request skips what is left.
    ''' </summary>
    Public Sub IntervalTighten()
        Dim StageName() As String = {"", "find a nucleus of wide ranges.", "linear limits.", "sampled intervals."}
        Dim stage, ThisCon, i As Integer
        frmProgress.DefInstance.Show()
        ReDim VLo(stats.n_var - 1)
        ReDim VUp(stats.n_var - 1)
        For stage = 1 To 3
            With frmProgress.DefInstance
                .Text = "Tighten bounds (" & stage & " of 4): " & StageName(stage)
                .progRegionAnalysis.Minimum = 0
                .progRegionAnalysis.Maximum = stats.n_con
                .BringToFront()
            End With
            For i = 0 To stats.n_var - 1
                VLo(i) = Varb(i).CurBound.lwr
                VUp(i) = Varb(i).CurBound.upr
            Next i
            For ThisCon = 0 To stats.n_con - 1
                frmProgress.DefInstance.progRegionAnalysis.Value = ThisCon
                System.Windows.Forms.Application.DoEvents()
                If frmProgress.DefInstance.StopNow Then Exit Sub
                If Con(ThisCon).Sampling <> 43 Then
                    Select Case stage
                        Case 1
                            GetNucleus(ThisCon)
                        Case 2
                            LinearInterval(ThisCon)
                        Case 3
                            ActiveInterval(ThisCon)
                    End Select
                End If
            Next ThisCon
        Next stage
        ' Stage 3 samples every constraint in the same ranges and narrows VLo and VUp; an empty
        ' intersection leaves the variable as it was.
        For i = 0 To stats.n_var - 1
            If VLo(i) <= VUp(i) Then
                Varb(i).CurBound.lwr = VLo(i)
                Varb(i).CurBound.upr = VUp(i)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Draws NumLineSeg * NumPtsPerLine points in the current ranges of ThisCon's variables.
    ''' IntervalUpdate grows the hull of the points that meet each side of the constraint, and the
    ''' linear steps of EstimateActiveBounds from every point widen it outward (to ±1e10 where the
    ''' constraint has no bound on that side or the variable has no effect). VLo and VUp are
    ''' narrowed to the hull of both sides.
    ''' </summary>
    Private Sub ActiveInterval(ByRef ThisCon As Integer)
        Dim n As Integer = Con(ThisCon).NumVars
        Dim GuessLo(n - 1), GuessUp(n - 1) As Double
        Dim ThisPoint(stats.n_var - 1) As Double
        Dim LHS, lo, up As Double
        Dim i, k, myvar As Integer
        ReDim CVLTLo(n - 1)
        ReDim CVLTUp(n - 1)
        ReDim CVGTLo(n - 1)
        ReDim CVGTUp(n - 1)
        For i = 0 To n - 1
            CVLTLo(i) = 10000000000.0#
            CVGTLo(i) = 10000000000.0#
            CVLTUp(i) = -10000000000.0#
            CVGTUp(i) = -10000000000.0#
        Next i
        For k = 1 To NumLineSeg * NumPtsPerLine
            For i = 0 To n - 1
                myvar = Con(ThisCon).VarNum(i)
                ThisPoint(myvar) = Varb(myvar).CurBound.lwr + Rnd() * (Varb(myvar).CurBound.upr - Varb(myvar).CurBound.lwr)
            Next i
            If SnapDiscreteVariables Then
                SnapThisPoint(ThisPoint)
            End If
            If MPrFuncVal(LHS, 1, ThisCon, ThisPoint) < 0 Then
                IntervalUpdate(ThisCon, ThisPoint, LHS)
                EstimateActiveBounds(ThisCon, ThisPoint, LHS, GuessLo, GuessUp)
                For i = 0 To n - 1
                    If GuessLo(i) < CVGTLo(i) Then CVGTLo(i) = GuessLo(i)
                    If GuessUp(i) > CVLTUp(i) Then CVLTUp(i) = GuessUp(i)
                Next i
            End If
        Next k
        For i = 0 To n - 1
            myvar = Con(ThisCon).VarNum(i)
            lo = System.Math.Min(CVLTLo(i), CVGTLo(i))
            up = System.Math.Max(CVLTUp(i), CVGTUp(i))
            ' Empty when no point could be evaluated.
            If lo <= up Then
                If lo > VLo(myvar) Then VLo(myvar) = lo
                If up < VUp(myvar) Then VUp(myvar) = up
            End If
        Next i
    End Sub

    Public Sub CutTightenAllBounds()
        Dim VarNum() As Integer 'Holds the variables with the widest ranges
        Dim VarSz() As Double
        ReDim VarNum(stats.n_var - 1)
        ReDim VarSz(stats.n_var - 1)

        Dim TestValue, saveValue, MaxShrink, space As Double
        Dim i, j, k, iv As Integer
        Dim ThisLimit As Double
        ' MaxShrink is the fraction of the range each test tries to cut: 0.9 when the range is
        ' wider than 1e9, otherwise 0.3.
        If Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr > 1000000000.0# Then
            MaxShrink = 0.9
        Else
            MaxShrink = 0.3
        End If
        With frmProgress.DefInstance
            .Text = "Tighten bounds (4 of 4): cut ends of ranges."
            .progRegionAnalysis.Minimum = 0
            .progRegionAnalysis.Maximum = stats.n_var - 1
            .progRegionAnalysis.Value = 0
            .BringToFront()
        End With

        'Create list of variables with the highest ranges
        For iv = 0 To stats.n_var - 1
            ' Insertion sort puts VarNum in order of decreasing range width. A wider variable goes
            ' before the first narrower entry after the tail shifts one slot right. Ties keep
            ' their order. Widths 5, 20, 10 give VarNum 1, 2, 0.
            space = Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr
            For i = 0 To iv - 1
                If space > VarSz(i) Then
                    For j = iv To i + 1 Step -1
                        VarNum(j) = VarNum(j - 1)
                        VarSz(j) = VarSz(j - 1)
                    Next
                    VarNum(i) = iv
                    VarSz(i) = space
                    GoTo NextVar
                End If
            Next i
            VarNum(iv) = iv
            VarSz(iv) = space
NextVar:
        Next iv
        'An array of wide variables have been created
        VarSz = Nothing

        For j = 0 To stats.n_var - 1 'Start from the widest variable
            With frmProgress.DefInstance
                .Text = "Tighten bounds (4 of 4): cut ends of ranges.  [" & j + 1 & "/" & stats.n_var & "]"
                .progRegionAnalysis.Value = j
            End With
            ' DoEvents lets the progress form take a stop request. Stopping skips the remaining
            ' variables but keeps cuts already made.
            System.Windows.Forms.Application.DoEvents()
            If frmProgress.DefInstance.StopNow Then
                Exit For
            End If
            iv = VarNum(j)
            If Varb(iv).Type <> VariableConst.Binary Then
                ' Binary variables and ranges of 1 unit or less are left alone.
                If Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr > 1 Then
                    If Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr > 1000000000.0# Then
                        MaxShrink = 0.9
                    Else
                        MaxShrink = 0.3
                    End If
                    saveValue = Varb(iv).CurBound.upr
                    TestValue = Varb(iv).CurBound.lwr + (1 - MaxShrink) * (Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr)
                    ' Each accepted cut recomputes TestValue from the narrower range, so the cuts
                    ' shrink geometrically. [0, 100] with 0.3 tests 70, then 49, then 34.3. The
                    ' loop ends once the next cut would remove 1 unit or less.
                    Do While Varb(iv).CurBound.upr - TestValue > 1
                        System.Windows.Forms.Application.DoEvents()
                        If frmProgress.DefInstance.StopNow Then
                            Exit Do
                        End If
                        If Varb(iv).Type = VariableConst.Integer_Renamed Then
                            ' For integers the test value is floored. The loop stops if that would
                            ' leave less than 1 unit above lwr.
                            If Int(TestValue) - Varb(iv).CurBound.lwr < 1 Then
                                Exit Do
                            Else
                                TestValue = Int(TestValue)
                            End If
                        End If
                        ' On success CutTightenOneBound has already moved upr to TestValue. On
                        ' failure upr is unchanged, so saveValue matches upr either way.
                        If CutTightenOneBound(iv, 52, TestValue) Then 'Lower the upper bound
                            saveValue = Varb(iv).CurBound.upr 'This bound has worked!
                            If TestValue - Varb(iv).CurBound.lwr > 1000000000.0# Then
                                MaxShrink = 0.9
                            Else
                                MaxShrink = 0.3
                            End If
                            TestValue = Varb(iv).CurBound.lwr + (1 - MaxShrink) * (Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr)
                        Else
                            Exit Do
                        End If
                    Loop
                    Varb(iv).CurBound.upr = saveValue 'Maintain this upper bound
                    saveValue = Varb(iv).CurBound.lwr
                    'Start at the lower end
                    TestValue = Varb(iv).CurBound.lwr + MaxShrink * (Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr)
                    Do While TestValue - Varb(iv).CurBound.lwr > 1
                        If Varb(iv).Type = VariableConst.Integer_Renamed Then
                            ' Positive values become Fix + 1, so 3.2 and 3.0 both become 4.
                            ' Negative values truncate toward zero, so -3.7 becomes -3.
                            ThisLimit = Fix(TestValue)
                            If TestValue > 0 Then ThisLimit = ThisLimit + 1
                            If Varb(iv).CurBound.upr - ThisLimit < 1 Then
                                Exit Do
                            Else
                                TestValue = ThisLimit
                            End If
                        End If
                        If CutTightenOneBound(iv, 51, TestValue) Then
                            'Try a tighter lower bound
                            saveValue = Varb(iv).CurBound.lwr 'Provisionally increase the lower bound
                            If Varb(iv).CurBound.upr - TestValue > 1000000000.0# Then
                                MaxShrink = 0.9
                            Else
                                MaxShrink = 0.3
                            End If
                            TestValue = Varb(iv).CurBound.lwr + MaxShrink * (Varb(iv).CurBound.upr - Varb(iv).CurBound.lwr)
                        Else
                            Exit Do
                        End If
                    Loop
                    Varb(iv).CurBound.lwr = saveValue 'Maintain this Lower bound
                End If
            End If
        Next j
        frmProgress.DefInstance.StopNow = True
        frmProgress.DefInstance.Close()

    End Sub

    Public Function CutTightenOneBound(ByRef TestVarb As Integer, ByRef WhichBound As Short, ByRef TestValue As Double) As Boolean
        'Tests whether the part of the range of TestVarb between TestValue and the chosen bound
        'can be cut away.  Random points are drawn in that part; the bound moves to TestValue
        'only if some constraint containing TestVarb is never satisfied there.
        'WhichBound 51 raises the lower bound, 52 lowers the upper bound.

        Dim NumActiveCons As Integer
        Dim ActList() As Integer
        Dim KeepList() As Integer
        Dim LineStepSize As Double
        Dim HorizVector() As Double
        Dim grad() As Double
        Dim LHS As Double
        Dim Satisfied As Boolean
        Dim myConSat() As Short
        Dim Legal As Boolean
        Dim IncVar() As Integer
        Dim IsActive() As Boolean

        Dim NumDiff, myvar, mycon, StId, Pt, PtsMade, errcode, i, j As Integer
        Dim SaveBound As Double

        NumActiveCons = 0 'Initialize the active constraint list
        ReDim myConSat(stats.n_con - 1)
        ReDim HorizVector(stats.n_var - 1)

        Legal = False
        ' Only codes 51 and 52 are valid. Any other value returns False without touching the
        ' bounds.
        If WhichBound <> 51 And WhichBound <> 52 Then Exit Function
        Select Case Varb(TestVarb).Type
            Case VariableConst.Binary 'Already considered when complete fixing was under consideration
                Exit Function
            Case VariableConst.Integer_Renamed
                ' TestValue is ByRef, so the caller also sees the truncation. The cut must leave
                ' at least 1 unit of range: with upr 10, a TestValue of 9.7 for 51 becomes 9 and
                ' goes on.
                TestValue = Fix(TestValue)
                If WhichBound = 51 Then
                    If Varb(TestVarb).CurBound.upr - TestValue < 1 Then
                        Exit Function
                    End If
                Else
                    If TestValue - Varb(TestVarb).CurBound.lwr < 1 Then
                        Exit Function
                    End If
                End If
        End Select
        ' TestValue must lie inside the current range by more than LinTolerance, otherwise nothing
        ' is cut.
        If TestValue <= Varb(TestVarb).CurBound.lwr + LinTolerance Then Exit Function
        If TestValue >= Varb(TestVarb).CurBound.upr - LinTolerance Then Exit Function
        If Varb(TestVarb).NumConstraints < 1 Then Exit Function

        'Make a list of the sampled constraints in which TestVarb appears
        NumActiveCons = 0
        For i = 0 To Varb(TestVarb).NumConstraints - 1
            mycon = Varb(TestVarb).ConNum(i)
            ' Constraints with Sampling 43 are left out of the test. If none remain, no cut is
            ' made.
            If Con(mycon).Sampling <> 43 Then
                NumActiveCons = NumActiveCons + 1
                'Increase the size of active constraint list by 1
                ReDim Preserve ActList(NumActiveCons - 1)  '7/2/2008
                'Store a new active constraint in the list
                ActList(NumActiveCons - 1) = mycon
            End If
        Next i
        If NumActiveCons < 1 Then Exit Function

        Satisfied = True

        ' The range is narrowed to the slice being tested, so the random draws land only there:
        ' [lwr, TestValue] for 51 and [TestValue, upr] for 52. Every exit after this point must
        ' put SaveBound back.
        If WhichBound = 51 Then
            SaveBound = Varb(TestVarb).CurBound.upr
            Varb(TestVarb).CurBound.upr = TestValue
        Else
            SaveBound = Varb(TestVarb).CurBound.lwr
            Varb(TestVarb).CurBound.lwr = TestValue
        End If

        ' Each pass draws one random point in the narrowed box. A constraint satisfied at any
        ' point is dropped from ActList. The cut is accepted only if some constraint is still
        ' unsatisfied after all NumLineSeg * NumPtsPerLine points.
        For Pt = 1 To NumLineSeg * NumPtsPerLine
            ' True on the first pass and whenever a constraint was dropped, so the variable list
            ' is rebuilt only then.
            If Satisfied Then
                'The list of active constraints has changed, so build a new
                'list of the variables that enter them
                Dim IncList() As Boolean
                ReDim IncList(stats.n_var - 1)
                NumDiff = 0
                For i = 0 To NumActiveCons - 1
                    mycon = ActList(i)
                    For j = 0 To Con(mycon).NumVars - 1
                        If Not IncList(Con(mycon).VarNum(j)) Then
                            NumDiff = NumDiff + 1
                            IncList(Con(mycon).VarNum(j)) = True
                        End If
                    Next j
                Next i
                'IncVar is a list of variables that can be involved in the test.
                ReDim IncVar(NumDiff - 1)
                myvar = 0
                For i = 0 To stats.n_var - 1
                    If IncList(i) Then
                        IncVar(myvar) = i
                        myvar = myvar + 1
                    End If
                Next i
                IncList = Nothing

                Satisfied = False
            End If
            'Draw new values for all variables which can affect the constraints.
            For i = 0 To NumDiff - 1
                myvar = IncVar(i)
                HorizVector(myvar) = Varb(myvar).CurBound.lwr + Rnd() * (Varb(myvar).CurBound.upr - Varb(myvar).CurBound.lwr)
            Next i
            If SnapDiscreteVariables Then
                SnapThisPoint(HorizVector)
            End If
            PtsMade = NumActiveCons
            'Check which active constraints are satisfied.
            ReDim IsActive(stats.n_con - 1)
            For i = 0 To NumActiveCons - 1
                mycon = ActList(i)
                IsActive(mycon) = False
                If ConSatisfied(mycon, HorizVector, Legal) Then
                    'The constraint is satisfied.  Continue with new points
                    IsActive(mycon) = True
                    Satisfied = True
                    PtsMade = PtsMade - 1
                ElseIf Con(mycon).BoundType = 5 Then
                    ' For BoundType 5 a point outside the bounds still counts once points have
                    ' fallen on both sides of L_Bound. myConSat adds 1 for a value below L_Bound
                    ' and 2 for one at or above it, each only once, so 3 means both sides were
                    ' reached and the constraint is treated as satisfied.
                    errcode = MPrFuncVal(LHS, 1, mycon, HorizVector)
                    If errcode < 0 Then
                        LHS = LHS - Con(mycon).L_Bound
                        If LHS < 0 Then
                            If myConSat(mycon) <> 1 Then
                                myConSat(mycon) = myConSat(mycon) + 1
                            End If
                        Else
                            If myConSat(mycon) <> 2 Then
                                myConSat(mycon) = myConSat(mycon) + 2
                            End If
                        End If
                        If myConSat(mycon) >= 3 Then
                            IsActive(mycon) = True
                            Satisfied = True
                            PtsMade = PtsMade - 1
                        End If
                    End If
                End If
            Next i

            ' Every remaining constraint was met at this point, so the slice holds feasible
            ' points. The bound is restored and the function returns False.
            If PtsMade = 0 Then
                If WhichBound = 51 Then
                    Varb(TestVarb).CurBound.upr = SaveBound
                Else
                    Varb(TestVarb).CurBound.lwr = SaveBound
                End If
                Exit Function
            End If
            ' ActList shrinks to the constraints still unsatisfied. Satisfied is now True, so the
            ' next pass rebuilds IncVar for the smaller list.
            If PtsMade < NumActiveCons Then
                'Keep only the constraints that were not satisfied at this point
                ReDim KeepList(PtsMade - 1)
                j = 0
                For i = 0 To NumActiveCons - 1
                    mycon = ActList(i)
                    If Not IsActive(mycon) Then
                        KeepList(j) = mycon
                        j = j + 1
                    End If
                Next i
                ReDim ActList(PtsMade - 1)
                For i = 0 To PtsMade - 1
                    ActList(i) = KeepList(i)
                Next i
                NumActiveCons = PtsMade
            End If
        Next Pt

        ' SaveBound restores the side that was narrowed for sampling, and the tested side moves to
        ' TestValue.
        CutTightenOneBound = True
        If WhichBound = 51 Then
            Varb(TestVarb).CurBound.upr = SaveBound 'Replace the old value
            Varb(TestVarb).CurBound.lwr = TestValue
        Else
            Varb(TestVarb).CurBound.lwr = SaveBound 'Replace the old lower bound value
            Varb(TestVarb).CurBound.upr = TestValue
        End If
    End Function

    ''' <summary>
    ''' Grows boxes around points seen so far. CVLTLo and CVLTUp cover points meeting the upper
    ''' bound, and CVGTLo and CVGTUp cover points meeting the lower bound. They are indexed by
    ''' position within ThisCon, so they must be sized for its NumVars. No tolerance is applied.
    ''' </summary>
    Private Sub IntervalUpdate(ByRef ThisCon As Integer, ByRef ThisPoint() As Double, ByRef ThisLHS As Double)
        Dim i, myvar, grnum As Integer
        If Con(ThisCon).BoundType = 2 Then 'ThisLHS =< Con(ThisCon).U_Bound
            If ThisLHS <= Con(ThisCon).U_Bound Then
                'Widen the recorded interval of each variable in the constraint to include the current point
                For i = 0 To Con(ThisCon).NumVars - 1
                    myvar = Con(ThisCon).VarNum(i)
                    If ThisPoint(myvar) < CVLTLo(i) Then
                        CVLTLo(i) = ThisPoint(myvar)
                    End If
                    If ThisPoint(myvar) > CVLTUp(i) Then
                        CVLTUp(i) = ThisPoint(myvar)
                    End If
                Next i
            End If
        ElseIf Con(ThisCon).BoundType = 3 Then
            If ThisLHS >= Con(ThisCon).L_Bound Then
                'Widen the recorded interval of each variable in the constraint to include the current point
                For i = 0 To Con(ThisCon).NumVars - 1
                    myvar = Con(ThisCon).VarNum(i)
                    If ThisPoint(myvar) < CVGTLo(i) Then
                        CVGTLo(i) = ThisPoint(myvar)
                    End If
                    If ThisPoint(myvar) > CVGTUp(i) Then
                        CVGTUp(i) = ThisPoint(myvar)
                    End If
                Next i
            End If
        ElseIf Con(ThisCon).BoundType = 4 Or Con(ThisCon).BoundType = 5 Then 'Bounded non-linear constraint
            If ThisLHS <= Con(ThisCon).U_Bound Then
                'Widen the recorded interval of each variable in the constraint to include the current point
                For i = 0 To Con(ThisCon).NumVars - 1
                    myvar = Con(ThisCon).VarNum(i)
                    If ThisPoint(myvar) < CVLTLo(i) Then
                        CVLTLo(i) = ThisPoint(myvar)
                    End If
                    If ThisPoint(myvar) > CVLTUp(i) Then
                        CVLTUp(i) = ThisPoint(myvar)
                    End If
                Next i
            End If
            If ThisLHS >= Con(ThisCon).L_Bound Then
                'Widen the recorded interval of each variable in the constraint to include the current point
                For i = 0 To Con(ThisCon).NumVars - 1
                    myvar = Con(ThisCon).VarNum(i)
                    If ThisPoint(myvar) < CVGTLo(i) Then
                        CVGTLo(i) = ThisPoint(myvar)
                    End If
                    If ThisPoint(myvar) > CVGTUp(i) Then
                        CVGTUp(i) = ThisPoint(myvar)
                    End If
                Next i
            End If
        End If
    End Sub
    Public Function ConSatisfied(ByRef myCon As Integer, ByRef myPoint() As Double, ByRef IsTight As Boolean) As Boolean
        'This function determines whether constraint myCon is satisfied at the specified point.
        'If the constraint IsSatisfied but IsTight, it coincides with the upper or lower limiting layer.
        'If it IsSatisfied but is NOT IsTight, it lies between the limiting layers.  If it is NOT
        'IsSatisfied, it lies outside the limiting layers.
        Dim errcode As Integer
        Dim LHS As Double
        ConSatisfied = False
        IsTight = False
        errcode = MPrFuncVal(LHS, 1, myCon, myPoint)
        If errcode < 0 Then 'FuncVal succeeded
            ' Both bounds allow LinTolerance, so a point slightly outside still counts as
            ' satisfied and tight. A failed evaluation returns False with IsTight False.
            If LHS >= Con(myCon).L_Bound - LinTolerance And LHS <= Con(myCon).U_Bound + LinTolerance Then
                ConSatisfied = True
                If System.Math.Abs(LHS - Con(myCon).L_Bound) < LinTolerance Or System.Math.Abs(Con(myCon).U_Bound - LHS) < LinTolerance Then
                    IsTight = True
                End If
            Else
                ConSatisfied = False
            End If
        End If
    End Function
End Module
