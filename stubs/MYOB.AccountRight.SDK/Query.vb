' Stands in for the query part of AccountRight's API, as the MYOB AccountRight SDK passes it on:
' the OData options $filter, $orderby, $top and $skip of a GetRange query string, applied to the
' records of a JSON company file. AccountRight gives 400 records a page unless $top says otherwise
' (at most 1000); Count is the number of all records the query matches.

Imports System.Reflection
Imports System.Text
Imports MYOB.AccountRight.SDK.Services.Filters

Namespace MYOB.AccountRight.SDK.Services.Query

    ''' <summary>The options of one GetRange query string.</summary>
    Public NotInheritable Class ODataQuery
        Private Const DefaultPageSize As Integer = 400
        Private Const MaxPageSize As Integer = 1000

        Private _filterText As String = ""
        Private _orderByText As String = ""
        Private _top As Integer? = Nothing
        Private _skip As Integer = 0

        Private Sub New()
        End Sub

        ''' <summary>Reads e.g. "?$filter=Date ge datetime'2026-01-01'&amp;$top=100&amp;$skip=0", escaped or not.</summary>
        Friend Shared Function Parse(ByVal queryString As String) As ODataQuery
            Dim query As New ODataQuery
            Dim text As String = If(queryString, "").Trim()
            If text.StartsWith("?") Then text = text.Substring(1)
            For Each part As String In text.Split("&"c)
                If part.Trim() = "" Then Continue For
                Dim equalsAt As Integer = part.IndexOf("="c)
                Dim name As String = Uri.UnescapeDataString(If(equalsAt < 0, part, part.Substring(0, equalsAt))).Trim()
                Dim value As String = If(equalsAt < 0, "", Uri.UnescapeDataString(part.Substring(equalsAt + 1)).Trim())
                Select Case name.ToLowerInvariant()
                    Case "$filter"
                        query._filterText = value
                    Case "$orderby"
                        query._orderByText = value
                    Case "$top"
                        Dim top As Integer
                        If Not Integer.TryParse(value, NumberStyles.None, CultureInfo.InvariantCulture, top) OrElse top > MaxPageSize Then
                            Throw ApiCommunicationException.BadRequest("$top", "$top must be a whole number from 0 to " & MaxPageSize)
                        End If
                        query._top = top
                    Case "$skip"
                        If Not Integer.TryParse(value, NumberStyles.None, CultureInfo.InvariantCulture, query._skip) Then
                            Throw ApiCommunicationException.BadRequest("$skip", "$skip must be a whole number")
                        End If
                    Case Else
                        If name.StartsWith("$") Then
                            Throw ApiCommunicationException.BadRequest(name, "The query option " & name & " is not supported")
                        End If
                End Select
            Next
            Return query
        End Function

        ''' <summary>
        ''' Filters, orders and pages records. Gives the page, the number of all matching records and,
        ''' when more follow, the query string of the next page.
        ''' </summary>
        Friend Function Apply(Of T)(ByVal records As IEnumerable(Of T), ByRef total As Long, ByRef nextQuery As String) As T()
            ' The AccountRight API filters, orders and pages on its own side, and the SDK only
            ' receives the page; here every record of the file is read and worked through in
            ' memory, so total and the next query both come from that full list.
            Dim matching As IEnumerable(Of T) = records
            If _filterText <> "" Then
                Dim filter As ODataFilter = ODataFilter.Parse(_filterText, GetType(T))
                matching = matching.Where(Function(r) filter.Test(r))
            End If
            matching = Order(matching)
            Dim all As List(Of T) = matching.ToList()
            Dim pageSize As Integer = If(_top, DefaultPageSize)
            Dim page As T() = all.Skip(_skip).Take(pageSize).ToArray()
            total = all.Count
            nextQuery = Nothing
            If pageSize > 0 AndAlso _skip + pageSize < all.Count Then nextQuery = QueryString(_skip + pageSize, pageSize)
            Return page
        End Function

        ''' <summary>
        ''' The SDK takes the next page from the NextPageLink the API returns; here that link is
        ''' rebuilt from this query's own options with the new $skip and $top.
        ''' </summary>
        Private Function QueryString(ByVal skip As Integer, ByVal top As Integer) As String
            Dim text As New StringBuilder("?")
            If _filterText <> "" Then text.Append("$filter=").Append(_filterText).Append("&")
            If _orderByText <> "" Then text.Append("$orderby=").Append(_orderByText).Append("&")
            text.Append("$top=").Append(top.ToString(CultureInfo.InvariantCulture))
            text.Append("&$skip=").Append(skip.ToString(CultureInfo.InvariantCulture))
            Return text.ToString()
        End Function

        ''' <summary>Sorts by "$orderby=Field [asc|desc], ..."; the file's own order otherwise.</summary>
        Private Function Order(Of T)(ByVal records As IEnumerable(Of T)) As IEnumerable(Of T)
            If _orderByText = "" Then Return records
            Dim ordered As IOrderedEnumerable(Of T) = Nothing
            For Each clause As String In _orderByText.Split(","c)
                Dim words As String() = clause.Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                If words.Length = 0 OrElse words.Length > 2 Then Throw ApiCommunicationException.BadRequest("$orderby", "The $orderby option is not understood: " & _orderByText)
                Dim descending As Boolean = False
                If words.Length = 2 Then
                    If String.Equals(words(1), "desc", StringComparison.OrdinalIgnoreCase) Then
                        descending = True
                    ElseIf Not String.Equals(words(1), "asc", StringComparison.OrdinalIgnoreCase) Then
                        Throw ApiCommunicationException.BadRequest("$orderby", "The $orderby option is not understood: " & _orderByText)
                    End If
                End If
                Dim fieldPath As PropertyPath = PropertyPath.Find(GetType(T), words(0))
                Dim key As Func(Of T, Object) = Function(r) fieldPath.ValueOf(r)
                If ordered Is Nothing Then
                    ordered = If(descending, records.OrderByDescending(key, ValueComparer.Instance), records.OrderBy(key, ValueComparer.Instance))
                Else
                    ordered = If(descending, ordered.ThenByDescending(key, ValueComparer.Instance), ordered.ThenBy(key, ValueComparer.Instance))
                End If
            Next
            Return ordered
        End Function
    End Class

    ''' <summary>A property of a record named as OData names it, e.g. "Customer/UID".</summary>
    Friend NotInheritable Class PropertyPath
        Private ReadOnly _steps As PropertyInfo()

        Private Sub New(ByVal steps As PropertyInfo())
            _steps = steps
        End Sub

        Friend ReadOnly Property ValueType As Type
            Get
                Return _steps(_steps.Length - 1).PropertyType
            End Get
        End Property

        Friend Shared Function Find(ByVal recordType As Type, ByVal name As String) As PropertyPath
            Dim steps As New List(Of PropertyInfo)
            Dim current As Type = recordType
            For Each part As String In name.Split("/"c)
                Dim found As PropertyInfo = current.GetProperty(part, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If found Is Nothing Then Throw ApiCommunicationException.BadRequest(name, "Could not find a property named '" & name & "'")
                steps.Add(found)
                current = found.PropertyType
            Next
            Return New PropertyPath(steps.ToArray())
        End Function

        Friend Function ValueOf(ByVal record As Object) As Object
            Dim value As Object = record
            For Each stepInfo As PropertyInfo In _steps
                If value Is Nothing Then Return Nothing
                value = stepInfo.GetValue(value, Nothing)
            Next
            Return value
        End Function
    End Class

    ''' <summary>
    ''' Orders values as AccountRight's lists do: no value first, text without regard to case, UIDs
    ''' by their text form.
    ''' </summary>
    Friend NotInheritable Class ValueComparer
        Implements IComparer(Of Object)

        Friend Shared ReadOnly Instance As New ValueComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
            If x Is Nothing OrElse y Is Nothing Then Return If(x Is Nothing, If(y Is Nothing, 0, -1), 1)
            If TypeOf x Is String OrElse TypeOf x Is Guid Then
                Return StringComparer.OrdinalIgnoreCase.Compare(x.ToString(), y.ToString())
            End If
            Return DirectCast(x, IComparable).CompareTo(y)
        End Function
    End Class

End Namespace
