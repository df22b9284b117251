' Applies one lower/upper bound pair to every variable listed in the frmSortVariables grid. On
' load it copies the grid's variable indices into VarbID and fills the two boxes with the widest
' range of those variables' current bounds. Leaving either box checks that lower does not exceed
' upper. Save writes the pair into each Varb entry's CurBound, clipped to its Bound range, rounds
' the bounds inward for types other than 6, reports the counts and closes.
Option Strict Off
Option Explicit On
Friend Class frmChangeBounds
	Inherits System.Windows.Forms.Form
	Dim VarList As ComboBox
	Dim NumOfVars As Integer
	Dim CurMaxBound As Double
	Dim CurMinBound As Double
	Dim UprBoundsUpdated As Integer
	Dim LwrBoundsUpdated As Integer
	''' <summary>
	''' Indices into Varb, one per grid row, sized in Load.
	''' </summary>
	Dim VarbID() As Integer
	
	Private Sub boLower_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles boLower.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' A KeyAscii of zero after SetEnterToTab marks the key as consumed, so Handled keeps it
		' out of the text box.
		SetEnterToTab(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub boLower_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles boLower.Leave
		Dim NewBound As Double
		Dim CompareBound As Double
		Dim Error_Renamed As Short
		' A zero result skips the ordering check, so the CDbl calls below only run on a nonzero
		' result.
		Error_Renamed = CheckIfNumeric(boLower, CurMinBound)
		If Error_Renamed = 0 Then
			Exit Sub
		End If
		
		NewBound = CDbl(boLower.Text)
		CompareBound = CDbl(boUpper.Text)
		' Only the edited box is reset, to the value shown at load; for example, lower 12 against
		' upper 10 puts CurMinBound back.
		If NewBound > CompareBound Then
			MsgBox("Lower bound cannot be greater than upper bound", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "MProbe")
			boLower.Text = CStr(CurMinBound)
		End If
	End Sub
	
	Private Sub boUpper_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles boUpper.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		SetEnterToTab(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub boUpper_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles boUpper.Leave
		Dim NewBound As Double
		Dim CompareBound As Double
		Dim Error_Renamed As Short
		Error_Renamed = CheckIfNumeric(boUpper, CurMaxBound)
		If Error_Renamed = 0 Then
			Exit Sub
		End If
		
		NewBound = CDbl(boLower.Text)
		CompareBound = CDbl(boUpper.Text)
		' Same ordering test as the lower box, but the upper box is the one restored.
		If NewBound > CompareBound Then
			MsgBox("Lower bound cannot be greater than upper bound", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "MProbe")
			boUpper.Text = CStr(CurMaxBound)
		End If
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro9trn.htm")
	End Sub
	
	Private Sub frmChangeBounds_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro9trn.htm")
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim LwrBound As Double
		Dim UprBound As Double
		Dim lwr, upr As Double
		Dim intCycle1, RowNum As Integer
		
		Dim BoundError As Boolean = False
		
		LwrBoundsUpdated = 0
		UprBoundsUpdated = 0
		
		' CDbl raises an exception on text that is not numeric, such as an empty box.
		LwrBound = CDbl(boLower.Text)
		UprBound = CDbl(boUpper.Text)
		If LwrBound > UprBound Then
			MsgBox("Invalid bounds. Lower bound is higher than the Upper bound.", 48, "MProbe")
			Exit Sub
		End If
		
		' Rounding moves both bounds inward, so lower 1.5 becomes 2 and upper 3.7 becomes 3.
		Dim RoundedLwr As Double = System.Math.Ceiling(LwrBound)
		Dim RoundedUpr As Double = System.Math.Floor(UprBound)
		
		If RoundedLwr <> LwrBound Or RoundedUpr <> UprBound Then
			lwr = RoundedLwr
			upr = RoundedUpr
		End If
		
		' For example, lower 2.2 and upper 2.8 round to 3 and 2, which are reversed, so only type
		' 6 variables are updated.
		If RoundedUpr < RoundedLwr Then
			MsgBox("Integer/binary variable bounds snap to the next closest value inside the proposed range.  This will cause reversed bounds in this case, so the suggested bound changes will be ignored for integer/binary variables", 48, "MProbe")
			BoundError = True
		End If
		
		For RowNum = 0 To NumOfVars - 1
			intCycle1 = VarbID(RowNum)
			
			If Not (Varb(intCycle1).Type = 6) And BoundError Then
				GoTo NextRow
			End If
			
			' Type 6 takes the typed value as is; other types take the rounded one.
			If Varb(intCycle1).Type = 6 Then
				upr = CDbl(boUpper.Text)
			Else
				upr = RoundedUpr
			End If
			
			' An upper bound below the variable's original lower bound is ignored. One at or above
			' Bound.upr resets to Bound.upr. The counter grows only on a real change: with Bound
			' 0..10 and a current upper of 10, a new value of 15 leaves 10 and counts nothing.
			If upr >= Varb(intCycle1).Bound.lwr Then
				If upr < Varb(intCycle1).Bound.upr Then
					If Varb(intCycle1).CurBound.upr <> upr Then
						UprBoundsUpdated = UprBoundsUpdated + 1
						Varb(intCycle1).CurBound.upr = upr
					End If
				Else
					If Varb(intCycle1).CurBound.upr <> Varb(intCycle1).Bound.upr Then
						Varb(intCycle1).CurBound.upr = Varb(intCycle1).Bound.upr
						UprBoundsUpdated = UprBoundsUpdated + 1
					End If
				End If
			End If
			
			If Varb(intCycle1).Type = 6 Then
				lwr = CDbl(boLower.Text)
			Else
				lwr = RoundedLwr
			End If
			
			' Mirrors the upper case: a lower bound above Bound.upr is ignored, and one at or
			' below Bound.lwr resets to Bound.lwr.
			If lwr <= Varb(intCycle1).Bound.upr Then
				If lwr > Varb(intCycle1).Bound.lwr Then
					If Varb(intCycle1).CurBound.lwr <> lwr Then
						Varb(intCycle1).CurBound.lwr = lwr
						LwrBoundsUpdated = LwrBoundsUpdated + 1
					End If
				Else
					If Varb(intCycle1).CurBound.lwr <> Varb(intCycle1).Bound.lwr Then
						Varb(intCycle1).CurBound.lwr = Varb(intCycle1).Bound.lwr
						LwrBoundsUpdated = LwrBoundsUpdated + 1
					End If
				End If
			End If
			
NextRow: 
		Next RowNum
		
		' Totals are shown against NumOfVars, which includes rows skipped for BoundError.
		MsgBox(LwrBoundsUpdated & " of " & NumOfVars & " lower bounds updated" & _
			vbCrLf & UprBoundsUpdated & " of " & NumOfVars & " upper bounds updated", 0, "MProbe")
		Me.Close()
	End Sub
	
	''' <summary>
	''' Rounds half away from zero: 2.5 gives 3, -2.5 gives -3 and 2.4 gives 2.
	''' </summary>
	Private Function RoundRight(ByVal num As Double) As Double
		Dim mult As Short
		If num >= 0 Then
			mult = 1
		Else
			mult = -1
		End If
		num = System.Math.Abs(num)
		If (num - Fix(num)) >= 0.5 Then
			num = Fix(num) + 1
		ElseIf (num - Fix(num)) < 0.5 Then 
			num = Fix(num)
		End If
		RoundRight = num * mult
	End Function
	
	Private Sub frmChangeBounds_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
	End Sub
	
	Private Sub frmChangeBounds_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim RowNum, intCycle As Integer
		Dim varID As Integer
		
		Me.Icon = frmMain.DefInstance.Icon
		
		NumOfVars = frmSortVariables.DefInstance.numVarRows
		' Closing here keeps VarbID(0) from being read when the grid has no rows.
		If NumOfVars <= 0 Then
			Me.Close()
			Exit Sub
		End If
		
		ReDim VarbID(0 To NumOfVars - 1)
		
		For intCycle = 0 To NumOfVars - 1
			' Column 1 of the grid holds the index into Varb.
			VarbID(intCycle) = frmSortVariables.DefInstance.fgrdVariables(intCycle, 1)
		Next intCycle
		
		' Seeds from the first row, then widens to the union of current bounds; for example, [0,5]
		' and [-2,3] give -2 and 5.
		varID = VarbID(0)
		CurMaxBound = Varb(varID).CurBound.upr
		CurMinBound = Varb(varID).CurBound.lwr
		
		For RowNum = 0 To NumOfVars - 1
			varID = VarbID(RowNum)
			If CurMaxBound < Varb(varID).CurBound.upr Then
				CurMaxBound = Varb(varID).CurBound.upr
			End If
			If CurMinBound > Varb(varID).CurBound.lwr Then
				CurMinBound = Varb(varID).CurBound.lwr
			End If
		Next RowNum
		
		boLower.Text = CStr(CurMinBound)
		boUpper.Text = CStr(CurMaxBound)
		' Selecting the whole upper text means typing replaces it.
		boUpper.SelectionStart = 0
		boUpper.SelectionLength = Len(boUpper.Text)
		boUpper.Focus()
	End Sub
End Class
