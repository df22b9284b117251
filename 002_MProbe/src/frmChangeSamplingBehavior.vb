' Lets the user set how one constraint, Con(GlobalCurrentConstraint), takes part in sampling, or
' reset the sampling code of all constraints in Con() at once. Activated reads the constraint's
' current Sampling code into three option buttons, and Save and Exit turns the checked button back
' into a code after checking that an enclosure choice fits the constraint's bound type and shapes.
' The two reset buttons walk all stats.n_con constraints and count the enclosure members whose
' Effectiveness text is "1.0000". If any are found, they drive frmSortConstraints to list them.
' Every path that changes codes also drops Point0Status from 2 to 1 before closing.
Option Strict Off
Option Explicit On
Imports microsoft.visualbasic.compatibility
Friend Class frmChangeSamplingBehavior
	Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' The shared default instance is claimed here only when the slot is empty. The DefInstance
        ' getter raises m_InitializingDefInstance around its own New call; outside that, only the
        ' start-up form's first instance takes the slot.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any failure of the reflection lookup, such as an assembly with no EntryPoint, is
                ' swallowed and the slot stays empty.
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
    End Sub


	'Codes this form stores in and compares with Con(): sampling behaviour, region and empirical
	'shapes, bound types; and the sort form's filter, sort and column indexes.
	Private Enum barGraph As Short
		''' <summary>
		''' The member names do not follow the constants they hold: iIGNORE holds c_Analyze and
		''' iRANGE_TO_EXP_VAL holds c_Ignore. So the Analyze option writes iIGNORE and the Ignore
		''' option writes iRANGE_TO_EXP_VAL.
		''' </summary>
		iINCLUDED = c_Enclosure
		iMAXIMIZE = c_EnclosureLower
		iMINIMIZE = c_EnclosureUpper
		iIGNORE = c_Analyze
		iRANGE_TO_EXP_VAL = c_Ignore
	End Enum
	Private Enum RegShape As Short
		iUpperBound = c_Econv
		iLowerBound = c_Econc
		iLo = c_Enotyet
		iConvex = c_RegionConvex
	End Enum
	Private Enum BoundType As Short
		iInterval = c_Interval
		iEQup = c_Equality
	End Enum
	Private Enum CONSTRAINTGROUP
		seeSampling = 22
	End Enum
	Private Enum SORTTYPE
		STnumeric = 1
	End Enum
	Private NotInheritable Class CONSTRAINTCOLUMNS
		Public Const effectivenessColumn As Integer = 6
	End Class

    ''' <summary>
    ''' Backing field for DefInstance. It is filled by the constructor or the getter and replaced
    ''' outright by the setter.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmChangeSamplingBehavior
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As frmChangeSamplingBehavior
        Get
            ' A disposed form is replaced by a fresh one, so a read after the old form was
            ' disposed gets a new, freshly initialised form.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag tells New to store itself as the default instance. It is cleared once
                ' construction returns.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmChangeSamplingBehavior()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmChangeSamplingBehavior)
            m_vb6FormDefInstance = Value
        End Set
    End Property

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		Me.Close()
	End Sub

	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		' The button and F1 (HelpRequested) open the same topic in the main form's help file.
		System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro7xb9.htm")
	End Sub
    Private Sub frmChangeSamplingBehavior_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro7xb9.htm")
    End Sub

    ''' <summary>
    ''' Public so other code can call it directly. The reset runs without asking, overwriting the
    ''' Sampling code of every constraint, and then closes the form.
    ''' </summary>
    Public Sub cmdResetMaximum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetMaximum.Click
        Dim i As Integer
        Dim c_count As Integer = 0
        ' With zero constraints the loop does nothing, c_count stays 0 and no list is shown.
        For i = 0 To stats.n_con - 1
            ' Equalities always get iIGNORE here. Only convex constraints and single-bound
            ' interval constraints enter the enclosure, and only those are counted when
            ' Effectiveness reads "1.0000".
            If Con(i).BoundType = CType(BoundType.iEQup, Short) Then
                Con(i).Sampling = CType(barGraph.iIGNORE, Short)
            ElseIf Con(i).RegShape = CType(RegShape.iConvex, Short) Then
                Con(i).Sampling = CType(barGraph.iINCLUDED, Short)
                If IsNumeric(Con(i).Effectiveness) Then
                    If Con(i).Effectiveness = VB6.Format(1, "0.0000") Then
                        c_count = c_count + 1
                    End If
                End If
            ElseIf Con(i).BoundType = CType(BoundType.iInterval, Short) Then
                ' EmpShape is compared against RegShape values. For example, an interval
                ' constraint whose RegShape is not convex and whose EmpShape is iLowerBound gets
                ' iMAXIMIZE; if its Effectiveness reads "1.0000" it adds 1 to c_count, while
                ' "0.9500" does not. Any other EmpShape sends the constraint to iIGNORE.
                Select Case Con(i).EmpShape
                    Case RegShape.iLowerBound
                        Con(i).Sampling = CType(barGraph.iMAXIMIZE, Short)
                        If IsNumeric(Con(i).Effectiveness) Then
                            If Con(i).Effectiveness = VB6.Format(1, "0.0000") Then
                                c_count = c_count + 1
                            End If
                        End If
                    Case RegShape.iUpperBound
                        Con(i).Sampling = CType(barGraph.iMINIMIZE, Short)
                        If IsNumeric(Con(i).Effectiveness) Then
                            If Con(i).Effectiveness = VB6.Format(1, "0.0000") Then
                                c_count = c_count + 1
                            End If
                        End If
                    Case Else
                        Con(i).Sampling = CType(barGraph.iIGNORE, Short)
                End Select
            Else
                Con(i).Sampling = CType(barGraph.iIGNORE, Short)
            End If
        Next i

        ' A status of 2 is stepped back to 1 whenever sampling codes change; other values are left
        ' alone.
        If Point0Status = 2 Then
            Point0Status = 1
        End If
        If (c_count > 0) Then
            MsgBox("Some enclosure constraints are 100% effective.  If these are inequalities, or the wrong half of an interval constraint, then the sampling enclosure will be infeasible.  Inspect and remove problem constraints from the sampling enclosure. List of 100% effective constraints coming up next...", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MProbe")
            ' The steps mimic a user on the sort form: pick the sampling group in the filter combo
            ' and press Show Only. Then select the effectiveness column, pick numeric sort and
            ' press Sort. The handlers are called directly, so they must stay reachable from here.
            frmSortConstraints.DefInstance.Show()
            frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = CType(CONSTRAINTGROUP.seeSampling, Integer)
            frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
            frmSortConstraints.DefInstance.fgrdConstraints.ColSelections.Add(CONSTRAINTCOLUMNS.effectivenessColumn)
            frmSortConstraints.DefInstance.cboSortType.SelectedIndex = CType(SORTTYPE.STnumeric, Integer)
            frmSortConstraints.DefInstance.cmdSort_Click(frmSortConstraints.DefInstance.cmdSort, New System.EventArgs())
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike the maximum reset, this starts every constraint at iRANGE_TO_EXP_VAL. It only moves a
    ''' constraint away from that code when it qualifies for the enclosure or must be set to
    ''' iIGNORE.
    ''' </summary>
    Private Sub cmdResetMinimum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetMinimum.Click
        Dim i As Integer
        Dim c_count As Integer = 0
        For i = 0 To stats.n_con - 1
            Con(i).Sampling = CType(barGraph.iRANGE_TO_EXP_VAL, Short)
            ' An equality keeps iRANGE_TO_EXP_VAL unless its EmpShape is iLo or its Effectiveness
            ' text is not numeric; in those cases it gets iIGNORE.
            If Con(i).BoundType = CType(BoundType.iEQup, Short) Then
                If Con(i).EmpShape = CType(RegShape.iLo, Short) Then
                    Con(i).Sampling = CType(barGraph.iIGNORE, Short)
                ElseIf IsNumeric(Con(i).Effectiveness) = False Then
                    Con(i).Sampling = CType(barGraph.iIGNORE, Short)
                Else
                    'no changes
                End If
            ElseIf Con(i).RegShape = CType(RegShape.iConvex, Short) Then
                ' Convex constraints are tested before the interval branch, so a convex interval
                ' constraint is always iINCLUDED here.
                Con(i).Sampling = CType(barGraph.iINCLUDED, Short)
                If Con(i).Effectiveness = VB6.Format(1, "0.0000") Then
                    c_count = c_count + 1
                End If
            ElseIf Con(i).BoundType = CType(BoundType.iInterval, Short) Then
                ' There is no Case Else: an interval constraint with any other EmpShape keeps the
                ' iRANGE_TO_EXP_VAL set above.
                Select Case Con(i).EmpShape
                    Case RegShape.iLowerBound
                        Con(i).Sampling = CType(barGraph.iMAXIMIZE, Short)
                        If Con(i).Effectiveness = VB6.Format(1, "0.0000") Then
                            c_count = c_count + 1
                        End If
                    Case RegShape.iUpperBound
                        Con(i).Sampling = CType(barGraph.iMINIMIZE, Short)
                        If Con(i).Effectiveness = VB6.Format(1, "0.0000") Then
                            c_count = c_count + 1
                        End If
                    Case RegShape.iLo
                        Con(i).Sampling = CType(barGraph.iIGNORE, Short)
                End Select
            Else
                ' Other constraints keep iRANGE_TO_EXP_VAL unless EmpShape is iLo.
                If Con(i).EmpShape = CType(RegShape.iLo, Short) Then
                    Con(i).Sampling = CType(barGraph.iIGNORE, Short)
                Else
                    'no changes
                End If
            End If
        Next i

        If Point0Status = 2 Then
            Point0Status = 1
        End If
        If (c_count > 0) Then
            MsgBox("Some enclosure constraints are 100% effective, so the sampling enclosure will also be infeasible. Inspect and remove problem constraints from the sampling enclosure. List of 100% effective constraints coming up next...", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MProbe")
            frmSortConstraints.DefInstance.Show()
            frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = CType(CONSTRAINTGROUP.seeSampling, Integer)
            frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
            frmSortConstraints.DefInstance.fgrdConstraints.ColSelections.Add(CONSTRAINTCOLUMNS.effectivenessColumn)
            frmSortConstraints.DefInstance.cboSortType.SelectedIndex = CType(SORTTYPE.STnumeric, Integer)
            frmSortConstraints.DefInstance.cmdSort_Click(frmSortConstraints.DefInstance.cmdSort, New System.EventArgs())
        End If

        Me.Close()
    End Sub

    Private Sub cmdSaveAndExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAndExit.Click
        Dim x As Short
        ' CShort(True) is -1, so a single checked button gives -1, -2 or -3, and Abs turns that
        ' into 1, 2 or 3. For example, optAnalyze alone gives 0 + 2*(-1) + 0 = -2, so x = 2.
        x = CType(System.Math.Abs(CShort(Me.optEnclosure.Checked) + 2 * CShort(Me.optAnalyze.Checked) + _
            3 * CShort(Me.optIgnore.Checked)), Short)
        ' If no button is checked, x is 0, no case runs and Sampling is unchanged, though
        ' Point0Status is still stepped down and the form closes.
        Select Case x
            Case 1
                ' try enclosure
                Dim n_check As Boolean
                n_check = True
                ' n_check starts True and is cleared by any shape that cannot join the enclosure.
                ' Sampling is written only when the constraint qualifies.
                Select Case Con(GlobalCurrentConstraint).BoundType
                    Case CShort(BoundType.iEQup)
                        n_check = False
                    ' An interval constraint is judged here by EmpShape alone, whatever its
                    ' RegShape. In the reset handlers a convex RegShape is checked first.
                    Case CShort(BoundType.iInterval)
                        Select Case Con(GlobalCurrentConstraint).EmpShape
                            Case CShort(RegShape.iLowerBound)
                                Con(GlobalCurrentConstraint).Sampling = CType(barGraph.iMAXIMIZE, Short)
                            Case CShort(RegShape.iUpperBound)
                                Con(GlobalCurrentConstraint).Sampling = CType(barGraph.iMINIMIZE, Short)
                            Case Else
                                n_check = False
                        End Select
                    Case Else ' general case
                        If Con(GlobalCurrentConstraint).RegShape <> CType(RegShape.iConvex, Short) Then
                            n_check = False
                        Else
                            Con(GlobalCurrentConstraint).Sampling = CType(barGraph.iINCLUDED, Short)
                        End If
                End Select
                ' Exit Sub leaves the form open with Sampling and Point0Status untouched, so the
                ' user can pick another option.
                If n_check = False Then
                    MsgBox("Constraint cannot be part of sampling enclosure (equality, or does not have a convex region effect).", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MProbe")
                    Exit Sub
                End If
                ' Effectiveness is text, so 100% is matched as the string "1.0000". An interval
                ' constraint keeps its chosen bound and only gets a warning. Any other constraint
                ' is moved to iIGNORE.
                If (Con(GlobalCurrentConstraint).Effectiveness = VB6.Format(1, "0.0000")) Then
                    If Con(GlobalCurrentConstraint).BoundType = CType(BoundType.iInterval, Short) Then
                        MsgBox("This interval constraint is 100% effective.  The bound selected for the enclosure may cause the 100% effectiveness. If so, the sampling enclosure will itself be infeasible. Consider omitting this constraint from the enclosure set.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MProbe")
                    Else
                        MsgBox("This constraint is 100% effective. The sampling enclosure will be infeasible if this constraint is part of it, so it is excluded.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MProbe")
                        Con(GlobalCurrentConstraint).Sampling = CType(barGraph.iIGNORE, Short)
                    End If
                End If
            Case 2
                'try analyze
                Con(GlobalCurrentConstraint).Sampling = CType(barGraph.iIGNORE, Short)
            ' The Ignore option stores iRANGE_TO_EXP_VAL, which holds c_Ignore.
            Case 3
                'try ignore
                Con(GlobalCurrentConstraint).Sampling = CType(barGraph.iRANGE_TO_EXP_VAL, Short)
        End Select

        ' Reached after any of the three choices that did not exit early.
        If Point0Status = 2 Then
            Point0Status = 1
        End If
        Me.Close()
    End Sub


    Private Sub frmChangeSamplingBehavior_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
        ' A negative index means no constraint is selected, so the form closes at once. This
        ' handler also runs on Shown, so the check happens on first display.
        If GlobalCurrentConstraint < 0 Then
            Me.Close()
        Else
            Me.lblConstraintName.Text = "Constraint: " & Con(GlobalCurrentConstraint).name
            ' The Sampling code is mapped back to its button: all three enclosure codes select
            ' optEnclosure. A code outside these five leaves the buttons as they were.
            Select Case Con(GlobalCurrentConstraint).Sampling
                Case CType(barGraph.iMAXIMIZE, Short)
                    Me.optEnclosure.Checked = True
                Case CType(barGraph.iMINIMIZE, Short)
                    Me.optEnclosure.Checked = True
                Case CType(barGraph.iINCLUDED, Short)
                    Me.optEnclosure.Checked = True
                Case CType(barGraph.iIGNORE, Short)
                    Me.optAnalyze.Checked = True
                Case CType(barGraph.iRANGE_TO_EXP_VAL, Short)
                    Me.optIgnore.Checked = True
            End Select
        End If
    End Sub

    Private Sub frmChangeSamplingBehavior_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form borrows the main form's icon, which creates the main form through DefInstance
        ' if none is live.
        Me.Icon = frmMain.DefInstance.Icon
    End Sub
End Class
