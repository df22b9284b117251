Option Strict Off
Option Explicit On
''' <summary>
''' Setup of the shape histogram. Its limits are symmetric about zero, so the boxes hold the
''' positive half, smallest first; the first two are also the linear and almost linear tolerances
''' (LinTolerance, ALTolerance) of the region analysis.
''' </summary>
Friend Class frmShape
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As frmShape
	Private Shared m_InitializingDefInstance As Boolean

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

	Public Shared Property DefInstance() As frmShape
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmShape()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmShape)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	''' <summary>
	''' The used limits are the centred ShapeHistCellsUsed of the stored ones, so the positive half
	''' starts at index c_ShapeMaxCells / 2.
	''' </summary>
	Private Sub ShowLimits()
		Dim i As Integer
		For i = 0 To c_ShapeMaxCells \ 2 - 1
			If i < ShapeHistCellsUsed \ 2 Then
				CellLim(i).Text = CStr(ShapeHistLimits(c_ShapeMaxCells \ 2 + i))
			Else
				CellLim(i).Text = ""
			End If
		Next i
	End Sub

	Private Sub frmShape_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		ShowLimits()
	End Sub

	''' <summary>
	''' Blank boxes are skipped. The filled ones must be positive, ascending and at most 1E10, and
	''' at least two are needed; otherwise nothing is saved and the form stays open.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Dim limits(c_ShapeMaxCells \ 2 - 1) As Double
		Dim i, n As Integer
		For i = 0 To c_ShapeMaxCells \ 2 - 1
			If Trim(CellLim(i).Text) <> "" Then
				If Not IsNumeric(CellLim(i).Text) Then
					MsgBox("Please, only enter a number or a blank!", MsgBoxStyle.Exclamation, "MProbe")
					Exit Sub
				End If
				limits(n) = CDbl(CellLim(i).Text)
				If limits(n) <= 0 Or limits(n) > 10000000000.0# OrElse (n > 0 AndAlso limits(n) <= limits(n - 1)) Then
					MsgBox("Cell limits should be strictly positive, in ascending order and less than " & CStr(10000000000.0#), MsgBoxStyle.Exclamation, "MProbe")
					Exit Sub
				End If
				n = n + 1
			End If
		Next i
		If n < 2 Then
			MsgBox("At least two cell limits are needed: the linear and the almost linear tolerance.", MsgBoxStyle.Exclamation, "MProbe")
			Exit Sub
		End If
		ShapeHistCellsUsed = 2 * n
		For i = 0 To n - 1
			ShapeHistLimits(c_ShapeMaxCells \ 2 + i) = limits(i)
			ShapeHistLimits(c_ShapeMaxCells \ 2 - 1 - i) = -limits(i)
		Next i
		LinTolerance = limits(0)
		ALTolerance = limits(1)
		Me.Close()
	End Sub

	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		' As in the sampling setup, the defaults are stored at once and the boxes refilled from them.
		ShapeHistSetToDefault(ShapeHistLimits, ShapeHistCellsUsed)
		ShowLimits()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
End Class
