Partial Class frmPointXPercentBox
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblPrompt = New System.Windows.Forms.Label
		Me.txtPercent = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblPrompt
		'
		Me.lblPrompt.Location = New System.Drawing.Point(8, 8)
		Me.lblPrompt.Name = "lblPrompt"
		Me.lblPrompt.Size = New System.Drawing.Size(264, 44)
		Me.lblPrompt.TabIndex = 3
		Me.lblPrompt.Text = "Percentage of each variable's original range to use as its temp bounds, centred on this point (within the original bounds):"
		'
		'txtPercent
		'
		Me.txtPercent.Location = New System.Drawing.Point(8, 56)
		Me.txtPercent.Name = "txtPercent"
		Me.txtPercent.Size = New System.Drawing.Size(81, 20)
		Me.txtPercent.TabIndex = 0
		Me.txtPercent.Text = "10"
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(136, 88)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(65, 25)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "OK"
		'
		'cmdCancel
		'
		Me.cmdCancel.Location = New System.Drawing.Point(208, 88)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(65, 25)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "Cancel"
		'
		'frmPointXPercentBox
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(279, 121)
		Me.Controls.Add(Me.lblPrompt)
		Me.Controls.Add(Me.txtPercent)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPointXPercentBox"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Reset Temp Bounds to x% Around This Point"
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents lblPrompt As System.Windows.Forms.Label
	Public WithEvents txtPercent As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
#End Region
End Class
