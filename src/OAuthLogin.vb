Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports MYOB.AccountRight.SDK
Imports System.Text.RegularExpressions
Module OAuthLogin
    Const csOAuthServer As String = "https://secure.myob.com/oauth2/account/authorize/"
    Const csOAuthScope As String = "CompanyFile" ' This is the scope your application will request.

    Private Sub webB_DocumentTitleChanged(sender As Object, e As EventArgs)
        Dim webB As WebBrowser = TryCast(sender, WebBrowser)
        Dim form As Form = TryCast(webB.Parent, Form)

        If webB.DocumentText.Contains("code=") Then
            form.Close()
        End If
    End Sub

    ' returns the text between the given start and end markers
    Private Function ExtractSubstring(ByVal input As String, ByVal startsWith As String, ByVal endsWith As String) As String
        Dim match As Match = Regex.Match(input, startsWith + "(.*)" + endsWith)
        Dim result = match.Groups(1).Value
        Return result
    End Function

    ' returns the authorization code once the user completes the authorization.
    Public Function GetAuthorizationCode(ByVal config As IApiConfiguration, Optional ByVal ClearSavedCredentials As Boolean = False) As String
        ' Asks for an authorization code (response_type=code) with the CompanyFile scope, for the
        ' app's client id and redirect URL.
        Dim approvalURL = String.Format("{0}?client_id={1}&redirect_uri={2}&scope={3}&response_type=code", csOAuthServer, config.ClientId, config.RedirectUrl, csOAuthScope)

        Dim myAuthForm As New MYOBAuthWebPageForm

        If ClearSavedCredentials Then
            'EXPERIMENTAL - Clears saved credentials from MYOB server. Thus forcing username/password  input each time.
            myAuthForm.Navigate("https://secure.myob.com/oauth2/Account/LogOff")
            ' This second Navigate sets Source again straight after the log-off request.
            myAuthForm.Navigate(approvalURL)
        Else
            myAuthForm.Navigate(approvalURL)
        End If

        ' Blocks until the form closes, either after a code is captured or when the user closes
        ' the window.
        myAuthForm.ShowDialog()

        ' Returns Nothing if the window closed before any URL held code=, and "" if code= appeared
        ' without a following "&scope".
        Dim authCode = myAuthForm.Code
        myAuthForm.Dispose()
        Return authCode

    End Function

End Module
