' Loads an MPS file through MPSfileReader.LPModel into the shared tables stats, Varb, Con and Obj,
' then hands over to ModelLoadDone. Rows of type N become objectives and all other rows become
' constraints. countConstraints and countObjectives record in ConIndexes and ObjIndexes which
' reader row each Con or Obj position stands for, and every later lookup goes through those
' arrays. The counts must be taken before the nonzero totals and the array sizing. MPSModel stays
' set for later value and gradient calls until CleanUpMPS clears it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module modMPSHook

	''' <summary>
	''' Raised by finiteBound whenever a bound is clamped; nothing in this module clears it.
	''' </summary>
	Private WarningFlag As Boolean

	Sub CleanUpMPS()
		' Called from CleanupModel when the loaded language is MPS.
		MPSModel = Nothing
	End Sub

	''' <summary>
	''' File > Retrieve MPS Model: closes the loaded model, then reads the chosen file and fills
	''' stats, Varb, Con and Obj. Every row is linear and every objective is minimized, as MPS states
	''' no sense. A malformed file leaves no model and says why.
	''' </summary>
	Sub GetStarted()
		Dim i As Integer
		frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty)
		Dim path As String = getFilePath(0, "Retrieve MPS Model", "MPS files (*.mps)|*.mps|All files (*.*)|*.*")
		' An empty path, as from a cancelled dialog, returns before any reader is created.
		If path = "" Then Exit Sub

		MPSModel = New MPSfileReader.LPModel
		Try
			MPSModel.ReadMPS(path)
		Catch ex As FormatException
			MPSModel = Nothing
			MsgBox("The MPS file could not be read." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
			Exit Sub
		End Try

		' countConstraints and countObjectives fill ConIndexes and ObjIndexes and set the counts,
		' which getNonZerosCon and getNonZerosObj then loop over, so this order must hold.
		stats.n_var = MPSModel.NumberOfColumns
		stats.n_con = countConstraints()
		stats.n_obj = countObjectives()
		stats.nzc = getNonZerosCon()
		stats.nzo = getNonZerosObj()
		' With a count of zero, ReDim to -1 gives an empty array, and the matching loop below does
		' not run.
		ReDim Varb(stats.n_var - 1)
		ReDim Con(stats.n_con - 1)
		ReDim Obj(stats.n_obj - 1)

		For i = 0 To stats.n_var - 1
			Varb(i).name = MPSModel.ColName(i)
			Varb(i).Type = getColType(i)
			If Varb(i).Type = modGlobal.BinaryType Then stats.nbv = stats.nbv + 1
			If Varb(i).Type = modGlobal.IntType Then stats.niv = stats.niv + 1
			Varb(i).Bound.lwr = finiteBound(MPSModel.ColLowerBound(i))
			Varb(i).Bound.upr = finiteBound(MPSModel.ColUpperBound(i))
			Varb(i).CurBound = Varb(i).Bound
			getVariableConstraintInfo(i)
		Next i

		For i = 0 To stats.n_con - 1
			' Con position i reads reader row ConIndexes(i), so no N row is ever treated as a
			' constraint.
			Con(i).name = MPSModel.RowName(ConIndexes(i))
			Con(i).BoundType = getConBoundType(ConIndexes(i))
			If Con(i).BoundType = modGlobal.RangedType Then stats.nranges = stats.nranges + 1
			Con(i).L_Bound = finiteBound(MPSModel.RowLowerBound(ConIndexes(i)))
			Con(i).U_Bound = finiteBound(MPSModel.RowUpperBound(ConIndexes(i)))
			Con(i).AlgShape = 9 'linear
			getConstraintVariableInfo(i)
		Next i

		For i = 0 To stats.n_obj - 1
			Obj(i).name = MPSModel.RowName(ObjIndexes(i))
			Obj(i).BoundType = c_Min
			Obj(i).AlgShape = 9 'linear
			getObjectiveVariableInfo(i)
		Next i

		' ModelLoadDone runs CrossRef, which zeroes and recounts NumConstraints, ConNum and the
		' per-row type counts filled below.
		modModelHook.ModelLoadDone(MPSModel.Name)
	End Sub

	''' <summary>
	''' A bound at or beyond posSInfinity or negSInfinity (the reader's infinities included) is
	''' replaced by it and WarningFlag is raised, as modGamsHook does.
	''' </summary>
	Private Function finiteBound(ByVal bound As Double) As Double
		finiteBound = bound
		' For example, a bound of 1e40, if posSInfinity is smaller, becomes posSInfinity and
		' raises WarningFlag; a bound already inside the range passes through unchanged.
		If bound >= posSInfinity Then finiteBound = posSInfinity
		If bound <= negSInfinity Then finiteBound = negSInfinity
		If finiteBound <> bound Then WarningFlag = True
	End Function

	Private Function countConstraints() As Integer
		Dim newCount As Integer
		Dim i As Integer

		' For rows typed N, L, N, E, ConIndexes becomes {1, 3} here and ObjIndexes becomes {0, 2}
		' in countObjectives.
		For i = 0 To MPSModel.NumberOfRows - 1
			If (MPSModel.get_RowType(i) <> "N") Then
				newCount = newCount + 1
				ReDim Preserve ConIndexes(newCount - 1)
				ConIndexes(newCount - 1) = i
			End If
		Next i

		countConstraints = newCount
	End Function

	Private Function countObjectives() As Integer
		Dim newCount As Integer
		Dim i As Integer

		For i = 0 To MPSModel.NumberOfRows - 1
			If (MPSModel.get_RowType(i) = "N") Then
				newCount = newCount + 1
				ReDim Preserve ObjIndexes(newCount - 1)
				ObjIndexes(newCount - 1) = i
			End If
		Next i

		countObjectives = newCount
	End Function

	Private Function getColType(ByRef Col As Integer) As Short
		With MPSModel
			If (.get_ColType(Col) = "R") Then
				getColType = modGlobal.RealType
			ElseIf (.get_ColType(Col) = "B") Then
				getColType = modGlobal.BinaryType
			ElseIf (.get_ColType(Col) = "I") Then
				getColType = modGlobal.IntType
			End If
		End With
	End Function

	''' <summary>
	''' ConNum receives reader row numbers, not Con positions. CrossRef later replaces them with
	''' constraint positions.
	''' </summary>
	Private Sub getVariableConstraintInfo(ByRef Col As Integer)
		Dim i As Integer
		Dim ColIndex As Integer

		With MPSModel
			For i = 0 To .get_ColNumberElements(Col) - 1
				ColIndex = .get_ColElementrow(Col, i)
				If (.get_RowType(ColIndex) <> "N") Then
					ReDim Preserve Varb(Col).ConNum(Varb(Col).NumConstraints)
					Varb(Col).ConNum(Varb(Col).NumConstraints) = .get_ColElementrow(Col, i)
					Varb(Col).NumConstraints = Varb(Col).NumConstraints + 1
				End If
			Next i
		End With

	End Sub

	''' <summary>
	''' A row type other than L, G, E or R leaves the result at 0.
	''' </summary>
	Private Function getConBoundType(ByRef row As Integer) As Short
		With MPSModel
			If (.get_RowType(row) = "L") Then
				getConBoundType = modGlobal.LessThanType
			ElseIf (.get_RowType(row) = "G") Then
				getConBoundType = modGlobal.GreaterThanType
			ElseIf (.get_RowType(row) = "E") Then
				getConBoundType = modGlobal.EqualType
			ElseIf (.get_RowType(row) = "R") Then
				getConBoundType = modGlobal.RangedType
			End If
		End With
	End Function

	''' <summary>
	''' row is a Con position. A row with no elements keeps NumVars at 0 and VarNum unallocated.
	''' CrossRef later zeroes and recounts the type counters.
	''' </summary>
	Private Sub getConstraintVariableInfo(ByRef row As Integer)
		With MPSModel
			Con(row).NumVars = .get_RowNumberElements(ConIndexes(row))
			'only if there are variables in the constraint
			If (.get_RowNumberElements(ConIndexes(row)) <> 0) Then
				ReDim Con(row).VarNum(Con(row).NumVars - 1)

				Dim i As Integer 'a constraint can have have real, binary or integers involved
				For i = 0 To Con(row).NumVars - 1
					Con(row).VarNum(i) = .get_RowElementCol(ConIndexes(row), i)
					If ("B" = .get_ColType(.get_RowElementCol(ConIndexes(row), i))) Then
						Con(row).NumBinVars = Con(row).NumBinVars + 1
					ElseIf ("R" = .get_ColType(.get_RowElementCol(ConIndexes(row), i))) Then
						Con(row).NumRealVars = Con(row).NumRealVars + 1
					ElseIf ("I" = .get_ColType(.get_RowElementCol(ConIndexes(row), i))) Then
						Con(row).NumIntVars = Con(row).NumIntVars + 1
					End If
				Next i
			End If
		End With
	End Sub

	Private Sub getObjectiveVariableInfo(ByRef row As Integer)
		With MPSModel
			'if there are no variables in the objective
			If (.get_RowNumberElements(ObjIndexes(row)) = 0) Then
				Exit Sub
			End If
			Obj(row).NumVars = .get_RowNumberElements(ObjIndexes(row))
			ReDim Obj(row).VarNum(Obj(row).NumVars - 1)

			Dim i As Integer 'an objective can have have real, binary or integers involved
			For i = 0 To Obj(row).NumVars - 1
				Obj(row).VarNum(i) = .get_RowElementCol(ObjIndexes(row), i)
				If ("B" = .get_ColType(.get_RowElementCol(ObjIndexes(row), i))) Then
					Obj(row).NumBinVars = Obj(row).NumBinVars + 1
				ElseIf ("R" = .get_ColType(.get_RowElementCol(ObjIndexes(row), i))) Then
					Obj(row).NumRealVars = Obj(row).NumRealVars + 1
				ElseIf ("I" = .get_ColType(.get_RowElementCol(ObjIndexes(row), i))) Then
					Obj(row).NumIntVars = Obj(row).NumIntVars + 1
				End If
			Next i
		End With
	End Sub

	''' <summary>
	''' Each element stored with value 0 is taken back off the row total. For example, a row with 3
	''' elements, one of them 0, adds 3 and then subtracts 1, giving 2.
	''' </summary>
	Private Function getNonZerosObj() As Integer
		Dim i As Integer
		With MPSModel
			getNonZerosObj = 0
			For i = 0 To stats.n_obj - 1
				getNonZerosObj = getNonZerosObj + .get_RowNumberElements(ObjIndexes(i))

				Dim k As Integer
				For k = 0 To .get_RowNumberElements(ObjIndexes(i)) - 1
					If (.get_RowElementValue(ObjIndexes(i), k) = 0) Then
						getNonZerosObj = getNonZerosObj - 1
					End If
				Next k
			Next i
		End With
	End Function

	''' <summary>
	''' This is the same count as getNonZerosObj, applied over ConIndexes; it relies on stats.n_con
	''' already being set.
	''' </summary>
	Private Function getNonZerosCon() As Integer
		Dim i As Integer
		With MPSModel
			getNonZerosCon = 0
			For i = 0 To stats.n_con - 1
				getNonZerosCon = getNonZerosCon + .get_RowNumberElements(ConIndexes(i))

				Dim k As Integer
				For k = 0 To .get_RowNumberElements(ConIndexes(i)) - 1
					If (.get_RowElementValue(ConIndexes(i), k) = 0) Then
						getNonZerosCon = getNonZerosCon - 1
					End If
				Next k
			Next i
		End With
	End Function

End Module
