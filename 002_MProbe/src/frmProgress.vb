''' <summary>
''' Shows a progress window that keeps itself in front and cannot be closed until its Stop button is
''' clicked. Stop sets the public StopNow flag, and Closing checks that flag before it lets the form
''' close and shuts the timer. DefInstance shares one instance and builds a new one when none exists
''' or the last was disposed.
''' </summary>
Friend Class frmProgress
	Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmProgress
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmProgress
		Get
			' A disposed form cannot be shown again, so it is replaced rather than returned.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmProgress()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	Public StopNow As Boolean

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        StopNow = True
        cmdStop.Text = "Stopping..."
    End Sub

    Private Sub frmProgress_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Once Stop was clicked, "Stopping..." stays on the button when the form is reactivated.
        If StopNow = False Then
            cmdStop.Text = "Stop"
        End If
    End Sub

    Private Sub frmProgress_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = MProbe.frmMain.DefInstance.Icon
        Timer1.Interval = 10
        Timer1.Start()
        StopNow = False
    End Sub

    Private Sub frmProgress_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If StopNow = False Then
            ' While StopNow is False, every close request is refused.
            eventArgs.Cancel = True
        Else
            eventArgs.Cancel = False
            Timer1.Close()
        End If
    End Sub

    ''' <summary>
    ''' SynchronizingObject is the form, so this runs on the form's thread every 10 ms. Load starts
    ''' it: before the form has its window, Mono runs the tick on a pool thread.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        Me.BringToFront()
        ' Re-arms the timer after each tick so the form keeps being raised.
        Timer1.Start()
    End Sub
End Class
