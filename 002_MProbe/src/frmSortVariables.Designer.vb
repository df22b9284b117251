Partial Class frmSortVariables
    Inherits System.Windows.Forms.Form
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
    Public WithEvents cmdTrace As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents fraBottom2 As System.Windows.Forms.Panel
    Public WithEvents chkReverse As System.Windows.Forms.CheckBox
    Public WithEvents cboShowOnly As System.Windows.Forms.ComboBox
    Public WithEvents cmdShowOnly As System.Windows.Forms.Button
    Public WithEvents cmdSort As System.Windows.Forms.Button
    Public WithEvents cboSortOrder As System.Windows.Forms.ComboBox
    Public WithEvents cmdAction As System.Windows.Forms.Button
    Public WithEvents cboAction As System.Windows.Forms.ComboBox
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents fraBottom1 As System.Windows.Forms.Panel
    Public WithEvents lblNumVisible As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.fraBottom2 = New System.Windows.Forms.Panel
        Me.cmdTrace = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.Line2 = New System.Windows.Forms.Label
        Me.chkReverse = New System.Windows.Forms.CheckBox
        Me.cboShowOnly = New System.Windows.Forms.ComboBox
        Me.cmdShowOnly = New System.Windows.Forms.Button
        Me.fraBottom1 = New System.Windows.Forms.Panel
        Me.cmdSort = New System.Windows.Forms.Button
        Me.cboSortOrder = New System.Windows.Forms.ComboBox
        Me.cmdAction = New System.Windows.Forms.Button
        Me.cboAction = New System.Windows.Forms.ComboBox
        Me.Line1 = New System.Windows.Forms.Label
        Me.lblNumVisible = New System.Windows.Forms.Label
        Me.fgrdVariables = New MProbe.ColumnSelectionDataGrid
        Me.chkFreezeTitles = New System.Windows.Forms.CheckBox
        Me.fraBottom2.SuspendLayout()
        Me.fraBottom1.SuspendLayout()
        CType(Me.fgrdVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraBottom2
        '
        Me.fraBottom2.BackColor = System.Drawing.SystemColors.Control
        Me.fraBottom2.Controls.Add(Me.chkFreezeTitles)
        Me.fraBottom2.Controls.Add(Me.cmdTrace)
        Me.fraBottom2.Controls.Add(Me.cmdHelp)
        Me.fraBottom2.Controls.Add(Me.cmdExit)
        Me.fraBottom2.Controls.Add(Me.Line2)
        Me.fraBottom2.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBottom2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBottom2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBottom2.Location = New System.Drawing.Point(384, 224)
        Me.fraBottom2.Name = "fraBottom2"
        Me.fraBottom2.Size = New System.Drawing.Size(273, 80)
        Me.fraBottom2.TabIndex = 11
        '
        'cmdTrace
        '
        Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrace.Location = New System.Drawing.Point(216, 8)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.Size = New System.Drawing.Size(44, 24)
        Me.cmdTrace.TabIndex = 14
        Me.cmdTrace.Text = "Trace"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(168, 48)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(44, 25)
        Me.cmdHelp.TabIndex = 13
        Me.cmdHelp.Text = "Help"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(224, 48)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(44, 25)
        Me.cmdExit.TabIndex = 12
        Me.cmdExit.Text = "Exit"
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(0, 40)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(384, 1)
        Me.Line2.TabIndex = 15
        '
        'chkReverse
        '
        Me.chkReverse.BackColor = System.Drawing.SystemColors.Control
        Me.chkReverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkReverse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReverse.Location = New System.Drawing.Point(276, 4)
        Me.chkReverse.Name = "chkReverse"
        Me.chkReverse.Size = New System.Drawing.Size(105, 29)
        Me.chkReverse.TabIndex = 4
        Me.chkReverse.Text = "Reverse Selection"
        '
        'cboShowOnly
        '
        Me.cboShowOnly.BackColor = System.Drawing.SystemColors.Window
        Me.cboShowOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboShowOnly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShowOnly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboShowOnly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboShowOnly.Location = New System.Drawing.Point(84, 8)
        Me.cboShowOnly.Name = "cboShowOnly"
        Me.cboShowOnly.Size = New System.Drawing.Size(185, 22)
        Me.cboShowOnly.TabIndex = 2
        '
        'cmdShowOnly
        '
        Me.cmdShowOnly.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowOnly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowOnly.Location = New System.Drawing.Point(4, 4)
        Me.cmdShowOnly.Name = "cmdShowOnly"
        Me.cmdShowOnly.Size = New System.Drawing.Size(73, 29)
        Me.cmdShowOnly.TabIndex = 1
        Me.cmdShowOnly.Text = "Show only >"
        '
        'fraBottom1
        '
        Me.fraBottom1.BackColor = System.Drawing.SystemColors.Control
        Me.fraBottom1.Controls.Add(Me.cmdSort)
        Me.fraBottom1.Controls.Add(Me.cboSortOrder)
        Me.fraBottom1.Controls.Add(Me.cmdAction)
        Me.fraBottom1.Controls.Add(Me.cboAction)
        Me.fraBottom1.Controls.Add(Me.Line1)
        Me.fraBottom1.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBottom1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBottom1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBottom1.Location = New System.Drawing.Point(0, 224)
        Me.fraBottom1.Name = "fraBottom1"
        Me.fraBottom1.Size = New System.Drawing.Size(385, 80)
        Me.fraBottom1.TabIndex = 5
        '
        'cmdSort
        '
        Me.cmdSort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSort.Location = New System.Drawing.Point(16, 8)
        Me.cmdSort.Name = "cmdSort"
        Me.cmdSort.Size = New System.Drawing.Size(156, 25)
        Me.cmdSort.TabIndex = 10
        Me.cmdSort.Text = "Sort on selected column(s) >"
        '
        'cboSortOrder
        '
        Me.cboSortOrder.BackColor = System.Drawing.SystemColors.Window
        Me.cboSortOrder.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSortOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSortOrder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSortOrder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSortOrder.Location = New System.Drawing.Point(192, 8)
        Me.cboSortOrder.Name = "cboSortOrder"
        Me.cboSortOrder.Size = New System.Drawing.Size(105, 22)
        Me.cboSortOrder.TabIndex = 9
        '
        'cmdAction
        '
        Me.cmdAction.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAction.Location = New System.Drawing.Point(8, 48)
        Me.cmdAction.Name = "cmdAction"
        Me.cmdAction.Size = New System.Drawing.Size(100, 25)
        Me.cmdAction.TabIndex = 8
        Me.cmdAction.Text = "Perform Action >"
        '
        'cboAction
        '
        Me.cboAction.BackColor = System.Drawing.SystemColors.Window
        Me.cboAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAction.Location = New System.Drawing.Point(120, 48)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(264, 22)
        Me.cboAction.TabIndex = 7
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(8, 40)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(1067, 1)
        Me.Line1.TabIndex = 11
        '
        'lblNumVisible
        '
        Me.lblNumVisible.AutoSize = True
        Me.lblNumVisible.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumVisible.Location = New System.Drawing.Point(400, 16)
        Me.lblNumVisible.Name = "lblNumVisible"
        Me.lblNumVisible.Size = New System.Drawing.Size(122, 16)
        Me.lblNumVisible.TabIndex = 3
        Me.lblNumVisible.Text = "xx of yy variables visible"
        Me.lblNumVisible.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fgrdVariables
        '
        Me.fgrdVariables.AllowSorting = False
        Me.fgrdVariables.CaptionVisible = False
        Me.fgrdVariables.DataMember = ""
        Me.fgrdVariables.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.fgrdVariables.Location = New System.Drawing.Point(8, 40)
        Me.fgrdVariables.Name = "fgrdVariables"
        Me.fgrdVariables.ParentRowsVisible = False
        Me.fgrdVariables.PreferredRowHeight = 12
        Me.fgrdVariables.ReadOnly = True
        Me.fgrdVariables.RowHeadersVisible = False
        Me.fgrdVariables.RowHeaderWidth = 12
        Me.fgrdVariables.Size = New System.Drawing.Size(648, 184)
        Me.fgrdVariables.TabIndex = 12
        '
        'chkFreezeTitles
        '
        Me.chkFreezeTitles.BackColor = System.Drawing.SystemColors.Control
        Me.chkFreezeTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFreezeTitles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFreezeTitles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFreezeTitles.Location = New System.Drawing.Point(8, 8)
        Me.chkFreezeTitles.Name = "chkFreezeTitles"
        Me.chkFreezeTitles.Size = New System.Drawing.Size(177, 25)
        Me.chkFreezeTitles.TabIndex = 16
        Me.chkFreezeTitles.Text = "Freeze variable names/i.d."
        Me.chkFreezeTitles.Visible = False
        '
        'frmSortVariables
        '
        Me.AcceptButton = Me.cmdAction
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(658, 310)
        Me.Controls.Add(Me.fgrdVariables)
        Me.Controls.Add(Me.lblNumVisible)
        Me.Controls.Add(Me.fraBottom2)
        Me.Controls.Add(Me.chkReverse)
        Me.Controls.Add(Me.cboShowOnly)
        Me.Controls.Add(Me.cmdShowOnly)
        Me.Controls.Add(Me.fraBottom1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(108, 98)
        Me.Name = "frmSortVariables"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Variables Workshop"
        Me.fraBottom2.ResumeLayout(False)
        Me.fraBottom1.ResumeLayout(False)
        CType(Me.fgrdVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgrdVariables As ColumnSelectionDataGrid
    Public WithEvents chkFreezeTitles As System.Windows.Forms.CheckBox
#End Region
End Class
