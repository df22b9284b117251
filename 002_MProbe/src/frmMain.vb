Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmMain
	Inherits System.Windows.Forms.Form
    Private myTimer As System.Windows.Forms.Timer
    Private tit As Boolean

#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
        ' The first frmMain built, the one passed to Application.Run, becomes the default
        ' instance. DefInstance then returns the running window instead of building a second one.
        If m_vb6FormDefInstance Is Nothing Then
            m_vb6FormDefInstance = Me
        End If
        'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	Public Shared Sub Main() 
		System.Windows.Forms.Application.Run(New frmMain)
	End Sub
	
	Private Shared m_vb6FormDefInstance As frmMain
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmMain
		Get
			' A disposed form is replaced by a new one, so after this form is closed the next
			' DefInstance access gives a fresh form with fresh state.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmMain()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The title window closes when the timer below fires, 3000 ms later. The wait cursor set
        ' next is restored at the same moment.
        frmTitle.DefInstance.Show()
        Me.Text = "MProbe 5.0"
        Cursor = System.Windows.Forms.Cursors.WaitCursor

        DisableMenus()
        DisableAllTrace()

        'get the module path
        MYPATH = VB6.GetPath()

        'navigate to the path so that we can open files from here
        ChDir(MYPATH)
        ' Together with ChDir above, this makes the program folder current, so relative paths such
        ' as the help file .\Mprobe.chm resolve there.
        ChDrive(MYPATH)

        'read the ini file
        ReadSettingsFile()

        'initialize the function analyser 
        Call InitFuncAnalyse()

        ' TraceOn is an integer flag, 0 for off and 1 for on. DisableOpenTraceMenu sets the
        ' Enabled check mark from it.
        TraceOn = 0 'set trace flag to false by default
        ' For CaptureWindow tracing
        GlobalCurrentVariable = -1
        ' A value of -1 marks no current variable, constraint or objective. The point uses the
        ' text "none" instead, matching the status bar defaults.
        GlobalCurrentConstraint = -1
        GlobalCurrentObjective = -1
        GlobalCurrentPoint = "none"
        SnapDiscreteVariables = False
        ' make the form counter equal 0

        VarFormOpen = 0
        ProfilerFormOpen = 0

        ' seed the random number generator
        Randomize()

        ' Close Current Model does nothing while this is False.
        ModelLoaded = False
        ' in case we want to exit gracefully
        StudentSizeExit = False

        ' The timer fires once, because its handler stops and disables it.
        myTimer = New Timer
        AddHandler myTimer.Tick, AddressOf TimerEventProcessor
        myTimer.Interval = 3000 'milliseconds
        myTimer.Start()
        KeepDoEventsRunning()


    End Sub
    'UPGRADE_WARNING: Event frmMain.Closed may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' just in case we are running the student version; the student
        ' version detects a student size limit error earlier than we can
        ' catch it here, and so any error caught here is just because 
        ' the user hit the X and closed the form
        '
        Dim Cancel As Short = eventArgs.Cancel

        If StudentSizeExit = True Then
            Call UnloadAllForms()
        Else

            ' we have to distinguish between this and other events
            ' that make the application quit
            ' OK gives 0 (quit), Cancel gives 1 (stay)
            Cancel = MsgBox("Are you sure you wish to quit MProbe?", MsgBoxStyle.OKCancel, "Quit...") - 1

            ' Forms are unloaded only when the user confirms. A cancelled quit leaves every child
            ' window open.
            If Cancel = 0 Then
                Call UnloadAllForms()
            End If
        End If

        ' Cancel is a Short, and any nonzero value becomes True here. With the prompt, OK (1)
        ' minus 1 gives 0 and the form closes; Cancel (2) minus 1 gives 1 and the form stays open.
        ' On the student-size path, Cancel still holds the incoming flag (False reads as 0, True
        ' as -1), so that close goes ahead unchanged.
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub frmMain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            ' change the window to maximized if it is < 0 
            If VB6.PixelsToTwipsY(Me.Top) < -120 Then
                Me.Top = CInt(VB6.TwipsToPixelsY(-120))
                Me.Left = CInt(VB6.TwipsToPixelsX(-120))
                Me.Width = CInt(VB6.TwipsToPixelsX(12700))
                Me.Height = CInt(VB6.TwipsToPixelsY(10800))
            End If
        End If
    End Sub
    ''' <summary>
    ''' The model library and the function analyser are released before the settings file is
    ''' written. End then terminates the process at once, so nothing placed after it would run.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        'clean the model library
        Call CleanupModel()

        ' clean function analyser
        Call FuncanalCleanup()

        'create the setting file
        Call CreateSettingsFile()

        End

    End Sub
	''' <summary>
	''' Opening the Edit menu runs the Click logic, so Copy and Paste are refreshed before the items
	''' are shown.
	''' </summary>
	Sub mnuEdit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Popup
		mnuEdit_Click(eventSender, eventArgs)
	End Sub
	
	
	''' <summary>
	''' Copy is enabled whenever the active child has a focused control. Paste is enabled only for a
	''' text box while the clipboard holds text. Paste is reset to disabled first, so every other
	''' path leaves it off.
	''' </summary>
	Sub mnuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Click

        'UPGRADE_WARNING: Couldn't resolve default property of object Clipboard.GetDataObject().GetDataPresent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuEditPaste.Enabled = False
        If ActiveMdiChild Is Nothing Then
            'do nothing
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If ActiveMdiChild.ActiveControl Is Nothing Then
                mnuEditCopy.Enabled = False
            Else
                mnuEditCopy.Enabled = True
                'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.TextBox Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object Clipboard.GetDataObject().GetDataPresent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If Clipboard.GetDataObject()?.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
                        mnuEditPaste.Enabled = True
                    End If
                End If
            End If
        End If
		
	End Sub
	Sub mnuEditCopy_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Popup
		mnuEditCopy_Click(eventSender, eventArgs)
	End Sub
	
    Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click

        ' The clipboard is emptied first. When no child window is active, or its active control is
        ' neither a text box nor a grid, the copy leaves the clipboard empty.
        Dim data As New DataObject()
        data.SetData(DataFormats.Text, "")
        'UPGRADE_WARNING: Couldn't resolve default property of object data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Clipboard.SetDataObject(data)
        If Not ActiveMdiChild Is Nothing Then
            'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If TypeOf ActiveMdiChild.ActiveControl Is TextBox Then
                Dim cTextboxCopy As TextBox
                'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                cTextboxCopy = ActiveMdiChild.ActiveControl
                If Not cTextboxCopy Is Nothing Then
                    System.Windows.Forms.Clipboard.SetDataObject(cTextboxCopy.SelectedText)
                End If
                'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ElseIf TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.DataGrid Then
                ' copy the datagrid if user has clicked onto it
                DataGridCommon.CopyDataGrid()
            End If
        End If
    End Sub
	Sub mnuEditPaste_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Popup
		mnuEditPaste_Click(eventSender, eventArgs)
	End Sub
	
    Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click

        Dim cText As String
        'UPGRADE_WARNING: Couldn't resolve default property of object Clipboard.GetDataObject(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim data As DataObject = New DataObject

        'paste from the windows clipboard unto the active control
        If Not ActiveMdiChild Is Nothing Then
            'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If ActiveMdiChild.ActiveControl Is Nothing Then
                'do nothing
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If TypeOf ActiveMdiChild.ActiveControl Is TextBox Then
                    ' Paste replaces the whole text of the box with the clipboard text rather than
                    ' inserting at the caret.
                    data = Clipboard.GetDataObject
                    cText = data.GetData(DataFormats.Text)
                    'UPGRADE_WARNING: Couldn't resolve default property of object ActiveMdiChild.ActiveControl.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ActiveMdiChild.ActiveControl.Text = cText
                End If
            End If
        End If


    End Sub
	Sub mnuFeedbackBug_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFeedbackBug.Popup
		mnuFeedbackBug_Click(eventSender, eventArgs)
	End Sub
	
	Sub mnuFeedbackBug_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFeedbackBug.Click

        On Error GoTo ErrHandler
        Dim idx As Integer

        ' Shell raises an error if explorer cannot be started. The handler then shows the address
        ' to use by hand.
        idx = Shell("explorer mailto:author@university.example", AppWinStyle.MaximizedFocus)
        Exit Sub
ErrHandler:
        MsgBox("Couldn't find Internet Explorer." & vbCrLf & vbCrLf & _
        "Please go to:" & vbCrLf & vbCrLf & "http://www.university.example/faculty/author/mprobe.html", MsgBoxStyle.Exclamation)
    End Sub
	Sub mnuFeedbackWebsite_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFeedbackWebsite.Popup
		mnuFeedbackWebsite_Click(eventSender, eventArgs)
	End Sub
	
    Sub mnuFeedbackWebsite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFeedbackWebsite.Click

        On Error GoTo ErrHandler
        Dim idx As Integer

        idx = Shell("explorer http://www.university.example/faculty/author/mprobe.html", AppWinStyle.MaximizedFocus)
        Exit Sub
ErrHandler:
        MsgBox("Couldn't find Internet Explorer." & vbCrLf & vbCrLf & _
        "Please go to:" & vbCrLf & vbCrLf & "http://www.university.example/faculty/author/mprobe.html", MsgBoxStyle.OKOnly)

    End Sub
    Sub mnuFileStartAmpl_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartAmpl.Popup
        mnuFileStartAmpl_Click(eventSender, eventArgs)
    End Sub

    Sub mnuFileStartAmpl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartAmpl.Click

        Call modAmplHook.GetStarted(False)
        ' ModLang codes used by the status bar are 1 AMPL, 2 GAMS, 3 MPL and 4 MPS. The code is
        ' set only after GetStarted returns, so if that call raises an error the earlier language
        ' stays.
        ModLang = 1 ' AMPL

    End Sub
	
    Sub mnuFileStartGams_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartGams.Popup
        mnuFileStartGams_Click(eventSender, eventArgs)
    End Sub

    Sub mnuFileStartGams_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartGams.Click

        Call modGamsHook.GetStarted()
        ModLang = 2 ' GAMS

    End Sub

    Sub mnuFileStartMPL_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartMPL.Popup
        mnuFileStartMPL_Click(eventSender, eventArgs)
    End Sub

    Sub mnuFileStartMPL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartMPL.Click


    End Sub

    Sub mnuFileStartMPS_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartMPS.Popup
        mnuFileStartMPS_Click(eventSender, eventArgs)
    End Sub

    Sub mnuFileStartMPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileStartMPS.Click

        Call modMPSHook.GetStarted()
        ModLang = 4 ' MPS

    End Sub
	Sub mnuFileTraceOpen_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceOpen.Popup
		mnuFileTraceOpen_Click(eventSender, eventArgs)
	End Sub
	
	''' <summary>
	''' After this, every trace item, Open included, stays disabled until EnableOpenTraceMenu or
	''' DisableOpenTraceMenu is called.
	''' </summary>
	Sub mnuFileTraceOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceOpen.Click
		frmTrace.DefInstance.Show
		CenterForm()
		
		DisableAllTrace
    End Sub
	Sub mnuFileTraceEnabled_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceEnabled.Popup
		mnuFileTraceEnabled_Click(eventSender, eventArgs)
	End Sub
	
	
	''' <summary>
	''' The check mark and TraceOn are flipped together and must stay in step.
	''' </summary>
	Sub mnuFileTraceEnabled_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceEnabled.Click
		If mnuFileTraceEnabled.Checked = True Then
            mnuFileTraceEnabled.Checked = False
            TraceOn = 0
        Else
            mnuFileTraceEnabled.Checked = True
            TraceOn = 1
        End If
		
	End Sub
	Sub mnuFileTraceClose_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceClose.Popup
		mnuFileTraceClose_Click(eventSender, eventArgs)
	End Sub
	
	
	Sub mnuFileTraceClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceClose.Click
		Call CloseTraceFile
		
	End Sub
	Sub mnuFileTraceView_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceView.Popup
		mnuFileTraceView_Click(eventSender, eventArgs)
	End Sub
	
    Sub mnuFileTraceView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileTraceView.Click

        Dim idx As Integer
        Dim zIndx1() As Integer
        ReDim zIndx1(0)

        ' The trace items stay disabled, and TraceOn stays 0, for the whole time the file is
        ' closed.
        DisableAllTrace()
        TraceOn = 0
        MsgBox("Tracing will be suspended until the trace viewer is closed", _
               MsgBoxStyle.Exclamation, "MProbe")
        ' close the file before allowing the viewer to open it
        zIndx1(0) = TraceFileNum
        ' The trace file is closed before the viewer starts, so the viewer can read all of it. The
        ' one-element array carries the single file number.
        FileClose(zIndx1)
        idx = Shell("notepad.exe " & TraceFileName, AppWinStyle.NormalFocus)

        ' This waits for the viewer process to end. DoEvents keeps this window painting and
        ' handling messages meanwhile, so menu handlers can run inside this loop.
        Do While (IsRunning(idx))

            System.Windows.Forms.Application.DoEvents()
        Loop

        ' reopen the file and retrieve file number
        Call FileOpen(TraceFileNum, TraceFileName, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
        ' Tracing ends switched on whatever its state was before the viewer opened.
        ' DisableOpenTraceMenu then shows Enabled checked.
        TraceOn = 1
        Call DisableOpenTraceMenu()
    End Sub
	Sub mnuFileCloseCurrentModel_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileCloseCurrentModel.Popup
		mnuFileCloseCurrentModel_Click(eventSender, eventArgs)
	End Sub
	
	Sub mnuFileCloseCurrentModel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileCloseCurrentModel.Click

        ' Views are unloaded and the trace file is closed before CleanupModel removes the model.
        ' An empty TraceFileName means no trace file is open, so CloseTraceFile is skipped.
        If ModelLoaded = True Then
            Call UnloadAllForms()

            If Not (TraceFileName = "") Then
                Call CloseTraceFile()
            End If

            DisableAllTrace()

            DisableMenus()
            EnableGettingAModel()
            Call CleanupModel()
            ' remove the model from the heap
        End If
        ' otherwise do nothing
    End Sub
	Sub mnuFileExit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Popup
		mnuFileExit_Click(eventSender, eventArgs)
	End Sub
	
	
    ''' <summary>
    ''' Closing goes through the Closing event, so the quit prompt still appears.
    ''' </summary>
    Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click

        Me.Close()

    End Sub
	Sub mnuHelpIndex_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpIndex.Popup
		mnuHelpIndex_Click(eventSender, eventArgs)
	End Sub
	
	Sub mnuHelpIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpIndex.Click
		Help.ShowHelpIndex(Me, chmHelp.HelpNamespace)
		
    End Sub

    Private Sub mnuHelpContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContent.Click
        Help.ShowHelp(Me, chmHelp.HelpNamespace)
    End Sub

    ''' <summary>
    ''' F1 anywhere in the main window opens the help contents, the same as Help, Content.
    ''' </summary>
    Private Sub frmMain_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, chmHelp.HelpNamespace)
    End Sub

    Sub mnuHelpLicence_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpLicence.Popup
        mnuHelpLicence_Click(eventSender, eventArgs)
    End Sub
	
    Sub mnuHelpLicence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpLicence.Click
        frmLicense.DefInstance.Show()
        CenterForm()

    End Sub
	Sub mnuHelpAbout_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Popup
		mnuHelpAbout_Click(eventSender, eventArgs)
	End Sub
	
	''' <summary>
	''' Each part ends with its own line break, so the parts join without extra separators.
	''' </summary>
	Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click

        Dim CRLF As String
        Dim VerMprobe As String
        Dim Name1, Name2, NameA As String
        Dim Date1, CCInfo As String
        Dim message As String

        CRLF = vbCrLf
        VerMprobe = "MProbe 5.0" & "  " & "November 01, 2003"

        VerMprobe = VerMprobe & ". Student/demo edition." & CRLF


        Name1 = "Developed by:" & CRLF
        NameA = "      Alex R. Morgan" & CRLF
        Name2 = "Interface by:" & CRLF
        Dim Name3 As String = "      Dana L. Pierce" & CRLF

        Date1 = CRLF & "Contact:" & CRLF & "      email: author@university.example" & CRLF & _
       "      http://www.university.example/faculty/author/mprobe.html" & CRLF
        CCInfo = CRLF & "MProbe" & CStr(Chr(169)) & "    Alex R. Morgan, Ottawa, Canada" & CRLF

        message = VerMprobe & CRLF & Name1 & NameA & CRLF & Name2 & NameA & "      Chris Holt" & CRLF & Name3 & "      Sam Reyes" & CRLF & Date1 & CCInfo
        MsgBox(message, MsgBoxStyle.Information, "About MProbe...")


    End Sub
    Sub mnuStats_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStats.Popup
        mnuStats_Click(eventSender, eventArgs)
    End Sub

    Sub mnuStats_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStats.Click


        ' Setting Normal restores the window if it was minimized, and Activate brings it forward.
        frmStatistics.DefInstance.Show()
        frmStatistics.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Normal
        CenterForm()
        frmStatistics.DefInstance.Activate()
    End Sub
    Sub mnuSetSampling_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetSampling.Popup
        mnuSetSampling_Click(eventSender, eventArgs)
    End Sub

    Sub mnuSetSampling_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetSampling.Click

        frmSample.DefInstance.Show()
    End Sub
    Sub mnuSetHistShape_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistShape.Popup
        mnuSetHistShape_Click(eventSender, eventArgs)
    End Sub

    Sub mnuSetHistShape_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistShape.Click

        frmShape.DefInstance.Show()
    End Sub
    Sub mnuSetHistSlope_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistSlope.Popup
        mnuSetHistSlope_Click(eventSender, eventArgs)
    End Sub

    Sub mnuSetHistSlope_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistSlope.Click
        ' show the slopehist setup dialog box 
        Call OpenSlopeHistSetup()
    End Sub
    Sub mnuSetSnapDiscreteVariables_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetSnapDiscreteVariables.Popup
        mnuSetSnapDiscreteVariables_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' The check mark and SnapDiscreteVariables flip together. Load sets the flag to False,
    ''' matching the unchecked designer state.
    ''' </summary>
    Sub mnuSetSnapDiscreteVariables_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetSnapDiscreteVariables.Click
        With mnuSetSnapDiscreteVariables
            'This will set the flag in this module determining
            'if the variables get snapped to an integer when they
            'are adjusted by the user in the variables window
            'in 'frmvars.frm
            'UPGRADE_WARNING: Couldn't resolve default property of object mnuSetSnapDiscreteVariables.Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If .Checked = True Then
                'UPGRADE_WARNING: Couldn't resolve default property of object mnuSetSnapDiscreteVariables.Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                .Checked = False
                SnapDiscreteVariables = False
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object mnuSetSnapDiscreteVariables.Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                .Checked = True
                SnapDiscreteVariables = True
            End If

        End With
    End Sub

    Sub mnuSetHistFuncVal_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistFuncVal.Popup
        mnuSetHistFuncVal_Click(eventSender, eventArgs)
    End Sub

    Sub mnuSetHistFuncVal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistFuncVal.Click

        ' show the funcvalhist setup dialog box 
        Call OpenfuncvalHistSetup()
    End Sub
    Sub mnuSetHistLine_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistLine.Popup
        mnuSetHistLine_Click(eventSender, eventArgs)
    End Sub

    Sub mnuSetHistLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetHistLine.Click

        ' show the linehist setup dialog box 
        Call OpenLineHistSetup()
    End Sub
    Sub mnuWindowCascade_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowCascade.Popup
        mnuWindowCascade_Click(eventSender, eventArgs)
    End Sub

    Sub mnuWindowCascade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowCascade.Click

        Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    Sub mnuWSVariables_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSVariables.Popup
        mnuWSVariables_Click(eventSender, eventArgs)
    End Sub

    Sub mnuWSVariables_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSVariables.Click

        ' The variable, objective and constraint workshops refuse to open when the count is zero
        ' or below. Region and Points have no such check.
        If stats.n_var <= 0 Then
            MsgBox("The loaded model has no variable.", MsgBoxStyle.Exclamation, "MProbe")
            Exit Sub
        End If

        frmSortVariables.DefInstance.Show()
        ' Setting Normal restores a minimized workshop before Activate brings it to the front.
        frmSortVariables.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Normal


        frmSortVariables.DefInstance.Activate()

    End Sub
    Sub mnuWSObjectives_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSObjectives.Popup
        mnuWSObjectives_Click(eventSender, eventArgs)
    End Sub

    Sub mnuWSObjectives_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSObjectives.Click

        If stats.n_obj <= 0 Then
            MsgBox("The loaded model has no objective.", MsgBoxStyle.Exclamation, "MProbe")
            Exit Sub
        End If

        frmSortObjectives.DefInstance.Show()
        frmSortObjectives.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Normal


        frmSortObjectives.DefInstance.Activate()
    End Sub
    Sub mnuWSConstraints_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSConstraints.Popup
        mnuWSConstraints_Click(eventSender, eventArgs)
    End Sub

    Sub mnuWSConstraints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSConstraints.Click

        If stats.n_con <= 0 Then
            MsgBox("The loaded model has no constraint.", MsgBoxStyle.Exclamation, "MProbe")
            Exit Sub
        End If

        frmSortConstraints.DefInstance.Show()
        frmSortConstraints.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Normal


        frmSortConstraints.DefInstance.Activate()
    End Sub
    Sub mnuWSRegion_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSRegion.Popup
        mnuWSRegion_Click(eventSender, eventArgs)
    End Sub

    Sub mnuWSRegion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSRegion.Click

        frmRegion.DefInstance.Show()
        frmRegion.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Normal


        frmRegion.DefInstance.Activate()
    End Sub

    Sub mnuWSPoints_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSPoints.Popup
        mnuWSPoints_Click(eventSender, eventArgs)
    End Sub

    'UPGRADE_WARNING: Event mnuWSPoints.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Sub mnuWSPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWSPoints.Click

        frmPointsWorkshop.DefInstance.Show()
        frmPointsWorkshop.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Normal


        frmPointsWorkshop.DefInstance.Activate()
    End Sub


    ''' <summary>
    ''' This is the state for no open trace file: only Open is available.
    ''' </summary>
    Sub EnableOpenTraceMenu()

        ' allow to open a new trace file
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceOpen.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceOpen.Enabled = True

        ' don't allow any others
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceEnabled.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceEnabled.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceClose.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceClose.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceView.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceView.Enabled = False

    End Sub

    ''' <summary>
    ''' This is the state for an open trace file: Open is disabled, the others are enabled, and the
    ''' Enabled check is taken from TraceOn.
    ''' </summary>
    Sub DisableOpenTraceMenu()


        ' don't allow to open a new trace file
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceOpen.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceOpen.Enabled = False
        ' allow other options 
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceEnabled.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceEnabled.Enabled = True

        If TraceOn = 1 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceEnabled.Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mnuFileTraceEnabled.Checked = True
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceEnabled.Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mnuFileTraceEnabled.Checked = False
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceClose.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceClose.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceView.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceView.Enabled = True


    End Sub
    ''' <summary>
    ''' Turns off all four trace items, Open included.
    ''' </summary>
    Sub DisableAllTrace()
        ' don't allow to open a new trace file

        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceOpen.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceOpen.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceClose.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceClose.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceView.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceView.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileTraceEnabled.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileTraceEnabled.Enabled = False

    End Sub
    ''' <summary>
    ''' These items need a loaded model. EnableMenus must turn on exactly the same set.
    ''' </summary>
    Sub DisableMenus()

        ' menus that are only of use when trace file has been opened

        'UPGRADE_WARNING: Couldn't resolve default property of object mnuStats.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuStats.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSVariables.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSVariables.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSObjectives.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSObjectives.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSConstraints.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSConstraints.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSRegion.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSRegion.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSPoints.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSPoints.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileCloseCurrentModel.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileCloseCurrentModel.Enabled = False
    End Sub

    Sub EnableMenus()

        'UPGRADE_WARNING: Couldn't resolve default property of object mnuStats.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuStats.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSVariables.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSVariables.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSObjectives.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSObjectives.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSConstraints.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSConstraints.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSRegion.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSRegion.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuWSPoints.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuWSPoints.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileCloseCurrentModel.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileCloseCurrentModel.Enabled = True
    End Sub
    Sub EnableStartAmpl()

        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartAmpl.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartAmpl.Enabled = True
    End Sub

    Sub DisableStartAmpl()
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartAmpl.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartAmpl.Enabled = False
    End Sub
    ''' <summary>
    ''' This also enables the MPL item, which the designer keeps hidden.
    ''' </summary>
    Sub EnableGettingAModel()

        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartAmpl.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartAmpl.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartMPL.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartMPL.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartGams.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartGams.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartMPS.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartMPS.Enabled = True
    End Sub


    Sub DisableGettingAModel()

        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartAmpl.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartAmpl.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartMPL.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartMPL.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartGams.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartGams.Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuFileStartMPS.Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mnuFileStartMPS.Enabled = False

    End Sub
    ''' <summary>
    ''' This is the same teardown as Close Current Model, but it runs without the ModelLoaded check,
    ''' starts with DisplayOrderMessage and ends by maximizing the main window.
    ''' </summary>
    Sub KillAll()

        Call DisplayOrderMessage()
        Call UnloadAllForms()

        If Not (TraceFileName = "") Then
            Call CloseTraceFile()
        End If

        DisableAllTrace()

        DisableMenus()
        EnableGettingAModel()
        Call CleanupModel()
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' This one-shot handler ends the title period: it closes the title window and restores the
    ''' normal cursor.
    ''' </summary>
    Private Sub TimerEventProcessor(ByVal myObject As Object, ByVal myEventArgs As EventArgs)
        myTimer.Stop()
        myTimer.Enabled = False
        frmTitle.DefInstance.Close()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        tit = False
    End Sub

    Private Sub mnuFileOpenAmpl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileOpenAmpl.Click
        Call modAmplHook.GetStarted(True)
        ModLang = 1 ' AMPL
    End Sub

    Private Sub sbStatus_PanelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles sbStatus.PanelClick

        Dim lPanel As Short
        Dim idx As Short

        ' The clicked panel is found by comparing its text with each panel's text. If none
        ' matches, idx stays 0 and the model path runs. If two panels show the same text, the
        ' later one wins.
        For lPanel = 0 To 4
            If e.StatusBarPanel.Text = sbStatus.Panels.Item(lPanel).Text Then
                idx = lPanel
            End If
        Next


        ' The cases must follow the designer panel order: 0 model, 1 variable, 2 constraint, 3
        ' objective, 4 point. Panel 0 needs no loaded model; the others return at once without
        ' one.
        Select Case idx
            Case 0
                ' ModLang replays the last chosen source. AMPL always goes through the retrieve
                ' path, GetStarted(True), even when the model came from Start AMPL. Case 3 calls a
                ' handler with an empty body.
                Select Case ModLang
                    Case 1 ' AMPL
                        mnuFileOpenAmpl_Click(mnuFileStartAmpl, New System.EventArgs())
                    Case 2 ' GAMS
                        mnuFileStartGams_Click(mnuFileStartGams, New System.EventArgs())
                    Case 4 ' MPS
                        mnuFileStartMPS_Click(mnuFileStartMPS, New System.EventArgs())
                    Case 3 ' MPL
                        mnuFileStartMPL_Click(mnuFileStartMPL, New System.EventArgs())
                End Select
            Case 1
                If Not (ModelLoaded) Then
                    Exit Sub
                End If
                mnuWSVariables_Click(mnuWSVariables, New System.EventArgs())
            Case 2
                If Not (ModelLoaded) Then
                    Exit Sub
                End If
                mnuWSConstraints_Click(mnuWSConstraints, New System.EventArgs())
            Case 3
                If Not (ModelLoaded) Then
                    Exit Sub
                End If
                mnuWSObjectives_Click(mnuWSObjectives, New System.EventArgs())
            Case 4
                If Not (ModelLoaded) Then
                    Exit Sub
                End If
                mnuWSPoints_Click(mnuWSPoints, New System.EventArgs())
        End Select


    End Sub
End Class
