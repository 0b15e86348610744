' Stands in for the MYOB AccountRight SDK's service plumbing: what every service does before it reads
' or writes a company file (the online sign-in check, the user check), and GetRange with AccountRight's
' paging, filtering and ordering over the lists of a JSON company file.

Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Services.Query

Namespace MYOB.AccountRight.SDK.Services.Generic

    Public MustInherit Class ServiceBase
        Private Const LocalBaseUrl As String = "http://localhost:8080/accountright"

        Private ReadOnly _configuration As IApiConfiguration
        Private ReadOnly _tokenService As IOAuthKeyService

        ''' <summary>credentialFactory is accepted as the program passes it (Nothing) and not used.</summary>
        Protected Sub New(ByVal configuration As IApiConfiguration, ByVal credentialFactory As Object, ByVal tokenService As IOAuthKeyService)
            _configuration = configuration
            _tokenService = tokenService
        End Sub

        Friend ReadOnly Property BaseUrl As String
            Get
                If _configuration Is Nothing OrElse String.IsNullOrEmpty(_configuration.ApiBaseUrl) Then Return LocalBaseUrl
                Return _configuration.ApiBaseUrl
            End Get
        End Property

        ''' <summary>
        ''' For an online configuration (one with a client id) the signed-in user's access token must
        ''' be live; an expired one is renewed through the sign-in service and handed back to the token
        ''' holder. A local or network library needs no sign-in.
        ''' </summary>
        Friend Sub CheckSignIn()
            If _configuration Is Nothing OrElse String.IsNullOrEmpty(_configuration.ClientId) Then Return
            If _tokenService Is Nothing OrElse _tokenService.OAuthResponse Is Nothing Then Throw ApiCommunicationException.Unauthorized()
            Dim tokens As OAuthTokens = _tokenService.OAuthResponse
            If tokens.HasExpired Then
                tokens = New OAuthService(_configuration).RenewTokens(tokens)
                _tokenService.OAuthResponse = tokens
            End If
            If Not OAuthService.IsLive(tokens.AccessToken) Then Throw ApiCommunicationException.Unauthorized()
        End Sub

        Friend Function Open(ByVal cf As CompanyFile, ByVal credentials As CompanyFileCredentials) As CompanyFileData
            CheckSignIn()
            Return CompanyFileLibrary.Open(cf, credentials)
        End Function

        Friend Function Change(Of TResult)(ByVal cf As CompanyFile, ByVal credentials As CompanyFileCredentials,
                                          ByVal work As Func(Of CompanyFileData, TResult)) As TResult
            CheckSignIn()
            Return CompanyFileLibrary.Change(cf, credentials, work)
        End Function

        ''' <summary>The URI of a resource of the company file, e.g. ".../{id}/Contact/Customer/?$top=100".</summary>
        Friend Function ResourceUri(ByVal cf As CompanyFile, ByVal resourcePath As String, ByVal query As String) As Uri
            Dim fileUri As String = If(cf.Uri IsNot Nothing, cf.Uri.AbsoluteUri, BaseUrl & "/" & cf.Id.ToString())
            Return New Uri(fileUri.TrimEnd("/"c) & "/" & resourcePath & "/" & If(query, ""))
        End Function
    End Class

    ''' <summary>A service that lists one kind of record with GetRange.</summary>
    Public MustInherit Class RangeServiceBase(Of T)
        Inherits ServiceBase

        Protected Sub New(ByVal configuration As IApiConfiguration, ByVal credentialFactory As Object, ByVal tokenService As IOAuthKeyService)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        ''' <summary>The resource's path below the company file, e.g. "Contact/Customer".</summary>
        Friend MustOverride ReadOnly Property ResourcePath As String

        ''' <summary>All records of this kind in the file, in the file's order.</summary>
        Friend MustOverride Function Records(ByVal data As CompanyFileData) As IEnumerable(Of T)

        ''' <summary>
        ''' One page of the records that queryString selects ("" for the first page of all, or the
        ''' Query of the previous page's NextPageLink). eTag is accepted as the program passes it
        ''' (Nothing) and not used.
        ''' </summary>
        Public Function GetRange(ByVal cf As CompanyFile, ByVal queryString As String, ByVal credentials As CompanyFileCredentials,
                                 Optional ByVal eTag As String = Nothing) As PagedCollection(Of T)
            Dim data As CompanyFileData = Open(cf, credentials)
            Dim query As ODataQuery = ODataQuery.Parse(queryString)
            Dim total As Long
            Dim nextQuery As String = Nothing
            Dim page As T() = query.Apply(Records(data), total, nextQuery)
            Dim nextLink As Uri = If(nextQuery Is Nothing, Nothing, ResourceUri(cf, ResourcePath, nextQuery))
            Return New PagedCollection(Of T)(page, nextLink, total)
        End Function
    End Class

End Namespace
