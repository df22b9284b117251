' Stand-in for the MPSfileReader library, which is not to be had here: a reader of MPS files with
' the members that the program calls.
Namespace MPSfileReader
    Public Class LPModel
        Public ReadOnly Property NumberOfRows As Integer
            Get
            End Get
        End Property
        Public Function get_RowType(ByVal row As Integer) As String
        End Function
        Public Function get_ColType(ByVal col As Integer) As String
        End Function
        Public Function get_ColNumberElements(ByVal col As Integer) As Integer
        End Function
        Public Function get_ColElementrow(ByVal col As Integer, ByVal k As Integer) As Integer
        End Function
        Public Function get_RowNumberElements(ByVal row As Integer) As Integer
        End Function
        Public Function get_RowElementCol(ByVal row As Integer, ByVal k As Integer) As Integer
        End Function
        Public Function get_RowElementValue(ByVal row As Integer, ByVal k As Integer) As Double
        End Function
        Public Function RowBodyValue(ByVal row As Integer, ByVal x() As Double, ByRef ans As Double) As Integer
        End Function
        Public Function RowGradient(ByVal row As Integer, ByRef g() As Double) As Integer
        End Function
        Public Function RowEquation(ByVal row As Integer) As String
        End Function
        Public Sub ViewEquations(ByVal modal As Boolean)
        End Sub
        Public Sub ViewBindingRow(ByVal k As Integer, ByVal modal As Boolean)
        End Sub
        Public Sub ViewNonBindingRow(ByVal k As Integer, ByVal modal As Boolean)
        End Sub
    End Class
End Namespace
