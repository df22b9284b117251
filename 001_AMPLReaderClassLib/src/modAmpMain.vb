' Loads an AMPL model into memory through the native amplint.dll library and answers questions
' about its constraints, objectives and variables. OpenModel asks for the model and data files and
' writes an AMPL script that writes the problem out as a binary stub with name files. It runs AMPL
' hidden until it exits, then GetModel parses the stub into the handle asl. GetModel fills stats,
' then the constraint and objective records, then the variable records, and finally CrossRef links
' each constraint to its variables and back. The accessor methods read these arrays after checking
' the index against stats, while FuncValue and GradValue evaluate through asl. CleanupModel frees
' the handle, empties the arrays and deletes the generated files.
Option Strict Off
Option Explicit On 
Imports System.Windows.Forms

Friend Class modAmpMain
	
	'global variables
	Public stats As AmplReader.statistics
	
	'Private variables
	Private Con() As FuncStruct
	Private Obj() As FuncStruct
	Private Varb() As VarbStruct
	
	'Private constants
	Private Const SettingsFileName As String = "settings.cfg"
	
	'Private variables
	Private asl As Int64
	
	'local structure or user-defined types
	Private Structure IntBoundStruct
		''' <summary>
		''' Used as a half-open index range: index i belongs when lwr &lt; i And i &lt;= upr, so lwr
		''' = -1 starts the range at 0 and lwr = upr makes it empty.
		''' </summary>
		Dim upr As Integer
		Dim lwr As Integer
	End Structure
	
	Private Structure BoundStruct
		Dim upr As Double
		Dim lwr As Double
	End Structure
	
	Private Structure CgradStruct
		Dim varno As Integer
		Dim coef As Double
	End Structure
	
	Private Structure OgradStruct
		Dim varno As Integer
		Dim coef As Double
	End Structure
	
	''' <summary>
	''' Four constraint ranges and two objective ranges, filled by SetAlgShapeRange and read by
	''' GetAlgShape.
	''' </summary>
	Private Structure AlgShapeRangeStruct
		Dim onl As IntBoundStruct
		Dim ol As IntBoundStruct
		Dim cnlgen As IntBoundStruct
		Dim cnlnet As IntBoundStruct
		Dim clinnet As IntBoundStruct
		Dim clingen As IntBoundStruct
	End Structure
	
	
	Private Structure VarTypeStruct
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
	
	''' <summary>
	''' Type is 6, 7 or 8 from GetVarType; CrossRef fills NumConstraints and conNum, appending
	''' constraint numbers as it walks constraints from 0 upward.
	''' </summary>
	Private Structure VarbStruct
		Dim name As String
		Dim Bound As BoundStruct
		Dim Type As Integer
		Dim NumConstraints As Integer
		Dim conNum() As Integer
	End Structure
	
	''' <summary>
	''' Shared by constraints and objectives: constraints get BoundType, L_Bound and U_Bound from
	''' GetBoundType, objectives only BoundType from GetObjType; NumVars comes from the gradient
	''' sizes, and varNum plus the three counts come from CrossRef.
	''' </summary>
	Private Structure FuncStruct
		Dim name As String
		Dim BoundType As Integer
		Dim NumVars As Integer
		Dim varNum() As Integer
		Dim NumRealVars As Integer
		Dim NumIntVars As Integer
		Dim NumBinVars As Integer
		Dim AlgShape As Integer
		Dim L_Bound As Double
		Dim U_Bound As Double
	End Structure
	
	''' <summary>
	''' Native entry points; every one except ParseFile takes the asl handle.
	''' </summary>
	Private Declare Sub statistics Lib "amplint.dll" (ByRef stats As AmplReader.statistics, ByVal asl As Int64)
	Private Declare Sub GetBoundType Lib "amplint.dll" (ByRef BoundType() As Short, ByRef BoundLower() As Double, ByRef BoundUpper() As Double, ByVal asl As Int64)
	Private Declare Sub GetObjType Lib "amplint.dll" (ByRef ObjType() As Short, ByVal asl As Int64)
	Private Declare Function ParseFile Lib "amplint.dll" (ByVal sesName As String) As Int64
	Private Declare Function SizeofOgrad Lib "amplint.dll" (ByVal RelNum As Integer, ByVal asl As Int64) As Integer
	Private Declare Function SizeofCgrad Lib "amplint.dll" (ByVal RelNum As Integer, ByVal asl As Int64) As Integer
	Private Declare Function GetOgrad Lib "amplint.dll" (ByRef myograd() As Integer, ByVal RelNum As Integer, ByVal asl As Int64) As Integer
	Private Declare Function GetCgrad Lib "amplint.dll" (ByRef mycgrad() As Integer, ByVal RelNum As Integer, ByVal asl As Int64) As Integer
	Private Declare Function GetVarBounds Lib "amplint.dll" (ByRef l_Bound() As Double, ByRef u_Bound() As Double, ByVal asl As Int64) As Integer
	Public Declare Function QuadCheck Lib "amplint.dll" (ByVal RelType As Short, ByVal RelNum As Integer, ByVal asl As Int64) As Integer
	Public Declare Function FuncVal Lib "amplint.dll" (ByRef ans As Double, ByVal RelType As Short, ByVal RelNum As Integer, ByRef TestPoint() As Double, ByVal asl As Int64) As Short
	Public Declare Function ObjConstVal Lib "amplint.dll" (ByVal RelNum As Integer, ByVal asl As Int64) As Double
	Public Declare Function GradVal Lib "amplint.dll" (ByRef ans() As Double, ByVal RelType As Short, ByVal RelNum As Integer, ByRef TestPoint() As Double, ByVal asl As Int64) As Short
	Public Declare Sub MPRqp_opify Lib "amplint.dll" (ByVal asl As Int64)
	Public Declare Sub Cleanup Lib "amplint.dll" Alias "cleanup" (ByVal asl As Int64)
	
	''' <summary>
	''' Finds AMPL through settings.cfg, or asks for it and keeps the answer, then launches it. True
	''' if it was launched.
	''' </summary>
	Public Function GetStarted() As Boolean
		If Not FindAMPL() Then Return False
		On Error GoTo LaunchFailed
		' Shell starts AMPL without waiting for it; the quotes keep a path with spaces as one
		' argument, and On Error turns a launch failure into False.
		Shell(Chr(34) & AMPLPath & Chr(34), AppWinStyle.MinimizedNoFocus)
		Return True
LaunchFailed: 
		Return False
	End Function
	
	''' <summary>
	''' AMPLPath from settings.cfg, or asked for and kept there. False if the question is cancelled.
	''' </summary>
	Private Function FindAMPL() As Boolean
		' ReadSettingsFile is what fills AMPLPath from the file; if it is still empty, the user
		' picks the executable and the choice is written back so later runs skip the question.
		If AMPLPath = "" Then
			AMPLPath = getFilePath(2)
			If AMPLPath = "" Then Return False
			CreateSettingsFile()
		End If
		Return True
	End Function
	
	''' <summary>
	''' Finds AMPL as GetStarted does, asks for the model and data files, has AMPL write the model
	''' through genmodel, waits for it and reads the model. Returns 1 on success and -1 otherwise.
	''' </summary>
	Public Function OpenModel() As Integer
		Dim idProg As Integer
		If Not FindAMPL() Then Return -1
		ModelPath = getFilePath(0)
		If ModelPath = "" Then Return -1
		' DataPath is empty when the data dialog is cancelled; the command line then omits the
		' data argument, so a model without data still loads.
		DataPath = getFilePath(1)
		' The script must exist before AMPL starts, because it is the last file AMPL is given to
		' run.
		CreateGenmodel()
		' A stub left by an earlier model would be read if AMPL rejects this one.
		If Dir(stubPath & ".nl") <> "" Then Kill(stubPath & ".nl")
		On Error GoTo LaunchFailed
		' Example: with both files chosen this runs "ampl.exe" "model.mod" "data.dat"
		' "<MyPath>\genmodel", hidden, keeping the process id for the wait below.
		idProg = Shell(Chr(34) & AMPLPath & Chr(34) & " " & Chr(34) & ModelPath & Chr(34) & " " & IIf(DataPath = "", "", Chr(34) & DataPath & Chr(34) & " ") & Chr(34) & MyPath & "\genmodel" & Chr(34), AppWinStyle.Hide)
		' The stub and name files only exist once AMPL has quit, so IsRunning is polled every 50
		' ms, with no time limit.
		Do While IsRunning(idProg)
			System.Threading.Thread.Sleep(50)
		Loop 
		Return GetModel()
LaunchFailed: 
		Return -1
	End Function
	
	''' <summary>
	''' Returns 1 on success and -1 when parsing fails or a name file is missing. The order matters:
	''' SetFuncInfo and SetVarbInfo size their arrays from stats, GetVarType inside SetVarbInfo
	''' reads the bounds set there, and CrossRef reads each variable's Type.
	''' </summary>
	Public Function GetModel() As Integer
		
		'Sets Func, Varb, Obj, and stats
		
		asl = ParseFile(stubPath)
		
		' A zero handle means the stub could not be read, for example when OpenModel deleted a
		' stale stub and AMPL wrote no new one.
		If asl = 0 Then
			GetModel = -1
			ErrorHandler("GetModel", -1)
			Exit Function
		End If
		
		' A new statistics object is made for each load and filled by reference by the native
		' call.
		stats = New AmplReader.statistics
		statistics(stats, asl)
		
		Dim RetVal As Integer
		' SetFuncInfo and SetVarbInfo leave their result at 0 on success and set -1 only when a
		' name file is missing, so only negative values stop the load.
		RetVal = SetFuncInfo
		If (RetVal < 0) Then
			GetModel = -1
			Exit Function
		End If
		RetVal = SetVarbInfo
		If (RetVal < 0) Then
			GetModel = -1
			Exit Function
		End If
		CrossRef()
		GetModel = 1
	End Function
	
	''' <summary>
	''' Reads the .row file that auxfiles cr makes AMPL write: the n_con constraint names come
	''' first, then the n_obj objective names, one per line, matching the order of Con and Obj,
	''' which must already be sized. Returns 1, or -1 if the file is absent.
	''' </summary>
	Private Function ReadFuncName() As Integer
		
		Dim fileName As String
		Dim fileNum As Integer
		Dim Resp As String
		
		fileName = stubPath & ".row"
		
		fileNum = FreeFile
		
		' Dir returns an empty string when the file does not exist.
		Resp = Dir(fileName)
		If Resp = "" Then
			ReadFuncName = -1
			ErrorHandler("ReadFuncName", -1)
			Exit Function
		End If
		
		
		FileOpen(fileNum, fileName, OpenMode.Input)
		Dim i As Integer
		For i = 0 To stats.n_con - 1
			Con(i).name = LineInput(fileNum)
		Next 
		For i = 0 To stats.n_obj - 1
			Obj(i).name = LineInput(fileNum)
		Next 
		Dim FNum(0) As Integer
		FNum(0) = fileNum
		FileClose(FNum)
		ReadFuncName = 1
	End Function
	
	''' <summary>
	''' Reads the .col file in the same way, one name per variable in Varb order; Varb must already
	''' be sized. Returns 1, or -1 if the file is absent.
	''' </summary>
	Private Function ReadVarName() As Integer
		
		Dim fileName As String
		Dim fileNum As Integer
		Dim Resp As String
		
		fileName = stubPath & ".col"
		
		fileNum = FreeFile
		
		Resp = Dir(fileName)
		If Resp = "" Then
			ReadVarName = -1
			ErrorHandler("ReadVarName", 1)
			Exit Function
		End If
		
		FileOpen(fileNum, fileName, OpenMode.Input)
		Dim i As Integer
		For i = 0 To stats.n_var - 1
			Varb(i).name = LineInput(fileNum)
		Next 
		Dim FNum(0) As Integer
		FNum(0) = fileNum
		FileClose(FNum)
		ReadVarName = 1
	End Function
	
	''' <summary>
	''' Writes the AMPL script run after the model and data. auxfiles cr asks for the .col and .row
	''' name files, and presolve 0 turns off AMPL's presolve so the written problem keeps the
	''' model's variables and constraints. The write 'b…' command writes a binary stub at stubPath,
	''' the base name that ParseFile and the name readers open.
	''' </summary>
	Private Sub CreateGenmodel()
		Dim fileNum As Integer
		Dim tempStr As String
		Dim FNum(0) As Integer
		
		fileNum = FreeFile
		
		FileOpen(fileNum, MyPath & "\genmodel", OpenMode.Output)
		
		PrintLine(fileNum, "option auxfiles cr;")
		PrintLine(fileNum, "option nl_permute 7;")
		PrintLine(fileNum, "option presolve 0;")
		tempStr = "write 'b" & stubPath & "';"
		PrintLine(fileNum, tempStr)
		PrintLine(fileNum, "quit")
		
		FNum(0) = fileNum
		FileClose(FNum)
	End Sub
	
	''' <summary>
	''' Same script as genmodel, written to tightmod, but with var_bounds 2 added and no presolve
	''' line; CleanupModel deletes it too.
	''' </summary>
	Public Sub CreateTightMod()
		Dim fileNum As Long
		Dim tempStr As String
		Dim FNum(0) As Integer
		
		fileNum = FreeFile
		
		FileOpen(fileNum, MyPath & "\tightmod", OpenMode.Output)
		
		PrintLine(fileNum, "option var_bounds 2;")
		PrintLine(fileNum, "option auxfiles cr;")
		PrintLine(fileNum, "option nl_permute 7;")
		tempStr = "write 'b" & stubPath & "';"
		PrintLine(fileNum, tempStr)
		PrintLine(fileNum, "quit")
		
		FNum(0) = fileNum
		FileClose(FNum)
	End Sub
	
	''' <summary>
	''' ReDim grad(size) gives size+1 slots. The native return value, not the array length, is the
	''' count callers use: if SizeofCgrad gives 3, slots 0 to 3 exist and CrossRef reads 0 to
	''' gradLen-1.
	''' </summary>
	Public Function myGetCgrad(ByVal fnum As Integer, ByRef grad() As Integer) As Integer
		Dim size As Integer
		size = SizeofCgrad(fnum, asl)
		ReDim grad(size)
		myGetCgrad = GetCgrad(grad, fnum, asl)
	End Function
	
	Public Function myGetOgrad(ByVal fnum As Integer, ByRef grad() As Integer) As Integer
		Dim size As Integer
		size = SizeofOgrad(fnum, asl)
		ReDim grad(size)
		myGetOgrad = GetOgrad(grad, fnum, asl)
	End Function
	
	''' <summary>
	''' Turns the nonlinear-variable counts in stats into index ranges. Example for the first branch
	''' with nlvb=2, nlvbi=1, nlvc=4, nlvci=0, nlvo=6, nlvoi=1, n_var=10, niv=2, nbv=1: Realnlb is
	''' 0, Intnlb 1, Realnlc 2 to 3, Intnlc empty, Realnlo 4, Intnlo 5, Realol 6, myBinary 7,
	''' OtherInt 8 to 9.
	''' </summary>
	Private Sub SetVarTypeRange(ByRef vt As VarTypeStruct)
		
		' The branch decides which block comes second. When nlvo > nlvc, the block ending at nlvc
		' starts after nlvb and the one ending at nlvo after nlvc. Otherwise the block ending at
		' nlvo starts after nlvb, and the one ending at nlvc starts after nlvo.
		If (stats.nlvo > stats.nlvc) Then
			vt.Realnlb.lwr = -1
			vt.Realnlb.upr = stats.nlvb - stats.nlvbi - 1
			vt.Realnlc.lwr = stats.nlvb - 1
			vt.Realnlc.upr = stats.nlvc - stats.nlvci - 1
			vt.Realnlo.lwr = stats.nlvc - 1
			vt.Realnlo.upr = stats.nlvo - stats.nlvoi - 1
			vt.Realol.lwr = stats.nlvo - 1
			vt.Realol.upr = stats.n_var - stats.niv - stats.nbv - 1
			vt.Intnlb.lwr = stats.nlvb - stats.nlvbi - 1
			vt.Intnlb.upr = stats.nlvb - 1
			vt.Intnlc.lwr = stats.nlvc - stats.nlvci - 1
			vt.Intnlc.upr = stats.nlvc - 1
			vt.Intnlo.lwr = stats.nlvo - stats.nlvoi - 1
			vt.Intnlo.upr = stats.nlvo - 1
			vt.myBinary.lwr = stats.n_var - stats.niv - stats.nbv - 1
			vt.myBinary.upr = stats.n_var - stats.niv - 1
			vt.OtherInt.lwr = stats.n_var - stats.niv - 1
			vt.OtherInt.upr = stats.n_var - 1
		Else
			vt.Realnlb.lwr = -1
			vt.Realnlb.upr = stats.nlvb - stats.nlvbi - 1
			vt.Realnlc.lwr = stats.nlvo - 1
			vt.Realnlc.upr = stats.nlvc - stats.nlvci - 1
			vt.Realnlo.lwr = stats.nlvb - 1
			vt.Realnlo.upr = stats.nlvo - stats.nlvoi - 1
			vt.Realol.lwr = stats.nlvc - 1
			vt.Realol.upr = stats.n_var - stats.niv - stats.nbv - 1
			vt.Intnlb.lwr = stats.nlvb - stats.nlvbi - 1
			vt.Intnlb.upr = stats.nlvb - 1
			vt.Intnlc.lwr = stats.nlvc - stats.nlvci - 1
			vt.Intnlc.upr = stats.nlvc - 1
			vt.Intnlo.lwr = stats.nlvo - stats.nlvoi - 1
			vt.Intnlo.upr = stats.nlvo - 1
			vt.myBinary.lwr = stats.n_var - stats.niv - stats.nbv - 1
			vt.myBinary.upr = stats.n_var - stats.niv - 1
			vt.OtherInt.lwr = stats.n_var - stats.niv - 1
			vt.OtherInt.upr = stats.n_var - 1
		End If
	End Sub
	
	''' <summary>
	''' Sets Varb(i).Type by precedence: any Real range gives 6, then myBinary gives 8, then bounds
	''' of exactly 0 and 1 give 8, and all else 7. In the example above, index 1 in Intnlb becomes 8
	''' if its bounds are 0 and 1, otherwise 7.
	''' </summary>
	Private Sub GetVarType()
		Dim i As Integer
		Dim vartypes As VarTypeStruct
		
		SetVarTypeRange(vartypes)
		For i = 0 To stats.n_var - 1
			If (vartypes.Realnlb.lwr < i And i <= vartypes.Realnlb.upr) Or (vartypes.Realnlo.lwr < i And i <= vartypes.Realnlo.upr) Or (vartypes.Realnlc.lwr < i And i <= vartypes.Realnlc.upr) Or (vartypes.Realol.lwr < i And i <= vartypes.Realol.upr) Then
				Varb(i).Type = 6
			ElseIf vartypes.myBinary.lwr < i And i <= vartypes.myBinary.upr Then 
				Varb(i).Type = 8
			ElseIf (Varb(i).Bound.lwr = 0) And (Varb(i).Bound.upr = 1) Then 
				Varb(i).Type = 8
			Else
				Varb(i).Type = 7
			End If
		Next 
	End Sub
	
	''' <summary>
	''' Example with nlc=4, nlnc=1, lnc=2, n_con=8: cnlgen covers 0 to 2, cnlnet 3, clinnet 4 to 5
	''' and clingen 6 to 7. With nlo=1 and n_obj=2, onl covers 0 and ol covers 1.
	''' </summary>
	Private Sub SetAlgShapeRange(ByRef AlgShapeRange As AlgShapeRangeStruct)
		
		AlgShapeRange.cnlgen.lwr = -1
		AlgShapeRange.cnlgen.upr = stats.nlc - stats.nlnc - 1
		AlgShapeRange.cnlnet.lwr = stats.nlc - stats.nlnc - 1
		AlgShapeRange.cnlnet.upr = stats.nlc - 1
		AlgShapeRange.clinnet.lwr = stats.nlc - 1
		AlgShapeRange.clinnet.upr = stats.nlc + stats.lnc - 1
		AlgShapeRange.clingen.lwr = stats.nlc + stats.lnc - 1
		AlgShapeRange.clingen.upr = stats.n_con - 1
		
		AlgShapeRange.onl.lwr = -1
		AlgShapeRange.onl.upr = stats.nlo - 1
		AlgShapeRange.ol.lwr = stats.nlo - 1
		AlgShapeRange.ol.upr = stats.n_obj - 1
		
	End Sub
	
	''' <summary>
	''' Constraints in cnlgen or cnlnet and objectives in onl get 12 when QuadCheck returns a
	''' positive value, else 11. All others get 9, so in the example above constraints 0 to 3 get 11
	''' or 12 and 4 to 7 get 9. The 10 written first is always overwritten.
	''' </summary>
	Private Sub GetAlgShape()
		Dim i As Integer
		Dim AlgRng As AlgShapeRangeStruct

		SetAlgShapeRange(AlgRng)
		For i = 0 To stats.n_con - 1
			If (AlgRng.cnlgen.lwr < i And i <= AlgRng.cnlgen.upr) Or (AlgRng.cnlnet.lwr < i And i <= AlgRng.cnlnet.upr) Then
				Con(i).AlgShape = 10
				If QuadCheck(1, i, asl) > 0 Then
					Con(i).AlgShape = 12
				Else
					Con(i).AlgShape = 11
				End If
			Else
				Con(i).AlgShape = 9
			End If
		Next 
		For i = 0 To stats.n_obj - 1
			If (AlgRng.onl.lwr < i And i <= AlgRng.onl.upr) Then
				Obj(i).AlgShape = 10
				If QuadCheck(0, i, asl) > 0 Then
					Obj(i).AlgShape = 12
				Else
					Obj(i).AlgShape = 11
				End If
			Else
				Obj(i).AlgShape = 9
			End If
		Next 
		
		' Called only after every QuadCheck call has been made on the handle.
		MPRqp_opify(asl)
	End Sub
	
	''' <summary>
	''' NumVars is the gradient size; ConVarbs and ObjVarbs use it as the number of entries to copy.
	''' </summary>
	Private Sub GetNumVars()
		Dim i As Integer
		For i = 0 To stats.n_con - 1
			Con(i).NumVars = SizeofCgrad(i, asl)
		Next 
		For i = 0 To stats.n_obj - 1
			Obj(i).NumVars = SizeofOgrad(i, asl)
		Next 
	End Sub
	
	''' <summary>
	''' Sizes Con and Obj from stats, copies constraint bound types and bounds and then objective
	''' types from the native arrays, and reads the names. Only after that does it compute shapes
	''' and sizes. Returns -1 on a missing .row file and otherwise leaves the result at 0.
	''' </summary>
	Private Function SetFuncInfo() As Integer
		Dim i, ErrVal As Integer
		Dim loBoundArr() As Double
		Dim boundTypeArr() As Short
		Dim hiBoundArr() As Double
		If stats.n_obj > 0 Then
			ReDim Obj(stats.n_obj - 1)
		End If
		If stats.n_con > 0 Then
			ReDim Con(stats.n_con - 1)
			ReDim boundTypeArr(stats.n_con - 1)
			ReDim loBoundArr(stats.n_con - 1)
			ReDim hiBoundArr(stats.n_con - 1)
		End If
		GetBoundType(boundTypeArr, loBoundArr, hiBoundArr, asl)
		For i = 0 To stats.n_con - 1
			Con(i).BoundType = boundTypeArr(i)
			Con(i).L_Bound = loBoundArr(i)
			Con(i).U_Bound = hiBoundArr(i)
		Next 
		Erase boundTypeArr
		Erase loBoundArr
		Erase hiBoundArr

		If stats.n_obj > 0 Then
			ReDim boundTypeArr(stats.n_obj - 1)
			GetObjType(boundTypeArr, asl)
		End If
		For i = 0 To stats.n_obj - 1
			Obj(i).BoundType = boundTypeArr(i)
		Next 
		Erase boundTypeArr
		
		' Names are read after Con and Obj are sized; on failure it returns before shapes and
		' sizes are computed.
		ErrVal = ReadFuncName
		If ErrVal < 0 Then
			SetFuncInfo = -1
			Exit Function
		End If
		
		GetAlgShape()
		
		GetNumVars()
		
	End Function
	
	''' <summary>
	''' Sizes Varb, copies and clamps the bounds, reads the names, then sets types from those
	''' bounds. Returns -1 on a missing .col file and otherwise leaves the result at 0.
	''' </summary>
	Private Function SetVarbInfo() As Integer
		Dim i As Integer
		Dim ErrVal As Integer
		Dim loBoundArr() As Double
		Dim hiBoundArr() As Double
		ReDim Varb(stats.n_var - 1)
		' ReDim with n_var gives n_var+1 slots, one more than the loop below reads.
		ReDim loBoundArr(stats.n_var)
		ReDim hiBoundArr(stats.n_var)
		ErrVal = GetVarBounds(loBoundArr, hiBoundArr, asl)
		For i = 0 To stats.n_var - 1
			' Bounds are clamped to plus or minus 1e10. A native upper bound of 1e20 or infinity
			' is stored as 1e10, so a bound of exactly 0 or 1 is what GetVarType tests.
			If hiBoundArr(i) >= 1.0E+10 Then
				Varb(i).Bound.upr = 1.0E+10
			Else
				Varb(i).Bound.upr = hiBoundArr(i)
			End If
			If loBoundArr(i) <= -1.0E+10 Then
				Varb(i).Bound.lwr = -1.0E+10
			Else
				Varb(i).Bound.lwr = loBoundArr(i)
			End If
		Next 
		Erase hiBoundArr
		Erase loBoundArr
		ErrVal = ReadVarName
		If ErrVal < 0 Then
			SetVarbInfo = -1
			Exit Function
		End If
		GetVarType()
	End Function
	
	Public Function GetObjConstVal(ByVal objNum As Integer) As Double
		GetObjConstVal = ObjConstVal(objNum, asl)
	End Function
	
	Public Sub ErrorHandler(ByRef FuncName As Object, ByRef errno As Integer)
		
		Select Case FuncName
			Case "GetModel"
				If errno = -1 Then
				End If
			Case "ReadFuncName"
			Case "ReadVarName"
		End Select
	End Sub
	
	''' <summary>
	''' Zeros all counts, then for each constraint copies its gradient variable list into varNum. It
	''' appends the constraint number to each listed variable's conNum and tallies the variable by
	''' Type. Example: if constraint 2 lists variables 0 and 5 and variable 5 already had one
	''' constraint, Varb(5) ends with NumConstraints 2 and conNum(1) = 2.
	''' </summary>
	Private Sub CrossRef()
		Dim ErrVal As Integer
		Dim relNum As Integer
		Dim indx As Integer
		Dim tempInt As Integer
		Dim Varno As Integer
		Dim grad() As Integer
		Dim gradLen As Integer

		'array holds the variable numbers in the gradient

		For indx = 0 To stats.n_var - 1
			Varb(indx).NumConstraints = 0
		Next indx

		For indx = 0 To stats.n_con - 1
			Con(indx).NumBinVars = 0
			Con(indx).NumIntVars = 0
			Con(indx).NumRealVars = 0
		Next indx
		For indx = 0 To stats.n_obj - 1
			Obj(indx).NumBinVars = 0
			Obj(indx).NumIntVars = 0
			Obj(indx).NumRealVars = 0
		Next indx

		For relNum = 0 To stats.n_con - 1
			gradLen = myGetCgrad(relNum, grad)
			' A constraint with an empty gradient keeps varNum unset and all counts at zero.
			If gradLen <= 0 Then Continue For
			ReDim Con(relNum).varNum(gradLen - 1)
			For indx = 0 To gradLen - 1
				Varno = grad(indx)
				Con(relNum).varNum(indx) = Varno
				Varb(Varno).NumConstraints = Varb(Varno).NumConstraints + 1
				' ReDim Preserve grows the list by one slot per occurrence while keeping earlier
				' entries.
				ReDim Preserve Varb(Varno).conNum(Varb(Varno).NumConstraints - 1)
				Varb(Varno).conNum(Varb(Varno).NumConstraints - 1) = relNum
				Select Case Varb(Varno).Type
					Case 6
						Con(relNum).NumRealVars = Con(relNum).NumRealVars + 1
					Case 7
						Con(relNum).NumIntVars = Con(relNum).NumIntVars + 1
					Case 8
						Con(relNum).NumBinVars = Con(relNum).NumBinVars + 1
				End Select
			Next indx
		Next relNum
		
		' Objectives are only counted and listed; variables keep no link back to objectives, so
		' conNum holds constraint numbers only.
		For relNum = 0 To stats.n_obj - 1
			gradLen = myGetOgrad(relNum, grad)
			If gradLen <= 0 Then Continue For
			ReDim Obj(relNum).varNum(gradLen - 1)
			For indx = 0 To gradLen - 1
				Varno = grad(indx)
				Obj(relNum).varNum(indx) = Varno
				Select Case Varb(Varno).Type
					Case 6
						Obj(relNum).NumRealVars = Obj(relNum).NumRealVars + 1
					Case 7
						Obj(relNum).NumIntVars = Obj(relNum).NumIntVars + 1
					Case 8
						Obj(relNum).NumBinVars = Obj(relNum).NumBinVars + 1
				End Select
			Next indx
		Next relNum
	End Sub
	
	''' <summary>
	''' Frees the native handle before dropping the arrays and resetting the counts. It then deletes
	''' every file named stubPath with any extension, including the stub and name files, plus the
	''' genmodel and tightmod scripts.
	''' </summary>
	Public Sub CleanupModel()
		
		Cleanup(asl)
		
		Erase Varb
		Erase Obj
		Erase Con
		ResetStats()
		
		If Dir(stubPath & ".*") <> "" Then
			Kill(stubPath & ".*")
		End If
		If Dir(MyPath & "\genmodel") <> "" Then
			Kill(MyPath & "\genmodel")
		End If
		
		If Dir(MyPath & "\tightmod") <> "" Then
			Kill(MyPath & "\tightmod")
		End If
		
	End Sub
	
	''' <summary>
	''' With every count at zero, loops bounded by stats do nothing, and the range-checked accessors
	''' reject any index with their error code.
	''' </summary>
	Public Sub ResetStats()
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
	''' When FuncVal returns zero or more, ans is set to 0 and the result is 5. Otherwise the result
	''' stays at its default 0 and ans keeps what FuncVal wrote.
	''' </summary>
	Public Function FuncValue(ByVal RelType As Short, ByVal RelNum As Integer, ByRef TestPoint() As Double, ByRef ans As Double) As Integer
		Dim ErrVal As Integer
		
		ErrVal = FuncVal(ans, RelType, RelNum, TestPoint, asl)
		If ErrVal >= 0 Then
			ans = 0
			FuncValue = 5
			Exit Function
		End If
	End Function
	
	Public Function GradValue(ByRef ans() As Double, ByVal RelType As Short, ByVal RelNum As Integer, ByRef TestPoint() As Double) As Short
		' The gradient array is sized to n_var slots before the native call fills it.
		ReDim ans(stats.n_var - 1)
		Return GradVal(ans, RelType, RelNum, TestPoint, asl)
	End Function
	
	Public Function ObjName(ByVal objNum As Integer, ByRef name As String) As Integer
		name = Obj(objNum).name
		ObjName = 0
	End Function
	
	''' <summary>
	''' Accessors return 0 on success, 2 for an objective index outside 0 to n_obj-1, 3 for a
	''' constraint index and 4 for a variable index. Several also set the output to 0, an empty
	''' string or 50 on error.
	''' </summary>
	Public Function ObjNumVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
		If objNum >= stats.n_obj Or objNum < 0 Then
			num = 0
			ObjNumVarbs = 2
			Exit Function
		End If
		num = Obj(objNum).NumVars
		ObjNumVarbs = 0
	End Function
	
	Public Function ObjNumBinVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
		If objNum >= stats.n_obj Or objNum < 0 Then
			ObjNumBinVarbs = 0
			ObjNumBinVarbs = 2
			Exit Function
		End If
		num = Obj(objNum).NumBinVars
		ObjNumBinVarbs = 0
	End Function
	
	Public Function ObjNumRealVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
		If objNum >= stats.n_obj Or objNum < 0 Then
			ObjNumRealVarbs = 0
			ObjNumRealVarbs = 2
			Exit Function
		End If
		num = Obj(objNum).NumRealVars
		ObjNumRealVarbs = 0
	End Function
	
	Public Function ObjNumIntVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
		If objNum >= stats.n_obj Or objNum < 0 Then
			ObjNumIntVarbs = 0
			ObjNumIntVarbs = 2
			Exit Function
		End If
		num = Obj(objNum).NumIntVars
		ObjNumIntVarbs = 0
	End Function
	
	''' <summary>
	''' The Varb parameter hides the class field inside this method. The output gets NumVars+1
	''' slots, and the last one is left at 0.
	''' </summary>
	Public Function ObjVarbs(ByRef Varb() As Integer, ByVal objNum As Integer) As Integer
		Dim indx As Integer
		If objNum >= stats.n_obj Or objNum < 0 Then
			ObjVarbs = 2
			Exit Function
		End If
		ReDim Varb(Obj(objNum).NumVars)
		For indx = 0 To Obj(objNum).NumVars - 1
			Varb(indx) = Obj(objNum).varNum(indx)
		Next indx
		ObjVarbs = 0
	End Function
	
	Public Function ObjShape(ByVal objNum As Integer, ByRef shape As AmplReader.constValue) As Integer
		If objNum >= stats.n_obj Or objNum < 0 Then
			ObjShape = 50
			ObjShape = 2
			Exit Function
		End If
		' AlgShape is one of 9, 10, 11 or 12 from GetAlgShape, converted to the enum type of
		' shape.
		shape = Obj(objNum).AlgShape
		ObjShape = 0
	End Function
	
	Public Function ObjSense(ByVal objNum As Integer, ByRef sense As Integer) As Integer
		If objNum >= stats.n_obj Or objNum < 0 Then
			ObjSense = 50
			ObjSense = 2
			Exit Function
		End If
		' The sense is the objective type stored from GetObjType.
		sense = Obj(objNum).BoundType
		ObjSense = 0
	End Function
	
	Public Function ObjConst(ByVal objNum As Integer, ByRef x As Double) As Integer
		
		If objNum >= stats.n_obj Or objNum < 0 Then
			x = 0
			ObjConst = 2
			Exit Function
		End If
		' The constant is read from the native model on each call, not cached.
		x = GetObjConstVal(objNum)
		ObjConst = 0
	End Function
	
	Public Function ConName(ByVal conNum As Integer, ByRef name As String) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			name = ""
			ConName = 3
			Exit Function
		Else
			name = Con(conNum).name
			ConName = 0
		End If
	End Function
	
	Public Function ConNumVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			num = 0
			ConNumVarbs = 3
			Exit Function
		End If
		num = Con(conNum).NumVars
		ConNumVarbs = 0
	End Function
	
	Public Function ConNumBinVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			num = 0
			ConNumBinVarbs = 3
			Exit Function
		End If
		num = Con(conNum).NumBinVars
		ConNumBinVarbs = 0
	End Function
	
	Public Function ConNumRealVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			num = 0
			ConNumRealVarbs = 3
			Exit Function
		End If
		num = Con(conNum).NumRealVars
		ConNumRealVarbs = 0
	End Function
	
	Public Function ConNumIntVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			num = 0
			ConNumIntVarbs = 3
			Exit Function
		Else
			num = Con(conNum).NumIntVars
			ConNumIntVarbs = 0
		End If
	End Function
	
	Public Function ConVarbs(ByRef Varb() As Integer, ByVal conNum As Integer) As Integer
		Dim indx As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			ConVarbs = 3
			Exit Function
		End If
		' As in ObjVarbs, the output has NumVars+1 slots, and the extra last slot stays 0.
		ReDim Varb(Con(conNum).NumVars)
		For indx = 0 To Con(conNum).NumVars - 1
			Varb(indx) = Con(conNum).varNum(indx)
		Next indx
		ConVarbs = 0
	End Function
	
	Public Function ConShape(ByVal conNum As Integer, ByRef shape As Integer) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			shape = 50
			ConShape = 3
			Exit Function
		End If
		shape = Con(conNum).AlgShape
		ConShape = 0
	End Function
	
	Public Function ConType(ByVal conNum As Integer, ByRef type As Integer) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			type = 50
			ConType = 3
			Exit Function
		End If
		type = Con(conNum).BoundType
		ConType = 0
	End Function
	
	Public Function ConLBound(ByVal conNum As Integer, ByRef bound As Double) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			bound = 50
			ConLBound = 3
			Exit Function
		End If
		' Constraint bounds are the native values as given, not clamped the way variable bounds
		' are.
		bound = Con(conNum).L_Bound
		ConLBound = 0
	End Function
	
	Public Function ConUBound(ByVal conNum As Integer, ByRef bound As Double) As Integer
		If conNum >= stats.n_con Or conNum < 0 Then
			bound = 50
			ConUBound = 3
			Exit Function
		End If
		bound = Con(conNum).U_Bound
		ConUBound = 0
	End Function
	
	Public Function VarbName(ByVal varNum As Integer, ByRef name As String) As Integer
		If varNum >= stats.n_var Or varNum < 0 Then
			name = ""
			VarbName = 4
			Exit Function
		End If
		name = Varb(varNum).name
		VarbName = 0
	End Function
	
	Public Function VarbType(ByVal varNum As Integer, ByRef type As Integer) As Integer
		If varNum >= stats.n_var Or varNum < 0 Then
			type = 50
			VarbType = 4
			Exit Function
		End If
		type = Varb(varNum).Type
		VarbType = 0
	End Function
	
	Public Function VarbLBound(ByVal varNum As Integer, ByRef bound As Double) As Integer
		If varNum >= stats.n_var Or varNum < 0 Then
			bound = 0
			VarbLBound = 4
			Exit Function
		End If
		' The stored bound was clamped in SetVarbInfo, so it is never below -1e10.
		bound = Varb(varNum).Bound.lwr
		VarbLBound = 0
	End Function
	
	Public Function VarbUBound(ByVal varNum As Integer, ByRef bound As Double) As Integer
		If varNum >= stats.n_var Or varNum < 0 Then
			bound = 0
			VarbUBound = 4
			Exit Function
		End If
		bound = Varb(varNum).Bound.upr
		VarbUBound = 0
	End Function
	
	Public Function VarbNumOfConst(ByVal varNum As Integer, ByRef num As Integer) As Integer
		If varNum >= stats.n_var Or varNum < 0 Then
			num = 0
			VarbNumOfConst = 4
			Exit Function
		End If
		num = Varb(varNum).NumConstraints
		VarbNumOfConst = 0
	End Function
	
	Public Function VarbConst(ByRef Cons() As Integer, ByVal varNum As Integer) As Integer
		Dim i As Integer
		If varNum >= stats.n_var Or varNum < 0 Then
			VarbConst = 4
			Exit Function
		End If
		' The output holds the constraint numbers from CrossRef in the order they were added, with
		' one extra slot left at 0.
		ReDim Cons(Varb(varNum).NumConstraints)
		For i = 0 To Varb(varNum).NumConstraints - 1
			Cons(i) = Varb(varNum).conNum(i)
		Next 
		VarbConst = 0
	End Function
	
	
	''' <summary>
	''' Type 0 asks for a model file, 1 for a data file and 2 for the AMPL executable. The chosen
	''' path is returned, or an empty string when the dialog is cancelled, which callers test for.
	''' </summary>
	Public Function getFilePath(ByVal type As Short) As String
		Dim file As New OpenFileDialog()
		Select Case type
			Case 0
				file.Title = "Open AMPL Model File"
				file.Filter = "Model File (*.mod)|*.mod|All Files (*.*)|*.*"
			Case 1
				file.Title = "Open AMPL Data File"
				file.Filter = "Data File (*.dat)|*.dat|All Files (*.*)|*.*"
			Case 2
				file.Title = "Where is AMPL.exe?"
				file.Filter = "AMPL.exe (*.exe)|*.exe"
		End Select
		file.FilterIndex = 0
		file.ShowDialog()
		getFilePath = file.FileName
		Return getFilePath
	End Function
	
	Public Sub CreateSettingsFile()
		Dim fNum As Short
		Dim fName As String
		fNum = FreeFile
		fName = MyPath & "\" & SettingsFileName
		' Clearing the attributes removes the read-only flag set below, so the existing file can
		' be opened for output and overwritten.
		If Dir(fName) <> "" Then
			SetAttr(fName, 0)
		End If
		FileOpen(fNum, fName, OpenMode.Output)
		' WriteLine stores the path as a quoted field, which Input in ReadSettingsFile reads back
		' without the quotes.
		WriteLine(fNum, AMPLPath)
		FileClose(fNum)
		SetAttr(fName, FileAttribute.ReadOnly)
	End Sub
	
	''' <summary>
	''' Sets AMPLPath from settings.cfg in MyPath, or to an empty string when the file is absent,
	''' which makes FindAMPL ask for it.
	''' </summary>
	Public Sub ReadSettingsFile()
		Dim fName As String
		Dim fNum As Short
		Dim tmpStr As String
		fName = MyPath & "\" & SettingsFileName
		fNum = FreeFile
		If Dir(fName) = "" Then
			AMPLPath = ""
			Exit Sub
		End If
		FileOpen(fNum, fName, OpenMode.Input)
		' Each field read overwrites AMPLPath, so the last field in the file wins.
		Do While Not EOF(fNum)
			Input(fNum, AMPLPath)
		Loop 
		FileClose(fNum)
	End Sub
End Class
