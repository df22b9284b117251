' Writes a plain-text trace to one file opened for shared append, whose number and name are held
' in module-level variables used by every routine here. FileOpener must have opened the file
' before the writers run, because they print to TraceFileNum without checking it. PreTraceChecksOK
' is the guard that confirms a name is set and tracing is enabled.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Module modTracing
	' ================================================================
	'    TRACING SUPPORT
	' ================================================================
	
	''' <summary>
	''' Opens sFile for Append as the trace file and keeps its number and name. An empty name leaves
	''' no trace file open (TraceFileName stays "").
	''' </summary>
	Sub FileOpener(ByRef sFile As String)
		If sFile = "" Then Exit Sub
		TraceFileNum = FreeFile()
		FileOpen(TraceFileNum, sFile, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
		TraceFileName = sFile
	End Sub
	
	''' <summary>
	''' Returns True only when both checks pass; each failing branch exits before the assignment, so
	''' the result stays at the Boolean default False.
	''' </summary>
	Function PreTraceChecksOK() As Boolean
		' Returns TRUE if OK to trace
		
		Dim StatusOK As Boolean
		
		StatusOK = True
		
		' Only try to trace if tracing file is open
		If TraceFileName = "" Then
			MsgBox("Cannot trace: No trace file open.  Create a trace file then click the trace button again", MsgBoxStyle.Exclamation, "MProbe")
			' With no file open, it also runs the main form's trace-open menu handler as though
			' the item were clicked, yet this attempt still reports False.
			Call frmMain.DefInstance.mnuFileTraceOpen_Click(frmMain.DefInstance.mnuFileTraceOpen, New System.EventArgs())
			StatusOK = False
			Exit Function
		End If
		
		If TraceOn = 0 Then
			MsgBox("Tracing is currently disabled (by user, or the trace file may be open for viewing).", MsgBoxStyle.Exclamation, "MProbe")
			StatusOK = False
			Exit Function
		End If
		
		PreTraceChecksOK = StatusOK
		
	End Function
	
	
	Sub TraceHistogram(ByRef myHist As Histogram, ByRef myStr As String)
		PrintLine(TraceFileNum)
		PrintLine(TraceFileNum, myStr)
		' The histogram prints its own body; the surrounding blank lines separate it from
		' neighbouring output.
		myHist.PrintHistogram()
		PrintLine(TraceFileNum)
	End Sub
	
	Sub TraceHistogramLine(ByRef Str1 As String, ByRef Str2 As String, ByRef Str3 As String)
        ' Each @ fills from the right, so values are right-aligned in 9- and 28-character fields
        ' ("12" gains seven leading spaces). The parameters are ByRef, so callers get the padded
        ' strings back.
        Str1 = VB6.Format(Str1, "@@@@@@@@@")
        Str2 = VB6.Format(Str2, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
        Str3 = VB6.Format(Str3, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
		PrintLine(TraceFileNum, Str1, Str2 & Str3)
	End Sub
	
	Sub TraceLine()
		PrintLine(TraceFileNum, "=====================================================================")
	End Sub
	
	Sub TraceString(ByRef MyString As String)
		PrintLine(TraceFileNum, MyString)
	End Sub
	
	Sub TraceAnalyseAll()
		' Trace everything for Pathology
		
		Dim i As Integer
		
		PrintLine(TraceFileNum, "Objectives:")
		PrintLine(TraceFileNum, "============")
		PrintLine(TraceFileNum)
		' The bounds are inclusive, so indexes 0 through n_obj are printed, giving n_obj + 1
		' entries.
		For i = 0 To stats.n_obj
			PrintLine(TraceFileNum, "  ", i, Obj(i).Name, StringFromConst(Obj(i).EmpShape))
		Next 
		
		PrintLine(TraceFileNum, "Constraints:")
		PrintLine(TraceFileNum, "============")
		PrintLine(TraceFileNum)
		For i = 0 To stats.n_con
			PrintLine(TraceFileNum, "  ", Con(i).Name, StringFromConst(Con(i).EmpShape))
		Next 
		
	End Sub
End Module
