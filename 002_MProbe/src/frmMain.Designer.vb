Partial Class frmMain
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> private sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuFileStartAmpl = New System.Windows.Forms.MenuItem()
        Me.mnuFileOpenAmpl = New System.Windows.Forms.MenuItem()
        Me.mnuFileStartGams = New System.Windows.Forms.MenuItem()
        Me.mnuFileStartMPL = New System.Windows.Forms.MenuItem()
        Me.mnuFileStartMPS = New System.Windows.Forms.MenuItem()
        Me.mnuFileTraceFile = New System.Windows.Forms.MenuItem()
        Me.mnuFileTraceOpen = New System.Windows.Forms.MenuItem()
        Me.mnuFileTraceEnabled = New System.Windows.Forms.MenuItem()
        Me.mnuFileTraceClose = New System.Windows.Forms.MenuItem()
        Me.mnuFileTraceView = New System.Windows.Forms.MenuItem()
        Me.mnuLine10 = New System.Windows.Forms.MenuItem()
        Me.mnuFileCloseCurrentModel = New System.Windows.Forms.MenuItem()
        Me.mnuLine1 = New System.Windows.Forms.MenuItem()
        Me.mnuFileExit = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.MenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.MenuItem()
        Me.mnuStats = New System.Windows.Forms.MenuItem()
        Me.mnuWorkshops = New System.Windows.Forms.MenuItem()
        Me.mnuWSVariables = New System.Windows.Forms.MenuItem()
        Me.mnuWSObjectives = New System.Windows.Forms.MenuItem()
        Me.mnuWSConstraints = New System.Windows.Forms.MenuItem()
        Me.mnuWSRegion = New System.Windows.Forms.MenuItem()
        Me.mnuWSPoints = New System.Windows.Forms.MenuItem()
        Me.mnuHistSet = New System.Windows.Forms.MenuItem()
        Me.mnuSetSampling = New System.Windows.Forms.MenuItem()
        Me.mnuSetSnapDiscreteVariables = New System.Windows.Forms.MenuItem()
        Me.mnuSetHist = New System.Windows.Forms.MenuItem()
        Me.mnuSetHistShape = New System.Windows.Forms.MenuItem()
        Me.mnuSetHistFuncVal = New System.Windows.Forms.MenuItem()
        Me.mnuSetHistSlope = New System.Windows.Forms.MenuItem()
        Me.mnuSetHistLine = New System.Windows.Forms.MenuItem()
        Me.mnuWindow = New System.Windows.Forms.MenuItem()
        Me.mnuWindowCascade = New System.Windows.Forms.MenuItem()
        Me.mnuFeedback = New System.Windows.Forms.MenuItem()
        Me.mnuFeedbackWebsite = New System.Windows.Forms.MenuItem()
        Me.mnuFeedbackBug = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuHelpIndex = New System.Windows.Forms.MenuItem()
        Me.mnuHelpLicence = New System.Windows.Forms.MenuItem()
        Me.mnuLine2 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.mnuHelpContent = New System.Windows.Forms.MenuItem()
        Me.mnuEMailAddress = New System.Windows.Forms.MenuItem()
        Me.chmHelp = New System.Windows.Forms.HelpProvider()
        Me.sbStatus = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuStats, Me.mnuWorkshops, Me.mnuHistSet, Me.mnuWindow, Me.mnuFeedback, Me.mnuHelp, Me.mnuEMailAddress})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileStartAmpl, Me.mnuFileOpenAmpl, Me.mnuFileStartGams, Me.mnuFileStartMPL, Me.mnuFileStartMPS, Me.mnuFileTraceFile, Me.mnuLine10, Me.mnuFileCloseCurrentModel, Me.mnuLine1, Me.mnuFileExit})
        Me.mnuFile.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFile.Text = "&File"
        '
        'mnuFileStartAmpl
        '
        Me.mnuFileStartAmpl.Index = 0
        Me.mnuFileStartAmpl.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileStartAmpl.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuFileStartAmpl.Text = "&Start AMPL"
        '
        'mnuFileOpenAmpl
        '
        Me.mnuFileOpenAmpl.Index = 1
        Me.mnuFileOpenAmpl.Text = "Retrieve &AMPL Model"
        '
        'mnuFileStartGams
        '
        Me.mnuFileStartGams.Index = 2
        Me.mnuFileStartGams.Text = "Retrieve &GAMS Model"
        '
        'mnuFileStartMPL
        '
        Me.mnuFileStartMPL.Index = 3
        Me.mnuFileStartMPL.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileStartMPL.Text = "Retrieve MP&L Model"
        Me.mnuFileStartMPL.Visible = False
        '
        'mnuFileStartMPS
        '
        Me.mnuFileStartMPS.Index = 4
        Me.mnuFileStartMPS.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileStartMPS.Text = "Retrieve MP&S Model"
        '
        'mnuFileTraceFile
        '
        Me.mnuFileTraceFile.Index = 5
        Me.mnuFileTraceFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileTraceOpen, Me.mnuFileTraceEnabled, Me.mnuFileTraceClose, Me.mnuFileTraceView})
        Me.mnuFileTraceFile.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileTraceFile.Text = "Trace File..."
        '
        'mnuFileTraceOpen
        '
        Me.mnuFileTraceOpen.Index = 0
        Me.mnuFileTraceOpen.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileTraceOpen.Text = "Open"
        '
        'mnuFileTraceEnabled
        '
        Me.mnuFileTraceEnabled.Enabled = False
        Me.mnuFileTraceEnabled.Index = 1
        Me.mnuFileTraceEnabled.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileTraceEnabled.Text = "Enabled"
        '
        'mnuFileTraceClose
        '
        Me.mnuFileTraceClose.Enabled = False
        Me.mnuFileTraceClose.Index = 2
        Me.mnuFileTraceClose.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileTraceClose.Text = "Close"
        '
        'mnuFileTraceView
        '
        Me.mnuFileTraceView.Enabled = False
        Me.mnuFileTraceView.Index = 3
        Me.mnuFileTraceView.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileTraceView.Text = "View"
        '
        'mnuLine10
        '
        Me.mnuLine10.Index = 6
        Me.mnuLine10.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuLine10.Text = "-"
        '
        'mnuFileCloseCurrentModel
        '
        Me.mnuFileCloseCurrentModel.Index = 7
        Me.mnuFileCloseCurrentModel.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileCloseCurrentModel.Text = "Close Current Model"
        '
        'mnuLine1
        '
        Me.mnuLine1.Index = 8
        Me.mnuLine1.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuLine1.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 9
        Me.mnuFileExit.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditCopy, Me.mnuEditPaste})
        Me.mnuEdit.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Index = 0
        Me.mnuEditCopy.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuEditCopy.Text = "&Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Index = 1
        Me.mnuEditPaste.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuEditPaste.Text = "&Paste"
        '
        'mnuStats
        '
        Me.mnuStats.Index = 2
        Me.mnuStats.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuStats.Text = "&Statistics"
        '
        'mnuWorkshops
        '
        Me.mnuWorkshops.Index = 3
        Me.mnuWorkshops.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWSVariables, Me.mnuWSObjectives, Me.mnuWSConstraints, Me.mnuWSRegion, Me.mnuWSPoints})
        Me.mnuWorkshops.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWorkshops.Text = "Wor&kshops"
        '
        'mnuWSVariables
        '
        Me.mnuWSVariables.Index = 0
        Me.mnuWSVariables.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWSVariables.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuWSVariables.Text = "&Variables and Bounds"
        '
        'mnuWSObjectives
        '
        Me.mnuWSObjectives.Index = 1
        Me.mnuWSObjectives.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWSObjectives.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuWSObjectives.Text = "O&bjectives"
        '
        'mnuWSConstraints
        '
        Me.mnuWSConstraints.Index = 2
        Me.mnuWSConstraints.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWSConstraints.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuWSConstraints.Text = "&Constraints"
        '
        'mnuWSRegion
        '
        Me.mnuWSRegion.Index = 3
        Me.mnuWSRegion.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWSRegion.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.mnuWSRegion.Text = "Constrained  &Region"
        '
        'mnuWSPoints
        '
        Me.mnuWSPoints.Index = 4
        Me.mnuWSPoints.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWSPoints.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuWSPoints.Text = "&Points"
        '
        'mnuHistSet
        '
        Me.mnuHistSet.Index = 4
        Me.mnuHistSet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSetSampling, Me.mnuSetSnapDiscreteVariables, Me.mnuSetHist})
        Me.mnuHistSet.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHistSet.Text = "Set&up"
        '
        'mnuSetSampling
        '
        Me.mnuSetSampling.Index = 0
        Me.mnuSetSampling.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSetSampling.Text = "&Sampling"
        '
        'mnuSetSnapDiscreteVariables
        '
        Me.mnuSetSnapDiscreteVariables.Index = 1
        Me.mnuSetSnapDiscreteVariables.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSetSnapDiscreteVariables.Text = "Sna&p Discrete Variables"
        '
        'mnuSetHist
        '
        Me.mnuSetHist.Index = 2
        Me.mnuSetHist.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSetHistShape, Me.mnuSetHistFuncVal, Me.mnuSetHistSlope, Me.mnuSetHistLine})
        Me.mnuSetHist.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSetHist.Text = "&Histograms..."
        '
        'mnuSetHistShape
        '
        Me.mnuSetHistShape.Index = 0
        Me.mnuSetHistShape.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSetHistShape.Text = "&Shape "
        '
        'mnuSetHistFuncVal
        '
        Me.mnuSetHistFuncVal.Index = 1
        Me.mnuSetHistFuncVal.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSetHistFuncVal.Text = "&Function Value "
        '
        'mnuSetHistSlope
        '
        Me.mnuSetHistSlope.Index = 2
        Me.mnuSetHistSlope.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSetHistSlope.Text = "Slo&pe "
        '
        'mnuSetHistLine
        '
        Me.mnuSetHistLine.Index = 3
        Me.mnuSetHistLine.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSetHistLine.Text = "&Line Length"
        '
        'mnuWindow
        '
        Me.mnuWindow.Index = 5
        Me.mnuWindow.MdiList = True
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowCascade})
        Me.mnuWindow.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWindow.Text = "&Window"
        '
        'mnuWindowCascade
        '
        Me.mnuWindowCascade.Index = 0
        Me.mnuWindowCascade.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuWindowCascade.Text = "&Cascade"
        '
        'mnuFeedback
        '
        Me.mnuFeedback.Index = 6
        Me.mnuFeedback.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFeedbackWebsite, Me.mnuFeedbackBug})
        Me.mnuFeedback.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFeedback.Text = "Feed&back"
        '
        'mnuFeedbackWebsite
        '
        Me.mnuFeedbackWebsite.Index = 0
        Me.mnuFeedbackWebsite.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFeedbackWebsite.Text = "Go to MProbe &Website"
        '
        'mnuFeedbackBug
        '
        Me.mnuFeedbackBug.Index = 1
        Me.mnuFeedbackBug.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFeedbackBug.Text = "Report a &Bug or Send Comments"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 7
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpIndex, Me.mnuHelpContent, Me.mnuHelpLicence, Me.mnuLine2, Me.mnuHelpAbout})
        Me.mnuHelp.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Index = 0
        Me.mnuHelpIndex.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHelpIndex.Text = "&Index"
        '
        'mnuHelpLicence
        '
        Me.mnuHelpLicence.Index = 2
        Me.mnuHelpLicence.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHelpLicence.Text = "&License"
        '
        'mnuLine2
        '
        Me.mnuLine2.Index = 3
        Me.mnuLine2.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuLine2.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 4
        Me.mnuHelpAbout.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHelpAbout.Text = "&About..."
        '
        'mnuHelpContent
        '
        Me.mnuHelpContent.Index = 1
        Me.mnuHelpContent.Text = "&Content"
        '
        'mnuEMailAddress
        '
        Me.mnuEMailAddress.Enabled = False
        Me.mnuEMailAddress.Index = 8
        Me.mnuEMailAddress.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuEMailAddress.Text = "Please give Feedback regarding bugs"
        '
        'chmHelp
        '
        Me.chmHelp.HelpNamespace = ".\Mprobe.chm"
        '
        'sbStatus
        '
        Me.sbStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.sbStatus.Location = New System.Drawing.Point(0, 0)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4, Me.StatusBarPanel5})
        Me.sbStatus.ShowPanels = True
        Me.sbStatus.Size = New System.Drawing.Size(772, 22)
        Me.sbStatus.SizingGrip = False
        Me.sbStatus.TabIndex = 2
        Me.sbStatus.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Text = "No Model Loaded"
        Me.StatusBarPanel1.Width = 154
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Text = "Variable: none"
        Me.StatusBarPanel2.Width = 154
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel3.Text = "Constraint: none"
        Me.StatusBarPanel3.Width = 154
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel4.Text = "Objective: none"
        Me.StatusBarPanel4.Width = 154
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel5.Text = "Point: none"
        Me.StatusBarPanel5.Width = 154
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(772, 554)
        Me.Controls.Add(Me.sbStatus)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(29, -113)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MProbe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public MainMenu1 As System.Windows.Forms.MainMenu
#Region "Upgrade Support "
    Public WithEvents mnuFileStartAmpl As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileStartGams As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileStartMPL As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileStartMPS As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileTraceOpen As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileTraceEnabled As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileTraceClose As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileTraceView As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileTraceFile As System.Windows.Forms.MenuItem
    Public WithEvents mnuLine10 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileCloseCurrentModel As System.Windows.Forms.MenuItem
    Public WithEvents mnuLine1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Public WithEvents mnuFile As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditPaste As System.Windows.Forms.MenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Public WithEvents mnuStats As System.Windows.Forms.MenuItem
    Public WithEvents mnuWSVariables As System.Windows.Forms.MenuItem
    Public WithEvents mnuWSObjectives As System.Windows.Forms.MenuItem
    Public WithEvents mnuWSConstraints As System.Windows.Forms.MenuItem
    Public WithEvents mnuWSRegion As System.Windows.Forms.MenuItem
    Public WithEvents mnuWSPoints As System.Windows.Forms.MenuItem
    Public WithEvents mnuWorkshops As System.Windows.Forms.MenuItem
    Public WithEvents mnuSetSampling As System.Windows.Forms.MenuItem
    Public WithEvents mnuSetSnapDiscreteVariables As System.Windows.Forms.MenuItem
    Public WithEvents mnuSetHistShape As System.Windows.Forms.MenuItem
    Public WithEvents mnuSetHistFuncVal As System.Windows.Forms.MenuItem
    Public WithEvents mnuSetHistSlope As System.Windows.Forms.MenuItem
    Public WithEvents mnuSetHistLine As System.Windows.Forms.MenuItem
    Public WithEvents mnuSetHist As System.Windows.Forms.MenuItem
    Public WithEvents mnuHistSet As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowCascade As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Public WithEvents mnuFeedbackWebsite As System.Windows.Forms.MenuItem
    Public WithEvents mnuFeedbackBug As System.Windows.Forms.MenuItem
    Public WithEvents mnuFeedback As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpIndex As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpLicence As System.Windows.Forms.MenuItem
    Public WithEvents mnuLine2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Public WithEvents mnuEMailAddress As System.Windows.Forms.MenuItem
#End Region 
	Friend WithEvents chmHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents mnuFileOpenAmpl As System.Windows.Forms.MenuItem
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuHelpContent As System.Windows.Forms.MenuItem
#End Region 
End Class
