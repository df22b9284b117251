' Shows the variable values at one chosen error point along a profile segment. Each value is
' interpolated between PointA and PointB, and the point numbers come from frmProfile. The grid can
' also be written to the trace file. The constructor builds the grid's table. Load then reads the
' segment fraction and fills the point list before the first FillGrid, which reruns whenever the
' selected point changes.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmProfileError
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds one row per variable. Its columns are set up by initDataGrid in the order i.d., name,
    ''' value, which is the order FillGrid fills iData.
    ''' </summary>
    Private errTable As DataTable
    ''' <summary>
    ''' Holds the point number taken from the selected list entry's item data, not the list index.
    ''' </summary>
    Private CurPt As Integer
    Private CurVar As Integer
    ''' <summary>
    ''' Holds the segment step read from frmProfile on Load. FillGrid and cmdTrace_Click use it to
    ''' place point CurPt between PointA and PointB.
    ''' </summary>
    Private MySegFraction As Double

    ''' <summary>
    ''' Rebuilds the grid from the current function's variables, taking them from Con when
    ''' CurFuncType is 1 and from Obj otherwise.
    ''' </summary>
    Private Sub FillGrid()
        Dim i, varNum As Integer
        Dim iData() As Object
        Dim PtVal As Double
        Dim lastVar As Integer
        ' One array serves every row, because each Rows.Add builds a new row from the array's
        ' current values.
        iData = New Object(errTable.Columns.Count - 1) {}
        errTable.Rows.Clear()
        CurPt = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cbPtNum, cbPtNum.SelectedIndex)
        If CurFuncType = 1 Then
            lastVar = Con(CurFuncNum).NumVars - 1
        Else
            lastVar = Obj(CurFuncNum).NumVars - 1
        End If

        ' The table is filled while unbound and bound again after the loop.
        fgrdProfileErrors.DataSource = Nothing
        errTable.Rows.Clear()
        If CurFuncType = 1 Then
            For i = 0 To lastVar
                varNum = Con(CurFuncNum).VarNum(i)
                ' Interpolates by position i in the function's variable list. For example, A=1,
                ' B=3, CurPt=2 and fraction 0.25 give 1 + 2*0.25*(3-1) = 2.
                PtVal = PointA(i) + CurPt * MySegFraction * (PointB(i) - PointA(i))

                iData(0) = varNum
                iData(1) = Varb(varNum).name
                ' The value is shown in scientific notation with up to six decimals.
                iData(2) = VB6.Format(PtVal, "#.######E+00")

                errTable.Rows.Add(iData)
            Next i
        Else
            For i = 0 To lastVar
                varNum = Obj(CurFuncNum).VarNum(i)
                PtVal = PointA(i) + CurPt * MySegFraction * (PointB(i) - PointA(i))
                iData(0) = varNum
                iData(1) = Varb(varNum).name
                iData(2) = VB6.Format(PtVal, "#.######E+00")

                errTable.Rows.Add(iData)
            Next i
        End If

        fgrdProfileErrors.DataSource = errTable
    End Sub

    Private Sub cbPtNum_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbPtNum.SelectedIndexChanged
        ' Each change of point rebuilds the grid for that point.
        CurPt = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cbPtNum, cbPtNum.SelectedIndex)
        FillGrid()
    End Sub

    '-------------------------------------------------------------------------------
    'allow [Enter] key to send focus to the next control in the tab order

    Private Sub cbPtNum_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cbPtNum.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call SetEnterToTab(KeyAscii)
        ' A KeyAscii of zero after SetEnterToTab marks the key as consumed, so the combo box does
        ' not also handle it.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub cbPtNum_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbPtNum.Leave
        ' Leaving with nothing selected falls back to the first entry, so the selection is never
        ' left at -1.
        If cbPtNum.SelectedIndex < 0 Then cbPtNum.SelectedIndex = 0
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace _
            , "html/mpro8lrm.htm")
    End Sub

    Private Sub frmProfileError_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace _
            , "html/mpro8lrm.htm")
    End Sub

    ''' <summary>
    ''' Writes the same variable rows as the grid to the trace file under a heading that names the
    ''' point and the function.
    ''' </summary>
    Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click
        Dim i, varNum As Integer
        Dim PtVal As Double
        Dim myFuncName As String

        ' Nothing is written unless PreTraceChecksOK passes.
        If Not PreTraceChecksOK() Then Exit Sub
        If CurFuncType = 1 Then
            myFuncName = "constraint: " & Con(CurFuncNum).name
        Else
            myFuncName = "objective: " & Obj(CurFuncNum).name
        End If

        TraceString(" ")
        TraceString("Profile error point (number " & CurPt & " for " & myFuncName & ")")
        TraceString("===================")
        TraceString(" ")
        TraceString("variable i.d. | variable name | variable value")

        If CurFuncType = 1 Then
            For i = 0 To Con(CurFuncNum).NumVars - 1
                varNum = Con(CurFuncNum).VarNum(i)
                PtVal = PointA(i) + CurPt * MySegFraction * (PointB(i) - PointA(i))
                ' Each line holds id, name and value separated by commas, with the value formatted
                ' as in the grid.
                PrintLine(TraceFileNum, (("  " & VB6.Format(varNum, "general number")) + ", " + Varb(varNum).name) + ", " + VB6.Format(PtVal, "#.######E+00"))
            Next i
        Else
            For i = 0 To Obj(CurFuncNum).NumVars - 1
                varNum = Obj(CurFuncNum).VarNum(i)
                PtVal = PointA(i) + CurPt * MySegFraction * (PointB(i) - PointA(i))
                PrintLine(TraceFileNum, (("  " & VB6.Format(varNum, "general number")) + ", " + Varb(varNum).name) + ", " + VB6.Format(PtVal, "#.######E+00"))
            Next i
        End If

    End Sub

    Private Sub frmProfileError_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' The form is never left maximized; activation puts it back to normal size.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If
    End Sub

    Private Sub frmProfileError_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.DefInstance.Icon

        ' The fraction and the point list must be in place before FillGrid, which reads both.
        MySegFraction = frmProfile.DefInstance.GetSegFraction()

        frmProfile.DefInstance.CopyErrorPts(cbPtNum)
        cbPtNum.SelectedIndex = 0
        FillGrid()
        ' The size is given in twips and converted to pixels.
        Me.Width = VB6.TwipsToPixelsX(5300)
        Me.Height = VB6.TwipsToPixelsY(3700)
    End Sub

    ''' <summary>
    ''' Defines three columns. Only the value column is highlighted.
    ''' </summary>
    Private Sub initDataGrid()

        Dim gridData(2) As DataGridRecord
        gridData(0).name = "i.d."
        gridData(0).colWidth = 500
        gridData(0).HiLite = False
        gridData(1).name = "name"
        gridData(1).colWidth = 800
        gridData(1).HiLite = False
        gridData(2).name = "value"
        gridData(2).colWidth = 800
        gridData(2).HiLite = True

        errTable = New DataTable("profErrPoint")
        ' Runs from the constructor, so errTable exists before Load calls FillGrid.
        SetupDataGrid(errTable, fgrdProfileErrors, gridData)
    End Sub

    Public Sub New()
        MyBase.New()
        ' The first instance becomes the default one either when DefInstance is creating it or
        ' when this form is the program's entry type. Any error from the entry-point check is
        ' ignored.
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

        initDataGrid()

        ' The form opens as an MDI child of the main form.
        Me.MdiParent = MProbe.frmMain.DefInstance
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmProfileError
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates the shared instance on first use and again after it has been disposed. The flag
    ''' tells the constructor to register itself as that instance.
    ''' </summary>
    Public Shared Property DefInstance() As frmProfileError
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmProfileError()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmProfileError)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

End Class
