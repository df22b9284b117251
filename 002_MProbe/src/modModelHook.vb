Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Module modModelHook

	''' <summary>
	''' The common end of the three model loaders, once stats, Varb (Bound and CurBound), Con and
	''' Obj are filled: the demo size check, the cross references and starting labels, then the
	''' menus and the status bar.
	''' </summary>
	Sub ModelLoadDone(ByVal modelName As String)
		If stats.n_con > c_StudentVersionMaxConsts Or stats.n_var > c_StudentVersionMaxVarbs Then DisplayOrderMessage()
		CrossRef()
		FinalizeModelData()
		ModelLoaded = True
		With frmMain.DefInstance
			.EnableOpenTraceMenu()
			.EnableMenus()
			.DisableGettingAModel()
			.sbStatus.Panels(0).Text = "Model: " & modelName
		End With
	End Sub

	''' <summary>
	''' Sets the starting shape, sampling and redundancy labels for every loaded constraint,
	''' objective and variable. The stats counts and the Varb, Con and Obj arrays must already be
	''' filled.
	''' </summary>
	Sub FinalizeModelData()

		Dim i As Integer
		Dim k As Integer
		Dim ia As Integer

		'set initial bounds
		If stats.n_obj > 0 Then
			' Each variable gets one best-point slot per objective. This is skipped when the model
			' has no objective.
			For i = 0 To stats.n_var - 1
				ReDim Varb(i).ObjBestPoint(0 To stats.n_obj - 1)
			Next i
		End If

		For i = 0 To stats.n_con - 1

			If Con(i).AlgShape = 9 Then 'original shape is linear, convert
				Con(i).EmpShape = 13 'Step
				Con(i).RegShape = 28 'Non-Monotonic Increasing
			Else
				Con(i).EmpShape = 20 'Noisy
				Con(i).RegShape = 31 'Quadratic
			End If
			Con(i).Effectiveness = "?" 'Set initial shape type
			Con(i).Sampling = 42 'Uniform Sampling
			Con(i).Redundancy = 20 'Redundancy Continuous
		Next i

		For k = 0 To stats.n_obj - 1
			Obj(k).Effectiveness = "?" 'Set initial shape type
			If Obj(k).AlgShape = 9 Then 'original shape is linear, convert
				Obj(k).EmpShape = 13 'Step
				Obj(k).RegShape = 37
			Else
				Obj(k).EmpShape = 20 'Noisy
				Obj(k).RegShape = 31 'Quadratic
			End If
		Next k

		' The sampled range starts as the variable's current bounds.
		For ia = 0 To stats.n_var - 1
			Varb(ia).MinSampled = Varb(ia).CurBound.Lwr
			Varb(ia).MaxSampled = Varb(ia).CurBound.Upr
			Varb(ia).LoRedund = 20 'Redundancy Continuous
			Varb(ia).UpRedund = 20 'Redundancy Continuous
		Next ia

	End Sub

	''' <summary>
	''' Variable counts are rebuilt from zero here because the loops below only add to them.
	''' </summary>
	Sub CrossRef()

		'This xref only does a Variable to Constraint and
		'Variable to Objective xref to speed response. The user
		'will be directed to run this expensive xref when obvious.

		Dim i As Integer
		Dim j As Integer
		Dim k As Integer

		For i = 0 To stats.n_var - 1 'Find reverse references to constraints
			Varb(i).NumConstraints = 0
		Next i

		For i = 0 To stats.n_con - 1 'init # vars per constraint
			Con(i).NumBinVars = 0
			Con(i).NumIntVars = 0
			Con(i).NumRealVars = 0
		Next i

		For i = 0 To stats.n_obj - 1 'init # vars per objective
			Obj(i).NumBinVars = 0
			Obj(i).NumIntVars = 0
			Obj(i).NumRealVars = 0
		Next i

		For i = 0 To stats.n_con - 1
			' ConNum grows by one entry per reference, so a variable lists its constraints in
			' ascending order. A variable listed twice in one constraint is counted twice.
			For j = 0 To Con(i).NumVars - 1 'Find reverse references to constraints
				k = Con(i).VarNum(j) 'Variable number
				Varb(k).NumConstraints = Varb(k).NumConstraints + 1
				ReDim Preserve Varb(k).ConNum(0 To Varb(k).NumConstraints - 1)
				Varb(k).ConNum(Varb(k).NumConstraints - 1) = i 'constraint number
				' Types other than real, integer and binary are not counted.
				Select Case Varb(k).Type
					Case modGlobal.RealType
						Con(i).NumRealVars = Con(i).NumRealVars + 1
					Case modGlobal.IntType
						Con(i).NumIntVars = Con(i).NumIntVars + 1
					Case modGlobal.BinaryType
						Con(i).NumBinVars = Con(i).NumBinVars + 1
				End Select
			Next j
		Next i

		' Objectives get type counts only; no reverse reference is stored on the variable.
		For i = 0 To stats.n_obj - 1
			For j = 0 To Obj(i).NumVars - 1
				k = Obj(i).VarNum(j) 'Variable number
				Select Case Varb(k).Type
					Case modGlobal.RealType
						Obj(i).NumRealVars = Obj(i).NumRealVars + 1
					Case modGlobal.IntType
						Obj(i).NumIntVars = Obj(i).NumIntVars + 1
					Case modGlobal.BinaryType
						Obj(i).NumBinVars = Obj(i).NumBinVars + 1
				End Select
			Next j
		Next i

	End Sub

	''' <summary>
	''' The reader for the current language is released before the shared arrays are erased.
	''' ResetStats then zeroes every count, so loops over n_var, n_con and n_obj run zero times
	''' until a new model is loaded.
	''' </summary>
	Sub CleanupModel()

		Select Case ModLang
			Case modGlobal.AmplModel
				CleanUpAMPL()
			Case modGlobal.GamsModel
				CleanUpGAMS()
			Case c_MPS
				CleanUpMPS()
		End Select

		Erase Varb
		Erase Obj
		Erase Con
		ResetStats()

		GlobalCurrentVariable = -1
		frmSortVariables.DefInstance.UpdateCurrentLabels()
		GlobalCurrentConstraint = -1
		frmSortConstraints.DefInstance.UpdateCurrentLabels()
		GlobalCurrentObjective = -1
		frmMain.DefInstance.sbStatus.Panels(3).Text = "Objective: none."
		GlobalCurrentPoint = ""
		frmMain.DefInstance.sbStatus.Panels(4).Text = "Point: none"

		ModelLoaded = False
		frmMain.DefInstance.sbStatus.Panels(0).Text = "No model loaded."
		frmMain.DefInstance.sbStatus.Refresh()

		Point0Status = 0

		' This changes the process's current drive and folder to MYPATH.
		ChDrive(MYPATH)
		ChDir(MYPATH)
		' Kill raises an error when no file matches, so Dir checks for a match first.
		If Dir(MYPATH & "\*.lst") <> "" Then Kill(MYPATH & "\*.lst")

		WPointClosestToFeas.Valid = False
		CurWPoint.Valid = False
		WPointsBestFound = Nothing
		WPointsBestFoundFeas = Nothing
		WPointsUserDefined = Nothing

		'erase previously found points
		PointsFoundBefore = False

	End Sub

	Sub ResetStats()
		stats.n_var = 0
		stats.nbv = 0
		stats.niv = 0
		stats.n_con = 0
		stats.n_obj = 0
		stats.nlo = 0
		stats.nranges = 0
		stats.nlc = 0
		stats.nlnc = 0
		stats.nlvb = 0
		stats.nlvbi = 0
		stats.nlvc = 0
		stats.nlvci = 0
		stats.nlvo = 0
		stats.nlvoi = 0
		stats.lnc = 0
		stats.nzc = 0
		stats.nzo = 0
	End Sub

	''' <summary>
	''' Return codes differ by language. AMPL returns -1 on success and 0 on failure. GAMS and MPS
	''' pass their code through, and any code but -1 means failure. On failure ans is set to 0.
	''' </summary>
	Function MPrFuncVal(ByRef ans As Double, ByVal RelType As Short, ByVal RelNum As Integer, ByRef TestPoint() As Double) As Short

		Dim dummy As Integer

		Select Case modGlobal.ModLang
			Case modGlobal.AmplModel
				'********************************************************************
				' int GetObjValue(int objnum, double[] X, ref double ans)
				' Calculates the objective function value for integer objnum at point X
				' Requires: X - allocated Double array of length NumberOfVariables
				'           ans - allocated Double
				'           objnum between 0 and NumberOfObjectives-1
				' Returns: Integer
				'          0 on success, positive values imply failure
				'********************************************************************
				If RelType = ObjType Then
					dummy = amplReader.GetObjValue(RelNum, TestPoint, ans)
				Else
					dummy = amplReader.GetConValue(RelNum, TestPoint, ans)
				End If

				' Any nonzero reader code is a failure.
				If dummy Then
					ans = 0

					dummy = 0

				Else
					dummy = -1
				End If
			Case modGlobal.GamsModel
				dummy = gamsReader.GetFuncVal(RelNum, RelType, TestPoint, ans)
				If dummy <> -1 Then
					ans = 0
				End If
			' For MPS, a RelType other than objective or constraint leaves the code at 0 (failure).
			Case c_MPS
				If RelType = modGlobal.ObjType Then
					dummy = MPSModel.RowBodyValue(ObjIndexes(RelNum), TestPoint, ans)
				ElseIf RelType = modGlobal.ConType Then
					dummy = MPSModel.RowBodyValue(ConIndexes(RelNum), TestPoint, ans)
				End If
				If dummy <> -1 Then
					ans = 0
				End If

		End Select
		MPrFuncVal = dummy

	End Function

	''' <summary>
	''' AMPL success (0) is returned as -1, while AMPL failure codes stay positive. GAMS and MPS
	''' codes are passed through unchanged.
	''' </summary>
	Function MPrGradVal(ByRef ans() As Double, ByVal RelType As Short, ByVal RelNum As Integer, ByRef TestPoint() As Double) As Short

		Dim dummy As Integer
		Dim error_Renamed As Double

		Select Case modGlobal.ModLang
			Case modGlobal.AmplModel
				'********************************************************************
				' int GetObjGrad(int objnum, double[] X, ref double[] ans)
				' Calculates the the gradient of the objective function with respect
				'           to the variables at the given point X.
				' Requires: X - allocated Double array of length NumberOfVariables
				'           ans - allocated Double array of length NumberOfVariables
				'           objnum between 0 and NumberOfObjectives-1
				' Returns: Integer
				'          0 on success; positive values signify failure
				'********************************************************************
				If RelType = ObjType Then
					dummy = amplReader.GetObjGrad(RelNum, TestPoint, ans)
				Else
					dummy = amplReader.GetConGrad(RelNum, TestPoint, ans)
				End If
				If dummy = 0 Then
					dummy = -1
				End If
			Case modGlobal.GamsModel
				dummy = gamsReader.GetGradient(RelNum, RelType, TestPoint, ans, error_Renamed)
			Case c_MPS
				If RelType = modGlobal.ObjType Then
					' MPS rows get no test point, so their gradient is the same at any point.
					dummy = MPSModel.RowGradient(ObjIndexes(RelNum), ans)
				ElseIf RelType = modGlobal.ConType Then
					dummy = MPSModel.RowGradient(ConIndexes(RelNum), ans)
				Else
					MsgBox("unexpected RelType (should be Objective or Constraint)")
				End If
		End Select
		MPrGradVal = dummy

	End Function
End Module
