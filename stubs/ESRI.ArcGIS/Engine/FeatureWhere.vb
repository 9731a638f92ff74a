' Stand-in engine for ArcObjects feature classes: the where clause of a query filter (the SQL subset of
' shapefile queries), evaluated on the engine's rows. Only what this project writes: comparisons of a field
' ("FIELD", [FIELD] or FIELD) with a number, a 'string' or another field (= <> != < <= > >=), IS [NOT] NULL,
' [NOT] LIKE, [NOT] IN (...), [NOT] BETWEEN ... AND ..., joined with AND, OR, NOT and parentheses.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Namespace ESRI.ArcGIS.StandIn

    ''' <summary>A parsed where clause. Parse gives Nothing for an empty clause (every row matches).</summary>
    Public NotInheritable Class FeatureWhereClause

        Private Enum TokKind
            Ident
            QuotedIdent
            Str
            Num
            Op
            LParen
            RParen
            Comma
            EndOfText
        End Enum

        Private Structure Token
            Public Kind As TokKind
            Public Text As String
            Public Sub New(kind As TokKind, text As String)
                Me.Kind = kind
                Me.Text = text
            End Sub
        End Structure

        ' Expression tree: each node evaluates a row to a value (operands) or a three-valued truth.
        Private MustInherit Class Node
            Public MustOverride Function Eval(row As FeatureRow) As Object
        End Class

        Private Class LiteralNode
            Inherits Node
            Public Value As Object
            Public Overrides Function Eval(row As FeatureRow) As Object
                Return Value
            End Function
        End Class

        Private Class FieldNode
            Inherits Node
            Public Index As Integer
            Public Overrides Function Eval(row As FeatureRow) As Object
                Return row.Value(Index)
            End Function
        End Class

        Private Class NegateNode
            Inherits Node
            Public Operand As Node
            Public Overrides Function Eval(row As FeatureRow) As Object
                Dim v As Object = Operand.Eval(row)
                If IsNull(v) Then Return DBNull.Value
                Return -ToDouble(v)
            End Function
        End Class

        Private Class CompareNode
            Inherits Node
            Public Op As String
            Public Left As Node
            Public Right As Node
            Public Overrides Function Eval(row As FeatureRow) As Object
                Dim c As Integer? = Compare(Left.Eval(row), Right.Eval(row))
                If Not c.HasValue Then Return Nothing
                Select Case Op
                    Case "=" : Return c.Value = 0
                    Case "<>", "!=" : Return c.Value <> 0
                    Case "<" : Return c.Value < 0
                    Case "<=" : Return c.Value <= 0
                    Case ">" : Return c.Value > 0
                    Case ">=" : Return c.Value >= 0
                End Select
                Throw New InvalidOperationException(Op)
            End Function
        End Class

        Private Class IsNullNode
            Inherits Node
            Public Operand As Node
            Public Negated As Boolean
            Public Overrides Function Eval(row As FeatureRow) As Object
                Return IsNull(Operand.Eval(row)) <> Negated
            End Function
        End Class

        Private Class LikeNode
            Inherits Node
            Public Operand As Node
            Public Pattern As Regex
            Public Negated As Boolean
            Public Overrides Function Eval(row As FeatureRow) As Object
                Dim v As Object = Operand.Eval(row)
                If IsNull(v) Then Return Nothing
                Return Pattern.IsMatch(ToText(v)) <> Negated
            End Function
        End Class

        Private Class InNode
            Inherits Node
            Public Operand As Node
            Public Items As New List(Of Node)
            Public Negated As Boolean
            Public Overrides Function Eval(row As FeatureRow) As Object
                Dim v As Object = Operand.Eval(row)
                If IsNull(v) Then Return Nothing
                Dim unknown As Boolean = False
                For Each it In Items
                    Dim c As Integer? = Compare(v, it.Eval(row))
                    If Not c.HasValue Then
                        unknown = True
                    ElseIf c.Value = 0 Then
                        Return Not Negated
                    End If
                Next
                If unknown Then Return Nothing
                Return Negated
            End Function
        End Class

        Private Class BetweenNode
            Inherits Node
            Public Operand As Node
            Public Low As Node
            Public High As Node
            Public Negated As Boolean
            Public Overrides Function Eval(row As FeatureRow) As Object
                Dim v As Object = Operand.Eval(row)
                Dim a As Integer? = Compare(v, Low.Eval(row))
                Dim b As Integer? = Compare(v, High.Eval(row))
                If Not a.HasValue OrElse Not b.HasValue Then Return Nothing
                Return (a.Value >= 0 AndAlso b.Value <= 0) <> Negated
            End Function
        End Class

        Private Class LogicNode
            Inherits Node
            Public Op As String
            Public Left As Node
            Public Right As Node
            Public Overrides Function Eval(row As FeatureRow) As Object
                Dim l As Boolean? = Truth(Left.Eval(row))
                If Op = "AND" AndAlso l.HasValue AndAlso Not l.Value Then Return False
                If Op = "OR" AndAlso l.HasValue AndAlso l.Value Then Return True
                Dim r As Boolean? = Truth(Right.Eval(row))
                If Op = "AND" Then
                    If r.HasValue AndAlso Not r.Value Then Return False
                    If l.HasValue AndAlso r.HasValue Then Return True
                Else
                    If r.HasValue AndAlso r.Value Then Return True
                    If l.HasValue AndAlso r.HasValue Then Return False
                End If
                Return Nothing
            End Function
        End Class

        Private Class NotNode
            Inherits Node
            Public Operand As Node
            Public Overrides Function Eval(row As FeatureRow) As Object
                Dim v As Boolean? = Truth(Operand.Eval(row))
                If Not v.HasValue Then Return Nothing
                Return Not v.Value
            End Function
        End Class

        Private ReadOnly m_root As Node
        Private ReadOnly m_text As String

        Private Sub New(root As Node, text As String)
            m_root = root
            m_text = text
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return m_text
            End Get
        End Property

        ''' <summary>True when the clause holds for the row (an unknown result, from a null, counts as False).</summary>
        Public Function Matches(row As FeatureRow) As Boolean
            Dim t As Boolean? = Truth(m_root.Eval(row))
            Return t.HasValue AndAlso t.Value
        End Function

        ''' <summary>Parses the clause against the table's fields; Nothing for an empty clause. Throws
        ''' ArgumentException for a clause it cannot read or a field the table does not have.</summary>
        Public Shared Function Parse(whereClause As String, table As FeatureTable) As FeatureWhereClause
            If String.IsNullOrWhiteSpace(whereClause) Then Return Nothing
            Dim p As New Parser(whereClause, table)
            Return New FeatureWhereClause(p.ParseAll(), whereClause)
        End Function

        ' ---- values ----

        Private Shared Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Private Shared Function Truth(v As Object) As Boolean?
            If IsNull(v) Then Return Nothing
            If TypeOf v Is Boolean Then Return CBool(v)
            Throw New ArgumentException("A where clause term is not a condition.")
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse
                TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Byte
        End Function

        Private Shared Function ToDouble(v As Object) As Double
            If IsNumber(v) Then Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
            Dim d As Double
            If Double.TryParse(ToText(v), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            Throw New ArgumentException("'" & ToText(v) & "' is not a number.")
        End Function

        Private Shared Function ToText(v As Object) As String
            If TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
            Return v.ToString()
        End Function

        ''' <summary>Compares two values: numbers as numbers (a string that reads as a number counts), dates as
        ''' dates, everything else as text (case-sensitive, as shapefile queries are). Nothing when a side is null.</summary>
        Private Shared Function Compare(a As Object, b As Object) As Integer?
            If IsNull(a) OrElse IsNull(b) Then Return Nothing
            If IsNumber(a) OrElse IsNumber(b) Then
                Dim x, y As Double
                If TryNumber(a, x) AndAlso TryNumber(b, y) Then Return x.CompareTo(y)
            End If
            If TypeOf a Is DateTime OrElse TypeOf b Is DateTime Then
                Dim x, y As DateTime
                If TryDate(a, x) AndAlso TryDate(b, y) Then Return x.CompareTo(y)
            End If
            Return Math.Sign(String.CompareOrdinal(ToText(a), ToText(b)))
        End Function

        Private Shared Function TryNumber(v As Object, ByRef d As Double) As Boolean
            If IsNumber(v) Then
                d = Convert.ToDouble(v, CultureInfo.InvariantCulture)
                Return True
            End If
            Return Double.TryParse(ToText(v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, d)
        End Function

        Private Shared Function TryDate(v As Object, ByRef d As DateTime) As Boolean
            If TypeOf v Is DateTime Then
                d = CDate(v)
                Return True
            End If
            Return DateTime.TryParse(ToText(v), CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Function

        ' ---- parser ----

        Private Class Parser
            Private ReadOnly m_tokens As New List(Of Token)
            Private m_pos As Integer
            Private ReadOnly m_table As FeatureTable
            Private ReadOnly m_text As String

            Public Sub New(text As String, table As FeatureTable)
                m_text = text
                m_table = table
                Tokenize(text)
            End Sub

            Private Function Fail(message As String) As Exception
                Return New ArgumentException("Invalid where clause '" & m_text & "': " & message)
            End Function

            Private Sub Tokenize(s As String)
                Dim i As Integer = 0
                While i < s.Length
                    Dim c As Char = s(i)
                    If Char.IsWhiteSpace(c) Then
                        i += 1
                    ElseIf c = """"c OrElse c = "["c Then
                        Dim close As Char = If(c = """"c, """"c, "]"c)
                        Dim j As Integer = s.IndexOf(close, i + 1)
                        If j < 0 Then Throw Fail("unclosed field name")
                        m_tokens.Add(New Token(TokKind.QuotedIdent, s.Substring(i + 1, j - i - 1)))
                        i = j + 1
                    ElseIf c = "'"c Then
                        Dim sb As New StringBuilder()
                        Dim j As Integer = i + 1
                        Do
                            If j >= s.Length Then Throw Fail("unclosed string")
                            If s(j) = "'"c Then
                                If j + 1 < s.Length AndAlso s(j + 1) = "'"c Then
                                    sb.Append("'"c)
                                    j += 2
                                Else
                                    Exit Do
                                End If
                            Else
                                sb.Append(s(j))
                                j += 1
                            End If
                        Loop
                        m_tokens.Add(New Token(TokKind.Str, sb.ToString()))
                        i = j + 1
                    ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
                        Dim j As Integer = i
                        While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                            j += 1
                        End While
                        If j < s.Length AndAlso (s(j) = "e"c OrElse s(j) = "E"c) Then
                            Dim k As Integer = j + 1
                            If k < s.Length AndAlso (s(k) = "+"c OrElse s(k) = "-"c) Then k += 1
                            If k < s.Length AndAlso Char.IsDigit(s(k)) Then
                                j = k
                                While j < s.Length AndAlso Char.IsDigit(s(j))
                                    j += 1
                                End While
                            End If
                        End If
                        m_tokens.Add(New Token(TokKind.Num, s.Substring(i, j - i)))
                        i = j
                    ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                        Dim j As Integer = i
                        While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "."c)
                            j += 1
                        End While
                        m_tokens.Add(New Token(TokKind.Ident, s.Substring(i, j - i)))
                        i = j
                    ElseIf c = "("c Then
                        m_tokens.Add(New Token(TokKind.LParen, "(")) : i += 1
                    ElseIf c = ")"c Then
                        m_tokens.Add(New Token(TokKind.RParen, ")")) : i += 1
                    ElseIf c = ","c Then
                        m_tokens.Add(New Token(TokKind.Comma, ",")) : i += 1
                    ElseIf c = "<"c OrElse c = ">"c OrElse c = "!"c OrElse c = "="c Then
                        Dim two As String = If(i + 1 < s.Length, s.Substring(i, 2), "")
                        If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" Then
                            m_tokens.Add(New Token(TokKind.Op, two)) : i += 2
                        ElseIf c = "!"c Then
                            Throw Fail("unexpected '!'")
                        Else
                            m_tokens.Add(New Token(TokKind.Op, c.ToString())) : i += 1
                        End If
                    ElseIf c = "-"c OrElse c = "+"c Then
                        m_tokens.Add(New Token(TokKind.Op, c.ToString())) : i += 1
                    Else
                        Throw Fail("unexpected '" & c & "'")
                    End If
                End While
                m_tokens.Add(New Token(TokKind.EndOfText, ""))
            End Sub

            Private ReadOnly Property Current As Token
                Get
                    Return m_tokens(m_pos)
                End Get
            End Property

            Private Function IsKeyword(word As String) As Boolean
                Return Current.Kind = TokKind.Ident AndAlso String.Equals(Current.Text, word, StringComparison.OrdinalIgnoreCase)
            End Function

            Private Function AcceptKeyword(word As String) As Boolean
                If IsKeyword(word) Then
                    m_pos += 1
                    Return True
                End If
                Return False
            End Function

            Private Sub Expect(kind As TokKind, what As String)
                If Current.Kind <> kind Then Throw Fail(what & " expected")
                m_pos += 1
            End Sub

            Public Function ParseAll() As Node
                Dim n As Node = ParseOr()
                If Current.Kind <> TokKind.EndOfText Then Throw Fail("unexpected '" & Current.Text & "'")
                Return n
            End Function

            Private Function ParseOr() As Node
                Dim n As Node = ParseAnd()
                While AcceptKeyword("OR")
                    n = New LogicNode With {.Op = "OR", .Left = n, .Right = ParseAnd()}
                End While
                Return n
            End Function

            Private Function ParseAnd() As Node
                Dim n As Node = ParseNot()
                While AcceptKeyword("AND")
                    n = New LogicNode With {.Op = "AND", .Left = n, .Right = ParseNot()}
                End While
                Return n
            End Function

            Private Function ParseNot() As Node
                If AcceptKeyword("NOT") Then Return New NotNode With {.Operand = ParseNot()}
                Return ParsePredicate()
            End Function

            Private Function ParsePredicate() As Node
                ' A parenthesised condition, unless it is a parenthesised operand followed by an operator.
                If Current.Kind = TokKind.LParen Then
                    Dim save As Integer = m_pos
                    m_pos += 1
                    Dim inner As Node = Nothing
                    Try
                        inner = ParseOr()
                    Catch ex As ArgumentException
                        inner = Nothing
                    End Try
                    If inner IsNot Nothing AndAlso Current.Kind = TokKind.RParen Then
                        m_pos += 1
                        Return inner
                    End If
                    m_pos = save
                End If
                Dim left As Node = ParseOperand()
                If Current.Kind = TokKind.Op AndAlso Current.Text <> "-" AndAlso Current.Text <> "+" Then
                    Dim op As String = Current.Text
                    m_pos += 1
                    Return New CompareNode With {.Op = op, .Left = left, .Right = ParseOperand()}
                End If
                If AcceptKeyword("IS") Then
                    Dim neg As Boolean = AcceptKeyword("NOT")
                    If Not AcceptKeyword("NULL") Then Throw Fail("NULL expected after IS")
                    Return New IsNullNode With {.Operand = left, .Negated = neg}
                End If
                Dim negated As Boolean = AcceptKeyword("NOT")
                If AcceptKeyword("LIKE") Then
                    If Current.Kind <> TokKind.Str Then Throw Fail("a string pattern expected after LIKE")
                    Dim pat As String = Current.Text
                    m_pos += 1
                    Dim esc As Char = ChrW(0)
                    If AcceptKeyword("ESCAPE") Then
                        If Current.Kind <> TokKind.Str OrElse Current.Text.Length <> 1 Then Throw Fail("one escape character expected")
                        esc = Current.Text(0)
                        m_pos += 1
                    End If
                    Return New LikeNode With {.Operand = left, .Pattern = LikeToRegex(pat, esc), .Negated = negated}
                End If
                If AcceptKeyword("IN") Then
                    Expect(TokKind.LParen, "'('")
                    Dim n As New InNode With {.Operand = left, .Negated = negated}
                    Do
                        n.Items.Add(ParseOperand())
                        If Current.Kind = TokKind.Comma Then
                            m_pos += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    Expect(TokKind.RParen, "')'")
                    Return n
                End If
                If AcceptKeyword("BETWEEN") Then
                    Dim low As Node = ParseOperand()
                    If Not AcceptKeyword("AND") Then Throw Fail("AND expected in BETWEEN")
                    Return New BetweenNode With {.Operand = left, .Low = low, .High = ParseOperand(), .Negated = negated}
                End If
                Throw Fail("a comparison expected after '" & m_tokens(Math.Max(0, m_pos - 1)).Text & "'")
            End Function

            Private Function ParseOperand() As Node
                Dim t As Token = Current
                Select Case t.Kind
                    Case TokKind.Op
                        If t.Text = "-" Then
                            m_pos += 1
                            Return New NegateNode With {.Operand = ParseOperand()}
                        ElseIf t.Text = "+" Then
                            m_pos += 1
                            Return ParseOperand()
                        End If
                    Case TokKind.Num
                        m_pos += 1
                        Return New LiteralNode With {.Value = Double.Parse(t.Text, NumberStyles.Float, CultureInfo.InvariantCulture)}
                    Case TokKind.Str
                        m_pos += 1
                        Return New LiteralNode With {.Value = t.Text}
                    Case TokKind.QuotedIdent
                        m_pos += 1
                        Return FieldRef(t.Text)
                    Case TokKind.LParen
                        m_pos += 1
                        Dim n As Node = ParseOperand()
                        Expect(TokKind.RParen, "')'")
                        Return n
                    Case TokKind.Ident
                        If String.Equals(t.Text, "NULL", StringComparison.OrdinalIgnoreCase) Then
                            m_pos += 1
                            Return New LiteralNode With {.Value = DBNull.Value}
                        End If
                        If (String.Equals(t.Text, "date", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(t.Text, "timestamp", StringComparison.OrdinalIgnoreCase)) _
                            AndAlso m_tokens(m_pos + 1).Kind = TokKind.Str Then
                            m_pos += 2
                            Dim d As DateTime
                            If Not DateTime.TryParse(m_tokens(m_pos - 1).Text, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Throw Fail("bad date")
                            Return New LiteralNode With {.Value = d}
                        End If
                        m_pos += 1
                        Return FieldRef(t.Text)
                End Select
                Throw Fail("a field or a value expected at '" & t.Text & "'")
            End Function

            Private Function FieldRef(name As String) As Node
                Dim i As Integer = m_table.FindField(name)
                If i < 0 Then Throw Fail("no field '" & name & "'")
                If m_table.Field(i).Type = FeatureFieldType.Geometry Then Throw Fail("the shape field cannot be compared")
                Return New FieldNode With {.Index = i}
            End Function

            ''' <summary>SQL LIKE to a regular expression: % any run, _ one character; case-insensitive.</summary>
            Private Shared Function LikeToRegex(pattern As String, esc As Char) As Regex
                Dim sb As New StringBuilder("^")
                Dim i As Integer = 0
                While i < pattern.Length
                    Dim c As Char = pattern(i)
                    If esc <> ChrW(0) AndAlso c = esc AndAlso i + 1 < pattern.Length Then
                        sb.Append(Regex.Escape(pattern(i + 1).ToString()))
                        i += 2
                        Continue While
                    End If
                    If c = "%"c Then
                        sb.Append(".*")
                    ElseIf c = "_"c Then
                        sb.Append(".")
                    Else
                        sb.Append(Regex.Escape(c.ToString()))
                    End If
                    i += 1
                End While
                sb.Append("$")
                Return New Regex(sb.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
            End Function
        End Class
    End Class

End Namespace
