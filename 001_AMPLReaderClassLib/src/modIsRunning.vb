''' <summary>
''' Reports whether a process id still names a running process: it opens the process with query
''' rights through kernel32, reads its exit code, compares that code to the still-active value and
''' then closes the handle.
''' </summary>
Friend Module modIsRunning
    'Checks whether a process is still running
    Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
    Public Declare Function GetExitCodeProcess Lib "kernel32" (ByVal hProcess As Integer, ByRef lpExitCode As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

    Public Function IsRunning(ByRef idProg As Integer) As Boolean
        Const PROCESS_QUERY_INFORMATION As Integer = &H400
        Const STILL_ACTIVE As Integer = &H103

        Dim lHandle As Integer
        Dim lExitCode As Integer

        lHandle = OpenProcess(PROCESS_QUERY_INFORMATION, 0, idProg)
        If lHandle <> 0 Then GetExitCodeProcess(lHandle, lExitCode)
        ' If the open fails, lExitCode stays 0, so a missing or inaccessible process reads as not
        ' running.
        IsRunning = (lExitCode = STILL_ACTIVE)
        Call CloseHandle(lHandle)
    End Function
End Module
