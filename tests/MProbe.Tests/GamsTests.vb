''' <summary>
''' File > Retrieve GAMS Model, through frmMain's handler, and the reading rules it rests on.
''' </summary>
Public Class GamsTests
	Implements IDisposable

	''' <summary>
	''' Writes a model file and opens it through File > Retrieve GAMS Model, answering the file
	''' dialog and then the given windows.
	''' </summary>
	Private Shared Sub Retrieve(ByVal model As String, ParamArray answers() As String)
		Dim fileName As String = Path.Combine(TestFiles.Folder, "gamstest.gms")
		IO.File.WriteAllText(fileName, model)
		Dim all As New Collections.Generic.List(Of String) From {fileName}
		all.AddRange(answers)
		ModalAnswers.Queue(all.ToArray())
		frmMain.DefInstance.mnuFileStartGams_Click(Nothing, EventArgs.Empty)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	<Fact>
	Public Sub RetrieveLoadsTheModelWithItsCountsAndValues()
		ProgramThread.Run(Sub()
			Retrieve("* a small model" & vbLf &
				"Variables x, y, z;" & vbLf &
				"Positive Variable y;" & vbLf &
				"Integer Variable k;" & vbLf &
				"Binary Variable b;" & vbLf &
				"Equations lin, quad, other, obj;" & vbLf &
				"lin..   2*x + y + k - 1 =l= b + 4;" & vbLf &
				"quad..  x*y + sqr(x) =g= 2;" & vbLf &
				"other.. exp(x) + y/x =e= 3;" & vbLf &
				"obj..   z =e= (x - 1)**2 + 3*y;" & vbLf &
				"Model m /all/;" & vbLf &
				"solve m using nlp minimizing z;" & vbLf)
			Assert.True(ModelLoaded)
			Assert.Equal(2, CInt(ModLang))
			Assert.Equal("Model: gamstest.gms", frmMain.DefInstance.sbStatus.Panels(0).Text)
			' x, y, k, b: z is the objective, not a variable.
			Assert.Equal({4, 1, 1, 3, 1, 1, 8, 2}, {stats.n_var, stats.nbv, stats.niv, stats.n_con, stats.n_obj, stats.nlo, stats.nzc, stats.nzo})
			Dim ans As Double
			Dim x() As Double = {2, 1, 0, 0}
			' (2 - 1)^2 + 3*1 = 4
			Assert.Equal(-1, CInt(MPrFuncVal(ans, 0, 0, x)))
			Assert.Equal(4.0, ans)
			' 2*2 + 1 + 0 - 0, the constants -1 and -4 moved to the bound
			Assert.Equal(-1, CInt(MPrFuncVal(ans, 1, 0, x)))
			Assert.Equal(5.0, ans)
		End Sub)
	End Sub

	<Fact>
	Public Sub RetrieveReadsShapesSensesAndBounds()
		ProgramThread.Run(Sub()
			Retrieve("Free Variables x, z, unused;" & vbLf &
				"Positive Variables y;" & vbLf &
				"Negative Variable w;" & vbLf &
				"Integer Variable k;" & vbLf &
				"x.lo = -2; x.up = 3; w.fx = -1;" & vbLf &
				"Equations lin, quad, other, obj;" & vbLf &
				"lin..   3 - x =l= 2*y + w + 1;" & vbLf &
				"quad..  x*y + x**2 + k =g= 1;" & vbLf &
				"other.. x**1.5 + y/x + log(y) =e= 3 + sqrt(k);" & vbLf &
				"obj..   (x - 1)**2 + exp(y) =e= z;" & vbLf &
				"Model m /all/;" & vbLf &
				"solve m using nlp maximizing z;" & vbLf)
			' The objective is the side opposite z; unused is left out.
			Assert.Equal(4, stats.n_var)
			Assert.Equal({"x", "y", "w", "k"}, {Varb(0).name, Varb(1).name, Varb(2).name, Varb(3).name})
			Assert.Equal({c_Max, 11}, {CInt(Obj(0).BoundType), CInt(Obj(0).AlgShape)})
			' Shapes 9 linear, 12 quadratic, 11 other; senses 2 <=, 3 >=, 5 =; constants moved right.
			Assert.Equal({9, 12, 11}, {CInt(Con(0).AlgShape), CInt(Con(1).AlgShape), CInt(Con(2).AlgShape)})
			Assert.Equal({2, 3, 5}, {CInt(Con(0).BoundType), CInt(Con(1).BoundType), CInt(Con(2).BoundType)})
			Assert.Equal(-2.0, Con(0).U_Bound)
			Assert.Equal(1.0, Con(1).L_Bound)
			Assert.Equal({3.0, 3.0}, {Con(2).L_Bound, Con(2).U_Bound})
			Assert.True(Con(0).L_Bound < -c_Plinfy And Con(1).U_Bound > c_Plinfy)
			' Declared bounds, type defaults, and the reader's infinity replaced by the program's.
			Assert.Equal({-2.0, 3.0, 0.0, posSInfinity, -1.0, -1.0, 0.0, 100.0},
				{Varb(0).Bound.lwr, Varb(0).Bound.upr, Varb(1).CurBound.lwr, Varb(1).CurBound.upr,
				Varb(2).Bound.lwr, Varb(2).Bound.upr, Varb(3).Bound.lwr, Varb(3).Bound.upr})
			Assert.Equal({6, 6, 6, 7}, {CInt(Varb(0).Type), CInt(Varb(1).Type), CInt(Varb(2).Type), CInt(Varb(3).Type)})
			Assert.Equal({1, 0}, {Con(2).NumIntVars, Con(2).NumBinVars})
			' Exact gradient of "other" at x = 1, y = 2, k = 4: 1.5 - 2, 1 + 1/2, 0, -1/4.
			Dim g(3) As Double
			Assert.Equal(-1, CInt(MPrGradVal(g, 1, 2, New Double() {1, 2, -1, 4})))
			Assert.Equal({-0.5, 1.5, 0.0, -0.25}, g)
			' log of a negative number is an evaluation error.
			Dim ans As Double
			Assert.True(MPrFuncVal(ans, 1, 2, New Double() {1, -2, -1, 4}) >= 0)
		End Sub)
	End Sub

	''' <summary>
	''' A file with an error, retrieved while another model is loaded, leaves no model loaded and
	''' says why, naming the line.
	''' </summary>
	<Theory>
	<InlineData("Variables x, z;" & vbLf & "Equations c, obj;" & vbLf & "c.. x =l= 2;" & vbLf & "obj.. z =e= x +* 2;", "Line 4: unexpected '*'")>
	<InlineData("Variables x;" & vbLf & "Equations c;" & vbLf & "c.. x + q =l= 2;", "Line 3: 'q' is not a declared variable")>
	<InlineData("Variables x;" & vbLf & "Equations c;" & vbLf & "c.. x =x= 2;", "Line 3: expected =l=, =g= or =e=")>
	<InlineData("Variables x;" & vbLf & "x.lo = x;", "Line 2: a bound must be a constant")>
	<InlineData("Variables x;" & vbLf & "Equations c, d;" & vbLf & "c.. x =l= 2;", "Line 2: equation 'd' is declared but not defined")>
	<InlineData("Variables x, z;" & vbLf & "Equations c, obj;" & vbLf & "c.. x + z =l= 2;" & vbLf & "obj.. z =e= x;" & vbLf & "solve m using nlp minimizing z;", "Line 5: the objective variable 'z' must be defined")>
	Public Sub RetrieveOfABadFileLeavesNoModelAndSaysWhy(ByVal model As String, ByVal message As String)
		ProgramThread.Run(Sub()
			Retrieve("Variables x;" & vbLf & "Equations c;" & vbLf & "c.. x =l= 2;")
			Assert.True(ModelLoaded)
			Retrieve(model, "OK")
			Assert.False(ModelLoaded)
			Assert.Equal("No model loaded.", frmMain.DefInstance.sbStatus.Panels(0).Text)
			Assert.Null(gamsReader)
			Assert.Contains(message, ModalAnswers.Seen(1))
		End Sub)
	End Sub
End Class
