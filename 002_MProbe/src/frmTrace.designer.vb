<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTrace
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
		Me.MdiParent = frmMain.DefInstance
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
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents opTraceOff As System.Windows.Forms.RadioButton
	Public WithEvents opTraceOn As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents boFileName As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.opTraceOff = New System.Windows.Forms.RadioButton
		Me.opTraceOn = New System.Windows.Forms.RadioButton
		Me.boFileName = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Location = New System.Drawing.Point(248, 72)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHelp.Size = New System.Drawing.Size(49, 33)
		Me.cmdHelp.TabIndex = 5
		Me.cmdHelp.Text = "Help"
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(188, 72)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(49, 33)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "Cancel"
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(128, 72)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(49, 33)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "OK"
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.opTraceOff)
		Me.Frame1.Controls.Add(Me.opTraceOn)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(16, 48)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(97, 57)
		Me.Frame1.TabIndex = 6
		Me.Frame1.TabStop = False
		Me.opTraceOff.BackColor = System.Drawing.SystemColors.Control
		Me.opTraceOff.Checked = True
		Me.opTraceOff.Cursor = System.Windows.Forms.Cursors.Default
		Me.opTraceOff.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTraceOff.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTraceOff.Location = New System.Drawing.Point(8, 32)
		Me.opTraceOff.Name = "opTraceOff"
		Me.opTraceOff.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.opTraceOff.Size = New System.Drawing.Size(81, 17)
		Me.opTraceOff.TabIndex = 2
		Me.opTraceOff.TabStop = True
		Me.opTraceOff.Text = "Trace OFF"
		Me.opTraceOn.BackColor = System.Drawing.SystemColors.Control
		Me.opTraceOn.Cursor = System.Windows.Forms.Cursors.Default
		Me.opTraceOn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTraceOn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTraceOn.Location = New System.Drawing.Point(8, 16)
		Me.opTraceOn.Name = "opTraceOn"
		Me.opTraceOn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.opTraceOn.Size = New System.Drawing.Size(73, 17)
		Me.opTraceOn.TabIndex = 1
		Me.opTraceOn.TabStop = True
		Me.opTraceOn.Text = "Trace ON"
		Me.boFileName.AcceptsReturn = True
		Me.boFileName.AutoSize = False
		Me.boFileName.BackColor = System.Drawing.SystemColors.Window
		Me.boFileName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.boFileName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.boFileName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.boFileName.Location = New System.Drawing.Point(112, 16)
		Me.boFileName.MaxLength = 0
		Me.boFileName.Name = "boFileName"
		Me.boFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.boFileName.Size = New System.Drawing.Size(177, 20)
		Me.boFileName.TabIndex = 0
		Me.boFileName.Text = ""
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(89, 17)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Trace File Name"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(304, 112)
		Me.Controls.Add(cmdHelp)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(boFileName)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(79, 144)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTrace"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Trace File"
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmTrace
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmTrace
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmTrace()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmTrace)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
End Class
