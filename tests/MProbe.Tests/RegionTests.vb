Imports System.Linq

''' <summary>
''' The analysis of the sampling enclosure, the Constrained Region window and the Statistics window,
''' on x, y in [-2, 2]: circ and conc (x^2 + y^2 &lt;= 2 and &lt;= 3) and lin (x + y &gt;= -1) are convex,
''' the three products x*y are not. Inside circ, x*y lies in [-1, 1]: low always holds, high never,
''' mid sometimes.
''' </summary>
Public Class RegionTests
	Implements IDisposable

	Private Const Model As String =
"Variables x, y, z;
x.lo = -2; x.up = 2; y.lo = -2; y.up = 2;
Equations circ, lin, conc, low, high, mid, obj;
circ..  sqr(x) + sqr(y) =l= 2;
lin..   x + y =g= -1;
conc..  -sqr(x) - sqr(y) =g= -3;
low..   x * y =l= 1;
high..  x * y =g= 3;
mid..   x * y =l= 0.25;
obj..   z =e= sqr(x - 1) + sqr(y);
Model m /all/;
solve m using nlp minimizing z;
"

	''' <summary>
	''' Loads the model, analyses its constraints, puts the convex ones in the sampling enclosure
	''' (Maximum Analysis), ignores lin (or the constraint given), and analyses the enclosure,
	''' answering frmFeasible's OK (the form is only hidden, so a later run shows it without a
	''' Shown event).
	''' </summary>
	Private Shared Sub AnalyzeEnclosure(Optional ByVal ignored As Integer = 1)
		AnalysisTests.Retrieve(Model)
		frmMain.DefInstance.mnuWSConstraints_Click(Nothing, EventArgs.Empty)
		Dim c As frmSortConstraints = frmSortConstraints.DefInstance
		AnalysisTests.Act(c.cboAction, c.cmdAction, 0)
		ModalAnswers.Queue("Maximum Analysis")
		AnalysisTests.Act(c.cboAction, c.cmdAction, 4)
		Dim s As frmChangeSamplingBehavior = frmChangeSamplingBehavior.DefInstance
		Dim ignore As EventHandler = Sub() s.optIgnore.Checked = True
		AddHandler s.Shown, ignore
		GlobalCurrentConstraint = ignored
		ModalAnswers.Queue("Save and Exit")
		c.cmdAction.PerformClick()
		RemoveHandler s.Shown, ignore
		AnalysisTests.AnswerFeasible(Sub() AnalysisTests.Act(c.cboAction, c.cmdAction, 5))
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	''' <summary>
	''' conc and the variable bounds never end a chord inside circ; low is never violated there and
	''' high always (the first analysed constraint of a kind once kept its effectiveness from the
	''' whole box).
	''' </summary>
	<Fact>
	Public Sub EnclosureAnalysisFindsRedundancyAndEffectiveness()
		ProgramThread.Run(Sub()
			AnalyzeEnclosure()
			Assert.True(frmConvexEnclosureResults.DefInstance.Visible)
			Assert.Equal({c_IsNecessary, c_Ignore, c_IsRedundant}, Enumerable.Range(0, 3).Select(Function(i) CInt(Con(i).Redundancy)).ToArray())
			Assert.Equal({c_IsRedundant, c_IsRedundant, c_IsRedundant, c_IsRedundant}, {CInt(Varb(0).LoRedund), CInt(Varb(0).UpRedund), CInt(Varb(1).LoRedund), CInt(Varb(1).UpRedund)})
			Assert.Equal({"0.0000", "1.0000"}, {Con(3).Effectiveness, Con(4).Effectiveness})
			Assert.InRange(CDbl(Con(5).Effectiveness), 0.01, 0.5)
		End Sub)
	End Sub

	''' <summary>An ignored last constraint leaves no empty slot behind the analysed ones.</summary>
	<Fact>
	Public Sub EnclosureAnalysisWithTheLastConstraintIgnored()
		ProgramThread.Run(Sub()
			AnalyzeEnclosure(5)
			Assert.True(frmConvexEnclosureResults.DefInstance.Visible)
			Assert.Equal({"0.0000", "1.0000"}, {Con(3).Effectiveness, Con(4).Effectiveness})
		End Sub)
	End Sub

	<Fact>
	Public Sub EnclosureAnalysisNeedsAnEnclosure()
		ProgramThread.Run(Sub()
			AnalysisTests.Retrieve(Model)
			frmMain.DefInstance.mnuWSConstraints_Click(Nothing, EventArgs.Empty)
			Dim c As frmSortConstraints = frmSortConstraints.DefInstance
			ModalAnswers.Queue("OK")
			AnalysisTests.Act(c.cboAction, c.cmdAction, 5)
			Assert.Contains("A convex sampling enclosure has not been set up.", ModalAnswers.Seen.Single())
			Assert.False(frmConvexEnclosureResults.DefInstance.Visible)
		End Sub)
	End Sub

	''' <summary>
	''' Each constraint is counted once; each button shows its group in a workshop (the convex and
	''' nonconvex filters also show the redundant and the 0%/100% effective constraints).
	''' </summary>
	<Fact>
	Public Sub ConstrainedRegionCountsAndDrillsDown()
		ProgramThread.Run(Sub()
			AnalyzeEnclosure()
			frmMain.DefInstance.mnuWSRegion_Click(Nothing, EventArgs.Empty)
			Dim r As frmRegion = frmRegion.DefInstance
			Assert.Equal({"1", "0", "1", "1", "1", "0", "1", "4", "1"}, {r.txtNumConvex, r.txtNumAlmost, r.txtNumNonconvex, r.txt0PctEffect, r.txt100PctEffect, r.txtNumNYA, r.txtRedundantConstraints, r.txtRedundantBounds, r.txtNumIgnored}.Select(Function(b) b.Text).ToArray())
			Assert.Contains("Region is nonconvex.", r.lblRegionAnalysis.Text)
			Assert.Equal("Constrained region appears to be infeasible.", r.lblFeasibilityAnalysis.Text)
			Dim c As frmSortConstraints = frmSortConstraints.DefInstance
			Dim shown As New List(Of String)
			For Each b As Button In {r.cmdShowConvex, r.cmdShowNonconvex, r.cmdShow0pct, r.cmdShow100pct, r.cmdShowRedundantConstraints, r.cmdShowIgnoredConstraints}
				b.PerformClick()
				shown.Add(c.cboShowOnly.Text & ": " & c.lblNumVisible.Text)
			Next
			Assert.Equal({"region effect: convex (0% and 100% eff. Not shown): 2 of 6 constraints visible",
				"region effect: nonconvex and almost convex: 3 of 6 constraints visible",
				"effectiveness: 0%: 1 of 6 constraints visible",
				"effectiveness: 100%: 1 of 6 constraints visible",
				"sampling enclosure: redundant or weakly redundant: 1 of 6 constraints visible",
				"sampling enclosure: ignored: 1 of 6 constraints visible"}, shown)
			Assert.Equal("lin", Con(GlobalCurrentConstraint).name)
			r.cmdShowRedundantBounds.PerformClick()
			Dim v As frmSortVariables = frmSortVariables.DefInstance
			Assert.Equal("redundant or weakly redundant: 2 of 2 variables visible", v.cboShowOnly.Text & ": " & v.lblNumVisible.Text)
			ModalAnswers.Queue("No")
			r.cmdEnclosureStats.PerformClick()
			Assert.Contains("Enclosure constraints: 2 of 6", ModalAnswers.Seen.Single())
		End Sub)
	End Sub

	<Fact>
	Public Sub StatisticsShowTheModelsCounts()
		ProgramThread.Run(Sub()
			AnalysisTests.Retrieve(Model)
			frmMain.DefInstance.mnuStats_Click(Nothing, EventArgs.Empty)
			' z is the objective variable; x * y is quadratic.
			With frmStatistics.DefInstance
				Assert.Equal({"2", "2", "0", "0", "6", "1", "1", "5", "5", "0", "1", "0", "1", "0", "2", "12"},
					{.bon_var, .txtNumVarReal, .bonbv, .boniv, .txtNumConTot, .txtNumConLin, .txtLinIneq, .txtNumConQuad, .txtQuadIneq, .txtNumConGenNL, .bon_obj, .bolinobj, .txtNumObjQuad, .bonlo, .bonzo, .bonzc}.Select(Function(b) b.Text).ToArray())
			End With
		End Sub)
	End Sub
End Class
