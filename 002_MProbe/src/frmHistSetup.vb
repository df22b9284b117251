' Dialog for editing the cell limits of one of three histograms: slope (tag 0), function value
' (tag 1) or line length (tag 2). myLoad copies the chosen global limit array and count into up to
' ten text boxes and a working count, TempCellsUsed. Each box's Enter handler saves all ten texts.
' Its Leave handler checks the edit, closes up blanked boxes or moves a new value into the first
' unused box, and restores the whole saved set if any check fails. Only cmdOK_Click writes the
' boxes back to the globals; Cancel discards them, and Reset refills the boxes from defaults.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmHistSetup
    Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
    ''' <summary>
    ''' Shared default instance, created on demand by DefInstance and created again once the old one
    ''' is disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmHistSetup
    ''' <summary>
    ''' True only while DefInstance is constructing the form, so the constructor knows to register
    ''' itself as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmHistSetup
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmHistSetup()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmHistSetup)
            m_vb6FormDefInstance = Value
        End Set
    End Property

#End Region

    Public Sub New()
        MyBase.New()
        ' A new form becomes the default instance only if none exists and either DefInstance is
        ' creating it or it is the declaring type of the assembly entry point; any exception from
        ' that reflection check is ignored.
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
        ' Opens as a child window of the main form's default instance.
        Me.MdiParent = frmMain.DefInstance
    End Sub

    ''' <summary>
    ''' Eleven slots (0 to 10), but only 0 to 9 are filled and restored, one per text box.
    ''' </summary>
    Private PrevCellLim(10) As String 'Used to store the previous values so we can return there
    'if the value input is illegal
    Private AddedCell As Integer 'Stores the information about whether we disabled the last
    'text box to make room for a new cell
    Private TempCellsUsed As Integer 'Temporary storage for cells used.  This gets copied to
    '"real cells used" only if user clicks OK.
    Private Const c_cmdCancelTag As String = "cmdCancel"
    Private Const c_cmdResetTag As String = "cmdReset"
    Private Sub CellLim_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CellLim.Enter
        Dim Index As Short = CellLim.GetIndex(eventSender)
        Dim I As Integer
        ' All ten boxes are saved, not only the one entered, because Leave may shift or move
        ' several boxes and a rejection must put every one back.
        For I = 0 To 9
            PrevCellLim(I) = CellLim(I).Text
        Next I
    End Sub
    Private Sub CellLim_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CellLim.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = CellLim.GetIndex(eventSender)
        ' KeyAscii is a local copy, so only its value after SetEnterToTab matters: if it is 0, the
        ' key press is marked handled and the box never receives it.
        SetEnterToTab(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub CellLim_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CellLim.Leave
        'Gotta be very vigilant here.  Tests:
        'a)make sure is numeric, b)make sure >= 0, c)In right order
        'If there is a problem anuwhere, reject Text and return to PrevCellLim().
        Dim Index As Short = CellLim.GetIndex(eventSender)
        Dim ReturnVal As Double
        Dim i As Integer
        Dim ErrMsg As String
        Dim iAllOK As Integer
        Dim LowerBound, UpperBound As Double
        Dim Result As Short
        'check if the cause of lost focus was the help button.  If so, then don't bother
        'doing all these checks.  Else, do all the checks and REALLY lose the focus
        If Me.ActiveControl Is CmdHelp OrElse Me.ActiveControl Is cmdCancel OrElse Me.ActiveControl Is cmdReset Then
        Else
            ' The checks are skipped only when focus goes to Help, Cancel or Reset, so clicking
            ' Save and Exit still checks this box.
            Result = CheckIfNumericOrBlank(CellLim(Index), PrevCellLim(Index))
            ' A result of 0 ends the handler with no further checks.
            If Result = 0 Then Exit Sub
            If Trim(CellLim(Index).Text) = "" Then
                ' Blanking a used box shifts the later limits up one place; blanking an unused box
                ' changes nothing.
                BlankCellLimit(Index, TempCellsUsed)
            Else
                AddedCell = 0
                ' For a value typed at or beyond the used count, BlankToNumber moves it to the
                ' first unused box and, because Index is passed ByRef, Index then points at that
                ' box. Example: with 3 used and a value typed in box 6, it moves to box 3, box 6
                ' is blanked, Index becomes 3 and TempCellsUsed becomes 4.
                If Index >= TempCellsUsed Then
                    BlankToNumber(Index, TempCellsUsed)
                End If
                Result = CheckDoubleInputOverflow(CellLim(Index).Text)
                If Result = 1 Then
                    ' Restoring from the saved set also undoes any move made by BlankToNumber, and
                    ' the cell it added is given back.
                    For i = 0 To 9
                        CellLim(i).Text = PrevCellLim(i)
                    Next i
                    If AddedCell = 1 Then TempCellsUsed = TempCellsUsed - 1
                    Exit Sub
                End If

                ReturnVal = CDbl(CellLim(Index).Text)
                ErrMsg = "Cell limits should be in strictly descending order"
                iAllOK = 0
                ' Each used limit must be strictly greater than the one before it and strictly
                ' less than the one after. Example: with limits 1, 5, 10, changing the middle one
                ' to 12 fails because 12 >= 10. With one cell used, Case 0 matches and no order
                ' check is done.
                Select Case Index
                    Case 0
                        If TempCellsUsed > 1 Then
                            UpperBound = CDbl(CellLim(Index + 1).Text)
                            If ReturnVal >= UpperBound Then
                                MsgBox(ErrMsg, MsgBoxStyle.Exclamation, "MProbe")
                                iAllOK = 1
                            End If
                        End If
                    Case 1 To TempCellsUsed - 2
                        LowerBound = CDbl(CellLim(Index - 1).Text)
                        UpperBound = CDbl(CellLim(Index + 1).Text)
                        If LowerBound >= ReturnVal Or ReturnVal >= UpperBound Then
                            MsgBox(ErrMsg, MsgBoxStyle.Exclamation, "MProbe")
                            iAllOK = 1
                        End If
                    Case TempCellsUsed - 1
                        LowerBound = CDbl(CellLim(Index - 1).Text)
                        If LowerBound >= ReturnVal Then
                            MsgBox(ErrMsg, MsgBoxStyle.Exclamation, "MProbe")
                            iAllOK = 1
                        End If
                End Select
                ' Slope and line-length histograms (tags 0 and 2) accept only positive limits;
                ' function-value limits may be zero or negative.
                If (CDbl(Me.Tag) = 0 Or CDbl(Me.Tag) = 2) And ReturnVal <= 0 Then
                    MsgBox("Only strictly positive numbers", MsgBoxStyle.Exclamation, "MProbe")
                    iAllOK = 1
                End If
                If ReturnVal > 10000000000.0# Then
                    MsgBox("Too Large.  Cell limits should be less than " & CStr(10000000000.0#), MsgBoxStyle.Exclamation, "MProbe")
                    iAllOK = 1
                End If
                ' Any failed check restores all ten boxes and undoes an added cell, so
                ' TempCellsUsed again matches the saved texts.
                If iAllOK = 1 Then
                    For i = 0 To 9

                        CellLim(i).Text = PrevCellLim(i)
                    Next i
                    If AddedCell = 1 Then TempCellsUsed = TempCellsUsed - 1
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub BlankCellLimit(ByRef Index As Short, ByRef ziCellsUsed As Integer)

        'Called when the user blanks out one of the limiting values.  Moves everything up
        'one limit, blanks out the last cell, and decrements the ziCellsUsed by one.
        Dim i As Integer
        ' Example: with limits 1, 5, 10 and box 0 blanked, the boxes become 5, 10, blank and the
        ' count drops to 2. With only one cell used, the blank is refused and the old text is put
        ' back.
        If Index < ziCellsUsed Then
            If ziCellsUsed < 2 Then
                MsgBox("Histogram cannot have less than 1 cell", MsgBoxStyle.Exclamation, "MProbe")
                CellLim(Index).Text = PrevCellLim(Index)
            Else
                For i = Index To ziCellsUsed - 2
                    CellLim(i).Text = CellLim(i + 1).Text
                Next i
                CellLim(ziCellsUsed - 1).Text = ""
                ziCellsUsed = ziCellsUsed - 1
            End If
        End If


    End Sub

    Public Sub myLoad(ByRef myTag As Integer)
        ' Tag records which histogram is open; cmdOK, cmdReset and the positivity check in
        ' CellLim_Leave all branch on it. A tag other than 0, 1 or 2 leaves the boxes and the
        ' working count untouched.
        Me.Tag = myTag
        Dim i As Integer
        Select Case myTag
            Case 2
                Me.Text = "Line Length Histogram Setup"
                For i = 0 To LineHistCellsUsed - 1
                    CellLim(i).Text = CStr(LineHistLimits(i))
                Next i
                TempCellsUsed = LineHistCellsUsed
            Case 0
                Me.Text = "Slope Histogram Setup"
                For i = 0 To SlopeHistCellsUsed - 1
                    CellLim(i).Text = CStr(SlopeHistLimits(i))
                Next i
                TempCellsUsed = SlopeHistCellsUsed
            Case 1
                Me.Text = "Function Value Histogram Setup"
                For i = 0 To funcvalHistCellsUsed - 1
                    CellLim(i).Text = CStr(FuncvalHistLimits(i))
                Next i
                TempCellsUsed = funcvalHistCellsUsed
        End Select
        Me.Show()
        Me.BringToFront()
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHelp.Click
        ' The button and the form's own help request both open the same topic in the main form's
        ' help file.
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro28ts.htm")
    End Sub
    Private Sub frmHistSetup_HelpRequested(ByVal sender As Object, _
                                        ByVal hlpevent As System.Windows.Forms.HelpEventArgs) _
                                        Handles MyBase.HelpRequested
        Help.ShowHelp(Me, frmMain.DefInstance.chmHelp.HelpNamespace, "html/mpro28ts.htm")
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim i As Integer
        ' Only here are the edited limits and count written back to the global arrays; the loop
        ' converts boxes 0 to TempCellsUsed-1 with CDbl, so it relies on each of them holding a
        ' number.
        Select Case Me.Tag
            Case CStr(2)
                LineHistCellsUsed = TempCellsUsed
                For i = 0 To LineHistCellsUsed - 1
                    LineHistLimits(i) = CDbl(CellLim(i).Text)
                Next i
            Case CStr(0)
                SlopeHistCellsUsed = TempCellsUsed
                For i = 0 To SlopeHistCellsUsed - 1
                    SlopeHistLimits(i) = CDbl(CellLim(i).Text)
                Next i
            Case CStr(1)
                funcvalHistCellsUsed = TempCellsUsed
                For i = 0 To funcvalHistCellsUsed - 1
                    FuncvalHistLimits(i) = CDbl(CellLim(i).Text)
                Next i
        End Select
        Me.Close()
    End Sub
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        ' The default routine fills TempArray and sets TempCellsUsed; only the boxes change here,
        ' and the globals stay as they were until OK is clicked.
        Dim TempArray(c_MaxCells - 1) As Double
        Dim i As Integer
        Select Case Me.Tag
            Case CStr(2)
                lineHistSetToDefault(TempArray, TempCellsUsed)
            Case CStr(0)
                SlopeHistSetToDefault(TempArray, TempCellsUsed)
            Case CStr(1)
                funcvalHistSetToDefault(TempArray, TempCellsUsed)
        End Select
        For i = 0 To TempCellsUsed - 1
            CellLim(i).Text = CStr(TempArray(i))
        Next i
        TempArray = Nothing
    End Sub
    Public Sub BlankToNumber(ByRef Index As Short, ByRef ziCellsUsed As Integer)

        'called whenever the user types a number into a textbox that corresponds
        'to a space they had previously blanked.  Moves the typed-in value into
        'the first unused text box.

        Dim i As Integer
        ' When Index already equals the used count, the value is already in place and only the
        ' count grows.
        If Index <> ziCellsUsed Then
            CellLim(ziCellsUsed).Text = CellLim(Index).Text
            CellLim(Index).Text = ""
            Index = ziCellsUsed

        End If
        ziCellsUsed = ziCellsUsed + 1
        ' Read by CellLim_Leave, so that a rejected value also takes back the cell added here.
        AddedCell = 1
    End Sub
    Private Sub frmHistSetup_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Keeps the dialog from staying maximized inside the MDI parent.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then Me.WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub
    Private Sub frmHistSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Borrows the main form's icon and gives the Reset and Cancel buttons fixed tag strings.
        Icon = frmMain.DefInstance.Icon
        cmdReset.Tag = c_cmdResetTag
        cmdCancel.Tag = c_cmdCancelTag
    End Sub
End Class
