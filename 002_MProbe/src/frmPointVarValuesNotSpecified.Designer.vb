Partial Class frmPointVarValuesNotSpecified
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public WithEvents cmdUpr As System.Windows.Forms.Button
	Public WithEvents cmdTrace As System.Windows.Forms.Button
	Public WithEvents cmdLwr As System.Windows.Forms.Button
	Public WithEvents cboVarList As System.Windows.Forms.ListBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblInfo As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents cmdMid As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdTrace = New System.Windows.Forms.Button
		Me.cmdUpr = New System.Windows.Forms.Button
		Me.cmdMid = New System.Windows.Forms.Button
		Me.cmdLwr = New System.Windows.Forms.Button
		Me.cboVarList = New System.Windows.Forms.ListBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblInfo = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTrace.Location = New System.Drawing.Point(196, 184)
		Me.cmdTrace.Name = "cmdTrace"
		Me.cmdTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTrace.Size = New System.Drawing.Size(109, 25)
		Me.cmdTrace.TabIndex = 4
		Me.cmdTrace.Text = "Trace"
		Me.ToolTip1.SetToolTip(Me.cmdTrace, "Print to trace file which variables in this file were not set")
		Me.cmdUpr.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUpr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUpr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUpr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUpr.Location = New System.Drawing.Point(196, 148)
		Me.cmdUpr.Name = "cmdUpr"
		Me.cmdUpr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUpr.Size = New System.Drawing.Size(109, 29)
		Me.cmdUpr.TabIndex = 3
		Me.cmdUpr.Text = "Upper Bounds"
		Me.cmdMid.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMid.Location = New System.Drawing.Point(196, 112)
		Me.cmdMid.Name = "cmdMid"
		Me.cmdMid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMid.Size = New System.Drawing.Size(109, 29)
		Me.cmdMid.TabIndex = 2
		Me.cmdMid.Text = "Middle of Bounds"
		Me.cmdLwr.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLwr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLwr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLwr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLwr.Location = New System.Drawing.Point(196, 76)
		Me.cmdLwr.Name = "cmdLwr"
		Me.cmdLwr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLwr.Size = New System.Drawing.Size(109, 29)
		Me.cmdLwr.TabIndex = 1
		Me.cmdLwr.Text = "Lower Bounds"
		Me.cboVarList.BackColor = System.Drawing.SystemColors.Window
		Me.cboVarList.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboVarList.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboVarList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboVarList.ItemHeight = 14
		Me.cboVarList.Location = New System.Drawing.Point(4, 76)
		Me.cboVarList.Name = "cboVarList"
		Me.cboVarList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboVarList.Size = New System.Drawing.Size(185, 130)
		Me.cboVarList.TabIndex = 0
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(4, 216)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(302, 40)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Note:  These are variables that were not assigned a value and have both upr and l" & _
		"wr bounds.  Unspecified variables with just an upr or lwr bound are assigned the" & _
		" bound value"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(4, 36)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(304, 28)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Press a button to set the value of ALL of these variables to either the lwr bnds," & _
		" upper bnds, or the middle of the bnds"
		Me.lblInfo.AutoSize = True
		Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.Location = New System.Drawing.Point(4, 8)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo.Size = New System.Drawing.Size(209, 16)
		Me.lblInfo.TabIndex = 5
		Me.lblInfo.Text = "x variables were not assigned a value."
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(310, 261)
		Me.Controls.Add(cmdUpr)
		Me.Controls.Add(cmdTrace)
		Me.Controls.Add(cmdMid)
		Me.Controls.Add(cmdLwr)
		Me.Controls.Add(cboVarList)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.Controls.Add(lblInfo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmPointVarValuesNotSpecified"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Unassigned Variables"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
