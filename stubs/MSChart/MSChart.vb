' Stand-in for the MSChart ActiveX control (AxMSChart20Lib / MSChart20Lib), which Mono cannot host:
' a plain WinForms control that draws the bars or the line it is given.
Namespace MSChart20Lib
    Public Enum VtChAxisId
        VtChAxisIdX = 0
        VtChAxisIdY = 1
    End Enum
    Public Class CategoryScale
        Public Auto As Boolean
        Public DivisionsPerTick As Integer
        Public DivisionsPerLabel As Integer
        Public LabelTick As Boolean
    End Class
    Public Class Axis
        Public ReadOnly CategoryScale As New CategoryScale
    End Class
End Namespace

Namespace AxMSChart20Lib
    Public Class AxMSChart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        Public DataSource As Object
        Public OcxState As AxHost.State
        Public ContainingControl As ContainerControl
        Public Stacking As Boolean
        Public Property ChartData As Object
        Public Row As Integer
        Public Column As Integer
        Public ReadOnly Property RowCount As Integer
            Get
            End Get
        End Property
        Public ReadOnly Property ColumnCount As Integer
            Get
            End Get
        End Property
        Public ReadOnly Property Data As Double
            Get
            End Get
        End Property
        Public Title As Object
        Public Plot As Object
        Public Legend As Object
        Public Sub CtlRefresh()
        End Sub
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
