' Stand-in for the MSChart ActiveX control (AxMSChart20Lib / MSChart20Lib), which Mono cannot host:
' a plain WinForms control that draws the bars or the line it is given.
Namespace MSChart20Lib
    Public Enum VtChAxisId
        VtChAxisIdX = 0
        VtChAxisIdY = 1
    End Enum
    Public Enum VtChChartType
        VtChChartType2dBar = 1
        VtChChartType2dLine = 3
    End Enum
    ''' <summary>With Auto off, a tick every DivisionsPerTick rows and a label every DivisionsPerLabel rows.</summary>
    Public Class CategoryScale
        Public Auto As Boolean = True
        Public DivisionsPerTick As Integer = 1
        Public DivisionsPerLabel As Integer = 1
        Public LabelTick As Boolean
    End Class
    Public Class Axis
        Public ReadOnly CategoryScale As New CategoryScale
    End Class
    Public Class VtColor
        ''' <summary>
        ''' Every series starts SteelBlue in this stub, unlike the MSChart control, which gives each
        ''' series its own default colour, so series whose colour is never set look alike.
        ''' </summary>
        Public Value As Color = Color.SteelBlue
        Public Sub [Set](ByVal red As Short, ByVal green As Short, ByVal blue As Short)
            Value = Color.FromArgb(red, green, blue)
        End Sub
    End Class
    Public Class Brush
        Public ReadOnly FillColor As New VtColor
    End Class
    Public Class DataPoint
        Public ReadOnly Brush As New Brush
    End Class
    ''' <summary>Item(-1) is every point of the series, the only kind of item the callers ask for.</summary>
    Public Class DataPoints
        Private ReadOnly allPoints As New DataPoint
        Default Public ReadOnly Property Item(ByVal index As Short) As DataPoint
            Get
                Return allPoints
            End Get
        End Property
    End Class
    Public Class Series
        Public ReadOnly DataPoints As New DataPoints
    End Class
    ''' <summary>Series 1 is the first data column; a series is made when first asked for.</summary>
    Public Class SeriesCollection
        Private ReadOnly all As New Hashtable
        Default Public ReadOnly Property Item(ByVal index As Short) As Series
            Get
                If Not all.ContainsKey(index) Then all(index) = New Series
                Return all(index)
            End Get
        End Property
    End Class
    Public Class Plot
        Public ReadOnly SeriesCollection As New SeriesCollection
        Private ReadOnly axes() As Axis = {New Axis, New Axis}
        Public ReadOnly Property Axis(ByVal id As VtChAxisId) As Axis
            Get
                Return axes(id)
            End Get
        End Property
    End Class
    Public Class Title
        Public _Text As String = ""
    End Class
    ''' <summary>No legend is drawn; the callers only hide it.</summary>
    Public Class Location
        Public Visible As Boolean
    End Class
    Public Class Legend
        Public ReadOnly Location As New Location
    End Class
End Namespace

Namespace AxMSChart20Lib
    ''' <summary>
    ''' ChartData is a 2-D array of rows; when column 0 holds Strings they label the rows and the
    ''' other columns are the series. Row and Column (from 1) choose the cell that Data reads.
    ''' </summary>
    Public Class AxMSChart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        Public DataSource As Object
        Public OcxState As AxHost.State
        Public ContainingControl As ContainerControl
        Public Stacking As Boolean
        ''' <summary>Set in the designer; the chart type was a design-time setting of the control.</summary>
        Public chartType As MSChart20Lib.VtChChartType = MSChart20Lib.VtChChartType.VtChChartType2dBar
        Public Row As Integer = 1
        Public Column As Integer = 1
        Public ReadOnly Title As New MSChart20Lib.Title
        Public ReadOnly Plot As New MSChart20Lib.Plot
        Public ReadOnly Legend As New MSChart20Lib.Legend
        Private cells(,) As Object
        Private firstColumn As Integer

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub
        Public Property ChartData As Object
            Get
                Return cells
            End Get
            Set(ByVal value As Object)
                cells = value
                firstColumn = If(TypeOf cells(0, 0) Is String, 1, 0)
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' RowCount and ColumnCount are read-only in this stub and follow ChartData, unlike the
        ''' MSChart control, where setting them resizes the data grid; ColumnCount here leaves out
        ''' the label column.
        ''' </summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(cells Is Nothing, 0, cells.GetLength(0))
            End Get
        End Property
        Public ReadOnly Property ColumnCount As Integer
            Get
                Return If(cells Is Nothing, 0, cells.GetLength(1) - firstColumn)
            End Get
        End Property
        ''' <summary>
        ''' Read-only in this stub, unlike the MSChart control, whose Data also sets the current
        ''' point's value; here it gives the cell at Row and Column, counted from 1, after any label
        ''' column, as a number turned to text.
        ''' </summary>
        Public ReadOnly Property Data As String
            Get
                Return CStr(Value(Row - 1, Column - 1))
            End Get
        End Property
        Public Sub CtlRefresh()
            Refresh()
        End Sub
        Private Function Value(ByVal r As Integer, ByVal c As Integer) As Double
            Return CDbl(cells(r, c + firstColumn))
        End Function
        ''' <summary>The bottom of series c's bar or point in row r: 0, or with Stacking the sum of the series before it.</summary>
        Private Function Base(ByVal r As Integer, ByVal c As Integer) As Double
            Dim i As Integer
            Dim sum As Double = 0
            If Stacking Then
                For i = 0 To c - 1
                    sum += Value(r, i)
                Next
            End If
            Return sum
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim top As Single = 8
            If Title._Text <> "" Then
                g.DrawString(Title._Text, Font, Brushes.Black, (Width - g.MeasureString(Title._Text, Font).Width) / 2, top)
                top += Font.Height + 4
            End If
            If RowCount = 0 OrElse ColumnCount = 0 Then Exit Sub
            Dim r, c As Integer
            Dim lo As Double = 0, hi As Double = 0
            For r = 0 To RowCount - 1
                For c = 0 To ColumnCount - 1
                    lo = Math.Min(lo, Base(r, c) + Value(r, c))
                    hi = Math.Max(hi, Base(r, c) + Value(r, c))
                Next
            Next
            If hi = lo Then hi = lo + 1
            ' The plot area leaves room for the value labels on the left and the row labels below.
            Dim area As New RectangleF(g.MeasureString(hi.ToString("G4"), Font).Width + 12, top + Font.Height / 2, 0, 0)
            area.Width = Width - area.Left - 10
            area.Height = Height - area.Top - 3 * Font.Height - 8
            If area.Width < 1 OrElse area.Height < 1 Then Exit Sub
            Dim slot As Single = area.Width / RowCount
            Dim y As Func(Of Double, Single) = Function(v As Double) CSng(area.Bottom - (v - lo) / (hi - lo) * area.Height)

            For r = 0 To 4
                Dim v As Double = lo + r * (hi - lo) / 4
                g.DrawLine(Pens.LightGray, area.Left, y(v), area.Right, y(v))
                g.DrawString(v.ToString("G4"), Font, Brushes.Black, 2, y(v) - Font.Height / 2)
            Next
            Dim scale As MSChart20Lib.CategoryScale = Plot.Axis(MSChart20Lib.VtChAxisId.VtChAxisIdX).CategoryScale
            Dim tickEvery As Integer = If(scale.Auto, 1, Math.Max(1, scale.DivisionsPerTick))
            Dim labelEvery As Integer = If(scale.Auto, 1, Math.Max(1, scale.DivisionsPerLabel))
            Dim centred As New StringFormat With {.Alignment = StringAlignment.Center}
            For r = 0 To RowCount - 1
                Dim x As Single = area.Left + (r + 0.5F) * slot
                If r Mod tickEvery = 0 Then g.DrawLine(Pens.Black, x, area.Bottom, x, area.Bottom + 4)
                If firstColumn = 1 AndAlso r Mod labelEvery = 0 Then
                    g.DrawString(CStr(cells(r, 0)).Trim(), Font, Brushes.Black, New RectangleF(x - slot * labelEvery / 2, area.Bottom + 6, slot * labelEvery, 2 * Font.Height + 2), centred)
                End If
            Next
            For c = 0 To ColumnCount - 1
                Dim colour As Color = Plot.SeriesCollection(c + 1).DataPoints(-1).Brush.FillColor.Value
                Using fill As New SolidBrush(colour), line As New Pen(colour, 2)
                    For r = 0 To RowCount - 1
                        Dim x As Single = area.Left + r * slot
                        Dim y0 As Single = y(Base(r, c)), y1 As Single = y(Base(r, c) + Value(r, c))
                        If chartType = MSChart20Lib.VtChChartType.VtChChartType2dLine Then
                            If r > 0 Then g.DrawLine(line, x - slot / 2, y(Base(r - 1, c) + Value(r - 1, c)), x + slot / 2, y1)
                        Else
                            g.FillRectangle(fill, x + slot * 0.1F, Math.Min(y0, y1), slot * 0.8F, Math.Abs(y1 - y0))
                            g.DrawRectangle(Pens.Black, x + slot * 0.1F, Math.Min(y0, y1), slot * 0.8F, Math.Abs(y1 - y0))
                        End If
                    Next
                End Using
            Next
            g.DrawRectangle(Pens.Black, area.Left, area.Top, area.Width, area.Height)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
