Partial Class frmFeasible
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblProgress = New System.Windows.Forms.Label
		Me.lblNumPoints = New System.Windows.Forms.Label
		Me.txtNumPoints = New System.Windows.Forms.TextBox
		Me.lblMaxIterations = New System.Windows.Forms.Label
		Me.txtMaxIterations = New System.Windows.Forms.TextBox
		Me.lblSINFTolerance = New System.Windows.Forms.Label
		Me.txtSINFTolerance = New System.Windows.Forms.TextBox
		Me.lblMovementTolerance = New System.Windows.Forms.Label
		Me.txtMovementTolerance = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdStop = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.lblProgress.Location = New System.Drawing.Point(8, 8)
		Me.lblProgress.Size = New System.Drawing.Size(304, 41)
		Me.lblProgress.Name = "lblProgress"
		Me.lblProgress.Text = "Waiting to begin."
		Me.lblNumPoints.Location = New System.Drawing.Point(8, 59)
		Me.lblNumPoints.Size = New System.Drawing.Size(192, 17)
		Me.lblNumPoints.Text = "Number of random starting points"
		Me.txtNumPoints.Location = New System.Drawing.Point(208, 56)
		Me.txtNumPoints.Size = New System.Drawing.Size(104, 20)
		Me.txtNumPoints.Name = "txtNumPoints"
		Me.txtNumPoints.TabIndex = 0
		Me.txtNumPoints.Text = "100"
		Me.lblMaxIterations.Location = New System.Drawing.Point(8, 83)
		Me.lblMaxIterations.Size = New System.Drawing.Size(192, 17)
		Me.lblMaxIterations.Text = "Maximum iterations per point"
		Me.txtMaxIterations.Location = New System.Drawing.Point(208, 80)
		Me.txtMaxIterations.Size = New System.Drawing.Size(104, 20)
		Me.txtMaxIterations.Name = "txtMaxIterations"
		Me.txtMaxIterations.TabIndex = 1
		Me.txtMaxIterations.Text = "500"
		Me.lblSINFTolerance.Location = New System.Drawing.Point(8, 107)
		Me.lblSINFTolerance.Size = New System.Drawing.Size(192, 17)
		Me.lblSINFTolerance.Text = "Feasibility tolerance"
		Me.txtSINFTolerance.Location = New System.Drawing.Point(208, 104)
		Me.txtSINFTolerance.Size = New System.Drawing.Size(104, 20)
		Me.txtSINFTolerance.Name = "txtSINFTolerance"
		Me.txtSINFTolerance.TabIndex = 2
		Me.txtSINFTolerance.Text = "1E-06"
		Me.lblMovementTolerance.Location = New System.Drawing.Point(8, 131)
		Me.lblMovementTolerance.Size = New System.Drawing.Size(192, 17)
		Me.lblMovementTolerance.Text = "Movement tolerance"
		Me.txtMovementTolerance.Location = New System.Drawing.Point(208, 128)
		Me.txtMovementTolerance.Size = New System.Drawing.Size(104, 20)
		Me.txtMovementTolerance.Name = "txtMovementTolerance"
		Me.txtMovementTolerance.TabIndex = 3
		Me.txtMovementTolerance.Text = "1E-06"
		Me.cmdOK.Location = New System.Drawing.Point(96, 160)
		Me.cmdOK.Size = New System.Drawing.Size(65, 25)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "OK"
		Me.cmdStop.Location = New System.Drawing.Point(168, 160)
		Me.cmdStop.Size = New System.Drawing.Size(65, 25)
		Me.cmdStop.Name = "cmdStop"
		Me.cmdStop.TabIndex = 5
		Me.cmdStop.Text = "Stop"
		Me.cmdCancel.Location = New System.Drawing.Point(240, 160)
		Me.cmdCancel.Size = New System.Drawing.Size(65, 25)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "Cancel"
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblProgress, Me.lblNumPoints, Me.txtNumPoints, Me.lblMaxIterations, Me.txtMaxIterations, Me.lblSINFTolerance, Me.txtSINFTolerance, Me.lblMovementTolerance, Me.txtMovementTolerance, Me.cmdOK, Me.cmdStop, Me.cmdCancel})
		' Only OK and Cancel end the wait of the caller, so the form has no close box.
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Name = "frmFeasible"
		Me.Text = "Constraint Consensus"
		Me.ClientSize = New System.Drawing.Size(320, 193)
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents lblProgress As System.Windows.Forms.Label
	Public WithEvents lblNumPoints As System.Windows.Forms.Label
	Public WithEvents txtNumPoints As System.Windows.Forms.TextBox
	Public WithEvents lblMaxIterations As System.Windows.Forms.Label
	Public WithEvents txtMaxIterations As System.Windows.Forms.TextBox
	Public WithEvents lblSINFTolerance As System.Windows.Forms.Label
	Public WithEvents txtSINFTolerance As System.Windows.Forms.TextBox
	Public WithEvents lblMovementTolerance As System.Windows.Forms.Label
	Public WithEvents txtMovementTolerance As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
#End Region
End Class
