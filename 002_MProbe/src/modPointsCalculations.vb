Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Module modPointsCalculations
	''' <summary>
	''' Counts of replacements since the last ResetComparisonCounts, read by the two report subs.
	''' </summary>
	Private NumNewClosestToFeas As Integer
	Private NumNewBestFound As Integer
	Private NumNewBestFoundFeas As Integer
	''' <summary>
	''' Returns MPrFuncVal's status: -1 means the constraint evaluated, 0 or more means an
	''' evaluation error. ans is the slack: positive inside the bounds, negative by the size of the
	''' violation. Bound types other than 2 to 5 leave ans as it was passed in.
	''' </summary>
	Public Function GetDistFromCon(ByRef ans As Double, ByRef ConNum As Integer, ByRef pt() As Double) As Double
		'actually call MProbe, get the constraint function value.  calculations done in MProbe
		Dim val As Double
		'function val and distance from constraint level
		'MPrFuncVal stores the desired function value in val
		GetDistFromCon = MPrFuncVal(val, 1, ConNum, pt)
		'find the distance from the constraint level
		If Con(ConNum).BoundType = 3 Then 'lwr only
			ans = val - Con(ConNum).L_Bound
		ElseIf Con(ConNum).BoundType = 2 Then 'upr only
			ans = Con(ConNum).U_Bound - val
		ElseIf Con(ConNum).BoundType = 4 Then 'find min of both upr and lwr
			' Both bounds: the nearer side wins. With L_Bound 2, U_Bound 5 and a value of 6, the
			' sides are 4 and -1, so ans is -1.
			ans = val - Con(ConNum).L_Bound
			ans = Min(ans, Con(ConNum).U_Bound - val)
		ElseIf Con(ConNum).BoundType = 5 Then 'find diff from eq
			ans = val - Con(ConNum).L_Bound
			' An equality can only be tight or violated. A value of 3.2 against a level of 3 gives
			' -0.2.
			ans = -1 * Math.Abs(ans)
		End If
	End Function
	''' <summary>
	''' pt must already hold at least stats.n_var entries.
	''' </summary>
	Public Sub GetPointFromWPoint(ByRef pt() As Double, ByRef WPt As WPoint)
		Dim PtEntry As Integer
		For PtEntry = 0 To stats.n_var - 1
			pt(PtEntry) = WPt.Coordinates(PtEntry)
		Next PtEntry
	End Sub
	Public Sub GetSINFNINF_ConDists_and_FuncErrLists()
		Dim RowList As Integer
		CurWPoint.SINF = 0
		CurWPoint.NINF = 0
		ReDim CurWPoint.FuncErrListCons(0)
		' Each error is written into the last slot before the array grows, so one spare slot
		' always trails the list. If no constraint fails, the list stays as the single entry -1.
		CurWPoint.FuncErrListCons(0) = -1 'to prevent any other values from ever being
		'a default value
		'stores the results of the true count as a sum, as number infeasible, and
		'number close, number infeasible for each constraint
		Dim badCon As Short
		Dim OutVal As Double
		Dim TempOutVal As Double
		Dim cboTemp As System.Windows.Forms.ComboBox
		frmPointsWorkshop.DefInstance.cboConstraintsDistances.Items.Clear()
		For RowList = 0 To stats.n_con - 1
			badCon = CShort(GetDistFromCon(TempOutVal, RowList, CurWPoint.Coordinates))
			' Violations smaller than 0.0001 count as satisfied. SINF adds the size of each
			' violation, so -0.3 adds 0.3. A constraint that fails to evaluate goes to the error
			' list and is not counted in NINF.
			If badCon = -1 And TempOutVal < -0.0001 Then
				CurWPoint.NINF = CurWPoint.NINF + 1
				CurWPoint.SINF = CurWPoint.SINF - TempOutVal
			ElseIf badCon >= 0 Then
				CurWPoint.FuncErrListCons(UBound(CurWPoint.FuncErrListCons)) = RowList
				ReDim Preserve CurWPoint.FuncErrListCons(UBound(CurWPoint.FuncErrListCons) + 1)
			End If
			cboTemp = frmPointsWorkshop.DefInstance.cboConstraintsDistances
			' The list is hidden while its items change and is shown again after each row.
			cboTemp.Visible = False
			If badCon = -1 Then
				If Con(RowList).BoundType = 4 Then
					If TempOutVal > -0.0001 Then  'feasible
						If Math.Abs(TempOutVal) < 0.0001 Then 'value is on the constraint
							'now need to find out if the function value is on the upr or lwr bnd
							badCon = MPrFuncVal(OutVal, 1, RowList, CurWPoint.Coordinates)
							If Math.Abs(OutVal - Con(RowList).L_Bound) < 0.0001 Then 'lwr bound act both
								' Names are cut to 30 characters. A gap of 0.00012345 shows as
								' 1.2345E-04.
								cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight lwr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
							ElseIf Math.Abs(OutVal - Con(RowList).U_Bound) < 0.0001 Then 'upr bound act both
								cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight upr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
							End If
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (satisfied) " & VB6.Format(TempOutVal, "0.####E+00"))
						End If
					Else
						badCon = MPrFuncVal(OutVal, 1, RowList, CurWPoint.Coordinates)
						' A violation lies below L_Bound or, if not, above U_Bound.
						If OutVal - Con(RowList).L_Bound < 0 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated lwr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated upr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						End If
					End If
				Else 'type of constraint with no bounds
					If TempOutVal > -0.0001 Then
						If TempOutVal < 0.0001 And TempOutVal > -0.0001 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (satisfied) " & VB6.Format(TempOutVal, "0.####E+00"))
						End If
					Else
						If TempOutVal < -0.0001 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						End If
					End If
				End If
			Else 'error
				cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (error)")
			End If
			cboTemp.Visible = True
			cboTemp = Nothing
		Next RowList
		If GlobalCurrentConstraint = -1 And stats.n_con <> 0 Then
			frmPointsWorkshop.DefInstance.cboConstraintsDistances.SelectedIndex = 0
		Else
			' The item index is taken as the constraint number, so each pass must add exactly one
			' item per constraint, in constraint order. -1 means no constraint is chosen, and the
			' first item is selected instead when there is one.
			frmPointsWorkshop.DefInstance.cboConstraintsDistances.SelectedIndex = GlobalCurrentConstraint
		End If
		' Fills the objective error list too, so the FuncErrListsValid flag set below covers both
		' lists.
		GetObjEvalErrs()
		' Drops the trailing spare slot. Errors on rows 2 and 5 give (2, 5, spare), which is
		' trimmed to (2, 5).
		If UBound(CurWPoint.FuncErrListCons) > 0 Then
			ReDim Preserve CurWPoint.FuncErrListCons(UBound(CurWPoint.FuncErrListCons) - 1)
		End If
		CurWPoint.SINFNINFValid = True
		CurWPoint.FuncErrListsValid = True
	End Sub
	Public Sub GetConDists()
		Dim RowList As Integer
		Dim badCon As Short
		Dim OutVal As Double
		Dim TempOutVal As Double
		Dim cboTemp As System.Windows.Forms.ComboBox
		frmPointsWorkshop.DefInstance.cboConstraintsDistances.Visible = False
		frmPointsWorkshop.DefInstance.cboConstraintsDistances.Items.Clear()
		For RowList = 0 To stats.n_con - 1
			cboTemp = frmPointsWorkshop.DefInstance.cboConstraintsDistances
			badCon = CShort(GetDistFromCon(TempOutVal, RowList, CurWPoint.Coordinates))
			If badCon = -1 Then
				If Con(RowList).BoundType = 4 Then
					If TempOutVal > -0.0001 Then  'feasible
						If Math.Abs(TempOutVal) < 0.0001 Then 'value is on the constraint
							'now need to find out if the function value is on the upr or lwr bnd
							badCon = MPrFuncVal(OutVal, 1, RowList, CurWPoint.Coordinates)
							If Math.Abs(OutVal - Con(RowList).L_Bound) < 0.0001 Then 'lwr bound act both
								cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight lwr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
							ElseIf Math.Abs(OutVal - Con(RowList).U_Bound) < 0.0001 Then 'upr bound act both
								cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight upr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
							End If
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (satisfied) " & VB6.Format(TempOutVal, "0.####E+00"))
						End If
					Else
						badCon = MPrFuncVal(OutVal, 1, RowList, CurWPoint.Coordinates)
						If OutVal - Con(RowList).L_Bound < 0 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated lwr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated upr bnd) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						End If
					End If
				Else 'type of constraint with no bounds
					If TempOutVal > -0.0001 Then
						If TempOutVal < 0.0001 And TempOutVal > -0.0001 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (satisfied) " & VB6.Format(TempOutVal, "0.####E+00"))
						End If
					Else
						If TempOutVal < -0.0001 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated) " & VB6.Format(Math.Abs(TempOutVal), "0.####E+00"))
						End If
					End If
				End If
			Else 'error
				cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (error)")
			End If
			cboTemp.Visible = True
			cboTemp = Nothing
		Next RowList
		If GlobalCurrentConstraint = -1 And stats.n_con <> 0 Then
			frmPointsWorkshop.DefInstance.cboConstraintsDistances.SelectedIndex = 0
		Else
			frmPointsWorkshop.DefInstance.cboConstraintsDistances.SelectedIndex = GlobalCurrentConstraint
		End If
	End Sub
	Public Sub GetConDists_and_FuncErrLists()
		Dim RowList As Integer
		CurWPoint.SINF = 0
		CurWPoint.NINF = 0
		ReDim CurWPoint.FuncErrListCons(0)
		CurWPoint.FuncErrListCons(0) = -1 'to prevent any other values from ever being
		'a default value
		'stores the results of the true count as a sum, as number infeasible, and
		'number close, number infeasible for each constraint
		Dim badCon As Short
		Dim OutVal As Double
		Dim TempOutVal As Double
		Dim FuncVal As Double
		Dim cboTemp As System.Windows.Forms.ComboBox
		frmPointsWorkshop.DefInstance.cboConstraintsDistances.Items.Clear()
		For RowList = 0 To stats.n_con - 1
			badCon = CShort(GetDistFromCon(TempOutVal, RowList, CurWPoint.Coordinates))
			If badCon = -1 And TempOutVal < -0.0001 Then
				CurWPoint.NINF = CurWPoint.NINF + 1
				CurWPoint.SINF = CurWPoint.SINF - TempOutVal
			ElseIf badCon >= 0 Then
				CurWPoint.FuncErrListCons(UBound(CurWPoint.FuncErrListCons)) = RowList
				ReDim Preserve CurWPoint.FuncErrListCons(UBound(CurWPoint.FuncErrListCons) + 1)
			End If
			cboTemp = frmPointsWorkshop.DefInstance.cboConstraintsDistances
			cboTemp.Visible = False
			' Evaluated again into OutVal for the display. TempOutVal above feeds the counts and
			' the error list.
			badCon = CShort(GetDistFromCon(OutVal, RowList, CurWPoint.Coordinates))
			If badCon = -1 Then
				If Con(RowList).BoundType = 4 Then
					If OutVal > -0.0001 Then  'feasible
						If Math.Abs(OutVal) < 0.0001 Then 'value is on the constraint
							'now need to find out if the function value is on the upr or lwr bnd
							badCon = MPrFuncVal(FuncVal, 1, RowList, CurWPoint.Coordinates)
							If Math.Abs(FuncVal - Con(RowList).L_Bound) < 0.0001 Then 'lwr bound act both
								cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight lwr bnd) " & VB6.Format(Math.Abs(OutVal), "0.####E+00"))
							ElseIf Math.Abs(FuncVal - Con(RowList).U_Bound) < 0.0001 Then 'upr bound act both
								cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight upr bnd) " & VB6.Format(Math.Abs(OutVal), "0.####E+00"))
							End If
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (satisfied) " & VB6.Format(OutVal, "0.####E+00"))
						End If
					Else
						badCon = MPrFuncVal(FuncVal, 1, RowList, CurWPoint.Coordinates)
						If FuncVal - Con(RowList).L_Bound < 0 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated lwr bnd) " & VB6.Format(Math.Abs(OutVal), "0.####E+00"))
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated upr bnd) " & VB6.Format(Math.Abs(OutVal), "0.####E+00"))
						End If
					End If
				Else 'type of constraint with no bounds
					If OutVal > -0.0001 Then
						If OutVal < 0.0001 And OutVal > -0.0001 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (tight) " & VB6.Format(Math.Abs(OutVal), "0.####E+00"))
						Else
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (satisfied) " & VB6.Format(OutVal, "0.####E+00"))
						End If
					Else
						If OutVal < -0.0001 Then
							cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (violated) " & VB6.Format(Math.Abs(OutVal), "0.####E+00"))
						End If
					End If
				End If
			Else 'error
				cboTemp.Items.Add(VB.Left(Con(RowList).name, 30) & "      (error)")
			End If
			cboTemp.Visible = True
			cboTemp = Nothing
		Next RowList
		If GlobalCurrentConstraint = -1 And stats.n_con <> 0 Then
			frmPointsWorkshop.DefInstance.cboConstraintsDistances.SelectedIndex = 0
		Else
			frmPointsWorkshop.DefInstance.cboConstraintsDistances.SelectedIndex = GlobalCurrentConstraint
		End If
		If UBound(CurWPoint.FuncErrListCons) > 0 Then
			ReDim Preserve CurWPoint.FuncErrListCons(UBound(CurWPoint.FuncErrListCons) - 1)
		End If
	End Sub
	Private Sub GetSINFNINFforPoint(ByRef pt() As Double, ByRef SINF As Double, ByRef NINF As Integer)
		'This sub checks a point, calculates the SINF and NINF values but does not store any
		'of this data nor does it store the error lists
		Dim RowList As Integer
		SINF = 0
		NINF = 0
		Dim TempOutVal As Double
		'stores the results of the
		'true count as a sum, as number infeasible, and
		'number close, number infeasible for each constraint
		Dim badCon As Short
		For RowList = 0 To stats.n_con - 1
			badCon = CShort(GetDistFromCon(TempOutVal, RowList, pt))
			If badCon = -1 And TempOutVal < -0.0001 Then
				NINF = NINF + 1
				SINF = SINF - TempOutVal
			ElseIf badCon >= 0 Then
				' Here an evaluation error counts toward NINF but adds nothing to SINF.
				NINF = NINF + 1
			End If
		Next RowList
	End Sub
	Public Sub GetSINFNINFforWPoint(ByRef aWPoint As WPoint)
		'This sub checks a point, calculates the SINF and NINF values, stores them and
		'validates them.  It does not store the error lists.
		Dim RowList As Integer
		aWPoint.SINF = 0
		aWPoint.NINF = 0
		aWPoint.SINFNINFValid = True
		Dim TempOutVal As Double
		'stores the results of the
		'true count as a sum, as number infeasible, and
		'number close, number infeasible for each constraint
		Dim badCon As Short
		For RowList = 0 To stats.n_con - 1
			badCon = CShort(GetDistFromCon(TempOutVal, RowList, aWPoint.Coordinates))
			If badCon = -1 And TempOutVal < -0.0001 Then
				aWPoint.NINF = aWPoint.NINF + 1
				aWPoint.SINF = aWPoint.SINF - TempOutVal
			ElseIf badCon >= 0 Then
				' An evaluation error counts toward NINF but adds nothing to SINF, so a point with
				' errors does not get NINF = 0 here.
				aWPoint.NINF = aWPoint.NINF + 1
			End If
		Next RowList
	End Sub
	
	Public Sub GetObjEvalErrs()
		Dim OutVal As Double
		Dim badObj As Short
		Dim RowList As Integer
		ReDim CurWPoint.FuncErrListObjs(0)
		CurWPoint.FuncErrListObjs(0) = -1
		For RowList = 0 To stats.n_obj - 1
			badObj = MPrFuncVal(OutVal, 0, RowList, CurWPoint.Coordinates)
			If badObj >= 0 Then
				CurWPoint.FuncErrListObjs(UBound(CurWPoint.FuncErrListObjs)) = RowList
				ReDim Preserve CurWPoint.FuncErrListObjs(UBound(CurWPoint.FuncErrListObjs) + 1)
			End If
		Next 
		If UBound(CurWPoint.FuncErrListObjs) > 0 Then
			ReDim Preserve CurWPoint.FuncErrListObjs(UBound(CurWPoint.FuncErrListObjs) - 1)
		End If
	End Sub
	
	Public Function GetNumUserDefinedPts() As Integer
		On Error GoTo err_Renamed
		'blindly redeclaring a dynamic array will erase old data.  To prevent this,
		'get the number of points it has.  If there are no points, then it cannot be
		'preserved and it will never be able to be redimmed.
		GetNumUserDefinedPts = UBound(WPointsUserDefined) + 1
		Exit Function
err_Renamed: 
		GetNumUserDefinedPts = 0
	End Function
	Private Function GetTokens(ByRef InputString As String) As String()
		'divides strings of the format    infile="f:\inputfile.txt"    or  x0=4.2  X1=5  X3=2
		Dim SpaceNonspaceFlag As Boolean
		Dim ConstString As String
		Dim MadeStrings() As String
		Dim ListLen As Integer
		Dim TempIndex As Integer
		ListLen = -1
		SpaceNonspaceFlag = 0
		' Spaces and tabs separate tokens, and runs of them collapse into one break. '=' does not
		' split a token. "x0=4.2  X1=5" gives ("x0=4.2", "X1=5").
		For TempIndex = 1 To Len(InputString)
			ConstString = Mid(InputString, TempIndex, 1)
			If Not (SpaceNonspaceFlag) Then 'in a space
				If ConstString <> " " And ConstString <> vbTab Then 'not in a space
					SpaceNonspaceFlag = True
					ListLen = ListLen + 1
					ReDim Preserve MadeStrings(ListLen)
					MadeStrings(ListLen) = MadeStrings(ListLen) & ConstString
				End If
			Else 'not in a space
				If ConstString = " " Or ConstString = vbTab Then 'in a space
					SpaceNonspaceFlag = False
				Else 'not in a space
					MadeStrings(ListLen) = MadeStrings(ListLen) & ConstString
				End If
			End If
		Next TempIndex
		GetTokens = VB6.CopyArray(MadeStrings)
	End Function
	
	Private Sub InsertToken(ByRef NewToken As String, ByRef Token() As String)
		Dim Index As Integer
		'inserts a value into slot 0 of a string array, moving all the others down
		ReDim Preserve Token(UBound(Token) + 1)
		'moves all the tokens down
		For Index = UBound(Token) - 1 To 0 Step -1
			Token(Index + 1) = Token(Index)
		Next Index
		'inserts the token
		Token(0) = NewToken
	End Sub
	
	''' <summary>
	''' The file types offered by the point file dialogs.
	''' </summary>
	Private Const c_PointFileFilter As String = "Point files (*.pnt)|*.pnt|All files (*.*)|*.*"
	
	''' <summary>
	''' Asks for a point file and reads its first entry into aPoint (n_var values). An entry starts
	''' at a line "Candidate = name", may have a line "Description = text", and gives values as
	''' name=value tokens (GetTokens), several to a line if wished; "name = value" is read too, and
	''' a pair broken at a line end goes on in the next line. A variable the entry leaves out takes
	''' its only finite bound, or 0 with none; those with both bounds finite are set in
	''' frmPointVarValuesNotSpecified. Returns the number of entries in the file, or -1 when no
	''' file is chosen, -2 when it cannot be opened, -3 when it holds no entry with a value.
	''' </summary>
	Public Function ReadPointFromFile(ByRef aPoint() As Double, ByRef PtName As String, ByRef PtDescription As String) As Short
		Dim FileName, TextLine, Carry As String
		Dim Tokens() As String
		Dim VarsFound(stats.n_var - 1) As Boolean
		Dim NumPtsFound As Short
		Dim FileNum, NumValues, NumMissing, i, j, k As Integer
		Dim Value As Double
		
		FileName = getFilePath(0, "Read Point From File", c_PointFileFilter)
		If FileName = "" Then
			ReadPointFromFile = -1
			Exit Function
		End If
		FileNum = FreeFile()
		On Error GoTo NotOpened
		FileOpen(FileNum, FileName, OpenMode.Input)
		On Error GoTo 0
		Carry = ""
		Do While Not EOF(FileNum)
			TextLine = LineInput(FileNum)
			If VB.Left(TextLine, 12) = "Candidate = " Then
				NumPtsFound = NumPtsFound + 1
				If NumPtsFound = 1 Then PtName = Mid(TextLine, 13)
			ElseIf NumPtsFound = 1 And VB.Left(TextLine, 14) = "Description = " Then
				PtDescription = Mid(TextLine, 15)
			ElseIf NumPtsFound = 1 And Trim(TextLine) <> "" Then
				Tokens = GetTokens(TextLine)
				If Carry <> "" Then InsertToken(Carry, Tokens)
				Carry = ""
				For k = 0 To UBound(Tokens)
					j = InStr(Tokens(k), "=")
					' A name, a lone "=" or a "name=" is joined to the token after it.
					If j = 0 Or VB.Right(Tokens(k), 1) = "=" Then
						If k = UBound(Tokens) Then
							Carry = Tokens(k)
						Else
							Tokens(k + 1) = Tokens(k) & Tokens(k + 1)
						End If
					ElseIf Double.TryParse(Mid(Tokens(k), j + 1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Value) Then
						For i = 0 To stats.n_var - 1
							If Varb(i).name = VB.Left(Tokens(k), j - 1) Then
								aPoint(i) = Value
								VarsFound(i) = True
								NumValues = NumValues + 1
							End If
						Next i
					End If
				Next k
			End If
		Loop
		FileClose(FileNum)
		If NumValues = 0 Then
			ReadPointFromFile = -3
			Exit Function
		End If
		
		For i = 0 To stats.n_var - 1
			If Not VarsFound(i) Then
				If Math.Abs(Varb(i).Bound.lwr) < c_Plinfy And Math.Abs(Varb(i).Bound.upr) < c_Plinfy Then
					NumMissing = NumMissing + 1
				Else
					If Math.Abs(Varb(i).Bound.lwr) < c_Plinfy Then
						aPoint(i) = Varb(i).Bound.lwr
					ElseIf Math.Abs(Varb(i).Bound.upr) < c_Plinfy Then
						aPoint(i) = Varb(i).Bound.upr
					Else
						aPoint(i) = 0
					End If
					VarsFound(i) = True
				End If
			End If
		Next i
		If NumMissing > 0 Then
			frmPointVarValuesNotSpecified.DefInstance.setVarFoundList(VarsFound, aPoint)
			frmPointVarValuesNotSpecified.DefInstance.ShowDialog()
			frmPointVarValuesNotSpecified.DefInstance.getFixedPoint(aPoint)
		End If
		ReadPointFromFile = NumPtsFound
		Exit Function
NotOpened: 
		ReadPointFromFile = -2
	End Function
	
	''' <summary>
	''' Asks for a file name and writes the point as one entry that ReadPointFromFile reads back:
	''' "Candidate = name", "Description = text" (line breaks become blanks), then a name=value
	''' line per variable, the value in round-trip form.
	''' </summary>
	Public Sub WritePointToFile(ByRef Coords() As Double, ByRef PtName As String, ByRef PtDescription As String)
		Dim FileName As String
		Dim FileNum, i As Integer
		
		FileName = getFilePath(1, "Write Point To File", c_PointFileFilter)
		If FileName = "" Then Exit Sub
		FileNum = FreeFile()
		FileOpen(FileNum, FileName, OpenMode.Output)
		PrintLine(FileNum, "Candidate = " & PtName)
		PrintLine(FileNum, "Description = " & Replace(PtDescription & "", vbCrLf, " "))
		For i = 0 To stats.n_var - 1
			PrintLine(FileNum, Varb(i).name & "=" & Coords(i).ToString("R", Globalization.CultureInfo.InvariantCulture))
		Next i
		FileClose(FileNum)
	End Sub
	
	Private Sub NewClosestToFeas(ByRef aWPoint As WPoint)
		' Replaces the previous holder and relabels it. Valid lets CompareToOtherPts compare
		' against it on later calls.
		WPointClosestToFeas = aWPoint
		WPointClosestToFeas.name = "Closest to feasibility"
		WPointClosestToFeas.description = "The closest found point to feasibility.  " & _
			"If there are feasible points, this is a feasible point that was found."
		WPointClosestToFeas.Valid = True
		NumNewClosestToFeas = NumNewClosestToFeas + 1
	End Sub
	'A faster method of resorting the best points array
	'was devised since the original sort method may not
	'capture a new best point in the array
	Private Sub NewBestFound(ByRef aWPoint As WPoint, ByRef ObjNum As Integer)
		WPointsBestFound(ObjNum) = aWPoint
		With WPointsBestFound(ObjNum)
			.name = "Best found point for " & Obj(ObjNum).name
			.description = "Best found point for objective " & Obj(ObjNum).name
			.Valid = True
		End With
		NumNewBestFound = NumNewBestFound + 1
	End Sub
	'A faster method of resorting the best points array
	'was devised since the original sort method may not
	'capture a new best point in the array
	Private Sub NewBestFoundFeas(ByRef aWPoint As WPoint, ByRef ObjNum As Integer)
		WPointsBestFoundFeas(ObjNum) = aWPoint
		With WPointsBestFoundFeas(ObjNum)
			.name = "Best found feasible point for " & Obj(ObjNum).name
			.description = "Best found feasible point for objective " & Obj(ObjNum).name
			.Valid = True
		End With
		NumNewBestFoundFeas = NumNewBestFoundFeas + 1
	End Sub
	Public Function WPointsArrayElementExists(ByRef WPointArray() As WPoint, ByRef element As Integer) As Boolean
		'check to see if an element of a dynamic array of WPoints exists
		On Error GoTo doesntexist
		' UBound on an unallocated array raises an error, which is handled below as the element
		' not existing.
		If UBound(WPointArray) >= element Then
			WPointsArrayElementExists = True
		End If
		Exit Function
doesntexist: 
		WPointsArrayElementExists = False
	End Function
	Public Sub ResetComparisonCounts()
		NumNewBestFound = 0
		NumNewBestFoundFeas = 0
		NumNewClosestToFeas = 0
	End Sub
	Public Function CompareToOtherPts(ByRef aWPoint As WPoint) As Boolean
		' NINF must be known before the feasibility tests below. aWPoint is ByRef, so the caller's
		' point receives the values.
		If Not aWPoint.SINFNINFValid Then
			GetSINFNINFforWPoint(aWPoint)
		End If
		If Not WPointClosestToFeas.Valid Then
			NewClosestToFeas(aWPoint)
		ElseIf WPointClosestToFeas.Valid Then
			' Fewer violated constraints wins, and SINF only breaks a tie in NINF. NINF 1 with
			' SINF 5 beats NINF 2 with SINF 0.1. Equal values keep the older point.
			If aWPoint.NINF < WPointClosestToFeas.NINF Then
				NewClosestToFeas(aWPoint)
			ElseIf aWPoint.NINF = WPointClosestToFeas.NINF And aWPoint.SINF < WPointClosestToFeas.SINF Then
				NewClosestToFeas(aWPoint)
			End If
		End If
		Dim ObjNum As Integer
		Dim badObj As Short
		Dim CurObjVal As Double
		Dim NewObjVal As Double
		If PointsFoundBefore Then
			For ObjNum = 0 To stats.n_obj - 1
				badObj = MPrFuncVal(NewObjVal, 0, ObjNum, aWPoint.Coordinates)
				' An objective that fails to evaluate at the new point leaves that objective's
				' best points unchanged.
				If badObj = -1 Then
					badObj = MPrFuncVal(CurObjVal, 0, ObjNum, WPointsBestFound(ObjNum).Coordinates)
					' BoundType 22 keeps the larger objective value and 21 the smaller. With any
					' other type the best point is never replaced. The stored best point is
					' evaluated again rather than keeping its value.
					If (Obj(ObjNum).BoundType = 22 And _
							NewObjVal > CurObjVal) Or _
							(Obj(ObjNum).BoundType = 21 And _
							NewObjVal < CurObjVal) Then
						Call NewBestFound(aWPoint, ObjNum)
					End If
					' Feasible means NINF = 0.
					If aWPoint.NINF = 0 Then
						If WPointsBestFoundFeas(ObjNum).Valid Then
							badObj = MPrFuncVal(CurObjVal, 0, ObjNum, WPointsBestFoundFeas(ObjNum).Coordinates)
							If (Obj(ObjNum).BoundType = 22 And _
									NewObjVal > CurObjVal) Or _
									(Obj(ObjNum).BoundType = 21 And _
									NewObjVal < CurObjVal) Then
								NewBestFoundFeas(aWPoint, ObjNum)
							End If
						ElseIf Not WPointsBestFoundFeas(ObjNum).Valid Then
							Call NewBestFoundFeas(aWPoint, ObjNum)
						End If
					End If
				End If
			Next 
		ElseIf (Not PointsFoundBefore) Then
			' First point of all: it becomes the best point for every objective, and the best
			' feasible point too if NINF is 0.
			Call InitializeBestFound()
			Call InitializeBestFoundFeas()
			PointsFoundBefore = True
			For ObjNum = 0 To stats.n_obj - 1
				Call NewBestFound(aWPoint, ObjNum)
				If aWPoint.NINF = 0 Then
					Call NewBestFoundFeas(aWPoint, ObjNum)
				End If
			Next 
		End If
		' The counts add up until ResetComparisonCounts, so this reports changes since the last
		' reset, not only changes from this call.
		If NumNewBestFound > 0 Or NumNewBestFoundFeas > 0 Or NumNewClosestToFeas > 0 Then
			CompareToOtherPts = True
		End If
	End Function
	Public Sub ComparisonReport_SinglePoint()
		Dim DisplayMsg As String
		If NumNewClosestToFeas > 0 Then
			DisplayMsg = DisplayMsg & "This point has been made the point closest to feasibility." & vbCrLf
		End If
		If NumNewBestFound > 0 Then
			DisplayMsg = DisplayMsg & "This point was made the best found point for " & NumNewBestFound & _
				" of " & stats.n_obj & " Objectives." & vbCrLf
		End If
		If NumNewBestFoundFeas > 0 Then
			DisplayMsg = DisplayMsg & "This point was made the best found feasible point for " & NumNewBestFoundFeas & _
				" of " & stats.n_obj & " Objectives."
		End If
		' Nothing is shown when no point was replaced.
		If DisplayMsg <> "" Then
			MsgBox(DisplayMsg)
		End If
	End Sub
	Public Sub ComparisonReport_MultiplePoint(ByRef CalledFromPointsWorkshop As Boolean)
		Dim DisplayMsg As String
		If NumNewClosestToFeas > 0 Then
			DisplayMsg = DisplayMsg & "A new point closest to feasibility has been recorded." & vbCrLf
		End If
		If NumNewBestFound > 0 Then
			DisplayMsg = DisplayMsg & "There were new best found points." & vbCrLf
		End If
		If NumNewBestFoundFeas > 0 Then
			DisplayMsg = DisplayMsg & "There were new best found feasible points."
		End If
		If Not CalledFromPointsWorkshop Then
			' This hint makes the message non-empty, so outside the Points Workshop a box is shown
			' even when nothing changed.
			DisplayMsg = DisplayMsg & vbCrLf & "You can use the Points Workshop to see these points."
		End If
		If DisplayMsg <> "" Then
			MsgBox(DisplayMsg)
		End If
	End Sub
	
	Public Sub InitializeBestFound()
		If stats.n_obj <> 0 Then
			' Preserve keeps earlier entries. If the first one is already valid, nothing is reset.
			' With no objectives the array is left as it was.
			ReDim Preserve WPointsBestFound(stats.n_obj - 1)
		Else
			Exit Sub
		End If
		If WPointsBestFound(0).Valid Then
			MsgBox("ERROR:  best found points almost got erased!  Please report how this occurred")
		Else
			Dim ObjLoop As Integer
			Dim TempIndex As Integer
			For ObjLoop = 0 To stats.n_obj - 1
				TempIndex = ObjLoop
				WPointsBestFound(TempIndex).name = "Best found for " & Obj(ObjLoop).name
				WPointsBestFound(TempIndex).description = "Best found point for objective " & Obj(ObjLoop).name
				WPointsBestFound(TempIndex).FuncErrListsValid = False
				WPointsBestFound(TempIndex).GradientValid = False
				WPointsBestFound(TempIndex).SINFNINFValid = False
				WPointsBestFound(TempIndex).Valid = False
			Next ObjLoop
		End If
	End Sub
	Public Sub InitializeBestFoundFeas()
		Dim TempIndex As Integer
		If stats.n_obj > 0 Then
			ReDim Preserve WPointsBestFoundFeas(stats.n_obj - 1)
		Else
			Exit Sub
		End If
		If WPointsBestFoundFeas(0).Valid Then
			MsgBox("ERROR:  best found points almost got erased!  Please report how this occured")
		Else
			Dim ObjLoop As Integer
			For ObjLoop = 0 To stats.n_obj - 1
				WPointsBestFoundFeas(ObjLoop).Valid = False
				TempIndex = ObjLoop
				WPointsBestFoundFeas(TempIndex).name = "Best found feasible point for " & Obj(ObjLoop).name
				WPointsBestFoundFeas(TempIndex).description = "No feasible point has been found yet"
				WPointsBestFoundFeas(TempIndex).FuncErrListsValid = False
				WPointsBestFoundFeas(TempIndex).GradientValid = False
				WPointsBestFoundFeas(TempIndex).SINFNINFValid = False
				WPointsBestFoundFeas(TempIndex).Valid = False
			Next ObjLoop
		End If
	End Sub
End Module
