' Summarizes the constrained region of the loaded model in a window hosted inside the main form.
' The Load handler makes one pass over the global Con and Varb arrays. It counts constraints by
' their sampling, redundancy and shape codes into the private counters. From those counts it
' builds the region, feasibility and redundancy texts and decides which list buttons are visible.
' The trace button writes the same counters and label texts through TraceString, so it reports
' whatever the last Load computed, while the list and enclosure buttons drive the shared
' frmSortConstraints or frmSortVariables instance through a filter index and its show-only
' handler.
Option Strict Off
Option Explicit On
Friend Class frmRegion
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Text pieces built during Load. Only their combination reaches the labels, and the trace
	''' reads the labels back rather than these fields.
	''' </summary>
	Private RegionAnalysisString As String
	Private EffectString As String
	Private FeasibilityString As String
	Private RedundancyString As String
	''' <summary>
	''' Counters that Load resets and fills and cmdTrace_Click reads. Each constraint lands in
	''' exactly one of the constraint counters, so together they add up to stats.n_con.
	''' NumRedundantBounds instead counts variable bounds, up to two per variable.
	''' </summary>
	Private NumConvex As Integer
	Private NumAlmost As Integer
    Private NumNonconvex As Integer
    Private NumNYA As Integer
	Private NumNAF As Integer
	Private NumShapeErrors As Integer
	Private NumMathErrors As Integer
	Private NumElse As Integer
	Private Num0PctEffect As Integer
	Private Num100PctEffect As Integer
	Private NumRedundantCons As Integer
	Private NumRedundantBounds As Integer
    Private NumIgnoredCons As Integer

    ''' <summary>
    ''' Builds the form, registers it as the shared default instance when appropriate, and places it
    ''' inside the main window.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Only the first form created becomes the default. It is registered when DefInstance is
        ' creating it, or when this form type declares the program's entry point.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' EntryPoint is Nothing when the executing assembly has no entry method, which
                    ' makes this line throw. The empty Catch swallows that so construction still
                    ' continues.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
        Me.MdiParent = frmMain.DefInstance
    End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmRegion
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Returns the shared form. A new one is created when none exists or the previous one was
	''' disposed, as happens after Close. The flag is raised around New so the constructor stores
	''' the new form as the default.
	''' </summary>
	Public Shared Property DefInstance() As frmRegion
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmRegion
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmRegion)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Reports whether the sampling enclosure is a plain box or general convex. If there are
	''' enclosure constraints, it offers to list them in the constraint sort form.
	''' </summary>
	Private Sub cmdEnclosureStats_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnclosureStats.Click
        Dim s_enclosure, msgtext As String
        Dim num_enclosure_cons, num_enclosure_bounds, i, response As Integer
        num_enclosure_cons = 0
        num_enclosure_bounds = 0
        ' Sampling codes 39, 40 and 41 count toward enclosure constraints, and code 39 with bound
        ' type 4 counts twice. For example, one constraint with sampling 39 and bound type 4 plus
        ' one with sampling 40 and bound type 2 gives 3 enclosure constraints and 3 bounds.
        For i = 0 To stats.n_con - 1
            Select Case Con(i).Sampling
                Case 39
                    If Con(i).BoundType = 4 Then
                        num_enclosure_cons = num_enclosure_cons + 2
                    Else
                        num_enclosure_cons = num_enclosure_cons + 1
                    End If
                Case 40
                    num_enclosure_cons = num_enclosure_cons + 1
                Case 41
                    num_enclosure_cons = num_enclosure_cons + 1
            End Select
            ' This tally runs for every constraint, whatever its sampling code. Bound type 4 adds
            ' 2 and types 2, 3 and 5 add 1 each, and the total is printed after "of" on the
            ' constraints line.
            Select Case Con(i).BoundType
                Case 4
                    num_enclosure_bounds = num_enclosure_bounds + 2
                Case 5
                    num_enclosure_bounds = num_enclosure_bounds + 1
                Case 2
                    num_enclosure_bounds = num_enclosure_bounds + 1
                Case 3
                    num_enclosure_bounds = num_enclosure_bounds + 1
            End Select
        Next i
        ' With no qualifying constraint the enclosure is called a box, and only the bounds line
        ' follows the type.
        If num_enclosure_cons = 0 Then
            s_enclosure = "box"
        Else
            s_enclosure = "general convex"
        End If
        msgtext = "Enclosure type: " & s_enclosure & vbNewLine
        If num_enclosure_cons > 0 Then
            msgtext = msgtext & "Enclosure constraints: " & CStr(num_enclosure_cons) & " of " & CStr(num_enclosure_bounds) & vbNewLine
        End If
        ' Both figures on the bounds line are stats.n_var * 2, which is two per variable.
        msgtext = msgtext & "Enclosure bounds: " & CStr(stats.n_var * 2) & " of " & CStr(stats.n_var * 2) & vbNewLine
        ' The Yes/No prompt appears only when there is a list to show. Answering Yes opens the
        ' constraint sort form with filter index 22.
        If num_enclosure_cons > 0 Then
            msgtext = msgtext & vbNewLine & "[interval constraints count as 2 constraints]" & vbNewLine
            msgtext = msgtext & vbNewLine & "Would you like to see a list of the sampling enclosure constraints?"
            response = MsgBox(msgtext, MsgBoxStyle.YesNo, "MProbe: Enclosure Statistics")
            If response = MsgBoxResult.Yes Then
                frmSortConstraints.DefInstance.Show()
                frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 22
                frmSortConstraints.DefInstance.chkReverse.CheckState = CheckState.Unchecked
                frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
                frmSortConstraints.DefInstance.BringToFront()
            End If
        Else
            MsgBox(msgtext, MsgBoxStyle.OkOnly, "MProbe: Enclosure Statistics")
        End If
    End Sub

	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		' The Help button and the form's F1 request both open the same topic, using the help
		' namespace taken from the main form's help provider.
		Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro6tgw.htm")
	End Sub

	Private Sub frmRegion_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
		Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro6tgw.htm")
	End Sub

	''' <summary>
	''' Show comes first, then the filter index and the reverse box are set. cmdShowOnly_Click is
	''' then called directly, so the list is rebuilt without a user click, and BringToFront puts it
	''' above this window. This button uses filter index 13.
	''' </summary>
	Private Sub cmdShow0pct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShow0pct.Click
		frmSortConstraints.DefInstance.Show()
		frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 13
		frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortConstraints.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Follows the same sequence as cmdShow0pct_Click, with filter index 14. Load shows this button
	''' only when Num100PctEffect is positive.
	''' </summary>
	Private Sub cmdShow100pct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShow100pct.Click
		frmSortConstraints.DefInstance.Show()
		frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 14
		frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortConstraints.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Follows the same sequence with filter index 16. It is visible only when NumConvex is
	''' positive.
	''' </summary>
	Private Sub cmdShowConvex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowConvex.Click
		frmSortConstraints.DefInstance.Show()
		frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 16
		frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortConstraints.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Follows the same sequence with filter index 2. Load shows this button when any of the
	''' not-a-function, shape-error or math-error counts is positive.
	''' </summary>
	Private Sub cmdShowErrors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowErrors.Click
		frmSortConstraints.DefInstance.Show()
		frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 2
		frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortConstraints.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Follows the same sequence with filter index 21. It is visible only when some constraint has
	''' sampling code 43.
	''' </summary>
	Private Sub cmdShowIgnoredConstraints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowIgnoredConstraints.Click
        frmSortConstraints.DefInstance.Show()
        frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 21
        frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
        frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
        frmSortConstraints.DefInstance.BringToFront()
    End Sub

	''' <summary>
	''' Follows the same sequence with filter index 17. One button covers both almost convex and
	''' nonconvex counts.
	''' </summary>
	Private Sub cmdShowNonconvex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowNonconvex.Click
		frmSortConstraints.DefInstance.Show()
		frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 17
		frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortConstraints.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Uses filter index 1 with the reverse box checked, the only handler in this form that checks
	''' it.
	''' </summary>
	Private Sub cmdShowNYA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowNYA.Click
		frmSortConstraints.DefInstance.Show()
		frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 1
		frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Checked
		frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortConstraints.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Redundant bounds belong to variables, so this handler drives frmSortVariables with filter
	''' index 8 instead of the constraint form.
	''' </summary>
	Private Sub cmdShowRedundantBounds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowRedundantBounds.Click
		frmSortVariables.DefInstance.Show()
		frmSortVariables.DefInstance.cboShowOnly.SelectedIndex = 8
		frmSortVariables.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		frmSortVariables.DefInstance.cmdShowOnly_Click(frmSortVariables.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortVariables.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Follows the same sequence with filter index 20. It is visible only when NumRedundantCons is
	''' positive.
	''' </summary>
	Private Sub cmdShowRedundantConstraints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowRedundantConstraints.Click
		frmSortConstraints.DefInstance.Show()
        frmSortConstraints.DefInstance.cboShowOnly.SelectedIndex = 20
		frmSortConstraints.DefInstance.chkReverse.CheckState = System.Windows.Forms.CheckState.Unchecked
		frmSortConstraints.DefInstance.cmdShowOnly_Click(frmSortConstraints.DefInstance.cmdShowOnly, New System.EventArgs())
		frmSortConstraints.DefInstance.BringToFront()
	End Sub

	''' <summary>
	''' Writes a text summary of the analysis through TraceString, one line per call, with blank
	''' lines before and after.
	''' </summary>
	Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click
		Dim s As String
		
		' Nothing is written unless PreTraceChecksOK passes.
		If Not PreTraceChecksOK Then Exit Sub
		
        s = ""
        TraceString(s)
        s = "CONSTRAINED REGION ANALYSIS:"
		TraceString(s)
		s = "============================"
		TraceString(s)
		s = "Number of constraint functions in each category are shown below."
		TraceString(s)
		s = ""
        TraceString(s)
        s = "ESTIMATED SHAPE OF FEASIBLE REGION"
		TraceString(s)
		' The label texts were set in Load, so the trace repeats what the window shows, followed
		' by the counters that produced those texts.
		s = Me.lblRegionAnalysis.Text
		TraceString(s)
		s = "  " & CStr(NumConvex) & " convex region"
		TraceString(s)
		s = "  " & CStr(NumAlmost) & " almost convex region"
		TraceString(s)
		s = "  " & CStr(NumNonconvex) & " nonconvex region"
		TraceString(s)
		s = "FEASIBILITY ANALYSIS"
		TraceString(s)
        s = Me.lblFeasibilityAnalysis.Text
		TraceString(s)
		s = "  " & CStr(Num100PctEffect) & " 100% effective constraints"
        TraceString(s)
		s = "REDUNDANCY ANALYSIS"
		TraceString(s)
        s = Me.lblRedundancyAnalysis.Text
		TraceString(s)
		s = "  " & CStr(NumRedundantCons) & " redundant constraints"
		TraceString(s)
		s = "  " & CStr(Num0PctEffect) & " 0% effective constraints"
		TraceString(s)
		s = "  " & CStr(NumRedundantBounds) & " redundant bounds"
		TraceString(s)
		s = "WARNINGS"
		TraceString(s)
		' The warning block also prints NumElse, which Load does not put in any text box on the
		' form.
		s = "  " & CStr(NumNYA) & " not yet analyzed"
		TraceString(s)
		s = "  " & CStr(NumNAF) & " not a function"
		TraceString(s)
		s = "  " & CStr(NumShapeErrors) & " shape errors"
		TraceString(s)
		s = "  " & CStr(NumMathErrors) & " math errors in shape evaluation"
		TraceString(s)
		s = "  " & CStr(NumIgnoredCons) & " constraints ignored"
		TraceString(s)
		s = "  " & CStr(NumElse) & " other problems"
		TraceString(s)
		s = ""
		TraceString(s)
	End Sub

	''' <summary>
	''' Runs each time the form is activated. With no constraints the window is closed first, and
	''' then the user is told why.
	''' </summary>
	Public Sub frmRegion_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		If stats.n_con <= 0 Then
			Me.Close()
			MsgBox("No constraints in model.", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, "MProbe")
			Exit Sub
		End If
	End Sub

	''' <summary>
	''' Computes every counter, label text and button visibility from the current model data.
	''' </summary>
	Private Sub frmRegion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim tempval As Double
		Dim tempstring As String
		Dim EffectivenessString As String
		
		Me.Icon = frmMain.DefInstance.Icon
		
		' All counters start at zero before the single pass below.
		NumConvex = 0
		NumAlmost = 0
		NumNonconvex = 0
		NumNYA = 0
		NumNAF = 0
		NumShapeErrors = 0
		NumMathErrors = 0
		NumElse = 0
		Num0PctEffect = 0
		Num100PctEffect = 0
		NumRedundantCons = 0
		NumRedundantBounds = 0
        NumIgnoredCons = 0

		' Sampling 42 with effectiveness exactly 0 or 1 goes to the 0% or 100% counter, and
		' sampling 43 counts as ignored. Any other sampling code with redundancy 45 or 46 counts
		' as redundant. Each of these paths jumps to NextI and skips the shape tally.
		For i = 0 To stats.n_con - 1
			Select Case Con(i).Sampling
				Case 42
                    tempstring = Con(i).Effectiveness
					' A sampling-42 constraint whose effectiveness is non-numeric, or lies between
					' 0 and 1 such as "0.5", is not skipped and falls through to the shape tally.
					' Its redundancy code is never checked.
					If IsNumeric(tempstring) Then
						tempval = CDbl(tempstring)
						If tempval = 0 Then
							Num0PctEffect = Num0PctEffect + 1
							GoTo NextI
						ElseIf tempval = 1 Then 
							Num100PctEffect = Num100PctEffect + 1
							GoTo NextI
						End If
					End If
                Case 43
                    NumIgnoredCons = NumIgnoredCons + 1
                    GoTo NextI
                Case Else
                    If Con(i).Redundancy = 46 Or Con(i).Redundancy = 45 Then
                        NumRedundantCons = NumRedundantCons + 1
                        GoTo NextI
                    End If
            End Select
            ' Shape codes 28 through 34 each have their own counter, and any other code adds to
            ' NumElse.
            Select Case Con(i).RegShape
                Case 28
                    NumConvex = NumConvex + 1
                Case 29
                    NumAlmost = NumAlmost + 1
                Case 30
                    NumNonconvex = NumNonconvex + 1
                Case 31
                    NumNYA = NumNYA + 1
                Case 32
                    NumNAF = NumNAF + 1
                Case 33
                    NumShapeErrors = NumShapeErrors + 1
                Case 34
                    NumMathErrors = NumMathErrors + 1
                Case Else
                    NumElse = NumElse + 1
            End Select
NextI:
        Next

        ' Lower and upper bounds are checked separately against the same redundancy codes, so one
        ' variable adds 0, 1 or 2. For example, a variable with both bounds coded 45 adds 2.
        For i = 0 To stats.n_var - 1
            If Varb(i).LoRedund = 46 Or Varb(i).LoRedund = 45 Then
                NumRedundantBounds = NumRedundantBounds + 1
            End If
            If Varb(i).UpRedund = 46 Or Varb(i).UpRedund = 45 Then
                NumRedundantBounds = NumRedundantBounds + 1
            End If
        Next

        Me.txtNumConvex.Text = CStr(NumConvex)
        Me.txtNumAlmost.Text = CStr(NumAlmost)
        Me.txtNumNonconvex.Text = CStr(NumNonconvex)
        Me.txt0PctEffect.Text = CStr(Num0PctEffect)
        Me.txt100PctEffect.Text = CStr(Num100PctEffect)

        Me.txtNumNYA.Text = CStr(NumNYA)
        ' Each warning label is hidden first and then shown only when its count is positive.
        Me.lblNYAwarning.Visible = False
        If NumNYA > 0 Then
            Me.lblNYAwarning.Visible = True
        End If
        Me.txtNumNAF.Text = CStr(NumNAF)
        Me.lblNAFwarning.Visible = False
        If NumNAF > 0 Then
            Me.lblNAFwarning.Visible = True
        End If
        Me.txtNumShapeErrors.Text = CStr(NumShapeErrors)
        Me.lblShapeErrorsWarning.Visible = False
        If NumShapeErrors > 0 Then
            Me.lblShapeErrorsWarning.Visible = True
        End If
        Me.txtNumMathErrors.Text = CStr(NumMathErrors)
        Me.lblMathErrorsWarning.Visible = False
        If NumMathErrors > 0 Then
            Me.lblMathErrorsWarning.Visible = True
        End If
		
		Me.txtRedundantConstraints.Text = CStr(NumRedundantCons)
        Me.txtRedundantBounds.Text = CStr(NumRedundantBounds)
        Me.txtNumIgnored.Text = CStr(NumIgnoredCons)
        If NumIgnoredCons > 0 Then
            Me.lblIgnoredWarning.Visible = True
        Else
            Me.lblIgnoredWarning.Visible = False
        End If
        ' EffectString lists the categories that were left out of the shape count. For example,
        ' Num100PctEffect = 1 and Num0PctEffect = 2 give the 100% and 0% sentences followed by
        ' "Analysis for remaining constraints: ". Redundant constraints on their own add no such
        ' suffix.
        EffectString = ""
        If Num100PctEffect > 0 Then
            EffectString = "100% effective constraints have been ignored. "
        End If
        If Num0PctEffect > 0 Then
            EffectString = EffectString & _
              "0% effective constraints have been ignored. "
        End If
        If NumRedundantCons > 0 Then
            EffectString = EffectString & _
              "Redundant constraints have been ignored. "
        End If
        If Num0PctEffect + Num100PctEffect > 0 Then
            EffectString = EffectString & _
              "Analysis for remaining constraints: "
        End If
        ' Worked cases: 3 convex, 0 almost and 0 nonconvex reads convex; 3 convex and 1 almost
        ' reads almost convex; any positive nonconvex count reads nonconvex.
        RegionAnalysisString = ""
        If NumConvex + NumAlmost + NumNonconvex = 0 Then
            RegionAnalysisString = "No function shapes known. Unable to analyze the shape of the constrained region. "
        ' "Convex" needs at least one convex shape and no almost convex or nonconvex ones. Every
        ' other case with known shapes but no nonconvex shape is reported as almost convex.
        ElseIf NumNonconvex = 0 Then
            If NumConvex > 0 And NumAlmost = 0 Then
                RegionAnalysisString = RegionAnalysisString & "Region is convex. "
            Else
                RegionAnalysisString = RegionAnalysisString & "Region is " _
                  & "almost convex. "
            End If
        Else
            RegionAnalysisString = RegionAnalysisString & "Region is nonconvex. "
        End If
        ' Defaults to a single space. Any warning count, including NumElse and ignored
        ' constraints, replaces it with the note.
        EffectivenessString = " "
        If NumNYA + NumNAF + NumShapeErrors + NumMathErrors + NumElse + NumIgnoredCons > 0 Then
            EffectivenessString = "Note warnings below. "
        End If
        Me.lblRegionAnalysis.Text = EffectString & RegionAnalysisString & EffectivenessString

        ' Any 100% effective constraint makes the region read as infeasible; otherwise the hedged
        ' message is shown.
        If Num100PctEffect > 0 Then
            FeasibilityString = "Constrained region appears to be infeasible."
        Else
            FeasibilityString = "Constrained region is potentially feasible, but all non-enclosure constraints must be feasible simultaneously."
        End If

        Me.lblFeasibilityAnalysis.Text = FeasibilityString
        RedundancyString = ""
        ' Redundant variable bounds also trigger the simplification note, even though the
        ' constraint loop never counts them.
        If NumRedundantCons + NumRedundantBounds + Num0PctEffect > 0 Then
            RedundancyString = "Model can be simplified by removing redundant constraints or bounds. [note: redundant constraints and bounds are part of the sampling enclosure, 0% effective constraints were sampled inside the enclosure]"
        Else
            RedundancyString = "No redundancies found."
        End If
        Me.lblRedundancyAnalysis.Text = RedundancyString
        ' Each list button is visible only when the counts behind it are positive, matching the
        ' filters that its handler opens.
        If NumConvex = 0 Then
            Me.cmdShowConvex.Visible = False
        Else
            Me.cmdShowConvex.Visible = True
        End If
        If NumAlmost + NumNonconvex = 0 Then
            Me.cmdShowNonconvex.Visible = False
        Else
            Me.cmdShowNonconvex.Visible = True
        End If
        If Num100PctEffect = 0 Then
            Me.cmdShow100pct.Visible = False
        Else
            Me.cmdShow100pct.Visible = True
        End If
        If NumRedundantCons = 0 Then
            Me.cmdShowRedundantConstraints.Visible = False
        Else
            Me.cmdShowRedundantConstraints.Visible = True
        End If
        If Num0PctEffect = 0 Then
            Me.cmdShow0pct.Visible = False
        Else
            Me.cmdShow0pct.Visible = True
        End If
        If NumRedundantBounds = 0 Then
            Me.cmdShowRedundantBounds.Visible = False
        Else
            Me.cmdShowRedundantBounds.Visible = True
        End If
        If NumNYA = 0 Then
            Me.cmdShowNYA.Visible = False
        Else
            Me.cmdShowNYA.Visible = True
        End If
        If NumNAF + NumShapeErrors + NumMathErrors = 0 Then
            Me.cmdShowErrors.Visible = False
        Else
            Me.cmdShowErrors.Visible = True
        End If
        If NumIgnoredCons = 0 Then
            Me.cmdShowIgnoredConstraints.Visible = False
        Else
            Me.cmdShowIgnoredConstraints.Visible = True
        End If
    End Sub
End Class
