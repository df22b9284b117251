' Lists each objective as a three-letter sense prefix and its name, flips an objective's sense on
' double-click, and shows the equation of the selected objective. The form reads and writes the
' shared Obj array and stats.n_obj. SelId keeps the last handled selection, so the list handlers
' can restore a cleared selection and skip repeat events.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports MPSfileReader
Friend Class frmSetObjectiveSense
	Inherits System.Windows.Forms.Form
	Dim Spaces As Short
	Dim SelId As Short
	
	
	Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
		Me.Close()
	End Sub
	
	Private Sub cmdView_Click()
        MPSModel.ViewEquations(False)
		MsgBox( "methods for showing the selected objective are not yet implemented in the ViewEquations window")
	End Sub
	
	Private Sub frmSetObjectiveSense_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.DefInstance.Icon
        lstObjs.Items.Clear()
        Dim j As Integer
        For j = 0 To stats.n_obj - 1
            lstObjs.Items.Add(VB.Left(StringFromConst(Obj(j).BoundType), 3) + "    " + Obj(j).name + Space(Spaces))
        Next j
        ' SelId is set to -1 first so that selecting index 0 below gets past the early exit in
        ' SelectedIndexChanged and fills the equation box for the first objective. This step
        ' assumes there is at least one objective.
        SelId = -1
        lstObjs.SelectedIndex = 0
        SelId = 0
    End Sub


    Private Sub lstObjs_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstObjs.DoubleClick
        If lstObjs.SelectedIndex = -1 Then
            lstObjs.SelectedIndex = SelId
        End If
        SelId = lstObjs.SelectedIndex
        ' Toggles the stored code between 22 and 21, and any other value becomes 22. Only the list
        ' text is refreshed here, so the equation box stays as it was.
        If Obj(lstObjs.SelectedIndex).BoundType = 22 Then 'switch sense
            Obj(lstObjs.SelectedIndex).BoundType = 21
        Else
            Obj(lstObjs.SelectedIndex).BoundType = 22
        End If
        VB6.SetItemString(Me.lstObjs, lstObjs.SelectedIndex, VB.Left(StringFromConst(Obj(lstObjs.SelectedIndex).BoundType), 3) + "    " + Obj(lstObjs.SelectedIndex).name)

    End Sub

    Private Sub lstObjs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstObjs.SelectedIndexChanged
        ' A cleared selection is put back to the last handled index. That assignment raises this
        ' event again, and the repeat call then exits at the SelId check.
        If lstObjs.SelectedIndex = -1 Then
            lstObjs.SelectedIndex = SelId
        End If
        If lstObjs.SelectedIndex = SelId Then Exit Sub
        lblEqn.Text = "Equation for " + Obj(lstObjs.SelectedIndex).name + ":"
        txtEqn.Text = GetEqnString(0, lstObjs.SelectedIndex)
        SelId = lstObjs.SelectedIndex
    End Sub

    Shared m_vb6FormDefInstance As frmSetObjectiveSense
    Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmSetObjectiveSense
        Get
            ' A new form is built when none exists or the old one was closed and disposed. The
            ' flag tells the constructor to take that object as the default instance.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSetObjectiveSense()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmSetObjectiveSense)
            m_vb6FormDefInstance = Value
        End Set
    End Property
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
        ' Each instance opens as a child window of the main form.
        Me.MdiParent = frmMain.DefInstance
    End Sub
End Class
