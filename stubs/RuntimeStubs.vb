' Stand-in for the run-time library's ChDrive, which can't be had here: on a system without drive
' letters it throws ArgumentException. Being in the program's own namespace, it binds before
' Microsoft.VisualBasic.FileSystem.ChDrive.
Module RuntimeStubs
	''' <summary>There are no drives to change; the ChDir beside each call makes the folder current.</summary>
	Public Sub ChDrive(ByVal drive As String)
	End Sub
End Module
