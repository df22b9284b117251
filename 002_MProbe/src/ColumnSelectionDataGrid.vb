' A DataGrid that keeps a list of selected column indexes next to the base grid's row selection.
' Header clicks with Ctrl or Shift change the list, while row-header clicks, plain cell clicks and
' key presses clear it. The list is exposed as a shared instance so column styles can read it
' while painting. Each change invalidates the grid so that cells repaint with the new selection.
Imports System.Windows.Forms

Public Class ColumnSelectionDataGrid
    Inherits System.Windows.Forms.DataGrid
    Private _colSelections As ArrayList

    Public Sub New()
        MyBase.New()
        AllowSorting = False
        _colSelections = New ArrayList
    End Sub
    ''' <summary>
    ''' The same list instance is handed out every time, so holders such as column styles see later
    ''' changes without fetching it again.
    ''' </summary>
    Public ReadOnly Property ColSelections() As ArrayList
        Get
            Return _colSelections
        End Get
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim testLocation As Point = New Point(e.X, e.Y)
        Dim info As HitTestInfo
        ' With no current row, clicks go straight to the base grid and no column selection
        ' changes. A grid with no rows has none, whatever CurrentRowIndex keeps under Mono.
        If Me.CurrentRowIndex = -1 OrElse Me.ListManager.Count = 0 Then
            MyBase.OnMouseDown(e)
            Exit Sub
        End If
        ' Modifier state is read from the keyboard when the event arrives, not from the mouse
        ' arguments.
        Dim ctrl As Boolean = (Control.ModifierKeys And Keys.Control) = Keys.Control
        Dim shift As Boolean = (Control.ModifierKeys And Keys.Shift) = Keys.Shift

        info = Me.HitTest(testLocation)
        If info.Type = DataGrid.HitTestType.RowHeader AndAlso Not ctrl AndAlso Not shift Then
            ColSelections.Clear()
            Me.Invalidate()
        ElseIf info.Type = DataGrid.HitTestType.ColumnHeader Then
            ' Shift extends from the last added column toward the clicked one and skips columns
            ' already present: with {2}, Shift-clicking column 5 adds 3, 4, 5, and a later
            ' Shift-click on 0 adds 1, 0. Shift with an empty list, and without Ctrl, falls
            ' through to a plain single selection.
            If shift AndAlso ColSelections.Count > 0 Then
                ' The last element is the anchor, so the order of additions matters.
                Dim column As Integer = CType(ColSelections(ColSelections.Count - 1), Integer)
                If info.Column > column Then
                    For iCol As Integer = column + 1 To info.Column
                        If Not ColSelections.Contains(iCol) Then
                            ColSelections.Add(iCol)
                        End If
                    Next
                ElseIf info.Column < column Then
                    For iCol As Integer = column - 1 To info.Column Step -1
                        If Not ColSelections.Contains(iCol) Then
                            ColSelections.Add(iCol)
                        End If
                    Next
                End If
            ElseIf ctrl Then
                If ColSelections.Contains(info.Column) Then
                    ColSelections.Remove(info.Column)
                Else
                    ColSelections.Add(info.Column)
                End If
            Else
                ' A plain header click replaces both the row selection and the column selection
                ' with this one column.
                ColSelections.Clear()
                ClearRowSelections()
                ColSelections.Add(info.Column)
            End If
            Me.Invalidate()
            ' Exiting here skips the base handler, so header clicks never reach the base grid.
            Exit Sub
        Else
            ' Clicks elsewhere without modifiers drop the column selection before the base grid
            ' handles the click.
            If ColSelections.Count > 0 And Not ctrl And Not shift Then
                ColSelections.Clear()
                Me.Invalidate()
            End If
        End If
        MyBase.OnMouseDown(e)
        ' If the base handler left the current row selected, column selections are dropped so that
        ' the two kinds of selection do not show together.
        If Not ctrl And Not shift And Me.IsSelected(Me.CurrentRowIndex) AndAlso _
            ColSelections.Count > 0 Then
            ColSelections.Clear()
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Entering and leaving the base grid start and end an edit of its current row: a grid with no
    ''' rows has none to edit.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        If Me.ListManager IsNot Nothing AndAlso Me.ListManager.Count > 0 Then MyBase.OnEnter(e)
    End Sub
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If Me.ListManager IsNot Nothing AndAlso Me.ListManager.Count > 0 Then MyBase.OnLeave(e)
    End Sub
    ''' <summary>
    ''' Requires DataSource to be a DataTable; selected rows are unselected one by one by index.
    ''' </summary>
    Private Sub ClearRowSelections()
        Dim dt As DataTable
        dt = CType(DataSource, DataTable)
        For iRows As Integer = 0 To dt.Rows.Count - 1
            If IsSelected(iRows) Then UnSelect(iRows)
        Next
    End Sub

    ''' <summary>
    ''' Any key press clears the column selection and repaints at once with Refresh.
    ''' </summary>
    Private Sub ColumnSelectionDataGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ColSelections.Clear()
        Me.Refresh()
    End Sub
End Class
