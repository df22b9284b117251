' A dialog for editing the two sampling settings, the number of line segments and the number of
' interior points per line, which live in the shared variables NumLineSeg and NumPtsPerLine. The
' form opens as an MDI child of frmMain and fills its text boxes from those variables on load.
' Each box is checked for numeric input and range when it loses focus. Only OK copies the text
' back into the variables, while Reset restores defaults and Trace writes the stored values, not
' unapplied edits, to the trace output.
Option Strict Off
Option Explicit On
Friend Class frmSample
Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The lazily created default instance handed out by DefInstance.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmSample
    ''' <summary>
    ''' True only while DefInstance is constructing a new form, so that the constructor stores
    ''' itself as the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        ' A new form becomes the default instance either when DefInstance is creating it or when
        ' this form type declares the assembly's entry point; any other new form leaves the
        ' default untouched.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType Is Me.GetType() Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
        ' Every new instance is made a child of the main window, and showing frmMain makes sure
        ' the parent is visible.
        Me.MdiParent = frmMain.DefInstance
        frmMain.DefInstance.Show()
    End Sub

    Public Shared Property DefInstance() As frmSample
        Get
            ' A closed form is disposed, so asking again after closing builds a fresh form rather
            ' than returning the dead one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSample()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmSample)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub boNumLineSegs_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles boNumLineSegs.KeyPress
        Dim KeyOut As Short
        Dim Key As Short = Asc(eventArgs.KeyChar)

        KeyOut = Key
        ' If the call leaves KeyOut at 0, the keystroke is marked handled and never reaches the
        ' box.
        modGlobal.SetEnterToTab(KeyOut)
        If KeyOut = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub boNumLineSegs_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles boNumLineSegs.Leave
        Dim RetVal As Integer

        RetVal = modGlobal.CheckIfNumeric(Me.boNumLineSegs, NumLineSeg)

        ' Range checks run only when CheckIfNumeric returns nonzero and CheckLongInputOverflow
        ' does not return 1.
        Select Case RetVal
            Case 0
            Case Else
                RetVal = modGlobal.CheckLongInputOverflow(Me.boNumLineSegs, NumLineSeg)

                Select Case RetVal
                    Case 1 'overflow
                    Case Else
                        ' Option Strict Off lets the box text convert straight into the Integer.
                        RetVal = Me.boNumLineSegs.Text
                        ' A negative entry puts the stored NumLineSeg back into the box.
                        If (RetVal < 0) Then 'negative values
                            MsgBox("Only positive numbers", MsgBoxStyle.OkOnly, "MProbe")
                            Me.boNumLineSegs.Text = NumLineSeg
                        End If
                        ' Out-of-range values only warn and stay in the box: 20000 triggers the
                        ' large warning, 3 the small one, and 4 through 10000 pass silently.
                        If RetVal > 10000 Then 'bignumber
                            MsgBox("Warning: Number of line segments is extremely large!!", MsgBoxStyle.Exclamation, "MProbe")
                        ElseIf RetVal <= 3 Then
                            MsgBox("Warning: Number of line segments is extremely small!!", MsgBoxStyle.Exclamation, "MProbe")
                        End If
                        'OK
                End Select
        End Select
    End Sub
    Private Sub boNumPtsPerLine_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles boNumPtsPerLine.KeyPress
        Dim KeyOut As Short
        Dim Key As Short = Asc(eventArgs.KeyChar)

        KeyOut = Key
        modGlobal.SetEnterToTab(KeyOut)
        If KeyOut = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub boNumPtsPerLine_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles boNumPtsPerLine.Leave
        Dim RetVal As Integer

        RetVal = modGlobal.CheckIfNumeric(Me.boNumPtsPerLine, NumPtsPerLine)

        Select Case RetVal
            Case 0
            Case Else
                RetVal = modGlobal.CheckLongInputOverflow(Me.boNumPtsPerLine, NumPtsPerLine)

                Select Case RetVal
                    Case 1 'overflow
                    Case Else
                        RetVal = Me.boNumPtsPerLine.Text
                        If (RetVal < 0) Then 'negative values
                            MsgBox("Only positive numbers", MsgBoxStyle.OkOnly, "MProbe")
                            Me.boNumPtsPerLine.Text = NumPtsPerLine
                        End If
                        ' Here the limits are tighter: 51 or more warns as large, 1 or less as
                        ' small, and 2 through 50 pass silently.
                        If RetVal > 50 Then 'bignumber
                            MsgBox("Warning: Number of points per segments is extremely large!!", MsgBoxStyle.Exclamation, "MProbe")
                        ElseIf RetVal <= 1 Then
                            MsgBox("Warning: Number of points per segments is extremely small!", MsgBoxStyle.Exclamation, "MProbe")
                        End If
                        'OK
                End Select
        End Select
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHelp.Click
        Dim HelpFile As String = "html/mpro5s2t.htm"
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, HelpFile)
    End Sub
    Private Sub frmSample_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Dim HelpFile As String = "html/mpro5s2t.htm"
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, HelpFile)
    End Sub
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click

        ' SampleSetToDefault resets the shared variables, and the boxes are then refilled from
        ' them so the screen matches.
        SampleSetToDefault()

        Me.boNumLineSegs.Text = NumLineSeg
        Me.boNumPtsPerLine.Text = NumPtsPerLine

    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        ' Only here do the edits reach the shared variables, so Cancel or closing the window
        ' discards them.
        NumLineSeg = CInt(Me.boNumLineSegs.Text)

        NumPtsPerLine = CInt(Me.boNumPtsPerLine.Text)

        Me.Close()

    End Sub

    Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click
        Dim TextString As String

        ' Nothing is written unless the pre-trace checks pass.
        If Not PreTraceChecksOK() Then Exit Sub

        TextString = "Settings for Sampling"
        TraceString(TextString)
        TextString = "====================="
        TraceString(TextString)

        ' The stored variables are traced, so text typed but not yet confirmed with OK does not
        ' appear.
        TextString = "  " & NumLineSeg & " line segments"
        TraceString(TextString)

        TextString = "  " & NumPtsPerLine & " interior points per line"
        TraceString(TextString)
    End Sub
    Private Sub frmSample_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Undoing maximization keeps the dialog at its normal size when it is activated.
        If WindowState = System.Windows.Forms.FormWindowState.Maximized Then WindowState = System.Windows.Forms.FormWindowState.Normal
        ' Selecting all the text means the first keystroke replaces the current number of
        ' segments.
        Me.boNumLineSegs.SelectionStart = 0
        Me.boNumLineSegs.SelectionLength = Len(Me.boNumLineSegs.Text)
        Me.boNumLineSegs.Focus()
    End Sub
    Private Sub frmSample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.DefInstance.Icon

        ' The boxes always open showing the stored values, not whatever was typed before an
        ' earlier Cancel.
        Me.boNumLineSegs.Text = NumLineSeg
        Me.boNumPtsPerLine.Text = NumPtsPerLine

    End Sub
End Class
