Option Strict Off
Option Explicit On

Imports AMPLReaderClassLib
Module modAmplHook
	' entry points between AMPL reader and the rest of the modprobe stuff
	' does the common stuff so that none of the other routines will

	' modprobe now assumes that the uplims and lowlims are properly allocated for both
	' singletons and arrays before calling bounds(), and the name and types
	' properly allocated before calling rowtypes

	' note that no checks are made to see that name arrays are large enough,
	' since only AMPL_MAXNAMELEN bytes are copied, so name arrays must be
	' at least that large.

	'If SIZE of name[] is larger than AMPL_MAXNAMELEN,
	'the odd names and/or missing "..." error messages will occur.

	Private WarningFlag As Boolean

	''' <summary>
	''' File > Start AMPL (retrieve False: AMPL is launched first) and File > Retrieve AMPL Model
	''' (True): the loaded model is closed first; the reader then asks for the model and data files
	''' and has AMPL translate them. A failed step leaves no model loaded and says so.
	''' </summary>
	Public Sub GetStarted(ByVal retrieve As Boolean)
		frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty)
		amplReader = New AMPLReaderClassLib.AmplReader
		amplReader.Init()
		If Not retrieve Then
			If amplReader.StartAMPL() <> CInt(True) Then
				CleanUpAMPL()
				MsgBox("AMPL could not be started.", MsgBoxStyle.Exclamation, "MProbe")
				Exit Sub
			End If
		End If
		If amplReader.OpenAMPLModel() <> 1 Then
			CleanUpAMPL()
			MsgBox("No AMPL model was loaded: no model file was chosen, or AMPL could not translate it.", MsgBoxStyle.Exclamation, "MProbe")
			Exit Sub
		End If
		retrieveData()
		ModelLoadDone("AMPL")
	End Sub

	''' <summary>
	''' Copies the reader's statistics, variables, constraints and objectives into stats, Varb, Con
	''' and Obj; CrossRef counts the variable types afterwards.
	''' </summary>
	Private Sub retrieveData()
		Dim I As Integer

		amplReader.GetStats(amplStats)
		With amplStats
			stats.n_var = .n_var
			stats.nbv = .nbv
			stats.niv = .niv
			stats.n_con = .n_con
			stats.n_obj = .n_obj
			stats.nlo = .nlo
			stats.nranges = .nranges
			stats.nlc = .nlc
			stats.nlnc = .nlnc
			stats.nlvb = .nlvb
			stats.nlvbi = .nlvbi
			stats.nlvc = .nlvc
			stats.nlvci = .nlvci
			stats.nlvo = .nlvo
			stats.nlvoi = .nlvoi
			stats.lnc = .lnc
			stats.nzc = .nzc
			stats.nzo = .nzo
			stats.maxrownamelen = .maxrownamelen
			stats.maxcolnamelen = .maxcolnamelen
		End With

		ReDim Varb(stats.n_var)
		ReDim Con(stats.n_con)
		ReDim Obj(stats.n_obj)
		For I = 0 To stats.n_var - 1
			With Varb(I)
				amplReader.GetVarbName(I, .name)
				amplReader.GetVarbType(I, .Type)
				amplReader.GetVarbLBound(I, .Bound.lwr)
				amplReader.GetVarbUBound(I, .Bound.upr)
				' As for GAMS: an infinite bound becomes the program's infinity in Bound and CurBound.
				If .Bound.upr >= c_Plinfy Then WarningFlag = True : .Bound.upr = posSInfinity
				If .Bound.lwr <= -c_Plinfy Then WarningFlag = True : .Bound.lwr = negSInfinity
				.CurBound = .Bound
			End With
		Next
		For I = 0 To stats.n_con - 1
			With Con(I)
				amplReader.GetConName(I, .name)
				amplReader.GetConType(I, .BoundType)
				amplReader.GetConLBound(I, .L_Bound)
				amplReader.GetConUBound(I, .U_Bound)
				amplReader.GetConShape(I, .AlgShape)
				amplReader.GetConNumVarbs(I, .NumVars)
				amplReader.GetConVarbs(I, .VarNum)
			End With
		Next
		For I = 0 To stats.n_obj - 1
			With Obj(I)
				amplReader.GetObjName(I, .name)
				amplReader.GetObjSense(I, .BoundType)
				amplReader.GetObjShape(I, .AlgShape)
				amplReader.GetObjNumVarbs(I, .NumVars)
				amplReader.GetObjVarbs(I, .VarNum)
			End With
		Next
	End Sub

	''' <summary>
	''' Each field is an integer lwr/upr pair taken from IntBoundStruct.
	''' </summary>
	Public Structure VarTypeStruct
		Dim Realnlb As IntBoundStruct
		Dim Intnlb As IntBoundStruct
		Dim Realnlc As IntBoundStruct
		Dim Intnlc As IntBoundStruct
		Dim Realnlo As IntBoundStruct
		Dim Intnlo As IntBoundStruct
		Dim Realla As IntBoundStruct
		Dim Realol As IntBoundStruct
		Dim myBinary As IntBoundStruct
		Dim OtherInt As IntBoundStruct
	End Structure

	Public Sub CleanUpAMPL()
        'Avoid multiple cleanups if called twice
        If Not amplReader Is Nothing Then
            ' Cleanup runs before the reference is dropped. Once amplReader is Nothing, a new
            ' reader must be assigned before it is used again.
            amplReader.Cleanup()
            amplReader = Nothing
        End If
    End Sub

	'Shape analysis ranges for C++ AMPL Shape
	Public Structure AlgShapeRangeStruct
		Dim onl As IntBoundStruct
		Dim ol As IntBoundStruct
		Dim cnlgen As IntBoundStruct
		Dim cnlnet As IntBoundStruct
		Dim clinnet As IntBoundStruct
		Dim clingen As IntBoundStruct
	End Structure

End Module
