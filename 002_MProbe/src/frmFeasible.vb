Option Strict Off
Option Explicit On
''' <summary>
''' Parameters of the constraint consensus search. The caller sets CalledFrom and waits for Done
''' ("Bootstrap", "GetNearFeasPt") or leaves the run to OK ("TightenBounds"); OK clears CalledFrom,
''' Cancel leaves it set so the caller does not search.
''' </summary>
Friend Class frmFeasible
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As frmFeasible
	Private Shared m_InitializingDefInstance As Boolean
	Public Done As Boolean
	Public CalledFrom As String

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
		Me.MdiParent = frmMain.DefInstance
	End Sub

	Public Shared Property DefInstance() As frmFeasible
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmFeasible()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmFeasible)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim caller As String = CalledFrom
		If Not IsNumeric(txtNumPoints.Text) Then
			MsgBox("Entries must be numeric!", , "Data Entry Error")
			Exit Sub
		End If
		NumRandomPoints = CInt(txtNumPoints.Text)
		MaxFeasibilityIterations = CInt(txtMaxIterations.Text)
		estSINFtolerance = CDbl(txtSINFTolerance.Text)
		MovementTolerance = CDbl(txtMovementTolerance.Text)
		CalledFrom = ""
		Done = True
		' Bootstrap reports its progress here and hides the form itself; GetNearFeasPt reports on
		' frmProgress.
		Select Case caller
			Case "TightenBounds"
				TightenBoundsViaConstraintConsensus()
			Case "GetNearFeasPt"
				Me.Hide()
		End Select
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Hidden, not closed: a closed form would be replaced by a new default instance whose
		' CalledFrom is empty.
		Done = True
		Me.Hide()
	End Sub

	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
		modBoxApproxFeasRegion.StopAndExit = True
	End Sub
End Class
