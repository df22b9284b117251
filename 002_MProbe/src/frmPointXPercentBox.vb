''' <summary>
''' Lets the user reset every variable's temp bounds to a box around the current point, sized as a
''' percentage of its original bounds. The shared DefInstance property keeps one default form, and
''' the constructor claims that slot when DefInstance is the one creating it. OK needs a valid
''' CurWPoint and a positive entry, then rewrites each Varb(i).CurBound from Varb(i).Bound and
''' CurWPoint.Coordinates. Cancel closes without changing anything.
''' </summary>
Friend Class frmPointXPercentBox
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' The flag is True only while the DefInstance getter runs New, so a form built
			' elsewhere does not become the default instance.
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
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmPointXPercentBox
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmPointXPercentBox
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPointXPercentBox()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmPointXPercentBox)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Each variable's temp bounds become an interval x% as wide as its original bounds, centred
	''' on the current point and cut to the original bounds. With bounds 0 to 100, x = 10 and the
	''' point at 97, the temp bounds become 92 to 100.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim i As Integer
		Dim HalfWidth As Double

		If Not CurWPoint.Valid Then
			MsgBox("Can not reset the temp bounds around this point.  This point is currently invalid.", MsgBoxStyle.Exclamation)
			Me.Close()
			Exit Sub
		End If
		' OrElse keeps CDbl from running on text that is not numeric; a bad entry leaves the form
		' open for another try.
		If Not IsNumeric(txtPercent.Text) OrElse CDbl(txtPercent.Text) <= 0 Then
			MsgBox("Entry must be a positive number!", , "Data Entry Error")
			Exit Sub
		End If
		For i = 0 To stats.n_var - 1
			' x/200 is half of x percent, so x = 10 on a width of 100 gives a half-width of 5.
			HalfWidth = CDbl(txtPercent.Text) / 200 * (Varb(i).Bound.upr - Varb(i).Bound.lwr)
			' Clipping means a percent above 100 can never widen the temp bounds past the original
			' bounds.
			Varb(i).CurBound.lwr = Math.Max(Varb(i).Bound.lwr, CurWPoint.Coordinates(i) - HalfWidth)
			Varb(i).CurBound.upr = Math.Min(Varb(i).Bound.upr, CurWPoint.Coordinates(i) + HalfWidth)
		Next i
		Me.Close()
	End Sub

	Private Sub frmPointXPercentBox_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Icon = frmMain.DefInstance.Icon
	End Sub
End Class
