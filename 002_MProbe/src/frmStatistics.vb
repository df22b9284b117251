''' <summary>
''' Shows counts of a model's variables, constraints and objectives in a child window of frmMain.
''' The load handler reads the shared stats, Varb, Con and Obj data, tallies entries by type code,
''' algebraic shape and bound type, and writes each tally into a text box. A single default instance
''' is kept through DefInstance, which builds a new form when none exists or the old one is
''' disposed. The Help button and F1 open the same topic in frmMain's help namespace.
''' </summary>
Friend Class frmStatistics
	Inherits System.Windows.Forms.Form


#Region "Windows Form Designer generated code "
	Private Shared m_vb6FormDefInstance As frmStatistics
	Private Shared m_InitializingDefInstance As Boolean

	Public Sub New()
		MyBase.New()
		' The first form built becomes the default only while DefInstance is constructing it, or
		' when this class is the program's entry point. Any error while reading the entry point is
		' swallowed, and the field is then left unset.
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
		' Every instance opens as an MDI child of the main form's default instance.
		Me.MdiParent = frmMain.DefInstance
	End Sub

	Public Shared Property DefInstance() As frmStatistics
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag tells the constructor to store itself before InitializeComponent runs.
				' Any DefInstance read during construction then returns this form instead of
				' building a second one.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmStatistics
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmStatistics)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHelp.Click
		System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro2o6r.htm")
	End Sub
	
	Private Sub frmStatistics_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
		System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro2o6r.htm")
	End Sub
	
	Private Sub frmStatistics_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' A maximized window is restored to normal size each time it is activated, so it does not
		' stay maximized inside the parent.
		If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
			Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		End If
	End Sub
	
	
	Private Sub frmStatistics_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim cc, col, iNumVarReal, iNumVarIV, iNumVarBV, nlinzc, nquadzc, ngenzc As Integer
		Dim confreq(2, 2) As Integer
		Dim n_lin_obj, n_quad_obj, n_gen_obj As Integer
		iNumVarBV = 0 : iNumVarIV = 0
		nlinzc = 0 : nquadzc = 0 : ngenzc = 0
		n_lin_obj = 0 : n_quad_obj = 0 : n_gen_obj = 0
		' The counts start again from zero on each load, so reopening the form never adds to old
		' totals.
		For cc = 0 To 2
			For col = 0 To 2
				confreq(cc, col) = 0
			Next 
		Next 
		
		Me.Icon = frmMain.DefInstance.Icon
		
		'Find the number of variables of each type
		For cc = 0 To stats.n_var - 1
			' Type 6 goes to the real count, and 8 and 7 to their own totals. Any other code is in
			' none of them, so the three can add up to less than stats.n_var.
			Select Case Varb(cc).Type
				Case 6
					iNumVarReal = iNumVarReal + 1
				Case 8
					iNumVarBV = iNumVarBV + 1
				Case 7
					iNumVarIV = iNumVarIV + 1
			End Select
		Next 
		
		'Find the number of constraints of each type.
		For cc = 0 To stats.n_con - 1
			' Each constraint adds to one shape total and one cell of confreq. The row comes from
			' the shape (9 → 0, 12 → 1, 10 or 11 → 2) and the column from the bound type (2 or 3 →
			' 0, 4 → 1, 5 → 2). For example, two shape-12 constraints with bound types 3 and 5
			' give nquadzc 2, confreq(1,0) 1 and confreq(1,2) 1. Unlisted bound types still count
			' toward the shape total, so a row can sum to less than its total.
			Select Case Con(cc).AlgShape
				Case 9
					nlinzc = nlinzc + 1
					Select Case Con(cc).BoundType
						Case 2
							confreq(0, 0) = confreq(0, 0) + 1
						Case 3
							confreq(0, 0) = confreq(0, 0) + 1
						Case 4
							confreq(0, 1) = confreq(0, 1) + 1
						Case 5
							confreq(0, 2) = confreq(0, 2) + 1
					End Select
				Case 12
					nquadzc = nquadzc + 1
					Select Case Con(cc).BoundType
						Case 2
							confreq(1, 0) = confreq(1, 0) + 1
						Case 3
							confreq(1, 0) = confreq(1, 0) + 1
						Case 4
							confreq(1, 1) = confreq(1, 1) + 1
						Case 5
							confreq(1, 2) = confreq(1, 2) + 1
					End Select
				Case 10, 11
					ngenzc = ngenzc + 1
					Select Case Con(cc).BoundType
						Case 2
							confreq(2, 0) = confreq(2, 0) + 1
						Case 3
							confreq(2, 0) = confreq(2, 0) + 1
						Case 4
							confreq(2, 1) = confreq(2, 1) + 1
						Case 5
							confreq(2, 2) = confreq(2, 2) + 1
					End Select
			End Select
		Next 
		
		
		'Find the number of objectives of each type
		For cc = 0 To stats.n_obj - 1
			' Shapes outside 9, 12, 10 and 11 fall in no category, so objective sub-counts may not
			' add up to n_obj.
			Select Case Obj(cc).AlgShape
				Case 9
					n_lin_obj = n_lin_obj + 1
				Case 12
					n_quad_obj = n_quad_obj + 1
				Case 10, 11
					n_gen_obj = n_gen_obj + 1
			End Select
		Next 
		
		'Now print out results
		bon_var.Text = CStr(stats.n_var)
		txtNumVarReal.Text = CStr(iNumVarReal)
		bonbv.Text = CStr(iNumVarBV)
		boniv.Text = CStr(iNumVarIV)
		
		txtNumConTot.Text = CStr(stats.n_con)
		txtNumConLin.Text = CStr(nlinzc)
		' Row 0 of confreq fills the Lin boxes, row 1 the Quad boxes and row 2 the GenNL boxes,
		' with columns in the order ineq, ranges, eq.
		txtLinIneq.Text = CStr(confreq(0, 0))
		txtLinRanges.Text = CStr(confreq(0, 1))
		txtLinEq.Text = CStr(confreq(0, 2))
		
		txtNumConQuad.Text = CStr(nquadzc)
		txtQuadIneq.Text = CStr(confreq(1, 0))
		txtQuadRanges.Text = CStr(confreq(1, 1))
		txtQuadEq.Text = CStr(confreq(1, 2))
		
		txtNumConGenNL.Text = CStr(ngenzc)
		txtGenNLIneq.Text = CStr(confreq(2, 0))
		txtGenNLRanges.Text = CStr(confreq(2, 1))
		txtGenNLEq.Text = CStr(confreq(2, 2))
		
		bon_obj.Text = CStr(stats.n_obj)
		bolinobj.Text = CStr(n_lin_obj)
		txtNumObjQuad.Text = CStr(n_quad_obj)
		bonlo.Text = CStr(n_gen_obj)
		
		' These two values are copied straight from stats and are not computed on this form.
		bonzo.Text = CStr(stats.nzo)
		bonzc.Text = CStr(stats.nzc)
		
	End Sub
	
	Private Sub frmStatistics_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
		' Entering the form brings it to the front as the active MDI child.
		Me.Activate()
	End Sub
End Class
