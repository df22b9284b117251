' Title form shown as an MDI child of the main form, reached through a shared default instance
' that is created on first access or after disposal. Constructing it attaches it to the main form
' and shows that form. Loading then sizes it, fills the edition and legal labels, and places it
' over the main form before making it visible.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmTitle
    Inherits System.Windows.Forms.Form

    Private Shared m_vb6FormDefInstance As frmTitle
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        ' The constructor claims the default slot only while DefInstance is building it, or when
        ' this form class holds the program's entry point; other New calls give independent forms.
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
        frmMain.DefInstance.Show()
    End Sub

    Public Shared Property DefInstance() As frmTitle
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTitle
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTitle)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub frmTitle_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Height = VB6.TwipsToPixelsY(3735)
        Me.Width = VB6.TwipsToPixelsX(7620)

        Me.Icon = frmMain.DefInstance.Icon

        lblVersion.Text = "Student/Demo Edition. Version 5.0"

        LblLegal.Text = "MProbe" & Chr(169) & "   Jane Doe, Exampletown"

        ' Vertical placement, worked in twips, puts the form's centre 40% of the way down the main
        ' form: with main Top 0 and Height 10000, Top = 0 + 4000 - 3735/2 = 2132.5.
        Me.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(frmMain.DefInstance.Top) + ((VB6.PixelsToTwipsY(frmMain.DefInstance.Height) * 0.4) - (VB6.PixelsToTwipsY(Me.Height) / 2)))
        ' Horizontal placement centres the form on the main form using the same half-width
        ' subtraction.
        Me.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(frmMain.DefInstance.Left) + ((VB6.PixelsToTwipsX(frmMain.DefInstance.Width) / 2) - (VB6.PixelsToTwipsX(Me.Width) / 2)))

        Me.Visible = True

    End Sub
End Class
