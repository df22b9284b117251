' Stand-in for the GAMS model reader (GAMS is a host program, not to be had here): reads a small
' scalar subset of GAMS, with the members that the program calls.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Namespace GAMSFileReaderNET
    ''' <summary>
    ''' A scalar GAMS model written by hand: variable declarations (free, positive, negative, binary,
    ''' integer), .lo/.up/.fx, equations with =l= =g= =e=, Model m /all/, and solve ... minimizing or
    ''' maximizing z, where z is defined by one equation z =e= expression (that equation is the
    ''' objective; z is neither a variable nor a constraint). Comments are lines with * in column 1.
    ''' </summary>
    Public Class GAMSModel
        ''' <summary>
        ''' The reader's infinity: an unbounded side of a variable or constraint.
        ''' </summary>
        Public Const Infinity As Double = 1.0E+300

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

        ''' <summary>
        ''' An expression node. Op is "n" (a number, Num), "v" (a declared variable, Num its index),
        ''' "neg", + - * / **, or one of the functions sqr sqrt exp log (argument A).
        ''' </summary>
        Private Class Node
            Public Op As String
            Public Num As Double
            Public A As Node
            Public B As Node
        End Class

        Private Class VarDef
            Public Name As String
            Public Type As Short
            Public Lo As Double
            Public Up As Double
        End Class

        Private Class EqDef
            Public Name As String
            Public Line As Integer
            Public Sense As Short
            Public Lhs As Node
            Public Rhs As Node
        End Class

        ''' <summary>
        ''' A constraint or the objective: Vars are model variable numbers in ascending order; for a
        ''' constraint the constant terms Cst are moved to the bounds Lo and Up.
        ''' </summary>
        Private Class Func
            Public Name As String
            Public Type As Short
            Public Body As Node
            Public Cst As Double
            Public Lo As Double
            Public Up As Double
            Public Vars As New List(Of Integer)
            Public Shape As Short
        End Class

        Private decl As New List(Of VarDef)
        Private varIx As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Private eqs As New List(Of EqDef)
        Private eqIx As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Private col() As Integer
        Private mv As New List(Of VarDef)
        Private cons As New List(Of Func)
        Private objs As New List(Of Func)
        Private toks As New List(Of String)
        Private lines As New List(Of Integer)
        Private pos As Integer

        ''' <summary>
        ''' Reads the model file. A syntax error throws an exception whose message names the line.
        ''' </summary>
        Public Sub Open(ByVal fileName As String)
            Dim re As New Regex("\s+|(""[^""]*""|'[^']*')|([A-Za-z_]\w*|\d+\.?\d*(?:[eE][-+]?\d+)?|\.\d+(?:[eE][-+]?\d+)?|=[lLgGeE]=|\*\*|\.\.|[-+*/().,;=])|(.)")
            Dim ln As Integer
            For Each s As String In IO.File.ReadAllLines(fileName)
                ln += 1
                If Not s.StartsWith("*") Then
                    For Each m As Match In re.Matches(s)
                        If m.Groups(3).Success Then Throw New Exception("Line " & ln & ": unexpected character '" & m.Value & "'")
                        If m.Groups(2).Success Then toks.Add(m.Value) : lines.Add(ln)
                    Next
                End If
            Next
            Dim objVar As Integer = -1
            Dim objSense As Short
            Dim objLine As Integer
            Dim t As String
            Do While pos < toks.Count
                t = NextTok()
                Select Case LCase(t)
                    Case "variable", "variables", "positive", "negative", "binary", "integer", "free"
                        Dim kind As String = LCase(t)
                        If Not kind.StartsWith("variable") Then
                            t = LCase(NextTok())
                            If t <> "variable" And t <> "variables" Then Fail("expected 'variables'")
                        End If
                        Do
                            t = NextTok()
                            If t = ";" Then Exit Do
                            If t <> "," Then DeclareVar(Name(t), kind)
                        Loop
                    Case "equation", "equations"
                        Do
                            t = NextTok()
                            If t = ";" Then Exit Do
                            If t <> "," AndAlso Not eqIx.ContainsKey(Name(t)) Then
                                eqIx(t) = eqs.Count
                                eqs.Add(New EqDef With {.Name = t, .Line = lines(pos - 1)})
                            End If
                        Loop
                    Case "model"
                        Name(NextTok())
                        Expect("/") : Expect("all") : Expect("/") : Expect(";")
                    Case "solve"
                        Do
                            t = LCase(NextTok())
                            If t = ";" Then Exit Do
                            If t = "minimizing" Or t = "maximizing" Then
                                objSense = If(t = "minimizing", 21S, 22S)
                                objVar = VarIndex(NextTok())
                                objLine = lines(pos - 1)
                            End If
                        Loop
                    Case Else
                        Name(t)
                        If pos < toks.Count AndAlso toks(pos) = ".." Then
                            pos += 1
                            If Not eqIx.ContainsKey(t) Then Fail("equation '" & t & "' is not declared")
                            Dim q As EqDef = eqs(eqIx(t))
                            q.Lhs = ParseExpr()
                            ' Only the relations =l=, =g= and =e= are read here. The GAMS language
                            ' also has other relation types, such as =n=, and this stub rejects
                            ' them with "expected =l=, =g= or =e=".
                            q.Sense = CShort(Array.IndexOf(New String() {"=l=", "=g=", "", "=e="}, LCase(NextTok())) + 2)
                            If q.Sense < 2 Then Fail("expected =l=, =g= or =e=")
                            q.Rhs = ParseExpr()
                            Expect(";")
                        ElseIf pos < toks.Count AndAlso toks(pos) = "." Then
                            Dim v As VarDef = decl(VarIndex(t))
                            pos += 1
                            Dim sfx As String = LCase(NextTok())
                            Expect("=")
                            Dim n As Node = ParseExpr()
                            If Degree(n) > 0 Then Fail("a bound must be a constant")
                            Expect(";")
                            If sfx = "lo" Or sfx = "fx" Then v.Lo = Ev(n, Nothing)
                            If sfx = "up" Or sfx = "fx" Then v.Up = Ev(n, Nothing)
                            If sfx <> "lo" And sfx <> "up" And sfx <> "fx" Then Fail("unknown suffix ." & sfx)
                        Else
                            Fail("unexpected '" & t & "'")
                        End If
                End Select
            Loop

            For Each q As EqDef In eqs
                If q.Sense = 0 Then Fail("equation '" & q.Name & "' is declared but not defined", q.Line)
            Next
            ' The objective variable must appear in one equation only, alone on one side of =e=.
            Dim objEq As EqDef = Nothing
            Dim objBody As Node = Nothing
            If objVar >= 0 Then
                For Each q As EqDef In eqs
                    If Uses(q.Lhs)(objVar) Or Uses(q.Rhs)(objVar) Then
                        If objEq Is Nothing Then objEq = q Else objEq.Sense = 0
                    End If
                Next
                If objEq IsNot Nothing AndAlso objEq.Sense = 5 Then
                    If objEq.Lhs.Op = "v" AndAlso objEq.Lhs.Num = objVar AndAlso Not Uses(objEq.Rhs)(objVar) Then objBody = objEq.Rhs
                    If objEq.Rhs.Op = "v" AndAlso objEq.Rhs.Num = objVar AndAlso Not Uses(objEq.Lhs)(objVar) Then objBody = objEq.Lhs
                End If
                If objBody Is Nothing Then Fail("the objective variable '" & decl(objVar).Name & "' must be defined by one equation " & decl(objVar).Name & " =e= expression", objLine)
            End If

            ' The model's variables are those used in its functions, in the order declared.
            Dim used(decl.Count - 1) As Boolean
            ReDim col(decl.Count - 1)
            For Each q As EqDef In eqs
                If q IsNot objEq Then Uses(New Node With {.Op = "-", .A = q.Lhs, .B = q.Rhs}, used)
            Next
            If objBody IsNot Nothing Then Uses(objBody, used)
            For d As Integer = 0 To decl.Count - 1
                col(d) = If(used(d), mv.Count, -1)
                If used(d) Then mv.Add(decl(d))
            Next
            For Each q As EqDef In eqs
                If q IsNot objEq Then
                    Dim f As Func = NewFunc(q.Name, q.Sense, New Node With {.Op = "-", .A = q.Lhs, .B = q.Rhs})
                    f.Cst = ConstPart(f.Body)
                    f.Lo = If(q.Sense = 2, -Infinity, -f.Cst)
                    f.Up = If(q.Sense = 3, Infinity, -f.Cst)
                    cons.Add(f)
                End If
            Next
            If objBody IsNot Nothing Then objs.Add(NewFunc(objEq.Name, objSense, objBody))
        End Sub

        Private Sub Fail(ByVal msg As String, Optional ByVal line As Integer = 0)
            If line = 0 And toks.Count > 0 Then line = lines(Math.Max(pos - 1, 0))
            Throw New Exception("Line " & line & ": " & msg)
        End Sub

        Private Function NextTok() As String
            If pos >= toks.Count Then Fail("unexpected end of file")
            pos += 1
            Return toks(pos - 1)
        End Function

        Private Sub Expect(ByVal s As String)
            If LCase(NextTok()) <> s Then Fail("expected '" & s & "'")
        End Sub

        Private Function Name(ByVal t As String) As String
            If Not (Char.IsLetter(t(0)) Or t(0) = "_"c) Then Fail("unexpected '" & t & "'")
            Return t
        End Function

        Private Function VarIndex(ByVal t As String) As Integer
            If Not varIx.ContainsKey(Name(t)) Then Fail("'" & t & "' is not a declared variable")
            Return varIx(t)
        End Function

        ''' <summary>
        ''' A declaration sets the type and its default bounds; a variable declared again (for
        ''' example Variables x; then Positive Variables x;) keeps its place.
        ''' </summary>
        Private Sub DeclareVar(ByVal t As String, ByVal kind As String)
            If Not varIx.ContainsKey(t) Then
                varIx(t) = decl.Count
                decl.Add(New VarDef With {.Name = t})
            End If
            Dim v As VarDef = decl(varIx(t))
            v.Type = 6 : v.Lo = -Infinity : v.Up = Infinity
            Select Case kind
                Case "positive" : v.Lo = 0
                Case "negative" : v.Up = 0
                Case "binary" : v.Type = 8 : v.Lo = 0 : v.Up = 1
                Case "integer" : v.Type = 7 : v.Lo = 0 : v.Up = 100
            End Select
        End Sub

        ' Expressions: sums of terms, terms of factors, unary minus, ** (right to left), primaries.
        Private Function ParseExpr() As Node
            Dim n As Node = ParseTerm()
            Do While pos < toks.Count AndAlso (toks(pos) = "+" Or toks(pos) = "-")
                pos += 1
                n = New Node With {.Op = toks(pos - 1), .A = n, .B = ParseTerm()}
            Loop
            Return n
        End Function

        Private Function ParseTerm() As Node
            Dim n As Node = ParseUnary()
            Do While pos < toks.Count AndAlso (toks(pos) = "*" Or toks(pos) = "/")
                pos += 1
                n = New Node With {.Op = toks(pos - 1), .A = n, .B = ParseUnary()}
            Loop
            Return n
        End Function

        Private Function ParseUnary() As Node
            Dim t As String = NextTok()
            If t = "-" Then Return New Node With {.Op = "neg", .A = ParseUnary()}
            If t = "+" Then Return ParseUnary()
            Dim n As Node
            If t = "(" Then
                n = ParseExpr()
                Expect(")")
            ElseIf Char.IsDigit(t(0)) Or (t(0) = "."c And t <> ".." And t.Length > 1) Then
                n = New Node With {.Op = "n", .Num = Val(t)}
            ElseIf LCase(t) = "inf" Then
                n = New Node With {.Op = "n", .Num = Infinity}
            ElseIf Array.IndexOf(New String() {"sqr", "sqrt", "exp", "log"}, LCase(t)) >= 0 Then
                Expect("(")
                n = New Node With {.Op = LCase(t), .A = ParseExpr()}
                Expect(")")
            Else
                n = New Node With {.Op = "v", .Num = VarIndex(t)}
            End If
            If pos < toks.Count AndAlso toks(pos) = "**" Then
                pos += 1
                n = New Node With {.Op = "**", .A = n, .B = ParseUnary()}
            End If
            Return n
        End Function

        ''' <summary>
        ''' Marks in used the declared variables that n contains, and returns used.
        ''' </summary>
        Private Function Uses(ByVal n As Node, Optional ByVal used() As Boolean = Nothing) As Boolean()
            If used Is Nothing Then ReDim used(decl.Count - 1)
            If n.Op = "v" Then used(CInt(n.Num)) = True
            If n.A IsNot Nothing Then Uses(n.A, used)
            If n.B IsNot Nothing Then Uses(n.B, used)
            Return used
        End Function

        ''' <summary>
        ''' 0 constant, 1 linear, 2 quadratic, 3 other nonlinear.
        ''' </summary>
        Private Function Degree(ByVal n As Node) As Integer
            Dim a, b As Integer
            If n.A IsNot Nothing Then a = Degree(n.A)
            If n.B IsNot Nothing Then b = Degree(n.B)
            Select Case n.Op
                Case "n" : Return 0
                Case "v" : Return 1
                Case "+", "-" : Return Math.Max(a, b)
                Case "neg" : Return a
                Case "*" : Return Math.Min(a + b, 3)
                Case "/" : Return If(b = 0, a, 3)
                Case "sqr" : Return Math.Min(2 * a, 3)
                Case "**"
                    If a = 0 And b = 0 Then Return 0
                    If b > 0 Then Return 3
                    ' A whole power of at least 1 keeps a polynomial a polynomial.
                    Dim e As Double = Ev(n.B, Nothing)
                    If e >= 1 And e = Math.Floor(e) Then Return CInt(Math.Min(a * e, 3))
                    Return 3
                Case Else : Return If(a = 0, 0, 3)
            End Select
        End Function

        ''' <summary>
        ''' The sum of the constant terms at the top level of a sum: 3 for x + 3, -8 for (x + y - 3) - 5.
        ''' </summary>
        Private Function ConstPart(ByVal n As Node) As Double
            If Degree(n) = 0 Then Return Ev(n, Nothing)
            Select Case n.Op
                Case "+" : Return ConstPart(n.A) + ConstPart(n.B)
                Case "-" : Return ConstPart(n.A) - ConstPart(n.B)
                Case "neg" : Return -ConstPart(n.A)
            End Select
            Return 0
        End Function

        Private Function NewFunc(ByVal nm As String, ByVal type As Short, ByVal body As Node) As Func
            Dim f As New Func With {.Name = nm, .Type = type, .Body = body}
            Dim used() As Boolean = Uses(body)
            For d As Integer = 0 To decl.Count - 1
                If used(d) Then f.Vars.Add(col(d))
            Next
            f.Shape = CShort(Choose(Degree(body) + 1, 9, 9, 12, 11))
            Return f
        End Function

        Private Function Ev(ByVal n As Node, ByVal x() As Double) As Double
            Select Case n.Op
                Case "n" : Return n.Num
                Case "v" : Return x(col(CInt(n.Num)))
                Case "neg" : Return -Ev(n.A, x)
                Case "+" : Return Ev(n.A, x) + Ev(n.B, x)
                Case "-" : Return Ev(n.A, x) - Ev(n.B, x)
                Case "*" : Return Ev(n.A, x) * Ev(n.B, x)
                Case "/" : Return Ev(n.A, x) / Ev(n.B, x)
                Case "**" : Return Math.Pow(Ev(n.A, x), Ev(n.B, x))
                Case "sqr" : Return Ev(n.A, x) ^ 2
                Case "sqrt" : Return Math.Sqrt(Ev(n.A, x))
                Case "exp" : Return Math.Exp(Ev(n.A, x))
                Case Else : Return Math.Log(Ev(n.A, x))
            End Select
        End Function

        ''' <summary>
        ''' The exact partial derivative of n by model variable j.
        ''' </summary>
        Private Function Dv(ByVal n As Node, ByVal x() As Double, ByVal j As Integer) As Double
            If n.Op = "n" Then Return 0
            If n.Op = "v" Then Return If(col(CInt(n.Num)) = j, 1, 0)
            Dim a As Double = Ev(n.A, x)
            Dim da As Double = Dv(n.A, x, j)
            Dim b, db As Double
            If n.B IsNot Nothing Then b = Ev(n.B, x) : db = Dv(n.B, x, j)
            Select Case n.Op
                Case "neg" : Return -da
                Case "+" : Return da + db
                Case "-" : Return da - db
                Case "*" : Return da * b + a * db
                Case "/" : Return (da * b - a * db) / (b * b)
                Case "**" : Return b * Math.Pow(a, b - 1) * da + If(db = 0, 0, Math.Pow(a, b) * Math.Log(a) * db)
                Case "sqr" : Return 2 * a * da
                Case "sqrt" : Return da / (2 * Math.Sqrt(a))
                Case "exp" : Return Math.Exp(a) * da
                Case Else : Return da / a
            End Select
        End Function

        Private Function Pick(ByVal num As Integer, ByVal type As Short) As Func
            Return If(type = 0, objs(num), cons(num))
        End Function

        Private Function CountType(ByVal f As Func, ByVal type As Short) As Integer
            Dim k As Integer
            For Each j As Integer In f.Vars
                If mv(j).Type = type Then k += 1
            Next
            Return k
        End Function

        Private Function ConsOf(ByVal i As Integer) As List(Of Integer)
            ConsOf = New List(Of Integer)
            For k As Integer = 0 To cons.Count - 1
                If cons(k).Vars.Contains(i) Then ConsOf.Add(k)
            Next
        End Function

        Public Sub GetStats(ByRef s As GAMSStatsType)
            s = New GAMSStatsType With {.n_Var = mv.Count, .n_Con = cons.Count, .n_Obj = objs.Count}
            For Each v As VarDef In mv
                If v.Type = 8 Then s.nBinVar += 1
                If v.Type = 7 Then s.nIntVar += 1
            Next
            For Each f As Func In cons
                s.nNZJacobian += f.Vars.Count
            Next
            For Each f As Func In objs
                s.nNZObj += f.Vars.Count
                If f.Shape <> 9 Then s.nNLObj += 1
            Next
        End Sub
        Public Function VarbName(ByVal i As Integer) As String
            Return mv(i).Name
        End Function
        Public Function VarbType(ByVal i As Integer) As Short
            Return mv(i).Type
        End Function
        Public Function VarbLowerBound(ByVal i As Integer) As Double
            Return mv(i).Lo
        End Function
        Public Function VarbUpperBound(ByVal i As Integer) As Double
            Return mv(i).Up
        End Function
        Public Function VarbNumCons(ByVal i As Integer) As Integer
            Return ConsOf(i).Count
        End Function
        Public Sub VarConNum(ByVal i As Integer, ByRef cons() As Integer)
            cons = ConsOf(i).ToArray()
        End Sub
        Public Function ConName(ByVal i As Integer) As String
            Return cons(i).Name
        End Function
        Public Function ConType(ByVal i As Integer) As Short
            Return cons(i).Type
        End Function
        Public Function ConLowerBound(ByVal i As Integer) As Double
            Return cons(i).Lo
        End Function
        Public Function ConUpperBound(ByVal i As Integer) As Double
            Return cons(i).Up
        End Function
        Public Function ConNumVars(ByVal i As Integer) As Integer
            Return cons(i).Vars.Count
        End Function
        Public Function ConNumRealVars(ByVal i As Integer) As Integer
            Return CountType(cons(i), 6)
        End Function
        Public Function ConNumIntVars(ByVal i As Integer) As Integer
            Return CountType(cons(i), 7)
        End Function
        Public Function ConNumBinVars(ByVal i As Integer) As Integer
            Return CountType(cons(i), 8)
        End Function
        Public Sub ConVarNum(ByVal i As Integer, ByRef vars() As Integer)
            vars = cons(i).Vars.ToArray()
        End Sub
        Public Function ConAlgShape(ByVal i As Integer) As Short
            Return cons(i).Shape
        End Function
        Public Function ObjName(ByVal i As Integer) As String
            Return objs(i).Name
        End Function
        Public Function ObjType(ByVal i As Integer) As Short
            Return objs(i).Type
        End Function
        Public Function ObjNumVars(ByVal i As Integer) As Integer
            Return objs(i).Vars.Count
        End Function
        Public Function ObjNumRealVars(ByVal i As Integer) As Integer
            Return CountType(objs(i), 6)
        End Function
        Public Function ObjNumIntVars(ByVal i As Integer) As Integer
            Return CountType(objs(i), 7)
        End Function
        Public Function ObjNumBinVars(ByVal i As Integer) As Integer
            Return CountType(objs(i), 8)
        End Function
        Public Sub ObjVarNum(ByVal i As Integer, ByRef vars() As Integer)
            vars = objs(i).Vars.ToArray()
        End Sub
        Public Function ObjAlgShape(ByVal i As Integer) As Short
            Return objs(i).Shape
        End Function

        ''' <summary>
        ''' Drops the model read.
        ''' </summary>
        Public Sub CleanUp(ByVal all As Boolean)
            mv.Clear() : cons.Clear() : objs.Clear()
        End Sub

        ''' <summary>
        ''' The value of objective (type 0) or constraint (type 1) num at x, without a constraint's
        ''' constant terms: -1 on success, 0 on a math error (ans unchanged).
        ''' </summary>
        Public Function GetFuncVal(ByVal num As Integer, ByVal type As Short, ByVal x() As Double, ByRef ans As Double) As Integer
            Dim f As Func = Pick(num, type)
            Dim v As Double = Ev(f.Body, x) - f.Cst
            If Double.IsNaN(v) Or Double.IsInfinity(v) Then Return 0
            ans = v
            Return -1
        End Function

        ''' <summary>
        ''' Writes all n_Var entries of g (zero for variables not in the function); -1 on success,
        ''' 0 on a math error. err is always 0: the derivatives are exact.
        ''' </summary>
        Public Function GetGradient(ByVal num As Integer, ByVal type As Short, ByVal x() As Double, ByRef g() As Double, ByRef err As Double) As Integer
            Dim f As Func = Pick(num, type)
            Array.Clear(g, 0, mv.Count)
            err = 0
            For Each j As Integer In f.Vars
                g(j) = Dv(f.Body, x, j)
                If Double.IsNaN(g(j)) Or Double.IsInfinity(g(j)) Then Return 0
            Next
            Return -1
        End Function
    End Class
End Namespace
