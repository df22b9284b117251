' A text column style that paints its cells with the grid's selection colors when its column index
' is in the grid's shared selection list or its row is selected. Otherwise it uses fixed highlight
' colors if highlighting was requested, or else the brushes passed in. Selection colors are copied
' at construction, so later changes on the grid do not reach it.
Imports System.Collections
Imports System.Windows.Forms

Public Class DataGridSelectionColumnStyle
    Inherits DataGridTextBoxColumn
    Private _Selections As ArrayList
    Private _selectionForeColor As Color
    Private _selectionBackColor As Color
    Private _grid As ColumnSelectionDataGrid
    Private _hiLightBackColor As Color
    Private _hiLightForeColor As Color
    ''' <summary>
    ''' Compared with the hit-test column indexes stored in the grid's ColSelections.
    ''' </summary>
    Private _column As Integer
    Private _hiLight As Boolean
    Public Sub New(ByVal column As Integer, ByVal HiLight As Boolean, ByVal grid As ColumnSelectionDataGrid)
        MyBase.New()
        _grid = grid
        _Selections = grid.ColSelections
        _selectionForeColor = grid.SelectionForeColor
        _selectionBackColor = grid.SelectionBackColor
        _hiLightBackColor = ColorTranslator.FromOle(&HCCFFFF)
        _hiLightForeColor = ColorTranslator.FromOle(&HFF0000)
        _column = column
        _hiLight = HiLight
    End Sub
    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        ' Only brushes created here are disposed; the ones passed in belong to the caller.
        Dim ownBrushes As Boolean = False
        If _Selections.Contains(_column) Or _grid.IsSelected(rowNum) Then
            backBrush = New SolidBrush(_selectionBackColor)
            foreBrush = New SolidBrush(_selectionForeColor)
            ownBrushes = True
        ElseIf _hiLight Then
            backBrush = New SolidBrush(_hiLightBackColor)
            foreBrush = New SolidBrush(_hiLightForeColor)
            ownBrushes = True
        End If
        Try
            MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
        Finally
            ' Runs in Finally so the new brushes are freed even if the base paint throws.
            If ownBrushes Then
                backBrush.Dispose()
                foreBrush.Dispose()
            End If
        End Try
    End Sub
End Class
