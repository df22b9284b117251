Partial Class frmStatistics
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.txtGenNLEq = New System.Windows.Forms.TextBox()
		Me.txtGenNLRanges = New System.Windows.Forms.TextBox()
		Me.txtGenNLIneq = New System.Windows.Forms.TextBox()
		Me.txtQuadEq = New System.Windows.Forms.TextBox()
		Me.txtQuadRanges = New System.Windows.Forms.TextBox()
		Me.txtQuadIneq = New System.Windows.Forms.TextBox()
		Me.txtLinEq = New System.Windows.Forms.TextBox()
		Me.txtLinRanges = New System.Windows.Forms.TextBox()
		Me.txtLinIneq = New System.Windows.Forms.TextBox()
		Me.txtNumConGenNL = New System.Windows.Forms.TextBox()
		Me.txtNumConQuad = New System.Windows.Forms.TextBox()
		Me.txtNumConLin = New System.Windows.Forms.TextBox()
		Me.txtNumConTot = New System.Windows.Forms.TextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.bonzc = New System.Windows.Forms.TextBox()
		Me.bonzo = New System.Windows.Forms.TextBox()
		Me._Label_8 = New System.Windows.Forms.Label()
		Me._Label_9 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.txtNumObjQuad = New System.Windows.Forms.TextBox()
		Me.bolinobj = New System.Windows.Forms.TextBox()
		Me.bonlo = New System.Windows.Forms.TextBox()
		Me.bon_obj = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me._Label_4 = New System.Windows.Forms.Label()
		Me._Label_5 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.txtNumVarReal = New System.Windows.Forms.TextBox()
		Me.boniv = New System.Windows.Forms.TextBox()
		Me.bonbv = New System.Windows.Forms.TextBox()
		Me.bon_var = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me._Label_2 = New System.Windows.Forms.Label()
		Me._Label_1 = New System.Windows.Forms.Label()
		Me._Label_0 = New System.Windows.Forms.Label()
		Me.CmdHelp = New System.Windows.Forms.Button()
		Me.Label = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.txtGenNLEq)
		Me.Frame4.Controls.Add(Me.txtGenNLRanges)
		Me.Frame4.Controls.Add(Me.txtGenNLIneq)
		Me.Frame4.Controls.Add(Me.txtQuadEq)
		Me.Frame4.Controls.Add(Me.txtQuadRanges)
		Me.Frame4.Controls.Add(Me.txtQuadIneq)
		Me.Frame4.Controls.Add(Me.txtLinEq)
		Me.Frame4.Controls.Add(Me.txtLinRanges)
		Me.Frame4.Controls.Add(Me.txtLinIneq)
		Me.Frame4.Controls.Add(Me.txtNumConGenNL)
		Me.Frame4.Controls.Add(Me.txtNumConQuad)
		Me.Frame4.Controls.Add(Me.txtNumConLin)
		Me.Frame4.Controls.Add(Me.txtNumConTot)
		Me.Frame4.Controls.Add(Me.Label17)
		Me.Frame4.Controls.Add(Me.Label16)
		Me.Frame4.Controls.Add(Me.Label15)
		Me.Frame4.Controls.Add(Me.Label14)
		Me.Frame4.Controls.Add(Me.Label13)
		Me.Frame4.Controls.Add(Me.Label12)
		Me.Frame4.Controls.Add(Me.Label11)
		Me.Frame4.Controls.Add(Me.Label10)
		Me.Frame4.Controls.Add(Me.Label9)
		Me.Frame4.Controls.Add(Me.Label1)
		Me.Frame4.Controls.Add(Me.Label7)
		Me.Frame4.Controls.Add(Me.Label6)
		Me.Frame4.Controls.Add(Me.Label4)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(218, 8)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(233, 345)
		Me.Frame4.TabIndex = 23
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Constraints"
		'
		'txtGenNLEq
		'
		Me.txtGenNLEq.AcceptsReturn = True
		Me.txtGenNLEq.AutoSize = False
		Me.txtGenNLEq.BackColor = System.Drawing.SystemColors.Window
		Me.txtGenNLEq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGenNLEq.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGenNLEq.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGenNLEq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGenNLEq.Location = New System.Drawing.Point(120, 312)
		Me.txtGenNLEq.MaxLength = 0
		Me.txtGenNLEq.Name = "txtGenNLEq"
		Me.txtGenNLEq.ReadOnly = True
		Me.txtGenNLEq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGenNLEq.Size = New System.Drawing.Size(65, 20)
		Me.txtGenNLEq.TabIndex = 51
		Me.txtGenNLEq.Text = ""
		Me.txtGenNLEq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtGenNLRanges
		'
		Me.txtGenNLRanges.AcceptsReturn = True
		Me.txtGenNLRanges.AutoSize = False
		Me.txtGenNLRanges.BackColor = System.Drawing.SystemColors.Window
		Me.txtGenNLRanges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGenNLRanges.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGenNLRanges.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGenNLRanges.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGenNLRanges.Location = New System.Drawing.Point(120, 288)
		Me.txtGenNLRanges.MaxLength = 0
		Me.txtGenNLRanges.Name = "txtGenNLRanges"
		Me.txtGenNLRanges.ReadOnly = True
		Me.txtGenNLRanges.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGenNLRanges.Size = New System.Drawing.Size(65, 20)
		Me.txtGenNLRanges.TabIndex = 49
		Me.txtGenNLRanges.Text = ""
		Me.txtGenNLRanges.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtGenNLIneq
		'
		Me.txtGenNLIneq.AcceptsReturn = True
		Me.txtGenNLIneq.AutoSize = False
		Me.txtGenNLIneq.BackColor = System.Drawing.SystemColors.Window
		Me.txtGenNLIneq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGenNLIneq.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGenNLIneq.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGenNLIneq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGenNLIneq.Location = New System.Drawing.Point(120, 264)
		Me.txtGenNLIneq.MaxLength = 0
		Me.txtGenNLIneq.Name = "txtGenNLIneq"
		Me.txtGenNLIneq.ReadOnly = True
		Me.txtGenNLIneq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGenNLIneq.Size = New System.Drawing.Size(65, 20)
		Me.txtGenNLIneq.TabIndex = 47
		Me.txtGenNLIneq.Text = ""
		Me.txtGenNLIneq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtQuadEq
		'
		Me.txtQuadEq.AcceptsReturn = True
		Me.txtQuadEq.AutoSize = False
		Me.txtQuadEq.BackColor = System.Drawing.SystemColors.Window
		Me.txtQuadEq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtQuadEq.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtQuadEq.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtQuadEq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtQuadEq.Location = New System.Drawing.Point(120, 216)
		Me.txtQuadEq.MaxLength = 0
		Me.txtQuadEq.Name = "txtQuadEq"
		Me.txtQuadEq.ReadOnly = True
		Me.txtQuadEq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtQuadEq.Size = New System.Drawing.Size(65, 20)
		Me.txtQuadEq.TabIndex = 45
		Me.txtQuadEq.Text = ""
		Me.txtQuadEq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtQuadRanges
		'
		Me.txtQuadRanges.AcceptsReturn = True
		Me.txtQuadRanges.AutoSize = False
		Me.txtQuadRanges.BackColor = System.Drawing.SystemColors.Window
		Me.txtQuadRanges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtQuadRanges.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtQuadRanges.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtQuadRanges.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtQuadRanges.Location = New System.Drawing.Point(120, 192)
		Me.txtQuadRanges.MaxLength = 0
		Me.txtQuadRanges.Name = "txtQuadRanges"
		Me.txtQuadRanges.ReadOnly = True
		Me.txtQuadRanges.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtQuadRanges.Size = New System.Drawing.Size(65, 20)
		Me.txtQuadRanges.TabIndex = 43
		Me.txtQuadRanges.Text = ""
		Me.txtQuadRanges.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtQuadIneq
		'
		Me.txtQuadIneq.AcceptsReturn = True
		Me.txtQuadIneq.AutoSize = False
		Me.txtQuadIneq.BackColor = System.Drawing.SystemColors.Window
		Me.txtQuadIneq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtQuadIneq.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtQuadIneq.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtQuadIneq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtQuadIneq.Location = New System.Drawing.Point(120, 168)
		Me.txtQuadIneq.MaxLength = 0
		Me.txtQuadIneq.Name = "txtQuadIneq"
		Me.txtQuadIneq.ReadOnly = True
		Me.txtQuadIneq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtQuadIneq.Size = New System.Drawing.Size(65, 20)
		Me.txtQuadIneq.TabIndex = 41
		Me.txtQuadIneq.Text = ""
		Me.txtQuadIneq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtLinEq
		'
		Me.txtLinEq.AcceptsReturn = True
		Me.txtLinEq.AutoSize = False
		Me.txtLinEq.BackColor = System.Drawing.SystemColors.Window
		Me.txtLinEq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLinEq.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLinEq.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLinEq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLinEq.Location = New System.Drawing.Point(120, 120)
		Me.txtLinEq.MaxLength = 0
		Me.txtLinEq.Name = "txtLinEq"
		Me.txtLinEq.ReadOnly = True
		Me.txtLinEq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLinEq.Size = New System.Drawing.Size(65, 20)
		Me.txtLinEq.TabIndex = 39
		Me.txtLinEq.Text = ""
		Me.txtLinEq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtLinRanges
		'
		Me.txtLinRanges.AcceptsReturn = True
		Me.txtLinRanges.AutoSize = False
		Me.txtLinRanges.BackColor = System.Drawing.SystemColors.Window
		Me.txtLinRanges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLinRanges.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLinRanges.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLinRanges.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLinRanges.Location = New System.Drawing.Point(120, 96)
		Me.txtLinRanges.MaxLength = 0
		Me.txtLinRanges.Name = "txtLinRanges"
		Me.txtLinRanges.ReadOnly = True
		Me.txtLinRanges.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLinRanges.Size = New System.Drawing.Size(65, 20)
		Me.txtLinRanges.TabIndex = 37
		Me.txtLinRanges.Text = ""
		Me.txtLinRanges.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtLinIneq
		'
		Me.txtLinIneq.AcceptsReturn = True
		Me.txtLinIneq.AutoSize = False
		Me.txtLinIneq.BackColor = System.Drawing.SystemColors.Window
		Me.txtLinIneq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLinIneq.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLinIneq.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLinIneq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLinIneq.Location = New System.Drawing.Point(120, 72)
		Me.txtLinIneq.MaxLength = 0
		Me.txtLinIneq.Name = "txtLinIneq"
		Me.txtLinIneq.ReadOnly = True
		Me.txtLinIneq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLinIneq.Size = New System.Drawing.Size(65, 20)
		Me.txtLinIneq.TabIndex = 35
		Me.txtLinIneq.Text = ""
		Me.txtLinIneq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNumConGenNL
		'
		Me.txtNumConGenNL.AcceptsReturn = True
		Me.txtNumConGenNL.AutoSize = False
		Me.txtNumConGenNL.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumConGenNL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNumConGenNL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumConGenNL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumConGenNL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumConGenNL.Location = New System.Drawing.Point(136, 240)
		Me.txtNumConGenNL.MaxLength = 0
		Me.txtNumConGenNL.Name = "txtNumConGenNL"
		Me.txtNumConGenNL.ReadOnly = True
		Me.txtNumConGenNL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumConGenNL.Size = New System.Drawing.Size(65, 20)
		Me.txtNumConGenNL.TabIndex = 30
		Me.txtNumConGenNL.Text = ""
		Me.txtNumConGenNL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNumConQuad
		'
		Me.txtNumConQuad.AcceptsReturn = True
		Me.txtNumConQuad.AutoSize = False
		Me.txtNumConQuad.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumConQuad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNumConQuad.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumConQuad.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumConQuad.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumConQuad.Location = New System.Drawing.Point(136, 144)
		Me.txtNumConQuad.MaxLength = 0
		Me.txtNumConQuad.Name = "txtNumConQuad"
		Me.txtNumConQuad.ReadOnly = True
		Me.txtNumConQuad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumConQuad.Size = New System.Drawing.Size(65, 20)
		Me.txtNumConQuad.TabIndex = 28
		Me.txtNumConQuad.Text = ""
		Me.txtNumConQuad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNumConLin
		'
		Me.txtNumConLin.AcceptsReturn = True
		Me.txtNumConLin.AutoSize = False
		Me.txtNumConLin.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumConLin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNumConLin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumConLin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumConLin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumConLin.Location = New System.Drawing.Point(136, 48)
		Me.txtNumConLin.MaxLength = 0
		Me.txtNumConLin.Name = "txtNumConLin"
		Me.txtNumConLin.ReadOnly = True
		Me.txtNumConLin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumConLin.Size = New System.Drawing.Size(65, 20)
		Me.txtNumConLin.TabIndex = 26
		Me.txtNumConLin.Text = ""
		Me.txtNumConLin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNumConTot
		'
		Me.txtNumConTot.AcceptsReturn = True
		Me.txtNumConTot.AutoSize = False
		Me.txtNumConTot.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumConTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNumConTot.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumConTot.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumConTot.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumConTot.Location = New System.Drawing.Point(152, 24)
		Me.txtNumConTot.MaxLength = 0
		Me.txtNumConTot.Name = "txtNumConTot"
		Me.txtNumConTot.ReadOnly = True
		Me.txtNumConTot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumConTot.Size = New System.Drawing.Size(65, 20)
		Me.txtNumConTot.TabIndex = 25
		Me.txtNumConTot.Text = ""
		Me.txtNumConTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(48, 312)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(65, 17)
		Me.Label17.TabIndex = 50
		Me.Label17.Text = "Equalities"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(48, 288)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(65, 17)
		Me.Label16.TabIndex = 48
		Me.Label16.Text = "Ranges"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(48, 264)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(65, 17)
		Me.Label15.TabIndex = 46
		Me.Label15.Text = "Inequalities"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(48, 216)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(65, 17)
		Me.Label14.TabIndex = 44
		Me.Label14.Text = "Equalities"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(48, 192)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(65, 17)
		Me.Label13.TabIndex = 42
		Me.Label13.Text = "Ranges"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(48, 168)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(65, 17)
		Me.Label12.TabIndex = 40
		Me.Label12.Text = "Inequalities"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(48, 120)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(65, 17)
		Me.Label11.TabIndex = 38
		Me.Label11.Text = "Equalities"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(48, 96)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(57, 17)
		Me.Label10.TabIndex = 36
		Me.Label10.Text = "Ranges"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(48, 72)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(65, 17)
		Me.Label9.TabIndex = 34
		Me.Label9.Text = "Inequalities"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(32, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(73, 17)
		Me.Label1.TabIndex = 31
		Me.Label1.Text = "Linear"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(32, 240)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(89, 17)
		Me.Label7.TabIndex = 29
		Me.Label7.Text = "Other nonlinear"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(32, 144)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(65, 17)
		Me.Label6.TabIndex = 27
		Me.Label6.Text = "Quadratic"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 24)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(104, 17)
		Me.Label4.TabIndex = 24
		Me.Label4.Text = "Constraints (total)"
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(386, 364)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(65, 33)
		Me.cmdClose.TabIndex = 0
		Me.cmdClose.Text = "Close"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.bonzc)
		Me.Frame3.Controls.Add(Me.bonzo)
		Me.Frame3.Controls.Add(Me._Label_8)
		Me.Frame3.Controls.Add(Me._Label_9)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(10, 280)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(201, 73)
		Me.Frame3.TabIndex = 14
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Nonzeros"
		'
		'bonzc
		'
		Me.bonzc.AcceptsReturn = True
		Me.bonzc.AutoSize = False
		Me.bonzc.BackColor = System.Drawing.SystemColors.Window
		Me.bonzc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.bonzc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.bonzc.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bonzc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.bonzc.Location = New System.Drawing.Point(120, 40)
		Me.bonzc.MaxLength = 0
		Me.bonzc.Name = "bonzc"
		Me.bonzc.ReadOnly = True
		Me.bonzc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bonzc.Size = New System.Drawing.Size(65, 19)
		Me.bonzc.TabIndex = 16
		Me.bonzc.Text = ""
		Me.bonzc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'bonzo
		'
		Me.bonzo.AcceptsReturn = True
		Me.bonzo.AutoSize = False
		Me.bonzo.BackColor = System.Drawing.SystemColors.Window
		Me.bonzo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.bonzo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.bonzo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bonzo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.bonzo.Location = New System.Drawing.Point(120, 16)
		Me.bonzo.MaxLength = 0
		Me.bonzo.Name = "bonzo"
		Me.bonzo.ReadOnly = True
		Me.bonzo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bonzo.Size = New System.Drawing.Size(65, 19)
		Me.bonzo.TabIndex = 15
		Me.bonzo.Text = ""
		Me.bonzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Label_8
		'
		Me._Label_8.AutoSize = True
		Me._Label_8.BackColor = System.Drawing.SystemColors.Control
		Me._Label_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.SetIndex(Me._Label_8, CType(8, Short))
		Me._Label_8.Location = New System.Drawing.Point(8, 40)
		Me._Label_8.Name = "_Label_8"
		Me._Label_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_8.Size = New System.Drawing.Size(75, 16)
		Me._Label_8.TabIndex = 18
		Me._Label_8.Text = "In constraints  "
		'
		'_Label_9
		'
		Me._Label_9.AutoSize = True
		Me._Label_9.BackColor = System.Drawing.SystemColors.Control
		Me._Label_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.SetIndex(Me._Label_9, CType(9, Short))
		Me._Label_9.Location = New System.Drawing.Point(8, 24)
		Me._Label_9.Name = "_Label_9"
		Me._Label_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_9.Size = New System.Drawing.Size(71, 16)
		Me._Label_9.TabIndex = 17
		Me._Label_9.Text = "In objectives  "
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txtNumObjQuad)
		Me.Frame2.Controls.Add(Me.bolinobj)
		Me.Frame2.Controls.Add(Me.bonlo)
		Me.Frame2.Controls.Add(Me.bon_obj)
		Me.Frame2.Controls.Add(Me.Label8)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.Controls.Add(Me._Label_4)
		Me.Frame2.Controls.Add(Me._Label_5)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(10, 144)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(201, 129)
		Me.Frame2.TabIndex = 9
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Objectives"
		'
		'txtNumObjQuad
		'
		Me.txtNumObjQuad.AcceptsReturn = True
		Me.txtNumObjQuad.AutoSize = False
		Me.txtNumObjQuad.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumObjQuad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNumObjQuad.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumObjQuad.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumObjQuad.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumObjQuad.Location = New System.Drawing.Point(112, 72)
		Me.txtNumObjQuad.MaxLength = 0
		Me.txtNumObjQuad.Name = "txtNumObjQuad"
		Me.txtNumObjQuad.ReadOnly = True
		Me.txtNumObjQuad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumObjQuad.Size = New System.Drawing.Size(65, 20)
		Me.txtNumObjQuad.TabIndex = 33
		Me.txtNumObjQuad.Text = ""
		Me.txtNumObjQuad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'bolinobj
		'
		Me.bolinobj.AcceptsReturn = True
		Me.bolinobj.AutoSize = False
		Me.bolinobj.BackColor = System.Drawing.SystemColors.Window
		Me.bolinobj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.bolinobj.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.bolinobj.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bolinobj.ForeColor = System.Drawing.SystemColors.WindowText
		Me.bolinobj.Location = New System.Drawing.Point(112, 48)
		Me.bolinobj.MaxLength = 0
		Me.bolinobj.Name = "bolinobj"
		Me.bolinobj.ReadOnly = True
		Me.bolinobj.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bolinobj.Size = New System.Drawing.Size(65, 19)
		Me.bolinobj.TabIndex = 20
		Me.bolinobj.Text = ""
		Me.bolinobj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'bonlo
		'
		Me.bonlo.AcceptsReturn = True
		Me.bonlo.AutoSize = False
		Me.bonlo.BackColor = System.Drawing.SystemColors.Window
		Me.bonlo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.bonlo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.bonlo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bonlo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.bonlo.Location = New System.Drawing.Point(112, 96)
		Me.bonlo.MaxLength = 0
		Me.bonlo.Name = "bonlo"
		Me.bonlo.ReadOnly = True
		Me.bonlo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bonlo.Size = New System.Drawing.Size(65, 19)
		Me.bonlo.TabIndex = 11
		Me.bonlo.Text = ""
		Me.bonlo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'bon_obj
		'
		Me.bon_obj.AcceptsReturn = True
		Me.bon_obj.AutoSize = False
		Me.bon_obj.BackColor = System.Drawing.SystemColors.Window
		Me.bon_obj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.bon_obj.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.bon_obj.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bon_obj.ForeColor = System.Drawing.SystemColors.WindowText
		Me.bon_obj.Location = New System.Drawing.Point(120, 24)
		Me.bon_obj.MaxLength = 0
		Me.bon_obj.Name = "bon_obj"
		Me.bon_obj.ReadOnly = True
		Me.bon_obj.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bon_obj.Size = New System.Drawing.Size(65, 19)
		Me.bon_obj.TabIndex = 10
		Me.bon_obj.Text = ""
		Me.bon_obj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(24, 72)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(65, 17)
		Me.Label8.TabIndex = 32
		Me.Label8.Text = "Quadratic"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 48)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(35, 16)
		Me.Label2.TabIndex = 19
		Me.Label2.Text = "Linear"
		'
		'_Label_4
		'
		Me._Label_4.AutoSize = True
		Me._Label_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.SetIndex(Me._Label_4, CType(4, Short))
		Me._Label_4.Location = New System.Drawing.Point(24, 96)
		Me._Label_4.Name = "_Label_4"
		Me._Label_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_4.Size = New System.Drawing.Size(80, 16)
		Me._Label_4.TabIndex = 13
		Me._Label_4.Text = "Other nonlinear"
		'
		'_Label_5
		'
		Me._Label_5.AutoSize = True
		Me._Label_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.SetIndex(Me._Label_5, CType(5, Short))
		Me._Label_5.Location = New System.Drawing.Point(8, 24)
		Me._Label_5.Name = "_Label_5"
		Me._Label_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_5.Size = New System.Drawing.Size(86, 16)
		Me._Label_5.TabIndex = 12
		Me._Label_5.Text = "Objectives (total)"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtNumVarReal)
		Me.Frame1.Controls.Add(Me.boniv)
		Me.Frame1.Controls.Add(Me.bonbv)
		Me.Frame1.Controls.Add(Me.bon_var)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me._Label_2)
		Me.Frame1.Controls.Add(Me._Label_1)
		Me.Frame1.Controls.Add(Me._Label_0)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(10, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(201, 129)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Variables"
		'
		'txtNumVarReal
		'
		Me.txtNumVarReal.AcceptsReturn = True
		Me.txtNumVarReal.AutoSize = False
		Me.txtNumVarReal.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumVarReal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNumVarReal.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumVarReal.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumVarReal.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumVarReal.Location = New System.Drawing.Point(112, 48)
		Me.txtNumVarReal.MaxLength = 0
		Me.txtNumVarReal.Name = "txtNumVarReal"
		Me.txtNumVarReal.ReadOnly = True
		Me.txtNumVarReal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumVarReal.Size = New System.Drawing.Size(65, 20)
		Me.txtNumVarReal.TabIndex = 22
		Me.txtNumVarReal.Text = ""
		Me.txtNumVarReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'boniv
		'
		Me.boniv.AcceptsReturn = True
		Me.boniv.AutoSize = False
		Me.boniv.BackColor = System.Drawing.SystemColors.Window
		Me.boniv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.boniv.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.boniv.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.boniv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.boniv.Location = New System.Drawing.Point(112, 96)
		Me.boniv.MaxLength = 0
		Me.boniv.Name = "boniv"
		Me.boniv.ReadOnly = True
		Me.boniv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.boniv.Size = New System.Drawing.Size(65, 19)
		Me.boniv.TabIndex = 5
		Me.boniv.Text = ""
		Me.boniv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'bonbv
		'
		Me.bonbv.AcceptsReturn = True
		Me.bonbv.AutoSize = False
		Me.bonbv.BackColor = System.Drawing.SystemColors.Window
		Me.bonbv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.bonbv.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.bonbv.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bonbv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.bonbv.Location = New System.Drawing.Point(112, 72)
		Me.bonbv.MaxLength = 0
		Me.bonbv.Name = "bonbv"
		Me.bonbv.ReadOnly = True
		Me.bonbv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bonbv.Size = New System.Drawing.Size(65, 19)
		Me.bonbv.TabIndex = 4
		Me.bonbv.Text = ""
		Me.bonbv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'bon_var
		'
		Me.bon_var.AcceptsReturn = True
		Me.bon_var.AutoSize = False
		Me.bon_var.BackColor = System.Drawing.SystemColors.Window
		Me.bon_var.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.bon_var.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.bon_var.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bon_var.ForeColor = System.Drawing.SystemColors.WindowText
		Me.bon_var.Location = New System.Drawing.Point(120, 24)
		Me.bon_var.MaxLength = 0
		Me.bon_var.Name = "bon_var"
		Me.bon_var.ReadOnly = True
		Me.bon_var.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bon_var.Size = New System.Drawing.Size(65, 19)
		Me.bon_var.TabIndex = 3
		Me.bon_var.Text = ""
		Me.bon_var.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(32, 48)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(65, 17)
		Me.Label3.TabIndex = 21
		Me.Label3.Text = "Real"
		'
		'_Label_2
		'
		Me._Label_2.AutoSize = True
		Me._Label_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.SetIndex(Me._Label_2, CType(2, Short))
		Me._Label_2.Location = New System.Drawing.Point(32, 96)
		Me._Label_2.Name = "_Label_2"
		Me._Label_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_2.Size = New System.Drawing.Size(80, 16)
		Me._Label_2.TabIndex = 8
		Me._Label_2.Text = "Other integers  "
		'
		'_Label_1
		'
		Me._Label_1.AutoSize = True
		Me._Label_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.SetIndex(Me._Label_1, CType(1, Short))
		Me._Label_1.Location = New System.Drawing.Point(32, 72)
		Me._Label_1.Name = "_Label_1"
		Me._Label_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_1.Size = New System.Drawing.Size(41, 16)
		Me._Label_1.TabIndex = 7
		Me._Label_1.Text = "Binary  "
		'
		'_Label_0
		'
		Me._Label_0.AutoSize = True
		Me._Label_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.SetIndex(Me._Label_0, CType(0, Short))
		Me._Label_0.Location = New System.Drawing.Point(8, 24)
		Me._Label_0.Name = "_Label_0"
		Me._Label_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_0.Size = New System.Drawing.Size(87, 16)
		Me._Label_0.TabIndex = 6
		Me._Label_0.Text = "Variables (total)  "
		'
		'CmdHelp
		'
		Me.CmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.CmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdHelp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdHelp.Location = New System.Drawing.Point(314, 364)
		Me.CmdHelp.Name = "CmdHelp"
		Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdHelp.Size = New System.Drawing.Size(65, 33)
		Me.CmdHelp.TabIndex = 1
		Me.CmdHelp.Text = "Help"
		'
		'frmStatistics
		'
		Me.AcceptButton = Me.cmdClose
		Me.AutoScale = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(458, 406)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CmdHelp)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(51, 60)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmStatistics"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Statistics"
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents txtGenNLEq As System.Windows.Forms.TextBox
	Public WithEvents txtGenNLRanges As System.Windows.Forms.TextBox
	Public WithEvents txtGenNLIneq As System.Windows.Forms.TextBox
	Public WithEvents txtQuadEq As System.Windows.Forms.TextBox
	Public WithEvents txtQuadRanges As System.Windows.Forms.TextBox
	Public WithEvents txtQuadIneq As System.Windows.Forms.TextBox
	Public WithEvents txtLinEq As System.Windows.Forms.TextBox
	Public WithEvents txtLinRanges As System.Windows.Forms.TextBox
	Public WithEvents txtLinIneq As System.Windows.Forms.TextBox
	Public WithEvents txtNumConGenNL As System.Windows.Forms.TextBox
	Public WithEvents txtNumConQuad As System.Windows.Forms.TextBox
	Public WithEvents txtNumConLin As System.Windows.Forms.TextBox
	Public WithEvents txtNumConTot As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents bonzc As System.Windows.Forms.TextBox
	Public WithEvents bonzo As System.Windows.Forms.TextBox
	Public WithEvents _Label_8 As System.Windows.Forms.Label
	Public WithEvents _Label_9 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents txtNumObjQuad As System.Windows.Forms.TextBox
	Public WithEvents bolinobj As System.Windows.Forms.TextBox
	Public WithEvents bonlo As System.Windows.Forms.TextBox
	Public WithEvents bon_obj As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Label_4 As System.Windows.Forms.Label
	Public WithEvents _Label_5 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtNumVarReal As System.Windows.Forms.TextBox
	Public WithEvents boniv As System.Windows.Forms.TextBox
	Public WithEvents bonbv As System.Windows.Forms.TextBox
	Public WithEvents bon_var As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Label_2 As System.Windows.Forms.Label
	Public WithEvents _Label_1 As System.Windows.Forms.Label
	Public WithEvents _Label_0 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CmdHelp As System.Windows.Forms.Button
	Public WithEvents Label As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region 
End Class
