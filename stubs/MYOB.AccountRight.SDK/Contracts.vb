' Stands in for the MYOB AccountRight SDK's contracts: the company file as AccountRight lists it, the
' company's own details, paged results and identifiers. The values come from the JSON company files.

Namespace MYOB.AccountRight.SDK.Contracts

    ''' <summary>A company file in the library.</summary>
    Public Class CompanyFile
        Public Property Id As Guid
        Public Property Name As String
        ''' <summary>The file's place in the library, folders joined with "\" as AccountRight shows them.</summary>
        Public Property LibraryPath As String
        Public Property ProductVersion As String
        Public Property ProductLevel As ProductLevel
        Public Property Uri As Uri
    End Class

    Public Class ProductLevel
        Public Property Name As String
    End Class

    ''' <summary>The company's own details (the company information of the file).</summary>
    Public Class Company
        Public Property CompanyName As String
        ''' <summary>Several lines, separated by CR LF.</summary>
        Public Property Address As String
        Public Property PhoneNumber As String
        Public Property FaxNumber As String
        Public Property EmailAddress As String
        Public Property SerialNumber As String
    End Class

End Namespace

Namespace MYOB.AccountRight.SDK.Contracts.Version2

    ''' <summary>
    ''' One page of a list. Count is the number of all records the query matches, not the size of
    ''' this page; NextPageLink is Nothing on the last page.
    ''' </summary>
    Public Class PagedCollection(Of T)
        Friend Sub New(ByVal items As T(), ByVal nextPageLink As Uri, ByVal count As Long?)
            Me.Items = items
            Me.NextPageLink = nextPageLink
            Me.Count = count
        End Sub

        Public Property Items As T()
        Public Property NextPageLink As Uri
        Public Property Count As Long?
    End Class

    ''' <summary>A label and value pair: identifiers, custom lists and custom fields.</summary>
    Public Class Identifier
        Public Property Label As String
        Public Property Value As String
    End Class

End Namespace
