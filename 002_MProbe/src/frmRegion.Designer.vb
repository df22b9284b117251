<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegion
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdEnclosureStats = New System.Windows.Forms.Button
        Me.cmdShowIgnoredConstraints = New System.Windows.Forms.Button
        Me.txtNumIgnored = New System.Windows.Forms.TextBox
        Me.cmdShowRedundantBounds = New System.Windows.Forms.Button
        Me.cmdShowRedundantConstraints = New System.Windows.Forms.Button
        Me.txtRedundantBounds = New System.Windows.Forms.TextBox
        Me.txtRedundantConstraints = New System.Windows.Forms.TextBox
        Me.frameRedundancyAnalysis = New System.Windows.Forms.GroupBox
        Me.lblRedundancyAnalysis = New System.Windows.Forms.Label
        Me.frameFeasibilityAnalysis = New System.Windows.Forms.GroupBox
        Me.lblFeasibilityAnalysis = New System.Windows.Forms.Label
        Me.cmdShowErrors = New System.Windows.Forms.Button
        Me.cmdShowNYA = New System.Windows.Forms.Button
        Me.cmdShow100pct = New System.Windows.Forms.Button
        Me.cmdShow0pct = New System.Windows.Forms.Button
        Me.cmdShowNonconvex = New System.Windows.Forms.Button
        Me.cmdShowConvex = New System.Windows.Forms.Button
        Me.txt100PctEffect = New System.Windows.Forms.TextBox
        Me.txt0PctEffect = New System.Windows.Forms.TextBox
        Me.cmdTrace = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.frameRegionAnalysis = New System.Windows.Forms.GroupBox
        Me.lblRegionAnalysis = New System.Windows.Forms.Label
        Me.txtNumMathErrors = New System.Windows.Forms.TextBox
        Me.txtNumShapeErrors = New System.Windows.Forms.TextBox
        Me.txtNumNAF = New System.Windows.Forms.TextBox
        Me.txtNumNYA = New System.Windows.Forms.TextBox
        Me.txtNumNonconvex = New System.Windows.Forms.TextBox
        Me.txtNumAlmost = New System.Windows.Forms.TextBox
        Me.txtNumConvex = New System.Windows.Forms.TextBox
        Me.lblIgnoredWarning = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblValidAnalysis = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblMathErrorsWarning = New System.Windows.Forms.Label
        Me.lblShapeErrorsWarning = New System.Windows.Forms.Label
        Me.lblNAFwarning = New System.Windows.Forms.Label
        Me.lblNYAwarning = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.frameRedundancyAnalysis.SuspendLayout()
        Me.frameFeasibilityAnalysis.SuspendLayout()
        Me.frameRegionAnalysis.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdEnclosureStats
        '
        Me.cmdEnclosureStats.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnclosureStats.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnclosureStats.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnclosureStats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnclosureStats.Location = New System.Drawing.Point(496, 312)
        Me.cmdEnclosureStats.Name = "cmdEnclosureStats"
        Me.cmdEnclosureStats.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnclosureStats.Size = New System.Drawing.Size(65, 33)
        Me.cmdEnclosureStats.TabIndex = 13
        Me.cmdEnclosureStats.Text = "Enclosure Statistics"
        '
        'cmdShowIgnoredConstraints
        '
        Me.cmdShowIgnoredConstraints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowIgnoredConstraints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowIgnoredConstraints.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowIgnoredConstraints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowIgnoredConstraints.Location = New System.Drawing.Point(208, 400)
        Me.cmdShowIgnoredConstraints.Name = "cmdShowIgnoredConstraints"
        Me.cmdShowIgnoredConstraints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowIgnoredConstraints.Size = New System.Drawing.Size(9, 17)
        Me.cmdShowIgnoredConstraints.TabIndex = 48
        '
        'txtNumIgnored
        '
        Me.txtNumIgnored.AcceptsReturn = True
        Me.txtNumIgnored.AutoSize = False
        Me.txtNumIgnored.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumIgnored.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumIgnored.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumIgnored.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumIgnored.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumIgnored.Location = New System.Drawing.Point(120, 400)
        Me.txtNumIgnored.MaxLength = 0
        Me.txtNumIgnored.Name = "txtNumIgnored"
        Me.txtNumIgnored.ReadOnly = True
        Me.txtNumIgnored.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumIgnored.Size = New System.Drawing.Size(89, 20)
        Me.txtNumIgnored.TabIndex = 12
        Me.txtNumIgnored.Text = "0"
        Me.txtNumIgnored.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdShowRedundantBounds
        '
        Me.cmdShowRedundantBounds.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowRedundantBounds.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowRedundantBounds.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowRedundantBounds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowRedundantBounds.Location = New System.Drawing.Point(208, 264)
        Me.cmdShowRedundantBounds.Name = "cmdShowRedundantBounds"
        Me.cmdShowRedundantBounds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowRedundantBounds.Size = New System.Drawing.Size(9, 17)
        Me.cmdShowRedundantBounds.TabIndex = 45
        '
        'cmdShowRedundantConstraints
        '
        Me.cmdShowRedundantConstraints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowRedundantConstraints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowRedundantConstraints.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowRedundantConstraints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowRedundantConstraints.Location = New System.Drawing.Point(208, 216)
        Me.cmdShowRedundantConstraints.Name = "cmdShowRedundantConstraints"
        Me.cmdShowRedundantConstraints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowRedundantConstraints.Size = New System.Drawing.Size(9, 17)
        Me.cmdShowRedundantConstraints.TabIndex = 44
        '
        'txtRedundantBounds
        '
        Me.txtRedundantBounds.AcceptsReturn = True
        Me.txtRedundantBounds.AutoSize = False
        Me.txtRedundantBounds.BackColor = System.Drawing.SystemColors.Window
        Me.txtRedundantBounds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRedundantBounds.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRedundantBounds.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRedundantBounds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRedundantBounds.Location = New System.Drawing.Point(120, 264)
        Me.txtRedundantBounds.MaxLength = 0
        Me.txtRedundantBounds.Name = "txtRedundantBounds"
        Me.txtRedundantBounds.ReadOnly = True
        Me.txtRedundantBounds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRedundantBounds.Size = New System.Drawing.Size(89, 20)
        Me.txtRedundantBounds.TabIndex = 7
        Me.txtRedundantBounds.Text = "0"
        Me.txtRedundantBounds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRedundantConstraints
        '
        Me.txtRedundantConstraints.AcceptsReturn = True
        Me.txtRedundantConstraints.AutoSize = False
        Me.txtRedundantConstraints.BackColor = System.Drawing.SystemColors.Window
        Me.txtRedundantConstraints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRedundantConstraints.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRedundantConstraints.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRedundantConstraints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRedundantConstraints.Location = New System.Drawing.Point(120, 216)
        Me.txtRedundantConstraints.MaxLength = 0
        Me.txtRedundantConstraints.Name = "txtRedundantConstraints"
        Me.txtRedundantConstraints.ReadOnly = True
        Me.txtRedundantConstraints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRedundantConstraints.Size = New System.Drawing.Size(89, 20)
        Me.txtRedundantConstraints.TabIndex = 5
        Me.txtRedundantConstraints.Text = "0"
        Me.txtRedundantConstraints.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frameRedundancyAnalysis
        '
        Me.frameRedundancyAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.frameRedundancyAnalysis.Controls.Add(Me.lblRedundancyAnalysis)
        Me.frameRedundancyAnalysis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameRedundancyAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRedundancyAnalysis.Location = New System.Drawing.Point(232, 208)
        Me.frameRedundancyAnalysis.Name = "frameRedundancyAnalysis"
        Me.frameRedundancyAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameRedundancyAnalysis.Size = New System.Drawing.Size(329, 89)
        Me.frameRedundancyAnalysis.TabIndex = 37
        Me.frameRedundancyAnalysis.TabStop = False
        Me.frameRedundancyAnalysis.Text = "Redundancy Analysis (relative to sampling enclosure)"
        '
        'lblRedundancyAnalysis
        '
        Me.lblRedundancyAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.lblRedundancyAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRedundancyAnalysis.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRedundancyAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRedundancyAnalysis.Location = New System.Drawing.Point(8, 16)
        Me.lblRedundancyAnalysis.Name = "lblRedundancyAnalysis"
        Me.lblRedundancyAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRedundancyAnalysis.Size = New System.Drawing.Size(313, 65)
        Me.lblRedundancyAnalysis.TabIndex = 39
        Me.lblRedundancyAnalysis.Text = "No analysis."
        '
        'frameFeasibilityAnalysis
        '
        Me.frameFeasibilityAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.frameFeasibilityAnalysis.Controls.Add(Me.lblFeasibilityAnalysis)
        Me.frameFeasibilityAnalysis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameFeasibilityAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFeasibilityAnalysis.Location = New System.Drawing.Point(232, 144)
        Me.frameFeasibilityAnalysis.Name = "frameFeasibilityAnalysis"
        Me.frameFeasibilityAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFeasibilityAnalysis.Size = New System.Drawing.Size(329, 57)
        Me.frameFeasibilityAnalysis.TabIndex = 36
        Me.frameFeasibilityAnalysis.TabStop = False
        Me.frameFeasibilityAnalysis.Text = "Feasibility Analysis"
        '
        'lblFeasibilityAnalysis
        '
        Me.lblFeasibilityAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.lblFeasibilityAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFeasibilityAnalysis.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeasibilityAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFeasibilityAnalysis.Location = New System.Drawing.Point(8, 16)
        Me.lblFeasibilityAnalysis.Name = "lblFeasibilityAnalysis"
        Me.lblFeasibilityAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFeasibilityAnalysis.Size = New System.Drawing.Size(313, 33)
        Me.lblFeasibilityAnalysis.TabIndex = 38
        Me.lblFeasibilityAnalysis.Text = "No analysis."
        '
        'cmdShowErrors
        '
        Me.cmdShowErrors.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowErrors.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowErrors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowErrors.Location = New System.Drawing.Point(208, 328)
        Me.cmdShowErrors.Name = "cmdShowErrors"
        Me.cmdShowErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowErrors.Size = New System.Drawing.Size(9, 65)
        Me.cmdShowErrors.TabIndex = 34
        '
        'cmdShowNYA
        '
        Me.cmdShowNYA.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowNYA.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowNYA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowNYA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowNYA.Location = New System.Drawing.Point(208, 304)
        Me.cmdShowNYA.Name = "cmdShowNYA"
        Me.cmdShowNYA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowNYA.Size = New System.Drawing.Size(9, 17)
        Me.cmdShowNYA.TabIndex = 33
        '
        'cmdShow100pct
        '
        Me.cmdShow100pct.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShow100pct.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShow100pct.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShow100pct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShow100pct.Location = New System.Drawing.Point(208, 152)
        Me.cmdShow100pct.Name = "cmdShow100pct"
        Me.cmdShow100pct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShow100pct.Size = New System.Drawing.Size(9, 17)
        Me.cmdShow100pct.TabIndex = 32
        '
        'cmdShow0pct
        '
        Me.cmdShow0pct.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShow0pct.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShow0pct.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShow0pct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShow0pct.Location = New System.Drawing.Point(208, 240)
        Me.cmdShow0pct.Name = "cmdShow0pct"
        Me.cmdShow0pct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShow0pct.Size = New System.Drawing.Size(9, 17)
        Me.cmdShow0pct.TabIndex = 31
        '
        'cmdShowNonconvex
        '
        Me.cmdShowNonconvex.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowNonconvex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowNonconvex.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowNonconvex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowNonconvex.Location = New System.Drawing.Point(208, 80)
        Me.cmdShowNonconvex.Name = "cmdShowNonconvex"
        Me.cmdShowNonconvex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowNonconvex.Size = New System.Drawing.Size(9, 41)
        Me.cmdShowNonconvex.TabIndex = 30
        '
        'cmdShowConvex
        '
        Me.cmdShowConvex.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowConvex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowConvex.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowConvex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowConvex.Location = New System.Drawing.Point(208, 56)
        Me.cmdShowConvex.Name = "cmdShowConvex"
        Me.cmdShowConvex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowConvex.Size = New System.Drawing.Size(9, 17)
        Me.cmdShowConvex.TabIndex = 29
        '
        'txt100PctEffect
        '
        Me.txt100PctEffect.AcceptsReturn = True
        Me.txt100PctEffect.AutoSize = False
        Me.txt100PctEffect.BackColor = System.Drawing.SystemColors.Window
        Me.txt100PctEffect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt100PctEffect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt100PctEffect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt100PctEffect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt100PctEffect.Location = New System.Drawing.Point(120, 152)
        Me.txt100PctEffect.MaxLength = 0
        Me.txt100PctEffect.Name = "txt100PctEffect"
        Me.txt100PctEffect.ReadOnly = True
        Me.txt100PctEffect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt100PctEffect.Size = New System.Drawing.Size(89, 20)
        Me.txt100PctEffect.TabIndex = 4
        Me.txt100PctEffect.Text = "0"
        Me.txt100PctEffect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt0PctEffect
        '
        Me.txt0PctEffect.AcceptsReturn = True
        Me.txt0PctEffect.AutoSize = False
        Me.txt0PctEffect.BackColor = System.Drawing.SystemColors.Window
        Me.txt0PctEffect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt0PctEffect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt0PctEffect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt0PctEffect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt0PctEffect.Location = New System.Drawing.Point(120, 240)
        Me.txt0PctEffect.MaxLength = 0
        Me.txt0PctEffect.Name = "txt0PctEffect"
        Me.txt0PctEffect.ReadOnly = True
        Me.txt0PctEffect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt0PctEffect.Size = New System.Drawing.Size(89, 20)
        Me.txt0PctEffect.TabIndex = 6
        Me.txt0PctEffect.Text = "0"
        Me.txt0PctEffect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdTrace
        '
        Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrace.Location = New System.Drawing.Point(496, 352)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTrace.Size = New System.Drawing.Size(65, 25)
        Me.cmdTrace.TabIndex = 14
        Me.cmdTrace.Text = "Trace"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(496, 416)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(65, 25)
        Me.cmdClose.TabIndex = 16
        Me.cmdClose.Text = "Close"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(496, 384)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(65, 25)
        Me.cmdHelp.TabIndex = 15
        Me.cmdHelp.Text = "Help"
        '
        'frameRegionAnalysis
        '
        Me.frameRegionAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.frameRegionAnalysis.Controls.Add(Me.lblRegionAnalysis)
        Me.frameRegionAnalysis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameRegionAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRegionAnalysis.Location = New System.Drawing.Point(232, 48)
        Me.frameRegionAnalysis.Name = "frameRegionAnalysis"
        Me.frameRegionAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameRegionAnalysis.Size = New System.Drawing.Size(329, 89)
        Me.frameRegionAnalysis.TabIndex = 19
        Me.frameRegionAnalysis.TabStop = False
        Me.frameRegionAnalysis.Text = "Estimated Shape of Constrained Region"
        '
        'lblRegionAnalysis
        '
        Me.lblRegionAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.lblRegionAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRegionAnalysis.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegionAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRegionAnalysis.Location = New System.Drawing.Point(8, 16)
        Me.lblRegionAnalysis.Name = "lblRegionAnalysis"
        Me.lblRegionAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRegionAnalysis.Size = New System.Drawing.Size(313, 65)
        Me.lblRegionAnalysis.TabIndex = 20
        Me.lblRegionAnalysis.Text = "No analysis."
        '
        'txtNumMathErrors
        '
        Me.txtNumMathErrors.AcceptsReturn = True
        Me.txtNumMathErrors.AutoSize = False
        Me.txtNumMathErrors.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumMathErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumMathErrors.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumMathErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumMathErrors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumMathErrors.Location = New System.Drawing.Point(120, 376)
        Me.txtNumMathErrors.MaxLength = 0
        Me.txtNumMathErrors.Name = "txtNumMathErrors"
        Me.txtNumMathErrors.ReadOnly = True
        Me.txtNumMathErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumMathErrors.Size = New System.Drawing.Size(89, 20)
        Me.txtNumMathErrors.TabIndex = 11
        Me.txtNumMathErrors.Text = "0"
        Me.txtNumMathErrors.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumShapeErrors
        '
        Me.txtNumShapeErrors.AcceptsReturn = True
        Me.txtNumShapeErrors.AutoSize = False
        Me.txtNumShapeErrors.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumShapeErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumShapeErrors.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumShapeErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumShapeErrors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumShapeErrors.Location = New System.Drawing.Point(120, 352)
        Me.txtNumShapeErrors.MaxLength = 0
        Me.txtNumShapeErrors.Name = "txtNumShapeErrors"
        Me.txtNumShapeErrors.ReadOnly = True
        Me.txtNumShapeErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumShapeErrors.Size = New System.Drawing.Size(89, 20)
        Me.txtNumShapeErrors.TabIndex = 10
        Me.txtNumShapeErrors.Text = "0"
        Me.txtNumShapeErrors.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumNAF
        '
        Me.txtNumNAF.AcceptsReturn = True
        Me.txtNumNAF.AutoSize = False
        Me.txtNumNAF.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumNAF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumNAF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumNAF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumNAF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumNAF.Location = New System.Drawing.Point(120, 328)
        Me.txtNumNAF.MaxLength = 0
        Me.txtNumNAF.Name = "txtNumNAF"
        Me.txtNumNAF.ReadOnly = True
        Me.txtNumNAF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumNAF.Size = New System.Drawing.Size(89, 20)
        Me.txtNumNAF.TabIndex = 9
        Me.txtNumNAF.Text = "0"
        Me.txtNumNAF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumNYA
        '
        Me.txtNumNYA.AcceptsReturn = True
        Me.txtNumNYA.AutoSize = False
        Me.txtNumNYA.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumNYA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumNYA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumNYA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumNYA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumNYA.Location = New System.Drawing.Point(120, 304)
        Me.txtNumNYA.MaxLength = 0
        Me.txtNumNYA.Name = "txtNumNYA"
        Me.txtNumNYA.ReadOnly = True
        Me.txtNumNYA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumNYA.Size = New System.Drawing.Size(89, 20)
        Me.txtNumNYA.TabIndex = 8
        Me.txtNumNYA.Text = "0"
        Me.txtNumNYA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumNonconvex
        '
        Me.txtNumNonconvex.AcceptsReturn = True
        Me.txtNumNonconvex.AutoSize = False
        Me.txtNumNonconvex.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumNonconvex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumNonconvex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumNonconvex.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumNonconvex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumNonconvex.Location = New System.Drawing.Point(120, 104)
        Me.txtNumNonconvex.MaxLength = 0
        Me.txtNumNonconvex.Name = "txtNumNonconvex"
        Me.txtNumNonconvex.ReadOnly = True
        Me.txtNumNonconvex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumNonconvex.Size = New System.Drawing.Size(89, 20)
        Me.txtNumNonconvex.TabIndex = 3
        Me.txtNumNonconvex.Text = "0"
        Me.txtNumNonconvex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumAlmost
        '
        Me.txtNumAlmost.AcceptsReturn = True
        Me.txtNumAlmost.AutoSize = False
        Me.txtNumAlmost.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumAlmost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumAlmost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumAlmost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumAlmost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumAlmost.Location = New System.Drawing.Point(120, 80)
        Me.txtNumAlmost.MaxLength = 0
        Me.txtNumAlmost.Name = "txtNumAlmost"
        Me.txtNumAlmost.ReadOnly = True
        Me.txtNumAlmost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumAlmost.Size = New System.Drawing.Size(89, 20)
        Me.txtNumAlmost.TabIndex = 2
        Me.txtNumAlmost.Text = "0"
        Me.txtNumAlmost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumConvex
        '
        Me.txtNumConvex.AcceptsReturn = True
        Me.txtNumConvex.AutoSize = False
        Me.txtNumConvex.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumConvex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumConvex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumConvex.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumConvex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumConvex.Location = New System.Drawing.Point(120, 56)
        Me.txtNumConvex.MaxLength = 0
        Me.txtNumConvex.Name = "txtNumConvex"
        Me.txtNumConvex.ReadOnly = True
        Me.txtNumConvex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumConvex.Size = New System.Drawing.Size(89, 20)
        Me.txtNumConvex.TabIndex = 1
        Me.txtNumConvex.Text = "0"
        Me.txtNumConvex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIgnoredWarning
        '
        Me.lblIgnoredWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblIgnoredWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIgnoredWarning.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIgnoredWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIgnoredWarning.Location = New System.Drawing.Point(216, 400)
        Me.lblIgnoredWarning.Name = "lblIgnoredWarning"
        Me.lblIgnoredWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIgnoredWarning.Size = New System.Drawing.Size(185, 17)
        Me.lblIgnoredWarning.TabIndex = 49
        Me.lblIgnoredWarning.Text = "<--WARNING: may invalidate analysis."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(72, 400)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(41, 16)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "ignored"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(105, 17)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "redundant bounds"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(1, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(112, 16)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "redundant constraints"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(120, 424)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(112, 25)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Press button to see relevant constraint list"
        '
        'lblValidAnalysis
        '
        Me.lblValidAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.lblValidAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValidAnalysis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidAnalysis.Location = New System.Drawing.Point(232, 8)
        Me.lblValidAnalysis.Name = "lblValidAnalysis"
        Me.lblValidAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValidAnalysis.Size = New System.Drawing.Size(329, 25)
        Me.lblValidAnalysis.TabIndex = 28
        Me.lblValidAnalysis.Text = "For valid results, all function analyses should use the same sampling enclosure."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(1, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "100% effective constr."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "0% effective constr."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMathErrorsWarning
        '
        Me.lblMathErrorsWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblMathErrorsWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMathErrorsWarning.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMathErrorsWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMathErrorsWarning.Location = New System.Drawing.Point(216, 376)
        Me.lblMathErrorsWarning.Name = "lblMathErrorsWarning"
        Me.lblMathErrorsWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMathErrorsWarning.Size = New System.Drawing.Size(193, 17)
        Me.lblMathErrorsWarning.TabIndex = 18
        Me.lblMathErrorsWarning.Text = "<--WARNING: may invalidate analysis."
        '
        'lblShapeErrorsWarning
        '
        Me.lblShapeErrorsWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblShapeErrorsWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShapeErrorsWarning.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShapeErrorsWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShapeErrorsWarning.Location = New System.Drawing.Point(216, 352)
        Me.lblShapeErrorsWarning.Name = "lblShapeErrorsWarning"
        Me.lblShapeErrorsWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShapeErrorsWarning.Size = New System.Drawing.Size(193, 17)
        Me.lblShapeErrorsWarning.TabIndex = 17
        Me.lblShapeErrorsWarning.Text = "<--WARNING: may invalidate analysis."
        '
        'lblNAFwarning
        '
        Me.lblNAFwarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblNAFwarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNAFwarning.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNAFwarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNAFwarning.Location = New System.Drawing.Point(216, 328)
        Me.lblNAFwarning.Name = "lblNAFwarning"
        Me.lblNAFwarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNAFwarning.Size = New System.Drawing.Size(193, 17)
        Me.lblNAFwarning.TabIndex = 16
        Me.lblNAFwarning.Text = "<--WARNING: may invalidate analysis."
        '
        'lblNYAwarning
        '
        Me.lblNYAwarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblNYAwarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNYAwarning.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNYAwarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNYAwarning.Location = New System.Drawing.Point(216, 304)
        Me.lblNYAwarning.Name = "lblNYAwarning"
        Me.lblNYAwarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNYAwarning.Size = New System.Drawing.Size(193, 17)
        Me.lblNYAwarning.TabIndex = 15
        Me.lblNYAwarning.Text = "<--WARNING: analysis is incomplete."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(121, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(93, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "constraint count"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(1, 376)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(112, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "too many math errors"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 352)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "shape error"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(40, 328)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "not a function"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "not yet analyzed"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "nonconvex region"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "almost convex region"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(40, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "convex region"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmRegion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(568, 456)
        Me.Controls.Add(Me.cmdEnclosureStats)
        Me.Controls.Add(Me.cmdShowIgnoredConstraints)
        Me.Controls.Add(Me.txtNumIgnored)
        Me.Controls.Add(Me.txtRedundantBounds)
        Me.Controls.Add(Me.txtRedundantConstraints)
        Me.Controls.Add(Me.txt100PctEffect)
        Me.Controls.Add(Me.txt0PctEffect)
        Me.Controls.Add(Me.txtNumMathErrors)
        Me.Controls.Add(Me.txtNumShapeErrors)
        Me.Controls.Add(Me.txtNumNAF)
        Me.Controls.Add(Me.txtNumNYA)
        Me.Controls.Add(Me.txtNumNonconvex)
        Me.Controls.Add(Me.txtNumAlmost)
        Me.Controls.Add(Me.txtNumConvex)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdShowRedundantBounds)
        Me.Controls.Add(Me.cmdShowRedundantConstraints)
        Me.Controls.Add(Me.frameRedundancyAnalysis)
        Me.Controls.Add(Me.frameFeasibilityAnalysis)
        Me.Controls.Add(Me.cmdShowErrors)
        Me.Controls.Add(Me.cmdShowNYA)
        Me.Controls.Add(Me.cmdShow100pct)
        Me.Controls.Add(Me.cmdShow0pct)
        Me.Controls.Add(Me.cmdShowNonconvex)
        Me.Controls.Add(Me.cmdShowConvex)
        Me.Controls.Add(Me.cmdTrace)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.frameRegionAnalysis)
        Me.Controls.Add(Me.lblIgnoredWarning)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblValidAnalysis)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblMathErrorsWarning)
        Me.Controls.Add(Me.lblShapeErrorsWarning)
        Me.Controls.Add(Me.lblNAFwarning)
        Me.Controls.Add(Me.lblNYAwarning)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(107, 82)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegion"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Constrained Region Workshop"
        Me.frameRedundancyAnalysis.ResumeLayout(False)
        Me.frameFeasibilityAnalysis.ResumeLayout(False)
        Me.frameRegionAnalysis.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents cmdEnclosureStats As System.Windows.Forms.Button
    Public WithEvents cmdShowIgnoredConstraints As System.Windows.Forms.Button
    Public WithEvents txtNumIgnored As System.Windows.Forms.TextBox
    Public WithEvents cmdShowRedundantBounds As System.Windows.Forms.Button
	Public WithEvents cmdShowRedundantConstraints As System.Windows.Forms.Button
	Public WithEvents txtRedundantBounds As System.Windows.Forms.TextBox
	Public WithEvents txtRedundantConstraints As System.Windows.Forms.TextBox
	Public WithEvents lblRedundancyAnalysis As System.Windows.Forms.Label
	Public WithEvents frameRedundancyAnalysis As System.Windows.Forms.GroupBox
	Public WithEvents lblFeasibilityAnalysis As System.Windows.Forms.Label
	Public WithEvents frameFeasibilityAnalysis As System.Windows.Forms.GroupBox
	Public WithEvents cmdShowErrors As System.Windows.Forms.Button
	Public WithEvents cmdShowNYA As System.Windows.Forms.Button
	Public WithEvents cmdShow100pct As System.Windows.Forms.Button
	Public WithEvents cmdShow0pct As System.Windows.Forms.Button
	Public WithEvents cmdShowNonconvex As System.Windows.Forms.Button
	Public WithEvents cmdShowConvex As System.Windows.Forms.Button
	Public WithEvents txt100PctEffect As System.Windows.Forms.TextBox
	Public WithEvents txt0PctEffect As System.Windows.Forms.TextBox
	Public WithEvents cmdTrace As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents lblRegionAnalysis As System.Windows.Forms.Label
	Public WithEvents frameRegionAnalysis As System.Windows.Forms.GroupBox
	Public WithEvents txtNumMathErrors As System.Windows.Forms.TextBox
	Public WithEvents txtNumShapeErrors As System.Windows.Forms.TextBox
	Public WithEvents txtNumNAF As System.Windows.Forms.TextBox
	Public WithEvents txtNumNYA As System.Windows.Forms.TextBox
	Public WithEvents txtNumNonconvex As System.Windows.Forms.TextBox
	Public WithEvents txtNumAlmost As System.Windows.Forms.TextBox
	Public WithEvents txtNumConvex As System.Windows.Forms.TextBox
    Public WithEvents lblIgnoredWarning As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents lblValidAnalysis As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents lblMathErrorsWarning As System.Windows.Forms.Label
	Public WithEvents lblShapeErrorsWarning As System.Windows.Forms.Label
	Public WithEvents lblNAFwarning As System.Windows.Forms.Label
	Public WithEvents lblNYAwarning As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
