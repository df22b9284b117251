' Shows the model's variables in a sortable grid, filtered by a show-only choice and optionally
' inverted, and offers actions that change the current bounds held in the shared Varb array.
' FillGrid picks the matching variables, rebuilds the rows of varTable and binds the table to
' fgrdVariables. UpdateGrid rewrites only the bound-related columns of rows already present after
' an action. Column 1 of every row holds the variable's index, which the selection handlers read
' back into GlobalCurrentVariable; the actions and the main status bar both use that value.
' AutoSelect keeps the combo handlers quiet until Load has filled the combos.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data

Friend Class frmSortVariables
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' FillGrid fills this table position by position with thirteen values per row. The second
	''' value is the variable's index into Varb, which UpdateGrid and the selection handlers read
	''' back.
	''' </summary>
	Private varTable As DataTable
	''' <summary>
	''' Stays False while Load inserts combo items and sets their first indices. Otherwise setting
	''' cboAction to 0 during Load would already run the change-bound action.
	''' </summary>
	Private AutoSelect As Boolean = False
	''' <summary>
	''' Number of rows shown by the last FillGrid. The bound actions in cmdAction do nothing when it
	''' is 0.
	''' </summary>
	Public numVarRows As Integer
    Private Shared m_vb6FormDefInstance As frmSortVariables
    Private Shared m_InitializingDefInstance As Boolean
    Private LastRow, LastCol As Integer
    Private ColName() As String
    Private GridCol As Integer
    Private PointFileName As String
    Private PointFileNum As Integer

    ''' <summary>
    ''' Becomes the default instance when it is created through DefInstance, or when it is the
    ''' startup form's type. It then builds the grid's table and attaches itself to the main MDI
    ''' window.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any failure while looking up the entry point is ignored, and the form is simply
                ' not made the default instance.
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
        'Add any initialization after the InitializeComponent() call
        'DataBindings
        initDataGrid()
        MdiParent = frmMain.DefInstance
    End Sub

    ''' <summary>
    ''' Creates a new form when none exists or the previous one was disposed by closing, so callers
    ''' always get a live instance. The flag set around New makes the constructor store itself.
    ''' </summary>
    Public Shared Property DefInstance() As frmSortVariables
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSortVariables
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmSortVariables)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes the selected variable's name into panel 1 of the main status bar. A value of -1 means
    ''' nothing is selected.
    ''' </summary>
    Public Sub UpdateCurrentLabels()
        If GlobalCurrentVariable < 0 Then
            frmMain.DefInstance.sbStatus.Panels(1).Text = "Variable: none."
        Else
            frmMain.DefInstance.sbStatus.Panels(1).Text = "Variable: " & Varb(GlobalCurrentVariable).name
        End If
        frmMain.DefInstance.sbStatus.Refresh()
    End Sub

    Private Sub chkFreezeTitles_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If chkFreezeTitles.CheckState Then
        End If
    End Sub
	
	''' <summary>
	''' Reversing "all" would leave the grid empty, so the box is forced back to unchecked at index
	''' 0. That assignment raises this event again, which then takes the same branch and changes
	''' nothing. For any other filter the grid is filled again.
	''' </summary>
	Private Sub chkReverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkReverse.CheckStateChanged
        If cboShowOnly.SelectedIndex = 0 Then
            chkReverse.CheckState = 0
        Else
            cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
        End If
	End Sub
	
	''' <summary>
	''' Runs the action chosen in cboAction; its case numbers follow the item order inserted in
	''' Load. Branches that change CurBound call UpdateGrid afterwards, so the visible rows show the
	''' new values without changing which rows are shown.
	''' </summary>
	Private Sub cmdAction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAction.Click
		Dim j, i As Integer
		
		Select Case cboAction.SelectedIndex
			Case 0 'Bounds|Change bound on selected variable
                ' Needs at least one visible row and a selected variable. ShowDialog is modal, so
                ' UpdateGrid runs only after the dialog closes.
                If numVarRows > 0 Then
                    If GlobalCurrentVariable <> -1 Then
                        i = GlobalCurrentVariable
                        With frmChangeABound.DefInstance
                            .varbName.Text = Varb(i).name
                            .lblVariableNumber.Text = CStr(i)
                            .lblVariableType.Text = StringFromConst(Varb(i).Type)
                            .lblOrigLwrBndNum.Text = CStr(Varb(i).Bound.lwr)
                            .txtNewLwrBnd.Text = CStr(Varb(i).CurBound.lwr)
                            .txtNewUprBnd.Text = CStr(Varb(i).CurBound.upr)
                            .lblOrigUprBndNum.Text = CStr(Varb(i).Bound.upr)
                            .ShowDialog()
                        End With
                        UpdateGrid()
                    End If
                End If
			Case 1 'Bounds|Change bounds on all visible variables
                If numVarRows > 0 Then
                    frmChangeBounds.DefInstance.ShowDialog()
                    UpdateGrid()
                    Me.Activate()
                End If
			' Copies the original bounds over the current ones for every variable, not only the
			' visible ones.
			Case 2 'Bounds|Reset original bounds
                For i = 0 To stats.n_var - 1
                    Varb(i).CurBound.lwr = Varb(i).Bound.lwr
                    Varb(i).CurBound.upr = Varb(i).Bound.upr
                Next i
                UpdateGrid()
			' Cases 3 and 4 open another sort form, set its filter by index and clear its reverse
			' box. They then call its show handler directly so its list is rebuilt at once.
			Case 3 'Bounds|Sort Constraints containing selected variable
                frmSortConstraints.DefInstance.Show()
                frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 19
                frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
                frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
                frmSortConstraints.DefInstance.BringToFront()
			Case 4 'Bounds|Sort Objectives containing selected variable
                frmSortObjectives.DefInstance.Show()
                frmSortObjectives.DefInstance.cboShowOnly.SelectedIndex = 15
                frmSortObjectives.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
                frmSortObjectives.DefInstance.cmdShowOnly_Click(frmSortObjectives.DefInstance.cmdShowOnly, New System.EventArgs())
                frmSortObjectives.DefInstance.BringToFront()
			' Only tightens bounds. Example: current [0, 10] with sampled min 2 and max 12 becomes
			' [2, 10], because 12 is not below 10.
			Case 5 'Bounds|Replace Bounds with Min/Max sampled values
                For j = 0 To stats.n_var - 1
                    If Varb(j).MinSampled > Varb(j).CurBound.lwr Then
                        Varb(j).CurBound.lwr = Varb(j).MinSampled
                    End If
                    If Varb(j).MaxSampled < Varb(j).CurBound.upr Then
                        Varb(j).CurBound.upr = Varb(j).MaxSampled
                    End If
                Next j
                UpdateGrid()
			' After both tightening passes, the filter switches to "bounds reset" so only
			' variables whose current bounds now differ from the originals are listed. With
			' AutoSelect True, setting the index already fills the grid through its handler, and
			' the explicit call fills it again.
			Case 6 'Bounds|Tighten Bounds
                If stats.n_con < 1 Then
                    MsgBox("This action cannot be used: there are no constraints.", 0, "MProbe")
                Else
                    IntervalTighten()
                    CutTightenAllBounds()
                    UpdateGrid()
                    Me.cboShowOnly.SelectedIndex = 4
                    Me.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
                    cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
                    Refresh()
                    frmProgress.DefInstance.StopNow = False
                End If

			' Opens the feasibility form and tags it with the caller name "TightenBounds".
			Case 7
                If stats.n_con < 1 Then
                    MsgBox("This action cannot be used: there are no constraints.", 0, "MProbe")
                Else
                    frmFeasible.DefInstance.Show()
                    frmFeasible.DefInstance.Activate()
                    frmFeasible.DefInstance.CalledFrom = "TightenBounds"
                End If

		End Select
	End Sub
	
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro67xv.htm")
	End Sub
	
    Private Sub frmSortVariables_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro67xv.htm")
    End Sub
	
	''' <summary>
	''' Public so that cmdAction, the combo and reverse handlers, and other forms can refilter the
	''' grid.
	''' </summary>
	Public Sub cmdShowOnly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowOnly.Click
		Call FillGrid()
        Me.Refresh()
	End Sub
	
    ''' <summary>
    ''' Index 0 of cboSortOrder means ascending. The Boolean passed to SortDataGrid selects
    ''' descending order.
    ''' </summary>
    Private Sub cmdSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSort.Click
        If cboSortOrder.SelectedIndex = 0 Then
            'ascending
            SortDataGrid(fgrdVariables, False)
        Else
            'descending
            SortDataGrid(fgrdVariables, True)
        End If
    End Sub
	
    Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click

        TraceDataGrid(fgrdVariables, "Sort Variables")

    End Sub
	
	''' <summary>
	''' Each time this form is activated, the main status bar panel is rewritten with this form's
	''' selected variable.
	''' </summary>
	Private Sub frmSortVariables_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		Call UpdateCurrentLabels()
	End Sub
	
	Private Sub frmSortVariables_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
	End Sub
	
	''' <summary>
	''' The combo items must stay in this order, because cmdAction and FillGrid branch on their
	''' indices. AutoSelect is switched on last so that the first fill happens only once.
	''' </summary>
	Private Sub frmSortVariables_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.DefInstance.Icon
		
        With Me.cboSortOrder
            .Items.Add("ascending")
            .Items.Add("descending")
            .SelectedIndex = 0
        End With
        With Me.cboShowOnly
            .Items.Insert(0, "all")
            .Items.Insert(1, "type: binary")
            .Items.Insert(2, "type: general integer")
            .Items.Insert(3, "type: real")
            .Items.Insert(4, "bounds reset")
            .Items.Insert(5, "unbounded")
            .Items.Insert(6, "in selected constraint")
            .Items.Insert(7, "in selected objective")
            .Items.Insert(8, "redundant or weakly redundant")
            .SelectedIndex = 0
        End With
        With Me.cboAction
            .Items.Insert(0, "change bound on selected variable")
            .Items.Insert(1, "change bounds on visible group")
            .Items.Insert(2, "reset original bounds")
            .Items.Insert(3, "show constraints containing selected variable")
            .Items.Insert(4, "show objectives containing selected variable")
            .Items.Insert(5, "replace current bounds with max/min sampled values")
            .Items.Insert(6, "tighten current bounds on all variables")
            .Items.Insert(7, "tighten current bounds via constraint consensus method")
            .SelectedIndex = 0
        End With
		Call FillGrid()
        SetFormSize()
        AutoSelect = True
	End Sub
	''' <summary>
	''' Marks each variable in normalCon by the chosen filter, inverts the marks when reverse is
	''' checked, counts them, then rebuilds varTable in variable-index order and rebinds it. With no
	''' variables the grid is left unbound and empty, and the count label is not updated.
	''' </summary>
	Public Sub FillGrid()
		Dim normalCon() As Boolean
		Dim showNormal As Integer
		Dim tmpStr As String
		Dim aCell As DataGridCell
        Dim i, i2 As Integer
        Dim newRow As DataRow
        ' Sized from the table built by initDataGrid, and reused for every row because Rows.Add
        ' copies the values into a new row.
        Dim varTemp(varTable.Columns.Count - 1) As Object

        fgrdVariables.DataSource = Nothing

        If stats.n_var < 1 Then
            Exit Sub
        End If

        ReDim normalCon(stats.n_var - 1)

        For i = 0 To stats.n_var - 1
            normalCon(i) = False
        Next i

        ' An index outside the nine filters, such as -1, falls back to "all" and clears reverse.
        If cboShowOnly.SelectedIndex >= 0 And cboShowOnly.SelectedIndex <= 8 Then
            showNormal = cboShowOnly.SelectedIndex
        Else
            showNormal = 0
            chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        'find all variables that match 'show' criteria
        Select Case showNormal

            ' Reversing "all" would show nothing, so reverse is cleared here too.
            Case 0 'all
                chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
                For i = 0 To stats.n_var - 1
                    normalCon(i) = True
                Next i

            Case 1 'type: Binary
                For i = 0 To stats.n_var - 1
                    If Varb(i).Type = VartypeConsts.Binary Then
                        normalCon(i) = True
                    End If
                Next i

            Case 2 'type: General Integer
                For i = 0 To stats.n_var - 1
                    If Varb(i).Type = VartypeConsts.GenInt Then
                        normalCon(i) = True
                    End If
                Next i

            Case 3 'type: Real
                For i = 0 To stats.n_var - 1
                    If Varb(i).Type = VartypeConsts.Real Then
                        normalCon(i) = True
                    End If
                Next i

            ' A variable counts as reset when either current bound differs from its original one.
            Case 4 '4 = bounds reset
                For i = 0 To stats.n_var - 1
                    If Varb(i).Bound.lwr <> Varb(i).CurBound.lwr Or Varb(i).Bound.upr <> Varb(i).CurBound.upr Then
                        normalCon(i) = True
                    End If
                Next i

            Case 5 '5 = unbounded
                For i = 0 To stats.n_var - 1
                    ' A bound at or beyond ±1e10 counts as unbounded. Example: lower -1e10
                    ' qualifies; lower -1e9 with upper 5 does not.
                    If Varb(i).Bound.lwr <= -10000000000.0 Or Varb(i).Bound.upr >= 10000000000.0 Then
                        normalCon(i) = True
                    End If
                Next i

            ' Marks the variables listed in the selected constraint's VarNum. With no constraint
            ' selected nothing is marked, so the grid is empty unless reverse is checked. Case 7
            ' works the same way for the selected objective.
            Case 6 'Selected constraint
                If GlobalCurrentConstraint >= 0 Then
                    For i = 0 To Con(GlobalCurrentConstraint).NumVars - 1
                        normalCon(Con(GlobalCurrentConstraint).VarNum(i)) = True
                    Next i
                End If

            Case 7 'selected Objective
                If GlobalCurrentObjective >= 0 Then
                    For i = 0 To Obj(GlobalCurrentObjective).NumVars - 1
                        normalCon(Obj(GlobalCurrentObjective).VarNum(i)) = True
                    Next i
                End If

            Case 8
                For i = 0 To stats.n_var - 1
                    ' Matches when either the lower or the upper bound is flagged Redundant or
                    ' RedundantWeak.
                    If Varb(i).LoRedund = ObjTypeConsts.RedundantWeak Or Varb(i).UpRedund = ObjTypeConsts.RedundantWeak Or Varb(i).LoRedund = ObjTypeConsts.Redundant Or Varb(i).UpRedund = ObjTypeConsts.Redundant Then
                        normalCon(i) = True
                    End If
                Next i

        End Select

        ' Example: with 10 variables of which 3 are binary, "type: binary" reversed shows the
        ' other 7.
        If chkReverse.CheckState = System.Windows.Forms.CheckState.Checked Then
            For i = 0 To stats.n_var - 1
                If normalCon(i) Then
                    normalCon(i) = False
                Else
                    normalCon(i) = True
                End If
            Next i
        End If

        'find number of con with 'show' criteria
        numVarRows = 0
        For i = 0 To stats.n_var - 1
            If normalCon(i) Then
                numVarRows += 1
            End If
        Next i

        ' Cleared even when nothing matches, so rows from the previous filter never remain.
        varTable.Rows.Clear()
        If numVarRows > 0 Then
            For i = 0 To stats.n_var - 1
                If normalCon(i) Then
                    ' These positions must match the descriptors in initDataGrid and the indices
                    ' used in UpdateGrid: 1 is the index, 5 and 6 the current bounds, 8 the ratio,
                    ' and 9 to 12 the redundancy flags and surface values.
                    varTemp(0) = Varb(i).name
                    varTemp(1) = i
                    varTemp(2) = StringFromConst(Varb(i).Type)
                    varTemp(3) = Varb(i).NumConstraints
                    varTemp(4) = Varb(i).Bound.lwr
                    varTemp(5) = Varb(i).CurBound.lwr
                    varTemp(6) = Varb(i).CurBound.upr
                    varTemp(7) = Varb(i).Bound.upr
                    varTemp(8) = getBoundRatio(i)
                    varTemp(9) = StringFromConst(Varb(i).LoRedund)
                    varTemp(10) = Varb(i).LoSurface
                    varTemp(11) = StringFromConst(Varb(i).UpRedund)
                    varTemp(12) = Varb(i).UpSurface
                    varTable.Rows.Add(varTemp)
                End If
            Next i
            fgrdVariables.DataSource = varTable
            ' After rebinding, the selection is read from column 1 of the grid's current row, so
            ' it names a variable in a visible row.
            GlobalCurrentVariable = CInt(fgrdVariables(fgrdVariables.CurrentRowIndex, 1))
            UpdateCurrentLabels()
        Else
            ' -1 means no selection. Change-bound checks for this value before opening its dialog.
            GlobalCurrentVariable = -1
        End If

        lblNumVisible.Text = CStr(numVarRows) & " of " & CStr(stats.n_var) & " variables visible"

    End Sub

    ''' <summary>
    ''' Refreshes columns 5, 6 and 8 to 12 of the existing rows from Varb, finding each variable
    ''' through column 1. It does not refilter, so a row stays even if its variable no longer
    ''' matches. Values are written as text formatted with the same patterns as the column
    ''' descriptors.
    ''' </summary>
    Public Sub UpdateGrid()
        Dim i, l As Integer
        Dim newRow As DataRow

        ' The grid is detached while rows are edited and reattached afterwards, so it picks up the
        ' new values when rebound.
        fgrdVariables.DataSource = Nothing

        With varTable
            For i = 0 To .Rows.Count - 1
                newRow = .Rows(i)
                l = CInt(newRow(1))
                newRow(5) = VB.Format(Varb(l).CurBound.lwr, "#.######E+00")
                newRow(6) = VB.Format(Varb(l).CurBound.upr, "#.######E+00")
                newRow(8) = VB.Format(getBoundRatio(l), "#.######E+00")
                newRow(9) = StringFromConst(Varb(l).LoRedund)
                newRow(10) = VB.Format(Varb(l).LoSurface, "0.####")
                newRow(11) = StringFromConst(Varb(l).UpRedund)
                newRow(12) = VB.Format(Varb(l).UpSurface, "0.####")
            Next i
        End With
        fgrdVariables.DataSource = varTable
    End Sub

	
    ''' <summary>
    ''' Skipped while minimized, where SetFormSize would otherwise apply its minimum size and layout
    ''' to the minimized window.
    ''' </summary>
    Private Sub frmSortVariables_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		'Covers everything but bottom menu sizing
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
        Else
            SetFormSize()
        End If
	End Sub
	
	''' <summary>
	''' Current bound width divided by original width. Example: original [0, 10] and current [2, 7]
	''' give 5 / 10 = 0.5. A zero original width returns 0 instead of dividing by zero. j is only
	''' read.
	''' </summary>
	Private Function getBoundRatio(ByRef j As Integer) As Double
		'get ratio of current bounds range to original bounds rang
        If (Varb(j).Bound.upr - Varb(j).Bound.lwr) <> 0 Then
            getBoundRatio = (Varb(j).CurBound.upr - Varb(j).CurBound.lwr) / (Varb(j).Bound.upr - Varb(j).Bound.lwr)
        Else
            getBoundRatio = 0
        End If
    End Function
	
    Private Sub frmSortVariables_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Enforces a minimum size of 10175 by 5460 twips, then lays out in twips converted to pixels.
    ''' The grid spans the form width less 210 and its height less 2300. fraBottom2 sits 150 from
    ''' the right edge, and fraBottom1 fills the width to its left. Both frames sit directly below
    ''' the grid.
    ''' </summary>
    Private Sub SetFormSize()

        If VB6.PixelsToTwipsY(Me.Height) < 5460 Then
            Me.Height = VB6.TwipsToPixelsY(5460)
        End If
        If VB6.PixelsToTwipsX(Me.Width) < 10175 Then
            Me.Width = VB6.TwipsToPixelsX(10175)
        End If


        fgrdVariables.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 210)
        fraBottom2.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(fraBottom2.Width) - 150)
        fraBottom1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(fraBottom2.Width) - 150)
        fgrdVariables.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 2300)
        fraBottom1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgrdVariables.Top) + VB6.PixelsToTwipsY(fgrdVariables.Height))
        fraBottom2.Top = fraBottom1.Top

    End Sub


    ''' <summary>
    ''' Runs only after Load has finished. Choosing a filter refills the grid at once.
    ''' </summary>
    Private Sub cboShowOnly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShowOnly.SelectedIndexChanged
        If AutoSelect Then
            cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Choosing an action runs it at once. Choosing the same item again raises no event, so
    ''' cmdAction is needed to repeat it.
    ''' </summary>
    Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        If AutoSelect Then
            cmdAction_Click(cmdAction, New System.EventArgs())
        End If
    End Sub

    Private Sub cboSortOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSortOrder.SelectedIndexChanged
        If AutoSelect Then
            cmdSort_Click(cmdSort, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Appends addStr, pads it with spaces to 10 characters, then adds " | ". Longer text is kept
    ''' whole. Example: "abc" gains 7 spaces before the separator.
    ''' </summary>
    Private Sub FormatTrace(ByRef tmpStr As String, ByVal addStr As String)
        tmpStr = tmpStr & addStr
        If addStr.Length < 10 Then
            tmpStr = tmpStr & Space(10 - addStr.Length())
        End If
        tmpStr = tmpStr & " | "
    End Sub

    ''' <summary>
    ''' Row order changes with sorting and filtering, so the variable is found through column 1
    ''' rather than the row number. A negative row clears the selection without updating the status
    ''' bar.
    ''' </summary>
    Private Sub fgrdVariables_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrdVariables.CurrentCellChanged
        If fgrdVariables.CurrentRowIndex < 0 Then
            GlobalCurrentVariable = -1
        Else
            GlobalCurrentVariable = CInt(fgrdVariables(fgrdVariables.CurrentRowIndex, 1))
            UpdateCurrentLabels()
        End If
    End Sub

    Private Sub fgrdVariables_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgrdVariables.MouseUp
        'If change bound column is selected and right mouse button clicked, select first action on action combo.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Columns 5 and 6 hold the current lower and upper bounds.
            If fgrdVariables.CurrentCell.ColumnNumber = 5 Or fgrdVariables.CurrentCell.ColumnNumber = 6 Then
                If cboAction.SelectedIndex = 0 Then
                    cmdAction_Click(cmdAction, New System.EventArgs())
                Else
                    ' The SelectedIndexChanged handler runs the action once the index changes.
                    cboAction.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order of these descriptors fixes the column positions that FillGrid, UpdateGrid, the
    ''' mouse handler and the selection handler use by number. Reordering them means changing all
    ''' those indices.
    ''' </summary>
    Private Sub initDataGrid()
        Dim columnArray(12) As DataGridRecord

        'This should occur when screen is created... however since not all editors
        'allow datagrid drop from toolbox, do it here...

        'Set up array of column descriptors... variable name may be too long, so limit to 16
        'characters in width... cannot show all variable names... 
        With columnArray(0)
            .name = "name"
            .colWidth = 1200
            .HiLite = False
        End With
        With columnArray(1)
            .name = "i.d."
            .colWidth = 500
            .HiLite = False
        End With
        With columnArray(2)
            .name = "type:"
            .colWidth = 800
            .HiLite = False
        End With
        With columnArray(3)
            .name = "no. funcs"
            .colWidth = 500
            .HiLite = False
        End With
        With columnArray(4)
            .name = "orig lwr bnd"
            .colWidth = 1200
            .HiLite = False
            .format = "#.######E+00"
        End With
        With columnArray(5)
            .name = "temp lwr bnd"
            .colWidth = 1200
            .HiLite = True
            .format = "#.######E+00"
        End With
        With columnArray(6)
            .name = "temp upr bnd"
            .colWidth = 1200
            .HiLite = True
            .format = "#.######E+00"
        End With
        With columnArray(7)
            .name = "orig upr bnd"
            .colWidth = 1200
            .HiLite = False
            .format = "#.######E+00"
        End With
        With columnArray(8)
            .name = "bound ratio"
            .colWidth = 1000
            .HiLite = True
            .format = "#.######E+00"
        End With
        With columnArray(9)
            .name = "lwr bnd redund"
            .colWidth = 1200
            .HiLite = True
        End With
        With columnArray(10)
            .name = "lwr bnd surface"
            .colWidth = 1200
            .HiLite = True
            .format = "0.####"
        End With
        With columnArray(11)
            .name = "upr bnd redund"
            .colWidth = 1200
            .HiLite = True
        End With
        With columnArray(12)
            .name = "upr bnd surface"
            .colWidth = 1200
            .HiLite = True
            .format = "0.####"
        End With

        'Create a table for the variable data sa we can use SortBy function
        varTable = New DataTable("Variables")
        ' Runs from the constructor, before Load calls FillGrid, which sizes its row buffer from
        ' this table's column count.
        SetupDataGrid(varTable, fgrdVariables, columnArray)

    End Sub
End Class
