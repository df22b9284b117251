' An MDI child form whose buttons open the region, constraint, objective and variable workshop
' forms and bring each to the front. Every form is reached through a shared default instance that
' DefInstance creates lazily and recreates once it has been disposed. The constructor records
' itself as that default instance when DefInstance is building it, or when this form is the entry
' point's declaring type.
Option Strict Off
Option Explicit On
Friend Class frmConvexEnclosureResults
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' The flag is set only while DefInstance's getter runs New, so the instance it builds
			' becomes the default one.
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
		' Setting the main form's default instance as MdiParent makes this form open inside the
		' main window.
		Me.MdiParent = frmMain.DefInstance
	End Sub
	Private Shared m_vb6FormDefInstance As frmConvexEnclosureResults
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmConvexEnclosureResults
		Get
			' A closed form counts as disposed, so after cmdExit closes it the next access builds
			' a new form instead of reusing the old one.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmConvexEnclosureResults
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	
	
	Private Sub cmdConRegionWorkshop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConRegionWorkshop.Click
		
		
		frmRegion.DefInstance.Show()
		frmRegion.DefInstance.BringToFront()
	End Sub
	
	Private Sub cmdConWorkshop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConWorkshop.Click
		
		
        frmSortConstraints.DefInstance.Show()
        ' UpdateGrid runs on every click, including when the workshop form was already open.
        frmSortConstraints.DefInstance.UpdateGrid()
        frmSortConstraints.DefInstance.BringToFront()
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub cmdObjWorkshop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdObjWorkshop.Click
		
		
        frmSortObjectives.DefInstance.Show()
        frmSortObjectives.DefInstance.UpdateGrid()
        frmSortObjectives.DefInstance.BringToFront()
	End Sub
	
	Private Sub cmdVarWorkshop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVarWorkshop.Click
		
		frmSortVariables.DefInstance.Show()
		frmSortVariables.DefInstance.UpdateGrid()
		frmSortVariables.DefInstance.BringToFront()
	End Sub
	
	Private Sub frmConvexEnclosureResults_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'Make sure this sub form's icon matches the MDI parent form.
		Me.Icon = frmMain.DefInstance.Icon
	End Sub
End Class
