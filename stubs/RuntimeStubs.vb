' Stand-in for the run-time library's ChDrive, which can't be had here: on a system without drive
' letters it throws ArgumentException. Being in the program's own namespace, it binds before
' Microsoft.VisualBasic.FileSystem.ChDrive.
Module RuntimeStubs
	''' <summary>There are no drives to change; the ChDir beside each call makes the folder current.</summary>
	Public Sub ChDrive(ByVal drive As String)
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
