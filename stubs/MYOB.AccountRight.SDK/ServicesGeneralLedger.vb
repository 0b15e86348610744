' Stands in for the MYOB AccountRight SDK's general ledger services, reading AccountRight's accounting
' properties, linked accounts, tax codes, accounts, categories and jobs from the JSON company file.

Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger
Imports MYOB.AccountRight.SDK.Services.Generic

Namespace MYOB.AccountRight.SDK.Services.GeneralLedger

    Public Class AccountingPropertiesService
        Inherits RangeServiceBase(Of AccountingProperties)

        ''' <summary>
        ''' In the SDK this second argument is a web request factory through which the service calls
        ''' the API; this stub hands it on and ignores it, and reads the local JSON company file
        ''' instead.
        ''' </summary>
        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "GeneralLedger/AccountingProperties"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of AccountingProperties)
            Return {data.Record(Of AccountingProperties)("AccountingProperties")}
        End Function
    End Class

    Public Class LinkedAccountService
        Inherits RangeServiceBase(Of LinkedAccount)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Setup/LinkedAccount"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of LinkedAccount)
            Return data.Records(Of LinkedAccount)("LinkedAccounts")
        End Function
    End Class

    Public Class TaxCodeService
        Inherits RangeServiceBase(Of TaxCode)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "GeneralLedger/TaxCode"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of TaxCode)
            Return data.Records(Of TaxCode)("TaxCodes")
        End Function
    End Class

    Public Class AccountService
        Inherits RangeServiceBase(Of Account)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "GeneralLedger/Account"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of Account)
            Return data.Records(Of Account)("Accounts")
        End Function
    End Class

    Public Class CategoryService
        Inherits RangeServiceBase(Of Category)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "GeneralLedger/Category"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of Category)
            Return data.Records(Of Category)("Categories")
        End Function
    End Class

    Public Class JobService
        Inherits RangeServiceBase(Of Job)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "GeneralLedger/Job"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of Job)
            Return data.Records(Of Job)("Jobs")
        End Function
    End Class

End Namespace
