Option Strict Off
Option Explicit On

Partial Friend Class frmPointsWorkshop
	Inherits System.Windows.Forms.Form
	'used to put the actions combo box into auto select mode
	'(automatically take actions when the box changes)
	

	Private Sub GetNearFeasPt()
		Dim nearPt As WPoint
		Dim fail, MadeFeas() As Boolean
		Dim i As Integer
		Dim j As Integer
		
		
		'if there are no constraints, then this does not apply
		If stats.n_con < 1 Then GoTo ExitProc
		
		'set up the WPoint object
		ReDim nearPt.Coordinates(0 To stats.n_var - 1)
		' One flag per constraint, all set True before the search.
		ReDim MadeFeas(stats.n_con - 1)

		' Calling the handler directly makes the title update happen even when index 8 was already
		' selected. SelectedIndexChanged does not fire if the index does not change.
		cboTitle.SelectedIndex = 8 '    BoxApproxFeasible
		cboTitle_SelectedIndexChanged(cboTitle, New System.EventArgs())
		
		
		For i = 0 To stats.n_con - 1
			MadeFeas(i) = True
		Next 
		fail = False
		nearPt.Valid = True
		
		frmFeasible.DefInstance.lblProgress.Text = "Set parameters for finding a near-feasible point."
		frmFeasible.DefInstance.Show()
		
		'wait for frmFeasible number of iterations to be selected
		frmFeasible.DefInstance.Done = False
		frmFeasible.DefInstance.CalledFrom = "GetNearFeasPt"
		' This loop blocks here while keeping the interface responsive, so frmFeasible can be used
		' until it sets Done. Done is reset just above because a leftover True from an earlier run
		' would skip the wait.
		Do Until frmFeasible.DefInstance.Done
			System.Windows.Forms.Application.DoEvents()
		Loop 
		
		' Sampling goes ahead only when frmFeasible has cleared CalledFrom. Any other value leaves
		' the procedure without sampling.
		If frmFeasible.DefInstance.CalledFrom <> "" Then GoTo ExitProc
		' txtNumPoints must hold a whole number within Short range, otherwise nothing is sampled.
		Dim NumTries As Short
		If Not Short.TryParse(frmFeasible.DefInstance.txtNumPoints.Text, NumTries) Then GoTo ExitProc
		
		'show the progress form
		frmProgress.DefInstance.Show()
		frmProgress.DefInstance.Text = "Progress: Finding Near-Feasible Point"
		frmProgress.DefInstance.lblMessage.Text = "On iteration 1 of a possible " & frmFeasible.DefInstance.txtNumPoints.Text & "."
		frmProgress.DefInstance.BringToFront()
		
		For j = 1 To NumTries
			frmProgress.DefInstance.lblMessage.Text = "On iteration " & CStr(j) & " of a possible " & frmFeasible.DefInstance.txtNumPoints.Text & ".  Often less than 1% of the 1st iteration is required."
			For i = 0 To stats.n_var - 1
				' Each coordinate is drawn uniformly between the current bounds, since Rnd returns
				' a value in [0, 1). For example, lwr 2, upr 6 and Rnd 0.25 give 3.
				nearPt.Coordinates(i) = Varb(i).CurBound.lwr + Rnd() * (Varb(i).CurBound.upr - Varb(i).CurBound.lwr)
			Next 
			Call ConstraintConsensusMethod(nearPt.Coordinates, MadeFeas, fail, i)
			' A True fail is treated below as a near-feasible point found, so sampling stops as
			' soon as it is set or the user stops the run.
			If fail Or frmProgress.DefInstance.StopNow Then Exit For
		Next 
		
		frmProgress.DefInstance.StopNow = True
		frmProgress.DefInstance.Close()
		If fail Then
			MsgBox("Near-feasible point found.", MsgBoxStyle.OKOnly, "MProbe")
			
			'add the point to the edit point list and then add it to the other
			'points and see if it is significantly different than any other point
			Call GetSINFNINFforWPoint(nearPt)
			ResetComparisonCounts()
			ResetComparisonCounts()
			If Not CompareToOtherPts(nearPt) Then
				MsgBox("The near-feasible point found was not significant.")
			Else
				Call ComparisonReport_SinglePoint()
				System.Windows.Forms.Application.DoEvents()
				' The Activated handler runs directly here instead of waiting for the form to be
				' activated again.
				Call frmPointsWorkshop_Activated(Me, New System.EventArgs())
			End If
		Else
			MsgBox("Unable to find a near-feasible point.  Try narrowing the variable bounds before trying again.", MsgBoxStyle.OKOnly, "MProbe")
		End If
		
		
ExitProc: 
		'this is the exit procedure
	End Sub
	
	''' <summary>
	''' Draws NumLineSeg * NumPtsPerLine points (the sampling setup) uniformly within the temp
	''' bounds, compares each with the point closest to feasibility and the best found points, and
	''' then reports which of those were replaced.
	''' </summary>
	Private Sub RandomWPointSampling()
		Dim aWPoint As WPoint
		Dim NumPoints, i, j As Integer
		
		If Not PointsFoundBefore Then InitializeClosestToFeas()
		ResetComparisonCounts()
		NumPoints = NumLineSeg * NumPtsPerLine
		frmProgress.DefInstance.Show()
		frmProgress.DefInstance.Text = "Progress: Random Sampling"
		frmProgress.DefInstance.BringToFront()
		For j = 1 To NumPoints
			frmProgress.DefInstance.lblMessage.Text = "Point " & CStr(j) & " of " & CStr(NumPoints) & "."
			System.Windows.Forms.Application.DoEvents()
			' A fresh point each time, because a point that is kept keeps its coordinate array.
			EmptyWPoint(aWPoint)
			aWPoint.Valid = True
			For i = 0 To stats.n_var - 1
				aWPoint.Coordinates(i) = Varb(i).CurBound.lwr + Rnd() * (Varb(i).CurBound.upr - Varb(i).CurBound.lwr)
			Next 
			CompareToOtherPts(aWPoint)
			If frmProgress.DefInstance.StopNow Then Exit For
		Next 
		frmProgress.DefInstance.StopNow = True
		' Before Close: closing activates the workshop, whose update resets the counts.
		ComparisonReport_MultiplePoint(True)
		frmProgress.DefInstance.Close()
		frmPointsWorkshop_Activated(Me, New System.EventArgs())
	End Sub
	
	
	Private Sub cboShowOnly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShowOnly.SelectedIndexChanged
		If AutoSelect Then cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
	End Sub
	
	Private Sub cboSortType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSortType.SelectedIndexChanged
		If AutoSelect Then cmdSort_Click(cmdSort, New System.EventArgs())
	End Sub
	
	
	Private Sub cboPointAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPointAction.SelectedIndexChanged
		'should add the current point to the the end of the list
		If AutoSelect Then cmdAction_Click(cmdAction, New System.EventArgs())
	End Sub
	
	Private Sub initDataGrid()
		' Bounds 0 to 11 give twelve columns, and each entry must be filled. The array order is
		' the grid column order.
		Dim aryDataGrid(11) As DataGridRecord
		
		aryDataGrid(0).name = "variable" '    "variable"
		aryDataGrid(0).colWidth = 1200
		aryDataGrid(0).HiLite = False
		
		aryDataGrid(1).name = "i.d." '   "i.d."
		aryDataGrid(1).colWidth = 500
		aryDataGrid(1).HiLite = False
		
		aryDataGrid(2).name = "type" '   "type"
		aryDataGrid(2).colWidth = 500
		aryDataGrid(2).HiLite = False
		
		aryDataGrid(3).name = "value" '   "value"
		aryDataGrid(3).colWidth = 1200
		aryDataGrid(3).HiLite = True
		aryDataGrid(3).format = "#.#####E+00"
		
		aryDataGrid(4).name = "tmp lwr bnd" '    "tmp lwr bnd"
		' A width of 0 keeps the column hidden in the grid.
		aryDataGrid(4).colWidth = 0
		aryDataGrid(4).HiLite = True
		aryDataGrid(4).format = "#.#####E+00"
		
		aryDataGrid(5).name = "tmp bnd position" '"tmp bnd position"
		aryDataGrid(5).colWidth = 0
		aryDataGrid(5).HiLite = True
		aryDataGrid(5).format = "0.#####E+00"
		
		aryDataGrid(6).name = "tmp upr bnd" '    "tmp upr bnd"
		aryDataGrid(6).colWidth = 0
		aryDataGrid(6).HiLite = True
		aryDataGrid(6).format = "#.#####E+00"
		
		aryDataGrid(7).name = "org lwr bnd" '    "org lwr bnd"
		aryDataGrid(7).colWidth = 0
		aryDataGrid(7).HiLite = False
		aryDataGrid(7).format = "#.#####E+00"
		
		aryDataGrid(8).name = "org bnd position" '"org bnd position"
		aryDataGrid(8).colWidth = 0
		aryDataGrid(8).HiLite = False
		aryDataGrid(8).format = "0.#####E+00"
		
		aryDataGrid(9).name = "org upr bnd" '    "org upr bnd"
		aryDataGrid(9).colWidth = 0
		aryDataGrid(9).HiLite = False
		aryDataGrid(9).format = "#.#####E+00"
		
		aryDataGrid(10).name = "gradient value" '"gradient value"
		aryDataGrid(10).colWidth = 1200
		aryDataGrid(10).HiLite = True
		aryDataGrid(10).format = "#.#####E+00"
		
		aryDataGrid(11).name = "con gradient" '  "con gradient"
		aryDataGrid(11).colWidth = 1200
		aryDataGrid(11).HiLite = True
		aryDataGrid(11).format = "#.#####E+00"
		
		'create the data table
		pntTable = New DataTable("fgrdPoint")
		DataGridCommon.SetupDataGrid(pntTable, fgrdPoint, aryDataGrid)
	End Sub
	
	Private Sub initEditDataGrid()
		' Bounds 0 to 3 give four columns, and the index used for the value column below depends
		' on this order.
		Dim aryDataGrid(3) As DataGridRecord
		
		aryDataGrid(0).name = "name" '    "Name"
		aryDataGrid(0).colWidth = 800
		aryDataGrid(0).HiLite = False
		
		aryDataGrid(1).name = "i.d." '   "I. D."
		aryDataGrid(1).colWidth = 500
		aryDataGrid(1).HiLite = False
		
		aryDataGrid(2).name = "type" '   "Type"
		aryDataGrid(2).colWidth = 800
		aryDataGrid(2).HiLite = False
		
		aryDataGrid(3).name = "value" '   "Value"
		aryDataGrid(3).colWidth = 1200
		aryDataGrid(3).HiLite = True
		aryDataGrid(3).format = "#.#####E+00"
		
		'create the data table
		EdPntTable = New DataTable("fgrdEditPoint")
		DataGridCommon.SetupDataGrid(EdPntTable, fgrdEditPoint, aryDataGrid)
		
		'make the value field only editable
		fgrdEditPoint.TableStyles(0).GridColumnStyles(3).ReadOnly = False
		
	End Sub
End Class
