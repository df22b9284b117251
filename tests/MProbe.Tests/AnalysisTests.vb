Imports System.Linq

''' <summary>
''' The analysis jobs on a loaded model, from their menus and buttons, and the rules they rest on.
''' </summary>
Public Class AnalysisTests
	Implements IDisposable

	' circ is convex (<=), lin linear (>=), conc concave (>=): all three give a convex region.
	Private Const Model As String =
"Variables x, y, z;
x.lo = -2; x.up = 2; y.lo = -2; y.up = 2;
Equations circ, lin, conc, obj;
circ..  sqr(x) + sqr(y) =l= 2;
lin..   x + y =g= -1;
conc..  -sqr(x) - sqr(y) =g= -3;
obj..   z =e= sqr(x - 1) + sqr(y);
Model m /all/;
solve m using nlp minimizing z;
"

	''' <summary>Loads the model (or the one given) through File > Retrieve GAMS Model and sets 40 lines in Setup > Sampling.</summary>
	Friend Shared Sub Retrieve(Optional ByVal text As String = Model)
		Dim fileName As String = Path.Combine(TestFiles.Folder, "analysis.gms")
		IO.File.WriteAllText(fileName, text)
		ModalAnswers.Queue(fileName)
		frmMain.DefInstance.mnuFileStartGams_Click(Nothing, EventArgs.Empty)
		frmMain.DefInstance.mnuSetSampling_Click(Nothing, EventArgs.Empty)
		frmSample.DefInstance.boNumLineSegs.Text = "40"
		frmSample.DefInstance.cmdOk.PerformClick()
	End Sub

	''' <summary>Chooses an action of a workshop; choosing it runs it, as for the user.</summary>
	Friend Shared Sub Act(ByVal box As ComboBox, ByVal button As Button, ByVal index As Integer)
		If box.SelectedIndex = index Then button.PerformClick() Else box.SelectedIndex = index
	End Sub

	''' <summary>Clicks a button of a window as soon as it is shown (for windows that are not modal, or open further dialogs).</summary>
	Friend Shared Sub ClickWhenShown(ByVal f As Form, ByVal b As Button)
		AddHandler f.Shown, Sub() f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
	End Sub

	''' <summary>Runs body, clicking OK of frmFeasible (not modal, only hidden after use) whenever it waits for its answer.</summary>
	Friend Shared Sub AnswerFeasible(ByVal body As Action)
		Dim f As frmFeasible = frmFeasible.DefInstance
		Using t As New Timer With {.Interval = 50, .Enabled = True}
			AddHandler t.Tick, Sub() If f.Visible AndAlso f.CalledFrom <> "" Then f.cmdOK.PerformClick()
			body()
		End Using
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	<Fact>
	Public Sub ConstraintsWorkshopAnalysesAndShowsHistograms()
		ProgramThread.Run(Sub()
			Retrieve()
			frmMain.DefInstance.mnuWSConstraints_Click(Nothing, EventArgs.Empty)
			Dim c As frmSortConstraints = frmSortConstraints.DefInstance
			Act(c.cboAction, c.cmdAction, 0)
			Assert.Equal({"Convex", "Linear", "Concave"}, Enumerable.Range(0, 3).Select(Function(i) StringFromConst(Con(i).EmpShape)).ToArray())
			Assert.Equal({28, 28, 28}, Enumerable.Range(0, 3).Select(Function(i) CInt(Con(i).RegShape)).ToArray())
			' circ is violated outside the circle of radius sqrt(2) in the 4 x 4 box: about 1 - 2 pi / 16 on a random sample.
			Assert.InRange(CDbl(Con(0).Effectiveness), 0.4, 0.8)
			GlobalCurrentConstraint = 0
			Act(c.cboAction, c.cmdAction, 1)
			With frmHistogramChoice.DefInstance
				Assert.Equal("circ", .lblFunctionName.Text)
				.cmdShape.PerformClick()
				.cmdFunctionValue.PerformClick()
				.cmdSlope.PerformClick()
				.cmdLineLength.PerformClick()
			End With
			Dim titles As String() = Application.OpenForms.OfType(Of frmHistogram)().Select(Function(f) f.Text).ToArray()
			Assert.Equal(4, titles.Count(Function(t) t.EndsWith(": circ")))
			Act(c.cboAction, c.cmdAction, 3)
			Assert.Equal("2 of 2 variables visible", frmSortVariables.DefInstance.lblNumVisible.Text)
			' Sampling behaviour > Maximum Analysis puts the three convex-region constraints in the enclosure.
			ModalAnswers.Queue("Maximum Analysis")
			Act(c.cboAction, c.cmdAction, 4)
			Assert.Equal({39, 39, 39}, Enumerable.Range(0, 3).Select(Function(i) CInt(Con(i).Sampling)).ToArray())
		End Sub)
	End Sub

	<Fact>
	Public Sub ObjectivesWorkshopAnalysesAndSwitchesTheSense()
		ProgramThread.Run(Sub()
			Retrieve()
			frmMain.DefInstance.mnuWSObjectives_Click(Nothing, EventArgs.Empty)
			Dim o As frmSortObjectives = frmSortObjectives.DefInstance
			Act(o.cboAction, o.cmdAction, 0)
			Assert.Equal({"Convex", "Global optimum possible"}, {StringFromConst(Obj(0).EmpShape), StringFromConst(Obj(0).RegShape)})
			' The best sample of (x - 1)^2 + y^2 is near its minimum 0.
			Assert.InRange(CDbl(Obj(0).Effectiveness), 0, 0.5)
			ModalAnswers.Queue("OK")
			Act(o.cboAction, o.cmdAction, 4)
			Assert.Contains("best found point for 1 of 1", ModalAnswers.Seen.Single())
			Act(o.cboAction, o.cmdAction, 5)
			Assert.Equal(c_Max, CInt(Obj(0).BoundType))
			Act(o.cboAction, o.cmdAction, 6)
			Dim sense As frmSetObjectiveSense = frmSetObjectiveSense.DefInstance
			GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sense.lstObjs, {EventArgs.Empty})
			Assert.Equal(c_Min, CInt(Obj(0).BoundType))
			Assert.StartsWith("Min", CStr(sense.lstObjs.Items(0)))
		End Sub)
	End Sub

	<Fact>
	Public Sub VariablesWorkshopChangesAndResetsBounds()
		ProgramThread.Run(Sub()
			Retrieve()
			frmMain.DefInstance.mnuWSVariables_Click(Nothing, EventArgs.Empty)
			Dim v As frmSortVariables = frmSortVariables.DefInstance
			AddHandler frmChangeABound.DefInstance.Shown, Sub() frmChangeABound.DefInstance.txtNewUprBnd.Text = "1"
			GlobalCurrentVariable = 0
			ModalAnswers.Queue("Save and Exit")
			Act(v.cboAction, v.cmdAction, 0)
			Assert.Equal(1.0, Varb(0).CurBound.upr)
			AddHandler frmChangeBounds.DefInstance.Shown, Sub() frmChangeBounds.DefInstance.boLower.Text = "-1"
			ClickWhenShown(frmChangeBounds.DefInstance, frmChangeBounds.DefInstance.cmdSave)
			ModalAnswers.Queue("OK")
			Act(v.cboAction, v.cmdAction, 1)
			Assert.Contains("2 of 2 lower bounds updated", ModalAnswers.Seen.Single())
			Assert.Equal({-1.0, 2.0, -1.0, 2.0}, {Varb(0).CurBound.lwr, Varb(0).CurBound.upr, Varb(1).CurBound.lwr, Varb(1).CurBound.upr})
			Act(v.cboAction, v.cmdAction, 2)
			Assert.Equal({-2.0, 2.0}, {Varb(0).CurBound.lwr, Varb(0).CurBound.upr})
			Act(v.cboAction, v.cmdAction, 3)
			Assert.Equal("3 of 3 constraints visible", frmSortConstraints.DefInstance.lblNumVisible.Text)
			Act(v.cboAction, v.cmdAction, 4)
			Assert.Equal("1 of 1 objectives visible", frmSortObjectives.DefInstance.lblNumVisible.Text)
		End Sub)
	End Sub
	''' <summary>
	''' Sort asks for a column until a header click selects one; descending then lists y before x.
	''' </summary>
	<Fact>
	Public Sub VariablesWorkshopSortsByTheClickedColumn()
		ProgramThread.Run(Sub()
			Retrieve()
			frmMain.DefInstance.mnuWSVariables_Click(Nothing, EventArgs.Empty)
			Dim v As frmSortVariables = frmSortVariables.DefInstance
			ModalAnswers.Queue("OK")
			v.cmdSort.PerformClick()
			Assert.Contains("No column is selected", ModalAnswers.Seen.Single())
			Dim cell As Drawing.Rectangle = v.fgrdVariables.GetCellBounds(0, 0)
			Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y - 2, 0)
			GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v.fgrdVariables, {click})
			v.cboSortOrder.SelectedIndex = 1
			Dim view As Data.DataView = CType(v.fgrdVariables.DataSource, Data.DataTable).DefaultView
			Assert.Equal({"y", "x"}, {view(0)(0), view(1)(0)})
		End Sub)
	End Sub

	''' <summary>
	''' A workshop grid with no rows, filtered to none or new after its model is closed, takes and
	''' loses the focus and takes a click: no current row is left to edit or read.
	''' </summary>
	<Fact>
	Public Sub WorkshopGridWithNoRowsTakesAClick()
		ProgramThread.Run(Sub()
			Retrieve()
			frmMain.DefInstance.mnuWSVariables_Click(Nothing, EventArgs.Empty)
			Dim v As frmSortVariables = frmSortVariables.DefInstance
			v.cboShowOnly.SelectedIndex = 1
			Assert.Equal("type: binary: 0 of 2 variables visible", v.cboShowOnly.Text & ": " & v.lblNumVisible.Text)
			v.cmdShowOnly.Select()
			v.fgrdVariables.Select()
			Dim mouseDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
			mouseDown.Invoke(v.fgrdVariables, {New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0)})
			v.cmdShowOnly.Select()
			frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty)
			mouseDown.Invoke(frmSortVariables.DefInstance.fgrdVariables, {New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0)})
		End Sub)
	End Sub
End Class
