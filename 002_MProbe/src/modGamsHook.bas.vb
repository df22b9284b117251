' Loads a GAMS model file through the GAMSFileReaderNET reader into the program's global stats,
' Varb, Con and Obj records. GetStarted first closes any loaded model and then asks for a path. It
' opens the reader, calls retrieveData, and hands the bare file name to ModelLoadDone.
' retrieveData copies the reader's counts and then fills each variable, constraint and objective
' record by index. Variable bounds at or beyond the reader's infinity are replaced by the
' program's own ±c_Plinfy, and CurBound starts equal to Bound. CleanUpGAMS releases the reader
' held in gamsReader.
Option Strict Off
Option Explicit On
Module modGamsHook
	
	''' <summary>
	''' The program's infinite bounds; the MPS loader uses them too.
	''' </summary>
	Public Const posSInfinity As Double = c_Plinfy
	Public Const negSInfinity As Double = -c_Plinfy
	''' <summary>
	''' The reader's infinity: a variable bound at or beyond it is unbounded.
	''' </summary>
	Private Const realPositiveInfinityGams As Double = GAMSFileReaderNET.GAMSModel.Infinity
	Private Const realNegativeInfinityGams As Double = -GAMSFileReaderNET.GAMSModel.Infinity
	
	''' <summary>
	''' File > Retrieve GAMS Model: closes the loaded model, then reads the chosen file. A file that
	''' cannot be read leaves no model loaded and says why.
	''' </summary>
	Public Sub GetStarted()
		Dim fileName As String
		' The old model is closed before the file dialog, so it is gone even when the user
		' cancels.
		frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty)
		fileName = getFilePath(0, "Retrieve GAMS Model", "GAMS models (*.gms)|*.gms|All files (*.*)|*.*")
		If fileName = "" Then Exit Sub
		gamsReader = New GAMSFileReaderNET.GAMSModel
		Try
			gamsReader.Open(fileName)
		Catch ex As Exception
			' A reader that failed to open is dropped, so CleanUpGAMS later finds Nothing and
			' skips it.
			gamsReader = Nothing
			MsgBox("The GAMS model " & fileName & " could not be read." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "MProbe")
			Exit Sub
		End Try
		retrieveData()
		ModelLoadDone(System.IO.Path.GetFileName(fileName))
	End Sub
	
	''' <summary>
	''' Set True when any variable bound is replaced by an infinity value.
	''' </summary>
	Private WarningFlag As Boolean
	Private Sub retrieveData()
		Dim I As Integer
		
		gamsReader.GetStats(gamsStats)
		'copy the stats for easier access:
		stats.n_var = gamsStats.n_Var
		stats.nbv = gamsStats.nBinVar
		stats.niv = gamsStats.nIntVar
		stats.n_con = gamsStats.n_Con
		stats.n_obj = gamsStats.n_Obj
		stats.nlo = gamsStats.nNLObj
		stats.nzc = gamsStats.nNZJacobian
		stats.nzo = gamsStats.nNZObj
		
		' ReDim with a count gives indices 0 through the count, while the loops below fill 0 to
		' count minus 1; for example, n_var = 3 gives Varb(0..3) with 0..2 filled.
		ReDim Varb(stats.n_var)
		ReDim Con(stats.n_con)
		ReDim Obj(stats.n_obj)
		For I = 0 To stats.n_var - 1
			With gamsReader
				Varb(I).name = .VarbName(I)
				Varb(I).Type = .VarbType(I)
				Varb(I).Bound.lwr = .VarbLowerBound(I)
				Varb(I).Bound.upr = .VarbUpperBound(I)
				Varb(I).NumConstraints = .VarbNumCons(I)
				' Sized only for a variable that appears in at least one constraint; for 3
				' constraints it gets indices 0..2 before VarConNum is called.
				If Varb(I).NumConstraints > 0 Then ReDim Varb(I).ConNum(Varb(I).NumConstraints - 1)
				.VarConNum(I, Varb(I).ConNum)
				' A bound equal to the reader's infinity becomes posSInfinity in both Bound and
				' CurBound; a finite bound such as 10 is kept and copied into CurBound.
				If Varb(I).Bound.upr >= realPositiveInfinityGams Then 
					WarningFlag = True
					Varb(I).Bound.upr = posSInfinity
					Varb(I).CurBound.upr = posSInfinity
				Else
					Varb(I).CurBound.upr = Varb(I).Bound.upr
				End If 
				If Varb(I).Bound.lwr <= realNegativeInfinityGams Then 
					WarningFlag = True
					Varb(I).CurBound.lwr = negSInfinity
					Varb(I).Bound.lwr = negSInfinity
				Else
					Varb(I).CurBound.lwr = Varb(I).Bound.lwr
				End If
			End With
		Next 
		For I = 0 To stats.n_con - 1
			With gamsReader
				Con(I).name = .ConName(I)
				Con(I).BoundType = .ConType(I)
				Con(I).L_Bound = .ConLowerBound(I)
				Con(I).U_Bound = .ConUpperBound(I)
				Con(I).NumVars = .ConNumVars(I)
				Con(I).NumRealVars = .ConNumRealVars(I)
				Con(I).NumIntVars = .ConNumIntVars(I)
				Con(I).NumBinVars = .ConNumBinVars(I)
				.ConVarNum(I, Con(I).VarNum)
				Con(I).AlgShape = .ConAlgShape(I)
			End With
		Next 
		For I = 0 To stats.n_obj - 1
			With gamsReader
				Obj(I).name = .ObjName(I)
				Obj(I).BoundType = .ObjType(I)
				Obj(I).NumVars = .ObjNumVars(I)
				Obj(I).NumRealVars = .ObjNumRealVars(I)
				Obj(I).NumIntVars = .ObjNumIntVars(I)
				Obj(I).NumBinVars = .ObjNumBinVars(I)
				.ObjVarNum(I, Obj(I).VarNum)
				Obj(I).AlgShape = .ObjAlgShape(I)
			End With
		Next 


	End Sub

	Public Sub CleanUpGAMS()
		If Not gamsReader Is Nothing Then
			' gamsReader is set to Nothing afterwards, so a second CleanUpGAMS call does nothing.
			gamsReader.CleanUp(False)
			gamsReader = Nothing

		End If
	End Sub

End Module
