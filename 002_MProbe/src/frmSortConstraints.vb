' Shows the model's constraints in a filterable, sortable grid inside the main MDI window and
' starts analysis actions on them. FillGrid builds a true/false mask over the global Con array
' from the chosen filter, can invert it, and copies the matching constraints into conTable. Column
' 1 of conTable keeps each row's Con index. UpdateGrid later rewrites the analysis columns of the
' rows already present without filtering again. Selecting a row sets the shared
' GlobalCurrentConstraint, which cmdAction_Click and other forms read, and the combo boxes act on
' change only after Load has set AutoSelect.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmSortConstraints
	Inherits System.Windows.Forms.Form
	
	Private LastRow As Integer
	Private LastCol As Integer
	''' <summary>
	''' Gate for the combo change handlers; stays False until Load has filled and preset all three
	''' combos, so those presets run no action.
	''' </summary>
	Private AutoSelect As Boolean = False
	Private ColName() As String
	''' <summary>
	''' Backing table bound to fgrdConstraints; its column order matches the dgr records built in
	''' initDataGrid.
	''' </summary>
	Private conTable As DataTable
	
	''' <summary>
	''' Count of rows FillGrid put into conTable on its last run that got past the empty-model
	''' check.
	''' </summary>
	Public numConsRows As Object
	
	'This form is an MDI child.
	'This code follows the logic of MDI forms, which is that the first
	'instance of a form can have the same default instance as the
	'parent form (SDI behavior).
	'This is useful to preserve backward compatibility. However:
	'IMPORTANT: The first instance of the form is NO LONGER automatically
	'loaded when your app starts. You must load it explictly, using
	'"frmSortConstraints.Show" or "Load frmSortConstraints"
	'in your startup conditional or Sub Main().
	Public Sub New()
		' If no default instance exists yet, this instance may become it, either because
		' DefInstance is building it or because this form type declares the assembly's entry
		' point.
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' Reading EntryPoint can fail, for example when the assembly has no entry point,
				' so any exception here just leaves the default instance unset.
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The table and grid columns are set up here, before Load runs, so conTable exists by the
		' time Load calls FillGrid.
		initDataGrid()
		Me.MdiParent = frmMain.DefInstance
	End Sub
	
	Public Shared Property DefInstance() As frmSortConstraints
		Get
			' A closed form is disposed, so the next access builds a fresh form, which runs
			' initDataGrid again and starts with an empty table.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag tells the constructor to register itself as the default instance even
				' when this is not the start-up form.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmSortConstraints
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
	Private Shared m_vb6FormDefInstance As frmSortConstraints
	Private Shared m_InitializingDefInstance As Boolean
	
	Public Sub UpdateCurrentLabels()
		' A negative index means no constraint is current, and it must not be used to index Con.
		If GlobalCurrentConstraint < 0 Then
			frmMain.DefInstance.sbStatus.Panels.Item(2).Text = "Constraint: none."
		Else
			frmMain.DefInstance.sbStatus.Panels.Item(2).Text = "Constraint: " & Con(GlobalCurrentConstraint).name
		End If
		frmMain.DefInstance.sbStatus.Refresh()
	End Sub
	
	''' <summary>
	''' Refreshes only the analysis-result columns (3–6 and 12–14) of the rows already shown,
	''' looking each one up through its stored Con index. Name, bound and variable counts are left
	''' as they are, and rows are neither added nor removed, so the filter may no longer match until
	''' FillGrid runs.
	''' </summary>
	Public Sub UpdateGrid()
		Dim r, c As Integer
		' The table is edited while unbound and rebound at the end.
		fgrdConstraints.DataSource = Nothing
        With conTable
            For r = 0 To .Rows.Count - 1
                With .Rows(r)
                    c = CInt(.Item(1)) ' the "i.d"
                    .Item(3) = StringFromConst(Con(c).AlgShape)
                    .Item(4) = StringFromConst(Con(c).EmpShape)
                    .Item(5) = StringFromConst(Con(c).RegShape)
                    .Item(6) = Con(c).Effectiveness
                    .Item(12) = StringFromConst(Con(c).Sampling)
                    .Item(13) = StringFromConst(Con(c).Redundancy)
                    .Item(14) = Con(c).Surface
                End With
            Next r
        End With
        fgrdConstraints.DataSource = conTable
	End Sub
	
	''' <summary>
	''' Filters Con by the cboShowOnly index into showThis, inverts the mask if chkReverse is
	''' checked, then rebuilds conTable from the surviving constraints in Con order and rebinds the
	''' grid. The cases below must stay in step with the item order inserted into cboShowOnly in
	''' Load.
	''' </summary>
	Public Sub FillGrid()
		
		Dim showWhat As Integer
		Dim colNum As Integer
		Dim i As Integer
		Dim showThis() As Boolean
		Dim tmp As String
		Dim values() As Object
		' With no constraints the grid, label and current constraint are left as they were.
		If stats.n_con <= 0 Then Exit Sub
		ReDim showThis(stats.n_con - 1)
		For i = 0 To stats.n_con - 1
			showThis(i) = False
		Next i
		
		' An index of -1, when nothing is selected, falls back to showing all constraints.
		If cboShowOnly.SelectedIndex >= 0 And cboShowOnly.SelectedIndex <= 22 Then
			showWhat = cboShowOnly.SelectedIndex
		Else
			showWhat = 0
			chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		Select Case showWhat
			Case 0 'show all
				' Reverse is forced off so that "all" can never be inverted into an empty view.
				' Changing CheckState raises chkReverse_CheckStateChanged, which at index 0 only
				' unchecks again.
				chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
				For i = 0 To stats.n_con - 1
					showThis(i) = True
				Next i
			Case 1 'analyzed
				For i = 0 To stats.n_con - 1
					'this algorithe is not the most lender, but it handles old files and
					'future models where, perhaps, we do not anylze all constraints.
					If Not Con(i).Effectiveness = "?" Then showThis(i) = True
				Next i
			Case 2 'errors: function, shape, math
				For i = 0 To stats.n_con - 1
					If (Con(i).EmpShape = 24 Or Con(i).EmpShape = 19 Or Con(i).EmpShape = 25) Then showThis(i) = True
				Next i
			Case 3 'algebraic shape : linear
				For i = 0 To stats.n_con - 1
					If (Con(i).AlgShape = 9) Then showThis(i) = True
				Next i
			Case 4 'algebraic shape : quadratic
				For i = 0 To stats.n_con - 1
					If (Con(i).AlgShape = 12) Then showThis(i) = True
				Next i
			Case 5 'algebraic shape : general nonlinear
				For i = 0 To stats.n_con - 1
					If (Con(i).AlgShape = 10 Or Con(i).AlgShape = 11) Then showThis(i) = True
				Next i
			Case 6 'empirical shape : convex and almost convex
				For i = 0 To stats.n_con - 1
					If (Con(i).EmpShape = 15 Or Con(i).EmpShape = 16) Then showThis(i) = True
				Next i
			Case 7 'empirical shape : concave and almost concave
				For i = 0 To stats.n_con - 1
					If (Con(i).EmpShape = 17 Or Con(i).EmpShape = 18) Then showThis(i) = True
				Next i
			Case 8 'empirical shape : convex and concave
				For i = 0 To stats.n_con - 1
					If (Con(i).EmpShape = 23) Then showThis(i) = True
				Next i
			Case 9 'variables: only binary
				For i = 0 To stats.n_con - 1
					' A constraint passes when it has no integer and no real variables. A
					' constraint with no variables at all also passes.
					If Con(i).NumIntVars + Con(i).NumRealVars <= 0 Then showThis(i) = True
				Next i
			Case 10 'variables: only binary or integer
				For i = 0 To stats.n_con - 1
					If Con(i).NumRealVars <= 0 Then showThis(i) = True
				Next i
			Case 11 'variables: only real
				For i = 0 To stats.n_con - 1
					If Con(i).NumBinVars + Con(i).NumIntVars <= 0 Then showThis(i) = True
				Next i
			Case 12 'variables: mixed
				For i = 0 To stats.n_con - 1
					' colNum is reused here as the total variable count.
					colNum = Con(i).NumBinVars + Con(i).NumIntVars + Con(i).NumRealVars
					' A constraint counts as mixed only when it has at least one real variable and
					' at least one integer or binary one. For example, 2 real and 1 binary gives a
					' total of 3, and 2<3 and 1<3 both hold, so it is shown. Three real variables
					' alone fail because 3<3 is false.
					If Con(i).NumRealVars < colNum And Con(i).NumBinVars + Con(i).NumIntVars < colNum Then showThis(i) = True
				Next i
			Case 13 'effectiveness = 0%
				For i = 0 To stats.n_con - 1
					tmp = Con(i).Effectiveness
					' Non-numeric values such as "?" are skipped. The 100% case below tests
					' against 1, so effectiveness is held as a fraction.
					If IsNumeric(tmp) Then
						If CDbl(tmp) = 0 Then showThis(i) = True
					End If
				Next i
			Case 14 'effectiveness = 100%
				For i = 0 To stats.n_con - 1
					tmp = Con(i).Effectiveness
					If IsNumeric(tmp) Then
						If CDbl(tmp) = 1 Then showThis(i) = True
					End If
				Next i
			Case 15 'region effect: convex
				For i = 0 To stats.n_con - 1
					If (Con(i).RegShape = 28) Then showThis(i) = True
				Next i
			Case 16 '0% and 100% eff. not shown
				For i = 0 To stats.n_con - 1
					If (Con(i).RegShape = 28) Then
						' This is an exact string match, so only the text forms "1.0000" and
						' "0.0000" are excluded; a numerically equal value in any other format
						' would still be shown.
						If Not (Con(i).Effectiveness = "1.0000") And Not (Con(i).Effectiveness = "0.0000") Then showThis(i) = True
					End If
				Next i
			Case 17 'region effect: nonconvex and almost convex
				For i = 0 To stats.n_con - 1
					If (Con(i).RegShape = 30 Or Con(i).RegShape = 29) Then showThis(i) = True
				Next i
			Case 18 'relationship type: equality
				For i = 0 To stats.n_con - 1
					If (Con(i).BoundType = 5) Then showThis(i) = True
				Next i
			Case 19 'containing selected variable
				' With no selected variable nothing matches, so with reverse checked every
				' constraint is shown instead.
				If GlobalCurrentVariable >= 0 Then
					For i = 0 To stats.n_con - 1
						' Scans the constraint's variable list and stops at the first match.
						For colNum = 0 To Con(i).NumVars - 1
							If Con(i).VarNum(colNum) = GlobalCurrentVariable Then
								showThis(i) = True
								Exit For
							End If
						Next colNum
					Next i
				End If
			Case 20 'redundant and weakly redundant
				For i = 0 To stats.n_con - 1
					If (Con(i).Redundancy = 46 Or Con(i).Redundancy = 45) Then showThis(i) = True
				Next i
			Case 21 'ignored
				For i = 0 To stats.n_con - 1
					If (Con(i).Sampling = 43) Then showThis(i) = True
				Next i
			Case 22 'part of
				For i = 0 To stats.n_con - 1
					If (Con(i).Sampling = 39 Or Con(i).Sampling = 40 Or Con(i).Sampling = 41) Then showThis(i) = True
				Next i
		End Select
		
		' Inverts the mask after filtering. For example, with 10 constraints of which 3 are
		' linear, reversed "linear" shows the other 7.
		If chkReverse.CheckState = System.Windows.Forms.CheckState.Checked Then
			For i = 0 To stats.n_con - 1
				If showThis(i) Then
					showThis(i) = False
				Else
					showThis(i) = True
				End If
			Next i
		End If
		
		numConsRows = 0
		For i = 0 To stats.n_con - 1
			If showThis(i) Then numConsRows = numConsRows + 1
		Next i
        fgrdConstraints.DataSource = Nothing
        ' When nothing matches, conTable is emptied, the grid stays unbound and the current
        ' constraint is cleared.
        conTable.Rows.Clear()
        If numConsRows > 0 Then
            ' do this only when we display a non null data set
            ReDim values(((conTable.Columns).Count) - 1)
            For i = 0 To stats.n_con - 1
                If showThis(i) Then
                    values(0) = Con(i).name
                    ' The Con index is stored as the row id; UpdateGrid and the cell-change
                    ' handler read it back, so sorting the grid does not break the mapping from
                    ' row to constraint.
                    values(1) = i
                    values(2) = StringFromConst(Con(i).BoundType)
                    values(3) = StringFromConst(Con(i).AlgShape)
                    values(4) = StringFromConst(Con(i).EmpShape)
                    values(5) = StringFromConst(Con(i).RegShape)
                    values(6) = Con(i).Effectiveness
                    values(7) = Con(i).NumVars
                    values(8) = Con(i).NumRealVars
                    ' The int+bin column is the sum of the binary and integer counts; the two
                    ' counts also get their own columns after it.
                    values(9) = Con(i).NumBinVars + Con(i).NumIntVars
                    values(10) = Con(i).NumIntVars
                    values(11) = Con(i).NumBinVars
                    values(12) = StringFromConst(Con(i).Sampling)
                    values(13) = StringFromConst(Con(i).Redundancy)
                    values(14) = Con(i).Surface
                    conTable.Rows.Add(values)
                End If
            Next i
            fgrdConstraints.DataSource = conTable
            ' set default current if the grid is currently empty
            GlobalCurrentConstraint = CInt(fgrdConstraints.Item(fgrdConstraints.CurrentRowIndex, 1))
            UpdateCurrentLabels()
            ' When binding leaves no row current, row index 1 is selected.
            If fgrdConstraints.CurrentRowIndex = -1 Then
                fgrdConstraints.Select(1)
            End If
        Else
            ' An empty view leaves no current constraint.
            GlobalCurrentConstraint = -1
        End If
        ' For example, "3 of 10 constraints visible".
        lblNumVisible.Text = numConsRows & " of " & CStr(stats.n_con) & " constraints visible"
    End Sub
	
    Private Sub cboAction_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboAction.KeyPress
        ' Enter runs the chosen action; every other key is swallowed, so nothing can be typed into
        ' the combo.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then 'enter
            cmdAction_Click(cmdAction, New System.EventArgs())
        Else
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
    Private Sub chkFreezeTitles_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFreezeTitles.CheckStateChanged
        If chkFreezeTitles.CheckState = System.Windows.Forms.CheckState.Unchecked Then
        End If
    End Sub
	
    ''' <summary>
    ''' Reverse has no effect with the "all" filter, so it is unchecked again; otherwise the grid is
    ''' refiltered at once.
    ''' </summary>
    Private Sub chkReverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkReverse.CheckStateChanged
        If cboShowOnly.SelectedIndex = 0 Then
            chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Runs the action chosen in cboAction; the index order follows the items inserted in Load.
    ''' Every action that works on one constraint needs GlobalCurrentConstraint to be set first.
    ''' </summary>
    Private Sub cmdAction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAction.Click
        Dim i, occurr As Integer
        Dim tmp As Boolean
        Dim aa As Short
        Dim convexSamplingEnclosureExists As Boolean
        Select Case cboAction.SelectedIndex
            Case 0 ' analyze all functions within temp variable bounds.
                ' Every constraint's Sampling, Redundancy and Surface are reset to their starting
                ' codes before the full analysis.
                For i = 0 To stats.n_con - 1
                    Con(i).Sampling = 42
                    Con(i).Redundancy = 50
                    Con(i).Surface = 0
                Next i
                AnalyzeAll()
                ' The analysis results are then copied into the visible rows.
                UpdateGrid()
            Case 1 'analyze selected constraint within temp variable bounds
                If GlobalCurrentConstraint < 0 Then
                    MsgBox("Please select a constraint and try this option again")
                    Exit Sub
                End If
                ' Only the current constraint is reset before it alone is analyzed; the histogram
                ' form then shows the error counts that GetMathErrors and GetLineErrors return.
                Con(GlobalCurrentConstraint).Sampling = 42
                Con(GlobalCurrentConstraint).Redundancy = 50
                Con(GlobalCurrentConstraint).Surface = 0
                aa = 1
                AnalyzeSelectedFunction(aa)
                UpdateGrid()
                frmHistogramChoice.DefInstance.lblConOrObj.Text = "Constraint:"
                frmHistogramChoice.DefInstance.lblFunctionName.Text = Con(GlobalCurrentConstraint).name
                frmHistogramChoice.DefInstance.lblNumMathErrors.Text = CStr(GetMathErrors())
                frmHistogramChoice.DefInstance.lblLineErrors.Text = CStr(GetLineErrors())
                frmHistogramChoice.DefInstance.Enabled = True
                frmHistogramChoice.DefInstance.Show()
                frmHistogramChoice.DefInstance.BringToFront()
            Case 2 'profile selected constraint within temp variable bounds
                ' CurFuncType and CurFuncNum are set before the check. The profile form opens only
                ' for a valid constraint.
                CurFuncType = 1
                CurFuncNum = GlobalCurrentConstraint
                If CurFuncNum < 0 Then
                    MsgBox("Please select a constraint and try this option again")
                    Exit Sub
                End If
                frmProfile.DefInstance.Show()
                frmProfile.DefInstance.Activate()
            Case 3 ' show variables in selected constraint
                If GlobalCurrentConstraint < 0 Then
                    MsgBox("Please select a constraint and try this option again")
                    Exit Sub
                End If
                frmSortVariables.DefInstance.Show()
                ' Opens the variables form, sets its filter combo to index 6, clears its reverse
                ' box and runs its filter.
                frmSortVariables.DefInstance.cboShowOnly.SelectedIndex = 6
                frmSortVariables.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
                frmSortVariables.DefInstance.cmdShowOnly_Click(frmSortVariables.DefInstance.cmdShowOnly, New System.EventArgs())
                frmSortVariables.DefInstance.BringToFront()
            Case 4 'change convex sampling enclosure
                If GlobalCurrentConstraint < 0 Then
                    MsgBox("Please select a constraint and try this option again")
                    Exit Sub
                End If
                ' Shown modally, so UpdateGrid runs only after the dialog has closed.
                frmChangeSamplingBehavior.DefInstance.ShowDialog()
                UpdateGrid()
            Case 5 'analyze all functions in convex sampling enclosure
                occurr = 0
                ' Counts the constraints with the same Sampling codes that filter 22 ("part of")
                ' selects; with none, the enclosure analysis is refused.
                For i = 0 To stats.n_con - 1
                    If Con(i).Sampling = 39 Or Con(i).Sampling = 40 Or Con(i).Sampling = 41 Then occurr = occurr + 1
                Next i
                If occurr <= 0 Then
                    MsgBox("A convex sampling enclosure has not been set up. " & vbCrLf & "You need to have first performed the following Actions:" & vbCrLf & "'analyze all functions within temp variable bounds' " & vbCrLf & "'change convex sampling enclosure'", MsgBoxStyle.Exclamation, "MProbe")
                    cboAction.Focus()
                    Exit Sub
                End If
                ' do the analysis
                RegionAnalysis(convexSamplingEnclosureExists)
                ' The results form opens only when the flag is True after RegionAnalysis returns.
                If Not convexSamplingEnclosureExists Then Exit Sub
                frmConvexEnclosureResults.DefInstance.Show()
                frmConvexEnclosureResults.DefInstance.BringToFront()
            Case 6 'show constraint equations
                If GlobalCurrentConstraint < 0 Then
                    MsgBox("Please select a constraint and try this option again")
                    Exit Sub
                End If
                ' Index 6 is only added to cboAction in MPS mode; only the MPS branch displays
                ' anything, and the other modes show a message and return.
                Select Case ModLang
                    Case LanguageMode.ModeAMPL
                        MsgBox("not implemented for AMPL yet")
                        Exit Sub
                    Case LanguageMode.ModeGAMS
                        MsgBox("not implemented for GAMS yet")
                        Exit Sub
                    Case 3
                        MsgBox("not implemented for AMPL yet")
                        Exit Sub
                    Case LanguageMode.ModeMPS
                        tmp = False
                        MPSModel.ViewBindingRow(GlobalCurrentConstraint, tmp)
                End Select
        End Select
    End Sub
	
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
	
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ' Opens the same help topic as the F1 handler below.
        System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro28z7.htm")
    End Sub
	
    Private Sub frmSortConstraints_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Redirect the user to the topic for this screen. Help screens are best
        ' kept brief and to the point; the user can navigate from the initial 
        ' screen if he wants to learn more.
        System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro28z7.htm")
    End Sub

    ''' <summary>
    ''' Public so other handlers and forms can refilter this grid.
    ''' </summary>
    Public Sub cmdShowOnly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowOnly.Click
        FillGrid()
        Me.Refresh()
    End Sub

    Public Sub cmdSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSort.Click
        ' Index 0 is "ascending", passed as False; any other index sorts descending.
        If cboSortType.SelectedIndex = 0 Then
            SortDataGrid(fgrdConstraints, False)
        Else
            SortDataGrid(fgrdConstraints, True)
        End If
    End Sub
	
    Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click
        Call TraceDataGrid(fgrdConstraints, "Sort Constraints")
    End Sub
	
    ''' <summary>
    ''' GlobalCurrentConstraint is shared with other forms, so the status label is refreshed
    ''' whenever this form becomes active.
    ''' </summary>
    Private Sub frmSortConstraints_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        UpdateCurrentLabels()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Fills the three combos and presets their indexes while AutoSelect is still False. Otherwise
    ''' setting cboAction to 0 would start the full analysis and the other presets would refilter or
    ''' sort. The grid is then filled once directly.
    ''' </summary>
    Private Sub frmSortConstraints_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.DefInstance.Icon
        
        With cboShowOnly
            .Items.Insert(0, "all")
            .Items.Insert(1, "analyzed")
            .Items.Insert(2, "errors: function, shape, math")
            .Items.Insert(3, "algebraic shape: linear")
            .Items.Insert(4, "algebraic shape: quadratic")
            .Items.Insert(5, "algebraic shape: general nonlinear")
            .Items.Insert(6, "empirical shape: convex and almost convex")
            .Items.Insert(7, "empirical shape: concave and almost concave")
            .Items.Insert(8, "empirical shape: convex and concave")
            .Items.Insert(9, "variables: only binary")
            .Items.Insert(10, "variables: only binary or integer")
            .Items.Insert(11, "variables: only real")
            .Items.Insert(12, "variables: mixed")
            .Items.Insert(13, "effectiveness: 0%")
            .Items.Insert(14, "effectiveness: 100%")
            .Items.Insert(15, "region effect: convex")
            .Items.Insert(16, "region effect: convex (0% and 100% eff. Not shown)")
            .Items.Insert(17, "region effect: nonconvex and almost convex")
            .Items.Insert(18, "relationship type: equality")
            .Items.Insert(19, "containing selected variable")
            .Items.Insert(20, "sampling enclosure: redundant or weakly redundant")
            .Items.Insert(21, "sampling enclosure: ignored")
            .Items.Insert(22, "sampling enclosure: part of")
            .SelectedIndex = 0
        End With
        
        chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
        
        With cboSortType
            .Items.Add("ascending")
            .Items.Add("descending")
            .SelectedIndex = 0
        End With
        
        With cboAction
            .Items.Insert(0, "analyze all functions within temp variable bounds")
            .Items.Insert(1, "analyze selected constraint within temp variable bounds")
            .Items.Insert(2, "profile selected constraint within temp variable bounds")
            .Items.Insert(3, "show variables in selected constraint")
            .Items.Insert(4, "change convex sampling enclosure")
            .Items.Insert(5, "analyze all functions in convex sampling enclosure")
            ' Item 6 exists only in MPS mode, matching the MPS-only branch of cmdAction_Click.
            If ModLang = LanguageMode.ModeMPS Then
                .Items.Insert(6, "show constraint equations")
            End If
            .SelectedIndex = 0
        End With
        
        FillGrid()
        
        SetFormSize()
        ' From here on, any combo change acts at once.
        AutoSelect = True
    End Sub
	
    Private Sub frmSortConstraints_Resize(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Skipped while minimized, since the minimum-size step would otherwise enlarge the
        ' minimized window.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        SetFormSize()
    End Sub

    Private Sub frmSortConstraints_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Layout works in twips through the VB6 conversion helpers. The form is first forced to at
    ''' least 11075 by 5445 twips. The grid then spans the width less 210, fraBottom2 sits
    ''' right-aligned 150 in from the edge, and fraBottom1 fills the width left of it. For example,
    ''' a 12000-twip form with a 3000-twip fraBottom2 gives a grid 11790 wide and both
    ''' fraBottom2.Left and fraBottom1.Width of 8850.
    ''' </summary>
    Private Sub SetFormSize()
        ' make sure the form is big enough
        If VB6.PixelsToTwipsY(Me.Height) < 5445 Then
            Me.Height = VB6.TwipsToPixelsY(5445)
        End If
        If VB6.PixelsToTwipsX(Me.Width) < 11075 Then
            Me.Width = VB6.TwipsToPixelsX(11075)
        End If

        ' resize the windows according to the new form size
        With Me.fgrdConstraints
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 210)
        End With
        With fraBottom2
            .Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(.Width) - 150)
        End With
        fraBottom1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(fraBottom2.Width) - 150)

        ' fix the grid windows height
        fgrdConstraints.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 2300)
        fraBottom1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgrdConstraints.Top) + VB6.PixelsToTwipsY(fgrdConstraints.Height))
        fraBottom2.Top = fraBottom1.Top
    End Sub
	
    Private Sub cboAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        ' Each combo handler acts only after Load, so initial presets are ignored.
        If AutoSelect Then cmdAction_Click(cmdAction, New System.EventArgs())
    End Sub
	
    Private Sub cboShowOnly_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShowOnly.SelectedIndexChanged
        If AutoSelect Then cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
    End Sub
	
    Private Sub cboSortType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSortType.SelectedValueChanged
        If AutoSelect Then cmdSort_Click(cmdSort, New System.EventArgs())
    End Sub
	
    ''' <summary>
    ''' Describes the 15 grid columns in the order FillGrid writes values and UpdateGrid writes Item
    ''' indexes; renumbering here means changing both. HiLite is set on columns 4–6 and 12–14, and
    ''' the surface column alone gets the "0.####" format.
    ''' </summary>
    Private Sub initDataGrid()

        ' prepare the data structure needed by helper functions to format the grid
        Dim dgr(14) As DataGridRecord
        dgr(0).name = "name" : dgr(0).colWidth = 1200 : dgr(0).HiLite = False
        dgr(1).name = "i.d." : dgr(1).colWidth = 500 : dgr(1).HiLite = False
        dgr(2).name = "bound" : dgr(2).colWidth = 1200 : dgr(2).HiLite = False
        dgr(3).name = "alg. shape" : dgr(3).colWidth = 1200 : dgr(3).HiLite = False
        dgr(4).name = "emp. shape" : dgr(4).colWidth = 1200 : dgr(4).HiLite = True
        dgr(5).name = "reg. effect" : dgr(5).colWidth = 1200 : dgr(5).HiLite = True
        dgr(6).name = "effectiveness" : dgr(6).colWidth = 1200 : dgr(6).HiLite = True
        dgr(7).name = "tot. var." : dgr(7).colWidth = 600 : dgr(7).HiLite = False
        dgr(8).name = "real var." : dgr(8).colWidth = 600 : dgr(8).HiLite = False
        dgr(9).name = "int+bin var." : dgr(9).colWidth = 600 : dgr(9).HiLite = False
        dgr(10).name = "int. var." : dgr(10).colWidth = 600 : dgr(10).HiLite = False
        dgr(11).name = "bin. var." : dgr(11).colWidth = 600 : dgr(11).HiLite = False
        dgr(12).name = "sampling" : dgr(12).colWidth = 1200 : dgr(12).HiLite = True
        dgr(13).name = "redundancy" : dgr(13).colWidth = 1200 : dgr(13).HiLite = True
        dgr(14).name = "surface" : dgr(14).colWidth = 1200 : dgr(14).HiLite = True : dgr(14).format = "0.####"

        ' setup the table and the datagrid
        conTable = New DataTable("Constriants")
        ' SetupDataGrid receives the empty table, the grid and these records.
        SetupDataGrid(conTable, fgrdConstraints, dgr)

    End Sub

    ''' <summary>
    ''' Maps the current grid row back to a Con index through column 1, so the value stays correct
    ''' after sorting; no current row clears the selection.
    ''' </summary>
    Private Sub fgrdConstraints_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrdConstraints.CurrentCellChanged
        If (fgrdConstraints.CurrentRowIndex < 0) Then
            GlobalCurrentConstraint = -1
        Else
            GlobalCurrentConstraint = CInt(fgrdConstraints.Item(fgrdConstraints.CurrentRowIndex, 1))
            UpdateCurrentLabels()
        End If
    End Sub

    Private Sub fgrdConstraints_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgrdConstraints.MouseUp
        ' Right-click opens the sampling-enclosure change, action 4.
        If Not e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        ' Assigning SelectedIndex its current value raises no SelectedIndexChanged, so when 4 is
        ' already chosen the action is called directly.
        If cboAction.SelectedIndex = 4 Then
            cmdAction_Click(cmdAction, New System.EventArgs()) 'do it
        Else
            ' The SelectedIndexChanged handler runs the action once the index changes.
            cboAction.SelectedIndex = 4 ' change convex sampling enclosure
        End If
    End Sub

End Class
