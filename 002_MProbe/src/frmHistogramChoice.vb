' Offers four buttons, each asking modFuncAnalyse to show one kind of histogram (function value,
' line length, shape or slope), then raising this form back to the front. It takes the main form's
' icon on load and runs modFuncAnalyse's cleanup when closed. The shared DefInstance property
' creates the form lazily and reuses it.
Option Strict Off
Option Explicit On
Friend Class frmHistogramChoice
    Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmHistogramChoice
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmHistogramChoice
        Get
            ' A disposed instance counts as absent, so reopening after a close builds a fresh form
            ' rather than returning a dead one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is true only while the constructor runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmHistogramChoice()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmHistogramChoice)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub cmdFunctionValue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFunctionValue.Click
        modFuncAnalyse.ShowfuncvalHistogram()
        ' Runs after the histogram call, so this form ends up above anything that call displayed.
        DefInstance.BringToFront()
    End Sub

    Private Sub cmdLineLength_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLineLength.Click
        modFuncAnalyse.ShowLineHistogram()
        DefInstance.BringToFront()
    End Sub

    Private Sub cmdShape_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShape.Click
        modFuncAnalyse.ShowShapeHistogram()
        DefInstance.BringToFront()
    End Sub

    Private Sub cmdSlope_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSlope.Click
        modFuncAnalyse.ShowSlopeHistogram()
        DefInstance.BringToFront()
    End Sub

    Private Sub frmHistogramChoice_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.DefInstance.Icon
    End Sub

    Private Sub frmHistogramChoice_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        ' Runs on every close, whichever histograms were shown.
        modFuncAnalyse.FuncanalCleanup()

    End Sub

End Class
