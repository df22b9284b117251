Partial Class frmChangeABound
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
        Me.txtNewUprBnd = New System.Windows.Forms.TextBox
        Me.txtNewLwrBnd = New System.Windows.Forms.TextBox
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSaveExit = New System.Windows.Forms.Button
        Me.lblVariableNumber = New System.Windows.Forms.Label
        Me.lblVarNumLabel = New System.Windows.Forms.Label
        Me.lblVariableType = New System.Windows.Forms.Label
        Me.lblVarTypeLabel = New System.Windows.Forms.Label
        Me.lblVariable = New System.Windows.Forms.Label
        Me.lblOrigUprBndNum = New System.Windows.Forms.Label
        Me.lblOrigLwrBndNum = New System.Windows.Forms.Label
        Me.lblOriginalUprBound = New System.Windows.Forms.Label
        Me.lblNewUprBound = New System.Windows.Forms.Label
        Me.lblNewLwrBound = New System.Windows.Forms.Label
        Me.lblOriginalLwr = New System.Windows.Forms.Label
        Me.varbName = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtNewUprBnd
        '
        Me.txtNewUprBnd.AcceptsReturn = True
        Me.txtNewUprBnd.AutoSize = False
        Me.txtNewUprBnd.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewUprBnd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewUprBnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewUprBnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewUprBnd.Location = New System.Drawing.Point(144, 128)
        Me.txtNewUprBnd.MaxLength = 0
        Me.txtNewUprBnd.Name = "txtNewUprBnd"
        Me.txtNewUprBnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewUprBnd.Size = New System.Drawing.Size(129, 20)
        Me.txtNewUprBnd.TabIndex = 1
        Me.txtNewUprBnd.Text = "Text1"
        '
        'txtNewLwrBnd
        '
        Me.txtNewLwrBnd.AcceptsReturn = True
        Me.txtNewLwrBnd.AutoSize = False
        Me.txtNewLwrBnd.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewLwrBnd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewLwrBnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewLwrBnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewLwrBnd.Location = New System.Drawing.Point(144, 104)
        Me.txtNewLwrBnd.MaxLength = 0
        Me.txtNewLwrBnd.Name = "txtNewLwrBnd"
        Me.txtNewLwrBnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewLwrBnd.Size = New System.Drawing.Size(129, 20)
        Me.txtNewLwrBnd.TabIndex = 0
        Me.txtNewLwrBnd.Text = "Text1"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(16, 176)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(49, 33)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Help"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(100, 176)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(49, 33)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSaveExit
        '
        Me.cmdSaveExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveExit.Location = New System.Drawing.Point(184, 176)
        Me.cmdSaveExit.Name = "cmdSaveExit"
        Me.cmdSaveExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveExit.Size = New System.Drawing.Size(89, 33)
        Me.cmdSaveExit.TabIndex = 4
        Me.cmdSaveExit.Text = "Save and Exit"
        '
        'lblVariableNumber
        '
        Me.lblVariableNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblVariableNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVariableNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariableNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVariableNumber.Location = New System.Drawing.Point(144, 32)
        Me.lblVariableNumber.Name = "lblVariableNumber"
        Me.lblVariableNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVariableNumber.Size = New System.Drawing.Size(129, 17)
        Me.lblVariableNumber.TabIndex = 16
        Me.lblVariableNumber.Text = "variable number"
        '
        'lblVarNumLabel
        '
        Me.lblVarNumLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblVarNumLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVarNumLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVarNumLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVarNumLabel.Location = New System.Drawing.Point(8, 32)
        Me.lblVarNumLabel.Name = "lblVarNumLabel"
        Me.lblVarNumLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVarNumLabel.Size = New System.Drawing.Size(129, 17)
        Me.lblVarNumLabel.TabIndex = 15
        Me.lblVarNumLabel.Text = "I.D. Number:"
        Me.lblVarNumLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVariableType
        '
        Me.lblVariableType.BackColor = System.Drawing.SystemColors.Control
        Me.lblVariableType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVariableType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariableType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVariableType.Location = New System.Drawing.Point(144, 56)
        Me.lblVariableType.Name = "lblVariableType"
        Me.lblVariableType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVariableType.Size = New System.Drawing.Size(105, 17)
        Me.lblVariableType.TabIndex = 14
        Me.lblVariableType.Text = "variable type"
        '
        'lblVarTypeLabel
        '
        Me.lblVarTypeLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblVarTypeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVarTypeLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVarTypeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVarTypeLabel.Location = New System.Drawing.Point(16, 56)
        Me.lblVarTypeLabel.Name = "lblVarTypeLabel"
        Me.lblVarTypeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVarTypeLabel.Size = New System.Drawing.Size(121, 17)
        Me.lblVarTypeLabel.TabIndex = 13
        Me.lblVarTypeLabel.Text = "Type:"
        Me.lblVarTypeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVariable
        '
        Me.lblVariable.BackColor = System.Drawing.SystemColors.Control
        Me.lblVariable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVariable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVariable.Location = New System.Drawing.Point(16, 8)
        Me.lblVariable.Name = "lblVariable"
        Me.lblVariable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVariable.Size = New System.Drawing.Size(121, 17)
        Me.lblVariable.TabIndex = 11
        Me.lblVariable.Text = "Variable:"
        Me.lblVariable.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOrigUprBndNum
        '
        Me.lblOrigUprBndNum.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrigUprBndNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrigUprBndNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrigUprBndNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrigUprBndNum.Location = New System.Drawing.Point(144, 152)
        Me.lblOrigUprBndNum.Name = "lblOrigUprBndNum"
        Me.lblOrigUprBndNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrigUprBndNum.Size = New System.Drawing.Size(129, 17)
        Me.lblOrigUprBndNum.TabIndex = 8
        Me.lblOrigUprBndNum.Text = "Label1"
        '
        'lblOrigLwrBndNum
        '
        Me.lblOrigLwrBndNum.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrigLwrBndNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrigLwrBndNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrigLwrBndNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrigLwrBndNum.Location = New System.Drawing.Point(144, 80)
        Me.lblOrigLwrBndNum.Name = "lblOrigLwrBndNum"
        Me.lblOrigLwrBndNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrigLwrBndNum.Size = New System.Drawing.Size(129, 17)
        Me.lblOrigLwrBndNum.TabIndex = 7
        Me.lblOrigLwrBndNum.Text = "Label1"
        '
        'lblOriginalUprBound
        '
        Me.lblOriginalUprBound.BackColor = System.Drawing.SystemColors.Control
        Me.lblOriginalUprBound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginalUprBound.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalUprBound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginalUprBound.Location = New System.Drawing.Point(8, 152)
        Me.lblOriginalUprBound.Name = "lblOriginalUprBound"
        Me.lblOriginalUprBound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginalUprBound.Size = New System.Drawing.Size(129, 17)
        Me.lblOriginalUprBound.TabIndex = 3
        Me.lblOriginalUprBound.Text = "Original Upper Bound:"
        Me.lblOriginalUprBound.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNewUprBound
        '
        Me.lblNewUprBound.BackColor = System.Drawing.SystemColors.Control
        Me.lblNewUprBound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewUprBound.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewUprBound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNewUprBound.Location = New System.Drawing.Point(8, 128)
        Me.lblNewUprBound.Name = "lblNewUprBound"
        Me.lblNewUprBound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewUprBound.Size = New System.Drawing.Size(129, 17)
        Me.lblNewUprBound.TabIndex = 2
        Me.lblNewUprBound.Text = "Temporary Upper Bound:"
        Me.lblNewUprBound.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNewLwrBound
        '
        Me.lblNewLwrBound.BackColor = System.Drawing.SystemColors.Control
        Me.lblNewLwrBound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewLwrBound.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewLwrBound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNewLwrBound.Location = New System.Drawing.Point(8, 104)
        Me.lblNewLwrBound.Name = "lblNewLwrBound"
        Me.lblNewLwrBound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewLwrBound.Size = New System.Drawing.Size(129, 17)
        Me.lblNewLwrBound.TabIndex = 1
        Me.lblNewLwrBound.Text = "Temporary Lower Bound:"
        Me.lblNewLwrBound.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOriginalLwr
        '
        Me.lblOriginalLwr.BackColor = System.Drawing.SystemColors.Control
        Me.lblOriginalLwr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginalLwr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalLwr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginalLwr.Location = New System.Drawing.Point(8, 80)
        Me.lblOriginalLwr.Name = "lblOriginalLwr"
        Me.lblOriginalLwr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginalLwr.Size = New System.Drawing.Size(129, 17)
        Me.lblOriginalLwr.TabIndex = 0
        Me.lblOriginalLwr.Text = "Original Lower Bound:"
        Me.lblOriginalLwr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'varbName
        '
        Me.varbName.AcceptsReturn = True
        Me.varbName.AutoSize = False
        Me.varbName.BackColor = System.Drawing.SystemColors.Window
        Me.varbName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.varbName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.varbName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.varbName.Location = New System.Drawing.Point(144, 8)
        Me.varbName.MaxLength = 0
        Me.varbName.Name = "varbName"
        Me.varbName.ReadOnly = True
        Me.varbName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.varbName.Size = New System.Drawing.Size(129, 20)
        Me.varbName.TabIndex = 0
        Me.varbName.TabStop = False
        Me.varbName.Text = "name"
        '
        'frmChangeABound
        '
        Me.AcceptButton = Me.cmdSaveExit
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(279, 216)
        Me.Controls.Add(Me.varbName)
        Me.Controls.Add(Me.txtNewUprBnd)
        Me.Controls.Add(Me.txtNewLwrBnd)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveExit)
        Me.Controls.Add(Me.lblVariableNumber)
        Me.Controls.Add(Me.lblVarNumLabel)
        Me.Controls.Add(Me.lblVariableType)
        Me.Controls.Add(Me.lblVarTypeLabel)
        Me.Controls.Add(Me.lblVariable)
        Me.Controls.Add(Me.lblOrigUprBndNum)
        Me.Controls.Add(Me.lblOrigLwrBndNum)
        Me.Controls.Add(Me.lblOriginalUprBound)
        Me.Controls.Add(Me.lblNewUprBound)
        Me.Controls.Add(Me.lblNewLwrBound)
        Me.Controls.Add(Me.lblOriginalLwr)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 18)
        Me.Name = "frmChangeABound"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Change Bounds on a Variable"
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents txtNewUprBnd As System.Windows.Forms.TextBox
	Public WithEvents txtNewLwrBnd As System.Windows.Forms.TextBox
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSaveExit As System.Windows.Forms.Button
	Public WithEvents lblVariableNumber As System.Windows.Forms.Label
	Public WithEvents lblVarNumLabel As System.Windows.Forms.Label
	Public WithEvents lblVariableType As System.Windows.Forms.Label
	Public WithEvents lblVarTypeLabel As System.Windows.Forms.Label
	Public WithEvents lblVariable As System.Windows.Forms.Label
	Public WithEvents lblOrigUprBndNum As System.Windows.Forms.Label
	Public WithEvents lblOrigLwrBndNum As System.Windows.Forms.Label
	Public WithEvents lblOriginalUprBound As System.Windows.Forms.Label
	Public WithEvents lblNewUprBound As System.Windows.Forms.Label
	Public WithEvents lblNewLwrBound As System.Windows.Forms.Label
	Public WithEvents lblOriginalLwr As System.Windows.Forms.Label
	Public WithEvents varbName As System.Windows.Forms.TextBox
#End Region 
End Class
