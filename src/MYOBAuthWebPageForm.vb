' Shows a WebView2 sign-in page; once a finished navigation's address contains code=, the text up
' to &scope is stored in Code and the form closes, letting a modal caller read it.
Imports System.Text.RegularExpressions

Public Class MYOBAuthWebPageForm
    Private _code As String
    Public Property Code() As String
        Get
            Return _code
        End Get
        Set(ByVal value As String)
            _code = value
        End Set
    End Property

    Public Sub Navigate(ByVal path As String)
        objWeb.Source = New Uri(path)
    End Sub

    Private Sub objWeb_NavigationCompleted(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2NavigationCompletedEventArgs) Handles objWeb.NavigationCompleted
        If objWeb.Source.ToString.Contains("code=") Then
            _code = ExtractSubString(objWeb.Source.ToString, "code=", "&scope")
            Me.Close()
        End If
    End Sub
    Private Function ExtractSubString(ByVal input As String, ByVal startsWith As String, ByVal endsWith As String) As String
        ' Without a following &scope the match fails and Groups(1).Value is an empty string.
        Dim match As Match = Regex.Match(input, startsWith + "(.*)" + endsWith)
        Dim result As String = match.Groups(1).Value
        Return result
    End Function
End Class
