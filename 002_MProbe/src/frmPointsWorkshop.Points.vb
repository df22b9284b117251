Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmPointsWorkshop
	Inherits System.Windows.Forms.Form
	                                                            'it will not be duplicated as a user-defined point
	
	
	Private Sub ShowFuncEvalErrs()
		
		'if the FuncErrLists haven't yet been created, check to see which function/constraints have errors associated with them
		If CurWPoint.FuncErrListsValid = False Then
			GetObjEvalErrs()
			UpdateOriginalPoint(CurWPoint)
		End If
		'make the text in the label equal to the number of errors, and enable the button to view them
		'if there are no errors, then leave the button disabled, and set the number of errors to zero
		If CurWPoint.FuncErrListCons(0) <> -1 Then
			lblFuncEvalErrsCons.Text = CStr(UBound(CurWPoint.FuncErrListCons) + 1)
			cmdViewFuncEvalErrsCons.Enabled = True
		Else
			lblFuncEvalErrsCons.Text = CStr(0)
			cmdViewFuncEvalErrsCons.Enabled = False
		End If
		If CurWPoint.FuncErrListObjs(0) <> -1 Then
			lblFuncEvalErrsObjs.Text = CStr(UBound(CurWPoint.FuncErrListObjs) + 1)
			cmdViewFuncEvalErrsObjs.Enabled = True
		Else
			lblFuncEvalErrsObjs.Text = CStr(0)
			cmdViewFuncEvalErrsObjs.Enabled = False
		End If
	End Sub
	
	
	Private Sub ShowObjectiveValue()
		'shows the functional value of the current feval point for the current objective (if it can)
		Dim fvalue As Double
		Dim ans As Short
		
		If GlobalCurrentObjective >= 0 Then
			' there is a current objective to get a value for
			' try to get the value
			ans = MPrFuncVal(fvalue, 0, GlobalCurrentObjective, CurWPoint.Coordinates)
			' The MPr functions report success as -1. Any other value is treated as failure.
			If ans = - 1 Then
				'g2k_FuncEval succeeded
				'set the label to the value
				lblSelObjVal.Text = VB6.Format(fvalue, "#.#####E+00")
			Else
				lblSelObjVal.Text = "error finding value"
			End If
		Else
			lblSelObjVal.Text = "no objective selected"
		End If
	End Sub
	Private Sub GetObjGradient(ByRef WPt As WPoint)
		'get the gradient of the current objective at WPt, if it hasn't already been taken
		Dim ans As Short
		If GlobalCurrentObjective >= 0 And WPt.Valid = True Then
			' The array is sized to n_var before MPrGradVal fills it. GradientValid stays False
			' when there is no objective or the point is invalid, so old gradient contents are
			' ignored.
			ReDim WPt.Gradient(stats.n_var - 1)
			ans = MPrGradVal(WPt.Gradient, 0, GlobalCurrentObjective, WPt.Coordinates)
			If ans = - 1 Then
				WPt.GradientValid = True
			Else
				WPt.GradientValid = False
			End If
		Else
			WPt.GradientValid = False
		End If
	End Sub
	Private Sub GetConGradient(ByRef WPt As WPoint, ByRef ConGradient() As Double)
		'get the gradient of the current constraint at WPt, if it hasn't already been taken
		Dim ans As Short
		If GlobalCurrentConstraint >= 0 And WPt.Valid = True Then
			' ConGradient is left untouched when no constraint is selected or the point is
			' invalid.
			ReDim ConGradient(stats.n_var - 1)
			ans = MPrGradVal(ConGradient, 1, GlobalCurrentConstraint, WPt.Coordinates)
			'check ans for error if ever an issue
		End If
	End Sub
	Private Sub GetCurWPoint()

		'disable the points list
		cboTitleSub.Enabled = False
		' The cboTitle indexes are fixed: 0-8 are single general points, 9 best found, 10 best
		' feasible, 11 the user-defined list, 12 a new point. Reordering the list items breaks
		' this mapping.
		If cboTitle.SelectedIndex >= 0 And cboTitle.SelectedIndex <= 8 Then 'single user defined point picked
			CurWPoint = MakeGeneralPoint(CShort(cboTitle.SelectedIndex))
			CurWPointArray = 0
			CurWPointArrayElement = cboTitle.SelectedIndex
		ElseIf cboTitle.SelectedIndex = 9 Then
			If GlobalCurrentObjective >= 0 And PointsFoundBefore Then
				'make pointer to array element
				CurWPoint = WPointsBestFound(GlobalCurrentObjective)
			ElseIf PointsFoundBefore = False Then
				'report error
				CurWPoint.Valid = False
				CurWPoint.description = "No point sampling has been done.  Select 'do random sampling to look for points of interest' from the perform action list"
			Else 'no objective is selected
				CurWPoint.Valid = False
				CurWPoint.description = "There is no objective selected, so there is no point to show.  Select an objective in the Objective Workshop (ctrl+o)"
			End If
			CurWPointArray = 1
			' This becomes -1 when no objective is selected.
			CurWPointArrayElement = GlobalCurrentObjective
		ElseIf cboTitle.SelectedIndex = 10 Then
			' Unlike index 9, the objective is tested first here. With an objective but no
			' sampling, this relies on the stored point's Valid flag being False.
			If GlobalCurrentObjective >= 0 Then
				If WPointsBestFoundFeas(GlobalCurrentObjective).Valid = True Then
					'make pointer to array element
					CurWPoint = WPointsBestFoundFeas(GlobalCurrentObjective)
				Else 'no point to show
					CurWPoint.Valid = False
					CurWPoint.description = "No feasible point has been found yet." & Chr(13) & Chr(10) & "Select 'do random sampling to look for points of interest' from the perform action list"
				End If
			ElseIf PointsFoundBefore = False Then
				'report error
				CurWPoint.Valid = False
				CurWPoint.description = "No point sampling has been done.  Select 'do random sampling to look for points of interest' from the perform action list"
			Else 'no objective is selected
				CurWPoint.Valid = False
				CurWPoint.description = "There is no objective selected, so there is no point to show.  Select an objective in the Objective Workshop (ctrl+o)"
			End If
			CurWPointArray = 2
			CurWPointArrayElement = GlobalCurrentObjective
		ElseIf cboTitle.SelectedIndex = 11 Then 'from list of user-defined points
			
			FillcboTitleSub()
			CurWPointArray = 3
			CurWPointArrayElement = 0
		ElseIf cboTitle.SelectedIndex = 12 Then
			'create a new user-defined point based on the VarBounds
            MakeNewPoint()
            'You click "edit" while you do this
        End If
        ' This runs after every branch, including a cancelled MakeNewPoint, which leaves CurWPoint
        ' unchanged.
        GlobalCurrentPoint = CurWPoint.name
        UpdateCurrentLabels() 'show info about current point in statusbar
    End Sub
	Private Sub ShowEditPoint()
		Dim VarNum() As Integer
		Dim i As Integer
		Dim newrow() As Object
		Dim cellAddr As DataGridCell
		
		'this subroutine fills the screen with the variable names, variable numbers, variable types, and
		'setpoints.  It is called when the point is read from an external source, or the edit mode button
		'is clicked
		
		'figure out which variables are involved, put in VarNum() based on the dropdown box
		If cboShowOnly.SelectedIndex = 0 Then
			'all variables
			ReDim VarNum(stats.n_var - 1)
			For i = 0 To stats.n_var - 1
				VarNum(i) = i
			Next 
		ElseIf cboShowOnly.SelectedIndex = 1 Then 
			'only variables in the current objective
			ReDim VarNum(Obj(GlobalCurrentObjective).NumVars - 1)
			For i = 0 To Obj(GlobalCurrentObjective).NumVars - 1
				VarNum(i) = Obj(GlobalCurrentObjective).VarNum(i)
			Next 
		ElseIf cboShowOnly.SelectedIndex = 2 Then 
			'only variables in the current constraint
			ReDim VarNum(Con(GlobalCurrentConstraint).NumVars - 1)
			For i = 0 To Con(GlobalCurrentConstraint).NumVars - 1
				VarNum(i) = Con(GlobalCurrentConstraint).VarNum(i)
			Next 
		End If
		
		'reset the grid
		'UPGRADE_ISSUE: MSHierarchicalFlexGridLib.MSHFlexGrid c method fgrdEditPoint.Clear was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3AE71E22-DD5E-475C-B8CA-CAF0C2EFBA99"'
		fgrdEditPoint.DataSource = Nothing
		'start the count over for the number of rows
		Dim VarNumDims As Integer = VarNum.Length
		' One buffer is reused for every row; each Rows.Add call builds a new DataRow from the
		' values.
		ReDim newrow(EdPntTable.Columns.Count - 1)
		EdPntTable.Rows.Clear()
		
        txtEditPointName.Text = CurWPoint.name
        txtEditPointDescription.Text = CurWPoint.description
		
		
		For i = 0 To VarNumDims - 1
			
			'put in the variable name and number "solution data", with an option for editing
			newrow(0) = Varb(VarNum(i)).name 'first column is name
			' The column order is 0 name, 1 number, 2 type, 3 setpoint. Column 3 is assumed at 223
			' and 226.
			newrow(1) = CStr(VarNum(i)) 'second column is variable number
			newrow(2) = StringFromConst(Varb(VarNum(i)).Type) 'third column is type
			newrow(3) = CurWPoint.Coordinates(VarNum(i)) 'fourth column is the starting setpoint
            EdPntTable.Rows.Add(newrow)
        Next 

		'now connect the grid to the table and refresh.  Any changes in the "solution data", because
		'the grid is linked to the underlying datatable, will be automatically mirrored
        fgrdEditPoint.DataSource = EdPntTable

		'store the current value in the SetPoint Column, referred to as starting values
        lastRow = 0
        ' This needs at least one row. It records the same cell that becomes the current cell
        ' below.
        lastValue = fgrdEditPoint.Item(0, 3)

		'make the default selected setpoint cell "anchor" the 1st row of the setpoint column
		cellAddr.ColumnNumber = 3
		cellAddr.RowNumber = 0
        fgrdEditPoint.CurrentCell = cellAddr
	End Sub
	Private Sub EnterEditMode()
		
		' Invalid points cannot be edited.
		If CurWPoint.Valid = False Then Exit Sub
		
		Dim i As Short
		Dim j As Short
		
        Me.Text = "Points Workshop:  Edit Mode"
		SavedCurWPoint = CurWPoint
		' The origin is saved so a cancelled rename can restore it.
		i = CurWPointArray
		j = CurWPointArrayElement
		
		' Points from arrays 0-2 are never edited in place. A copy is appended to
		' WPointsUserDefined at index NumUserDefinedPts, and editing continues on that copy. The
		' default name reads like "Formerly: X (3)".
		If CurWPointArray <> 3 Then
			'if not a user-defined point, then print a warning if they try to make changes
			NumUserDefinedPts = modPointsCalculations.GetNumUserDefinedPts
			' Grows the array by one slot for the copy.
			ReDim Preserve WPointsUserDefined(NumUserDefinedPts)
			CurWPointArray = 3
			CurWPointArrayElement = NumUserDefinedPts
			'add a new point to the end of the userDefinedPts array with the old current point
			'incrementing the number of user points
			'UPGRADE_WARNING: Couldn't resolve default property of object CurWPoint.name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			CurWPoint.name = InputBox("You can not directly edit this point." & Chr(13) & Chr(10) & "It will be duplicated as user-defined point number " & CStr(NumUserDefinedPts) & Chr(13) & Chr(10) & "What would you like to name this point?", "", "Formerly: " & CurWPoint.name & " (" & CStr(NumUserDefinedPts) & ")")
			
			' InputBox returns "" both on Cancel and on OK with an empty name, so both undo the
			' new slot. If that slot was the only element, the array is erased.
			If CurWPoint.name = "" Then 'if user-clicked cancel
				If NumUserDefinedPts > 0 Then
					ReDim Preserve WPointsUserDefined(NumUserDefinedPts - 1)
				Else
					Erase WPointsUserDefined
				End If
				CurWPoint = SavedCurWPoint
				CurWPointArray = i
				CurWPointArrayElement = j
				Exit Sub
			End If
			
			WPointsUserDefined(NumUserDefinedPts) = CurWPoint
		End If
		
		'now enter edit mode
		fraPointModeEdit.Visible = True
		fgrdEditPoint.Visible = True
		
		fraPointModeInfo.Visible = False
		lblPointTitle.Visible = False
		cboTitle.Visible = False
		cboTitleSub.Visible = False
		lblDescription.Visible = False
		txtPointDescription.Visible = False
		cmdTrace.Enabled = False
		'UPGRADE_WARNING: Couldn't resolve default property of object CurWPoint.name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		GlobalCurrentPoint = CurWPoint.name
		UpdateCurrentLabels() 'show info about current point in statusbar
		
		'set the saved point to the one to be edited
		SavedCurWPoint = CurWPoint
		
		ShowEditPoint()
        cmdUpdateInfoFrame_Click(cmdUpdateInfoFrame, New System.EventArgs())
	End Sub
	''' <summary>
	''' Runs the grid's handler once more for an edit still in the last cell, stores the point in
	''' its user-defined slot and returns to info mode with the list showing it.
	''' </summary>
	Private Sub ExitEditMode()
		fgrdEditPoint_CurrentCellChanged(fgrdEditPoint, New System.EventArgs())
		UpdateOriginalPoint(CurWPoint)
		Me.Text = "Points Workshop"
		fraPointModeInfo.Visible = True
		fraPointModeEdit.Visible = False
		lblPointTitle.Visible = True
		cboTitle.Visible = True
		cboTitleSub.Visible = True
		lblDescription.Visible = True
		txtPointDescription.Visible = True
		cmdTrace.Enabled = True
		ShowUserDefinedPoint(CurWPointArrayElement)
	End Sub
	''' <summary>
	''' Only user-defined points can be removed. The later points move down one slot, and the list
	''' then shows the first one left.
	''' </summary>
	Private Sub RemovePoint()
		Dim i As Integer
		If CurWPointArray <> 3 Then
			MsgBox("Only user-defined points can be removed.", MsgBoxStyle.Exclamation, "MProbe")
			Exit Sub
		End If
		NumUserDefinedPts = modPointsCalculations.GetNumUserDefinedPts
		For i = CurWPointArrayElement To NumUserDefinedPts - 2
			WPointsUserDefined(i) = WPointsUserDefined(i + 1)
		Next 
		If NumUserDefinedPts > 1 Then
			ReDim Preserve WPointsUserDefined(NumUserDefinedPts - 2)
		Else
			Erase WPointsUserDefined
			cboTitleSub.Items.Clear()
		End If
		ShowUserDefinedPoint(0)
	End Sub
	''' <summary>
	''' Selects the user-defined list (item 11) and its point number Element. The title handler is
	''' called directly because an unchanged index raises no event.
	''' </summary>
	Private Sub ShowUserDefinedPoint(ByVal Element As Integer)
		cboTitle.Enabled = False
		cboTitle.SelectedIndex = 11
		cboTitle.Enabled = True
		cboTitle_SelectedIndexChanged(cboTitle, New System.EventArgs())
		If Element < cboTitleSub.Items.Count Then cboTitleSub.SelectedIndex = Element
	End Sub
	Private Sub txtEditPointDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEditPointDescription.TextChanged
		' This also fires when ShowEditPoint fills the box, so CurWPoint is rewritten even when
		' nothing has been typed.
		CurWPoint.description = txtEditPointDescription.Text
	End Sub
	Private Sub txtEditPointName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEditPointName.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object CurWPoint.name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CurWPoint.name = txtEditPointName.Text
	End Sub
	''' <summary>
	''' On a negative result aWPoint is left unchanged.
	''' </summary>
	Private Function ReadWPointFromFile(ByRef aWPoint As WPoint) As Short
		'gets a WPoint structure from a file
		'if successful, returns NumPtsFound (>=1 ) otherwise returns negative error:
		' -1= Selected file not reopened
		' -2= Selected file could not be reopened
		' -3= No valid point entries found
		
		'asks user for a file, searches that file for entries starting with
		'"Candidate = ", and gets the variable values for this point into the
		'TempValue field
		
		Dim coords(stats.n_var - 1) As Double
		Dim i As Integer
		Dim ans As Short
		Dim Vdescp As String
		Dim PtDescp As String
		
		ans = ReadPointFromFile(coords, PtDescp, Vdescp)
		ReadWPointFromFile = ans
		If ans < 0 Then Exit Function
		
		' Sizes Coordinates to n_var before the copy loop, and clears every validity flag so
		' derived data is rebuilt.
		EmptyWPoint(aWPoint)
		
		aWPoint.name = PtDescp
		aWPoint.description = Vdescp
		
		For i = 0 To stats.n_var - 1
			aWPoint.Coordinates(i) = coords(i)
		Next 
		aWPoint.Valid = True
	End Function
	''' <summary>
	''' Replaces aWPoint with a fresh WPoint whose arrays are sized to n_var and whose validity
	''' flags are all False.
	''' </summary>
	Private Sub EmptyWPoint(ByRef aWPoint As WPoint)
		Dim NewtemppointuninitializedWPt1 As New WPoint
		
		ReDim NewtemppointuninitializedWPt1.Coordinates(stats.n_var - 1)
		ReDim NewtemppointuninitializedWPt1.Gradient(stats.n_var - 1)
		NewtemppointuninitializedWPt1.FuncErrListsValid = False
		NewtemppointuninitializedWPt1.GradientValid = False
		NewtemppointuninitializedWPt1.SINFNINFValid = False
		NewtemppointuninitializedWPt1.Valid = False
		aWPoint = NewtemppointuninitializedWPt1
    End Sub
	Private Sub FillcboTitleSub()
		Dim i As Integer
		' When WPointsUserDefined has been erased, indexing element 0 raises an error, which lands
		' on the empty label. A non-valid first element also falls through to that label.
		On Error GoTo empty
		
		'empty error trap:  run this when there are user-defined points
		If WPointsUserDefined(0).Valid = True Then
			cboTitleSub.Items.Clear()
			For i = 0 To UBound(WPointsUserDefined)
				cboTitleSub.Items.Add(WPointsUserDefined(i).name)
			Next 
			cboTitleSub.SelectedIndex = 0
			
			cboTitleSub.Enabled = True
			
			' Matches SelectedIndex 0 above.
			CurWPoint = WPointsUserDefined(0)
			
			Exit Sub
		End If
		
empty:
		cboTitleSub.Text = "there are no user-defined points"
		CurWPoint.Valid = False
		CurWPoint.description = "There are no user-defined points"
	End Sub
    Private Sub MakeNewPoint()
        Dim i As Integer

        NumUserDefinedPts = modPointsCalculations.GetNumUserDefinedPts
        ReDim Preserve WPointsUserDefined(NumUserDefinedPts)

        EmptyWPoint(WPointsUserDefined(NumUserDefinedPts))
        WPointsUserDefined(NumUserDefinedPts).Valid = True
        ' The default name looks like "user-defined point number 4". An empty answer is treated as
        ' a cancel.
        WPointsUserDefined(NumUserDefinedPts).name = InputBox("Give this point a name:", "", "user-defined point number " & CStr(NumUserDefinedPts))

        If WPointsUserDefined(NumUserDefinedPts).name = "" Then 'if user-clicked cancel
            If NumUserDefinedPts > 0 Then
                ReDim Preserve WPointsUserDefined(NumUserDefinedPts - 1)
            Else
                Erase WPointsUserDefined
            End If
            Exit Sub
        Else ' assign to this point values in the varbounds

            ' A new point starts at each variable's current lower bound.
            For i = 0 To stats.n_var - 1
                WPointsUserDefined(NumUserDefinedPts).Coordinates(i) = Varb(i).CurBound.lwr
            Next 

            CurWPointArray = 3
            CurWPointArrayElement = NumUserDefinedPts
            CurWPoint = WPointsUserDefined(NumUserDefinedPts)

            'forces user into "edit" mode for the newly created point
            cmdEdit_Click(cmdEdit, New System.EventArgs())
        End If
    End Sub

	''' <summary>
	''' Pads or cuts str_Renamed to a fixed width of Spaces characters, keeping at most Spaces-1 of
	''' its characters so at least one blank always follows. With Spaces = 5, "objective" gives
	''' "obje " and "ab" gives "ab   ". Spaces must be at least 1.
	''' </summary>
	Private Function GetTraceString(ByRef str_Renamed As String, ByRef Spaces As Short) As String
		Dim tmpspcstr As String
		tmpspcstr = Strings.Left(str_Renamed, Spaces - 1) & Space(Spaces - Len(Strings.Left(str_Renamed, Spaces - 1)))
		GetTraceString = tmpspcstr
	End Function
	''' <summary>
	''' Position of the current point's value within the variable's current bounds, as (x - lwr) /
	''' (upr - lwr): 0 at the lower bound and 1 at the upper. With lwr 2, upr 10 and x 4 this is
	''' 0.25. Values outside the bounds give results below 0 or above 1.
	''' </summary>
	Private Function getTmpBndPositionString(ByRef j As Integer) As String
		Dim tmpBndPosStr As String
		' A zero-width range returns text instead of dividing by zero.
		If Varb(j).CurBound.upr - Varb(j).CurBound.lwr = 0 Then
			tmpBndPosStr = "(no range: 0)"
        ElseIf (CurWPoint.Coordinates(j) - Varb(j).CurBound.lwr) / (Varb(j).CurBound.upr - Varb(j).CurBound.lwr) > 1000000 Or (CurWPoint.Coordinates(j) - Varb(j).CurBound.lwr) / (Varb(j).CurBound.upr - Varb(j).CurBound.lwr) < 0.00001 Then
            tmpBndPosStr = VB6.Format((CurWPoint.Coordinates(j) - Varb(j).CurBound.lwr) / (Varb(j).CurBound.upr - Varb(j).CurBound.lwr), "0.#####E+00")
		Else
            tmpBndPosStr = VB6.Format((CurWPoint.Coordinates(j) - Varb(j).CurBound.lwr) / (Varb(j).CurBound.upr - Varb(j).CurBound.lwr), "0.#########")
		End If
		getTmpBndPositionString = tmpBndPosStr
	End Function
	''' <summary>
	''' Same as getTmpBndPositionString, but measured against the original Bound rather than
	''' CurBound.
	''' </summary>
	Private Function getOrgBndPositionString(ByRef j As Integer) As String
		Dim BndPosStr As String
		
		If Varb(j).Bound.upr - Varb(j).Bound.lwr = 0 Then
			BndPosStr = "(no range: 0)"
        ElseIf (CurWPoint.Coordinates(j) - Varb(j).Bound.lwr) / (Varb(j).Bound.upr - Varb(j).Bound.lwr) > 1000000 Or (CurWPoint.Coordinates(j) - Varb(j).Bound.lwr) / (Varb(j).Bound.upr - Varb(j).Bound.lwr) < 0.00001 Then
            BndPosStr = VB6.Format((CurWPoint.Coordinates(j) - Varb(j).Bound.lwr) / (Varb(j).Bound.upr - Varb(j).Bound.lwr), "0.#####E+00")
        Else
            BndPosStr = VB6.Format((CurWPoint.Coordinates(j) - Varb(j).Bound.lwr) / (Varb(j).Bound.upr - Varb(j).Bound.lwr), "0.#########")
        End If
        getOrgBndPositionString = BndPosStr
    End Function
    Private Sub UpdateCurrentLabels()
        frmMain.DefInstance.sbStatus.Panels(4).Text = "Point: " & CurWPoint.name
        frmMain.DefInstance.sbStatus.Refresh()
    End Sub
    Private Sub getProfilerPoint(ByRef AorB As String)
        ' An empty PointA (UBound -1) means the profiler has not run. PointB is not checked.
        If getUBoundArrayDouble(PointA) = -1 Then
            CurWPoint.name = "Profiler point"
            CurWPoint.description = "The profiler has not been activated yet.  To do so, go to the Constraint Workshop or Objective Workshop and select 'profile selected (constraint or objective) within temp variable bounds' in the Perform Action dropdown box."
            CurWPoint.Valid = False
        Else
            If AorB = "A" Then
                CurWPoint.name = "Profiler Point A"
                CurWPointArrayElement = 6
                'assign coordinates of point A to the current point
                frmProfile.DefInstance.getWPointCoordsFromProfilerPoint("A", CurWPoint.Coordinates)
            Else
                CurWPoint.name = "Profiler Point B"
                CurWPointArrayElement = 7
                'assign coordinates of point B to the current point
                frmProfile.DefInstance.getWPointCoordsFromProfilerPoint("B", CurWPoint.Coordinates)
            End If
            CurWPointArray = 0

            CurWPoint.description = "The Point currently in the profiler as point " & AorB
            ' Coordinates were just replaced, so all derived data is marked stale.
            CurWPoint.FuncErrListsValid = False
            CurWPoint.GradientValid = False
            CurWPoint.SINFNINFValid = False
            CurWPoint.Valid = True
        End If
    End Sub
    Private Sub InitializeClosestToFeas()

        WPointClosestToFeas.name = "Closest to feasibility"
        WPointClosestToFeas.description = "The Point closest to feasibility.  If there are feasible points, this is just the first feasible point found."
        WPointClosestToFeas.FuncErrListsValid = False
        WPointClosestToFeas.GradientValid = False
        WPointClosestToFeas.SINFNINFValid = False
        WPointClosestToFeas.Valid = False
    End Sub
    Private Sub ShowNumPoints()
        Dim i As Integer
        Dim Numfeas As Integer = 0

        If cboTitle.SelectedIndex = 11 Then 'user defined point
            NumUserDefinedPts = modPointsCalculations.GetNumUserDefinedPts
            If NumUserDefinedPts > 0 Then
                For i = 0 To NumUserDefinedPts - 1
                    ' Here NINF = 0 alone counts as feasible, whereas the best found branches also
                    ' require Valid.
                    If WPointsUserDefined(i).NINF = 0 Then Numfeas = Numfeas + 1
                Next 
            End If
            lblNumPoints.Text = CStr(Numfeas) & "/" & CStr(NumUserDefinedPts) & " feasible user-defined points"
        ElseIf cboTitle.SelectedIndex = 9 Then 'best found points
            If PointsFoundBefore = True Then
                For i = 0 To stats.n_obj - 1
                    If WPointsBestFound(i).Valid And WPointsBestFound(i).NINF = 0 Then Numfeas = Numfeas + 1
                Next 
            End If
            lblNumPoints.Text = CStr(Numfeas) & " of " & CStr(stats.n_obj) & " best found points are feasible"
        ElseIf cboTitle.SelectedIndex = 10 Then 'best found feasible points
            If PointsFoundBefore = True Then
                For i = 0 To stats.n_obj - 1
                    If WPointsBestFoundFeas(i).Valid And WPointsBestFoundFeas(i).NINF = 0 Then Numfeas = Numfeas + 1
                Next 
            End If
            lblNumPoints.Text = CStr(Numfeas) & " of " & CStr(stats.n_obj) & " best found feasible points are valid"
        Else
            lblNumPoints.Text = ""
        End If
    End Sub

    Private Sub AddToUserDefdPtsList()
        'creates a new user-defined point and adds it to the list of user-defined points

        If CurWPoint.Valid = False Then
            MsgBox("Can not add this point to the user-defined points list.  This point is currently invalid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'get the new number of user defined points
        NumUserDefinedPts = modPointsCalculations.GetNumUserDefinedPts
        ReDim Preserve WPointsUserDefined(NumUserDefinedPts)

        WPointsUserDefined(NumUserDefinedPts) = CurWPoint
        ' The default name is "Copy of " followed by the source name. An empty answer is treated
        ' as a cancel.
        WPointsUserDefined(NumUserDefinedPts).name = InputBox("Give this point a name:", "", "Copy of " & CurWPoint.name)

        If WPointsUserDefined(NumUserDefinedPts).name = "" Then 'if user-clicked cancel
            If NumUserDefinedPts > 0 Then
                ReDim Preserve WPointsUserDefined(NumUserDefinedPts - 1)
            Else
                Erase WPointsUserDefined
            End If
            Exit Sub
        Else ' have the CurWPoint array point to this element of the userdefined points array and add new item to list

            CurWPointArray = 3
            CurWPointArrayElement = NumUserDefinedPts
            CurWPoint = WPointsUserDefined(NumUserDefinedPts)

            'add new item to the userdefined points list
            NumUserDefinedPts = modPointsCalculations.GetNumUserDefinedPts
            cboTitle.Enabled = False
            cboTitle.SelectedIndex = 11
            cboTitle.Enabled = True
            ' Called directly because setting SelectedIndex to a value it already has raises no
            ' SelectedIndexChanged event, and the list must still reload.
            cboTitle_SelectedIndexChanged(cboTitle, New System.EventArgs())
            'make the newly added point the highlighted one
            cboTitleSub.SelectedIndex = NumUserDefinedPts - 1

        End If
    End Sub

    Private Sub LookAtFlatness()
        'call the dialog that gets the percent of flatness to look at (from 0 to 1)
        Dim RestrictToDist As Short

        ' Flatness analysis needs a current objective.
        If GlobalCurrentObjective <= -1 Then
            MsgBox("Please select an objective from the Objectives Workshop (ctrl+o)")
            Exit Sub
        End If

        frmPointXPercentBox.DefInstance.ShowDialog()

        ShowPoint()
        ' 0 means all variable directions.
        RestrictToDist = 0 'look at flatness in all directions of variables
        ' have to redo this in case different # of best found feasible points
        AnalyzeSelectedFunction(RestrictToDist)

        ShowSlopeHistogram()

    End Sub
End Class
