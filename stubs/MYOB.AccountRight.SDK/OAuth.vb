' Stands in for the MYOB AccountRight SDK's online sign-in part (IOAuthKeyService, OAuthTokens) and,
' as a plain stand-in, for MYOB's sign-in service (OAuthService): it exchanges an authorisation code
' for tokens and renews them, within this process. The company-file services accept, for an online
' configuration, only an access token it issued and that has not expired.

Imports System.Security.Cryptography

Namespace MYOB.AccountRight.SDK

    ''' <summary>Holds the tokens of the signed-in user; the services read and renew them here.</summary>
    Public Interface IOAuthKeyService
        Property OAuthResponse As OAuthTokens
    End Interface

    Public Class OAuthTokens
        Public Property AccessToken As String
        Public Property RefreshToken As String
        Public Property TokenType As String
        Public Property Scope As String
        ''' <summary>Seconds the access token lives from ReceivedTime.</summary>
        Public Property ExpiresIn As Integer
        Public Property ReceivedTime As DateTime

        Public ReadOnly Property HasExpired As Boolean
            Get
                Return DateTime.Now >= ReceivedTime.AddSeconds(ExpiresIn)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Plain stand-in for MYOB's sign-in service. A code is good for one exchange; a refresh token
    ''' is good for one renewal, for the client it was issued to.
    ''' </summary>
    Public Class OAuthService
        Private Const TokenLifeSeconds As Integer = 1200
        Private Shared ReadOnly Gate As New Object
        Private Shared ReadOnly UsedCodes As New HashSet(Of String)
        Private Shared ReadOnly AccessTokens As New Dictionary(Of String, DateTime)
        Private Shared ReadOnly RefreshTokens As New Dictionary(Of String, String)

        Private ReadOnly _configuration As IApiConfiguration

        Public Sub New(ByVal configuration As IApiConfiguration)
            _configuration = configuration
        End Sub

        ''' <summary>Exchanges the code from the sign-in page for tokens.</summary>
        Public Function GetTokens(ByVal code As String) As OAuthTokens
            CheckClient()
            SyncLock Gate
                If String.IsNullOrEmpty(code) OrElse UsedCodes.Contains(code) Then
                    Throw ApiCommunicationException.BadRequest("code", "invalid_grant: the authorisation code is missing or was already used")
                End If
                UsedCodes.Add(code)
                Return Issue()
            End SyncLock
        End Function

        ''' <summary>Gives new tokens for the refresh token of tokens.</summary>
        Public Function RenewTokens(ByVal tokens As OAuthTokens) As OAuthTokens
            CheckClient()
            SyncLock Gate
                Dim owner As String = Nothing
                If tokens Is Nothing OrElse String.IsNullOrEmpty(tokens.RefreshToken) _
                   OrElse Not RefreshTokens.TryGetValue(tokens.RefreshToken, owner) OrElse owner <> _configuration.ClientId Then
                    Throw ApiCommunicationException.BadRequest("refresh_token", "invalid_grant: the refresh token is not known")
                End If
                RefreshTokens.Remove(tokens.RefreshToken)
                If tokens.AccessToken IsNot Nothing Then AccessTokens.Remove(tokens.AccessToken)
                Return Issue()
            End SyncLock
        End Function

        ''' <summary>True for an access token issued here that has not expired.</summary>
        Friend Shared Function IsLive(ByVal accessToken As String) As Boolean
            SyncLock Gate
                Dim expires As DateTime
                Return accessToken IsNot Nothing AndAlso AccessTokens.TryGetValue(accessToken, expires) AndAlso DateTime.Now < expires
            End SyncLock
        End Function

        Private Sub CheckClient()
            If _configuration Is Nothing OrElse String.IsNullOrEmpty(_configuration.ClientId) OrElse String.IsNullOrEmpty(_configuration.ClientSecret) Then
                Throw ApiCommunicationException.BadRequest("client_id", "invalid_client: no client id or secret")
            End If
        End Sub

        Private Function Issue() As OAuthTokens
            Dim t As New OAuthTokens With {
                .AccessToken = NewToken(),
                .RefreshToken = NewToken(),
                .TokenType = "bearer",
                .Scope = "CompanyFile",
                .ExpiresIn = TokenLifeSeconds,
                .ReceivedTime = DateTime.Now}
            AccessTokens(t.AccessToken) = t.ReceivedTime.AddSeconds(t.ExpiresIn)
            RefreshTokens(t.RefreshToken) = _configuration.ClientId
            Return t
        End Function

        Private Shared Function NewToken() As String
            Dim bytes(31) As Byte
            Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                rng.GetBytes(bytes)
            End Using
            Return Convert.ToBase64String(bytes).TrimEnd("="c).Replace("+"c, "-"c).Replace("/"c, "_"c)
        End Function
    End Class

End Namespace
