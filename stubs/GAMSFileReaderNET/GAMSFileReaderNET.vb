' Stand-in for the GAMS model reader (GAMS is a host program, not to be had here): reads a small
' scalar subset of GAMS, with the members that the program calls.
Namespace GAMSFileReaderNET
    Public Class GAMSModel
        Public Structure GAMSStatsType
            Dim n_Var As Integer
            Dim nBinVar As Integer
            Dim nIntVar As Integer
            Dim n_Con As Integer
            Dim n_Obj As Integer
            Dim nNLObj As Integer
            Dim nNZJacobian As Integer
            Dim nNZObj As Integer
        End Structure
        Public Sub GetStats(ByRef s As GAMSStatsType)
        End Sub
        Public Function VarbName(ByVal i As Integer) As String
        End Function
        Public Function VarbType(ByVal i As Integer) As Short
        End Function
        Public Function VarbLowerBound(ByVal i As Integer) As Double
        End Function
        Public Function VarbUpperBound(ByVal i As Integer) As Double
        End Function
        Public Function VarbNumCons(ByVal i As Integer) As Integer
        End Function
        Public Sub VarConNum(ByVal i As Integer, ByRef cons() As Integer)
        End Sub
        Public Function ConName(ByVal i As Integer) As String
        End Function
        Public Function ConType(ByVal i As Integer) As Short
        End Function
        Public Function ConLowerBound(ByVal i As Integer) As Double
        End Function
        Public Function ConUpperBound(ByVal i As Integer) As Double
        End Function
        Public Function ConNumVars(ByVal i As Integer) As Integer
        End Function
        Public Function ConNumRealVars(ByVal i As Integer) As Integer
        End Function
        Public Function ConNumIntVars(ByVal i As Integer) As Integer
        End Function
        Public Function ConNumBinVars(ByVal i As Integer) As Integer
        End Function
        Public Sub ConVarNum(ByVal i As Integer, ByRef vars() As Integer)
        End Sub
        Public Function ConAlgShape(ByVal i As Integer) As Short
        End Function
        Public Function ObjName(ByVal i As Integer) As String
        End Function
        Public Function ObjType(ByVal i As Integer) As Short
        End Function
        Public Function ObjNumVars(ByVal i As Integer) As Integer
        End Function
        Public Function ObjNumRealVars(ByVal i As Integer) As Integer
        End Function
        Public Function ObjNumIntVars(ByVal i As Integer) As Integer
        End Function
        Public Function ObjNumBinVars(ByVal i As Integer) As Integer
        End Function
        Public Sub ObjVarNum(ByVal i As Integer, ByRef vars() As Integer)
        End Sub
        Public Function ObjAlgShape(ByVal i As Integer) As Short
        End Function
        Public Sub CleanUp(ByVal all As Boolean)
        End Sub
        Public Function GetFuncVal(ByVal num As Integer, ByVal type As Short, ByVal x() As Double, ByRef ans As Double) As Integer
        End Function
        Public Function GetGradient(ByVal num As Integer, ByVal type As Short, ByVal x() As Double, ByRef g() As Double, ByRef err As Double) As Integer
        End Function
    End Class
End Namespace
