<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPointFuncEvalErrs
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents chkCon As System.Windows.Forms.RadioButton
	Public WithEvents chkObj As System.Windows.Forms.RadioButton
	Public WithEvents lstFunctions As System.Windows.Forms.ListBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtFunction As System.Windows.Forms.TextBox
	Public WithEvents fraFunctionName As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents txtPntName As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.chkCon = New System.Windows.Forms.RadioButton
        Me.chkObj = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lstFunctions = New System.Windows.Forms.ListBox
        Me.fraFunctionName = New System.Windows.Forms.GroupBox
        Me.txtFunction = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPntName = New System.Windows.Forms.TextBox
        Me.Frame1.SuspendLayout()
        Me.fraFunctionName.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(264, 364)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(49, 25)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        '
        'chkCon
        '
        Me.chkCon.BackColor = System.Drawing.SystemColors.Control
        Me.chkCon.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCon.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCon.Location = New System.Drawing.Point(6, 52)
        Me.chkCon.Name = "chkCon"
        Me.chkCon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCon.Size = New System.Drawing.Size(73, 13)
        Me.chkCon.TabIndex = 0
        Me.chkCon.TabStop = True
        Me.chkCon.Text = "Constraints"
        '
        'chkObj
        '
        Me.chkObj.BackColor = System.Drawing.SystemColors.Control
        Me.chkObj.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkObj.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkObj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkObj.Location = New System.Drawing.Point(6, 68)
        Me.chkObj.Name = "chkObj"
        Me.chkObj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkObj.Size = New System.Drawing.Size(73, 13)
        Me.chkObj.TabIndex = 1
        Me.chkObj.TabStop = True
        Me.chkObj.Text = "Objectives"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lstFunctions)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(309, 169)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Functions with Errors:"
        '
        'lstFunctions
        '
        Me.lstFunctions.BackColor = System.Drawing.SystemColors.Window
        Me.lstFunctions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFunctions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFunctions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFunctions.ItemHeight = 14
        Me.lstFunctions.Location = New System.Drawing.Point(8, 16)
        Me.lstFunctions.Name = "lstFunctions"
        Me.lstFunctions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFunctions.Size = New System.Drawing.Size(293, 144)
        Me.lstFunctions.TabIndex = 2
        '
        'fraFunctionName
        '
        Me.fraFunctionName.BackColor = System.Drawing.SystemColors.Control
        Me.fraFunctionName.Controls.Add(Me.txtFunction)
        Me.fraFunctionName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFunctionName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFunctionName.Location = New System.Drawing.Point(4, 264)
        Me.fraFunctionName.Name = "fraFunctionName"
        Me.fraFunctionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFunctionName.Size = New System.Drawing.Size(309, 93)
        Me.fraFunctionName.TabIndex = 4
        Me.fraFunctionName.TabStop = False
        Me.fraFunctionName.Text = "function name"
        '
        'txtFunction
        '
        Me.txtFunction.AcceptsReturn = True
        Me.txtFunction.AutoSize = False
        Me.txtFunction.BackColor = System.Drawing.SystemColors.Window
        Me.txtFunction.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFunction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFunction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFunction.Location = New System.Drawing.Point(8, 16)
        Me.txtFunction.MaxLength = 0
        Me.txtFunction.Multiline = True
        Me.txtFunction.Name = "txtFunction"
        Me.txtFunction.ReadOnly = True
        Me.txtFunction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFunction.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFunction.Size = New System.Drawing.Size(293, 69)
        Me.txtFunction.TabIndex = 3
        Me.txtFunction.Text = "txtFunction"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.txtPntName)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(4, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(309, 45)
        Me.Frame2.TabIndex = 6
        Me.Frame2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Point Name:"
        '
        'txtPntName
        '
        Me.txtPntName.Location = New System.Drawing.Point(80, 16)
        Me.txtPntName.Name = "txtPntName"
        Me.txtPntName.Size = New System.Drawing.Size(216, 20)
        Me.txtPntName.TabIndex = 7
        Me.txtPntName.TabStop = False
        Me.txtPntName.Text = "txtPntName"
        '
        'frmPointFuncEvalErrs
        '
        Me.AcceptButton = Me.cmdClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(317, 393)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.chkCon)
        Me.Controls.Add(Me.chkObj)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraFunctionName)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmPointFuncEvalErrs"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Function Evaluation Errors"
        Me.Frame1.ResumeLayout(False)
        Me.fraFunctionName.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
