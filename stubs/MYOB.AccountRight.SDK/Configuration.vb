' Stands in for the MYOB AccountRight SDK (configuration and credentials). There is no AccountRight
' service here: every base URL, local, network or online, resolves to the company-file library folder
' (see Library.vb).

Namespace MYOB.AccountRight.SDK

    ''' <summary>
    ''' What a service needs to know about where AccountRight is and, for online files, which
    ''' application signs in.
    ''' </summary>
    Public Interface IApiConfiguration
        ReadOnly Property ApiBaseUrl As String
        ReadOnly Property ClientId As String
        ReadOnly Property ClientSecret As String
        ReadOnly Property RedirectUrl As String
    End Interface

    Public Class ApiConfiguration
        Implements IApiConfiguration

        Private ReadOnly _apiBaseUrl As String
        Private ReadOnly _clientId As String
        Private ReadOnly _clientSecret As String
        Private ReadOnly _redirectUrl As String

        ''' <summary>A local or network library, e.g. "http://localhost:8080/accountright".</summary>
        Public Sub New(ByVal apiBaseUrl As String)
            _apiBaseUrl = apiBaseUrl
            _clientId = ""
            _clientSecret = ""
            _redirectUrl = ""
        End Sub

        ''' <summary>
        ''' Online files: the application's client id and secret and its sign-in redirect URL.
        ''' generateUris and the last argument (Nothing from the program) are accepted as given;
        ''' this stand-in always builds the company file URIs from apiBaseUrl.
        ''' </summary>
        Public Sub New(ByVal clientId As String, ByVal clientSecret As String, ByVal redirectUrl As String,
                       ByVal apiBaseUrl As String, ByVal generateUris As Boolean, ByVal apiKey As String)
            _clientId = If(clientId, "")
            _clientSecret = If(clientSecret, "")
            _redirectUrl = If(redirectUrl, "")
            _apiBaseUrl = apiBaseUrl
        End Sub

        Public ReadOnly Property ApiBaseUrl As String Implements IApiConfiguration.ApiBaseUrl
            Get
                Return _apiBaseUrl
            End Get
        End Property

        Public ReadOnly Property ClientId As String Implements IApiConfiguration.ClientId
            Get
                Return _clientId
            End Get
        End Property

        Public ReadOnly Property ClientSecret As String Implements IApiConfiguration.ClientSecret
            Get
                Return _clientSecret
            End Get
        End Property

        Public ReadOnly Property RedirectUrl As String Implements IApiConfiguration.RedirectUrl
            Get
                Return _redirectUrl
            End Get
        End Property
    End Class

    ''' <summary>The user name and password of a user of one company file.</summary>
    Public Class CompanyFileCredentials
        Public Sub New(ByVal username As String, ByVal password As String)
            Me.Username = If(username, "")
            Me.Password = If(password, "")
        End Sub

        Public ReadOnly Property Username As String
        Public ReadOnly Property Password As String
    End Class

End Namespace
