' Stand-in for the MPSfileReader library, which is not to be had here: a reader of MPS files with
' the members that the program calls.
Namespace MPSfileReader
    ''' <summary>
    ''' A linear model read from an MPS file (fixed or free format, fields split at blanks). Rows
    ''' and columns are numbered from 0 in the order the file first names them.
    ''' </summary>
    Public Class LPModel
        Private Class Row
            Public Name, Type As String
            Public Rhs As Double
            Public Range As Double = Double.NaN
            Public Cols As New List(Of Integer)
            Public Vals As New List(Of Double)
        End Class
        Private Class Column
            Public Name As String
            Public IsInt As Boolean
            Public Lo As Double = 0
            Public Up As Double = Double.PositiveInfinity
            Public Rows As New List(Of Integer)
        End Class
        Private ReadOnly rows As New List(Of Row)
        Private ReadOnly cols As New List(Of Column)
        Private ReadOnly rowIndex As New Dictionary(Of String, Integer)
        Private ReadOnly colIndex As New Dictionary(Of String, Integer)

        Public ReadOnly Property Name As String

        ''' <summary>
        ''' Reads the file. A malformed file throws a FormatException whose message names the line
        ''' and the fault. A column between the INTORG and INTEND markers is integer, with bounds 0
        ''' and infinity unless BOUNDS says otherwise.
        ''' </summary>
        Public Sub ReadMPS(ByVal fileName As String)
            Dim section As String = ""
            Dim isInt As Boolean
            Dim ln As Integer
            For Each line As String In IO.File.ReadAllLines(fileName)
                ln += 1
                Dim f() As String = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If f.Length = 0 OrElse line.StartsWith("*") Then Continue For
                Try
                    If Not Char.IsWhiteSpace(line(0)) Then
                        section = f(0).ToUpper()
                        Select Case section
                            Case "NAME"
                                _Name = If(f.Length > 1, f(1), "")
                            Case "ENDATA"
                                Return
                            Case "ROWS", "COLUMNS", "RHS", "RANGES", "BOUNDS"
                            Case Else
                                Throw New FormatException("unknown section " & f(0))
                        End Select
                        Continue For
                    End If
                    Select Case section
                        Case "ROWS"
                            If Array.IndexOf(New String() {"N", "L", "G", "E"}, f(0).ToUpper()) < 0 Then Throw New FormatException("unknown row type " & f(0))
                            rowIndex(f(1)) = rows.Count
                            rows.Add(New Row With {.Name = f(1), .Type = f(0).ToUpper()})
                        Case "COLUMNS"
                            If f.Length = 3 AndAlso f(1) = "'MARKER'" Then
                                isInt = (f(2) = "'INTORG'")
                                Continue For
                            End If
                            If Not colIndex.ContainsKey(f(0)) Then
                                colIndex(f(0)) = cols.Count
                                cols.Add(New Column With {.Name = f(0), .IsInt = isInt})
                            End If
                            For p As Integer = 1 To f.Length - 1 Step 2
                                Dim r As Integer = RowOf(f(p))
                                rows(r).Cols.Add(colIndex(f(0)))
                                rows(r).Vals.Add(Num(f(p + 1)))
                                cols(colIndex(f(0))).Rows.Add(r)
                            Next p
                        Case "RHS", "RANGES"
                            For p As Integer = 1 To f.Length - 1 Step 2
                                If section = "RHS" Then rows(RowOf(f(p))).Rhs = Num(f(p + 1)) Else rows(RowOf(f(p))).Range = Num(f(p + 1))
                            Next p
                        Case "BOUNDS"
                            If Not colIndex.ContainsKey(f(2)) Then Throw New FormatException("unknown column " & f(2))
                            With cols(colIndex(f(2)))
                                Select Case f(0).ToUpper()
                                    Case "UP"
                                        .Up = Num(f(3))
                                        ' A negative upper bound over the default lower bound 0 frees the lower bound.
                                        If .Up < 0 And .Lo = 0 Then .Lo = Double.NegativeInfinity
                                    Case "LO"
                                        .Lo = Num(f(3))
                                    Case "FX"
                                        .Lo = Num(f(3))
                                        .Up = .Lo
                                    Case "FR"
                                        .Lo = Double.NegativeInfinity
                                        .Up = Double.PositiveInfinity
                                    Case "MI"
                                        .Lo = Double.NegativeInfinity
                                    Case "PL"
                                        .Up = Double.PositiveInfinity
                                    Case "BV"
                                        .IsInt = True
                                        .Lo = 0
                                        .Up = 1
                                    Case "UI"
                                        .IsInt = True
                                        .Up = Num(f(3))
                                    Case "LI"
                                        .IsInt = True
                                        .Lo = Num(f(3))
                                    Case Else
                                        Throw New FormatException("unknown bound type " & f(0))
                                End Select
                            End With
                        Case Else
                            Throw New FormatException("data outside a section")
                    End Select
                Catch ex As IndexOutOfRangeException
                    Throw New FormatException("Line " & ln & ": a field is missing")
                Catch ex As FormatException
                    Throw New FormatException("Line " & ln & ": " & ex.Message)
                End Try
            Next line
            Throw New FormatException("no ENDATA line")
        End Sub

        Private Function RowOf(ByVal rowName As String) As Integer
            If Not rowIndex.TryGetValue(rowName, RowOf) Then Throw New FormatException("unknown row " & rowName)
        End Function

        Private Function Num(ByVal s As String) As Double
            If Not Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Num) Then Throw New FormatException("not a number: " & s)
        End Function

        Public ReadOnly Property NumberOfRows As Integer
            Get
                Return rows.Count
            End Get
        End Property
        Public ReadOnly Property NumberOfColumns As Integer
            Get
                Return cols.Count
            End Get
        End Property
        Public Function RowName(ByVal row As Integer) As String
            Return rows(row).Name
        End Function
        Public Function ColName(ByVal col As Integer) As String
            Return cols(col).Name
        End Function
        Public Function ColLowerBound(ByVal col As Integer) As Double
            Return cols(col).Lo
        End Function
        Public Function ColUpperBound(ByVal col As Integer) As Double
            Return cols(col).Up
        End Function

        ''' <summary>
        ''' The bounds of a row's value. RANGES value R on a row with RHS b: L gives b-|R| to b, G
        ''' gives b to b+|R|, E gives b to b+R when R is positive and b+R to b when negative.
        ''' </summary>
        Public Function RowLowerBound(ByVal row As Integer) As Double
            With rows(row)
                Select Case .Type
                    Case "L"
                        Return If(Double.IsNaN(.Range), Double.NegativeInfinity, .Rhs - Math.Abs(.Range))
                    Case "G"
                        Return .Rhs
                    Case "E"
                        Return If(.Range < 0, .Rhs + .Range, .Rhs)
                End Select
                Return Double.NegativeInfinity
            End With
        End Function
        Public Function RowUpperBound(ByVal row As Integer) As Double
            With rows(row)
                Select Case .Type
                    Case "L"
                        Return .Rhs
                    Case "G"
                        Return If(Double.IsNaN(.Range), Double.PositiveInfinity, .Rhs + Math.Abs(.Range))
                    Case "E"
                        Return If(.Range > 0, .Rhs + .Range, .Rhs)
                End Select
                Return Double.PositiveInfinity
            End With
        End Function

        ''' <summary>
        ''' "N", "L", "G" or "E" as declared; a constraint row with a RANGES entry is "R".
        ''' </summary>
        Public Function get_RowType(ByVal row As Integer) As String
            With rows(row)
                Return If(.Type <> "N" And Not Double.IsNaN(.Range), "R", .Type)
            End With
        End Function

        ''' <summary>
        ''' "R" real; an integer column is "B" when its bounds are 0 and 1, else "I".
        ''' </summary>
        Public Function get_ColType(ByVal col As Integer) As String
            With cols(col)
                If Not .IsInt Then Return "R"
                Return If(.Lo = 0 And .Up = 1, "B", "I")
            End With
        End Function
        Public Function get_ColNumberElements(ByVal col As Integer) As Integer
            Return cols(col).Rows.Count
        End Function
        Public Function get_ColElementrow(ByVal col As Integer, ByVal k As Integer) As Integer
            Return cols(col).Rows(k)
        End Function
        Public Function get_RowNumberElements(ByVal row As Integer) As Integer
            Return rows(row).Cols.Count
        End Function
        Public Function get_RowElementCol(ByVal row As Integer, ByVal k As Integer) As Integer
            Return rows(row).Cols(k)
        End Function
        Public Function get_RowElementValue(ByVal row As Integer, ByVal k As Integer) As Double
            Return rows(row).Vals(k)
        End Function

        ''' <summary>
        ''' The row's sum of coefficient times x at the column; returns -1 (success).
        ''' </summary>
        Public Function RowBodyValue(ByVal row As Integer, ByVal x() As Double, ByRef ans As Double) As Integer
            ans = 0
            For k As Integer = 0 To rows(row).Cols.Count - 1
                ans += rows(row).Vals(k) * x(rows(row).Cols(k))
            Next k
            Return -1
        End Function

        ''' <summary>
        ''' Writes every entry of g (one per column): the row's coefficients, 0 elsewhere; returns -1.
        ''' </summary>
        Public Function RowGradient(ByVal row As Integer, ByRef g() As Double) As Integer
            Array.Clear(g, 0, g.Length)
            For k As Integer = 0 To rows(row).Cols.Count - 1
                g(rows(row).Cols(k)) += rows(row).Vals(k)
            Next k
            Return -1
        End Function

        ''' <summary>
        ''' The row as text, e.g. "LIM1: 1 X - 2 Y &lt;= 5" or, ranged, "R1: 2 &lt;= 1 X + 1 Y &lt;= 6".
        ''' </summary>
        Public Function RowEquation(ByVal row As Integer) As String
            Dim body As String = ""
            With rows(row)
                For k As Integer = 0 To .Cols.Count - 1
                    If k > 0 Then
                        body &= If(.Vals(k) < 0, " - ", " + ")
                    ElseIf .Vals(k) < 0 Then
                        body = "-"
                    End If
                    body &= CStr(Math.Abs(.Vals(k))) & " " & cols(.Cols(k)).Name
                Next k
                If body = "" Then body = "0"
                Select Case get_RowType(row)
                    Case "L"
                        body &= " <= " & CStr(.Rhs)
                    Case "G"
                        body &= " >= " & CStr(.Rhs)
                    Case "E"
                        body &= " = " & CStr(.Rhs)
                    Case "R"
                        body = CStr(RowLowerBound(row)) & " <= " & body & " <= " & CStr(RowUpperBound(row))
                End Select
                Return .Name & ": " & body
            End With
        End Function

        ''' <summary>
        ''' Shows every row's equation in a window.
        ''' </summary>
        Public Sub ViewEquations(ByVal modal As Boolean)
            ShowRows(Name, Enumerable.Range(0, rows.Count), modal)
        End Sub

        ''' <summary>
        ''' Shows the k-th constraint (the k-th row that is not N), counted from 0.
        ''' </summary>
        Public Sub ViewBindingRow(ByVal k As Integer, ByVal modal As Boolean)
            ShowRows(Name, Enumerable.Range(0, rows.Count).Where(Function(i) rows(i).Type <> "N").Skip(k).Take(1), modal)
        End Sub

        ''' <summary>
        ''' Shows the k-th objective (the k-th N row), counted from 0.
        ''' </summary>
        Public Sub ViewNonBindingRow(ByVal k As Integer, ByVal modal As Boolean)
            ShowRows(Name, Enumerable.Range(0, rows.Count).Where(Function(i) rows(i).Type = "N").Skip(k).Take(1), modal)
        End Sub

        Private Sub ShowRows(ByVal title As String, ByVal which As IEnumerable(Of Integer), ByVal modal As Boolean)
            Dim box As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill,
                .Text = String.Join(vbCrLf, which.Select(Function(i) RowEquation(i)))}
            Dim frm As New Form With {.Text = title, .Width = 600, .Height = 300}
            frm.Controls.Add(box)
            If modal Then frm.ShowDialog() Else frm.Show()
        End Sub
    End Class
End Namespace
