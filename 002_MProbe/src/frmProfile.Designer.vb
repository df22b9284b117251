Partial Class frmProfile
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents grphProfile As AxMSChart20Lib.AxMSChart
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents txtNextPointA As System.Windows.Forms.TextBox
	Public WithEvents cmdTrace As System.Windows.Forms.Button
	Public WithEvents cmdErrors As System.Windows.Forms.Button
	Public WithEvents cmdPlotReplot As System.Windows.Forms.Button
	Public WithEvents lblNumErrors As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblLineLength As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblNextPointA As System.Windows.Forms.Label
	Public WithEvents _sstProfile_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents optBRevGradDir As System.Windows.Forms.RadioButton
	Public WithEvents optBGradDir As System.Windows.Forms.RadioButton
	Public WithEvents optBRandom As System.Windows.Forms.RadioButton
	Public WithEvents optBManual As System.Windows.Forms.RadioButton
	Public WithEvents optBVUB As System.Windows.Forms.RadioButton
	Public WithEvents optBVMid As System.Windows.Forms.RadioButton
	Public WithEvents optBVLB As System.Windows.Forms.RadioButton
	Public WithEvents frameSourceB As System.Windows.Forms.GroupBox
	Public WithEvents optASeqSlider As System.Windows.Forms.RadioButton
	Public WithEvents optASeqMaxPt As System.Windows.Forms.RadioButton
	Public WithEvents optASeqMinPt As System.Windows.Forms.RadioButton
	Public WithEvents optAStaticRandom As System.Windows.Forms.RadioButton
	Public WithEvents optAStaticMan As System.Windows.Forms.RadioButton
	Public WithEvents optAStaticVUB As System.Windows.Forms.RadioButton
	Public WithEvents optAStaticVMP As System.Windows.Forms.RadioButton
	Public WithEvents optAStaticVLB As System.Windows.Forms.RadioButton
	Public WithEvents frameStaticA As System.Windows.Forms.Panel
	Public WithEvents frameSourceA As System.Windows.Forms.GroupBox
	Public WithEvents txtNumPlotPts As System.Windows.Forms.TextBox
	Public WithEvents frameNumPoints As System.Windows.Forms.GroupBox
	Public WithEvents lblFunctionProfiled As System.Windows.Forms.Label
	Public WithEvents _sstProfile_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents lblFuncProfiledPts As System.Windows.Forms.Label
	Public WithEvents lblSelectedVariable As System.Windows.Forms.Label
	Public WithEvents lblMinValue As System.Windows.Forms.Label
	Public WithEvents lblMaxValue As System.Windows.Forms.Label
	Public WithEvents cmdGetPointAFromPtsWS As System.Windows.Forms.Button
	Public WithEvents cmdGetPointBFromPtsWS As System.Windows.Forms.Button
	Public WithEvents cmdReadPointA As System.Windows.Forms.Button
	Public WithEvents cmdReadPointB As System.Windows.Forms.Button
	Public WithEvents cmdPointsTrace As System.Windows.Forms.Button
	Public WithEvents cmdPtsHelp As System.Windows.Forms.Button
	Public WithEvents _sstProfile_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents sstProfile As System.Windows.Forms.TabControl
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProfile))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.sstProfile = New System.Windows.Forms.TabControl
        Me._sstProfile_TabPage0 = New System.Windows.Forms.TabPage
        Me.grphProfile = New AxMSChart20Lib.AxMSChart
        Me.sldSelectPointNumber = New System.Windows.Forms.TrackBar
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.txtNextPointA = New System.Windows.Forms.TextBox
        Me.cmdTrace = New System.Windows.Forms.Button
        Me.cmdErrors = New System.Windows.Forms.Button
        Me.cmdPlotReplot = New System.Windows.Forms.Button
        Me.lblNumErrors = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLineLength = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNextPointA = New System.Windows.Forms.Label
        Me._sstProfile_TabPage1 = New System.Windows.Forms.TabPage
        Me.frameSourceB = New System.Windows.Forms.GroupBox
        Me.optBRevGradDir = New System.Windows.Forms.RadioButton
        Me.optBGradDir = New System.Windows.Forms.RadioButton
        Me.optBRandom = New System.Windows.Forms.RadioButton
        Me.optBManual = New System.Windows.Forms.RadioButton
        Me.optBVUB = New System.Windows.Forms.RadioButton
        Me.optBVMid = New System.Windows.Forms.RadioButton
        Me.optBVLB = New System.Windows.Forms.RadioButton
        Me.frameSourceA = New System.Windows.Forms.GroupBox
        Me.frameStaticA = New System.Windows.Forms.Panel
        Me.optASeqSlider = New System.Windows.Forms.RadioButton
        Me.optASeqMaxPt = New System.Windows.Forms.RadioButton
        Me.optASeqMinPt = New System.Windows.Forms.RadioButton
        Me.optAStaticRandom = New System.Windows.Forms.RadioButton
        Me.optAStaticMan = New System.Windows.Forms.RadioButton
        Me.optAStaticVUB = New System.Windows.Forms.RadioButton
        Me.optAStaticVMP = New System.Windows.Forms.RadioButton
        Me.optAStaticVLB = New System.Windows.Forms.RadioButton
        Me.frameNumPoints = New System.Windows.Forms.GroupBox
        Me.txtNumPlotPts = New System.Windows.Forms.TextBox
        Me.lblFunctionProfiled = New System.Windows.Forms.Label
        Me._sstProfile_TabPage2 = New System.Windows.Forms.TabPage
        Me.fgrdProfilePoints = New ColumnSelectionDataGrid
        Me.lblFuncProfiledPts = New System.Windows.Forms.Label
        Me.lblSelectedVariable = New System.Windows.Forms.Label
        Me.lblMinValue = New System.Windows.Forms.Label
        Me.lblMaxValue = New System.Windows.Forms.Label
        Me.cmdGetPointAFromPtsWS = New System.Windows.Forms.Button
        Me.cmdGetPointBFromPtsWS = New System.Windows.Forms.Button
        Me.cmdReadPointA = New System.Windows.Forms.Button
        Me.cmdReadPointB = New System.Windows.Forms.Button
        Me.cmdPointsTrace = New System.Windows.Forms.Button
        Me.cmdPtsHelp = New System.Windows.Forms.Button
        Me.sstProfile.SuspendLayout()
        Me._sstProfile_TabPage0.SuspendLayout()
        CType(Me.grphProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldSelectPointNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._sstProfile_TabPage1.SuspendLayout()
        Me.frameSourceB.SuspendLayout()
        Me.frameSourceA.SuspendLayout()
        Me.frameStaticA.SuspendLayout()
        Me.frameNumPoints.SuspendLayout()
        Me._sstProfile_TabPage2.SuspendLayout()
        CType(Me.fgrdProfilePoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sstProfile
        '
        Me.sstProfile.Controls.Add(Me._sstProfile_TabPage0)
        Me.sstProfile.Controls.Add(Me._sstProfile_TabPage1)
        Me.sstProfile.Controls.Add(Me._sstProfile_TabPage2)
        Me.sstProfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sstProfile.ItemSize = New System.Drawing.Size(42, 14)
        Me.sstProfile.Location = New System.Drawing.Point(8, 16)
        Me.sstProfile.Name = "sstProfile"
        Me.sstProfile.SelectedIndex = 2
        Me.sstProfile.Size = New System.Drawing.Size(561, 457)
        Me.sstProfile.TabIndex = 0
        '
        '_sstProfile_TabPage0
        '
        Me._sstProfile_TabPage0.Controls.Add(Me.grphProfile)
        Me._sstProfile_TabPage0.Controls.Add(Me.sldSelectPointNumber)
        Me._sstProfile_TabPage0.Controls.Add(Me.cmdExit)
        Me._sstProfile_TabPage0.Controls.Add(Me.cmdHelp)
        Me._sstProfile_TabPage0.Controls.Add(Me.txtNextPointA)
        Me._sstProfile_TabPage0.Controls.Add(Me.cmdTrace)
        Me._sstProfile_TabPage0.Controls.Add(Me.cmdErrors)
        Me._sstProfile_TabPage0.Controls.Add(Me.cmdPlotReplot)
        Me._sstProfile_TabPage0.Controls.Add(Me.lblNumErrors)
        Me._sstProfile_TabPage0.Controls.Add(Me.Label2)
        Me._sstProfile_TabPage0.Controls.Add(Me.lblLineLength)
        Me._sstProfile_TabPage0.Controls.Add(Me.Label1)
        Me._sstProfile_TabPage0.Controls.Add(Me.lblNextPointA)
        Me._sstProfile_TabPage0.Location = New System.Drawing.Point(4, 18)
        Me._sstProfile_TabPage0.Name = "_sstProfile_TabPage0"
        Me._sstProfile_TabPage0.Size = New System.Drawing.Size(553, 435)
        Me._sstProfile_TabPage0.TabIndex = 0
        Me._sstProfile_TabPage0.Text = "Profile Plot"
        '
        'grphProfile
        '
        Me.grphProfile.ContainingControl = Me
        Me.grphProfile.DataSource = Nothing
        Me.grphProfile.Location = New System.Drawing.Point(88, 24)
        Me.grphProfile.Name = "grphProfile"
        Me.grphProfile.chartType = MSChart20Lib.VtChChartType.VtChChartType2dLine
        Me.grphProfile.OcxState = CType(resources.GetObject("grphProfile.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grphProfile.Size = New System.Drawing.Size(465, 369)
        Me.grphProfile.TabIndex = 44
        '
        'sldSelectPointNumber
        '
        Me.sldSelectPointNumber.Location = New System.Drawing.Point(168, 400)
        Me.sldSelectPointNumber.Name = "sldSelectPointNumber"
        Me.sldSelectPointNumber.Size = New System.Drawing.Size(376, 45)
        Me.sldSelectPointNumber.TabIndex = 45
        Me.sldSelectPointNumber.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(16, 360)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(65, 25)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "Exit"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(16, 328)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(65, 25)
        Me.cmdHelp.TabIndex = 4
        Me.cmdHelp.Text = "Help"
        '
        'txtNextPointA
        '
        Me.txtNextPointA.AcceptsReturn = True
        Me.txtNextPointA.AutoSize = False
        Me.txtNextPointA.BackColor = System.Drawing.SystemColors.Window
        Me.txtNextPointA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNextPointA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNextPointA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNextPointA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNextPointA.Location = New System.Drawing.Point(96, 400)
        Me.txtNextPointA.MaxLength = 0
        Me.txtNextPointA.Name = "txtNextPointA"
        Me.txtNextPointA.ReadOnly = True
        Me.txtNextPointA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNextPointA.Size = New System.Drawing.Size(65, 20)
        Me.txtNextPointA.TabIndex = 6
        Me.txtNextPointA.Text = "Text1"
        Me.txtNextPointA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdTrace
        '
        Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrace.Location = New System.Drawing.Point(16, 296)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTrace.Size = New System.Drawing.Size(65, 25)
        Me.cmdTrace.TabIndex = 3
        Me.cmdTrace.Text = "Trace"
        '
        'cmdErrors
        '
        Me.cmdErrors.BackColor = System.Drawing.SystemColors.Control
        Me.cmdErrors.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdErrors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdErrors.Location = New System.Drawing.Point(8, 96)
        Me.cmdErrors.Name = "cmdErrors"
        Me.cmdErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdErrors.Size = New System.Drawing.Size(73, 25)
        Me.cmdErrors.TabIndex = 2
        Me.cmdErrors.Text = "See Errors"
        '
        'cmdPlotReplot
        '
        Me.cmdPlotReplot.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlotReplot.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlotReplot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlotReplot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlotReplot.Location = New System.Drawing.Point(8, 56)
        Me.cmdPlotReplot.Name = "cmdPlotReplot"
        Me.cmdPlotReplot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlotReplot.Size = New System.Drawing.Size(73, 33)
        Me.cmdPlotReplot.TabIndex = 1
        Me.cmdPlotReplot.Text = "Plot/Replot"
        '
        'lblNumErrors
        '
        Me.lblNumErrors.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumErrors.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumErrors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumErrors.Location = New System.Drawing.Point(432, 432)
        Me.lblNumErrors.Name = "lblNumErrors"
        Me.lblNumErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumErrors.Size = New System.Drawing.Size(81, 17)
        Me.lblNumErrors.TabIndex = 30
        Me.lblNumErrors.Text = "lblNumErrors"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(384, 432)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Errors:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineLength
        '
        Me.lblLineLength.BackColor = System.Drawing.SystemColors.Control
        Me.lblLineLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLineLength.Location = New System.Drawing.Point(248, 432)
        Me.lblLineLength.Name = "lblLineLength"
        Me.lblLineLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineLength.Size = New System.Drawing.Size(121, 17)
        Me.lblLineLength.TabIndex = 28
        Me.lblLineLength.Text = "lblLineLength"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(176, 432)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Line Length:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNextPointA
        '
        Me.lblNextPointA.BackColor = System.Drawing.SystemColors.Control
        Me.lblNextPointA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNextPointA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNextPointA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNextPointA.Location = New System.Drawing.Point(8, 400)
        Me.lblNextPointA.Name = "lblNextPointA"
        Me.lblNextPointA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNextPointA.Size = New System.Drawing.Size(81, 17)
        Me.lblNextPointA.TabIndex = 5
        Me.lblNextPointA.Text = "Select Pt. No. >"
        Me.lblNextPointA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_sstProfile_TabPage1
        '
        Me._sstProfile_TabPage1.Controls.Add(Me.frameSourceB)
        Me._sstProfile_TabPage1.Controls.Add(Me.frameSourceA)
        Me._sstProfile_TabPage1.Controls.Add(Me.frameNumPoints)
        Me._sstProfile_TabPage1.Controls.Add(Me.lblFunctionProfiled)
        Me._sstProfile_TabPage1.Location = New System.Drawing.Point(4, 18)
        Me._sstProfile_TabPage1.Name = "_sstProfile_TabPage1"
        Me._sstProfile_TabPage1.Size = New System.Drawing.Size(553, 435)
        Me._sstProfile_TabPage1.TabIndex = 1
        Me._sstProfile_TabPage1.Text = "Profile Setup"
        '
        'frameSourceB
        '
        Me.frameSourceB.BackColor = System.Drawing.SystemColors.Control
        Me.frameSourceB.Controls.Add(Me.optBRevGradDir)
        Me.frameSourceB.Controls.Add(Me.optBGradDir)
        Me.frameSourceB.Controls.Add(Me.optBRandom)
        Me.frameSourceB.Controls.Add(Me.optBManual)
        Me.frameSourceB.Controls.Add(Me.optBVUB)
        Me.frameSourceB.Controls.Add(Me.optBVMid)
        Me.frameSourceB.Controls.Add(Me.optBVLB)
        Me.frameSourceB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameSourceB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSourceB.Location = New System.Drawing.Point(272, 104)
        Me.frameSourceB.Name = "frameSourceB"
        Me.frameSourceB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSourceB.Size = New System.Drawing.Size(273, 173)
        Me.frameSourceB.TabIndex = 18
        Me.frameSourceB.TabStop = False
        Me.frameSourceB.Text = "Source of Point B"
        '
        'optBRevGradDir
        '
        Me.optBRevGradDir.BackColor = System.Drawing.SystemColors.Control
        Me.optBRevGradDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBRevGradDir.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBRevGradDir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBRevGradDir.Location = New System.Drawing.Point(8, 128)
        Me.optBRevGradDir.Name = "optBRevGradDir"
        Me.optBRevGradDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBRevGradDir.Size = New System.Drawing.Size(217, 17)
        Me.optBRevGradDir.TabIndex = 25
        Me.optBRevGradDir.TabStop = True
        Me.optBRevGradDir.Text = "Reverse gradient direction at Point A"
        '
        'optBGradDir
        '
        Me.optBGradDir.BackColor = System.Drawing.SystemColors.Control
        Me.optBGradDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBGradDir.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBGradDir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBGradDir.Location = New System.Drawing.Point(8, 112)
        Me.optBGradDir.Name = "optBGradDir"
        Me.optBGradDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBGradDir.Size = New System.Drawing.Size(201, 17)
        Me.optBGradDir.TabIndex = 24
        Me.optBGradDir.TabStop = True
        Me.optBGradDir.Text = "Gradient direction at Point A"
        '
        'optBRandom
        '
        Me.optBRandom.BackColor = System.Drawing.SystemColors.Control
        Me.optBRandom.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBRandom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBRandom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBRandom.Location = New System.Drawing.Point(8, 96)
        Me.optBRandom.Name = "optBRandom"
        Me.optBRandom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBRandom.Size = New System.Drawing.Size(145, 17)
        Me.optBRandom.TabIndex = 23
        Me.optBRandom.TabStop = True
        Me.optBRandom.Text = "Random"
        '
        'optBManual
        '
        Me.optBManual.BackColor = System.Drawing.SystemColors.Control
        Me.optBManual.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBManual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBManual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBManual.Location = New System.Drawing.Point(8, 80)
        Me.optBManual.Name = "optBManual"
        Me.optBManual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBManual.Size = New System.Drawing.Size(201, 17)
        Me.optBManual.TabIndex = 22
        Me.optBManual.TabStop = True
        Me.optBManual.Text = "Read from Profile Points grid"
        '
        'optBVUB
        '
        Me.optBVUB.BackColor = System.Drawing.SystemColors.Control
        Me.optBVUB.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBVUB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBVUB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBVUB.Location = New System.Drawing.Point(8, 64)
        Me.optBVUB.Name = "optBVUB"
        Me.optBVUB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBVUB.Size = New System.Drawing.Size(193, 17)
        Me.optBVUB.TabIndex = 21
        Me.optBVUB.TabStop = True
        Me.optBVUB.Text = "All variables at upper temp bounds"
        '
        'optBVMid
        '
        Me.optBVMid.BackColor = System.Drawing.SystemColors.Control
        Me.optBVMid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBVMid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBVMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBVMid.Location = New System.Drawing.Point(8, 48)
        Me.optBVMid.Name = "optBVMid"
        Me.optBVMid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBVMid.Size = New System.Drawing.Size(217, 17)
        Me.optBVMid.TabIndex = 20
        Me.optBVMid.TabStop = True
        Me.optBVMid.Text = "All variables as midpoint of temp bounds"
        '
        'optBVLB
        '
        Me.optBVLB.BackColor = System.Drawing.SystemColors.Control
        Me.optBVLB.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBVLB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBVLB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBVLB.Location = New System.Drawing.Point(8, 32)
        Me.optBVLB.Name = "optBVLB"
        Me.optBVLB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBVLB.Size = New System.Drawing.Size(193, 17)
        Me.optBVLB.TabIndex = 19
        Me.optBVLB.TabStop = True
        Me.optBVLB.Text = "All variables at temp lower bounds"
        '
        'frameSourceA
        '
        Me.frameSourceA.BackColor = System.Drawing.SystemColors.Control
        Me.frameSourceA.Controls.Add(Me.frameStaticA)
        Me.frameSourceA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameSourceA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSourceA.Location = New System.Drawing.Point(8, 104)
        Me.frameSourceA.Name = "frameSourceA"
        Me.frameSourceA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSourceA.Size = New System.Drawing.Size(257, 173)
        Me.frameSourceA.TabIndex = 11
        Me.frameSourceA.TabStop = False
        Me.frameSourceA.Text = "Source of Point A"
        '
        'frameStaticA
        '
        Me.frameStaticA.BackColor = System.Drawing.SystemColors.Control
        Me.frameStaticA.Controls.Add(Me.optASeqSlider)
        Me.frameStaticA.Controls.Add(Me.optASeqMaxPt)
        Me.frameStaticA.Controls.Add(Me.optASeqMinPt)
        Me.frameStaticA.Controls.Add(Me.optAStaticRandom)
        Me.frameStaticA.Controls.Add(Me.optAStaticMan)
        Me.frameStaticA.Controls.Add(Me.optAStaticVUB)
        Me.frameStaticA.Controls.Add(Me.optAStaticVMP)
        Me.frameStaticA.Controls.Add(Me.optAStaticVLB)
        Me.frameStaticA.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameStaticA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameStaticA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameStaticA.Location = New System.Drawing.Point(8, 16)
        Me.frameStaticA.Name = "frameStaticA"
        Me.frameStaticA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameStaticA.Size = New System.Drawing.Size(233, 149)
        Me.frameStaticA.TabIndex = 12
        Me.frameStaticA.Text = "Static"
        '
        'optASeqSlider
        '
        Me.optASeqSlider.BackColor = System.Drawing.SystemColors.Control
        Me.optASeqSlider.Cursor = System.Windows.Forms.Cursors.Default
        Me.optASeqSlider.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optASeqSlider.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optASeqSlider.Location = New System.Drawing.Point(8, 128)
        Me.optASeqSlider.Name = "optASeqSlider"
        Me.optASeqSlider.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optASeqSlider.Size = New System.Drawing.Size(201, 17)
        Me.optASeqSlider.TabIndex = 33
        Me.optASeqSlider.TabStop = True
        Me.optASeqSlider.Text = "From last plot: set manually on slider"
        '
        'optASeqMaxPt
        '
        Me.optASeqMaxPt.BackColor = System.Drawing.SystemColors.Control
        Me.optASeqMaxPt.Cursor = System.Windows.Forms.Cursors.Default
        Me.optASeqMaxPt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optASeqMaxPt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optASeqMaxPt.Location = New System.Drawing.Point(8, 112)
        Me.optASeqMaxPt.Name = "optASeqMaxPt"
        Me.optASeqMaxPt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optASeqMaxPt.Size = New System.Drawing.Size(161, 17)
        Me.optASeqMaxPt.TabIndex = 32
        Me.optASeqMaxPt.TabStop = True
        Me.optASeqMaxPt.Text = "From last plot: maximum point"
        '
        'optASeqMinPt
        '
        Me.optASeqMinPt.BackColor = System.Drawing.SystemColors.Control
        Me.optASeqMinPt.Cursor = System.Windows.Forms.Cursors.Default
        Me.optASeqMinPt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optASeqMinPt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optASeqMinPt.Location = New System.Drawing.Point(8, 96)
        Me.optASeqMinPt.Name = "optASeqMinPt"
        Me.optASeqMinPt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optASeqMinPt.Size = New System.Drawing.Size(193, 17)
        Me.optASeqMinPt.TabIndex = 31
        Me.optASeqMinPt.TabStop = True
        Me.optASeqMinPt.Text = "From last plot: minimum point"
        '
        'optAStaticRandom
        '
        Me.optAStaticRandom.BackColor = System.Drawing.SystemColors.Control
        Me.optAStaticRandom.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAStaticRandom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAStaticRandom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAStaticRandom.Location = New System.Drawing.Point(8, 80)
        Me.optAStaticRandom.Name = "optAStaticRandom"
        Me.optAStaticRandom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAStaticRandom.Size = New System.Drawing.Size(89, 17)
        Me.optAStaticRandom.TabIndex = 17
        Me.optAStaticRandom.TabStop = True
        Me.optAStaticRandom.Text = "Random"
        '
        'optAStaticMan
        '
        Me.optAStaticMan.BackColor = System.Drawing.SystemColors.Control
        Me.optAStaticMan.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAStaticMan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAStaticMan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAStaticMan.Location = New System.Drawing.Point(8, 64)
        Me.optAStaticMan.Name = "optAStaticMan"
        Me.optAStaticMan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAStaticMan.Size = New System.Drawing.Size(201, 17)
        Me.optAStaticMan.TabIndex = 16
        Me.optAStaticMan.TabStop = True
        Me.optAStaticMan.Text = "Read from Profile Points grid"
        '
        'optAStaticVUB
        '
        Me.optAStaticVUB.BackColor = System.Drawing.SystemColors.Control
        Me.optAStaticVUB.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAStaticVUB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAStaticVUB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAStaticVUB.Location = New System.Drawing.Point(8, 48)
        Me.optAStaticVUB.Name = "optAStaticVUB"
        Me.optAStaticVUB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAStaticVUB.Size = New System.Drawing.Size(217, 17)
        Me.optAStaticVUB.TabIndex = 15
        Me.optAStaticVUB.TabStop = True
        Me.optAStaticVUB.Text = "All variables at temp upper bounds"
        '
        'optAStaticVMP
        '
        Me.optAStaticVMP.BackColor = System.Drawing.SystemColors.Control
        Me.optAStaticVMP.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAStaticVMP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAStaticVMP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAStaticVMP.Location = New System.Drawing.Point(8, 32)
        Me.optAStaticVMP.Name = "optAStaticVMP"
        Me.optAStaticVMP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAStaticVMP.Size = New System.Drawing.Size(217, 17)
        Me.optAStaticVMP.TabIndex = 14
        Me.optAStaticVMP.TabStop = True
        Me.optAStaticVMP.Text = "All variables at midpoint of temp bounds"
        '
        'optAStaticVLB
        '
        Me.optAStaticVLB.BackColor = System.Drawing.SystemColors.Control
        Me.optAStaticVLB.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAStaticVLB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAStaticVLB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAStaticVLB.Location = New System.Drawing.Point(8, 16)
        Me.optAStaticVLB.Name = "optAStaticVLB"
        Me.optAStaticVLB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAStaticVLB.Size = New System.Drawing.Size(193, 17)
        Me.optAStaticVLB.TabIndex = 13
        Me.optAStaticVLB.TabStop = True
        Me.optAStaticVLB.Text = "All variables at temp lower bounds"
        '
        'frameNumPoints
        '
        Me.frameNumPoints.BackColor = System.Drawing.SystemColors.Control
        Me.frameNumPoints.Controls.Add(Me.txtNumPlotPts)
        Me.frameNumPoints.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameNumPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameNumPoints.Location = New System.Drawing.Point(200, 296)
        Me.frameNumPoints.Name = "frameNumPoints"
        Me.frameNumPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameNumPoints.Size = New System.Drawing.Size(176, 48)
        Me.frameNumPoints.TabIndex = 9
        Me.frameNumPoints.TabStop = False
        Me.frameNumPoints.Text = "Number of Plot Points?"
        '
        'txtNumPlotPts
        '
        Me.txtNumPlotPts.AcceptsReturn = True
        Me.txtNumPlotPts.AutoSize = False
        Me.txtNumPlotPts.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumPlotPts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumPlotPts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumPlotPts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumPlotPts.Location = New System.Drawing.Point(24, 16)
        Me.txtNumPlotPts.MaxLength = 0
        Me.txtNumPlotPts.Name = "txtNumPlotPts"
        Me.txtNumPlotPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumPlotPts.Size = New System.Drawing.Size(129, 20)
        Me.txtNumPlotPts.TabIndex = 10
        Me.txtNumPlotPts.Text = "100"
        Me.txtNumPlotPts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFunctionProfiled
        '
        Me.lblFunctionProfiled.BackColor = System.Drawing.SystemColors.Control
        Me.lblFunctionProfiled.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFunctionProfiled.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFunctionProfiled.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFunctionProfiled.Location = New System.Drawing.Point(16, 56)
        Me.lblFunctionProfiled.Name = "lblFunctionProfiled"
        Me.lblFunctionProfiled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFunctionProfiled.Size = New System.Drawing.Size(513, 33)
        Me.lblFunctionProfiled.TabIndex = 26
        Me.lblFunctionProfiled.Text = "ConOrObj: Name"
        '
        '_sstProfile_TabPage2
        '
        Me._sstProfile_TabPage2.Controls.Add(Me.fgrdProfilePoints)
        Me._sstProfile_TabPage2.Controls.Add(Me.lblFuncProfiledPts)
        Me._sstProfile_TabPage2.Controls.Add(Me.lblSelectedVariable)
        Me._sstProfile_TabPage2.Controls.Add(Me.lblMinValue)
        Me._sstProfile_TabPage2.Controls.Add(Me.lblMaxValue)
        Me._sstProfile_TabPage2.Controls.Add(Me.cmdGetPointAFromPtsWS)
        Me._sstProfile_TabPage2.Controls.Add(Me.cmdGetPointBFromPtsWS)
        Me._sstProfile_TabPage2.Controls.Add(Me.cmdReadPointA)
        Me._sstProfile_TabPage2.Controls.Add(Me.cmdReadPointB)
        Me._sstProfile_TabPage2.Controls.Add(Me.cmdPointsTrace)
        Me._sstProfile_TabPage2.Controls.Add(Me.cmdPtsHelp)
        Me._sstProfile_TabPage2.Location = New System.Drawing.Point(4, 18)
        Me._sstProfile_TabPage2.Name = "_sstProfile_TabPage2"
        Me._sstProfile_TabPage2.Size = New System.Drawing.Size(553, 435)
        Me._sstProfile_TabPage2.TabIndex = 2
        Me._sstProfile_TabPage2.Text = "Profile Points"
        '
        'fgrdProfilePoints
        '
        Me.fgrdProfilePoints.AllowSorting = False
        Me.fgrdProfilePoints.CaptionVisible = False
        Me.fgrdProfilePoints.DataMember = ""
        Me.fgrdProfilePoints.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.fgrdProfilePoints.Location = New System.Drawing.Point(0, 88)
        Me.fgrdProfilePoints.Name = "fgrdProfilePoints"
        Me.fgrdProfilePoints.ReadOnly = True
        Me.fgrdProfilePoints.RowHeaderWidth = 16
        Me.fgrdProfilePoints.Size = New System.Drawing.Size(552, 224)
        Me.fgrdProfilePoints.TabIndex = 0
        '
        'lblFuncProfiledPts
        '
        Me.lblFuncProfiledPts.BackColor = System.Drawing.SystemColors.Control
        Me.lblFuncProfiledPts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFuncProfiledPts.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuncProfiledPts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFuncProfiledPts.Location = New System.Drawing.Point(16, 32)
        Me.lblFuncProfiledPts.Name = "lblFuncProfiledPts"
        Me.lblFuncProfiledPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFuncProfiledPts.Size = New System.Drawing.Size(529, 25)
        Me.lblFuncProfiledPts.TabIndex = 35
        Me.lblFuncProfiledPts.Text = "ConOrObj: Name"
        '
        'lblSelectedVariable
        '
        Me.lblSelectedVariable.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelectedVariable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectedVariable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedVariable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelectedVariable.Location = New System.Drawing.Point(16, 312)
        Me.lblSelectedVariable.Name = "lblSelectedVariable"
        Me.lblSelectedVariable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectedVariable.Size = New System.Drawing.Size(297, 17)
        Me.lblSelectedVariable.TabIndex = 40
        Me.lblSelectedVariable.Text = "Selected Variable"
        '
        'lblMinValue
        '
        Me.lblMinValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMinValue.Location = New System.Drawing.Point(16, 64)
        Me.lblMinValue.Name = "lblMinValue"
        Me.lblMinValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinValue.Size = New System.Drawing.Size(257, 17)
        Me.lblMinValue.TabIndex = 41
        Me.lblMinValue.Text = "Minimum function value"
        '
        'lblMaxValue
        '
        Me.lblMaxValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxValue.Location = New System.Drawing.Point(280, 64)
        Me.lblMaxValue.Name = "lblMaxValue"
        Me.lblMaxValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxValue.Size = New System.Drawing.Size(257, 17)
        Me.lblMaxValue.TabIndex = 42
        Me.lblMaxValue.Text = "Maximum Function Value"
        Me.lblMaxValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdGetPointAFromPtsWS
        '
        Me.cmdGetPointAFromPtsWS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetPointAFromPtsWS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetPointAFromPtsWS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetPointAFromPtsWS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetPointAFromPtsWS.Location = New System.Drawing.Point(128, 336)
        Me.cmdGetPointAFromPtsWS.Name = "cmdGetPointAFromPtsWS"
        Me.cmdGetPointAFromPtsWS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetPointAFromPtsWS.Size = New System.Drawing.Size(145, 49)
        Me.cmdGetPointAFromPtsWS.TabIndex = 36
        Me.cmdGetPointAFromPtsWS.Text = "Set Point A to point showing in the Points Workshop"
        '
        'cmdGetPointBFromPtsWS
        '
        Me.cmdGetPointBFromPtsWS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetPointBFromPtsWS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetPointBFromPtsWS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetPointBFromPtsWS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetPointBFromPtsWS.Location = New System.Drawing.Point(280, 336)
        Me.cmdGetPointBFromPtsWS.Name = "cmdGetPointBFromPtsWS"
        Me.cmdGetPointBFromPtsWS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetPointBFromPtsWS.Size = New System.Drawing.Size(145, 49)
        Me.cmdGetPointBFromPtsWS.TabIndex = 37
        Me.cmdGetPointBFromPtsWS.Text = "Set Point B to point showing in the Points Workshop"
        '
        'cmdReadPointA
        '
        Me.cmdReadPointA.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadPointA.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadPointA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadPointA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadPointA.Location = New System.Drawing.Point(128, 392)
        Me.cmdReadPointA.Name = "cmdReadPointA"
        Me.cmdReadPointA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadPointA.Size = New System.Drawing.Size(145, 33)
        Me.cmdReadPointA.TabIndex = 38
        Me.cmdReadPointA.Text = "Read Point A from file"
        '
        'cmdReadPointB
        '
        Me.cmdReadPointB.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadPointB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadPointB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadPointB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadPointB.Location = New System.Drawing.Point(280, 392)
        Me.cmdReadPointB.Name = "cmdReadPointB"
        Me.cmdReadPointB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadPointB.Size = New System.Drawing.Size(145, 33)
        Me.cmdReadPointB.TabIndex = 39
        Me.cmdReadPointB.Text = "Read Point B from file"
        '
        'cmdPointsTrace
        '
        Me.cmdPointsTrace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPointsTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPointsTrace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPointsTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPointsTrace.Location = New System.Drawing.Point(488, 336)
        Me.cmdPointsTrace.Name = "cmdPointsTrace"
        Me.cmdPointsTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPointsTrace.Size = New System.Drawing.Size(57, 25)
        Me.cmdPointsTrace.TabIndex = 43
        Me.cmdPointsTrace.Text = "Trace"
        '
        'cmdPtsHelp
        '
        Me.cmdPtsHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPtsHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPtsHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPtsHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPtsHelp.Location = New System.Drawing.Point(488, 368)
        Me.cmdPtsHelp.Name = "cmdPtsHelp"
        Me.cmdPtsHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPtsHelp.Size = New System.Drawing.Size(57, 25)
        Me.cmdPtsHelp.TabIndex = 45
        Me.cmdPtsHelp.Text = "Help"
        '
        'frmProfile
        '
        Me.AcceptButton = Me.cmdPlotReplot
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(577, 480)
        Me.Controls.Add(Me.sstProfile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(39, 42)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProfile"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Function Profile"
        Me.sstProfile.ResumeLayout(False)
        Me._sstProfile_TabPage0.ResumeLayout(False)
        CType(Me.grphProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldSelectPointNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me._sstProfile_TabPage1.ResumeLayout(False)
        Me.frameSourceB.ResumeLayout(False)
        Me.frameSourceA.ResumeLayout(False)
        Me.frameStaticA.ResumeLayout(False)
        Me.frameNumPoints.ResumeLayout(False)
        Me._sstProfile_TabPage2.ResumeLayout(False)
        CType(Me.fgrdProfilePoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgrdProfilePoints As ColumnSelectionDataGrid
    Friend WithEvents sldSelectPointNumber As System.Windows.Forms.TrackBar
#End Region

End Class
