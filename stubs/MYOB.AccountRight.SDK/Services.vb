' Stands in for the MYOB AccountRight SDK's company file services: the list of company files in the
' library (AccountRight's library) and the company details of one file.

Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services.Generic

Namespace MYOB.AccountRight.SDK.Services

    ''' <summary>How strictly an update treats AccountRight's warnings.</summary>
    Public Enum ErrorLevel
        IgnoreWarnings
        WarningsAsErrors
    End Enum

    Public Class CompanyFileService
        Inherits ServiceBase

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        ''' <summary>The company files in the library (no user is needed to list them).</summary>
        Public Function GetRange() As CompanyFile()
            CheckSignIn()
            Return CompanyFileLibrary.List(BaseUrl).ToArray()
        End Function
    End Class

    Public Class CompanyService
        Inherits ServiceBase

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        ''' <summary>The company details of the file. eTag is accepted as passed (Nothing) and not used.</summary>
        Public Function [Get](ByVal cf As CompanyFile, ByVal credentials As CompanyFileCredentials, Optional ByVal eTag As String = Nothing) As Contracts.Company
            Return Open(cf, credentials).Record(Of Contracts.Company)("Company")
        End Function
    End Class

End Namespace
