' Lists the model's objectives in a filterable, sortable grid inside the main MDI window and runs
' analysis, profiling and navigation actions on the selected one. The constructor builds the grid
' columns once through initDataGrid. FillGrid then rebuilds the rows from the global Obj array
' using the "show only" filter and the reverse check box, and UpdateGrid refreshes shape and value
' cells in place after an analysis. The selected grid row's i.d. column is copied into
' GlobalCurrentObjective, which the action combo box and other forms read. Combo-box changes
' trigger actions only after Load has finished populating the lists.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmSortObjectives

    ''' <summary>
    ''' Created once in initDataGrid and kept for the form's life; FillGrid and UpdateGrid only
    ''' clear, add or edit its rows, so the grid's column setup is never rebuilt.
    ''' </summary>
    Dim objTable As DataTable
    ''' <summary>
    ''' Stays False until the end of Load, so setting SelectedIndex while the combo boxes are filled
    ''' does not run an action such as analyzing every function.
    ''' </summary>
    Dim AutoSelect As Boolean = False

	Private LastRow, LastCol As Integer
	Private ColName() As String
	
    '   Constructor
    Public Sub New()
        ' If DefInstance is creating this form, or this form type holds the program entry point,
        ' the new instance becomes the shared default instance; the Catch ignores any reflection
        ' failure such as a missing entry point.
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
        ' Builds the grid columns before the form is shown, so FillGrid in Load can add rows with
        ' twelve values matching these columns.
        Me.initDataGrid()
        Me.MdiParent = frmMain.DefInstance
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmSortObjectives
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmSortObjectives
        Get
            ' A disposed form is replaced with a new one, so callers always get a usable instance
            ' after the window has been closed.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' Tells the constructor to register the new instance as the default instance
                ' itself.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSortObjectives()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmSortObjectives)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region 

	
	Sub UpdateCurrentLabels()
		'Displays the current objective to the status bar at the bottom of the MDI form
		
    If (GlobalCurrentObjective < 0) Then
      ' A negative GlobalCurrentObjective means no selection; otherwise it indexes Obj directly.
      frmMain.DefInstance.sbStatus.Panels(3).Text = "Objective: none."
    Else
      frmMain.DefInstance.sbStatus.Panels(3).Text = "Objective: " & Obj(GlobalCurrentObjective).name
    End If
		frmMain.DefInstance.sbStatus.Refresh()
	End Sub

  '  Update the rows of the table
  Sub UpdateGrid()

    ' The grid is unbound while rows are edited in place and rebound afterwards; FillGrid does the
    ' same.
    fgrdObjectives.DataSource = Nothing

    Dim table As DataTable = objTable

    For I As Integer = 0 To table.Rows.Count - 1

      Dim row As DataRow = table.Rows(I)
      ' Column 1 holds the objective's index into Obj, so refreshing stays correct after the rows
      ' have been sorted or filtered.
      Dim ObjNum As Integer = row.Item(1)
      row.Item(2) = StringFromConst(Obj(ObjNum).BoundType)
      row.Item(3) = StringFromConst(Obj(ObjNum).AlgShape)
      row.Item(4) = StringFromConst(Obj(ObjNum).EmpShape)
      row.Item(5) = StringFromConst(Obj(ObjNum).RegShape)
      ' Unlike FillGrid, which stores the raw number, this writes formatted text; for example,
      ' 12345.6 becomes "1.23456E+04".
      row.Item(6) = VB6.Format(Obj(ObjNum).Effectiveness, "#.#####E+00")

    Next

    fgrdObjectives.DataSource = objTable

  End Sub

  Sub FillGrid()

    ' With no objectives there is nothing to filter, and the grid and GlobalCurrentObjective are
    ' left as they are.
    If (stats.n_obj <= 0) Then
      Exit Sub
    End If
    Dim Criteria(stats.n_obj - 1) As Boolean
    Dim Condition As Integer
    For I As Integer = 0 To stats.n_obj - 1
      Criteria(I) = False
    Next

    ' Any index outside the sixteen known filters, such as -1 when nothing is selected, falls back
    ' to "all" and clears the reverse option.
    If cboShowOnly.SelectedIndex >= 0 And cboShowOnly.SelectedIndex <= 15 Then
      Condition = cboShowOnly.SelectedIndex
    Else
      Condition = 0
      ' Unchecking a box that was checked raises chkReverse_CheckStateChanged, which with a
      ' non-zero index calls cmdShowOnly_Click and so runs FillGrid again.
      chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
    End If

    ' Add all objectives that meet the specified conditions.
    Select Case (Condition)

      '    show all
      Case 0
        ' Reversing "all" would hide every row, so the reverse option is forced off for this
        ' filter.
        chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
        For I As Integer = 0 To stats.n_obj - 1
          Criteria(I) = True
        Next

        'all analyzed rows (shape is determined)
      Case 1
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).EmpShape <> 20 Then
            Criteria(I) = True
          End If
        Next

        'all rows with errors
      Case 2
        For I As Integer = 0 To stats.n_obj - 1

          If Obj(I).EmpShape = 24 Or
              Obj(I).EmpShape = 19 Or
              Obj(I).EmpShape = 25 Then
            Criteria(I) = True
          End If
        Next

        'all linear rows
      Case 3
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).AlgShape = 9 Then
            Criteria(I) = True
          End If
        Next

        'all quadratic rows
      Case 4
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).AlgShape = 12 Then
            Criteria(I) = True
          End If
        Next

        'all general nonlinear rows
      Case 5
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).AlgShape = 10 Or Obj(I).AlgShape = 11 Then
            Criteria(I) = True
          End If
        Next

        'all convex and almost convex rows
      Case 6
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).EmpShape = 15 Or Obj(I).EmpShape = 16 Then
            Criteria(I) = True
          End If
        Next

        'all concave and almost concave rows
      Case 7
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).EmpShape = 17 Or Obj(I).EmpShape = 18 Then
            Criteria(I) = True
          End If
        Next

        'all convex and concave rows
      Case 8
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).EmpShape = 23 Then
            Criteria(I) = True
          End If
        Next

        '  all rows with binary variables only
      Case 9
        For I As Integer = 0 To stats.n_obj - 1
          ' An objective with no variables at all also qualifies here, since 0 + 0 <= 0; the same
          ' holds for cases 10 and 11.
          If Obj(I).NumIntVars + Obj(I).NumRealVars <= 0 Then
            Criteria(I) = True
          End If
        Next

        '  all rows with no real variables
      Case 10
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).NumRealVars <= 0 Then
            Criteria(I) = True
          End If
        Next

        '  all rows with no binary or integer variables
      Case 11
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).NumBinVars + Obj(I).NumIntVars <= 0 Then
            Criteria(I) = True
          End If
        Next

        '  all rows with mixed variables
      Case 12
        For I As Integer = 0 To stats.n_obj - 1
          Dim varcount As Integer = Obj(I).NumBinVars + Obj(I).NumIntVars + Obj(I).NumRealVars
          ' Both tests hold only when both groups are non-empty; for example 2 real and 1 binary
          ' gives a count of 3, and 2 < 3 and 1 < 3, so it qualifies, while 3 real and none else
          ' fails because 3 < 3 is false.
          If Obj(I).NumRealVars < varcount And
          Obj(I).NumBinVars + Obj(I).NumIntVars < varcount Then
            Criteria(I) = True
          End If
        Next

        '  all rows with global optimums
      Case 13
        For I As Integer = 0 To stats.n_obj - 1
          If Obj(I).RegShape = 37 Then
            Criteria(I) = True
          End If
        Next

        'all rows to be maximized
      Case 14
        For I As Integer = 0 To stats.n_obj - 1
          If (Obj(I).BoundType) = 22 Then
            Criteria(I) = True
          End If
        Next

        'all rows containing given variable
      Case 15
        ' With no current variable the filter leaves every entry False, so no rows qualify unless
        ' the selection is reversed.
        If GlobalCurrentVariable >= 0 Then
          For I As Integer = 0 To stats.n_obj - 1
            For J As Integer = 0 To Obj(I).NumVars - 1
              If (Obj(I).VarNum(J)) = GlobalCurrentVariable Then
                Criteria(I) = True
                Exit For
              End If
            Next J
          Next
        End If

    End Select

    '    Reverse the selection
    If chkReverse.CheckState = System.Windows.Forms.CheckState.Checked Then
      ' Reversal inverts the result of whichever filter ran, so the complement of any filter can
      ' be shown.
      For I As Integer = 0 To stats.n_obj - 1
        If Criteria(I) = True Then
          Criteria(I) = False
        Else
          Criteria(I) = True
        End If
      Next
    End If

    ' Count how many qualify

    Dim numQual As Integer = 0
    For I As Integer = 0 To stats.n_obj - 1
      If Criteria(I) = True Then numQual = numQual + 1


    Next

    fgrdObjectives.DataSource = Nothing

    ' When nothing qualifies, the table is cleared and the grid stays unbound, so it shows no
    ' rows.
    If numQual > 0 Then

      ' Reused for every added row; DataRowCollection.Add copies the values into a new row, so
      ' overwriting the array on the next pass does not change earlier rows.
      Dim newrow(objTable.Columns.Count - 1) As Object
      objTable.Rows.Clear()
      'add a row for every objective meeting the conditions
      For I As Integer = 0 To stats.n_obj - 1
        If Criteria(I) Then

          newrow(0) = Obj(I).name
          ' Stores the Obj index rather than a row position; UpdateGrid, CurrentCellChanged and
          ' this method read it back from column 1.
          newrow(1) = I
          newrow(2) = StringFromConst(Obj(I).BoundType)
          newrow(3) = StringFromConst(Obj(I).AlgShape)
          newrow(4) = StringFromConst(Obj(I).EmpShape)
          newrow(5) = StringFromConst(Obj(I).RegShape)
          newrow(6) = Obj(I).Effectiveness
          newrow(7) = Obj(I).NumVars
          newrow(8) = Obj(I).NumRealVars
          newrow(9) = Obj(I).NumBinVars + Obj(I).NumIntVars
          newrow(10) = Obj(I).NumIntVars
          newrow(11) = Obj(I).NumBinVars

          objTable.Rows.Add(newrow)
        End If
      Next
      fgrdObjectives.DataSource = objTable

      If fgrdObjectives.CurrentRowIndex = -1 Then fgrdObjectives.Select(1)
      ' After rebinding, the current grid row decides the selected objective, so the status bar
      ' follows the new filter.
      GlobalCurrentObjective = CInt(fgrdObjectives(fgrdObjectives.CurrentRowIndex, 1))
      UpdateCurrentLabels()
    Else
      objTable.Rows.Clear()
      ' Clearing the selection makes the actions that need an objective show their "Please select"
      ' message.
      GlobalCurrentObjective = -1
    End If

    lblNumVisible.Text = numQual & " of " & stats.n_obj & " objectives visible"

  End Sub

  Private Sub cboAction_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboAction.KeyPress
    ' Enter runs the chosen action, and every other key is marked handled so typing cannot change
    ' the combo box.
    Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
    If KeyAscii = 13 Then
      cmdAction_Click(cmdAction, New System.EventArgs())
    Else
      KeyAscii = 0
    End If
    If KeyAscii = 0 Then
      eventArgs.Handled = True
    End If
  End Sub

  Private Sub chkReverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkReverse.CheckStateChanged

    ' Filter 0 never allows reversal, so the box is reset instead of refiltering; otherwise any
    ' change to the box refilters at once.
    If (cboShowOnly.SelectedIndex = 0) Then
      'in case this is called by other code
      chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
    Else
      cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
    End If

  End Sub

  Private Sub cmdAction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAction.Click

    Dim I As Integer

    If cboAction.SelectedIndex = 0 Then
      ' Resets three settings on every constraint (Con) before analyzing all functions; UpdateGrid
      ' then refreshes the shown rows without refiltering them.
      For I = 0 To stats.n_con - 1
        Con(I).Sampling = 42
        Con(I).Redundancy = 50
        Con(I).Surface = 0.0
      Next
      AnalyzeAll()
      UpdateGrid()
    ElseIf cboAction.SelectedIndex = 1 Then

      If GlobalCurrentObjective < 0 Then
        MsgBox("Please select an objective and try this option again")
      Else
        ' The value 0 is passed here and is also stored in CurFuncType by the profile action.
        Dim type As Short = 0
        AnalyzeSelectedFunction(type)
        UpdateGrid()
        frmHistogramChoice.DefInstance.lblConOrObj.Text = "Objective:"
        frmHistogramChoice.DefInstance.lblFunctionName.Text = Obj(GlobalCurrentObjective).name
        frmHistogramChoice.DefInstance.lblNumMathErrors.Text = GetMathErrors()
        frmHistogramChoice.DefInstance.lblLineErrors.Text = GetLineErrors()
        frmHistogramChoice.DefInstance.Enabled = True
        frmHistogramChoice.DefInstance.Show()
        frmHistogramChoice.DefInstance.BringToFront()
      End If
    ElseIf cboAction.SelectedIndex = 2 Then

      ' The profile form reads the current function from the CurFuncNum and CurFuncType globals
      ' rather than from parameters, so they are set before it is shown.
      CurFuncNum = GlobalCurrentObjective
      CurFuncType = 0
      If CurFuncNum < 0 Then
        MsgBox("Please select an objective and try this option again")
      Else
        frmProfile.DefInstance.Show()
        CenterForm()
        frmProfile.DefInstance.Activate()
      End If

    ElseIf cboAction.SelectedIndex = 3 Then
      If (GlobalCurrentObjective < 0) Then
        MsgBox("Please select an objective and try this option again")
      Else
      frmSortVariables.DefInstance.Show()
      ' Selects the variable filter at index 7 on the variables form and applies it directly, so
      ' that form refilters right away.
      frmSortVariables.DefInstance.cboShowOnly.SelectedIndex = 7
      frmSortVariables.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
      frmSortVariables.DefInstance.cmdShowOnly_Click(frmSortVariables.DefInstance.cmdShowOnly, New System.EventArgs())
      frmSortVariables.DefInstance.BringToFront()
      End If
    ElseIf cboAction.SelectedIndex = 4 Then
      If (GlobalCurrentObjective < 0) Then
        MsgBox("Please select an objective and try this option again")
      Else
        frmPointsWorkshop.DefInstance.Show()
      ' The combo box is disabled while its index is set and then its handler is called directly,
      ' so the points form loads the selected entry once, on an explicit call.
      frmPointsWorkshop.DefInstance.cboTitle.Enabled = False
      frmPointsWorkshop.DefInstance.cboTitle.SelectedIndex = 9
      frmPointsWorkshop.DefInstance.cboTitle.Enabled = True
      frmPointsWorkshop.DefInstance.cboTitle_SelectedIndexChanged(frmPointsWorkshop.DefInstance.cboTitle, New System.EventArgs())
        frmPointsWorkshop.DefInstance.BringToFront()
      End If
    ElseIf cboAction.SelectedIndex = 5 Then
      If (GlobalCurrentObjective < 0) Then
        MsgBox("Please select an objective and try this option again")
      Else
        ' Toggles BoundType between the codes 22 and 21; any other value becomes 22.
        If Obj(GlobalCurrentObjective).BoundType = 22 Then
          Obj(GlobalCurrentObjective).BoundType = 21

        Else
          Obj(GlobalCurrentObjective).BoundType = 22

        End If

        ' Stored best points for this objective are marked invalid with an explanation, since the
        ' sense they were found under has changed.
        If PointsFoundBefore Then
          If WPointsArrayElementExists(WPointsBestFound, GlobalCurrentObjective) Then
            If WPointsBestFound(GlobalCurrentObjective).Valid = True Then
              WPointsBestFound(GlobalCurrentObjective).Valid = False
              WPointsBestFound(GlobalCurrentObjective).description = "The sense of this objective has been changed since this point was found, so it has been invalidated."
            End If
          End If
          If WPointsArrayElementExists(WPointsBestFoundFeas, GlobalCurrentObjective) Then
            If WPointsBestFoundFeas(GlobalCurrentObjective).Valid = True Then
              WPointsBestFoundFeas(GlobalCurrentObjective).Valid = False
              WPointsBestFoundFeas(GlobalCurrentObjective).description = "The sense of this objective has been changed since this point was found, so it has been invalidated."
            End If
          End If
        End If

        ' Refills the grid so the sense column and the "maximize" filter show the new value.
        FillGrid()
      End If

    ElseIf cboAction.SelectedIndex = 6 Then
      ' Form.Show is modeless, so FillGrid below runs at once and does not reflect changes made
      ' later in that window.
      frmSetObjectiveSense.DefInstance.Show()
      frmSetObjectiveSense.DefInstance.Activate()
      FillGrid()

    ElseIf cboAction.SelectedIndex = 7 Then
      If GlobalCurrentObjective < 0 Then
        MsgBox("Please select an objective and try this option again")
      Else
        ' Item 7 is added to cboAction only when ModLang is 4 (see Load), so in practice only that
        ' case is reached from the list.
        Select Case ModLang
          Case 1
            MsgBox("not implemented for AMPL yet")
          Case 2
            MsgBox("not implemented for GAMS yet")
          Case 3
            MsgBox("not implemented for AMPL yet")
          Case 4
            Dim doisinglepart As Boolean = False
            MPSModel.ViewNonBindingRow(GlobalCurrentObjective, doisinglepart)
        End Select
      End If
    End If

  End Sub

  Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
    Me.Close()
  End Sub

  Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
    Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro8rw0.htm")
  End Sub
  Private Sub frmSortObjectives_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
    Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro8rw0.htm")
  End Sub
  ''' <summary>
  ''' Public, because chkReverse_CheckStateChanged and the combo box handler call it as well as the
  ''' button.
  ''' </summary>
  Sub cmdShowOnly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowOnly.Click
    'applies the Show only> cboShowOnly criteria to the table
    FillGrid()
    Me.Refresh()
  End Sub
  Private Sub cmdSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSort.Click
    ' True is passed only when index 1, "descending", is chosen.
    If cboSortType.SelectedIndex = 0 Then
      DataGridCommon.SortDataGrid(fgrdObjectives, False)
    Else
      DataGridCommon.SortDataGrid(fgrdObjectives, True)
    End If
  End Sub

  Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click
    DataGridCommon.TraceDataGrid(fgrdObjectives, "Sort Objectives")
  End Sub

  Private Sub frmSortObjectives_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
    UpdateCurrentLabels()

  End Sub

  Private Sub frmSortObjectives_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Me.Icon = frmMain.DefInstance.Icon
    '   Initialize the combo box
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
      .Items.Insert(13, "optimum effect: global optimum possible")
      .Items.Insert(14, "sense: maximize")
      .Items.Insert(15, "containing selected variable")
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
      .Items.Insert(1, "analyze selected objective within temp variable bounds")
      .Items.Insert(2, "profile selected objective within temp variable bounds")
      .Items.Insert(3, "show variables in selected objective")
      .Items.Insert(4, "show best sample point for selected objective")
      .Items.Insert(5, "switch sense of selected objective")
      .Items.Insert(6, "open the objective sense-setting window")
      ' The equation viewer item exists only for ModLang 4, matching the only case in
      ' cmdAction_Click that performs it.
      If ModLang = 4 Then .Items.Insert(7, "show objective equations")
      .SelectedIndex = 0
    End With

    ' Runs while AutoSelect is still False, so this first fill is the only grid update during
    ' Load.
    FillGrid()

    SetFormSize()
    ' From now on, changing any of the three combo boxes runs its action immediately.
    AutoSelect = True

  End Sub


  Private Sub frmSortObjectives_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
    ' Skipped while minimized, so the minimum-size rule is not applied to the minimized window.
    If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub

    SetFormSize()

  End Sub

  Private Sub frmSortObjectives_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Enter
    ' Activating on Enter raises Activated, which refreshes the status bar label for this form.
    Me.Activate()

  End Sub


  Private Sub SetFormSize()

    ' Sizes are worked out in twips: the form is kept at least 5475 by 11075 twips, then the grid
    ' and the two bottom frames are fitted to it.
    If VB6.PixelsToTwipsY(Height) < 5475 Then Height = VB6.TwipsToPixelsY(5475)
    If VB6.PixelsToTwipsX(Width) < 11075 Then Width = VB6.TwipsToPixelsX(11075)

    fgrdObjectives.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Width) - 210)
    ' fraBottom2 is kept 150 twips from the right edge and fraBottom1 fills the width to its left;
    ' for example, a 12000-twip form with a 3000-twip fraBottom2 puts fraBottom2 at left 8850 and
    ' makes fraBottom1 8850 wide.
    fraBottom2.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Width) - VB6.PixelsToTwipsX(fraBottom2.Width) - 150)
    fraBottom1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Width) - VB6.PixelsToTwipsX(fraBottom2.Width) - 150)

    ' The grid leaves 2350 twips of height for the frames placed directly below it.
    fgrdObjectives.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Height) - 2350)
    fraBottom1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fgrdObjectives.Top) + VB6.PixelsToTwipsY(fgrdObjectives.Height))
    fraBottom2.Top = fraBottom1.Top

  End Sub

  Private Sub cboAction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAction.SelectedIndexChanged
    If AutoSelect = True Then
      cmdAction_Click(cmdAction, New System.EventArgs())
    End If
  End Sub

  Private Sub cboShowOnly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboShowOnly.SelectedIndexChanged
    If AutoSelect = True Then
      cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
    End If
  End Sub

  Private Sub cboSortType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboSortType.SelectedValueChanged
    If AutoSelect = True Then
      cmdSort_Click(cmdSort, New System.EventArgs())
    End If
  End Sub


  Private Sub initDataGrid()
    'create the columns 
    Dim columns(11) As DataGridRecord

    ' The order of these columns must match the value positions that FillGrid writes and
    ' UpdateGrid edits by index.
    columns(0).name = "name"
    columns(0).colWidth = 1200
    columns(0).HiLite = False

    columns(1).name = "i.d."
    columns(1).colWidth = 500
    columns(1).HiLite = False

    columns(2).name = "sense"
    columns(2).colWidth = 1200
    columns(2).HiLite = False

    columns(3).name = "alg. shape"
    columns(3).colWidth = 1200
    columns(3).HiLite = False

    columns(4).name = "emp. shape"
    columns(4).colWidth = 1200
    ' Only columns 4 to 6 are set with HiLite True.
    columns(4).HiLite = True

    columns(5).name = "opt. effect"
    columns(5).colWidth = 1200
    columns(5).HiLite = True

    columns(6).name = "best value"
    columns(6).colWidth = 1200
    columns(6).HiLite = True

    columns(7).name = "tot. var."
    columns(7).colWidth = 600
    columns(7).HiLite = False

    columns(8).name = "real var."
    columns(8).colWidth = 600
    columns(8).HiLite = False

    columns(9).name = "int+bin var."
    columns(9).colWidth = 600
    columns(9).HiLite = False

    columns(10).name = "int. var."
    columns(10).colWidth = 600
    columns(10).HiLite = False

    columns(11).name = "bin. var."
    columns(11).colWidth = 600
    columns(11).HiLite = False

    objTable = New DataTable("Objectives")

    'setup the data grid

    DataGridCommon.SetupDataGrid(objTable, fgrdObjectives, columns)


  End Sub

  ' Handles when the current cell changes
  Private Sub fgrdObjectives_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrdObjectives.CurrentCellChanged

    If fgrdObjectives.CurrentRowIndex < 0 Then
      GlobalCurrentObjective = -1
    Else
      ' Reads the i.d. column, so the selection maps to the right Obj entry whatever the row order
      ' after sorting.
      GlobalCurrentObjective = CInt(fgrdObjectives.Item(fgrdObjectives.CurrentRowIndex, 1))
      UpdateCurrentLabels()
    End If
  End Sub

End Class
