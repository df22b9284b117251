Partial Class frmHistSetup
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
		Me.CmdHelp = New System.Windows.Forms.Button
		Me._CellLim_7 = New System.Windows.Forms.TextBox
		Me._CellLim_0 = New System.Windows.Forms.TextBox
		Me._CellLim_1 = New System.Windows.Forms.TextBox
		Me._CellLim_2 = New System.Windows.Forms.TextBox
		Me._CellLim_3 = New System.Windows.Forms.TextBox
		Me._CellLim_4 = New System.Windows.Forms.TextBox
		Me._CellLim_5 = New System.Windows.Forms.TextBox
		Me._CellLim_6 = New System.Windows.Forms.TextBox
		Me._CellLim_9 = New System.Windows.Forms.TextBox
		Me._CellLim_8 = New System.Windows.Forms.TextBox
		Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdReset = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me._Label_0 = New System.Windows.Forms.Label
		Me._Label_1 = New System.Windows.Forms.Label
		Me._Label_2 = New System.Windows.Forms.Label
		Me._Label_3 = New System.Windows.Forms.Label
		Me._Label_4 = New System.Windows.Forms.Label
		Me._Label_5 = New System.Windows.Forms.Label
		Me._Label_6 = New System.Windows.Forms.Label
		Me._Label_7 = New System.Windows.Forms.Label
		Me._Label_8 = New System.Windows.Forms.Label
		Me._Label_9 = New System.Windows.Forms.Label
		Me.CellLim = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Label = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		CType(Me.CellLim, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(310, 336)
		Me.Location = New System.Drawing.Point(103, 74)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Name = "frmHistSetup"
		Me.CmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.CmdHelp.Text = "Help"
		Me.CmdHelp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdHelp.Size = New System.Drawing.Size(81, 33)
		Me.CmdHelp.Location = New System.Drawing.Point(216, 96)
		Me.CmdHelp.TabIndex = 10
		Me.CmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdHelp.Name = "CmdHelp"
		Me._CellLim_7.AutoSize = False
		Me._CellLim_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_7.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_7.Location = New System.Drawing.Point(104, 80)
		Me._CellLim_7.TabIndex = 2
		Me._CellLim_7.Text = ""
		Me._CellLim_7.AcceptsReturn = True
		Me._CellLim_7.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_7.MaxLength = 0
		Me._CellLim_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_7.Name = "_CellLim_7"
		Me._CellLim_0.AutoSize = False
		Me._CellLim_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_0.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_0.Location = New System.Drawing.Point(104, 304)
		Me._CellLim_0.TabIndex = 9
		Me._CellLim_0.Text = ""
		Me._CellLim_0.AcceptsReturn = True
		Me._CellLim_0.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_0.MaxLength = 0
		Me._CellLim_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_0.Name = "_CellLim_0"
		Me._CellLim_1.AutoSize = False
		Me._CellLim_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_1.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_1.Location = New System.Drawing.Point(104, 272)
		Me._CellLim_1.TabIndex = 8
		Me._CellLim_1.Text = ""
		Me._CellLim_1.AcceptsReturn = True
		Me._CellLim_1.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_1.MaxLength = 0
		Me._CellLim_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_1.Name = "_CellLim_1"
		Me._CellLim_2.AutoSize = False
		Me._CellLim_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_2.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_2.Location = New System.Drawing.Point(104, 240)
		Me._CellLim_2.TabIndex = 7
		Me._CellLim_2.Text = ""
		Me._CellLim_2.AcceptsReturn = True
		Me._CellLim_2.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_2.MaxLength = 0
		Me._CellLim_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_2.Name = "_CellLim_2"
		Me._CellLim_3.AutoSize = False
		Me._CellLim_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_3.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_3.Location = New System.Drawing.Point(104, 208)
		Me._CellLim_3.TabIndex = 6
		Me._CellLim_3.Text = ""
		Me._CellLim_3.AcceptsReturn = True
		Me._CellLim_3.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_3.MaxLength = 0
		Me._CellLim_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_3.Name = "_CellLim_3"
		Me._CellLim_4.AutoSize = False
		Me._CellLim_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_4.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_4.Location = New System.Drawing.Point(104, 176)
		Me._CellLim_4.TabIndex = 5
		Me._CellLim_4.Text = ""
		Me._CellLim_4.AcceptsReturn = True
		Me._CellLim_4.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_4.MaxLength = 0
		Me._CellLim_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_4.Name = "_CellLim_4"
		Me._CellLim_5.AutoSize = False
		Me._CellLim_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_5.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_5.Location = New System.Drawing.Point(104, 144)
		Me._CellLim_5.TabIndex = 4
		Me._CellLim_5.Text = ""
		Me._CellLim_5.AcceptsReturn = True
		Me._CellLim_5.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_5.MaxLength = 0
		Me._CellLim_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_5.Name = "_CellLim_5"
		Me._CellLim_6.AutoSize = False
		Me._CellLim_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_6.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_6.Location = New System.Drawing.Point(104, 112)
		Me._CellLim_6.TabIndex = 3
		Me._CellLim_6.Text = ""
		Me._CellLim_6.AcceptsReturn = True
		Me._CellLim_6.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_6.MaxLength = 0
		Me._CellLim_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_6.Name = "_CellLim_6"
		Me._CellLim_9.AutoSize = False
		Me._CellLim_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_9.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_9.Location = New System.Drawing.Point(104, 16)
		Me._CellLim_9.TabIndex = 0
		Me._CellLim_9.Text = ""
		Me._CellLim_9.AcceptsReturn = True
		Me._CellLim_9.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_9.MaxLength = 0
		Me._CellLim_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_9.Name = "_CellLim_9"
		Me._CellLim_8.AutoSize = False
		Me._CellLim_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CellLim_8.Size = New System.Drawing.Size(97, 19)
		Me._CellLim_8.Location = New System.Drawing.Point(104, 46)
		Me._CellLim_8.TabIndex = 1
		Me._CellLim_8.Text = ""
		Me._CellLim_8.AcceptsReturn = True
		Me._CellLim_8.BackColor = System.Drawing.SystemColors.Window
		Me._CellLim_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CellLim_8.MaxLength = 0
		Me._CellLim_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CellLim_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CellLim_8.Name = "_CellLim_8"
		Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Text = "Save and Exit"
		Me.cmdOk.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.Size = New System.Drawing.Size(81, 33)
		Me.cmdOk.Location = New System.Drawing.Point(216, 216)
		Me.cmdOk.TabIndex = 13
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Name = "cmdOk"
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.Size = New System.Drawing.Size(81, 33)
        Me.cmdReset.Location = New System.Drawing.Point(216, 136)
        Me.cmdReset.TabIndex = 11
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Name = "cmdReset"
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.Location = New System.Drawing.Point(216, 176)
		Me.cmdCancel.TabIndex = 12
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Name = "cmdCancel"
		Me._Label_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label_0.Text = "Cell 1 upper limit"
		Me._Label_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_0.Size = New System.Drawing.Size(89, 17)
		Me._Label_0.Location = New System.Drawing.Point(8, 304)
		Me._Label_0.TabIndex = 23
		Me._Label_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_0.Name = "_Label_0"
		Me._Label_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label_1.Text = "Cell 2 upper limit"
		Me._Label_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_1.Size = New System.Drawing.Size(89, 17)
		Me._Label_1.Location = New System.Drawing.Point(8, 272)
		Me._Label_1.TabIndex = 22
		Me._Label_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_1.Name = "_Label_1"
		Me._Label_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label_2.Text = "Cell 3 upper limit"
		Me._Label_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_2.Size = New System.Drawing.Size(89, 17)
		Me._Label_2.Location = New System.Drawing.Point(8, 240)
		Me._Label_2.TabIndex = 21
		Me._Label_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_2.Name = "_Label_2"
		Me._Label_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label_3.Text = "Cell 4 upper limit"
		Me._Label_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_3.Size = New System.Drawing.Size(89, 17)
		Me._Label_3.Location = New System.Drawing.Point(8, 208)
		Me._Label_3.TabIndex = 20
		Me._Label_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_3.Name = "_Label_3"
		Me._Label_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label_4.Text = "Cell 5 upper limit"
		Me._Label_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_4.Size = New System.Drawing.Size(89, 17)
		Me._Label_4.Location = New System.Drawing.Point(8, 176)
		Me._Label_4.TabIndex = 19
		Me._Label_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_4.Name = "_Label_4"
		Me._Label_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label_5.Text = "Cell 6 upper limit"
		Me._Label_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_5.Size = New System.Drawing.Size(89, 17)
		Me._Label_5.Location = New System.Drawing.Point(8, 144)
		Me._Label_5.TabIndex = 18
		Me._Label_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_5.Name = "_Label_5"
		Me._Label_6.BackColor = System.Drawing.SystemColors.Control
		Me._Label_6.Text = "Cell 7 upper limit"
		Me._Label_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_6.Size = New System.Drawing.Size(89, 17)
		Me._Label_6.Location = New System.Drawing.Point(8, 112)
		Me._Label_6.TabIndex = 17
		Me._Label_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_6.Name = "_Label_6"
		Me._Label_7.BackColor = System.Drawing.SystemColors.Control
		Me._Label_7.Text = "Cell 8 upper limit"
		Me._Label_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_7.Size = New System.Drawing.Size(89, 17)
		Me._Label_7.Location = New System.Drawing.Point(8, 80)
		Me._Label_7.TabIndex = 16
		Me._Label_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_7.Name = "_Label_7"
		Me._Label_8.BackColor = System.Drawing.SystemColors.Control
		Me._Label_8.Text = "Cell 9 upper limit"
		Me._Label_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_8.Size = New System.Drawing.Size(89, 17)
		Me._Label_8.Location = New System.Drawing.Point(8, 48)
		Me._Label_8.TabIndex = 15
		Me._Label_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_8.Name = "_Label_8"
		Me._Label_9.BackColor = System.Drawing.SystemColors.Control
		Me._Label_9.Text = "Cell 10 upper limit"
		Me._Label_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_9.Size = New System.Drawing.Size(96, 17)
		Me._Label_9.Location = New System.Drawing.Point(0, 16)
		Me._Label_9.TabIndex = 14
		Me._Label_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_9.Name = "_Label_9"
		Me.AcceptButton = Me.cmdOk
        Controls.Add(CmdHelp)
        Controls.Add(_CellLim_7)
        Controls.Add(_CellLim_0)
        Controls.Add(_CellLim_1)
        Controls.Add(_CellLim_2)
        Controls.Add(_CellLim_3)
        Controls.Add(_CellLim_4)
        Controls.Add(_CellLim_5)
        Controls.Add(_CellLim_6)
        Controls.Add(_CellLim_9)
        Controls.Add(_CellLim_8)
        Controls.Add(cmdOk)
        Controls.Add(cmdReset)
        Controls.Add(cmdCancel)
        Controls.Add(_Label_0)
        Controls.Add(_Label_1)
        Controls.Add(_Label_2)
        Controls.Add(_Label_3)
        Controls.Add(_Label_4)
        Controls.Add(_Label_5)
        Controls.Add(_Label_6)
        Controls.Add(_Label_7)
        Controls.Add(_Label_8)
        Controls.Add(_Label_9)
        Me.CellLim.SetIndex(Me._CellLim_7, CType(7, Short))
        Me.CellLim.SetIndex(Me._CellLim_0, CType(0, Short))
        Me.CellLim.SetIndex(Me._CellLim_1, CType(1, Short))
        Me.CellLim.SetIndex(Me._CellLim_2, CType(2, Short))
        Me.CellLim.SetIndex(Me._CellLim_3, CType(3, Short))
        Me.CellLim.SetIndex(Me._CellLim_4, CType(4, Short))
        Me.CellLim.SetIndex(Me._CellLim_5, CType(5, Short))
        Me.CellLim.SetIndex(Me._CellLim_6, CType(6, Short))
        Me.CellLim.SetIndex(Me._CellLim_9, CType(9, Short))
        Me.CellLim.SetIndex(Me._CellLim_8, CType(8, Short))
        Me.Label.SetIndex(Me._Label_0, CType(0, Short))
        Me.Label.SetIndex(Me._Label_1, CType(1, Short))
        Me.Label.SetIndex(Me._Label_2, CType(2, Short))
        Me.Label.SetIndex(Me._Label_3, CType(3, Short))
        Me.Label.SetIndex(Me._Label_4, CType(4, Short))
        Me.Label.SetIndex(Me._Label_5, CType(5, Short))
        Me.Label.SetIndex(Me._Label_6, CType(6, Short))
        Me.Label.SetIndex(Me._Label_7, CType(7, Short))
        Me.Label.SetIndex(Me._Label_8, CType(8, Short))
        Me.Label.SetIndex(Me._Label_9, CType(9, Short))
        CType(Me.CellLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Public WithEvents CmdHelp As System.Windows.Forms.Button
    Public WithEvents _CellLim_7 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_0 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_1 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_2 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_3 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_4 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_5 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_6 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_9 As System.Windows.Forms.TextBox
    Public WithEvents _CellLim_8 As System.Windows.Forms.TextBox
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdReset As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents _Label_0 As System.Windows.Forms.Label
    Public WithEvents _Label_1 As System.Windows.Forms.Label
    Public WithEvents _Label_2 As System.Windows.Forms.Label
    Public WithEvents _Label_3 As System.Windows.Forms.Label
    Public WithEvents _Label_4 As System.Windows.Forms.Label
    Public WithEvents _Label_5 As System.Windows.Forms.Label
    Public WithEvents _Label_6 As System.Windows.Forms.Label
    Public WithEvents _Label_7 As System.Windows.Forms.Label
    Public WithEvents _Label_8 As System.Windows.Forms.Label
    Public WithEvents _Label_9 As System.Windows.Forms.Label
    Public WithEvents CellLim As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Label As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region
End Class
