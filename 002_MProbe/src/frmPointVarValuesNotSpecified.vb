' Lets the user pick a fill-in value for each variable that a point file left unset, then hands
' back the completed point. The caller passes the found flags and the point through
' setVarFoundList, shows the form, and reads the result with getFixedPoint. Both arrays share
' their indexes with Varb. Each activation lists the unset names, and the form will not close
' until the lower, middle or upper button has filled the gaps.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmPointVarValuesNotSpecified
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmPointVarValuesNotSpecified
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Builds a new form when none exists or the old one was disposed, so callers reuse one live
	''' instance.
	''' </summary>
	Public Shared Property DefInstance() As frmPointVarValuesNotSpecified
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPointVarValuesNotSpecified()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 

	'Stores if a variable was seen in the point file used to read this point
	Dim VarsFoundList() As Boolean
	Dim LocalPoint() As Double
	Dim i As Integer
	''' <summary>
	''' Stays false until a fill button runs; Closing cancels every close while it is false, so the
	''' form cannot be dismissed without a choice.
	''' </summary>
	Dim AllowedToUnload As Boolean
	
	Private Sub cmdLwr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLwr.Click
		cboVarList.Items.Clear()
		' Only slots whose flag is false are overwritten, so values read from the file are kept.
		For i = 0 To VarsFoundList.Length - 1
			If Not VarsFoundList(i) Then
				LocalPoint(i) = Varb(i).Bound.lwr
			End If
		Next 
		AllowedToUnload = True
		Close()
	End Sub

	Private Sub cmdMid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMid.Click
		cboVarList.Items.Clear()
		For i = 0 To VarsFoundList.Length - 1
			If Not VarsFoundList(i) Then
				' Midpoint of the bounds, e.g. lwr 2 and upr 10 give 2 + 8/2 = 6.
				LocalPoint(i) = Varb(i).Bound.lwr + (Varb(i).Bound.upr - Varb(i).Bound.lwr) / 2
			End If
		Next 
		AllowedToUnload = True
		Close()
	End Sub


	Private Sub cmdUpr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpr.Click
		cboVarList.Items.Clear()
		For i = 0 To VarsFoundList.Length - 1
			If Not VarsFoundList(i) Then
				LocalPoint(i) = Varb(i).Bound.upr
			End If
		Next 
		AllowedToUnload = True
		Close()
	End Sub

	Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click
		Dim tempString As String
		' Nothing is written unless PreTraceChecksOK passes.
		If PreTraceChecksOK Then
			tempString = ""
			TraceString(tempString)
			TraceLine()
			tempString = "|" & Space(5) & "Variables not given values when reading point from file."
			TraceString(tempString)
			TraceLine()
			tempString = "|"
			TraceString(tempString)
			tempString = "|    Time of tracing:  " & TimeOfDay & " " & Today
			TraceString(tempString)
			tempString = "|"
			TraceString(tempString)
			For i = 0 To VarsFoundList.Length - 1
				If Not VarsFoundList(i) Then
					tempString = "|" & Space(7) & Varb(i).name
					TraceString(tempString)
				End If
			Next 
			tempString = "|"
			TraceString(tempString)
			TraceLine()
		End If
	End Sub

	Private Sub frmPointVarValuesNotSpecified_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		Dim VarsNotFound As Integer = 0
		cboVarList.Items.Clear()
		' Flags {True, False, False} list two names and report "2 variables were not assigned a
		' value."
		For i = 0 To VarsFoundList.Length - 1
			If Not VarsFoundList(i) Then
				cboVarList.Items.Add(Varb(i).name)
				VarsNotFound = VarsNotFound + 1
			End If
		Next 
		lblInfo.Text = CStr(VarsNotFound) & " variables were not assigned a value."
	End Sub

	Public Sub setVarFoundList(ByRef VarsFound() As Boolean, ByRef aPoint() As Double)
		' Must run before the form is shown, because Activated and the buttons read these arrays.
		VarsFoundList = VB6.CopyArray(VarsFound)
		LocalPoint = VB6.CopyArray(aPoint)
	End Sub

	Public Sub getFixedPoint(ByRef aPoint() As Double)
		' Holds the filled values only after a fill button has run; before that it returns the
		' point as passed in.
		aPoint = VB6.CopyArray(LocalPoint)
	End Sub

	Private Sub frmPointVarValuesNotSpecified_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Icon = MProbe.frmMain.DefInstance.Icon
	End Sub

	Private Sub frmPointVarValuesNotSpecified_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		If AllowedToUnload = False Then
			e.Cancel = True
		Else
			e.Cancel = False
		End If
	End Sub
End Class
