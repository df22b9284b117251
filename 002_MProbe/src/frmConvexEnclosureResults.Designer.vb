Partial Class frmConvexEnclosureResults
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
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdConRegionWorkshop As System.Windows.Forms.Button
	Public WithEvents cmdVarWorkshop As System.Windows.Forms.Button
	Public WithEvents cmdObjWorkshop As System.Windows.Forms.Button
    Public WithEvents cmdConWorkshop As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdConRegionWorkshop = New System.Windows.Forms.Button
        Me.cmdVarWorkshop = New System.Windows.Forms.Button
        Me.cmdObjWorkshop = New System.Windows.Forms.Button
        Me.cmdConWorkshop = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(280, 248)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 25)
        Me.cmdExit.TabIndex = 8
        Me.cmdExit.Text = "Exit"
        '
        'cmdConRegionWorkshop
        '
        Me.cmdConRegionWorkshop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConRegionWorkshop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConRegionWorkshop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConRegionWorkshop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConRegionWorkshop.Location = New System.Drawing.Point(280, 184)
        Me.cmdConRegionWorkshop.Name = "cmdConRegionWorkshop"
        Me.cmdConRegionWorkshop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConRegionWorkshop.Size = New System.Drawing.Size(81, 49)
        Me.cmdConRegionWorkshop.TabIndex = 6
        Me.cmdConRegionWorkshop.Text = "Constrained Region Workshop"
        '
        'cmdVarWorkshop
        '
        Me.cmdVarWorkshop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVarWorkshop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVarWorkshop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVarWorkshop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVarWorkshop.Location = New System.Drawing.Point(280, 120)
        Me.cmdVarWorkshop.Name = "cmdVarWorkshop"
        Me.cmdVarWorkshop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVarWorkshop.Size = New System.Drawing.Size(81, 49)
        Me.cmdVarWorkshop.TabIndex = 4
        Me.cmdVarWorkshop.Text = "Variables Workshop"
        '
        'cmdObjWorkshop
        '
        Me.cmdObjWorkshop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdObjWorkshop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdObjWorkshop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdObjWorkshop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdObjWorkshop.Location = New System.Drawing.Point(280, 72)
        Me.cmdObjWorkshop.Name = "cmdObjWorkshop"
        Me.cmdObjWorkshop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdObjWorkshop.Size = New System.Drawing.Size(81, 33)
        Me.cmdObjWorkshop.TabIndex = 2
        Me.cmdObjWorkshop.Text = "Objectives Workshop"
        '
        'cmdConWorkshop
        '
        Me.cmdConWorkshop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConWorkshop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConWorkshop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConWorkshop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConWorkshop.Location = New System.Drawing.Point(280, 16)
        Me.cmdConWorkshop.Name = "cmdConWorkshop"
        Me.cmdConWorkshop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConWorkshop.Size = New System.Drawing.Size(81, 41)
        Me.cmdConWorkshop.TabIndex = 0
        Me.cmdConWorkshop.Text = "Constraints Workshop"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(265, 41)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Revised constrained region analyses: feasibility, redundancy, shape (convex, nonc" & _
            "onvex, etc.)."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(265, 57)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Variable bound redundancy analysis, surface fraction for necessary bounds.  Max " & _
            "and min variable values sampled and ability to adjust current bounds to these. B" & _
            "est objective function points."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(265, 33)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Revised shape and optimum effect conclusions.  Best objective function values sam" & _
            "pled."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(265, 41)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Redundancy analysis, surface fraction for necessary constraints. Revised shape, r" & _
            "egion effect, and effectiveness conclusions."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmConvexEnclosureResults
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(369, 286)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdConRegionWorkshop)
        Me.Controls.Add(Me.cmdVarWorkshop)
        Me.Controls.Add(Me.cmdObjWorkshop)
        Me.Controls.Add(Me.cmdConWorkshop)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(81, 86)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConvexEnclosureResults"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Convex Enclosure Analysis Results"
        Me.ResumeLayout(False)

    End Sub
	#End Region 
End Class
