''' <summary>
''' File > Start AMPL and File > Retrieve AMPL Model through frmMain's handlers, Close Current Model,
''' and the library alone. The stand-in translator ampl.exe is in the test output folder, which is
''' also the working folder that the reader keeps settings.cfg and the AMPLMOD stub files in.
''' </summary>
Public Class AmplTests
	Implements IDisposable

	Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
	Private Shared ReadOnly AmplExe As String = Path.Combine(Folder, "ampl.exe")
	Private Shared ReadOnly Settings As String = Path.Combine(Folder, "settings.cfg")
	Private Shared ReadOnly ModelFile As String = Path.Combine(TestFiles.Folder, "ampltest.mod")
	Private Shared ReadOnly DataFile As String = Path.Combine(TestFiles.Folder, "ampltest.dat")

	' Declared out of order: the translator puts x (nonlinear in both), y (objective only), z and
	' n (constraints only), then b (binary) and k (integer), and c_nl before the linear constraints.
	Private Const Model As String = "# a small model" & vbLf &
		"param a := 2;" & vbLf &
		"param cap;" & vbLf &
		"var k integer >= 0, <= 10;" & vbLf &
		"var b binary;" & vbLf &
		"var n integer >= 0 <= 3;" & vbLf &
		"var z >= 0, <= 2;" & vbLf &
		"var y >= -1, <= 3;" & vbLf &
		"var x;" & vbLf &
		"minimize cost: (x - 1)^2 + a*x*y + log(y + 2) + 3*b - k + 7;" & vbLf &
		"subject to c_ge: x + 2*y - k >= 1;" & vbLf &
		"subject to c_nl: x^2 + z^2 + n*z <= cap;" & vbLf &
		"subject to c_rng: 1 <= y + z + b <= 6;" & vbLf &
		"subject to c_eq: x + k + 2*b = 3;" & vbLf

	Public Sub New()
		Environment.CurrentDirectory = Folder
		For Each stale As String In IO.Directory.GetFiles(Folder, "AMPLMOD.*")
			IO.File.Delete(stale)
		Next
		IO.File.WriteAllText(ModelFile, Model)
		IO.File.WriteAllText(DataFile, "data;" & vbLf & "param cap := 12;" & vbLf)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	''' <summary>settings.cfg as the reader writes it, so that AMPL is found without asking.</summary>
	Private Shared Sub KnowAmpl()
		If IO.File.Exists(Settings) Then Exit Sub
		IO.File.WriteAllText(Settings, """" & AmplExe & """" & vbCrLf)
	End Sub

	Private Shared Sub Retrieve(ParamArray answers() As String)
		KnowAmpl()
		ModalAnswers.Queue(answers)
		frmMain.DefInstance.mnuFileOpenAmpl.PerformClick()
	End Sub

	<Fact>
	Public Sub StartAmplAsksForAmplOnceAndLoadsTheModel()
		ProgramThread.Run(Sub()
			If IO.File.Exists(Settings) Then IO.File.SetAttributes(Settings, FileAttributes.Normal) : IO.File.Delete(Settings)
			ModalAnswers.Queue(AmplExe, ModelFile, DataFile)
			frmMain.DefInstance.mnuFileStartAmpl_Click(Nothing, EventArgs.Empty)
			Assert.Contains("Where is AMPL.exe?", ModalAnswers.Seen(0))
			Assert.Contains(AmplExe, IO.File.ReadAllText(Settings))
			Assert.True(ModelLoaded)
			Assert.Equal(1, CInt(ModLang))
			Assert.Equal("Model: AMPL", frmMain.DefInstance.sbStatus.Panels(0).Text)
			Assert.Equal({6, 1, 1, 4, 1, 1, 1, 1, 12, 4}, {stats.n_var, stats.nbv, stats.niv, stats.n_con, stats.n_obj, stats.nlo, stats.nranges, stats.nlc, stats.nzc, stats.nzo})
		End Sub)
	End Sub

	<Fact>
	Public Sub RetrieveAsksForAmplWhenNoneIsKnown()
		ProgramThread.Run(Sub()
			If IO.File.Exists(Settings) Then IO.File.SetAttributes(Settings, FileAttributes.Normal) : IO.File.Delete(Settings)
			ModalAnswers.Queue(AmplExe, ModelFile, DataFile)
			frmMain.DefInstance.mnuFileOpenAmpl.PerformClick()
			Assert.Contains("Where is AMPL.exe?", ModalAnswers.Seen(0))
			Assert.Contains(AmplExe, IO.File.ReadAllText(Settings))
			Assert.Equal({6, 4}, {stats.n_var, stats.n_con})
		End Sub)
	End Sub

	<Fact>
	Public Sub RetrieveKeepsTheOrderTypesShapesBoundsValuesAndGradients()
		ProgramThread.Run(Sub()
			Retrieve(ModelFile, DataFile)
			Assert.True(ModelLoaded)
			Assert.Equal({"x", "y", "z", "n", "b", "k"}, {Varb(0).name, Varb(1).name, Varb(2).name, Varb(3).name, Varb(4).name, Varb(5).name})
			Assert.Equal({6, 6, 6, 7, 8, 7}, {CInt(Varb(0).Type), CInt(Varb(1).Type), CInt(Varb(2).Type), CInt(Varb(3).Type), CInt(Varb(4).Type), CInt(Varb(5).Type)})
			Assert.Equal({"c_nl", "c_ge", "c_rng", "c_eq"}, {Con(0).name, Con(1).name, Con(2).name, Con(3).name})
			Assert.Equal({2, 3, 4, 5}, {CInt(Con(0).BoundType), CInt(Con(1).BoundType), CInt(Con(2).BoundType), CInt(Con(3).BoundType)})
			Assert.Equal({12, 9, 9, 9}, {CInt(Con(0).AlgShape), CInt(Con(1).AlgShape), CInt(Con(2).AlgShape), CInt(Con(3).AlgShape)})
			Assert.Equal({c_Min, 11, 4}, {CInt(Obj(0).BoundType), CInt(Obj(0).AlgShape), Obj(0).NumVars})
			' Infinite bounds become the program's infinity; cap comes from the data file.
			Assert.Equal({-c_Plinfy, c_Plinfy, -c_Plinfy, c_Plinfy}, {Varb(0).Bound.lwr, Varb(0).Bound.upr, Varb(0).CurBound.lwr, Varb(0).CurBound.upr})
			Assert.Equal({-1.0, 3.0, 0.0, 1.0}, {Varb(1).CurBound.lwr, Varb(1).CurBound.upr, Varb(4).Bound.lwr, Varb(4).Bound.upr})
			Assert.Equal({12.0, 1.0, 1.0, 6.0, 3.0, 3.0}, {Con(0).U_Bound, Con(1).L_Bound, Con(2).L_Bound, Con(2).U_Bound, Con(3).L_Bound, Con(3).U_Bound})
			Assert.Equal({3, 0, 1, 3}, {Varb(0).NumConstraints, Varb(0).ConNum(0), Varb(0).ConNum(1), Varb(0).ConNum(2)})

			' x, y, z, n, b, k = 2, 1, 1, 2, 1, 3
			Dim x() As Double = {2, 1, 1, 2, 1, 3}
			Dim ans As Double
			Dim g() As Double = Nothing
			' (2 - 1)^2 + 2*2*1 + log(3) + 3 - 3 + 7
			Assert.Equal(-1, CInt(MPrFuncVal(ans, 0, 0, x)))
			Assert.Equal(12 + Math.Log(3), ans, 12)
			' 2(x - 1) + a*y, a*x + 1/(y + 2), 0, 0, 3, -1
			Assert.Equal(-1, CInt(MPrGradVal(g, 0, 0, x)))
			Assert.Equal({4, 4 + 1 / 3, 0, 0, 3, -1}, g)
			' x^2 + z^2 + n*z = 7; 2x, 0, 2z + n, z, 0, 0
			Assert.Equal(-1, CInt(MPrFuncVal(ans, 1, 0, x)))
			Assert.Equal(7.0, ans)
			Assert.Equal(-1, CInt(MPrGradVal(g, 1, 0, x)))
			Assert.Equal({4.0, 0, 4, 1, 0, 0}, g)
			' log(y + 2) has no value at y = -3: a failure with the value zeroed.
			x(1) = -3
			Assert.Equal(0, CInt(MPrFuncVal(ans, 0, 0, x)))
			Assert.Equal(0.0, ans)
		End Sub)
	End Sub

	''' <summary>A model that AMPL rejects, retrieved while another is loaded, is never answered with that one.</summary>
	<Fact>
	Public Sub ASyntaxErrorLeavesNoModelAndSaysSo()
		ProgramThread.Run(Sub()
			Retrieve(ModelFile, DataFile)
			Assert.True(ModelLoaded)
			IO.File.WriteAllText(ModelFile, "var x;" & vbLf & "minimize cost: x +* 2;" & vbLf)
			Retrieve(ModelFile, DataFile, "OK")
			Assert.False(ModelLoaded)
			Assert.Equal("No model loaded.", frmMain.DefInstance.sbStatus.Panels(0).Text)
			Assert.Contains("No AMPL model was loaded", ModalAnswers.Seen(2))
			Assert.Equal(0, stats.n_var)
			Assert.Empty(IO.Directory.GetFiles(Folder, "AMPLMOD.*"))
		End Sub)
	End Sub

	<Fact>
	Public Sub CloseCurrentModelRemovesTheStubFiles()
		ProgramThread.Run(Sub()
			Retrieve(ModelFile, DataFile)
			Assert.Equal(3, IO.Directory.GetFiles(Folder, "AMPLMOD.*").Length)
			frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty)
			Assert.False(ModelLoaded)
			Assert.Empty(IO.Directory.GetFiles(Folder, "AMPLMOD.*"))
			Assert.False(IO.File.Exists(Path.Combine(Folder, "genmodel")))
		End Sub)
	End Sub

	''' <summary>The library on its own, as the README example uses it.</summary>
	<Fact>
	Public Sub TheLibraryAloneReadsAModel()
		ProgramThread.Run(Sub()
			KnowAmpl()
			ModalAnswers.Queue(ModelFile, DataFile)
			Dim reader As New AMPLReaderClassLib.AmplReader()
			reader.Init()
			Assert.Equal(CInt(True), reader.StartAMPL())
			Assert.Equal(1, reader.OpenAMPLModel())
			Dim s As AMPLReaderClassLib.AmplReader.statistics
			reader.GetStats(s)
			Dim x(s.n_var - 1) As Double, f As Double, g() As Double = Nothing, shape As Integer, name As String = ""
			Assert.Equal(0, reader.GetObjValue(0, x, f))
			' at 0: 1 + 0 + log(2) + 7
			Assert.Equal(8 + Math.Log(2), f, 12)
			Assert.Equal(0, reader.GetObjGrad(0, x, g))
			Assert.Equal({-2.0, 0.5, 0, 0, 3, -1}, g)
			reader.GetConName(0, name)
			reader.GetConShape(0, shape)
			Assert.Equal("c_nl Quadratic", name & " " & reader.StringFromConst(shape))
			Assert.Equal("Error, Invalid Variable Number", reader.StringFromError(reader.GetVarbName(7, name)))
			reader.Cleanup()
			Assert.Empty(IO.Directory.GetFiles(Folder, "AMPLMOD.*"))
		End Sub)
	End Sub
End Class
