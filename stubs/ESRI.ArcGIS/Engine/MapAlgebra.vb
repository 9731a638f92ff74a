' Stand-in engine for ArcObjects rasters: evaluates, cell by cell, the raster-calculator (map algebra)
' expressions this project writes, over RasterGrid rasters. Rasters are named by a quoted path
' ("C:\x\a.tif") or by a bound name ([R1]); numbers, + - * /, unary minus, parentheses, the comparisons
' > < >= <= == != = <>, & and |, and the functions Abs, Square, SquareRoot, Sqrt, Exp, Ln, Log10,
' Pow/Power, Con (two or three arguments), SetNull, IsNull, Float and Int. NoData in gives NoData out.
' The result lies on the grid of the first raster in the expression; other rasters are sampled at its
' cell centres (NoData outside them).
Imports System.Globalization
Imports System.Text

Namespace ESRI.ArcGIS.StandIn

    Public NotInheritable Class MapAlgebra

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Evaluates an expression; [name] (or "name") refers to a raster in bindings (names compared
        ''' ignoring case), any other quoted text is a raster path.
        ''' </summary>
        Public Shared Function Evaluate(expression As String, bindings As IDictionary(Of String, RasterGrid)) As RasterGrid
            If String.IsNullOrEmpty(expression) Then Throw New ArgumentException("Empty map algebra expression.")
            Dim p As New Parser(expression)
            Dim tree = p.ParseAll()

            ' Rasters, in the order the expression names them.
            Dim grids As New Dictionary(Of String, RasterGrid)(StringComparer.OrdinalIgnoreCase)
            Dim first As RasterGrid = Nothing
            For Each ref In p.RasterRefs
                Dim key = ref.Key
                If grids.ContainsKey(key) Then Continue For
                Dim g As RasterGrid = Nothing
                If bindings IsNot Nothing Then
                    For Each kv In bindings
                        If String.Equals(kv.Key, ref.Name, StringComparison.OrdinalIgnoreCase) Then g = kv.Value : Exit For
                    Next
                End If
                If g Is Nothing Then
                    If ref.Bracketed Then Throw New ArgumentException("Map algebra: no raster is bound to [" & ref.Name & "].")
                    g = RasterGrid.Load(ref.Name)
                End If
                grids(key) = g
                If first Is Nothing Then first = g
            Next
            If first Is Nothing Then Throw New ArgumentException("Map algebra: the expression names no raster: " & expression)

            ' Every other raster is sampled onto the first raster's extent and cell size. By
            ' default, Spatial Analyst instead uses the intersection of the inputs' extents and
            ' the largest input cell size.
            Dim ctx As New EvalContext With {.Grid = first, .Grids = grids}
            Dim values = tree.Eval(ctx)
            Dim result = RasterGrid.CreateLike(first)
            result.NoDataValue = RasterGrid.DefaultNoDataValue
            For i = 0 To values.Length - 1
                Dim v = CSng(values(i))
                result.Values(i) = If(Single.IsInfinity(v), Single.NaN, v)
            Next
            Return result
        End Function

#Region "Evaluation"
        Private Class EvalContext
            Public Grid As RasterGrid
            Public Grids As Dictionary(Of String, RasterGrid)
            Public ReadOnly Property Count As Integer
                Get
                    Return Grid.Values.Length
                End Get
            End Property

            ''' <summary>The raster's cells on the output grid, as Double (NaN for NoData).</summary>
            Public Function Cells(key As String) As Double()
                Dim src = Grids(key)
                Dim out(Count - 1) As Double
                If src Is Grid OrElse src.SameGridAs(Grid) Then
                    For i = 0 To out.Length - 1
                        out(i) = src.Values(i)
                    Next
                Else
                    For r = 0 To Grid.Rows - 1
                        Dim y = Grid.CellCentreY(r)
                        For c = 0 To Grid.Columns - 1
                            out(r * Grid.Columns + c) = src.ValueAt(Grid.CellCentreX(c), y)
                        Next
                    Next
                End If
                Return out
            End Function
        End Class

        Private MustInherit Class Node
            Public MustOverride Function Eval(ctx As EvalContext) As Double()
        End Class

        Private Class NumberNode
            Inherits Node
            Public Value As Double
            Public Overrides Function Eval(ctx As EvalContext) As Double()
                Dim out(ctx.Count - 1) As Double
                For i = 0 To out.Length - 1
                    out(i) = Value
                Next
                Return out
            End Function
        End Class

        Private Class RasterRef
            Inherits Node
            Public Name As String
            Public Bracketed As Boolean
            ''' <summary>Cache key: the bound name, or the file a path resolves to.</summary>
            Public ReadOnly Property Key As String
                Get
                    Return If(Bracketed, "[" & Name & "]", Name)
                End Get
            End Property
            Public Overrides Function Eval(ctx As EvalContext) As Double()
                Return ctx.Cells(Key)
            End Function
        End Class

        Private Class UnaryNode
            Inherits Node
            Public Op As String
            Public Operand As Node
            Public Overrides Function Eval(ctx As EvalContext) As Double()
                Dim a = Operand.Eval(ctx)
                If Op = "-" Then
                    For i = 0 To a.Length - 1
                        a(i) = -a(i)
                    Next
                End If
                Return a
            End Function
        End Class

        Private Class BinaryNode
            Inherits Node
            Public Op As String
            Public Left, Right As Node
            Public Overrides Function Eval(ctx As EvalContext) As Double()
                Dim a = Left.Eval(ctx), b = Right.Eval(ctx)
                For i = 0 To a.Length - 1
                    Dim x = a(i), y = b(i)
                    If Double.IsNaN(x) OrElse Double.IsNaN(y) Then
                        a(i) = Double.NaN
                        Continue For
                    End If
                    Select Case Op
                        Case "+" : a(i) = x + y
                        Case "-" : a(i) = x - y
                        Case "*" : a(i) = x * y
                        Case "/" : a(i) = If(y = 0, Double.NaN, x / y)
                        Case ">" : a(i) = If(x > y, 1, 0)
                        Case "<" : a(i) = If(x < y, 1, 0)
                        Case ">=" : a(i) = If(x >= y, 1, 0)
                        Case "<=" : a(i) = If(x <= y, 1, 0)
                        Case "==", "=" : a(i) = If(x = y, 1, 0)
                        Case "!=", "<>" : a(i) = If(x <> y, 1, 0)
                        Case "&" : a(i) = If(x <> 0 AndAlso y <> 0, 1, 0)
                        Case "|" : a(i) = If(x <> 0 OrElse y <> 0, 1, 0)
                    End Select
                Next
                Return a
            End Function
        End Class

        Private Class CallNode
            Inherits Node
            Public Name As String
            Public Args As New List(Of Node)

            Private Sub Arity(min As Integer, max As Integer)
                If Args.Count < min OrElse Args.Count > max Then
                    Throw New ArgumentException("Map algebra: " & Name & " takes " & If(min = max, min.ToString(), min & " to " & max) & " argument(s).")
                End If
            End Sub

            Public Overrides Function Eval(ctx As EvalContext) As Double()
                Select Case Name.ToLowerInvariant()
                    Case "con"
                        Arity(2, 3)
                        Dim c = Args(0).Eval(ctx), t = Args(1).Eval(ctx)
                        Dim f = If(Args.Count = 3, Args(2).Eval(ctx), Nothing)
                        For i = 0 To c.Length - 1
                            If Double.IsNaN(c(i)) Then Continue For
                            c(i) = If(c(i) <> 0, t(i), If(f Is Nothing, Double.NaN, f(i)))
                        Next
                        Return c
                    Case "setnull"
                        Arity(2, 2)
                        Dim c = Args(0).Eval(ctx), v = Args(1).Eval(ctx)
                        For i = 0 To c.Length - 1
                            If Double.IsNaN(c(i)) Then Continue For
                            c(i) = If(c(i) <> 0, Double.NaN, v(i))
                        Next
                        Return c
                    Case "isnull"
                        Arity(1, 1)
                        Dim a = Args(0).Eval(ctx)
                        For i = 0 To a.Length - 1
                            a(i) = If(Double.IsNaN(a(i)), 1, 0)
                        Next
                        Return a
                    Case "pow", "power"
                        Arity(2, 2)
                        Dim a = Args(0).Eval(ctx), b = Args(1).Eval(ctx)
                        For i = 0 To a.Length - 1
                            ' Math.Pow(NaN, 0) is 1, so a NoData cell raised to the power zero
                            ' gives 1 here. Spatial Analyst gives NoData for any NoData input.
                            a(i) = Math.Pow(a(i), b(i))
                        Next
                        Return a
                End Select

                Arity(1, 1)
                Dim x = Args(0).Eval(ctx)
                Dim fn As Func(Of Double, Double)
                Select Case Name.ToLowerInvariant()
                    Case "abs" : fn = AddressOf Math.Abs
                    Case "square" : fn = Function(v) v * v
                    Case "squareroot", "sqrt" : fn = AddressOf Math.Sqrt
                    Case "exp" : fn = AddressOf Math.Exp
                    Case "ln", "log" : fn = AddressOf Math.Log
                    Case "log10" : fn = AddressOf Math.Log10
                    Case "float" : fn = Function(v) v
                    Case "int" : fn = AddressOf Math.Truncate
                    Case Else
                        ' Functions outside this list, such as the trigonometric ones, throw here,
                        ' though Spatial Analyst map algebra provides them.
                        Throw New NotSupportedException("Map algebra function " & Name)
                End Select
                For i = 0 To x.Length - 1
                    If Not Double.IsNaN(x(i)) Then x(i) = fn(x(i))
                Next
                Return x
            End Function
        End Class
#End Region

#Region "Parsing"
        Private Class Parser
            Private ReadOnly _text As String
            Private ReadOnly _tokens As New List(Of String)
            Private _pos As Integer
            Public ReadOnly RasterRefs As New List(Of RasterRef)

            Public Sub New(text As String)
                _text = text
                Tokenize()
            End Sub

            Private Sub Tokenize()
                Dim i = 0
                Do While i < _text.Length
                    Dim ch = _text(i)
                    If Char.IsWhiteSpace(ch) Then
                        i += 1
                    ElseIf ch = """"c OrElse ch = "["c Then
                        Dim close = If(ch = """"c, """"c, "]"c)
                        Dim j = _text.IndexOf(close, i + 1)
                        If j < 0 Then Throw Syntax("unclosed " & ch)
                        _tokens.Add(ch & _text.Substring(i + 1, j - i - 1))
                        i = j + 1
                    ElseIf Char.IsDigit(ch) OrElse (ch = "."c AndAlso i + 1 < _text.Length AndAlso Char.IsDigit(_text(i + 1))) Then
                        Dim j = i
                        Do While j < _text.Length AndAlso (Char.IsDigit(_text(j)) OrElse _text(j) = "."c)
                            j += 1
                        Loop
                        If j < _text.Length AndAlso (_text(j) = "e"c OrElse _text(j) = "E"c) Then
                            Dim k = j + 1
                            If k < _text.Length AndAlso (_text(k) = "+"c OrElse _text(k) = "-"c) Then k += 1
                            If k < _text.Length AndAlso Char.IsDigit(_text(k)) Then
                                j = k
                                Do While j < _text.Length AndAlso Char.IsDigit(_text(j))
                                    j += 1
                                Loop
                            End If
                        End If
                        _tokens.Add("#" & _text.Substring(i, j - i))
                        i = j
                    ElseIf Char.IsLetter(ch) OrElse ch = "_"c Then
                        Dim j = i
                        Do While j < _text.Length AndAlso (Char.IsLetterOrDigit(_text(j)) OrElse _text(j) = "_"c)
                            j += 1
                        Loop
                        _tokens.Add("$" & _text.Substring(i, j - i))
                        i = j
                    Else
                        Dim two = If(i + 1 < _text.Length, _text.Substring(i, 2), "")
                        If two = "==" OrElse two = "!=" OrElse two = "<>" OrElse two = ">=" OrElse two = "<=" Then
                            _tokens.Add(two) : i += 2
                        ElseIf "+-*/()<>=,&|".IndexOf(ch) >= 0 Then
                            _tokens.Add(ch.ToString()) : i += 1
                        Else
                            Throw Syntax("unexpected character '" & ch & "'")
                        End If
                    End If
                Loop
            End Sub

            Private Function Syntax(message As String) As Exception
                Return New ArgumentException("Map algebra syntax error (" & message & ") in: " & _text)
            End Function

            Private ReadOnly Property Peek As String
                Get
                    Return If(_pos < _tokens.Count, _tokens(_pos), "")
                End Get
            End Property

            Private Function Accept(tok As String) As Boolean
                If Peek = tok Then _pos += 1 : Return True
                Return False
            End Function

            Private Sub Expect(tok As String)
                If Not Accept(tok) Then Throw Syntax("expected '" & tok & "'")
            End Sub

            Public Function ParseAll() As Node
                Dim n = ParseOr()
                If _pos < _tokens.Count Then Throw Syntax("unexpected '" & Peek & "'")
                Return n
            End Function

            Private Function Binary(left As Node, op As String, right As Node) As Node
                Return New BinaryNode With {.Op = op, .Left = left, .Right = right}
            End Function

            Private Function ParseOr() As Node
                Dim n = ParseAnd()
                Do While Peek = "|"
                    _pos += 1 : n = Binary(n, "|", ParseAnd())
                Loop
                Return n
            End Function

            Private Function ParseAnd() As Node
                Dim n = ParseComparison()
                Do While Peek = "&"
                    _pos += 1 : n = Binary(n, "&", ParseComparison())
                Loop
                Return n
            End Function

            Private Function ParseComparison() As Node
                Dim n = ParseAdditive()
                Do While {">", "<", ">=", "<=", "==", "=", "!=", "<>"}.Contains(Peek)
                    Dim op = Peek : _pos += 1
                    n = Binary(n, op, ParseAdditive())
                Loop
                Return n
            End Function

            Private Function ParseAdditive() As Node
                Dim n = ParseTerm()
                Do While Peek = "+" OrElse Peek = "-"
                    Dim op = Peek : _pos += 1
                    n = Binary(n, op, ParseTerm())
                Loop
                Return n
            End Function

            Private Function ParseTerm() As Node
                Dim n = ParseUnary()
                Do While Peek = "*" OrElse Peek = "/"
                    Dim op = Peek : _pos += 1
                    n = Binary(n, op, ParseUnary())
                Loop
                Return n
            End Function

            Private Function ParseUnary() As Node
                If Peek = "-" OrElse Peek = "+" Then
                    Dim op = Peek : _pos += 1
                    Return New UnaryNode With {.Op = op, .Operand = ParseUnary()}
                End If
                Return ParsePrimary()
            End Function

            Private Function ParsePrimary() As Node
                Dim tok = Peek
                If tok = "" Then Throw Syntax("unexpected end")
                _pos += 1
                If tok = "(" Then
                    Dim n = ParseOr()
                    Expect(")")
                    Return n
                End If
                Select Case tok(0)
                    Case "#"c
                        Dim v As Double
                        If Not Double.TryParse(tok.Substring(1), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Throw Syntax("bad number " & tok.Substring(1))
                        Return New NumberNode With {.Value = v}
                    Case """"c, "["c
                        Dim r As New RasterRef With {.Name = tok.Substring(1), .Bracketed = (tok(0) = "["c)}
                        RasterRefs.Add(r)
                        Return r
                    Case "$"c
                        Dim c As New CallNode With {.Name = tok.Substring(1)}
                        Expect("(")
                        If Not Accept(")") Then
                            Do
                                c.Args.Add(ParseOr())
                            Loop While Accept(",")
                            Expect(")")
                        End If
                        Return c
                End Select
                Throw Syntax("unexpected '" & tok & "'")
            End Function
        End Class
#End Region

    End Class

End Namespace
