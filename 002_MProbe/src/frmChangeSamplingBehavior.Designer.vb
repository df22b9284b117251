Partial Class frmChangeSamplingBehavior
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public WithEvents lblConstraintName As System.Windows.Forms.Label
    Public ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdResetMinimum = New System.Windows.Forms.Button
        Me.cmdResetMaximum = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdSaveAndExit = New System.Windows.Forms.Button
        Me.optIgnore = New System.Windows.Forms.RadioButton
        Me.optAnalyze = New System.Windows.Forms.RadioButton
        Me.optEnclosure = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Line2 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.lblConstraintName = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdResetMinimum
        '
        Me.cmdResetMinimum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetMinimum.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdResetMinimum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResetMinimum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetMinimum.Location = New System.Drawing.Point(8, 200)
        Me.cmdResetMinimum.Name = "cmdResetMinimum"
        Me.cmdResetMinimum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResetMinimum.Size = New System.Drawing.Size(65, 41)
        Me.cmdResetMinimum.TabIndex = 5
        Me.cmdResetMinimum.Text = "Minimum Analysis"
        '
        'cmdResetMaximum
        '
        Me.cmdResetMaximum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetMaximum.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdResetMaximum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResetMaximum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetMaximum.Location = New System.Drawing.Point(8, 152)
        Me.cmdResetMaximum.Name = "cmdResetMaximum"
        Me.cmdResetMaximum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResetMaximum.Size = New System.Drawing.Size(65, 41)
        Me.cmdResetMaximum.TabIndex = 4
        Me.cmdResetMaximum.Text = "Maximum Analysis"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(80, 272)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(65, 25)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(8, 272)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(65, 25)
        Me.cmdHelp.TabIndex = 6
        Me.cmdHelp.Text = "Help"
        '
        'cmdSaveAndExit
        '
        Me.cmdSaveAndExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveAndExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveAndExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAndExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAndExit.Location = New System.Drawing.Point(152, 272)
        Me.cmdSaveAndExit.Name = "cmdSaveAndExit"
        Me.cmdSaveAndExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveAndExit.Size = New System.Drawing.Size(97, 25)
        Me.cmdSaveAndExit.TabIndex = 8
        Me.cmdSaveAndExit.Text = "Save and Exit"
        '
        'optIgnore
        '
        Me.optIgnore.BackColor = System.Drawing.SystemColors.Control
        Me.optIgnore.Cursor = System.Windows.Forms.Cursors.Default
        Me.optIgnore.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIgnore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIgnore.Location = New System.Drawing.Point(8, 80)
        Me.optIgnore.Name = "optIgnore"
        Me.optIgnore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIgnore.Size = New System.Drawing.Size(209, 17)
        Me.optIgnore.TabIndex = 3
        Me.optIgnore.TabStop = True
        Me.optIgnore.Text = "Ignore"
        '
        'optAnalyze
        '
        Me.optAnalyze.BackColor = System.Drawing.SystemColors.Control
        Me.optAnalyze.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAnalyze.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAnalyze.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAnalyze.Location = New System.Drawing.Point(8, 64)
        Me.optAnalyze.Name = "optAnalyze"
        Me.optAnalyze.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAnalyze.Size = New System.Drawing.Size(201, 17)
        Me.optAnalyze.TabIndex = 2
        Me.optAnalyze.TabStop = True
        Me.optAnalyze.Text = "Analyze"
        '
        'optEnclosure
        '
        Me.optEnclosure.BackColor = System.Drawing.SystemColors.Control
        Me.optEnclosure.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEnclosure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEnclosure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEnclosure.Location = New System.Drawing.Point(8, 48)
        Me.optEnclosure.Name = "optEnclosure"
        Me.optEnclosure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEnclosure.Size = New System.Drawing.Size(209, 17)
        Me.optEnclosure.TabIndex = 1
        Me.optEnclosure.TabStop = True
        Me.optEnclosure.Text = "Treat as part of the sampling enclosure"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(241, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Reset All Constraints"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(0, 256)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(256, 1)
        Me.Line2.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(80, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(184, 41)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Include all appropriate constraints in sampling enclosure and ignore as many othe" & _
            "r constraints as possible"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(80, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(184, 41)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Include all appropriate constraints in sampling enclosure and analyze as many oth" & _
            "er constraints as possible"
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(0, 112)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(256, 1)
        Me.Line1.TabIndex = 13
        '
        'lblConstraintName
        '
        Me.lblConstraintName.BackColor = System.Drawing.SystemColors.Control
        Me.lblConstraintName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConstraintName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConstraintName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConstraintName.Location = New System.Drawing.Point(8, 8)
        Me.lblConstraintName.Name = "lblConstraintName"
        Me.lblConstraintName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConstraintName.Size = New System.Drawing.Size(241, 33)
        Me.lblConstraintName.TabIndex = 0
        Me.lblConstraintName.Text = "Constraint: constraint-name"
        '
        'frmChangeSamplingBehavior
        '
        Me.AcceptButton = Me.cmdSaveAndExit
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(264, 306)
        Me.Controls.Add(Me.cmdResetMinimum)
        Me.Controls.Add(Me.cmdResetMaximum)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdSaveAndExit)
        Me.Controls.Add(Me.optIgnore)
        Me.Controls.Add(Me.optAnalyze)
        Me.Controls.Add(Me.optEnclosure)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.lblConstraintName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(217, 178)
        Me.Name = "frmChangeSamplingBehavior"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Change Sampling Enclosure"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdResetMinimum As System.Windows.Forms.Button
    Public WithEvents cmdResetMaximum As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdSaveAndExit As System.Windows.Forms.Button
    Public WithEvents optIgnore As System.Windows.Forms.RadioButton
    Public WithEvents optAnalyze As System.Windows.Forms.RadioButton
    Public WithEvents optEnclosure As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label

End Class
