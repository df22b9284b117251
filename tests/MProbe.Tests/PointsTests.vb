''' <summary>
''' The Points workshop's actions and edit mode, and the profile's end points from the workshop and
''' from a point file, on a small GAMS model: x in [0.1, 0.2], y in [-5, 5], x + y >= 1, minimize
''' (x - 1)^2 + y. The workshop opens on the lower bounds point (0.1, -5), which violates c.
''' </summary>
Public Class PointsTests
	Implements IDisposable

	Private Const Model As String = "Variables x, y, z;" & vbLf &
		"x.lo = 0.1; x.up = 0.2; y.lo = -5; y.up = 5;" & vbLf &
		"Equations c, obj;" & vbLf &
		"c..   x + y =g= 1;" & vbLf &
		"obj.. z =e= sqr(x - 1) + y;" & vbLf &
		"Model m /all/;" & vbLf &
		"solve m using nlp minimizing z;" & vbLf

	''' <summary>
	''' Loads the model through File > Retrieve GAMS Model and opens the Points workshop, whose
	''' first point is reported as the closest to feasibility and the best found.
	''' </summary>
	Private Shared Function OpenWorkshop() As frmPointsWorkshop
		ModalAnswers.Queue(NewFile("points.gms", Model))
		frmMain.DefInstance.mnuFileStartGams_Click(Nothing, EventArgs.Empty)
		ModalAnswers.Queue("OK")
		frmMain.DefInstance.mnuWSPoints_Click(Nothing, EventArgs.Empty)
		Assert.Single(ModalAnswers.Seen)
		Return frmPointsWorkshop.DefInstance
	End Function

	Friend Shared Function NewFile(ByVal name As String, Optional ByVal text As String = Nothing) As String
		Dim fileName As String = Path.Combine(TestFiles.Folder, name)
		If text Is Nothing Then File.Delete(fileName) Else File.WriteAllText(fileName, text)
		Return fileName
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	<Fact>
	Public Sub AWrittenPointIsReadBackWithTheSameValues()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			' The middle point is closer to feasibility: one report.
			ModalAnswers.Queue("OK")
			ws.cboTitle.SelectedIndex = 1
			Dim written() As Double = CurWPoint.Coordinates
			Assert.Equal((0.1 + 0.2) / 2, written(0))
			Dim pointFile As String = NewFile("written.pnt")
			ModalAnswers.Queue(pointFile)
			ws.cboPointAction.SelectedIndex = 5
			ModalAnswers.Queue(pointFile)
			ws.cboPointAction.SelectedIndex = 4
			Assert.Equal(1, GetNumUserDefinedPts())
			Assert.Equal("Point at variable bounds:  middle", WPointsUserDefined(0).name)
			Assert.Equal(written, WPointsUserDefined(0).Coordinates)
			Assert.Equal(written, CurWPoint.Coordinates)
		End Sub)
	End Sub

	''' <summary>
	''' Pairs may be spaced or broken across lines; a second point is added after the first, and
	''' removing the current point leaves the other.
	''' </summary>
	<Fact>
	Public Sub ReadPointsAreAddedAndTheCurrentOneCanBeRemoved()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			' (0.12, 1) is feasible: the new closest to feasibility, reported.
			ModalAnswers.Queue(NewFile("one.pnt", "Candidate = one" & vbLf & "x=0.12  y = 1" & vbLf), "OK")
			ws.cboPointAction.SelectedIndex = 4
			ModalAnswers.Queue(NewFile("two.pnt", "Candidate = two" & vbLf & "Description = d" & vbLf & "x= 0.14 y" & vbLf & "=2" & vbLf & "Candidate = three" & vbLf & "x=0.2" & vbLf))
			ws.cmdAction.PerformClick()
			Assert.Equal(2, GetNumUserDefinedPts())
			Assert.Equal({"one", "two", "d"}, {WPointsUserDefined(0).name, WPointsUserDefined(1).name, WPointsUserDefined(1).description})
			Assert.Equal({0.12, 1.0}, WPointsUserDefined(0).Coordinates)
			Assert.Equal({0.14, 2.0}, WPointsUserDefined(1).Coordinates)
			Assert.Equal("two", CurWPoint.name)
			ws.cboPointAction.SelectedIndex = 7
			Assert.Equal(1, GetNumUserDefinedPts())
			Assert.Equal("one", CurWPoint.name)
		End Sub)
	End Sub

	''' <summary>
	''' x has two finite bounds, so leaving it out asks for its value; a file without values is
	''' refused.
	''' </summary>
	<Fact>
	Public Sub AVariableLeftOutOfTheFileIsSetInTheUnassignedDialog()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			ModalAnswers.Queue(NewFile("partial.pnt", "Candidate = partial" & vbLf & "y=3" & vbLf), "Middle of Bounds", "OK")
			ws.cboPointAction.SelectedIndex = 4
			Assert.StartsWith("Unassigned Variables", ModalAnswers.Seen(1))
			Assert.Equal({0.1 + (0.2 - 0.1) / 2, 3.0}, CurWPoint.Coordinates)
			Dim coords(1) As Double
			ModalAnswers.Queue(NewFile("none.pnt", "x=1" & vbLf))
			Assert.Equal(-3, CInt(ReadPointFromFile(coords, "", "")))
		End Sub)
	End Sub

	''' <summary>
	''' 10% of the ranges 0.1 and 10 around the lower bounds point, cut at the lower bounds.
	''' </summary>
	<Fact>
	Public Sub XPercentBoxNarrowsTheTempBoundsAroundThePoint()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			ModalAnswers.Queue("OK")
			ws.cboPointAction.SelectedIndex = 1
			Assert.Equal({0.1, 0.1 + 10 / 200 * (0.2 - 0.1), -5.0, -4.5},
				{Varb(0).CurBound.lwr, Varb(0).CurBound.upr, Varb(1).CurBound.lwr, Varb(1).CurBound.upr})
		End Sub)
	End Sub

	''' <summary>
	''' In edit mode a point file replaces the values, a grid edit changes one, and Exit Edit Mode
	''' keeps them in the user-defined point.
	''' </summary>
	<Fact>
	Public Sub EditsAreKeptOnExitEditMode()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			ModalAnswers.Queue(NewFile("one.pnt", "Candidate = one" & vbLf & "x=0.12 y=1" & vbLf), "OK")
			ws.cboPointAction.SelectedIndex = 4
			ws.cmdEdit.PerformClick()
			ModalAnswers.Queue(NewFile("edit.pnt", "Candidate = other" & vbLf & "x=0.2 y=4" & vbLf))
			ws.cmdReadPtFromFile.PerformClick()
			' y's row is made current and edited; Exit Edit Mode takes the edit still in it.
			ws.fgrdEditPoint.CurrentCell = New DataGridCell(1, 3)
			ws.fgrdEditPoint.Item(1, 3) = 5.0
			ws.cmdDone.PerformClick()
			Assert.True(ws.fraPointModeInfo.Visible)
			Assert.Equal("one", WPointsUserDefined(0).name)
			Assert.Equal({0.2, 5.0}, WPointsUserDefined(0).Coordinates)
			Assert.Equal({0.2, 5.0}, CurWPoint.Coordinates)
		End Sub)
	End Sub

	''' <summary>A coordinate that is not a number is refused with a message and keeps its value; editing goes on.</summary>
	<Fact>
	Public Sub ANonNumericCoordinateIsRefused()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			' The lower bounds point is copied to a user-defined point under the name offered.
			ModalAnswers.Queue("OK")
			ws.cmdEdit.PerformClick()
			ws.fgrdEditPoint.CurrentCell = New DataGridCell(1, 3)
			ws.fgrdEditPoint.Item(1, 3) = "abc"
			ModalAnswers.Queue("OK")
			ws.fgrdEditPoint.CurrentCell = New DataGridCell(0, 3)
			Assert.Contains("Input must be numeric!", ModalAnswers.Seen(0))
			Assert.Equal(-5.0, CDbl(ws.fgrdEditPoint.Item(1, 3)))
			ws.fgrdEditPoint.Item(0, 3) = 0.15
			ws.fgrdEditPoint.CurrentCell = New DataGridCell(1, 3)
			Assert.Equal({0.15, -5.0}, CurWPoint.Coordinates)
		End Sub)
	End Sub

	<Fact>
	Public Sub ProfileTakesPointAFromTheWorkshopAndPointBFromAFile()
		ProgramThread.Run(Sub()
			OpenWorkshop()
			' As the Constraints workshop's profile action does for constraint c.
			CurFuncType = 1
			CurFuncNum = 0
			Dim prof As frmProfile = frmProfile.DefInstance
			prof.Show()
			prof.sstProfile.SelectedIndex = 2
			prof.cmdGetPointAFromPtsWS.PerformClick()
			ModalAnswers.Queue(NewFile("b.pnt", "Candidate = b" & vbLf & "x=0.2 y=4" & vbLf))
			prof.cmdReadPointB.PerformClick()
			Assert.Equal({0.1, -5.0}, PointA)
			Assert.Equal({0.2, 4.0}, PointB)
			Assert.True(prof.optAStaticMan.Checked And prof.optBManual.Checked)
		End Sub)
	End Sub
	''' <summary>
	''' Random sampling of (x, y) in [0.1, 0.2] x [-5, 5] finds points that satisfy c: the closest
	''' to feasibility is replaced, and the report says so.
	''' </summary>
	<Fact>
	Public Sub RandomSamplingReportsThePointsItFound()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			ModalAnswers.Queue("OK")
			ws.cmdAction.PerformClick()
			Assert.Equal(0, WPointClosestToFeas.NINF)
			Assert.Contains("A new point closest to feasibility has been recorded.", ModalAnswers.Seen(0))
		End Sub)
	End Sub
	''' <summary>
	''' Get a near-feasible point: frmFeasible's OK starts the consensus search from random points,
	''' whose point satisfies c and becomes the closest to feasibility.
	''' </summary>
	<Fact>
	Public Sub NearFeasiblePointActionFindsAPointThatSatisfiesC()
		ProgramThread.Run(Sub()
			Dim ws As frmPointsWorkshop = OpenWorkshop()
			' The search starts from random points: a fixed sequence, from which it finds one.
			Rnd(-1)
			Randomize(1)
			ModalAnswers.Queue("OK", "OK")
			AnalysisTests.AnswerFeasible(Sub() ws.cboPointAction.SelectedIndex = 8)
			Assert.Equal("MProbe Near-feasible point found.", ModalAnswers.Seen(0).Trim())
			Assert.Equal(0, WPointClosestToFeas.NINF)
		End Sub)
	End Sub
End Class
