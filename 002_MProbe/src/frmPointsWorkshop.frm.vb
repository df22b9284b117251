' Shows one optimisation point at a time, picked from a fixed source list (bound points,
' temp-bound points, profiler points, the point closest to feasibility, best-found points,
' user-defined points), in a grid with bound positions and gradients, and runs actions on it. All
' handlers work on the shared CurWPoint, whose source is tracked by CurWPointArray (0 general
' list, 1 best found, 2 best found feasible, 3 user-defined) and CurWPointArrayElement. A
' selection loads CurWPoint, then UpdateGrid recomputes and displays its data and writes it back
' to its source slot. Whenever coordinates change, the SINFNINFValid, FuncErrListsValid and
' GradientValid flags must be cleared so the cached results are recomputed rather than shown
' stale.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPointsWorkshop
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Lazily creates the single shared form, and creates a new one once the cached form has been
    ''' disposed. m_InitializingDefInstance is True only while the constructor runs.
    ''' </summary>
    Public Shared Property DefInstance() As frmPointsWorkshop
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmPointsWorkshop()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmPointsWorkshop)
            ' Assigning Nothing makes the next Get build a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' For a valid point, first recomputes the feasibility data, then shows the objective value,
    ''' the grid, the point counts and the comparison report. It ends with UpdateOriginalPoint so
    ''' that whatever was computed here is stored back in the array the point came from. For an
    ''' invalid point it blanks the value labels and hides the grid, showing the description text in
    ''' its place.
    ''' </summary>
    Private Sub UpdateGrid()
        If CurWPoint.Valid Then
            Show_SINFNINF_ConDists_and_FuncErrLists()
            ShowObjectiveValue()
            ShowPoint()
            fgrdPoint.Visible = True
            ShowNumPoints()
            ResetComparisonCounts()
            CompareToOtherPts(CurWPoint)
            ComparisonReport_SinglePoint()
            UpdateOriginalPoint(CurWPoint)
        Else
            lblSelObjVal.Text = ""
            lblFuncEvalErrsCons.Text = ""
            lblFuncEvalErrsObjs.Text = ""
            lblNINF.Text = ""
            lblSINF.Text = ""
            ' Status bar panel 4 carries the current point's name.
            frmMain.DefInstance.sbStatus.Panels.Item(4).Text = "Point: " & CurWPoint.name
            cboConstraintsDistances.Items.Clear()
            txtPointDescription.Text = CurWPoint.description
            ' For an invalid closest-to-feasibility point, MakeGeneralPoint fills this description
            ' with a hint to run random sampling first.
            lblPointNotYetDefined.Text = CurWPoint.description
            fgrdPoint.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the chosen action as if the Action button were clicked. Every other key is
    ''' swallowed, so the list cannot be typed into and changes only by selection.
    ''' </summary>
    Private Sub cboPointAction_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboPointAction.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        If KeyAscii = 13 Then
            cmdAction_Click(cmdAction, New System.EventArgs())
        Else
            ' A zero key code marks the event handled below, which discards the keystroke.
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Also called directly after a deletion to reload the current entry. Changes made while the
    ''' combo is disabled do nothing.
    ''' </summary>
    Public Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        If cboTitle.Enabled Then
            GetCurWPoint()
            UpdateGrid()
        End If
    End Sub

    ''' <summary>
    ''' Swallows every key, so the title list can only be changed by picking an entry.
    ''' </summary>
    Private Sub cboTitle_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTitle.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = 0
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A SelectedIndex of -1, for example while the list is being cleared or refilled, is ignored.
    ''' Setting array 3 and the index here is what lets UpdateOriginalPoint write the point back to
    ''' the right WPointsUserDefined slot.
    ''' </summary>
    Private Sub cboTitleSub_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitleSub.SelectedIndexChanged
        If cboTitleSub.SelectedIndex >= 0 Then
            CurWPoint = WPointsUserDefined(cboTitleSub.SelectedIndex)
            CurWPointArray = 3
            CurWPointArrayElement = cboTitleSub.SelectedIndex
            UpdateGrid()
        End If
    End Sub

    Private Sub cboTitleSub_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTitleSub.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = 0
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Both bound checkboxes share one handler, which sets the widths of both column groups from
    ''' the two check states.
    ''' </summary>
    Private Sub chkShowOrigBndInfo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowOrigBndInfo.CheckStateChanged
        ShowOrHideBndInfo()
    End Sub

    Private Sub chkShowTempBndInfo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowTempBndInfo.CheckStateChanged
        ShowOrHideBndInfo()
    End Sub

    ''' <summary>
    ''' After RemovePoint, the title handler reloads whichever point is now current. The rest puts
    ''' the form back into the info-mode layout: selectors and info frame shown, edit frame hidden,
    ''' Trace re-enabled and the default caption restored.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        RemovePoint()
        cboTitle_SelectedIndexChanged(cboTitle, New System.EventArgs())
        lblPointTitle.Visible = True
        cboTitle.Visible = True
        cboTitleSub.Visible = True
        lblDescription.Visible = True
        txtPointDescription.Visible = True
        fraPointModeInfo.Visible = True
        fraPointModeEdit.Visible = False
        cmdTrace.Enabled = True
        Me.Text = "Points Workshop"
    End Sub

    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        ExitEditMode()
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        EnterEditMode()
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Searches column 0 of whichever grid is on show for an exact, case-sensitive match, then
    ''' moves the current cell to that row and gives the grid focus. DataGridCell is a structure, so
    ''' the local cell needs no New.
    ''' </summary>
    Private Sub cmdFindVar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFindVar.Click
        Dim cell As DataGridCell
        Dim VarName As String
        Dim strtemp As String
        Dim CurRow As Integer

        strtemp = InputBox("Enter the case-sensitive full name of the variable you are looking for:", "Variable Search", "")
        ' InputBox returns an empty string both on Cancel and on empty input, so either case does
        ' nothing.
        If strtemp <> "" Then
            VarName = strtemp
            For CurRow = 0 To pntTable.Rows.Count - 1
                If fraPointModeInfo.Visible Then
                    If fgrdPoint.Item(CurRow, 0) = VarName Then
                        cell.ColumnNumber = 1
                        cell.RowNumber = CurRow
                        fgrdPoint.CurrentCell = cell
                        fgrdPoint.Focus()
                        SendKeys.Send("{LEFT}")
                        Exit For
                    End If
                ElseIf fraPointModeEdit.Visible Then
                    If fgrdEditPoint(CurRow, 0) = VarName Then
                        cell.ColumnNumber = 0
                        cell.RowNumber = CurRow
                        fgrdEditPoint.CurrentCell = cell
                        fgrdEditPoint.Focus()
                        SendKeys.Send("{LEFT}")
                        Exit For
                    End If
                End If
            Next CurRow
            ' CurRow passes the last index only when the loop finished without Exit For. For
            ' example, with 5 rows the loop ends at CurRow = 5, which is greater than 4, so the
            ' message appears.
            If CurRow > pntTable.Rows.Count - 1 Then MsgBox("Variable not found among those currently displayed.")
        End If
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ' The Help button and F1 (below) open the same topic from the main form's help namespace.
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro4w6h.htm")
    End Sub
    Private Sub frmPointsWorkshop_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro4w6h.htm")
    End Sub

    ''' <summary>
    ''' Dispatches on the index of cboPointAction. These indices must match the order in which
    ''' frmPointsWorkshop_Load inserts the action texts.
    ''' </summary>
    Private Sub cmdAction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAction.Click
        Dim InPoint As WPoint
        Dim ActionSuccessful As Short

        Select Case cboPointAction.SelectedIndex
            Case 0  'sample points
                RandomWPointSampling()
            Case 1  'remake points
                frmPointXPercentBox.DefInstance.ShowDialog()
                ' The dialog may move the temp bounds, so the grid is redrawn to refresh the
                ' temp-bound columns.
                ShowPoint()
            Case 2 'look at objective flatness
                LookAtFlatness()
            Case 3 'add to user-defined points list
                AddToUserDefdPtsList()
            Case 4 'read point from file
                ' A positive return from ReadWPointFromFile (the number of points in the file)
                ' means the read succeeded. InPoint is only stored in that case.
                ActionSuccessful = ReadWPointFromFile(InPoint)
                If ActionSuccessful > 0 Then
                    NumUserDefinedPts = GetNumUserDefinedPts()
                    ' ReDim Preserve keeps the existing points and makes NumUserDefinedPts the new
                    ' upper bound. If the count matches the stored points, say 3 at indices 0 to
                    ' 2, the new point lands at index 3.
                    ReDim Preserve WPointsUserDefined(NumUserDefinedPts)
                    If InPoint.name = vbNullString Then
                        InPoint.name = "user-defined point number " & NumUserDefinedPts
                    End If
                    WPointsUserDefined(NumUserDefinedPts) = InPoint
                    ' Selecting entry 11 fires cboTitle_SelectedIndexChanged, which loads the
                    ' user-defined list. If 11 is already selected no event fires, so the sub-list
                    ' is refilled directly.
                    If cboTitle.SelectedIndex <> 11 Then
                        cboTitle.SelectedIndex = 11
                    Else
                        FillcboTitleSub()
                    End If
                    CurWPointArray = 3
                    ' Refilling the list ran ShowNumPoints, which recounted NumUserDefinedPts, so
                    ' the new point is number NumUserDefinedPts - 1.
                    CurWPointArrayElement = NumUserDefinedPts - 1
                    ' This fires cboTitleSub_SelectedIndexChanged, which makes the new point
                    ' current and redraws the grid. In the example, the recount gives 4, so index
                    ' 3 is selected.
                    cboTitleSub.SelectedIndex = NumUserDefinedPts - 1
                End If
            Case 5 'write point to file
                WritePointToFile(CurWPoint.Coordinates, CurWPoint.name, CurWPoint.description)
            Case 6  ' new point
                MakeNewPoint()
            Case 7  ' delete point
                RemovePoint()

            Case 8
                ' With no constraints there is nothing to search for, so only a message is shown.
                If stats.n_con < 1 Then 'there are no constraints
                    MsgBox("There are no constraints, so all points are feasible", MsgBoxStyle.ApplicationModal, "MProbe")
                Else
                    If stats.n_obj > 0 Then 'there's an obj.
                        'there's a feasible point already
                        If WPointsBestFoundFeas(0).Valid Then
                            If MsgBox("A feasible point has already been found." & Chr(13) & Chr(10) & "Do you still wish" _
                                            & " to look for a near-feasible point?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                ' Exit Select skips GetNearFeasPt when the user declines.
                                Exit Select
                            End If
                        End If
                    End If
                    GetNearFeasPt()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Filter 1 needs a selected objective and filter 2 a selected constraint. If the needed
    ''' selection is missing, the filter falls back to 0 ("all") and the handler calls itself once.
    ''' Filter 0 always passes, so this recursion ends. In info mode the grid is redrawn only for a
    ''' valid point.
    ''' </summary>
    Private Sub cmdShowOnly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowOnly.Click
        If fraPointModeInfo.Visible Then
            If CurWPoint.Valid Then
                If cboShowOnly.SelectedIndex = 0 Or (cboShowOnly.SelectedIndex = 1 And GlobalCurrentObjective >= 0) _
                            Or (cboShowOnly.SelectedIndex = 2 And GlobalCurrentConstraint >= 0) Then
                    ShowPoint()
                Else 'changed to show 'selected objective' , but no objective selected, go back to 'all' case
                    cboShowOnly.SelectedIndex = 0
                    cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
                End If
            End If
        Else
            If cboShowOnly.SelectedIndex = 0 Or (cboShowOnly.SelectedIndex = 1 And GlobalCurrentObjective >= 0) _
                        Or (cboShowOnly.SelectedIndex = 2 And GlobalCurrentConstraint >= 0) Then
                ShowEditPoint()
            Else 'changed to show 'selected objective' , but no objective selected, go back to 'all' case
                cboShowOnly.SelectedIndex = 0
                cmdShowOnly_Click(cmdShowOnly, New System.EventArgs())
            End If
        End If

    End Sub

    Private Sub cmdSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSort.Click
        If cboSortType.SelectedIndex = 0 Then
            ' Sort type index 0 passes False to SortDataGrid, any other index passes True. The
            ' edit grid below uses the same rule.
            DataGridCommon.SortDataGrid(fgrdPoint, False)
        Else
            DataGridCommon.SortDataGrid(fgrdPoint, True)
        End If
    End Sub

    Private Sub cmdSortEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSortEdit.Click
        If cboSortTypeEdit.SelectedIndex = 0 Then
            DataGridCommon.SortDataGrid(fgrdEditPoint, False)
        Else
            DataGridCommon.SortDataGrid(fgrdEditPoint, True)
        End If
    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
        ' Edits clone the Coordinates array before writing (see fgrdEditPoint_CurrentCellChanged),
        ' so SavedCurWPoint still holds the values it had when it was saved.
        CurWPoint = SavedCurWPoint
        ShowEditPoint()
    End Sub

    Private Sub cmdUpdateInfoFrame_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdateInfoFrame.Click
        ' Clearing both flags forces the full-recompute branch in
        ' Show_SINFNINF_ConDists_and_FuncErrLists instead of reusing cached results.
        CurWPoint.SINFNINFValid = False
        CurWPoint.FuncErrListsValid = False
        Show_SINFNINF_ConDists_and_FuncErrLists()
        ShowFuncEvalErrs()
        ShowObjectiveValue()
        ResetComparisonCounts()
        CompareToOtherPts(CurWPoint)
        ComparisonReport_SinglePoint()
    End Sub
    ''' <summary>
    ''' SetMode(1) shows the constraint error list and SetMode(0) (below) the objective one. Nothing
    ''' opens until the error lists have been computed for this point.
    ''' </summary>
    Private Sub cmdViewFuncEvalErrsCons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewFuncEvalErrsCons.Click
        If CurWPoint.FuncErrListsValid Then
            frmPointFuncEvalErrs.DefInstance.SetMode(1)
            frmPointFuncEvalErrs.DefInstance.ShowDialog()
        End If
    End Sub

    Private Sub cmdViewFuncEvalErrsObjs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewFuncEvalErrsObjs.Click
        If CurWPoint.FuncErrListsValid Then
            frmPointFuncEvalErrs.DefInstance.SetMode(0)
            frmPointFuncEvalErrs.DefInstance.ShowDialog()
        End If
    End Sub

    Private Sub cmdWritePointToFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWritePointToFile.Click
        WritePointToFile(CurWPoint.Coordinates, CurWPoint.name, CurWPoint.description)
    End Sub

    ''' <summary>
    ''' In edit mode the values read from a file replace those of the point being edited.
    ''' </summary>
    Private Sub cmdReadPtFromFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadPtFromFile.Click
        Dim InPoint As WPoint
        If ReadWPointFromFile(InPoint) > 0 Then
            ' Only the coordinates are taken from the file, so the edited point keeps its name and
            ' description. The cleared flags make every derived value recompute.
            CurWPoint.Coordinates = InPoint.Coordinates
            CurWPoint.SINFNINFValid = False
            CurWPoint.FuncErrListsValid = False
            CurWPoint.GradientValid = False
            ShowEditPoint()
        End If
    End Sub

    ''' <summary>
    ''' Traces the current point: its name, description, SINF/NINF and objective value as shown,
    ''' then each variable's value and its positions within the temp and the original bounds.
    ''' </summary>
    Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click
        Dim j As Integer
        ' Nothing is written for an invalid point or when PreTraceChecksOK refuses.
        If Not CurWPoint.Valid OrElse Not PreTraceChecksOK() Then Exit Sub
        TraceLine()
        TraceString("|     Point: " & CurWPoint.name)
        TraceString("|     " & CurWPoint.description)
        ' SINF, NINF and objective value are copied from the labels, so they read exactly as the
        ' form displays them.
        TraceString("|     SINF: " & lblSINF.Text & "   NINF: " & lblNINF.Text & "   Sel. obj. value: " & lblSelObjVal.Text)
        TraceString("|")
        ' The widths 21, 26 and 18 passed to GetTraceString give the header and each variable row
        ' matching fixed-width columns.
        TraceString("|     " & GetTraceString("variable", 21) & GetTraceString("value", 26) & GetTraceString("tmp bnd position", 18) & "org bnd position")
        For j = 0 To stats.n_var - 1
            TraceString("|     " & GetTraceString(Varb(j).name, 21) & GetTraceString(CStr(CurWPoint.Coordinates(j)), 26) _
                        & GetTraceString(getTmpBndPositionString(j), 18) & getOrgBndPositionString(j))
        Next j
        TraceLine()
    End Sub

    ''' <summary>
    ''' The grid commits an edited value when the current cell moves. A value in column 3 of
    ''' lastRow that differs from lastValue goes into the point, for the variable numbered in
    ''' column 1, on a copy of the coordinates so that the saved point (Undo) and the point's
    ''' source keep theirs. A value that is not a number is refused and lastValue put back. The new
    ''' cell's row and value become lastRow and lastValue.
    ''' </summary>
    Private Sub fgrdEditPoint_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrdEditPoint.CurrentCellChanged
        ' The guard also leaves lastRow and lastValue unchanged, so a stale lastRow past the
        ' view's row count is never read.
        If fgrdEditPoint.DataSource Is Nothing OrElse lastRow >= EdPntTable.DefaultView.Count Then Exit Sub
        If Not IsNumeric(fgrdEditPoint.Item(lastRow, 3)) Then
            MsgBox("Input must be numeric!", vbExclamation, "MProbe: Edit Point")
            fgrdEditPoint.Item(lastRow, 3) = lastValue
            fgrdEditPoint.Refresh()
        ElseIf CDbl(fgrdEditPoint.Item(lastRow, 3)) <> lastValue Then
            CurWPoint.Coordinates = CType(CurWPoint.Coordinates.Clone(), Double())
            CurWPoint.Coordinates(CInt(fgrdEditPoint.Item(lastRow, 1))) = CDbl(fgrdEditPoint.Item(lastRow, 3))
            ' The cached SINF/NINF, error lists and gradient belong to the old coordinates, so all
            ' three are marked for recomputation.
            CurWPoint.SINFNINFValid = False
            CurWPoint.FuncErrListsValid = False
            CurWPoint.GradientValid = False
        End If
        ' The newly entered cell becomes the baseline for the next comparison.
        lastRow = fgrdEditPoint.CurrentCell.RowNumber
        lastValue = CDbl(fgrdEditPoint.Item(lastRow, 3))
    End Sub

    Private Sub frmPointsWorkshop_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Clearing GradientValid makes ShowPoint recompute the objective gradient each time the
        ' form is activated, so a gradient for an earlier objective selection is not reused.
        CurWPoint.GradientValid = False
        GetCurWPoint()
        UpdateGrid()
    End Sub

    ''' <summary>
    ''' The common buttons overlap both mode frames and stay on top of the one shown. Under Mono a
    ''' frame shown later is stacked above them, and BringToFront moves only a control that is
    ''' not first already.
    ''' </summary>
    Private Sub fraPointMode_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPointModeInfo.VisibleChanged, fraPointModeEdit.VisibleChanged, MyBase.Activated
        ' Sending the frame to the back first guarantees that the following BringToFront actually
        ' moves it.
        fraCommon.SendToBack()
        fraCommon.BringToFront()
    End Sub

    Private Sub frmPointsWorkshop_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.DefInstance.Icon

        'this makes the titles line up
        fraPointModeInfo.Top = fraPointModeEdit.Top

        ' The index of each action text is the Case number handled in cmdAction_Click.
        With cboPointAction
            .Items.Insert(0, "do random sampling to look for points of interest")
            .Items.Insert(1, "reset temp bnds to x% around this point")
            .Items.Insert(2, "look at objective flatness in surrounding space")
            .Items.Insert(3, "add to user-defined points list")
            .Items.Insert(4, "read point from file")
            .Items.Insert(5, "write point to file")
            .Items.Insert(6, "make a new point")
            .Items.Insert(7, "remove this point")
            .Items.Insert(8, "get a near-feasible point")
            .SelectedIndex = 0
        End With

        ' The index of each title is used elsewhere: 0 to 8 go to MakeGeneralPoint, 8 also to
        ' UpdateOriginalPoint, 9 and 10 pair with arrays 1 and 2, and 11 with the user-defined
        ' list.
        With cboTitle
            .Items.Insert(0, "pt at variable bounds:  lower")
            .Items.Insert(1, "pt at variable bounds:  middle")
            .Items.Insert(2, "pt at variable bounds:  upper")
            .Items.Insert(3, "pt at variable temp bounds:  lower")
            .Items.Insert(4, "pt at variable temp bounds:  middle")
            .Items.Insert(5, "pt at variable temp bounds:  upper")
            .Items.Insert(6, "profiler:  pt A")
            .Items.Insert(7, "profiler:  pt B")
            .Items.Insert(8, "pt closest to feasibility")
            .Items.Insert(9, "best found pt for current objective")
            .Items.Insert(10, "best found feas pt for current objective")
            .Items.Insert(11, "user-defined points...")
            .Items.Insert(12, "make new user-defined point")
        End With

        With cboShowOnly
            .Items.Insert(0, "all")
            .Items.Insert(1, "in selected objective")
            .Items.Insert(2, "in selected constraint")
            .SelectedIndex = 0
        End With

        cboSortType.SelectedIndex = 0
        cboSortTypeEdit.SelectedIndex = 0

        ' With no current point, the lower-bounds point is shown. Otherwise the remembered source
        ' is mapped back to its title: array 0 to its own index, 1 to 9, 2 to 10, 3 to 11 plus the
        ' sub-list index, and anything else to 0. Each assignment fires the matching
        ' SelectedIndexChanged handler.
        If GlobalCurrentPoint = "" Then
            CurWPointArray = 0
            CurWPointArrayElement = 0
            cboTitle.SelectedIndex = 0
        Else
            If CurWPointArray = 0 Then
                cboTitle.SelectedIndex = CurWPointArrayElement
            ElseIf CurWPointArray = 1 Then
                cboTitle.SelectedIndex = 9
            ElseIf CurWPointArray = 2 Then
                cboTitle.SelectedIndex = 10
            ElseIf CurWPointArray = 3 Then
                cboTitle.SelectedIndex = 11
                cboTitleSub.SelectedIndex = CurWPointArrayElement
            Else
                cboTitle.SelectedIndex = 0
            End If
        End If

        AutoSelect = True
    End Sub

    ''' <summary>
    ''' Fills pntTable with one row per shown variable: name, variable number, type, value, temp
    ''' lower bound, temp position, temp upper bound, original lower bound, original position,
    ''' original upper bound, objective gradient and constraint gradient. ShowOrHideBndInfo relies
    ''' on this column order.
    ''' </summary>
    Private Sub ShowPoint()
        Dim CurVarNum() As Integer
        Dim ConGradient() As Double
        Dim NumShownVars, i As Integer
        Dim CurRow() As Object

        txtPointDescription.Text = CurWPoint.description

        'Decide which variables to include in cboConstraintsDistances dropdown list
        If cboShowOnly.SelectedIndex = 0 Then  '0=all variables
            ReDim CurVarNum(stats.n_var - 1)
            For i = 0 To stats.n_var - 1
                CurVarNum(i) = i
            Next i
        ElseIf cboShowOnly.SelectedIndex = 1 Then  '1 = selected objective
            ' Filters 1 and 2 index Obj and Con with the global selection, so they need
            ' GlobalCurrentObjective or GlobalCurrentConstraint to be a valid index.
            ' cmdShowOnly_Click enforces this before choosing them.
            ReDim CurVarNum(Obj(GlobalCurrentObjective).NumVars - 1)
            For i = 0 To Obj(GlobalCurrentObjective).NumVars - 1
                CurVarNum(i) = Obj(GlobalCurrentObjective).VarNum(i)
            Next i
        ElseIf cboShowOnly.SelectedIndex = 2 Then  '2 = selected constraint
            ReDim CurVarNum(Con(GlobalCurrentConstraint).NumVars - 1)
            For i = 0 To Con(GlobalCurrentConstraint).NumVars - 1
                CurVarNum(i) = Con(GlobalCurrentConstraint).VarNum(i)
            Next i
        End If

        NumShownVars = CurVarNum.Length 'this is the number of vars to be shown.  all, selected con. or sel. obj

        fgrdPoint.DataSource = Nothing 'needed to make it work under .NET

        ' With no variables to show, the grid stays unbound.
        If NumShownVars = 0 Then
            Exit Sub
        End If

        'set up gradient
        If GlobalCurrentConstraint >= 0 Then
            ' The constraint gradient is computed once for the whole point and then read per row.
            GetConGradient(CurWPoint, ConGradient)
        End If

        ' A single buffer is reused for every row. Rows.Add copies its values into a new DataRow,
        ' so later overwrites do not affect rows already added.
        ReDim CurRow(pntTable.Columns.Count - 1)

        pntTable.Rows.Clear()
        For i = 0 To NumShownVars - 1
            CurRow(0) = Varb(CurVarNum(i)).name
            CurRow(1) = CurVarNum(i)
            CurRow(2) = StringFromConst(Varb(CurVarNum(i)).Type)
            CurRow(3) = CurWPoint.Coordinates(CurVarNum(i))
            CurRow(4) = Varb(CurVarNum(i)).CurBound.lwr
            ' The position is (x − lwr) / (upr − lwr). For example, x = 3 with bounds 2 and 6
            ' gives 0.25; a value at lwr gives 0 and one at upr gives 1, while values outside the
            ' bounds give results below 0 or above 1. A zero-width range would divide by zero, so
            ' text is shown instead.
            If Varb(CurVarNum(i)).CurBound.upr - Varb(CurVarNum(i)).CurBound.lwr = 0 Then
                CurRow(5) = "(no range: 0)"
            ElseIf (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).CurBound.lwr) / _
                        (Varb(CurVarNum(i)).CurBound.upr - Varb(CurVarNum(i)).CurBound.lwr) > 1000000.0# Or _
                        (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).CurBound.lwr) / _
                        (Varb(CurVarNum(i)).CurBound.upr - Varb(CurVarNum(i)).CurBound.lwr) < 0.00001 _
                        Then
                CurRow(5) = (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).CurBound.lwr) / _
                            (Varb(CurVarNum(i)).CurBound.upr - Varb(CurVarNum(i)).CurBound.lwr)
            Else
                CurRow(5) = (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).CurBound.lwr) / _
                            (Varb(CurVarNum(i)).CurBound.upr - Varb(CurVarNum(i)).CurBound.lwr)
            End If
            CurRow(6) = Varb(CurVarNum(i)).CurBound.upr
            CurRow(7) = Varb(CurVarNum(i)).Bound.lwr
            ' Same position rule as above, measured against the original bounds rather than the
            ' temp bounds.
            If Varb(CurVarNum(i)).Bound.upr - Varb(CurVarNum(i)).Bound.lwr = 0 Then
                CurRow(8) = "(no range: 0)"
            ElseIf (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).Bound.lwr) / _
                        (Varb(CurVarNum(i)).Bound.upr - Varb(CurVarNum(i)).Bound.lwr) > 1000000.0# Or _
                        (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).Bound.lwr) / _
                        (Varb(CurVarNum(i)).Bound.upr - Varb(CurVarNum(i)).Bound.lwr) < 0.00001 _
                        Then
                CurRow(8) = (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).Bound.lwr) / _
                            (Varb(CurVarNum(i)).Bound.upr - Varb(CurVarNum(i)).Bound.lwr)
            Else
                CurRow(8) = (CurWPoint.Coordinates(CurVarNum(i)) - Varb(CurVarNum(i)).Bound.lwr) / _
                            (Varb(CurVarNum(i)).Bound.upr - Varb(CurVarNum(i)).Bound.lwr)
            End If
            CurRow(9) = Varb(CurVarNum(i)).Bound.upr
            ' The objective gradient is computed at most once per call: the first row's
            ' GetObjGradient sets GradientValid, and later rows reuse the stored gradient. If the
            ' computation fails, each row tries again and shows "error".
            If CurWPoint.GradientValid = False Then
                If GlobalCurrentObjective <= -1 Then
                    CurRow(10) = "no obj selected"
                Else
                    GetObjGradient(CurWPoint)
                    If CurWPoint.GradientValid = False Then CurRow(10) = "error"
                End If
            End If
            If CurWPoint.GradientValid = True Then CurRow(10) = CurWPoint.Gradient(CurVarNum(i))
            If GlobalCurrentConstraint >= 0 Then
                CurRow(11) = ConGradient(CurVarNum(i))
            Else
                CurRow(11) = "no con selected"
            End If
            pntTable.Rows.Add(CurRow)
        Next

        ' Binding only after all rows are added makes the grid display the finished table.
        fgrdPoint.DataSource = pntTable

    End Sub

    ''' <summary>
    ''' 1200 twips is 80 pixels at 96 DPI. A width of 0 hides a column, so each checkbox shows or
    ''' hides a group of three: original bounds in columns 7 to 9 and temp bounds in columns 4 to 6.
    ''' </summary>
    Private Sub ShowOrHideBndInfo()
        Dim NewColWidth1 As Double
        Dim NewColWidth2 As Double

        If chkShowOrigBndInfo.CheckState = System.Windows.Forms.CheckState.Checked Then
            NewColWidth1 = VB6.TwipsToPixelsX(1200)
        Else
            NewColWidth1 = VB6.TwipsToPixelsX(0)
        End If
        If chkShowTempBndInfo.CheckState = System.Windows.Forms.CheckState.Checked Then
            NewColWidth2 = VB6.TwipsToPixelsX(1200)
        Else
            NewColWidth2 = VB6.TwipsToPixelsX(0)
        End If

        With fgrdPoint
            .TableStyles(0).GridColumnStyles(7).Width = NewColWidth1
            .TableStyles(0).GridColumnStyles(8).Width = NewColWidth1
            .TableStyles(0).GridColumnStyles(9).Width = NewColWidth1
            .TableStyles(0).GridColumnStyles(4).Width = NewColWidth2
            .TableStyles(0).GridColumnStyles(5).Width = NewColWidth2
            .TableStyles(0).GridColumnStyles(6).Width = NewColWidth2
        End With
    End Sub

    ''' <summary>
    ''' Copies the point, with any data computed for it, back to the slot it was loaded from. In the
    ''' general list only entry 8 has a stored source, WPointClosestToFeas; the bound points are
    ''' rebuilt by MakeGeneralPoint on each selection, and entries 6 and 7 are not written back
    ''' here.
    ''' </summary>
    Private Sub UpdateOriginalPoint(ByRef aWPoint As WPoint)
        If CurWPointArray = 0 Then
            If cboTitle.SelectedIndex = 8 Then  'the pt closest to feasibility
                WPointClosestToFeas = aWPoint
            End If
        ElseIf CurWPointArray = 1 Then
            WPointsBestFound(CurWPointArrayElement) = aWPoint
        ElseIf CurWPointArray = 2 Then ' 'WPointsBestFoundFeas
            WPointsBestFoundFeas(CurWPointArrayElement) = aWPoint
        ElseIf CurWPointArray = 3 Then
            WPointsUserDefined(CurWPointArrayElement) = aWPoint
        End If
    End Sub

    ''' <summary>
    ''' Entries 0 to 5 are built from the original or temp bounds of each variable. The middle
    ''' points use (upr + lwr) / 2; for example, bounds 2 and 6 give 4. Entries 6 to 8 replace
    ''' CurWPoint as a side effect: the profiler points are read back from CurWPoint after
    ''' getProfilerPoint, and entry 8 copies WPointClosestToFeas into it.
    ''' </summary>
    Private Function MakeGeneralPoint(ByRef num As Short) As WPoint
        Dim ReturnPoint As WPoint
        Dim i As Integer

        ' Both flags start False, so the first display of a freshly built point computes its
        ' SINF/NINF and error lists.
        ReturnPoint.SINFNINFValid = False
        ReturnPoint.FuncErrListsValid = False

        If num = 0 Then 'variable bounds:  lower
            ReturnPoint.name = "variable bounds:  lower"
            ReturnPoint.description = "The point comprised of the lower bounds of all variables"
            ReturnPoint.Valid = True
            ReDim ReturnPoint.Coordinates(stats.n_var - 1)
            For i = 0 To stats.n_var - 1
                ReturnPoint.Coordinates(i) = Varb(i).Bound.lwr
            Next
        ElseIf num = 1 Then  'variable bounds:  middle
            ReturnPoint.name = "Point at variable bounds:  middle"
            ReturnPoint.description = "centre of all variable bounds.  The centre-most point."
            ReturnPoint.Valid = True
            ReDim ReturnPoint.Coordinates(stats.n_var - 1)
            For i = 0 To stats.n_var - 1
                ReturnPoint.Coordinates(i) = (Varb(i).Bound.upr + Varb(i).Bound.lwr) / 2.0#
            Next
        ElseIf num = 2 Then  'variable bounds:  upper
            ReturnPoint.name = "variable bounds:  upper"
            ReturnPoint.description = "The point comprised of the upper bounds of all variables"
            ReturnPoint.Valid = True
            ReDim ReturnPoint.Coordinates(stats.n_var - 1)
            For i = 0 To stats.n_var - 1
                ReturnPoint.Coordinates(i) = Varb(i).Bound.upr
            Next
        ElseIf num = 3 Then  'variable temp bounds:  lower
            ReturnPoint.name = "variable temp bounds:  lower"
            ReturnPoint.description = "The point comprised of the temporary lower bounds of all variables"
            ReturnPoint.Valid = True
            ReDim ReturnPoint.Coordinates(stats.n_var - 1)
            For i = 0 To stats.n_var - 1
                ReturnPoint.Coordinates(i) = Varb(i).CurBound.lwr
            Next
        ElseIf num = 4 Then  'variable temp bounds:  middle
            ReturnPoint.name = "variable temp bounds:  middle"
            ReturnPoint.description = "The point in the centre of all variable temporary bounds.  The" _
                                & " centre-most point in the temporary bounds."
            ReturnPoint.Valid = True
            ReDim ReturnPoint.Coordinates(stats.n_var - 1)
            For i = 0 To stats.n_var - 1
                ReturnPoint.Coordinates(i) = (Varb(i).CurBound.upr + Varb(i).CurBound.lwr) / 2.0#
            Next
        ElseIf num = 5 Then  'variable temp bounds:  upper
            ReturnPoint.name = "variable temp bounds:  upper"
            ReturnPoint.description = "The point comprised of the temporary upper bounds of all variables"
            ReturnPoint.Valid = True
            ReDim ReturnPoint.Coordinates(stats.n_var - 1)
            For i = 0 To stats.n_var - 1
                ReturnPoint.Coordinates(i) = Varb(i).CurBound.upr
            Next
        ElseIf num = 6 Then  'profiler Pt A
            getProfilerPoint("A")
            ReturnPoint = CurWPoint
        ElseIf num = 7 Then  'profiler Pt B
            getProfilerPoint("B")
            ReturnPoint = CurWPoint
        ElseIf num = 8 Then  'pt closest to feasibility
            CurWPoint = WPointClosestToFeas
            ReturnPoint = CurWPoint
            If ReturnPoint.Valid = False Then ReturnPoint.description = "No point sampling has " _
                            & "been done.  Select 'do random sampling to look for " _
                            & "points of interest' from the perform action list"
        End If

        If CurWPoint.Valid Then GetObjGradient(ReturnPoint)

        MakeGeneralPoint = ReturnPoint

    End Function

    ''' <summary>
    ''' Picks the least work from the two cache flags. Both valid means only the constraint
    ''' distances are recomputed; both invalid means everything is recomputed; SINF valid alone
    ''' means distances and error lists are recomputed. The remaining combination warns, clears both
    ''' flags and loops, so the second pass takes the full-recompute branch.
    ''' </summary>
    Private Sub Show_SINFNINF_ConDists_and_FuncErrLists()
        Do
            If CurWPoint.SINFNINFValid = True And CurWPoint.FuncErrListsValid = True Then
                GetConDists()
                Exit Do
            ElseIf CurWPoint.SINFNINFValid = False And CurWPoint.FuncErrListsValid = False Then
                GetSINFNINF_ConDists_and_FuncErrLists()
                Exit Do
            ElseIf CurWPoint.SINFNINFValid = True And CurWPoint.FuncErrListsValid = False Then
                GetConDists_and_FuncErrLists()
                Exit Do
            ElseIf CurWPoint.SINFNINFValid = False And CurWPoint.FuncErrListsValid = True Then
                MsgBox("unexpected occurence!" & Chr(13) & Chr(10) _
                                & "MProbe was able to correct, but it is a bug." _
                                & "  Report this bug code number:  A1A1")
                CurWPoint.SINFNINFValid = False
                CurWPoint.FuncErrListsValid = False
            Else
                Exit Do
            End If
        Loop

        ' NINF counts the violated constraints, so zero means the point is feasible and the
        ' SINF/NINF titles are hidden.
        If CurWPoint.NINF = 0 Then  'all constraints are feasible
            lblSINF.Text = "This point is feasible"
            lblNINF.Text = ""
            lblNINFTitle.Visible = False
            lblSINFtitle.Visible = False
        Else
            ' For example, SINF 0.00123 shows as "1.23E-03", and 2 violated constraints out of 10
            ' show as "2/10".
            lblSINF.Text = VB6.Format(CurWPoint.SINF, "0.#####E+00")
            lblNINF.Text = CurWPoint.NINF & "/" & stats.n_con
            lblNINFTitle.Visible = True
            lblSINFtitle.Visible = True
        End If


        ' Runs after the branches above, so the error display reflects lists that have just been
        ' computed or confirmed.
        ShowFuncEvalErrs()

    End Sub
End Class
