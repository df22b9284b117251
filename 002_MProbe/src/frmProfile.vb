' Profiles one objective or constraint along the straight segment from Point A to Point B, in the
' space of that function's own variables. It plots the function at evenly spaced points and lists
' the endpoints, temporary bounds and extreme points in a grid. fillGrid builds the MyVariable map
' and seeds A at the lower and B at the upper temporary bounds. cmdPlotReplot then chooses each
' endpoint's source from the option buttons through SetEndPoint, setting A before B because the
' gradient options for B start from the new A. It evaluates every point and pushes the results to
' the chart, the grid (UpDateCol) and the labels. PointA, PointB, profTable, PtsPerLine and
' SegFraction are shared by all of these steps, and Activated rebuilds everything when the current
' function or its temporary bounds have changed.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmProfile
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Backs the Profile Points Grid with one row per function variable, in MyVariable order.
    ''' Columns 2 and 5 hold the temporary bounds captured at fill time, 3 and 4 hold Point A and
    ''' Point B, and 6 and 7 hold the points of minimum and maximum profiled value.
    ''' </summary>
    Dim profTable As DataTable

	''' <summary>
	''' Records the function the grid was last filled for; Activated compares these with CurFuncNum
	''' and CurFuncType to decide whether to refill. Load sets both to -1 so the first check always
	''' differs.
	''' </summary>
	Private OldFuncNum As Integer
	Private OldFuncType As Short

	''' <summary>
	''' The number of plotted intervals is checked against these limits when the user returns to the
	''' first tab; myReset applies the default.
	''' </summary>
	Const c_MinPtsPerLine As Short = 20
    Const DefaultPtsPerLine As Short = 100
	Const c_MaxPtsPerLine As Short = 1000
	Dim PtsPerLine As Integer
	Dim ShowError As Short

	''' <summary>
	''' Sized to PtsPerLine+1 during a plot, then trimmed to exactly NumMathErrors entries. Each
	''' entry is the ordinal (0..PtsPerLine) of a point whose evaluation failed.
	''' </summary>
	Dim ErrorList() As Integer ' list of errored points in the profile
	''' <summary>
	''' Set to 1/PtsPerLine by the last plot, so point k of the segment is A + k*SegFraction*(B−A);
	''' with 100 points, point 25 lies a quarter of the way from A to B.
	''' </summary>
	Dim SegFraction As Double
	Dim NumMathErrors As Integer
    ''' <summary>
    ''' MyVariable(i) is the problem-wide index of the function's i-th variable, so PointA(i),
    ''' PointB(i) and grid row i all refer to Varb(MyVariable(i)); LastVar is the upper index of
    ''' these arrays.
    ''' </summary>
    Dim MyVariable() As Integer ' this maps function variables to problem variables
	Dim LastVar As Integer
	Public SelectedVariable As Integer

	''' <summary>
	''' Extremes over the non-error points of the last plot. The Pt fields hold ordinals along the
	''' segment and stay -1 when no point qualified.
	''' </summary>
	Dim MaxFuncVal As Double
	Dim MinFuncVal As Double
	Dim MaxFuncValPt As Integer
    Dim MinFuncValPt As Integer

    ''' <summary>
    ''' Follows the default-instance pattern: the form becomes the shared default when DefInstance
    ''' is building it, or when it is the application's entry form and no default exists yet.
    ''' </summary>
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
        'This form is an MDI child.
        Me.MdiParent = frmMain.DefInstance
        ' The read-point buttons have no Handles clause, so their handlers are attached here;
        ' without these lines clicking them would do nothing.
        AddHandler cmdReadPointA.Click, AddressOf cmdReadPointA_Click
        AddHandler cmdReadPointB.Click, AddressOf cmdReadPointB_Click
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmProfile
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates a fresh form whenever none exists or the previous one was disposed. The flag tells
    ''' New to register that instance as the default.
    ''' </summary>
    Public Shared Property DefInstance() As frmProfile
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmProfile()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmProfile)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Runs after a plot has trimmed ErrorList, so the loop adds one item per error; each item's
    ''' text and item data are the ordinal of the errored point.
    ''' </summary>
    Public Sub CopyErrorPts(ByRef PtNumbox As System.Windows.Forms.ComboBox)
        Dim i As Integer

        For i = 0 To UBound(ErrorList)
            PtNumbox.Items.Add(New VB6.ListBoxItem(CStr(ErrorList(i)), ErrorList(i)))
        Next i
    End Sub

    Public Function GetSegFraction() As Double
        GetSegFraction = SegFraction

    End Function

    Private Sub ResetProfilePlot()
        ' ----------------------------------------------
        ' reset profile plotter
        ' so that num pts may change
        ' ----------------------------------------------

        Dim l_ChartValues(,) As Object 'values of points to be plotted
        Dim i As Integer
        Dim l_axis As MSChart20Lib.Axis

        ' Holds PtsPerLine+1 rows because both endpoints are plotted; with 100 points the rows run
        ' from 0 to 100, each labelled with its ordinal and given the value 0.
        ReDim l_ChartValues(PtsPerLine, 1)
        For i = 0 To PtsPerLine
            l_ChartValues(i, 0) = Str(i)
            l_ChartValues(i, 1) = 0.0#
        Next i
        With grphProfile
            .ChartData = l_ChartValues

            l_axis = .Plot.Axis(MSChart20Lib.VtChAxisId.VtChAxisIdX)
            With l_axis.CategoryScale
                .Auto = False
                ' With 100 points this places a tick and a label every 10 categories. With Option
                ' Strict Off, a non-integer quotient is rounded when stored.
                .DivisionsPerTick = PtsPerLine / 10
                .DivisionsPerLabel = PtsPerLine / 10
                .LabelTick = True
            End With
            l_axis = Nothing
            .Font = VB6.FontChangeName(.Font, "Arial")
            .Stacking = True
            .CtlRefresh()
        End With
        ' The slider chooses an ordinal along the segment for the sequential-from-slider option;
        ' txtNextPointA carries that ordinal into SetEndPoint.
        With sldSelectPointNumber
            .Minimum = 0
            .Maximum = PtsPerLine
            .TickFrequency = PtsPerLine / 20
            .Value = 0
        End With
        txtNextPointA.Text = "0"
    End Sub

    ''' <summary>
    ''' Restores defaults: 100 points, Point A from lower bounds and Point B from upper bounds.
    ''' cmdPlotReplot enables the sequential options again once a plot has produced the ordinals
    ''' they need.
    ''' </summary>
    Private Sub myReset()

        PtsPerLine = DefaultPtsPerLine
        txtNumPlotPts.Text = CStr(PtsPerLine)
        optAStaticVLB.Checked = True
        optASeqMinPt.Enabled = False 'temp. disabling Sequential options: they aren't working properly
        optASeqMaxPt.Enabled = False
        optASeqSlider.Enabled = False
        optBVUB.Checked = True

        lblMinValue.Text = ""
        lblMaxValue.Text = ""
    End Sub
    ''' <summary>
    ''' Builds the new endpoint in AVal from the chosen source, then copies it into PointA or PointB
    ''' and refreshes grid column 3 or 4. For an unknown method, a message is shown and nothing
    ''' changes.
    ''' </summary>
    Private Sub SetEndPoint(ByRef WhichPoint As Short, ByRef WhichMethod As Short) ' WhichPoint 1 == A, 2 == B; WhichMethod==DataSource
        Dim LoopVar As Integer
        Dim AVal(LastVar) As Double
        Dim GradVal() As Double
        Dim FullGradVal() As Double
        Dim GradSum, GradVar As Double
        Dim EvalResult As Integer
        Dim LinFrac As Double
        Dim VarIndex As Integer

        Select Case WhichMethod
            Case 1 ' (DataSource.Td.VariableWhereLB)
                For LoopVar = 0 To LastVar
                    AVal(LoopVar) = Varb(MyVariable(LoopVar)).CurBound.lwr
                Next LoopVar

            ' For bounds [2, 6] the variable is placed at 4.
            Case 2 ' (DataSource.Td.VariableWhereMidBound)
                For LoopVar = 0 To LastVar
                    AVal(LoopVar) = (Varb(MyVariable(LoopVar)).CurBound.lwr + Varb(MyVariable(LoopVar)).CurBound.upr) / 2
                Next LoopVar

            Case 3 ' (DataSource.Td.VariableWhereUB)
                For LoopVar = 0 To LastVar
                    AVal(LoopVar) = Varb(MyVariable(LoopVar)).CurBound.upr
                Next LoopVar

            ' Takes the values already in grid columns 3 and 4, written by UpDateCol or edited by
            ' the user, so the second Select does not copy them back.
            Case 4 ' (DataSource.Td.Manual)
                If WhichPoint = 1 Then
                    For LoopVar = 0 To LastVar
                        AVal(LoopVar) = profTable.Rows(LoopVar)(3)
                    Next LoopVar

                Else
                    For LoopVar = 0 To LastVar
                        AVal(LoopVar) = profTable.Rows(LoopVar)(4)
                    Next LoopVar
                End If

            Case 5 'From viewing window (radio buttons not used)
                System.Windows.Forms.Application.DoEvents()

            ' Rnd returns a value in [0, 1), so each coordinate falls between its lower and upper
            ' temporary bounds.
            Case 6 ' (DataSource.Td.Random)
                For LoopVar = 0 To LastVar
                    AVal(LoopVar) = Varb(MyVariable(LoopVar)).CurBound.lwr + Rnd() * (Varb(MyVariable(LoopVar)).CurBound.upr - Varb(MyVariable(LoopVar)).CurBound.lwr)
                Next LoopVar

            ' Works from the current PointA, which cmdPlotReplot has just set. GradVal is a
            ' full-length problem vector with only this function's variables filled in through
            ' MyVariable.
            Case 7, 8 ' (DataSource.Td.AlongGradient) [forward is 7, backwards is 8]
                ReDim GradVal(stats.n_var - 1)
                ReDim FullGradVal(stats.n_var - 1)
                ReDim GradVal(stats.n_var - 1)
                For LoopVar = 0 To LastVar
                    GradVal(MyVariable(LoopVar)) = PointA(LoopVar)
                Next LoopVar
                ' Evaluate gradient
                EvalResult = 1
                EvalResult = MPrGradVal(FullGradVal, CurFuncType, CurFuncNum, GradVal)
                Erase GradVal
                ' A negative EvalResult means the gradient was evaluated; zero or above aborts and
                ' leaves Point B unchanged.
                If EvalResult >= 0 Then
                    MsgBox("Error in evaluating gradient: aborting.", 48, "MProbe")
                    Exit Sub

                Else
                    If WhichMethod = 8 Then ' reverse gradient direction
                        For LoopVar = 0 To stats.n_var - 1
                            FullGradVal(LoopVar) = -FullGradVal(LoopVar)
                        Next LoopVar
                    End If

                    ' find smallest ratio of Delta xi / grad xi
                    ' if all the gradients are < c_FxTol, return APoint

                    GradSum = 1.0E+10
                    ' Finds the step t at which A + t*grad first reaches a bound. For example,
                    ' with x=1, upper bound 5 and gradient 2 the step is 2; with y=0, lower bound
                    ' −1 and gradient −4 it is 0.25. The minimum is 0.25, so B is x=1.5, y=−1.
                    For LoopVar = 0 To LastVar
                        VarIndex = MyVariable(LoopVar)
                        GradVar = FullGradVal(VarIndex)
                        ' Components below LinTolerance cannot bind the step, so they get the 1e10
                        ' sentinel.
                        If Math.Abs(GradVar) < LinTolerance Then
                            LinFrac = 1.0E+10
                        ElseIf GradVar > 0 Then
                            LinFrac = (Varb(VarIndex).CurBound.upr - PointA(LoopVar)) / GradVar
                        ElseIf GradVar < 0 Then
                            LinFrac = (Varb(VarIndex).CurBound.lwr - PointA(LoopVar)) / GradVar
                        End If
                        If LinFrac < GradSum Then GradSum = LinFrac
                    Next LoopVar

                    ' If every component was below tolerance the minimum stays at the sentinel; B
                    ' is then copied from A, and the plot later stops because the points are
                    ' identical.
                    If GradSum < 1.0E+10 Then
                        For LoopVar = 0 To LastVar
                            VarIndex = MyVariable(LoopVar)
                            AVal(LoopVar) = PointA(LoopVar) + GradSum * FullGradVal(VarIndex)
                        Next LoopVar
                    Else
                        MsgBox("Gradient is approximately zero: Point A equals Point B.", 48, "MProbe")
                        For LoopVar = 0 To LastVar
                            AVal(LoopVar) = PointA(LoopVar)
                        Next LoopVar
                    End If
                End If

            ' Moves Point A to the previous plot's minimum point, using the old A and B. For
            ' example, with A=0, B=10, 100 points and minimum at ordinal 30, the new A is 3.
            Case 9 'Sequentially from Min Funv
                For LoopVar = 0 To LastVar
                    AVal(LoopVar) = PointA(LoopVar) + MinFuncValPt * SegFraction * (PointB(LoopVar) - PointA(LoopVar))
                Next LoopVar

            Case 10 'Sequentially from Max Funv
                For LoopVar = 0 To LastVar
                    AVal(LoopVar) = PointA(LoopVar) + MaxFuncValPt * SegFraction * (PointB(LoopVar) - PointA(LoopVar))
                Next LoopVar

            Case 11 'Sequentially from slider
                For LoopVar = 0 To LastVar
                    ' The slider ordinal is kept as text and converted implicitly here because
                    ' Option Strict is off.
                    AVal(LoopVar) = PointA(LoopVar) + txtNextPointA.Text * SegFraction * (PointB(LoopVar) - PointA(LoopVar))
                Next LoopVar


            Case Else
                MsgBox("Error in endpoint data source", 48, "MProbe")
                Exit Sub
        End Select
        Select Case WhichMethod
            Case 1, 2, 3, 5, 6, 7, 8, 9, 10, 11
                If WhichPoint = 1 Then
                    For LoopVar = 0 To LastVar
                        PointA(LoopVar) = AVal(LoopVar)
                    Next LoopVar
                    UpDateCol(3)
                Else
                    For LoopVar = 0 To LastVar
                        PointB(LoopVar) = AVal(LoopVar)
                    Next LoopVar
                    UpDateCol(4)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Opens the error list only when the last plot recorded errors and a function is selected.
    ''' </summary>
    Private Sub cmdErrors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdErrors.Click

        If NumMathErrors <= 0 Then
            MsgBox("No errors recorded.", vbExclamation, "MProbe")
            Exit Sub
        End If
        If CurFuncNum < 0 Then
            MsgBox("No function is currently selected!", vbOKOnly, "MProbe")
            Exit Sub
        End If
        frmProfileError.DefInstance.Show()


    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click

        Me.Close()

    End Sub

    Private Sub cmdGetPointAFromPtsWS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetPointAFromPtsWS.Click
        setPointAFromPtsWS()

    End Sub

    Private Sub cmdGetPointBFromPtsWS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetPointBFromPtsWS.Click
        setPointBFromPtsWS()


    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro6zw2.htm")

    End Sub

    Private Sub frmProfile_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro6zw2.htm")
    End Sub
    ''' <summary>
    ''' Sets both endpoints and evaluates the function at PtsPerLine+1 evenly spaced points. It then
    ''' updates the chart, the error list, the line length, the min/max grid columns and the labels.
    ''' </summary>
    Private Sub cmdPlotReplot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPlotReplot.Click

        Dim OneTime As Boolean
        Dim AVal As Double
        Dim FuncVal As Double
        Dim ChartValues(,) As Object ' values of points to be plotted
        Dim i As Integer
        Dim ColumnSum As Short
        Dim FuncOrd As Integer
        Dim LineLength As Double
        Dim Dvec() As Double
        Dim EvalResult As Integer
        Dim EndPtAnalysis As Short

        ' A checked option converts to −1, so the weighted sum is minus the code of the one
        ' checked option; for example, the midpoint option gives −2, which Abs turns into 2. If no
        ' option is checked the result is 0, which SetEndPoint rejects.
        EndPtAnalysis = Math.Abs(1 * optAStaticVLB.Checked + 2 * optAStaticVMP.Checked + 3 * optAStaticVUB.Checked + 4 * optAStaticMan.Checked + 6 * optAStaticRandom.Checked + 9 * optASeqMinPt.Checked + 10 * optASeqMaxPt.Checked + 11 * optASeqSlider.Checked)

        SetEndPoint(1, EndPtAnalysis) ' Set Point A; 1 = PointA, 2 = PointB

        ' Point B is set after Point A so that the gradient options (7 and 8) measure from the new
        ' Point A.
        EndPtAnalysis = Math.Abs(1 * optBVLB.Checked + 2 * optBVMid.Checked + 3 * optBVUB.Checked + 4 * optBManual.Checked + 6 * optBRandom.Checked + 7 * optBGradDir.Checked + 8 * optBRevGradDir.Checked)

        SetEndPoint(2, EndPtAnalysis) ' Set Point B; 1 = PointA, 2 = PointB

        OneTime = False
        ' The plot goes ahead only if some coordinate differs; equal endpoints would give a
        ' segment of zero length.
        For i = 0 To LastVar
            If pointA(i) <> pointB(i) Then
                OneTime = True
                Exit For
            End If
        Next
        If Not OneTime Then
            MsgBox("Profile aborted. Points A and B are identical.", vbExclamation, "MProbe")
            Exit Sub
        End If

        'Clear old plot and start a new plot.
        ResetProfilePlot()

        'Remove errorlist form
        frmProfileError.DefInstance.Close()

        ' With PtsPerLine 100, SegFraction is 0.01 and ordinal 100 lands exactly on B.
        SegFraction = 1 / PtsPerLine
        LineLength = 0.0#
        NumMathErrors = 0
        MinFuncVal = 1.0E+10
        MaxFuncVal = -1.0E+10
        MinFuncValPt = -1
        MaxFuncValPt = -1


        ' ReDim zero-fills Dvec, and only the function's own variables are written each step, so
        ' every other problem variable is evaluated at 0.
        ReDim Dvec(stats.n_var - 1)

        ReDim ErrorList(PtsPerLine)

        'Plot info
        ReDim ChartValues(PtsPerLine, 1)
        For FuncOrd = 0 To PtsPerLine
            For i = 0 To LastVar
                Dvec(MyVariable(i)) = PointA(i) + FuncOrd * SegFraction * (PointB(i) - PointA(i))
            Next i
            EvalResult = 1
            EvalResult = MPrFuncVal(FuncVal, CurFuncType, CurFuncNum, Dvec)
            ' A failed evaluation or a value above 1e10 in magnitude is recorded in ErrorList,
            ' plotted as 0 and kept out of the min/max tracking.
            If EvalResult >= 0 Or Math.Abs(FuncVal) > 1.0E+10 Then
                ErrorList(NumMathErrors) = FuncOrd
                NumMathErrors = NumMathErrors + 1
                ' NumMathErrors is incremented BEFORE the next function evaluation
                ' otherwise the index of errored points listed in the next check box is wrong
                ChartValues(FuncOrd, 0) = Str(FuncOrd)
                ChartValues(FuncOrd, 1) = 0.0#

            Else
                ChartValues(FuncOrd, 0) = Str(FuncOrd)
                ChartValues(FuncOrd, 1) = FuncVal
                If FuncVal > MaxFuncVal Then
                    MaxFuncVal = FuncVal
                    MaxFuncValPt = FuncOrd
                End If
                If FuncVal < MinFuncVal Then
                    MinFuncVal = FuncVal
                    MinFuncValPt = FuncOrd
                End If
            End If
        Next FuncOrd
        With grphProfile
            .ChartData = ChartValues
            .Stacking = True
            .CtlRefresh()

        End With

        ' Adds up the squared coordinate differences for the Euclidean length of A→B. A difference
        ' above 1e10, or a sum that would pass about 1e307, marks ColumnSum, and the label then
        ' shows Overflow instead of a number.
        For i = 0 To LastVar
            AVal = Math.Abs(pointA(i) - pointB(i))
            If AVal > 1.0E+10 Then ColumnSum = 1
            If ColumnSum = 0 And Math.Abs(LineLength) < (1.0E+307 - AVal * AVal) Then
                LineLength = LineLength + AVal * AVal
            Else
                ColumnSum = 1
            End If
        Next i
        LineLength = Math.Sqrt(LineLength)
        If ColumnSum = 0 Then
            lblLineLength.Text = VB6.Format(LineLength, "#.#####E+00")
        Else
            lblLineLength.Text = "Overflow"
        End If
        lblNumErrors.Text = CStr(NumMathErrors)
        Erase Dvec
        ' Trims ErrorList to the errors actually found; with no errors the array becomes empty, so
        ' CopyErrorPts adds nothing.
        ReDim Preserve ErrorList(NumMathErrors - 1)

        If NumMathErrors > 0 Then frmProfileError.DefInstance.Show()

        'enable radio buttons sequential A options
        optASeqMinPt.Enabled = True
        optASeqMaxPt.Enabled = True
        optASeqSlider.Enabled = True
        'Update Profile Points Grid
        UpDateCol(6)

        lblMinValue.Text = "Min function value profiled: " & VB6.Format(MinFuncVal, "#.######E+00")
        lblMaxValue.Text = "Max function value profiled: " & VB6.Format(MaxFuncVal, "#.######E+00")

    End Sub

    ''' <summary>
    ''' Writes a heading and the min/max values to the trace file, followed by the whole Profile
    ''' Points Grid.
    ''' </summary>
    Private Sub cmdPointsTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPointsTrace.Click
        Dim myStr As String

        If Not PreTraceChecksOK() Then Exit Sub
        myStr = ""
        TraceString(myStr)
        myStr = "Profile Points Grid"
        TraceString(myStr)
        myStr = "==================="
        TraceString(myStr)
        myStr = ""
        TraceString(myStr)


        myStr = "Minimum function value profiled" & CStr(MinFuncVal)
        TraceString(myStr)
        myStr = "Maximum function value profiled" & CStr(MaxFuncVal)
        TraceString(myStr)
        TraceDataGrid(fgrdProfilePoints, "Profile Points Grid")

    End Sub

    Private Sub cmdPtsHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPtsHelp.Click
        System.Windows.Forms.Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro6zw2.htm")
    End Sub

    ''' <summary>
    ''' Writes the function name, the A and B coordinates of each variable, and then each plotted
    ''' value with its point number to the trace file.
    ''' </summary>
    Private Sub cmdTrace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrace.Click

        Dim FuncName As String
        Dim iRow, NumPts As Integer
        Dim myText() As String
        Dim myStr As String

        With grphProfile
            If Not PreTraceChecksOK() Then Exit Sub
            If CurFuncType = 1 Then ' constraint
                FuncName = "constraint " & Con(CurFuncNum).name
            Else
                FuncName = "objective " & Obj(CurFuncNum).name
            End If
            myStr = " "
            TraceString(myStr)
            myStr = "Profile Plot"
            TraceString(myStr)
            myStr = "============"
            TraceString(myStr)
            myStr = FuncName
            TraceString(myStr)
            myStr = " "
            TraceString(myStr)
            myStr = "Variable, Point A, Point B"
            TraceString(myStr)
            myStr = "--------------------------"
            TraceString(myStr)

            For iRow = 0 To LastVar
                ReDim myText(4)
                myText(0) = Varb(MyVariable(iRow)).name
                myText(1) = ", "
                myText(2) = CStr(pointA(iRow))
                myText(3) = ", "
                myText(4) = CStr(pointB(iRow))
                myStr = String.Concat(myText)
                TraceString(myStr)
            Next
            myStr = " "
            TraceString(myStr)
            myStr = "Point number (from A to B), Function Value"
            TraceString(myStr)
            myStr = "-------------------------------------------"
            TraceString(myStr)
            ' Reads data column 1 of the chart row by row and prints row r as point r−1, so the
            ' first row is reported as point 0 (Point A).
            .Column = 1
            NumPts = .RowCount
            For iRow = 1 To NumPts 'skip point A; zero based in MS Chart
                .Row = iRow
                If .ColumnCount > 1 Then .Column = iRow 'this probably won't happen, but is put in just in case
                PrintLine(TraceFileNum, "  " & VB6.Format(iRow - 1, "general number") & ", " & VB6.Format(.Data, "#.######E+00"))
            Next iRow
        End With
    End Sub
    Private Sub fgrdProfilePoints_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrdProfilePoints.CurrentCellChanged
        Dim row As Integer
        row = fgrdProfilePoints.CurrentRowIndex
        ' Row 0 holds the first variable. With no current row the selection moves to row 0, and
        ' the label names that row's variable.
        If row < 0 Then
            fgrdProfilePoints.Select(0)
            row = 0
        End If
        lblSelectedVariable.Text = "Selected variable: " & Varb(MyVariable(row)).name

    End Sub
    ''' <summary>
    ''' Runs each time the form gains focus, so changes made in other windows are picked up.
    ''' </summary>
    Private Sub frmProfile_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        'if there is a new function, refill grid and clear function values
        Dim idx, count As Integer
        Dim tempNum As Integer
        Dim tempCellVal As Double

        If (CurFuncType <> OldFuncType) Or (CurFuncNum <> OldFuncNum) Then
            fillGrid()
            Exit Sub
        End If
        'if this function has already been entered in the profile window,
        'then compare old to new variable values.  if they differ, reset column
        'of function values and print warning
        count = 0
        ' Compares the current temporary bounds with those stored in columns 2 and 5 at fill time.
        ' Each variable can add up to two changes, for example three variables whose lower and
        ' upper bounds both moved give six.
        For idx = 0 To LastVar
            tempNum = MyVariable(idx)
            tempCellVal = profTable.Rows(idx)(2)
            If Math.Abs(Varb(tempNum).CurBound.lwr - tempCellVal) > LinTolerance Then
                count = count + 1
            End If
            tempCellVal = profTable.Rows(idx)(5)
            If Math.Abs(Varb(tempNum).CurBound.upr - tempCellVal) > LinTolerance Then
                count = count + 1
            End If
        Next
        If count > 0 Then
            MsgBox(CStr(count) & " temporary bounds have changed. Resetting the profile.", vbExclamation, "MProbe")
            fillGrid()
        End If

    End Sub


    ''' <summary>
    ''' initDataGrid must run before fillGrid because it creates profTable. The -1 values make the
    ''' later Activated check see a new function.
    ''' </summary>
    Private Sub frmProfile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' -----------------------------------
        ' initialize lots of stuff
        ' -----------------------------------
        frmProfile.DefInstance.Icon = frmMain.DefInstance.Icon
        initDataGrid()
        myReset()
        ResetProfilePlot()
        OldFuncType = -1
        OldFuncNum = -1
        lblLineLength.Text = CStr(0)
        lblNumErrors.Text = CStr(0)
        fillGrid()

    End Sub

    ''' <summary>
    ''' Rebuilds all per-function state: the variable map, the endpoints, the grid rows, the labels
    ''' and the plot. It also records which function it was built for.
    ''' </summary>
    Private Sub fillGrid()

        'this sub fills in the profile grid and is used when the profiler is first opened, as well
        '   as when a new function is entered.


        Dim Idx, Idx2 As Integer
        Dim valueForGrid() As Object


        ReDim valueForGrid(profTable.Columns.Count - 1)

        ' When the student size limit is exceeded, the flag is set and the main form shuts
        ' everything down, so nothing below runs.
        If StudentVersionMoreThanMaxVarbsPerFunc(CurFuncType, CurFuncNum) Then
            StudentSizeExit = True
            frmMain.DefInstance.KillAll()
            Exit Sub
        End If

        If CurFuncType = 1 Then ' constraint
            frmProfile.DefInstance.Text = ("Function Profile for Constraint: " & Con(CurFuncNum).name)
            lblFunctionProfiled.Text = "Constraint: " & Con(CurFuncNum).name
            lblFuncProfiledPts.Text = "Constraint: " & Con(CurFuncNum).name
        Else
            frmProfile.DefInstance.Text = ("Function Profile for Objective: " & Obj(CurFuncNum).name)
            lblFunctionProfiled.Text = "Objective: " & Obj(CurFuncNum).name
            lblFuncProfiledPts.Text = "Objective: " & Obj(CurFuncNum).name
        End If

        If CurFuncType = 1 Then
            ' LastVar is NumVars−1; the code below reads MyVariable(0), so it assumes the function
            ' has at least one variable.
            LastVar = Con(CurFuncNum).NumVars - 1
        Else
            LastVar = Obj(CurFuncNum).NumVars - 1
        End If
        ReDim MyVariable(LastVar)

        ' The grid is detached while its rows are replaced and attached again once all rows are in
        ' place.
        fgrdProfilePoints.DataSource = Nothing

        If CurFuncType = 1 Then
            For Idx = 0 To LastVar
                MyVariable(Idx) = Con(CurFuncNum).VarNum(Idx)
            Next
        Else
            For Idx = 0 To LastVar
                MyVariable(Idx) = Obj(CurFuncNum).VarNum(Idx)
            Next
        End If

        lblLineLength.Text = CStr(0)
        lblNumErrors.Text = CStr(0)
        myReset()
        ResetProfilePlot()
        frmProfileError.DefInstance.Close()

        ReDim Preserve PointA(LastVar)
        ReDim Preserve PointB(LastVar)

        profTable.Rows.Clear()
        ' Each row holds the id, the name, the lower bound twice (bound and Point A), the upper
        ' bound twice (Point B and bound), and "n.a." until a plot fills the min/max columns.
        For Idx = 0 To LastVar
            Idx2 = MyVariable(Idx)
            PointA(Idx) = Varb(Idx2).CurBound.lwr
            PointB(Idx) = Varb(Idx2).CurBound.upr
            valueForGrid(0) = CStr(Idx2)
            valueForGrid(1) = Varb(Idx2).name
            valueForGrid(2) = Varb(Idx2).CurBound.lwr
            valueForGrid(3) = Varb(Idx2).CurBound.lwr
            valueForGrid(4) = Varb(Idx2).CurBound.upr
            valueForGrid(5) = Varb(Idx2).CurBound.upr
            valueForGrid(6) = "n.a."
            valueForGrid(7) = "n.a."
            profTable.Rows.Add(valueForGrid)

        Next Idx

        fgrdProfilePoints.DataSource = profTable
        lblSelectedVariable.Text = "Selected variable: " & Varb(MyVariable(0)).name

        ' Recorded last, so Activated refills the grid only when the function changes again.
        OldFuncType = CurFuncType
        OldFuncNum = CurFuncNum


    End Sub


    ''' <summary>
    ''' Releases both endpoint arrays and closes the error list, which refers to this form's
    ''' profile.
    ''' </summary>
    Private Sub frmProfile_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        ' ----------------------------------------------
        ' destroy profiler routine
        ' ----------------------------------------------

        PointA = Nothing
        PointB = Nothing
        frmProfileError.DefInstance.Close()

    End Sub


    Private Sub txtNumPlotPts_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumPlotPts.Leave
    End Sub

    ''' <summary>
    ''' Copies the Points Workshop's current point into aPoint at this function's variables. It also
    ''' rebuilds MyVariable from the function, so aPoint must already have NumVars entries.
    ''' </summary>
    Private Sub getPointsWorkshopPoint(ByRef aPoint() As Double)
        Dim idx As Integer
        Dim tmpPoint(stats.n_var) As Double
        GetPointFromWPoint(tmpPoint, curWPoint)

        ' Here a type of 0 selects the objective, while the other methods test for 1 as constraint
        ' and treat anything else as objective.
        If CurFuncType = 0 Then ' objective
            ReDim MyVariable(Obj(CurFuncNum).NumVars - 1)

            For idx = 0 To Obj(CurFuncNum).NumVars - 1
                aPoint(idx) = tmpPoint(Obj(CurFuncNum).VarNum(idx))
                MyVariable(idx) = Obj(CurFuncNum).VarNum(idx)
            Next

        Else
            ReDim MyVariable(Con(CurFuncNum).NumVars - 1)

            For idx = 0 To Con(CurFuncNum).NumVars - 1
                aPoint(idx) = tmpPoint(Con(CurFuncNum).VarNum(idx))
                MyVariable(idx) = Con(CurFuncNum).VarNum(idx)
            Next idx
        End If
    End Sub

    ''' <summary>
    ''' Point A becomes the Points Workshop's current point at this function's variables, and the
    ''' manual option is checked so that the next plot starts from it.
    ''' </summary>
    Private Sub setPointAFromPtsWS()
        If CurWPoint.Valid Then
            getPointsWorkshopPoint(PointA)
            UpDateCol(3)
            optAStaticMan.Checked = True
        Else
            MsgBox("The Points Workshop has no valid current point.", vbExclamation, "MProbe")
        End If
    End Sub

    Private Sub setPointBFromPtsWS()
        If CurWPoint.Valid Then
            getPointsWorkshopPoint(PointB)
            UpDateCol(4)
            optBManual.Checked = True
        Else
            MsgBox("The Points Workshop has no valid current point.", vbExclamation, "MProbe")
        End If
    End Sub

    ''' <summary>
    ''' Reads a point file (ReadPointFromFile) into EndPoint at this function's variables. False
    ''' when nothing was read.
    ''' </summary>
    Private Function ReadEndPoint(ByRef EndPoint() As Double) As Boolean
        Dim idx As Integer
        Dim tmpPoint(stats.n_var - 1) As Double
        ' When ReadPointFromFile reports no values read, EndPoint is left as it was and the
        ' function returns its default, False.
        If ReadPointFromFile(tmpPoint, "", "") > 0 Then
            For idx = 0 To LastVar
                EndPoint(idx) = tmpPoint(MyVariable(idx))
            Next idx
            ReadEndPoint = True
        End If
    End Function

    ''' <summary>
    ''' Joined in New; the manual option is checked so that the next plot starts from the point.
    ''' </summary>
    Private Sub cmdReadPointA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If ReadEndPoint(PointA) Then
            UpDateCol(3)
            optAStaticMan.Checked = True
        End If
    End Sub

    Private Sub cmdReadPointB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If ReadEndPoint(PointB) Then
            UpDateCol(4)
            optBManual.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Fills a full problem-length vector. Every variable starts at its Bound.lwr and is then
    ''' overwritten by Point A or Point B wherever its name matches one of this function's
    ''' variables; aPoint must have stats.n_var entries.
    ''' </summary>
    Public Sub getWPointCoordsFromProfilerPoint(ByRef AorB As String, ByRef aPoint() As Double)
        Dim idx As Integer
        Dim idx2 As Integer

        For idx = 0 To stats.n_var - 1
            aPoint(idx) = Varb(idx).Bound.lwr
            For idx2 = 0 To LastVar
                If Varb(idx).name = Varb(MyVariable(idx2)).name Then
                    If AorB = "A" Then
                        aPoint(idx) = pointA(idx2)
                    Else
                        aPoint(idx) = pointB(idx2)
                    End If
                End If
            Next
        Next
    End Sub


    Private Sub initDataGrid()
        ' --------------------------------------------------------------------
        ' initializes Profile Points Grid
        ' --------------------------------------------------------------------
        Dim myGridCols(7) As DataGridRecord

        ' Column indices 0–7 defined here are the ones fillGrid, UpDateCol, SetEndPoint and
        ' Activated read and write, so changing their order breaks those methods.
        myGridCols(0).name = "i.d."
        myGridCols(0).colWidth = 500
        myGridCols(0).HiLite = False

        myGridCols(1).name = "variable name"
        myGridCols(1).colWidth = 800
        myGridCols(1).HiLite = False

        myGridCols(2).name = "temp lwr bnd"
        myGridCols(2).colWidth = 1200
        myGridCols(2).HiLite = True
        myGridCols(2).format = "#.#####E+00"


        myGridCols(3).name = "Point A "
        myGridCols(3).colWidth = 1200
        myGridCols(3).HiLite = True
        myGridCols(3).format = "#.#####E+00"


        myGridCols(4).name = "Point B "
        myGridCols(4).colWidth = 1200
        myGridCols(4).HiLite = True
        myGridCols(4).format = "#.#####E+00"


        myGridCols(5).name = "temp upr bnd"
        myGridCols(5).colWidth = 1200
        myGridCols(5).HiLite = True
        myGridCols(5).format = "#.#####E+00"

        myGridCols(6).name = "min profiled pt"
        myGridCols(6).colWidth = 1200
        myGridCols(6).HiLite = True
        myGridCols(6).format = "#.#####E+00"

        myGridCols(7).name = "max profiled pt"
        myGridCols(7).colWidth = 1200
        myGridCols(7).HiLite = True
        myGridCols(7).format = "#.#####E+00"

        ' SetupDataGrid is given the new table, the grid and these eight column records.
        profTable = New DataTable("Prof Point")
        SetupDataGrid(profTable, fgrdProfilePoints, myGridCols)
    End Sub


    ''' <summary>
    ''' Copies Point A (3), Point B (4), or the min and max profiled points (6, which fills columns
    ''' 6 and 7) from the arrays into profTable. The grid is detached while the rows change.
    ''' </summary>
    Public Sub UpDateCol(ByVal idx As Integer)
        ' --------------------------------------------------------------------
        ' Updates column idx of the Profile Points Grid
        ' --------------------------------------------------------------------
        Dim i As Integer
        With fgrdProfilePoints
            .DataSource = Nothing
            Select Case idx
                Case 3
                    For i = 0 To LastVar
                        profTable.Rows(i)(3) = PointA(i)
                    Next
                Case 4
                    For i = 0 To LastVar
                        profTable.Rows(i)(4) = PointB(i)
                    Next
                Case 6
                    For i = 0 To LastVar
                        With fgrdProfilePoints
                            ' Rebuilds each extreme point from its ordinal; with A=0, B=10,
                            ' SegFraction 0.01 and MinFuncValPt 30 the entry is 3.
                            profTable.Rows(i)(6) = (PointA(i) + MinFuncValPt * SegFraction * (PointB(i) - PointA(i)))
                            profTable.Rows(i)(7) = (PointA(i) + MaxFuncValPt * SegFraction * (PointB(i) - PointA(i)))
                        End With
                    Next
            End Select
            .DataSource = profTable
        End With
    End Sub

    Private Sub sldSelectPointNumber_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sldSelectPointNumber.MouseUp
        ' The slider value becomes the ordinal used by the sequential-from-slider option; it is
        ' updated only when the mouse button is released.
        txtNextPointA.Text = sldSelectPointNumber.Value
    End Sub

    ''' <summary>
    ''' Validates the point count when the first tab is selected; if the value is invalid the user
    ''' is sent back to tab 1. A valid value takes effect at the next plot through ResetProfilePlot.
    ''' </summary>
    Private Sub sstProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sstProfile.SelectedIndexChanged

        With txtNumPlotPts
            If sstProfile.SelectedIndex = 0 Then
                If Not IsNumeric(.Text) Then
                    MsgBox("Input must be numeric!", vbExclamation, "MProbe: Number of Plot Points")
                    sstProfile.SelectedIndex = 1
                Else
                    Dim tmpval As Integer
                    ' CInt rounds a fractional entry before the range check, so "50.6" becomes 51.
                    tmpval = CInt(.Text)
                    If tmpval < c_MinPtsPerLine Or tmpval > c_MaxPtsPerLine Then
                        MsgBox("Must be integer between " & CStr(c_MinPtsPerLine) & _
                                    " and " & CStr(c_MaxPtsPerLine), vbExclamation, _
                                    "MProbe: Number of Plot Points")
                        sstProfile.SelectedIndex = 1
                    Else
                        PtsPerLine = tmpval
                    End If
                End If
            End If
        End With
    End Sub
End Class
