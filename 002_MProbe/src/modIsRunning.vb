Option Strict Off
Option Explicit On
Module modIsRunning
	
	' STILL_ACTIVE is a special exit code for processes which haven't actually
	' finished.
	Private Const STILL_ACTIVE As Integer = &H103s
	
	Private Const PROCESS_QUERY_INFORMATION As Integer = &H400s
	
	Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
	Public Declare Function GetExitCodeProcess Lib "kernel32" (ByVal hProcess As Integer, ByRef lpExitCode As Integer) As Integer
	Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
	
	''' <summary>
	''' True only when the process opens for query and its exit code is still STILL_ACTIVE; if
	''' OpenProcess fails the handle is 0, lExitCode stays 0 and the result is False.
	''' </summary>
	Public Function IsRunning(ByRef idProg As Integer) As Boolean
		Dim lExitCode As Integer
		Dim hProcess As Integer
		
		' Open a process handle and then find out whether a process is running.
		hProcess = OpenProcess(PROCESS_QUERY_INFORMATION, 0, idProg)
		
		' Get the exit code and save it:
		If hProcess Then GetExitCodeProcess(hProcess, lExitCode)
		
		' Determine whether the program is running.
		IsRunning = (lExitCode = STILL_ACTIVE)
		
		' Close process handle.
		Call CloseHandle(hProcess)
	End Function
End Module
