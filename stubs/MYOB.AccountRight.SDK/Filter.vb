' Stands in for the $filter part of AccountRight's API, as the MYOB AccountRight SDK passes it on:
' comparisons (eq, ne, gt, ge, lt, le) of a record's properties with literals (datetime'...',
' guid'...', '...', numbers, true, false, null), joined with and, or, not and brackets, e.g.
' "Date ge datetime'2026-01-01' and Date le datetime'2026-03-31'".

Imports MYOB.AccountRight.SDK.Services.Query

Namespace MYOB.AccountRight.SDK.Services.Filters

    ''' <summary>A parsed $filter, tested against one record at a time.</summary>
    Public NotInheritable Class ODataFilter
        Private ReadOnly _text As String
        Private ReadOnly _tokens As List(Of String)
        Private _position As Integer
        Private ReadOnly _recordType As Type
        Private _root As Node

        Private Sub New(ByVal text As String, ByVal recordType As Type)
            _text = text
            _recordType = recordType
            _tokens = Tokenize(text)
        End Sub

        ''' <summary>Parses text for records of recordType; names must be properties of it.</summary>
        Friend Shared Function Parse(ByVal text As String, ByVal recordType As Type) As ODataFilter
            Dim filter As New ODataFilter(text, recordType)
            filter._root = filter.ParseOr()
            If filter._position <> filter._tokens.Count Then filter.Fail()
            Return filter
        End Function

        Friend Function Test(ByVal record As Object) As Boolean
            Return _root.Test(record)
        End Function

        Private Sub Fail()
            Throw ApiCommunicationException.BadRequest("$filter", "The $filter option is not understood: " & _text)
        End Sub

        Private Function Peek() As String
            Return If(_position < _tokens.Count, _tokens(_position), Nothing)
        End Function

        Private Function [Next]() As String
            If _position >= _tokens.Count Then Fail()
            _position += 1
            Return _tokens(_position - 1)
        End Function

        Private Function IsWord(ByVal token As String, ByVal word As String) As Boolean
            Return token IsNot Nothing AndAlso String.Equals(token, word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function ParseOr() As Node
            Dim left As Node = ParseAnd()
            While IsWord(Peek(), "or")
                [Next]()
                left = New JoinNode(left, ParseAnd(), False)
            End While
            Return left
        End Function

        Private Function ParseAnd() As Node
            Dim left As Node = ParseUnary()
            While IsWord(Peek(), "and")
                [Next]()
                left = New JoinNode(left, ParseUnary(), True)
            End While
            Return left
        End Function

        Private Function ParseUnary() As Node
            If IsWord(Peek(), "not") Then
                [Next]()
                Return New NotNode(ParseUnary())
            End If
            If Peek() = "(" Then
                [Next]()
                Dim inner As Node = ParseOr()
                If [Next]() <> ")" Then Fail()
                Return inner
            End If
            ' The left side must be a property name and the right side a literal. A literal on the
            ' left, or a function such as substringof or startswith, which AccountRight's $filter
            ' accepts, is refused here with a 400 Bad Request.
            Dim name As String = [Next]()
            If Not (Char.IsLetter(name(0)) OrElse name(0) = "_"c) Then Fail()
            Dim op As String = [Next]().ToLowerInvariant()
            If Array.IndexOf({"eq", "ne", "gt", "ge", "lt", "le"}, op) < 0 Then Fail()
            Dim path As PropertyPath = PropertyPath.Find(_recordType, name)
            Return New CompareNode(path, op, Literal([Next](), path.ValueType))
        End Function

        ''' <summary>Turns a literal token into a value of the property's type.</summary>
        Private Function Literal(ByVal token As String, ByVal target As Type) As Object
            Dim underlying As Type = If(Nullable.GetUnderlyingType(target), target)
            If IsWord(token, "null") Then Return Nothing
            Try
                If token.StartsWith("datetime'", StringComparison.OrdinalIgnoreCase) Then
                    If underlying IsNot GetType(DateTime) Then Fail()
                    Return DateTime.Parse(Unquote(token.Substring(8)), CultureInfo.InvariantCulture, DateTimeStyles.None)
                End If
                If token.StartsWith("guid'", StringComparison.OrdinalIgnoreCase) Then
                    If underlying IsNot GetType(Guid) Then Fail()
                    Return Guid.Parse(Unquote(token.Substring(4)))
                End If
                If token.StartsWith("'") Then
                    Dim text As String = Unquote(token)
                    If underlying Is GetType(String) Then Return text
                    If underlying Is GetType(Guid) Then Return Guid.Parse(text)
                    If underlying.IsEnum Then Return [Enum].Parse(underlying, text, True)
                    If underlying Is GetType(DateTime) Then Return DateTime.Parse(text, CultureInfo.InvariantCulture, DateTimeStyles.None)
                    Fail()
                End If
                If IsWord(token, "true") OrElse IsWord(token, "false") Then
                    If underlying IsNot GetType(Boolean) Then Fail()
                    Return Boolean.Parse(token)
                End If
                Dim number As Decimal
                If Decimal.TryParse(token.TrimEnd("m"c, "M"c, "d"c, "D"c), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
                    If underlying.IsEnum OrElse underlying Is GetType(String) OrElse underlying Is GetType(Boolean) _
                       OrElse underlying Is GetType(Guid) OrElse underlying Is GetType(DateTime) Then Fail()
                    Return Convert.ChangeType(number, underlying, CultureInfo.InvariantCulture)
                End If
            Catch ex As FormatException
                Fail()
            Catch ex As OverflowException
                Fail()
            Catch ex As ArgumentException
                Fail()
            End Try
            Fail()
            Return Nothing
        End Function

        Private Function Unquote(ByVal quoted As String) As String
            If quoted.Length < 2 OrElse Not quoted.StartsWith("'") OrElse Not quoted.EndsWith("'") Then Fail()
            Return quoted.Substring(1, quoted.Length - 2).Replace("''", "'")
        End Function

        ''' <summary>Splits the filter into names, operators, literals and brackets.</summary>
        Private Shared Function Tokenize(ByVal text As String) As List(Of String)
            Dim tokens As New List(Of String)
            Dim i As Integer = 0
            While i < text.Length
                Dim c As Char = text(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "("c OrElse c = ")"c Then
                    tokens.Add(c.ToString())
                    i += 1
                Else
                    Dim start As Integer = i
                    ' A word may run straight into a quoted part (datetime'...'), which may hold spaces.
                    While i < text.Length AndAlso Not Char.IsWhiteSpace(text(i)) AndAlso text(i) <> "("c AndAlso text(i) <> ")"c
                        If text(i) = "'"c Then
                            i += 1
                            While i < text.Length
                                If text(i) = "'"c Then
                                    If i + 1 < text.Length AndAlso text(i + 1) = "'"c Then
                                        i += 2
                                        Continue While
                                    End If
                                    Exit While
                                End If
                                i += 1
                            End While
                        End If
                        i += 1
                    End While
                    tokens.Add(text.Substring(start, Math.Min(i, text.Length) - start))
                End If
            End While
            Return tokens
        End Function

        Private MustInherit Class Node
            Public MustOverride Function Test(ByVal record As Object) As Boolean
        End Class

        Private NotInheritable Class JoinNode
            Inherits Node
            Private ReadOnly _left As Node
            Private ReadOnly _right As Node
            Private ReadOnly _both As Boolean

            Public Sub New(ByVal left As Node, ByVal right As Node, ByVal both As Boolean)
                _left = left
                _right = right
                _both = both
            End Sub

            Public Overrides Function Test(ByVal record As Object) As Boolean
                If _both Then Return _left.Test(record) AndAlso _right.Test(record)
                Return _left.Test(record) OrElse _right.Test(record)
            End Function
        End Class

        Private NotInheritable Class NotNode
            Inherits Node
            Private ReadOnly _inner As Node

            Public Sub New(ByVal inner As Node)
                _inner = inner
            End Sub

            Public Overrides Function Test(ByVal record As Object) As Boolean
                Return Not _inner.Test(record)
            End Function
        End Class

        Private NotInheritable Class CompareNode
            Inherits Node
            Private ReadOnly _path As PropertyPath
            Private ReadOnly _op As String
            Private ReadOnly _value As Object

            Public Sub New(ByVal path As PropertyPath, ByVal op As String, ByVal value As Object)
                _path = path
                _op = op
                _value = value
            End Sub

            Public Overrides Function Test(ByVal record As Object) As Boolean
                Dim actual As Object = _path.ValueOf(record)
                If actual Is Nothing OrElse _value Is Nothing Then
                    Dim same As Boolean = actual Is Nothing AndAlso _value Is Nothing
                    If _op = "eq" Then Return same
                    If _op = "ne" Then Return Not same
                    Return False
                End If
                Dim order As Integer = ValueComparer.Instance.Compare(actual, _value)
                Select Case _op
                    Case "eq" : Return order = 0
                    Case "ne" : Return order <> 0
                    Case "gt" : Return order > 0
                    Case "ge" : Return order >= 0
                    Case "lt" : Return order < 0
                    Case Else : Return order <= 0
                End Select
            End Function
        End Class
    End Class

End Namespace
