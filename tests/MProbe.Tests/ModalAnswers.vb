Imports System.Collections.Generic

'The program keeps its state in modules and its windows on one thread: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on the thread of the program's main window, starting the program the way
''' frmMain.Main does on first use. What the code throws is thrown again in the test.
''' </summary>
Public Module ProgramThread
	Private MainWindow As frmMain
	' What escaped to the message loop, which Mono otherwise reports in a dialog that waits for ever.
	Private Escaped As Exception

	Public Sub Run(ByVal body As Action)
		If MainWindow Is Nothing Then
			Dim shown As New Threading.ManualResetEvent(False)
			Dim ui As New Threading.Thread(Sub()
				' Mono's file dialogs keep their settings in $HOME/.mono/mwf_config, which every Mono
				' program of the user reads and rewrites: this run keeps its own beside its files.
				' This starts Mono's X driver, which belongs on this thread.
				Dim config As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig+MWFConfigInstance")
				For Each name As String In {"default_file_name", "full_file_name"}
					config.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Path.Combine(TestFiles.Folder, "mwf_config"))
				Next
				MainWindow = frmMain.DefInstance
				AddHandler MainWindow.Shown, Sub() shown.Set()
				AddHandler Application.ThreadException, Sub(sender, e) Escaped = e.Exception
				Application.Run(MainWindow)
			End Sub)
			ui.IsBackground = True
			ui.SetApartmentState(Threading.ApartmentState.STA)
			ui.Start()
			shown.WaitOne()
			' The title splash closes 3 s after the start: a dialog open at that moment may not take its answer.
			Do While CBool(MainWindow.Invoke(New Func(Of Boolean)(Function() Application.OpenForms.OfType(Of frmTitle)().Any())))
				Threading.Thread.Sleep(100)
			Loop
		End If
		Dim failure As Exception = Nothing
		MainWindow.Invoke(New MethodInvoker(Sub()
			Try
				body()
			Catch ex As Exception
				failure = ex
			End Try
		End Sub))
		If failure Is Nothing Then failure = Escaped
		Escaped = Nothing
		If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
	End Sub
End Module

''' <summary>
''' The folder of the models, trace and point files that the tests write: one under the test
''' output folder, so that test runs of other checkouts on the same machine never share them.
''' </summary>
Public Module TestFiles
	Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")).FullName
End Module

''' <summary>
''' Answers the modal windows that the code opens, in order, as they appear: a path (starting with
''' "/") fills and accepts a file dialog; any other answer clicks the button with that text ("OK",
''' "Cancel", "Yes", "No", or a button of the program's own dialogs). Call it inside
''' ProgramThread.Run, before the code that opens the windows.
''' </summary>
Public Module ModalAnswers
	Private ReadOnly Pending As New Queue(Of String)
	Private Ticker As Timer
	''' <summary>The text of each window answered, in order (a message box's text, a dialog's title).</summary>
	Public ReadOnly Seen As New List(Of String)

	Public Sub Queue(ParamArray answers() As String)
		Pending.Clear()
		Seen.Clear()
		For Each answer As String In answers
			Pending.Enqueue(answer)
		Next
		If Ticker Is Nothing Then
			Ticker = New Timer With {.Interval = 100}
			AddHandler Ticker.Tick, AddressOf Answer
		End If
		Ticker.Start()
	End Sub

	Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
		If Pending.Count = 0 Then Ticker.Stop() : Exit Sub
		Dim dialog As Form = Nothing
		For Each f As Form In Application.OpenForms
			If f.Modal AndAlso f.Visible Then dialog = f
		Next
		If dialog Is Nothing Then Exit Sub
		Dim text As String = Pending.Peek()
		Dim button As Button = Nothing
		Dim fileBox As ComboBox = Nothing
		Dim shownText As String = dialog.Text
		'Mono's message box draws its text itself and keeps it in this field
		Dim message As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
		If message IsNot Nothing Then shownText &= " " & message.GetValue(dialog)
		FindControls(dialog, text, button, fileBox, shownText)
		If text.StartsWith("/") AndAlso fileBox IsNot Nothing Then
			fileBox.Text = text
			button = dialog.AcceptButton
		End If
		If button Is Nothing Then Exit Sub
		Pending.Dequeue()
		Seen.Add(shownText)
		button.PerformClick()
	End Sub

	Private Sub FindControls(ByVal parent As Control, ByVal text As String, ByRef button As Button, ByRef fileBox As ComboBox, ByRef shownText As String)
		For Each c As Control In parent.Controls
			If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then button = c
			If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then fileBox = c
			If TypeOf c Is Label Then shownText &= " " & c.Text
			If c.GetType().Name = "MWFFileView" Then KeepRecentFilesInTheRunsFolder(c)
			FindControls(c, text, button, fileBox, shownText)
		Next
	End Sub

	''' <summary>
	''' A file dialog adds the file it accepts to $HOME/.recently-used, which every Mono program of
	''' the user reads and rewrites: this run keeps its own beside its files.
	''' </summary>
	Private Sub KeepRecentFilesInTheRunsFolder(ByVal fileView As Control)
		Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
		Dim vfs As Object = fileView.GetType().GetField("vfs", flags).GetValue(fileView)
		Dim fileSystem As Object = vfs.GetType().GetField("fileSystem", flags).GetValue(vfs)
		fileSystem.GetType().GetField("recently_used_path", flags).SetValue(fileSystem, Path.Combine(TestFiles.Folder, ".recently-used"))
	End Sub
End Module
