Option Strict Off
Option Explicit On
Partial Class frmSetObjectiveSense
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
	Public WithEvents txtEqn As System.Windows.Forms.TextBox
	Public WithEvents cmdDone As System.Windows.Forms.Button
	Public WithEvents lstObjs As System.Windows.Forms.ListBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblEqn As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtEqn = New System.Windows.Forms.TextBox
		Me.cmdDone = New System.Windows.Forms.Button
		Me.lstObjs = New System.Windows.Forms.ListBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblEqn = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.txtEqn.AcceptsReturn = True
		Me.txtEqn.AutoSize = False
		Me.txtEqn.BackColor = System.Drawing.SystemColors.Window
		Me.txtEqn.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEqn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEqn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEqn.Location = New System.Drawing.Point(4, 200)
		Me.txtEqn.MaxLength = 0
		Me.txtEqn.Multiline = True
		Me.txtEqn.Name = "txtEqn"
		Me.txtEqn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEqn.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtEqn.Size = New System.Drawing.Size(412, 249)
		Me.txtEqn.TabIndex = 3
		Me.txtEqn.Text = ""
		Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDone.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDone.Location = New System.Drawing.Point(176, 480)
		Me.cmdDone.Name = "cmdDone"
		Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDone.Size = New System.Drawing.Size(57, 25)
		Me.cmdDone.TabIndex = 0
		Me.cmdDone.Text = "Done"
		Me.lstObjs.BackColor = System.Drawing.SystemColors.Window
		Me.lstObjs.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstObjs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstObjs.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstObjs.ItemHeight = 14
		Me.lstObjs.Location = New System.Drawing.Point(4, 32)
		Me.lstObjs.Name = "lstObjs"
		Me.lstObjs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstObjs.Size = New System.Drawing.Size(412, 144)
		Me.lstObjs.TabIndex = 1
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(4, 456)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(409, 16)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Note:  Changing the Objective sense in MProbe does not change it in the model fil" & _
		"e"
		Me.lblEqn.AutoSize = True
		Me.lblEqn.BackColor = System.Drawing.SystemColors.Control
		Me.lblEqn.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEqn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEqn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEqn.Location = New System.Drawing.Point(4, 184)
		Me.lblEqn.Name = "lblEqn"
		Me.lblEqn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEqn.Size = New System.Drawing.Size(63, 16)
		Me.lblEqn.TabIndex = 4
		Me.lblEqn.Text = "Equation for"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(223, 16)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Double-click an objective to change its sense"
		Me.AcceptButton = Me.cmdDone
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(418, 511)
		Me.Controls.Add(txtEqn)
		Me.Controls.Add(Label2)
		Me.Controls.Add(lblEqn)
		Me.Controls.Add(Label1)
		Me.Controls.Add(cmdDone)
		Me.Controls.Add(lstObjs)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSetObjectiveSense"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Set  Objective Sense"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
