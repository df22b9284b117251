Imports System.Linq

''' <summary>
''' Setup > Snap Discrete Variables and the histogram setups, the Variables workshop's bounds from
''' the sampled range, Edit > Copy / Paste, the status bar panels, the demo size stops, and the
''' shape and region rules that the analysis results rest on.
''' </summary>
Public Class SetupTests
	Implements IDisposable

	' n is an integer in [0, 1]: (n - 0.5)^2 >= 0.25 holds at n = 0 and 1 only. lim is linear.
	Private Const Model As String = "Integer Variables n;" & vbLf &
		"Variables x, y, z;" & vbLf &
		"n.up = 1; x.lo = 0; x.up = 2; y.lo = 0; y.up = 2;" & vbLf &
		"Equations c, lim, obj;" & vbLf &
		"c..   sqr(n - 0.5) =g= 0.25;" & vbLf &
		"lim.. x + y =l= 1;" & vbLf &
		"obj.. z =e= x + y;" & vbLf &
		"Model m /all/;" & vbLf &
		"solve m using nlp minimizing z;" & vbLf

	''' <summary>Loads the model through File > Retrieve GAMS Model and sets 40 lines in Setup > Sampling.</summary>
	Private Shared Sub Retrieve()
		Dim fileName As String = Path.Combine(TestFiles.Folder, "setup.gms")
		File.WriteAllText(fileName, Model)
		ModalAnswers.Queue(fileName)
		frmMain.DefInstance.mnuFileStartGams_Click(Nothing, EventArgs.Empty)
		frmMain.DefInstance.mnuSetSampling_Click(Nothing, EventArgs.Empty)
		frmSample.DefInstance.boNumLineSegs.Text = "40"
		frmSample.DefInstance.cmdOk.PerformClick()
	End Sub

	''' <summary>Runs Constraints workshop action n (0 analyzes all).</summary>
	Private Shared Sub ConstraintsAction(Optional ByVal n As Integer = 0)
		frmMain.DefInstance.mnuWSConstraints_Click(Nothing, EventArgs.Empty)
		AnalysisTests.Act(frmSortConstraints.DefInstance.cboAction, frmSortConstraints.DefInstance.cmdAction, n)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	''' <summary>Snapped, n is 0 or 1 and c always holds: its effectiveness drops from about 1 to 0.</summary>
	<Fact>
	Public Sub SnapDiscreteVariablesJudgesEffectivenessAtIntegers()
		ProgramThread.Run(Sub()
			Retrieve()
			ConstraintsAction()
			Assert.InRange(CDbl(Con(0).Effectiveness), 0.9, 1.0)
			frmMain.DefInstance.mnuSetSnapDiscreteVariables_Click(Nothing, EventArgs.Empty)
			Try
				Assert.True(frmMain.DefInstance.mnuSetSnapDiscreteVariables.Checked)
				ConstraintsAction()
				Assert.Equal("0.0000", Con(0).Effectiveness)
			Finally
				frmMain.DefInstance.mnuSetSnapDiscreteVariables_Click(Nothing, EventArgs.Empty)
			End Try
			Assert.False(SnapDiscreteVariables)
		End Sub)
	End Sub

	''' <summary>
	''' Each histogram setup: a limit out of order is put back when its box is left, one in order is
	''' kept by OK for the analysis; blanking a limit and Reset bring back the ten defaults.
	''' </summary>
	<Theory>
	<InlineData("mnuSetHistFuncVal_Click", "Function Value Histogram Setup")>
	<InlineData("mnuSetHistSlope_Click", "Slope Histogram Setup")>
	<InlineData("mnuSetHistLine_Click", "Line Length Histogram Setup")>
	Public Sub HistogramSetupKeepsItsLimits(ByVal handler As String, ByVal title As String)
		ProgramThread.Run(Sub()
			Dim open As Func(Of frmHistSetup) = Function()
				CallByName(frmMain.DefInstance, handler, CallType.Method, Nothing, EventArgs.Empty)
				Return Application.OpenForms.OfType(Of frmHistSetup)().Single(Function(f) f.Text = title)
			End Function
			' Types into box i and leaves it for the box before.
			Dim type As Action(Of frmHistSetup, Integer, String) = Sub(f, i, text)
				f.ActiveControl = f.CellLim(i)
				f.CellLim(i).Text = text
				f.ActiveControl = f.CellLim(i - 1)
			End Sub
			Dim setup As frmHistSetup = open()
			Dim limits() As Double = {SlopeHistLimits, FuncvalHistLimits, LineHistLimits}(CInt(setup.Tag))
			ModalAnswers.Queue("OK")
			type(setup, 9, "50")
			Assert.Equal("1000", setup.CellLim(9).Text)
			type(setup, 9, "2000")
			setup.cmdOk.PerformClick()
			Assert.Contains("order", ModalAnswers.Seen.Single())
			Assert.Equal(2000.0, limits(9))
			setup = open()
			Assert.Equal("2000", setup.CellLim(9).Text)
			type(setup, 1, "")
			Assert.Equal("", setup.CellLim(9).Text)
			setup.cmdReset.PerformClick()
			setup.cmdOk.PerformClick()
			Assert.Equal(1000.0, limits(9))
		End Sub)
	End Sub

	''' <summary>
	''' After the enclosure analysis (lim in the enclosure), the bounds from the sampled range lie
	''' inside x + y &lt;= 1.
	''' </summary>
	<Fact>
	Public Sub BoundsFromTheSampledRangeFollowTheEnclosure()
		ProgramThread.Run(Sub()
			Retrieve()
			ConstraintsAction()
			GlobalCurrentConstraint = 1
			ModalAnswers.Queue("Maximum Analysis")
			ConstraintsAction(4)
			' The analysis asks frmFeasible for its search of a first point in the enclosure: 5 points of 20 steps, OK.
			Dim feasible As frmFeasible = frmFeasible.DefInstance
			Dim answer As EventHandler = Sub()
				If feasible.Visible Then feasible.BeginInvoke(New MethodInvoker(Sub()
					feasible.txtNumPoints.Text = "5"
					feasible.txtMaxIterations.Text = "20"
					feasible.cmdOK.PerformClick()
				End Sub))
			End Sub
			AddHandler feasible.VisibleChanged, answer
			ConstraintsAction(5)
			RemoveHandler feasible.VisibleChanged, answer
			Assert.True(frmConvexEnclosureResults.DefInstance.Visible)
			frmMain.DefInstance.mnuWSVariables_Click(Nothing, EventArgs.Empty)
			AnalysisTests.Act(frmSortVariables.DefInstance.cboAction, frmSortVariables.DefInstance.cmdAction, 5)
			For i As Integer = 1 To 2
				Assert.Equal(Varb(i).MaxSampled, Varb(i).CurBound.upr)
				Assert.InRange(Varb(i).CurBound.upr, 0.5, 1.0)
				Assert.InRange(Varb(i).CurBound.lwr, 0.0, 0.5)
			Next i
		End Sub)
	End Sub

	''' <summary>Edit opened with an empty clipboard, Edit > Copy / Paste between two text boxes of Setup > Sampling, and Copy of the Variables workshop's grid.</summary>
	<Fact>
	Public Sub CopyAndPasteUseTheActiveControl()
		ProgramThread.Run(Sub()
			Retrieve()
			frmMain.DefInstance.mnuSetSampling_Click(Nothing, EventArgs.Empty)
			Clipboard.Clear()
			With frmSample.DefInstance
				.ActiveControl = .boNumLineSegs
				frmMain.DefInstance.mnuEdit_Popup(Nothing, EventArgs.Empty)
				Assert.True(frmMain.DefInstance.mnuEditCopy.Enabled)
				Assert.False(frmMain.DefInstance.mnuEditPaste.Enabled)
				.boNumLineSegs.SelectAll()
				frmMain.DefInstance.mnuEditCopy_Click(Nothing, EventArgs.Empty)
				frmMain.DefInstance.mnuEdit_Popup(Nothing, EventArgs.Empty)
				Assert.True(frmMain.DefInstance.mnuEditPaste.Enabled)
				.ActiveControl = .boNumPtsPerLine
				frmMain.DefInstance.mnuEditPaste_Click(Nothing, EventArgs.Empty)
				Assert.Equal("40", .boNumPtsPerLine.Text)
				.cmdCancel.PerformClick()
			End With
			frmMain.DefInstance.mnuWSVariables_Click(Nothing, EventArgs.Empty)
			' Focus opens the current cell's edit box; the grid itself is then made active, as after
			' a click on a column header.
			With frmSortVariables.DefInstance
				.fgrdVariables.Focus()
				.ActiveControl = .fgrdVariables
			End With
			frmMain.DefInstance.mnuEditCopy_Click(Nothing, EventArgs.Empty)
			Dim rows() As String = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
			Assert.Equal({"n, 0, Integer", "x, 1, Real", "y, 2, Real"}, rows.Select(Function(r) String.Join(",", r.Split(","c).Take(3))).ToArray())
		End Sub)
	End Sub

	''' <summary>Panel 0 names the model and reloads it; panels 1 to 4 open the four workshops.</summary>
	<Fact>
	Public Sub StatusBarPanelsOpenTheWorkshopsAndReload()
		ProgramThread.Run(Sub()
			Retrieve()
			Dim bar As StatusBar = frmMain.DefInstance.sbStatus
			Dim click As Action(Of Integer) = Sub(i) GetType(StatusBar).GetMethod("OnPanelClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {New StatusBarPanelClickEventArgs(bar.Panels(i), MouseButtons.Left, 1, 0, 0)})
			Assert.Equal("Model: setup.gms", bar.Panels(0).Text)
			ModalAnswers.Queue("OK")
			Dim workshops() As Form = {frmSortVariables.DefInstance, frmSortConstraints.DefInstance, frmSortObjectives.DefInstance, frmPointsWorkshop.DefInstance}
			For i As Integer = 1 To 4
				click(i)
				Assert.True(workshops(i - 1).Visible)
			Next i
			frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty)
			ModalAnswers.Queue(Path.Combine(TestFiles.Folder, "setup.gms"))
			click(0)
			Assert.True(ModelLoaded)
			Assert.Equal("Model: setup.gms", bar.Panels(0).Text)
		End Sub)
	End Sub

	''' <summary>Calls a private rule of modFuncAnalyse.</summary>
	Private Shared Function Rule(ByVal name As String, ParamArray args() As Object) As Integer
		Return CInt(GetType(frmMain).Assembly.GetType("MProbe.modFuncAnalyse").GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, args))
	End Function

	''' <summary>
	''' The shape from the five bands of chord minus function (nlNeg, nlPos, alPos, alNeg, lin) and
	''' the math errors: positive (below the chord) is convex.
	''' </summary>
	<Theory>
	<InlineData(0, 0, 0, 0, 24, 0, c_EShapeError)>
	<InlineData(0, 0, 0, 0, 30, 6, c_ETooManyMathErrs)>
	<InlineData(0, 0, 0, 0, 30, 5, c_Elin)>
	<InlineData(0, 0, 5, 0, 25, 0, c_EalmostLinConvex)>
	<InlineData(0, 0, 0, 5, 25, 0, c_EalmostLinConcave)>
	<InlineData(0, 0, 5, 5, 25, 0, c_EalmostLinBoth)>
	<InlineData(0, 30, 5, 0, 0, 0, c_Econv)>
	<InlineData(0, 30, 0, 1, 0, 0, c_EalmostConv)>
	<InlineData(30, 0, 0, 5, 0, 0, c_Econc)>
	<InlineData(30, 0, 1, 0, 0, 0, c_EalmostConc)>
	<InlineData(15, 15, 0, 0, 0, 0, c_Eboth)>
	Public Sub FunctionShapeRules(ByVal nlNeg As Integer, ByVal nlPos As Integer, ByVal alPos As Integer, ByVal alNeg As Integer, ByVal lin As Integer, ByVal errors As Integer, ByVal shape As Integer)
		Assert.Equal(shape, Rule("DeduceFunctionShape", nlNeg, nlPos, alPos, alNeg, lin, errors))
	End Sub

	''' <summary>
	''' The region effect of a shape and a relation: convex below (&lt;=) and concave above (&gt;=)
	''' keep the region convex, the other side or an equality does not.
	''' </summary>
	<Theory>
	<InlineData(c_Elin, c_Equality, c_RegionConvex)>
	<InlineData(c_EalmostLinBoth, c_LTConst, c_RegionAlmost)>
	<InlineData(c_EalmostLinConvex, c_LTConst, c_RegionConvex)>
	<InlineData(c_EalmostLinConvex, c_GTConst, c_RegionAlmost)>
	<InlineData(c_EalmostLinConcave, c_GTConst, c_RegionConvex)>
	<InlineData(c_EalmostLinConcave, c_LTConst, c_RegionAlmost)>
	<InlineData(c_Econv, c_LTConst, c_RegionConvex)>
	<InlineData(c_Econv, c_GTConst, c_RegionNonconvex)>
	<InlineData(c_Econv, c_Interval, c_RegionNonconvex)>
	<InlineData(c_EalmostConv, c_LTConst, c_RegionAlmost)>
	<InlineData(c_Econc, c_GTConst, c_RegionConvex)>
	<InlineData(c_Econc, c_Equality, c_RegionNonconvex)>
	<InlineData(c_EalmostConc, c_GTConst, c_RegionAlmost)>
	<InlineData(c_Eboth, c_LTConst, c_RegionNonconvex)>
	<InlineData(c_EShapeError, c_LTConst, c_RegionShapeErrors)>
	<InlineData(c_ETooManyMathErrs, c_LTConst, c_RegionMathErrors)>
	Public Sub RegionEffectRules(ByVal shape As Short, ByVal relation As Short, ByVal effect As Integer)
		Assert.Equal(effect, Rule("DeduceRegionEffect", shape, relation))
	End Sub

	''' <summary>A function of 6 variables passes the demo limit, one of 7 trips it (and marks the exit).</summary>
	<Theory>
	<InlineData(c_Const, 6, 0)>
	<InlineData(c_Const, 7, 1)>
	<InlineData(c_Obj, 7, 1)>
	Public Sub FunctionSizeLimit(ByVal kind As Short, ByVal size As Integer, ByVal trips As Integer)
		ReDim Con(0)
		ReDim Obj(0)
		Con(0).NumVars = size
		Obj(0).NumVars = size
		Assert.Equal(trips, CInt(StudentVersionMoreThanMaxVarbsPerFunc(kind, 0)))
		Assert.Equal(trips = 1, StudentSizeExit)
		StudentSizeExit = False
	End Sub
End Class
