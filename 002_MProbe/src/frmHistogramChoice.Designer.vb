Option Strict Off
Option Explicit On
Partial Class frmHistogramChoice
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
	Public WithEvents cmdLineLength As System.Windows.Forms.Button
	Public WithEvents cmdSlope As System.Windows.Forms.Button
	Public WithEvents cmdFunctionValue As System.Windows.Forms.Button
	Public WithEvents cmdShape As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblLineErrors As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblNumMathErrors As System.Windows.Forms.Label
	Public WithEvents lblFunctionName As System.Windows.Forms.Label
	Public WithEvents lblConOrObj As System.Windows.Forms.Label
	 'NOTE: The following procedure is required by the Windows Form Designer
	 'It can be modified using the Windows Form Designer.
	 'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdLineLength = New System.Windows.Forms.Button
		Me.cmdSlope = New System.Windows.Forms.Button
		Me.cmdFunctionValue = New System.Windows.Forms.Button
		Me.cmdShape = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLineErrors = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNumMathErrors = New System.Windows.Forms.Label
        Me.lblFunctionName = New System.Windows.Forms.Label
        Me.lblConOrObj = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdLineLength
        '
        Me.cmdLineLength.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLineLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLineLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLineLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLineLength.Location = New System.Drawing.Point(224, 24)
        Me.cmdLineLength.Name = "cmdLineLength"
        Me.cmdLineLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLineLength.Size = New System.Drawing.Size(73, 25)
        Me.cmdLineLength.TabIndex = 3
        Me.cmdLineLength.Text = "Line Length"
        '
        'cmdSlope
        '
        Me.cmdSlope.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSlope.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSlope.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSlope.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSlope.Location = New System.Drawing.Point(168, 24)
        Me.cmdSlope.Name = "cmdSlope"
        Me.cmdSlope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSlope.Size = New System.Drawing.Size(49, 25)
        Me.cmdSlope.TabIndex = 2
        Me.cmdSlope.Text = "Slope"
        '
        'cmdFunctionValue
        '
        Me.cmdFunctionValue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFunctionValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFunctionValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFunctionValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFunctionValue.Location = New System.Drawing.Point(72, 24)
        Me.cmdFunctionValue.Name = "cmdFunctionValue"
        Me.cmdFunctionValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFunctionValue.Size = New System.Drawing.Size(89, 25)
        Me.cmdFunctionValue.TabIndex = 1
        Me.cmdFunctionValue.Text = "Function Value"
        '
        'cmdShape
        '
        Me.cmdShape.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShape.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShape.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShape.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShape.Location = New System.Drawing.Point(16, 24)
        Me.cmdShape.Name = "cmdShape"
        Me.cmdShape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShape.Size = New System.Drawing.Size(49, 25)
        Me.cmdShape.TabIndex = 0
        Me.cmdShape.Text = "Shape"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(232, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "line errors"
        '
        'lblLineErrors
        '
        Me.lblLineErrors.BackColor = System.Drawing.SystemColors.Control
        Me.lblLineErrors.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineErrors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLineErrors.Location = New System.Drawing.Point(168, 56)
        Me.lblLineErrors.Name = "lblLineErrors"
        Me.lblLineErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineErrors.Size = New System.Drawing.Size(57, 17)
        Me.lblLineErrors.TabIndex = 8
        Me.lblLineErrors.Text = "Label2"
        Me.lblLineErrors.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(80, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "math errors"
        '
        'lblNumMathErrors
        '
        Me.lblNumMathErrors.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumMathErrors.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumMathErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumMathErrors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumMathErrors.Location = New System.Drawing.Point(8, 56)
        Me.lblNumMathErrors.Name = "lblNumMathErrors"
        Me.lblNumMathErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumMathErrors.Size = New System.Drawing.Size(65, 17)
        Me.lblNumMathErrors.TabIndex = 6
        Me.lblNumMathErrors.Text = "Label1"
        Me.lblNumMathErrors.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFunctionName
        '
        Me.lblFunctionName.BackColor = System.Drawing.SystemColors.Control
        Me.lblFunctionName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFunctionName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFunctionName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFunctionName.Location = New System.Drawing.Point(88, 0)
        Me.lblFunctionName.Name = "lblFunctionName"
        Me.lblFunctionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFunctionName.Size = New System.Drawing.Size(209, 17)
        Me.lblFunctionName.TabIndex = 5
        Me.lblFunctionName.Text = "FunctionName"
        '
        'lblConOrObj
        '
        Me.lblConOrObj.BackColor = System.Drawing.SystemColors.Control
        Me.lblConOrObj.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConOrObj.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConOrObj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConOrObj.Location = New System.Drawing.Point(8, 0)
        Me.lblConOrObj.Name = "lblConOrObj"
        Me.lblConOrObj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConOrObj.Size = New System.Drawing.Size(73, 17)
        Me.lblConOrObj.TabIndex = 4
        Me.lblConOrObj.Text = "ConOrObj:"
        Me.lblConOrObj.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmHistogramChoice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(311, 78)
        Me.Controls.Add(Me.cmdLineLength)
        Me.Controls.Add(Me.cmdSlope)
        Me.Controls.Add(Me.cmdFunctionValue)
        Me.Controls.Add(Me.cmdShape)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLineErrors)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNumMathErrors)
        Me.Controls.Add(Me.lblFunctionName)
        Me.Controls.Add(Me.lblConOrObj)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(137, 131)
        Me.MaximizeBox = False
        Me.Name = "frmHistogramChoice"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Detailed Histograms"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
