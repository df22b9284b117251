Partial Class frmShape
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.CellLim = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.lblLimits = New System.Windows.Forms.Label
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdReset = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.lblLimits.Location = New System.Drawing.Point(8, 8)
		Me.lblLimits.Size = New System.Drawing.Size(208, 56)
		Me.lblLimits.Text = "Cell upper limits above zero, smallest first (mirrored below zero). The first is the linear tolerance, the second the almost linear tolerance."
		Me.Controls.Add(Me.lblLimits)
		Dim i As Short
		For i = 0 To c_ShapeMaxCells \ 2 - 1
			Dim box As New System.Windows.Forms.TextBox
			box.Location = New System.Drawing.Point(64, 72 + 24 * i)
			box.Size = New System.Drawing.Size(97, 20)
			box.TabIndex = i
			Me.Controls.Add(box)
			Me.CellLim.SetIndex(box, i)
		Next i
		Me.cmdOk.Location = New System.Drawing.Point(8, 224)
		Me.cmdOk.Size = New System.Drawing.Size(65, 33)
		Me.cmdOk.TabIndex = 6
		Me.cmdOk.Text = "Save and Exit"
		Me.cmdReset.Location = New System.Drawing.Point(80, 224)
		Me.cmdReset.Size = New System.Drawing.Size(65, 33)
		Me.cmdReset.TabIndex = 7
		Me.cmdReset.Text = "Reset"
		Me.cmdCancel.Location = New System.Drawing.Point(152, 224)
		Me.cmdCancel.Size = New System.Drawing.Size(65, 33)
		Me.cmdCancel.TabIndex = 8
		Me.cmdCancel.Text = "Cancel"
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdOk, Me.cmdReset, Me.cmdCancel})
		Me.ClientSize = New System.Drawing.Size(224, 265)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "frmShape"
		Me.Text = "Shape Histogram Setup"
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents CellLim As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents lblLimits As System.Windows.Forms.Label
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
#End Region
End Class
