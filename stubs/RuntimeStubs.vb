' Stand-ins for run-time pieces that misbehave here: the run-time library's ChDrive, which throws
' ArgumentException on a system without drive letters (being in the program's own namespace, it
' binds before Microsoft.VisualBasic.FileSystem.ChDrive), and a tick for Mono's DoEvents.
Module RuntimeStubs
	''' <summary>There are no drives to change; the ChDir beside each call makes the folder current.</summary>
	Public Sub ChDrive(ByVal drive As String)
	End Sub

	''' <summary>
	''' Mono's DoEvents, once X events are pending, waits for the next X event or timer tick, so each
	''' step of the sampling and analysis loops, which call DoEvents, took seconds. A 10 ms tick on
	''' the program's thread bounds that wait. frmMain_Load calls it once.
	''' </summary>
	Public Sub KeepDoEventsRunning()
		Dim tick As New Timer With {.Interval = 10, .Enabled = True}
	End Sub
End Module

''' <summary>
''' Stand-in for Help.ShowHelpIndex, which does nothing under Mono: it opens the help file as Help >
''' Content does. Being in the program's own namespace, it binds before System.Windows.Forms.Help,
''' so ShowHelp hands on to that.
''' </summary>
Friend Class Help
	Public Shared Sub ShowHelp(ByVal parent As Control, ByVal url As String, Optional ByVal topic As String = Nothing)
		System.Windows.Forms.Help.ShowHelp(parent, url, topic)
	End Sub
	Public Shared Sub ShowHelpIndex(ByVal parent As Control, ByVal url As String)
		System.Windows.Forms.Help.ShowHelp(parent, url)
	End Sub
End Class
