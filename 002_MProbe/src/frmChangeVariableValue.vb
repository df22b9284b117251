Option Strict Off
Option Explicit On
''' <summary>
''' Nothing opens this form; UnloadAllForms closes it when it is visible.
''' </summary>
Friend Class frmChangeVariableValue
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As frmChangeVariableValue

	Public Shared Property DefInstance() As frmChangeVariableValue
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_vb6FormDefInstance = New frmChangeVariableValue()
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmChangeVariableValue)
			m_vb6FormDefInstance = Value
		End Set
	End Property
End Class
