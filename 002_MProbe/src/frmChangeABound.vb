''' <summary>
''' Dialog for narrowing the current bounds of one variable, whose index is read from
''' lblVariableNumber. Save checks that both entries are numeric and, for variable types 7 and 8,
''' rounds them inward to integers. It then rejects bounds outside the variable's original Bound or
''' reversed bounds, and only then writes CurBound and closes. A shared DefInstance gives callers
''' one reusable form and recreates it after it has been disposed.
''' </summary>
Friend Class frmChangeABound
    Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		' The first instance becomes the default one, either when it is built by DefInstance or
		' when this class holds the program's entry point; any error while reading the entry point
		' is ignored.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmChangeABound
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmChangeABound
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag tells the constructor to register the new form as the default instance.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmChangeABound()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmChangeABound)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro9884.htm")
	End Sub
	
	Private Sub frmChangeABound_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro9884.htm")
	End Sub
	
    Private Sub cmdSaveExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveExit.Click
		Dim vb As Double
		Dim vc As Double
		Dim var As Integer
		Dim newUpr, newLwr As Double
		
		' CInt throws if the label text is not numeric.
		var = CInt(Me.lblVariableNumber.Text)
        ' Because And evaluates both sides, one non-numeric box is enough to reject the entry.
        If Not (IsNumeric(Me.txtNewLwrBnd.Text) And IsNumeric(Me.txtNewUprBnd.Text)) Then
            MsgBox("Entries must be numeric!", , "Data Entry Error")
            Exit Sub
        End If
		
		If Varb(var).Type = 8 Or Varb(var).Type = 7 Then ' Integer type
			vb = CDbl(Me.txtNewLwrBnd.Text)
			vc = CDbl(Me.txtNewUprBnd.Text)
			' Ceiling and Floor round inward, so 1.2 and 4.7 become 2 and 4 and the range never
			' widens.
			newLwr = System.Math.Ceiling(vb)
			newUpr = System.Math.Floor(vc)
			If newLwr <> vb Or newUpr <> vc Then
                ' The boxes are rewritten so the checks below use the rounded values.
                Me.txtNewLwrBnd.Text = CStr(newLwr)
                Me.txtNewUprBnd.Text = CStr(newUpr)
                MsgBox("Suggested bounds converted to closest more restrictive integer.", MsgBoxStyle.Exclamation, "MProbe")
			End If
		End If
		' CurBound is written only after both checks pass, so a rejected entry leaves it unchanged
		' and the dialog open.
		If CDbl(Me.txtNewLwrBnd.Text) < Varb(var).Bound.lwr Or CDbl(Me.txtNewUprBnd.Text) > Varb(var).Bound.upr Then
            MsgBox("New bounds cannot be outside original bounds!", , "Data Entry Error")
            Exit Sub
        End If
		If CDbl(Me.txtNewLwrBnd.Text) > CDbl(Me.txtNewUprBnd.Text) Then
            MsgBox("Bounds are reversed!", , "Data Entry Error")
            Exit Sub
        End If
		Varb(var).CurBound.lwr = CDbl(Me.txtNewLwrBnd.Text)
		Varb(var).CurBound.upr = CDbl(Me.txtNewUprBnd.Text)
		
        Me.Close()
	End Sub
	
	' Rounds number to closest integer.
	Private Function RoundRight(ByVal num As Double) As Double
		Dim sign As Short
		
		If num >= 0 Then
			sign = 1
		Else
			sign = -1
		End If
		num = System.Math.Abs(num)
        ' Halves round away from zero: -2.5 gives 2.5, its fraction 0.5 rounds up to 3, and the
        ' sign makes it -3.
        If num - Fix(num) >= 0.5 Then
            num = Fix(num) + 1
        ElseIf num - Fix(num) < 0.5 Then 
			num = Fix(num)
		End If
		RoundRight = num * sign
		
	End Function
	
	Private Sub frmChangeABound_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' Selecting the whole upper bound lets typing replace it.
		Me.txtNewUprBnd.SelectionStart = 0
		Me.txtNewUprBnd.SelectionLength = Len(Me.txtNewUprBnd.Text)
		Me.txtNewUprBnd.Focus()
	End Sub
	
    Private Sub frmChangeABound_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.DefInstance.Icon
    End Sub
End Class
