' Holds a form with close and help buttons, reached through a shared, lazily created default
' instance that is rebuilt once the previous one has been disposed. The help button and the F1 key
' open the same topic, resolved against the help namespace of frmMain's default instance. Loading
' copies frmMain's icon. Activating or closing puts the window back to its normal size.
Option Strict Off
Option Explicit On
Friend Class frmHistogram
    Inherits System.Windows.Forms.Form
    '---------------------------------------------------------------------------------------
    ' Module    : frmHistogram
    ' DateTime  : 6/29/2001
    ' Purpose   : Histogram form. Displays histogram of selected variable
    '---------------------------------------------------------------------------------------
    'bl home="#_histogram1"
    'END
    'bl home="#_histogram2"
    'END
    'bl home="#_histogram3"
    'END
    'bl home="#_toolbar1"
    'END
    'bl home="#_toolbar2"
    'END
    'bl home="#_toolbar3"
    'END

    Private Shared m_vb6FormDefInstance As frmHistogram
    ''' <summary>
    ''' True only while the DefInstance getter is constructing a new form.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As frmHistogram
        Get
            ' A closed form is disposed, so the next access after closing builds a fresh form
            ' instead of handing back the dead one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmHistogram()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmHistogram)
            ' Assigning Nothing makes the next Get construct a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

#Region "Windows Form Designer generated code "
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHelp.Click
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro9y9g.htm")
    End Sub

    Private Sub frmHistogram_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        ' F1 opens the same page as the help button.
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro9y9g.htm")
    End Sub

    Private Sub frmHistogram_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, so a minimized or maximized window is brought back to normal
        ' whenever it gets focus.
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub frmHistogram_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Gives this window the same icon as the main form.
        Me.Icon = frmMain.DefInstance.Icon
    End Sub

    Private Sub frmHistogram_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        Me.WindowState = FormWindowState.Normal
    End Sub
#End Region
End Class
