Option Strict Off
Option Explicit On
Partial Class frmSample
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdTrace = New System.Windows.Forms.Button
		Me.CmdHelp = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdReset = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.boNumPtsPerLine = New System.Windows.Forms.TextBox
		Me.boNumLineSegs = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTrace.Location = New System.Drawing.Point(72, 64)
		Me.cmdTrace.Name = "cmdTrace"
		Me.cmdTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTrace.Size = New System.Drawing.Size(49, 33)
		Me.cmdTrace.TabIndex = 3
		Me.cmdTrace.Text = "Trace"
		Me.CmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.CmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdHelp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdHelp.Location = New System.Drawing.Point(128, 64)
		Me.CmdHelp.Name = "CmdHelp"
		Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdHelp.Size = New System.Drawing.Size(49, 33)
		Me.CmdHelp.TabIndex = 4
		Me.CmdHelp.Text = "Help"
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(240, 64)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(57, 33)
		Me.cmdOk.TabIndex = 6
		Me.cmdOk.Text = "Save and Exit"
		Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReset.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReset.Location = New System.Drawing.Point(8, 64)
		Me.cmdReset.Name = "cmdReset"
		Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReset.Size = New System.Drawing.Size(57, 33)
		Me.cmdReset.TabIndex = 2
		Me.cmdReset.Text = "Reset to Defaults"
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(184, 64)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(49, 33)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "Cancel"
		Me.boNumPtsPerLine.AcceptsReturn = True
		Me.boNumPtsPerLine.AutoSize = False
		Me.boNumPtsPerLine.BackColor = System.Drawing.SystemColors.Window
		Me.boNumPtsPerLine.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.boNumPtsPerLine.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.boNumPtsPerLine.ForeColor = System.Drawing.SystemColors.WindowText
		Me.boNumPtsPerLine.Location = New System.Drawing.Point(152, 32)
		Me.boNumPtsPerLine.MaxLength = 0
		Me.boNumPtsPerLine.Name = "boNumPtsPerLine"
		Me.boNumPtsPerLine.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.boNumPtsPerLine.Size = New System.Drawing.Size(105, 19)
		Me.boNumPtsPerLine.TabIndex = 1
		Me.boNumPtsPerLine.Text = ""
		Me.boNumLineSegs.AcceptsReturn = True
		Me.boNumLineSegs.AutoSize = False
		Me.boNumLineSegs.BackColor = System.Drawing.SystemColors.Window
		Me.boNumLineSegs.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.boNumLineSegs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.boNumLineSegs.ForeColor = System.Drawing.SystemColors.WindowText
		Me.boNumLineSegs.Location = New System.Drawing.Point(152, 8)
		Me.boNumLineSegs.MaxLength = 0
		Me.boNumLineSegs.Name = "boNumLineSegs"
		Me.boNumLineSegs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.boNumLineSegs.Size = New System.Drawing.Size(105, 19)
		Me.boNumLineSegs.TabIndex = 0
		Me.boNumLineSegs.Text = ""
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 32)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(136, 17)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Number of points per line"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(129, 17)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Number of line segments"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(304, 108)
		Me.Controls.Add(cmdTrace)
		Me.Controls.Add(CmdHelp)
		Me.Controls.Add(cmdOk)
		Me.Controls.Add(cmdReset)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(boNumPtsPerLine)
		Me.Controls.Add(boNumLineSegs)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(148, 120)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSample"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Sampling"
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents cmdTrace As System.Windows.Forms.Button
	Public WithEvents CmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents boNumPtsPerLine As System.Windows.Forms.TextBox
	Public WithEvents boNumLineSegs As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
