' Shows, for the current point, the objective functions or constraints whose evaluation failed,
' listing their names with the equation text. Mode picks the list, 0 for objectives and 1 for
' constraints, and SetMode sets it before the form is shown. On activation the matching check box
' is ticked, and its handler fills the list through ShowData. Element 0 set to -1 marks a list as
' empty, and if both lists are empty the form closes.
Option Strict Off
Option Explicit On
Friend Class frmPointFuncEvalErrs
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As frmPointFuncEvalErrs
	''' <summary>
	''' Set only while DefInstance builds a new form, so the constructor registers that form as the
	''' default instance.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	Private Mode As Short
	
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'The start-up form becomes the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	Public Shared Property DefInstance() As frmPointFuncEvalErrs
		Get
			' A closed form is disposed, so the next access builds a fresh one.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPointFuncEvalErrs()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmPointFuncEvalErrs)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Public Sub SetMode(ByRef q As Short)
		Mode = q
	End Sub
	
	Private Sub chkCon_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCon.CheckedChanged
		If eventSender.Checked Then
			' If there are no constraint errors but there are objective errors, ticking chkObj
			' runs its handler, which switches Mode to 0.
			If CurWPoint.FuncErrListCons(0) <> -1 Then
				Mode = 1
				Call ShowData()
			ElseIf CurWPoint.FuncErrListObjs(0) <> -1 Then 
				chkObj.Checked = True
			End If
		End If
		
	End Sub
	
	Private Sub chkObj_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkObj.CheckedChanged
		If eventSender.Checked Then
			If CurWPoint.FuncErrListObjs(0) <> -1 Then
				Mode = 0
				Call ShowData()
			ElseIf CurWPoint.FuncErrListCons(0) <> -1 Then 
				chkCon.Checked = True
			End If
		End If
		
	End Sub
	
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmPointFuncEvalErrs_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
        ' Both lists report no errors, so there is nothing to display.
        If ((CurWPoint.FuncErrListObjs(0) = -1) And (CurWPoint.FuncErrListCons(0) = -1)) Then
            MsgBox("There are no errors to show!")
            Me.Close()
            Exit Sub
        End If

        txtPntName.Text = CurWPoint.name

        If Mode = 0 Then
            chkObj.Checked = True
        Else
            chkCon.Checked = True
        End If

    End Sub

	Private Sub ShowData()
		Dim i As Integer
		Dim j As Integer
		Dim z As Short
		
		lstFunctions.Items.Clear()
		
		If Mode = 1 Then
			'showing errors for constraints
			For i = 0 To UBound(CurWPoint.FuncErrListCons)
				lstFunctions.Items.Add(Con(CurWPoint.FuncErrListCons(i)).name)
				txtFunction.Text = GetEqnString((1), CurWPoint.FuncErrListCons(i))
				fraFunctionName.Text = Con(CurWPoint.FuncErrListCons(i)).name & ":"
			Next i
		Else
			'showing errors for objective functions
			For i = 0 To UBound(CurWPoint.FuncErrListObjs)
				lstFunctions.Items.Add(Obj(CurWPoint.FuncErrListObjs(i)).name)
				txtFunction.Text = GetEqnString((0), CurWPoint.FuncErrListObjs(i))
				fraFunctionName.Text = Obj(CurWPoint.FuncErrListObjs(i)).name & ":"
			Next i
		End If
		
	End Sub
	
	Private Sub frmPointFuncEvalErrs_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Uses the main form's icon so that both windows match.
        Me.Icon = frmMain.DefInstance.Icon
	End Sub
End Class
