' Stand-in for GDAL's .NET binding (namespace OSGeo.OSR): only what this project calls. A spatial
' reference is parsed from its WKT text into a tree of nodes.
Namespace OSGeo.OSR

    Public Class SpatialReference
        Private ReadOnly _root As WktNode

        ''' <summary>Parses the WKT; empty or unreadable text gives a reference with no nodes.</summary>
        Public Sub New(wkt As String)
            If Not String.IsNullOrWhiteSpace(wkt) Then
                Try
                    Dim pos = 0
                    _root = WktNode.Parse(wkt, pos)
                Catch ex As FormatException
                    _root = Nothing
                End Try
            End If
        End Sub

        ''' <summary>
        ''' The value of child number iChild of the first node named name (depth first, ignoring case),
        ''' or Nothing when there is no such node or child.
        ''' </summary>
        Public Function GetAttrValue(name As String, iChild As Integer) As String
            If _root Is Nothing Then Return Nothing
            Dim n = _root.Find(name)
            If n Is Nothing OrElse iChild < 0 OrElse iChild >= n.Children.Count Then Return Nothing
            Return n.Children(iChild).Value
        End Function

        Private Class WktNode
            Public Value As String
            Public ReadOnly Children As New List(Of WktNode)

            Public Function Find(name As String) As WktNode
                If String.Equals(Value, name, StringComparison.OrdinalIgnoreCase) AndAlso Children.Count > 0 Then Return Me
                For Each c In Children
                    Dim f = c.Find(name)
                    If f IsNot Nothing Then Return f
                Next
                Return Nothing
            End Function

            ''' <summary>Reads one node: a keyword or value, then optionally [children] or (children).</summary>
            Public Shared Function Parse(text As String, ByRef pos As Integer) As WktNode
                SkipSpace(text, pos)
                Dim n As New WktNode
                If pos >= text.Length Then Throw New FormatException("WKT ends early")
                If text(pos) = """"c Then
                    Dim j = text.IndexOf(""""c, pos + 1)
                    If j < 0 Then Throw New FormatException("unclosed quote in WKT")
                    n.Value = text.Substring(pos + 1, j - pos - 1)
                    pos = j + 1
                Else
                    Dim j = pos
                    Do While j < text.Length AndAlso "[](),""".IndexOf(text(j)) < 0
                        j += 1
                    Loop
                    n.Value = text.Substring(pos, j - pos).Trim()
                    pos = j
                End If
                SkipSpace(text, pos)
                If pos < text.Length AndAlso (text(pos) = "["c OrElse text(pos) = "("c) Then
                    pos += 1
                    Do
                        n.Children.Add(Parse(text, pos))
                        SkipSpace(text, pos)
                        If pos >= text.Length Then Throw New FormatException("unclosed bracket in WKT")
                        Dim ch = text(pos)
                        pos += 1
                        If ch = "]"c OrElse ch = ")"c Then Exit Do
                        If ch <> ","c Then Throw New FormatException("unexpected '" & ch & "' in WKT")
                    Loop
                End If
                Return n
            End Function

            Private Shared Sub SkipSpace(text As String, ByRef pos As Integer)
                Do While pos < text.Length AndAlso Char.IsWhiteSpace(text(pos))
                    pos += 1
                Loop
            End Sub
        End Class
    End Class

End Namespace
