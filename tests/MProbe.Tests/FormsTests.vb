Imports System.Linq

''' <summary>
''' frmFeasible, frmShape and IntervalTighten, through the menus and buttons that reach them, on
''' a model with x + y &lt;= 4 and x, y in [0, 10].
''' </summary>
Public Class FormsTests
	Implements IDisposable

	Private Const Model As String =
"NAME          CUTBOX
ROWS
 N  COST
 L  LIM
COLUMNS
    X         COST         1   LIM          1
    Y         COST         1   LIM          1
RHS
    RHS       LIM          4
BOUNDS
 UP BND       X           10
 UP BND       Y           10
ENDATA
"

	Private Shared Sub Retrieve()
		Dim path As String = IO.Path.Combine(TestFiles.Folder, "formstest.mps")
		IO.File.WriteAllText(path, Model)
		ProgramThread.Run(Sub()
			ModalAnswers.Queue(path)
			frmMain.DefInstance.mnuFileStartMPS_Click(Nothing, EventArgs.Empty)
		End Sub)
	End Sub

	''' <summary>Runs Variables workshop action n.</summary>
	Private Shared Sub VariablesAction(ByVal n As Integer)
		With frmSortVariables.DefInstance
			.Show()
			.cboAction.SelectedIndex = n
			.cmdAction.PerformClick()
		End With
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub()
			If ModelLoaded Then CleanupModel()
			ShapeHistSetToDefault(ShapeHistLimits, ShapeHistCellsUsed)
		End Sub)
	End Sub

	''' <summary>
	''' Variables workshop > Tighten Bounds: x and y keep the feasible [0, 3.5] and lose the part
	''' above 4 that the constraint cuts away.
	''' </summary>
	<Fact>
	Public Sub TightenBoundsNarrowsTheBoxToTheConstraint()
		Retrieve()
		ProgramThread.Run(Sub()
			VariablesAction(6)
			For i As Integer = 0 To 1
				Assert.Equal(0.0, Varb(i).CurBound.lwr)
				Assert.InRange(Varb(i).CurBound.upr, 3.5, 4.0)
				Assert.Equal(10.0, Varb(i).Bound.upr)
			Next i
		End Sub)
	End Sub

	''' <summary>
	''' Variables workshop > Tighten via constraint consensus: OK stores the parameters and runs the
	''' search, which reports its near-feasible points and narrows the box around them.
	''' </summary>
	<Fact>
	Public Sub ConstraintConsensusFindsNearFeasiblePoints()
		Retrieve()
		ProgramThread.Run(Sub()
			VariablesAction(7)
			frmFeasible.DefInstance.txtNumPoints.Text = "20"
			ModalAnswers.Queue("OK")
			frmFeasible.DefInstance.cmdOK.PerformClick()
			Assert.Equal(20, NumRandomPoints)
			Assert.Equal(0.000001, estSINFtolerance)
			Assert.Equal("", frmFeasible.DefInstance.CalledFrom)
			Assert.Contains("Bounds tightened on 2 of 2 variables.", ModalAnswers.Seen.Single())
			Assert.InRange(Varb(0).CurBound.upr, 0.0, 9.9)
		End Sub)
	End Sub

	''' <summary>Cancel ends the caller's wait with CalledFrom still set, so nothing is searched.</summary>
	<Fact>
	Public Sub CancelLeavesTheCallerWithoutASearch()
		Retrieve()
		ProgramThread.Run(Sub()
			VariablesAction(7)
			frmFeasible.DefInstance.cmdCancel.PerformClick()
			Assert.True(frmFeasible.DefInstance.Done)
			Assert.Equal("TightenBounds", frmFeasible.DefInstance.CalledFrom)
			Assert.False(frmFeasible.DefInstance.Visible)
			Assert.Equal(10.0, Varb(0).CurBound.upr)
		End Sub)
	End Sub

	''' <summary>
	''' Setup > Histograms > Shape: the positive limits are mirrored below zero, the first two become
	''' the tolerances, and Reset brings back the defaults.
	''' </summary>
	<Fact>
	Public Sub ShapeSetupEditsTheLimitsAndResetRestoresThem()
		ProgramThread.Run(Sub()
			frmMain.DefInstance.mnuSetHistShape_Click(Nothing, EventArgs.Empty)
			With frmShape.DefInstance
				Assert.Equal({"0.0001", "0.1", "1", "10", "100", "1000"}, Enumerable.Range(0, 6).Select(Function(i) .CellLim(i).Text).ToArray())
				.CellLim(0).Text = "0.01"
				.CellLim(1).Text = "0.5"
				.CellLim(2).Text = "5"
				.CellLim(3).Text = ""
				.CellLim(4).Text = ""
				.CellLim(5).Text = ""
				.cmdOk.PerformClick()
			End With
			Assert.Equal(6, ShapeHistCellsUsed)
			Assert.Equal({-5, -0.5, -0.01, 0.01, 0.5, 5}, ShapeHistLimits.Skip(3).Take(6).ToArray())
			Assert.Equal({0.01, 0.5}, {LinTolerance, ALTolerance})
			frmMain.DefInstance.mnuSetHistShape_Click(Nothing, EventArgs.Empty)
			With frmShape.DefInstance
				Assert.Equal({"0.01", "0.5", "5", ""}, Enumerable.Range(0, 4).Select(Function(i) .CellLim(i).Text).ToArray())
				.cmdReset.PerformClick()
				Assert.Equal("1000", .CellLim(5).Text)
				.cmdCancel.PerformClick()
			End With
			Assert.Equal(12, ShapeHistCellsUsed)
			Assert.Equal({0.0001, 0.1}, {LinTolerance, ALTolerance})
		End Sub)
	End Sub

	''' <summary>Limits out of order or fewer than two are refused with a message and not stored.</summary>
	<Fact>
	Public Sub ShapeSetupRefusesBadLimits()
		ProgramThread.Run(Sub()
			frmMain.DefInstance.mnuSetHistShape_Click(Nothing, EventArgs.Empty)
			ModalAnswers.Queue("OK", "OK")
			With frmShape.DefInstance
				.CellLim(2).Text = "0.05"
				.cmdOk.PerformClick()
				.CellLim(2).Text = ""
				.CellLim(1).Text = ""
				.CellLim(3).Text = ""
				.CellLim(4).Text = ""
				.CellLim(5).Text = ""
				.cmdOk.PerformClick()
				.cmdCancel.PerformClick()
			End With
			Assert.Contains("ascending order", ModalAnswers.Seen(0))
			Assert.Contains("At least two", ModalAnswers.Seen(1))
			Assert.Equal(12, ShapeHistCellsUsed)
			Assert.Equal(0.1, ShapeHistLimits(7))
		End Sub)
	End Sub
End Class
