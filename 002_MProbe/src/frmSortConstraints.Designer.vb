Option Strict Off
Option Explicit On

Friend Partial Class frmSortConstraints
#Region "Windows Form Designer generated code "
	Inherits System.Windows.Forms.Form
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
	Friend WithEvents fgrdConstraints As ColumnSelectionDataGrid
	Public WithEvents chkReverse As System.Windows.Forms.CheckBox
	Public WithEvents cmdShowOnly As System.Windows.Forms.Button
	Public WithEvents cboShowOnly As System.Windows.Forms.ComboBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdTrace As System.Windows.Forms.Button
	Public WithEvents chkFreezeTitles As System.Windows.Forms.CheckBox
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents fraBottom2 As System.Windows.Forms.Panel
	Public WithEvents cboAction As System.Windows.Forms.ComboBox
	Public WithEvents cmdAction As System.Windows.Forms.Button
	Public WithEvents cmdSort As System.Windows.Forms.Button
	Public WithEvents cboSortType As System.Windows.Forms.ComboBox
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents fraBottom1 As System.Windows.Forms.Panel
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblNumVisible As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkReverse = New System.Windows.Forms.CheckBox
        Me.cmdShowOnly = New System.Windows.Forms.Button
        Me.cboShowOnly = New System.Windows.Forms.ComboBox
        Me.fraBottom2 = New System.Windows.Forms.Panel
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdTrace = New System.Windows.Forms.Button
        Me.chkFreezeTitles = New System.Windows.Forms.CheckBox
        Me.Line2 = New System.Windows.Forms.Label
        Me.fraBottom1 = New System.Windows.Forms.Panel
        Me.cboAction = New System.Windows.Forms.ComboBox
        Me.cmdAction = New System.Windows.Forms.Button
        Me.cmdSort = New System.Windows.Forms.Button
        Me.cboSortType = New System.Windows.Forms.ComboBox
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNumVisible = New System.Windows.Forms.Label
        Me.fgrdConstraints = New MProbe.ColumnSelectionDataGrid
        Me.fraBottom2.SuspendLayout()
        Me.fraBottom1.SuspendLayout()
        CType(Me.fgrdConstraints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkReverse
        '
        Me.chkReverse.BackColor = System.Drawing.SystemColors.Control
        Me.chkReverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkReverse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReverse.Location = New System.Drawing.Point(376, 4)
        Me.chkReverse.Name = "chkReverse"
        Me.chkReverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkReverse.Size = New System.Drawing.Size(97, 29)
        Me.chkReverse.TabIndex = 3
        Me.chkReverse.Text = "Reverse selection"
        '
        'cmdShowOnly
        '
        Me.cmdShowOnly.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowOnly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowOnly.Location = New System.Drawing.Point(8, 4)
        Me.cmdShowOnly.Name = "cmdShowOnly"
        Me.cmdShowOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowOnly.Size = New System.Drawing.Size(73, 29)
        Me.cmdShowOnly.TabIndex = 2
        Me.cmdShowOnly.Text = "Show only >"
        '
        'cboShowOnly
        '
        Me.cboShowOnly.BackColor = System.Drawing.SystemColors.Window
        Me.cboShowOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboShowOnly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShowOnly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboShowOnly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboShowOnly.Location = New System.Drawing.Point(88, 8)
        Me.cboShowOnly.Name = "cboShowOnly"
        Me.cboShowOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboShowOnly.Size = New System.Drawing.Size(281, 22)
        Me.cboShowOnly.TabIndex = 1
        '
        'fraBottom2
        '
        Me.fraBottom2.BackColor = System.Drawing.SystemColors.Control
        Me.fraBottom2.Controls.Add(Me.cmdExit)
        Me.fraBottom2.Controls.Add(Me.cmdHelp)
        Me.fraBottom2.Controls.Add(Me.cmdTrace)
        Me.fraBottom2.Controls.Add(Me.chkFreezeTitles)
        Me.fraBottom2.Controls.Add(Me.Line2)
        Me.fraBottom2.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBottom2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBottom2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBottom2.Location = New System.Drawing.Point(436, 256)
        Me.fraBottom2.Name = "fraBottom2"
        Me.fraBottom2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBottom2.Size = New System.Drawing.Size(289, 81)
        Me.fraBottom2.TabIndex = 6
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(228, 52)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(57, 25)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = "Exit"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(164, 52)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(57, 25)
        Me.cmdHelp.TabIndex = 9
        Me.cmdHelp.Text = "Help"
        '
        'cmdTrace
        '
        Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrace.Location = New System.Drawing.Point(228, 12)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTrace.Size = New System.Drawing.Size(57, 25)
        Me.cmdTrace.TabIndex = 8
        Me.cmdTrace.Text = "Trace"
        '
        'chkFreezeTitles
        '
        Me.chkFreezeTitles.BackColor = System.Drawing.SystemColors.Control
        Me.chkFreezeTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFreezeTitles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFreezeTitles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFreezeTitles.Location = New System.Drawing.Point(12, 12)
        Me.chkFreezeTitles.Name = "chkFreezeTitles"
        Me.chkFreezeTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFreezeTitles.Size = New System.Drawing.Size(161, 17)
        Me.chkFreezeTitles.TabIndex = 7
        Me.chkFreezeTitles.Text = "Freeze constraint names/i.d."
        Me.chkFreezeTitles.Visible = False
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(0, 44)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(320, 1)
        Me.Line2.TabIndex = 11
        '
        'fraBottom1
        '
        Me.fraBottom1.BackColor = System.Drawing.SystemColors.Control
        Me.fraBottom1.Controls.Add(Me.cboAction)
        Me.fraBottom1.Controls.Add(Me.cmdAction)
        Me.fraBottom1.Controls.Add(Me.cmdSort)
        Me.fraBottom1.Controls.Add(Me.cboSortType)
        Me.fraBottom1.Controls.Add(Me.Line1)
        Me.fraBottom1.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBottom1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBottom1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBottom1.Location = New System.Drawing.Point(0, 256)
        Me.fraBottom1.Name = "fraBottom1"
        Me.fraBottom1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBottom1.Size = New System.Drawing.Size(437, 81)
        Me.fraBottom1.TabIndex = 5
        '
        'cboAction
        '
        Me.cboAction.BackColor = System.Drawing.SystemColors.Window
        Me.cboAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAction.Location = New System.Drawing.Point(108, 52)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAction.Size = New System.Drawing.Size(281, 22)
        Me.cboAction.TabIndex = 15
        '
        'cmdAction
        '
        Me.cmdAction.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAction.Location = New System.Drawing.Point(4, 52)
        Me.cmdAction.Name = "cmdAction"
        Me.cmdAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAction.Size = New System.Drawing.Size(97, 25)
        Me.cmdAction.TabIndex = 14
        Me.cmdAction.Text = "Perform Action >"
        '
        'cmdSort
        '
        Me.cmdSort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSort.Location = New System.Drawing.Point(4, 12)
        Me.cmdSort.Name = "cmdSort"
        Me.cmdSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSort.Size = New System.Drawing.Size(156, 25)
        Me.cmdSort.TabIndex = 13
        Me.cmdSort.Text = "Sort on Selected Column(s) >"
        '
        'cboSortType
        '
        Me.cboSortType.BackColor = System.Drawing.SystemColors.Window
        Me.cboSortType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSortType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSortType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSortType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSortType.Location = New System.Drawing.Point(168, 12)
        Me.cboSortType.Name = "cboSortType"
        Me.cboSortType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSortType.Size = New System.Drawing.Size(105, 22)
        Me.cboSortType.TabIndex = 12
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(0, 44)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(1000, 1)
        Me.Line1.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(337, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "filling grid..."
        '
        'lblNumVisible
        '
        Me.lblNumVisible.AutoSize = True
        Me.lblNumVisible.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumVisible.Location = New System.Drawing.Point(480, 16)
        Me.lblNumVisible.Name = "lblNumVisible"
        Me.lblNumVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumVisible.Size = New System.Drawing.Size(104, 16)
        Me.lblNumVisible.TabIndex = 4
        Me.lblNumVisible.Text = "xx of yy rows visible."
        Me.lblNumVisible.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fgrdConstraints
        '
        Me.fgrdConstraints.AllowSorting = False
        Me.fgrdConstraints.CaptionVisible = False
        Me.fgrdConstraints.DataMember = ""
        Me.fgrdConstraints.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.fgrdConstraints.Location = New System.Drawing.Point(0, 40)
        Me.fgrdConstraints.Name = "fgrdConstraints"
        Me.fgrdConstraints.PreferredRowHeight = 12
        Me.fgrdConstraints.ReadOnly = True
        Me.fgrdConstraints.RowHeaderWidth = 12
        Me.fgrdConstraints.Size = New System.Drawing.Size(656, 216)
        Me.fgrdConstraints.TabIndex = 12
        '
        'frmSortConstraints
        '
        Me.AcceptButton = Me.cmdAction
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(726, 341)
        Me.Controls.Add(Me.fgrdConstraints)
        Me.Controls.Add(Me.chkReverse)
        Me.Controls.Add(Me.cmdShowOnly)
        Me.Controls.Add(Me.cboShowOnly)
        Me.Controls.Add(Me.fraBottom2)
        Me.Controls.Add(Me.fraBottom1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNumVisible)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(55, 124)
        Me.Name = "frmSortConstraints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Constraints Workshop"
        Me.fraBottom2.ResumeLayout(False)
        Me.fraBottom1.ResumeLayout(False)
        CType(Me.fgrdConstraints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
