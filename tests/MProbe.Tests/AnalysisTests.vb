''' <summary>
''' The analysis jobs on a loaded model, from their menus and buttons.
''' </summary>
Public Class AnalysisTests
	Implements IDisposable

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

	Private Shared Sub Retrieve(ParamArray answers() As String)
		Dim fileName As String = Path.Combine(Path.GetTempPath(), "analysis.gms")
		IO.File.WriteAllText(fileName, Model)
		Dim all As New Collections.Generic.List(Of String) From {fileName}
		all.AddRange(answers)
		ModalAnswers.Queue(all.ToArray())
		frmMain.DefInstance.mnuFileStartGams_Click(Nothing, EventArgs.Empty)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	Private Shared Log As String = ""
	Private Shared Sub Try1(ByVal name As String, ByVal a As Action)
		Try
			IO.File.WriteAllText("/tmp/an/out.txt", Log & name & " ...")
			a()
			Log &= name & ": ok " & String.Join(" | ", ModalAnswers.Seen) & vbLf
		Catch ex As Exception
			Log &= name & ": " & ex.ToString().Split(vbLf)(0) & " " & ex.StackTrace.Split(vbLf)(0) & vbLf
		End Try
	End Sub

	<Fact>
	Public Sub Explore()
		ProgramThread.Run(Sub()
			Retrieve()
			Dim m As frmMain = frmMain.DefInstance
			Try1("stats", Sub() m.mnuStats_Click(Nothing, EventArgs.Empty))
			Try1("wscon", Sub() m.mnuWSConstraints_Click(Nothing, EventArgs.Empty))
			Dim c As frmSortConstraints = frmSortConstraints.DefInstance
			Try1("all", Sub() c.cmdAction.PerformClick())
			Try1("sel", Sub()
				GlobalCurrentConstraint = 0
				c.cboAction.SelectedIndex = 1
			End Sub)
			Dim h As frmHistogramChoice = frmHistogramChoice.DefInstance
			Try1("h1", Sub() h.cmdShape.PerformClick())
			Try1("h2", Sub() h.cmdFunctionValue.PerformClick())
			Try1("h3", Sub() h.cmdSlope.PerformClick())
			Try1("h4", Sub() h.cmdLineLength.PerformClick())
			Try1("showvars", Sub() c.cboAction.SelectedIndex = 3)
			Try1("sampling", Sub()
				ModalAnswers.Queue("Maximum Analysis")
				c.cboAction.SelectedIndex = 4
			End Sub)
			Try1("enclosure", Sub()
				Dim t As New Timer With {.Interval = 1000}
				AddHandler t.Tick, Sub()
					Dim q As String = ""
					For Each f As Form In Application.OpenForms
						q &= f.Name & "/" & f.Text & "/" & f.Visible & "/" & f.Modal & "; "
					Next
					IO.File.AppendAllText("/tmp/an/forms.txt", q & vbLf)
				End Sub
				t.Start()
				AddHandler frmFeasible.DefInstance.Shown, Sub(a, b) frmFeasible.DefInstance.BeginInvoke(New MethodInvoker(Sub() frmFeasible.DefInstance.cmdOK.PerformClick()))
				c.cboAction.SelectedIndex = 5
			End Sub)
			Dim s As String = ""
			For i As Integer = 0 To stats.n_con - 1
				s &= Con(i).name & " " & Con(i).EmpShape & " " & Con(i).RegShape & " " & Con(i).Effectiveness & " " & Con(i).BoundType & " " & Con(i).Sampling & " " & Con(i).Redundancy & vbLf
			Next
			Log &= s
			Try1("wsobj", Sub() m.mnuWSObjectives_Click(Nothing, EventArgs.Empty))
			Dim o As frmSortObjectives = frmSortObjectives.DefInstance
			Try1("oall", Sub() o.cmdAction.PerformClick())
			Try1("osel", Sub() o.cboAction.SelectedIndex = 1)
			Try1("ovars", Sub() o.cboAction.SelectedIndex = 3)
			Try1("obest", Sub() o.cboAction.SelectedIndex = 4)
			Try1("oswitch", Sub() o.cboAction.SelectedIndex = 5)
			Try1("osense", Sub() o.cboAction.SelectedIndex = 6)
			Log &= Obj(0).EmpShape & " " & Obj(0).RegShape & " " & Obj(0).Effectiveness & " " & Obj(0).BoundType & vbLf
			Try1("wsvar", Sub() m.mnuWSVariables_Click(Nothing, EventArgs.Empty))
			Dim v As frmSortVariables = frmSortVariables.DefInstance
			Try1("vbound", Sub()
				AddHandler frmChangeABound.DefInstance.Shown, Sub(a, b) frmChangeABound.DefInstance.txtNewUprBnd.Text = "1"
				ModalAnswers.Queue("Save and Exit")
				v.cmdAction.PerformClick()
			End Sub)
			Try1("vbounds", Sub()
				ModalAnswers.Queue("Save and Exit", "OK")
				v.cboAction.SelectedIndex = 1
			End Sub)
			Log &= Varb(0).CurBound.lwr & " " & Varb(0).CurBound.upr & " " & Varb(1).CurBound.upr & vbLf
			Try1("vreset", Sub() v.cboAction.SelectedIndex = 2)
			Try1("vcons", Sub() v.cboAction.SelectedIndex = 3)
			Try1("vobjs", Sub() v.cboAction.SelectedIndex = 4)
			Try1("vsampled", Sub() v.cboAction.SelectedIndex = 5)
			Log &= Varb(0).CurBound.lwr & " " & Varb(0).CurBound.upr & " " & Varb(0).MinSampled & vbLf
			Try1("region", Sub() m.mnuWSRegion_Click(Nothing, EventArgs.Empty))
			Dim r As frmRegion = frmRegion.DefInstance
			For Each b As Control In r.Controls
				If TypeOf b Is Button Then Dim bb As Button = b : Try1("r " & b.Name, Sub() bb.PerformClick())
			Next
			Try1("sample", Sub() m.mnuSetSampling_Click(Nothing, EventArgs.Empty))
			Try1("snap", Sub() m.mnuSetSnapDiscreteVariables_Click(Nothing, EventArgs.Empty))
			Try1("hfv", Sub() m.mnuSetHistFuncVal_Click(Nothing, EventArgs.Empty))
			Try1("hsl", Sub() m.mnuSetHistSlope_Click(Nothing, EventArgs.Empty))
			Try1("hli", Sub() m.mnuSetHistLine_Click(Nothing, EventArgs.Empty))
			Try1("cascade", Sub() m.mnuWindowCascade_Click(Nothing, EventArgs.Empty))
			Try1("copy", Sub() m.mnuEditCopy_Click(Nothing, EventArgs.Empty))
			Try1("paste", Sub() m.mnuEditPaste_Click(Nothing, EventArgs.Empty))
			For k As Integer = 1 To 4
				Dim kk As Integer = k
				Try1("panel" & k, Sub() GetType(StatusBar).GetMethod("OnPanelClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.sbStatus, {New StatusBarPanelClickEventArgs(m.sbStatus.Panels(kk), MouseButtons.Left, 1, 0, 0)}))
			Next
			IO.File.WriteAllText("/tmp/an/out.txt", Log)
		End Sub)
	End Sub
End Class
