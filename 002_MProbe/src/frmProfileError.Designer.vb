Option Strict Off
Option Explicit On
Partial Friend Class frmProfileError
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
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cbPtNum As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fgrdProfileErrors As ColumnSelectionDataGrid
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdTrace = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cbPtNum = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.fgrdProfileErrors = New ColumnSelectionDataGrid
        CType(Me.fgrdProfileErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdTrace
        '
        Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrace.Location = New System.Drawing.Point(240, 152)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTrace.Size = New System.Drawing.Size(96, 25)
        Me.cmdTrace.TabIndex = 1
        Me.cmdTrace.Text = "Trace this point"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(296, 184)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(41, 25)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Exit"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(240, 184)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(41, 25)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Help"
        '
        'cbPtNum
        '
        Me.cbPtNum.BackColor = System.Drawing.SystemColors.Window
        Me.cbPtNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPtNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPtNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbPtNum.Location = New System.Drawing.Point(88, 8)
        Me.cbPtNum.Name = "cbPtNum"
        Me.cbPtNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbPtNum.Size = New System.Drawing.Size(144, 22)
        Me.cbPtNum.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(232, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 72)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Points causing mathematical errors are plotted with function value of zero"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Point Number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fgrdProfileErrors
        '
        Me.fgrdProfileErrors.AllowSorting = False
        Me.fgrdProfileErrors.CaptionVisible = False
        Me.fgrdProfileErrors.DataMember = ""
        Me.fgrdProfileErrors.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.fgrdProfileErrors.Location = New System.Drawing.Point(0, 32)
        Me.fgrdProfileErrors.Name = "fgrdProfileErrors"
        Me.fgrdProfileErrors.ReadOnly = True
        Me.fgrdProfileErrors.Size = New System.Drawing.Size(232, 176)
        Me.fgrdProfileErrors.TabIndex = 5
        '
        'frmProfileError
        '
        Me.AcceptButton = Me.cmdExit
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(340, 212)
        Me.Controls.Add(Me.fgrdProfileErrors)
        Me.Controls.Add(Me.cmdTrace)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cbPtNum)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(126, 98)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProfileError"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Profile Math Errors"
        CType(Me.fgrdProfileErrors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
