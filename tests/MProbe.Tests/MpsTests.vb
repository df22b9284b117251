Imports System.Linq

''' <summary>
''' File > Retrieve MPS Model, through frmMain's menu handler and the file dialog.
''' </summary>
Public Class MpsTests
	Implements IDisposable

	' Columns in file order: X1 0, X2 1, X3 2, X4 3, X5 4, X6 5, X7 6, N1 7, N2 8, B2 9, B1 10, N3 11, N4 12.
	Private Const Model As String =
"NAME          TESTMPS
* a comment
ROWS
 N  COST
 L  LIM1
 G  LIM2
 E  EQ1
 L  RL
 G  RG
 E  REP
 E  REN
COLUMNS
    X1        COST         1   LIM1         1
    X1        LIM2         1
    X2        COST         0   LIM1         2
    X3        LIM2        -1
    X4        EQ1          1
    X5        RL           1
    X6        RL           1
    X7        RG           1   LIM1         0
    MARKER    'MARKER'     'INTORG'
    N1        COST         2   EQ1          1
    N2        RG           1
    B2        REN          1
    MARKER    'MARKER'     'INTEND'
    B1        COST        -3   REP          1
    N3        REP          1
    N4        REN          1
RHS
    RHS       LIM1        10   LIM2         1
    RHS       EQ1          4   RL           8
    RHS       RG           2   REP          1
    RHS       REN          1
RANGES
    RNG       RL          -3   RG           4
    RNG       REP          2   REN         -2
BOUNDS
 UP BND       X2           4
 UP BND       X3          -2
 MI BND       X4
 UP BND       X4           5
 FR BND       X5
 FX BND       X6           3
 LO BND       X7           1
 PL BND       X7
 UP BND       N1          10
 UP BND       B2           1
 BV BND       B1
 UI BND       N3           7
 LI BND       N4          -3
ENDATA
"

	''' <summary>Writes the text to an .mps file and loads it through File > Retrieve MPS Model, answering the dialogs.</summary>
	Private Shared Sub Retrieve(ByVal text As String, ParamArray moreAnswers() As String)
		Dim path As String = IO.Path.Combine(TestFiles.Folder, "mpstest.mps")
		IO.File.WriteAllText(path, text)
		ProgramThread.Run(Sub()
			ModalAnswers.Queue({path}.Concat(moreAnswers).ToArray())
			frmMain.DefInstance.mnuFileStartMPS_Click(Nothing, EventArgs.Empty)
		End Sub)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() If ModelLoaded Then CleanupModel())
	End Sub

	<Fact>
	Public Sub LoadsTheModelWithItsStatistics()
		Retrieve(Model)
		ProgramThread.Run(Sub()
			Assert.True(ModelLoaded)
			Assert.Equal("Model: TESTMPS", frmMain.DefInstance.sbStatus.Panels(0).Text)
			Assert.Equal({13, 7, 1, 2, 4, 4}, {stats.n_var, stats.n_con, stats.n_obj, stats.nbv, stats.niv, stats.nranges})
			' LIM1 stores X7 with 0 and COST stores X2 with 0: neither counts.
			Assert.Equal(14, stats.nzc)
			Assert.Equal(3, stats.nzo)
			Assert.Equal({"LIM1", "REN"}, {Con(0).name, Con(6).name})
			Assert.Equal({"COST", CStr(c_Min)}, {Obj(0).name, CStr(Obj(0).BoundType)})
			' X1 is in LIM1 and LIM2: constraint numbers, not the rows 1 and 2 of the file.
			Assert.Equal({0, 1}, Varb(0).ConNum)
		End Sub)
	End Sub

	<Fact>
	Public Sub ShowsAConstraintsEquation()
		Retrieve(Model)
		ProgramThread.Run(Sub()
			Assert.Equal("LIM2: 1 X1 - 1 X3 >= 1", GetEqnString(c_Const, 1))
			Assert.Equal("REP: 1 <= 1 B1 + 1 N3 <= 3", GetEqnString(c_Const, 5))
			' Constraints workshop > show constraint equations, for the current constraint.
			With frmSortConstraints.DefInstance
				.Show()
				GlobalCurrentConstraint = 1
				.cboAction.SelectedIndex = 6
				.cmdAction.PerformClick()
				.Close()
			End With
			Dim shown As Form = Application.OpenForms.Cast(Of Form)().Last()
			Assert.Equal("LIM2: 1 X1 - 1 X3 >= 1", shown.Controls(0).Text)
			shown.Close()
		End Sub)
	End Sub

	<Fact>
	Public Sub EvaluatesFunctionsAtAPoint()
		Retrieve(Model)
		ProgramThread.Run(Sub()
			Dim x() As Double = {3, 0, -4, 0, 0, 0, 0, 5, 0, 0, 1, 0, 0}
			Dim value As Double
			' LIM2 = X1 - X3 = 3 + 4; COST = X1 + 2 N1 - 3 B1 = 3 + 10 - 3.
			Assert.Equal(-1, CInt(MPrFuncVal(value, ConType, 1, x)))
			Assert.Equal(7.0, value)
			Assert.Equal(-1, CInt(MPrFuncVal(value, ObjType, 0, x)))
			Assert.Equal(10.0, value)
			Dim g(12) As Double
			Assert.Equal(-1, CInt(MPrGradVal(g, ObjType, 0, x)))
			Assert.Equal({1.0, 0, 0, 0, 0, 0, 0, 2, 0, 0, -3, 0, 0}, g)
		End Sub)
	End Sub

	<Fact>
	Public Sub AMalformedFileLoadsNothingAndSaysWhy()
		Retrieve(Model.Replace("X4        EQ1", "X4        EQ9"), "OK")
		ProgramThread.Run(Sub()
			Assert.False(ModelLoaded)
			Assert.Null(MPSModel)
			Assert.Contains("Line 17: unknown row EQ9", ModalAnswers.Seen.Last())
		End Sub)
		Retrieve(Model.Replace(" FR BND       X5", " XX BND       X5"), "OK")
		ProgramThread.Run(Sub() Assert.Contains("unknown bound type XX", ModalAnswers.Seen.Last()))
		Retrieve(Model.Replace("ENDATA", ""), "OK")
		ProgramThread.Run(Sub() Assert.Contains("no ENDATA", ModalAnswers.Seen.Last()))
	End Sub

	''' <summary>
	''' UP below 0 frees the lower bound; MI, FR and PL give the program's infinities; BV, an
	''' integer marker with UP 1, UI and LI make integer columns, binary when bounded by 0 and 1.
	''' </summary>
	<Fact>
	Public Sub BoundKindsGiveTheVariablesBoundsAndTypes()
		Retrieve(Model)
		ProgramThread.Run(Sub()
			Dim inf As Double = posSInfinity
			Dim expected(,) As Double = {{0, inf}, {0, 4}, {-inf, -2}, {-inf, 5}, {-inf, inf}, {3, 3}, {1, inf},
				{0, 10}, {0, inf}, {0, 1}, {0, 1}, {0, 7}, {-3, inf}}
			For i As Integer = 0 To 12
				Assert.Equal({expected(i, 0), expected(i, 1)}, {Varb(i).Bound.lwr, Varb(i).Bound.upr})
				Assert.Equal({expected(i, 0), expected(i, 1)}, {Varb(i).CurBound.lwr, Varb(i).CurBound.upr})
			Next i
			Assert.Equal({RealType, RealType, IntType, IntType, BinaryType, BinaryType, IntType, IntType},
				{Varb(0).Type, Varb(6).Type, Varb(7).Type, Varb(8).Type, Varb(9).Type, Varb(10).Type, Varb(11).Type, Varb(12).Type})
		End Sub)
	End Sub

	''' <summary>
	''' RANGES R on RHS b: L gives b-|R|..b, G b..b+|R|, E b..b+R for R > 0 and b+R..b for R &lt; 0;
	''' rows without a range keep their side, the open side at the program's infinity.
	''' </summary>
	<Fact>
	Public Sub RangesGiveBothSidesOfTheConstraints()
		Retrieve(Model)
		ProgramThread.Run(Sub()
			Dim inf As Double = posSInfinity
			Dim expected(,) As Double = {{-inf, 10}, {1, inf}, {4, 4}, {5, 8}, {2, 6}, {1, 3}, {-1, 1}}
			For i As Integer = 0 To 6
				Assert.Equal({expected(i, 0), expected(i, 1)}, {Con(i).L_Bound, Con(i).U_Bound})
			Next i
			Assert.Equal({LessThanType, GreaterThanType, EqualType, RangedType, RangedType, RangedType, RangedType},
				Enumerable.Range(0, 7).Select(Function(i) Con(i).BoundType).ToArray())
		End Sub)
	End Sub
End Class
