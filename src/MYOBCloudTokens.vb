Imports MYOB.AccountRight.SDK

''' <summary>
''' The signed-in user's MYOB tokens for online company files. Every SDK service is given this as
''' its token holder (tokenService). The tokens themselves are kept in the API* globals
''' (APIAccessToken, APIRefreshToken, APIScope, APIClientID, APICLientSecret, NeedNewAPIToken), so
''' every instance sees the same sign-in, and a renewal made by a service is kept there too.
''' </summary>
Public Class MYOBCloudTokens
    Implements IOAuthKeyService

    ' When the access token in APIAccessToken was issued, how many seconds it lives, and its kind.
    ' No global holds these, and they only matter while the program runs.
    Private Shared TokenReceived As Date
    Private Shared TokenLifeSeconds As Integer
    Private Shared TokenType As String = ""

    ''' <summary>
    ''' Gives the token holder for the online files of APIConfig, or Nothing when the sign-in fails
    ''' or the sign-in window is closed without a code. Tokens kept from an earlier sign-in of the
    ''' same client are reused, and renewed first when expired, unless makeNewLogin asks for a new
    ''' sign-in (which also clears the credentials saved on MYOB's sign-in page).
    ''' </summary>
    Public Shared Function CheckAndGetToken(makeNewLogin As Boolean) As MYOBCloudTokens
        Dim Tokens As New MYOBCloudTokens

        Try
            If Not makeNewLogin AndAlso Not NeedNewAPIToken AndAlso APIRefreshToken <> "" AndAlso APIClientID = APIConfig.ClientId Then
                If Tokens.OAuthResponse.HasExpired Then
                    Tokens.OAuthResponse = New OAuthService(APIConfig).RenewTokens(Tokens.OAuthResponse)
                End If
                Return Tokens
            End If
        Catch ex As Exception
            ' A renewal the sign-in service refuses falls through to a new sign-in.
        End Try

        Try
            ' Nothing when the window closed before a code came back, "" when the address held no
            ' code in the expected form.
            Dim AuthCode As String = OAuthLogin.GetAuthorizationCode(APIConfig, makeNewLogin)
            If AuthCode = "" Then
                NeedNewAPIToken = True
                Return Nothing
            End If
            Tokens.OAuthResponse = New OAuthService(APIConfig).GetTokens(AuthCode)
            Return Tokens
        Catch ex As Exception
            NeedNewAPIToken = True
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The tokens as the SDK services read them, built from the globals; Nothing before any
    ''' sign-in. Setting them (after a sign-in or a renewal) stores them in the globals for the
    ''' client of APIConfig.
    ''' </summary>
    Public Property OAuthResponse As OAuthTokens Implements IOAuthKeyService.OAuthResponse
        Get
            If APIAccessToken = "" Then Return Nothing
            Return New OAuthTokens With {.AccessToken = APIAccessToken, .RefreshToken = APIRefreshToken, .Scope = APIScope,
                                         .TokenType = TokenType, .ExpiresIn = TokenLifeSeconds, .ReceivedTime = TokenReceived}
        End Get
        Set(value As OAuthTokens)
            If value Is Nothing Then
                APIAccessToken = ""
                APIRefreshToken = ""
                NeedNewAPIToken = True
                Exit Property
            End If
            APIAccessToken = value.AccessToken
            APIRefreshToken = value.RefreshToken
            APIScope = value.Scope
            TokenType = value.TokenType
            TokenLifeSeconds = value.ExpiresIn
            TokenReceived = value.ReceivedTime
            APIClientID = APIConfig.ClientId
            APICLientSecret = APIConfig.ClientSecret
            NeedNewAPIToken = False
        End Set
    End Property

End Class
