Imports System.Collections.Generic
Imports System.Linq

''' <summary>
''' The Profile window from the Constraints and Objectives workshops with its errors window, and
''' the Points workshop's flatness, add and new point actions with its point errors window, on a
''' GAMS model whose lg and obj fail where y = 0 and x = 0: log(0).
''' </summary>
Public Class ProfileTests
	Implements IDisposable

	Private Const Model As String =
"Variables x, y, z;
x.lo = -1; x.up = 1; y.lo = -1; y.up = 1;
Equations par, lg, obj;
par..  sqr(x) =l= 1;
lg..   log(sqr(y)) =l= 0;
obj..  z =e= log(sqr(x)) + y;
Model m /all/;
solve m using nlp minimizing z;
"

	''' <summary>Loads the model through File > Retrieve GAMS Model.</summary>
	Private Shared Sub Retrieve()
		ModalAnswers.Queue(PointsTests.NewFile("profile.gms", Model))
		frmMain.DefInstance.mnuFileStartGams_Click(Nothing, EventArgs.Empty)
	End Sub

	''' <summary>Loads the model and profiles par from the Constraints workshop, x from -1 to 1 in 100 steps.</summary>
	Private Shared Function ProfilePar() As frmProfile
		Retrieve()
		frmMain.DefInstance.mnuWSConstraints_Click(Nothing, EventArgs.Empty)
		GlobalCurrentConstraint = 0
		AnalysisTests.Act(frmSortConstraints.DefInstance.cboAction, frmSortConstraints.DefInstance.cmdAction, 2)
		Dim prof As frmProfile = frmProfile.DefInstance
		prof.sstProfile.SelectedIndex = 0
		prof.cmdPlotReplot.PerformClick()
		Return prof
	End Function

	''' <summary>The values the profile handed to the chart, from Point A to Point B.</summary>
	Private Shared Function Plotted(ByVal prof As frmProfile) As Double()
		Dim cells(,) As Object = prof.grphProfile.ChartData
		Return Enumerable.Range(0, cells.GetLength(0)).Select(Function(i) CDbl(cells(i, 1))).ToArray()
	End Function

	''' <summary>Opens the Points workshop on the lower bounds point (-1, -1), feasible: one report.</summary>
	Private Shared Function OpenWorkshop() As frmPointsWorkshop
		Retrieve()
		ModalAnswers.Queue("OK")
		frmMain.DefInstance.mnuWSPoints_Click(Nothing, EventArgs.Empty)
		Return frmPointsWorkshop.DefInstance
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	<Fact>
	Public Sub ConstraintProfileOfXSquaredIsAParabola()
		ProgramThread.Run(Sub()
			Dim prof As frmProfile = ProfilePar()
			Dim values() As Double = Plotted(prof)
			Assert.Equal(101, values.Length)
			Assert.InRange(Enumerable.Range(0, 101).Max(Function(i) Math.Abs(values(i) - (-1 + i / 50) ^ 2)), 0, 1.0E-12)
			Assert.Equal({"2E+00", "0"}, {prof.lblLineLength.Text, prof.lblNumErrors.Text})
			' A click in the points grid's first row selects par's only variable.
			prof.fgrdProfilePoints.CurrentCell = New DataGridCell(0, 3)
			Assert.Equal("Selected variable: x", prof.lblSelectedVariable.Text)
		End Sub)
	End Sub

	''' <summary>
	''' With the profile still open on par, the Objectives workshop's profile switches it to obj,
	''' log(x^2) + y from (-1, -1) to (1, 1); it fails at point 50, (0, 0), alone, which the
	''' errors window lists with its coordinates.
	''' </summary>
	<Fact>
	Public Sub ObjectiveProfileListsItsFailedPointInTheErrorsWindow()
		ProgramThread.Run(Sub()
			Dim prof As frmProfile = ProfilePar()
			frmMain.DefInstance.mnuWSObjectives_Click(Nothing, EventArgs.Empty)
			GlobalCurrentObjective = 0
			AnalysisTests.Act(frmSortObjectives.DefInstance.cboAction, frmSortObjectives.DefInstance.cmdAction, 2)
			' Mono raises Activated once the focus event comes back from the X server.
			Dim until As Date = Now.AddSeconds(5)
			Do While prof.Text.EndsWith("par") AndAlso Now < until
				Application.DoEvents()
			Loop
			Assert.Equal("Function Profile for Objective: obj", prof.Text)
			prof.cmdPlotReplot.PerformClick()
			Dim values() As Double = Plotted(prof)
			Assert.Equal({-1.0, 0.0, 1.0}, {values(0), values(50), values(100)})
			Assert.Equal(Math.Log(0.02 ^ 2) - 0.02, values(49), 12)
			Assert.Equal("1", prof.lblNumErrors.Text)
			With frmProfileError.DefInstance
				Assert.True(.Visible)
				Assert.Equal({"50"}, .cbPtNum.Items.Cast(Of Object)().Select(Function(item) item.ToString()).ToArray())
				Dim rows As DataTable = .fgrdProfileErrors.DataSource
				Assert.Equal({"x", "0E+00", "y", "0E+00"}, rows.Rows.Cast(Of DataRow)().SelectMany(Function(r) {CStr(r(1)), CStr(r(2))}).ToArray())
			End With
		End Sub)
	End Sub

	''' <summary>Flatness looks at the selected objective in a 10% box around the point: its slope histogram.</summary>
	<Fact>
	Public Sub FlatnessShowsTheObjectiveSlopesInABoxAroundThePoint()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			GlobalCurrentObjective = 0
			ModalAnswers.Queue("OK")
			AnalysisTests.Act(ws.cboPointAction, ws.cmdAction, 2)
			Assert.Equal({-1.0, -0.9}, {Varb(0).CurBound.lwr, Varb(0).CurBound.upr})
			Dim hist As frmHistogram = Application.OpenForms.OfType(Of frmHistogram)().Single()
			Assert.Equal("Slope Histogram: obj", hist.Text)
			Assert.True(CInt(hist.boNum.Text) > 0)
		End Sub)
	End Sub

	''' <summary>
	''' Cancelling the name adds nothing; a copy of the current point, then a new point at the
	''' lower bounds (opened in edit mode), join the user-defined list.
	''' </summary>
	<Fact>
	Public Sub AddedAndNewPointsJoinTheUserDefinedList()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			ModalAnswers.Queue("Cancel")
			AnalysisTests.Act(ws.cboPointAction, ws.cmdAction, 3)
			Assert.Equal(0, GetNumUserDefinedPts())
			ModalAnswers.Queue("OK")
			AnalysisTests.Act(ws.cboPointAction, ws.cmdAction, 3)
			Assert.Equal("Copy of variable bounds:  lower", WPointsUserDefined(0).name)
			Assert.Equal({-1.0, -1.0}, WPointsUserDefined(0).Coordinates)
			ModalAnswers.Queue("OK")
			AnalysisTests.Act(ws.cboPointAction, ws.cmdAction, 6)
			Assert.True(ws.fraPointModeEdit.Visible)
			ws.cmdDone.PerformClick()
			Assert.Equal(2, GetNumUserDefinedPts())
			Assert.Equal("user-defined point number 1", CurWPoint.name)
			Assert.Equal({-1.0, -1.0}, CurWPoint.Coordinates)
		End Sub)
	End Sub

	''' <summary>
	''' At the middle point (0, 0) lg and obj fail: each button lists its own, under the point's name.
	''' </summary>
	<Fact>
	Public Sub PointErrorsWindowListsTheFunctionsThatFail()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			ws.cboTitle.SelectedIndex = 1
			Assert.Equal({"1", "1"}, {ws.lblFuncEvalErrsCons.Text, ws.lblFuncEvalErrsObjs.Text})
			Dim errs As frmPointFuncEvalErrs = frmPointFuncEvalErrs.DefInstance
			Dim listed As New List(Of String)
			AddHandler errs.FormClosing, Sub() listed.Add(errs.txtPntName.Text & ": " & String.Join(",", errs.lstFunctions.Items.Cast(Of Object)()))
			ModalAnswers.Queue("Close")
			ws.cmdViewFuncEvalErrsCons.PerformClick()
			ModalAnswers.Queue("Close")
			ws.cmdViewFuncEvalErrsObjs.PerformClick()
			Assert.Equal({"Point at variable bounds:  middle: lg", "Point at variable bounds:  middle: obj"}, listed)
		End Sub)
	End Sub
End Class
