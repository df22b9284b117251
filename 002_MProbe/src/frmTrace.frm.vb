' Sets the global trace switch TraceOn (0 off, 1 on) from the dialog's option buttons and passes
' the typed file name to FileOpener. After that call, the form reads TraceFileName to choose
' between enabling and disabling the main form's open-trace menu. The Closable flag is cleared on
' load and set only by OK and Cancel. A close by any other route therefore falls into the Cancel
' path, which re-enables that menu. CleanupTrace closes the trace file number when a trace file
' name is set.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmTrace
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' False from Load until OK or Cancel runs; while False, the Closed handler treats the close as
	''' a Cancel.
	''' </summary>
	Private Closable As Boolean
	
	Public Sub InitTrace()
		TraceOn = 0
	End Sub
	
	Private Sub boFileName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles boFileName.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		SetEnterToTab(KeyAscii)
		' SetEnterToTab may set KeyAscii to 0; in that case the key is marked handled so the text
		' box never receives it.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		frmMain.DefInstance.EnableOpenTraceMenu()
		Closable = True
		Me.Close()
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro106d.htm")
	End Sub

	Private Sub frmTrace_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro106d.htm")
	End Sub

	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim sFile As String
		
		If opTraceOff.Checked Then
			TraceOn = 0
		Else
			TraceOn = 1
		End If
		
		sFile = boFileName.Text
		
		' Rejected before FileOpener runs, so the dialog stays open and nothing is opened.
		If boFileName.Text = "" And TraceOn = 1 Then 'Filename must be provided to turn tracing on
			MsgBox("Trace is ON, Trace file name is required!!!", MsgBoxStyle.Exclamation, "MProbe")
			Exit Sub
		End If
		
		' Only a warning: the method goes on, and the name still reaches FileOpener.
		If boFileName.Text <> "" And TraceOn = 0 Then 'Filename is provided, but trace is turned off
			MsgBox("Trace is OFF.  To enable tracing, check Enabled in File/Trace/Enabled", MsgBoxStyle.Exclamation, "MProbe")
		End If
		
		FileOpener(sFile)
		
		' An empty TraceFileName after FileOpener means no trace file is in use, so the user must
		' still be able to open one from the menu.
		If TraceFileName = "" Then
			frmMain.DefInstance.EnableOpenTraceMenu()
		Else
			frmMain.DefInstance.DisableOpenTraceMenu()
		End If
		Closable = True
		Me.Close()
	End Sub
	
	Private Sub frmTrace_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
			Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		End If
	End Sub
	
	Private Sub frmTrace_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Icon = frmMain.DefInstance.Icon
		frmTrace.DefInstance.BringToFront()
		boFileName.Text = TraceFileName
		' Sizes are given in twips; at 96 DPI (15 twips per pixel) 2300 by 4800 becomes about 153
		' by 320 pixels.
		Me.Height = VB6.Support.TwipsToPixelsY(2300)
		Me.Width = VB6.Support.TwipsToPixelsX(4800)
		Closable = False
	End Sub
	
	Public Sub CleanupTrace()
		' With no trace file name set, TraceFileNum is left alone rather than closed.
		If TraceFileName <> "" Then
			FileSystem.FileClose(TraceFileNum)
		End If
	End Sub
	
	Private Sub frmTrace_Closed(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		If Not Closable Then
			' Handles closes from the title bar or elsewhere: the menu is re-enabled exactly as
			' Cancel does it.
			Call cmdCancel_Click(cmdCancel, New System.EventArgs())
		End If
	End Sub
End Class
