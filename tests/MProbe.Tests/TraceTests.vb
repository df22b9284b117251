Imports System.Linq

''' <summary>
''' File > Trace File > Open (frmTrace), Enabled, Close and View, and the Trace button of the
''' Variables workshop (TraceDataGrid), through frmMain's menu handlers, on a model of x1, x2.
''' </summary>
Public Class TraceTests
	Implements IDisposable

	Private Const Model As String =
"NAME          TRACE
ROWS
 N  COST
 L  LIM
COLUMNS
    X1        COST         1   LIM          1
    X2        COST         1   LIM          1
RHS
    RHS       LIM          4
ENDATA
"
	Private ReadOnly TracePath As String = Path.Combine(TestFiles.Folder, "tracetest.txt")

	Public Sub New()
		Dim modelPath As String = Path.Combine(TestFiles.Folder, "tracetest.mps")
		File.WriteAllText(modelPath, Model)
		File.Delete(TracePath)
		File.Delete(TracePath & ".seen")
		ProgramThread.Run(Sub()
			' a Variables workshop left open by an earlier test would still show its model
			frmSortVariables.DefInstance.Close()
			ModalAnswers.Queue(modelPath)
			frmMain.DefInstance.mnuFileStartMPS_Click(Nothing, EventArgs.Empty)
		End Sub)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		ProgramThread.Run(Sub() frmMain.DefInstance.mnuFileCloseCurrentModel_Click(Nothing, EventArgs.Empty))
	End Sub

	''' <summary>Fills in frmTrace with the trace file and Trace ON, and accepts it.</summary>
	Private Sub AcceptTraceFile()
		With frmTrace.DefInstance
			.boFileName.Text = TracePath
			.opTraceOn.Checked = True
			.cmdOK.PerformClick()
		End With
	End Sub

	''' <summary>Clicks the Trace button of the Variables workshop.</summary>
	Private Shared Sub TraceVariables()
		frmMain.DefInstance.mnuWSVariables_Click(Nothing, EventArgs.Empty)
		frmSortVariables.DefInstance.cmdTrace.PerformClick()
	End Sub

	''' <summary>How many Variables workshop grids the file holds.</summary>
	Private Shared Function TracedTables(ByVal file As String) As Integer
		Return IO.File.ReadAllLines(file).Count(Function(l) l = "Sort Variables")
	End Function

	''' <summary>
	''' Trace with no trace file asks for one (frmTrace); once it is open the grid is written while
	''' tracing is enabled and not while disabled; Close makes Open available again.
	''' </summary>
	<Fact>
	Public Sub TraceButtonWritesToTheOpenFileOnlyWhileEnabled()
		ProgramThread.Run(Sub()
			Dim main As frmMain = frmMain.DefInstance
			ModalAnswers.Queue("OK")
			TraceVariables()
			Assert.Contains("No trace file open", ModalAnswers.Seen(0))
			Assert.True(frmTrace.DefInstance.Visible)
			AcceptTraceFile()
			Assert.Equal(TracePath, TraceFileName)
			Assert.False(main.mnuFileTraceOpen.Enabled)
			Assert.True(main.mnuFileTraceEnabled.Checked)
			TraceVariables()

			main.mnuFileTraceEnabled_Click(Nothing, EventArgs.Empty)
			ModalAnswers.Queue("OK")
			TraceVariables()
			Assert.Contains("Tracing is currently disabled", ModalAnswers.Seen(0))

			main.mnuFileTraceClose_Click(Nothing, EventArgs.Empty)
			Assert.True(main.mnuFileTraceOpen.Enabled)
			Assert.False(main.mnuFileTraceView.Enabled)
		End Sub)
		Assert.Equal(1, TracedTables(TracePath))
		Assert.Contains(File.ReadAllLines(TracePath), Function(l) l.Contains("X2"))
	End Sub

	''' <summary>
	''' View hands the closed file to notepad.exe (here one on PATH that copies what it is given a
	''' second later and exits), waits for it, and reopens the file with tracing on.
	''' </summary>
	<Fact>
	Public Sub ViewShowsTheWholeFileAndTracingResumes()
		Dim viewerDir As String = Path.Combine(TestFiles.Folder, "traceviewer")
		Directory.CreateDirectory(viewerDir)
		Dim viewer As String = Path.Combine(viewerDir, "notepad.exe")
		File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "sleep 1; cp ""$*"" ""$*.seen""" & vbLf)
		Process.Start("chmod", "+x " & viewer).WaitForExit()
		Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
		Environment.SetEnvironmentVariable("PATH", viewerDir & ":" & oldPath)
		Try
			ProgramThread.Run(Sub()
				Dim main As frmMain = frmMain.DefInstance
				main.mnuFileTraceOpen_Click(Nothing, EventArgs.Empty)
				AcceptTraceFile()
				TraceVariables()
				ModalAnswers.Queue("OK")
				main.mnuFileTraceView_Click(Nothing, EventArgs.Empty)
				Assert.Equal(1, TraceOn)
				Assert.True(main.mnuFileTraceEnabled.Checked)
				Assert.True(main.mnuFileTraceView.Enabled)
				TraceVariables()
				main.mnuFileTraceClose_Click(Nothing, EventArgs.Empty)
			End Sub)
		Finally
			Environment.SetEnvironmentVariable("PATH", oldPath)
		End Try
		Assert.Equal(1, TracedTables(TracePath & ".seen"))
		Assert.StartsWith(File.ReadAllText(TracePath & ".seen"), File.ReadAllText(TracePath))
		Assert.Equal(2, TracedTables(TracePath))
	End Sub
End Class
