' Stands in for the MYOB AccountRight SDK's inventory and custom list services, reading AccountRight's
' items, item price matrix and custom lists from the JSON company file.

Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Contracts.Version2.Company
Imports MYOB.AccountRight.SDK.Contracts.Version2.Inventory
Imports MYOB.AccountRight.SDK.Services.Generic

Namespace MYOB.AccountRight.SDK.Services.Inventory

    Public Class ItemService
        Inherits RangeServiceBase(Of Item)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Inventory/Item"

        ''' <summary>
        ''' The SDK fetches items page by page from the API; this stub hands GetRange the file's
        ''' whole Items list, which GetRange then filters and pages in memory.
        ''' </summary>
        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of Item)
            Return data.Records(Of Item)("Items")
        End Function
    End Class

    Public Class ItemPriceMatrixService
        Inherits RangeServiceBase(Of ItemPriceMatrix)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Inventory/ItemPriceMatrix"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of ItemPriceMatrix)
            Return data.Records(Of ItemPriceMatrix)("ItemPriceMatrices")
        End Function
    End Class

End Namespace

Namespace MYOB.AccountRight.SDK.Services.Company

    Public Class CustomListService
        Inherits RangeServiceBase(Of CustomList)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Company/CustomList"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of CustomList)
            Return data.Records(Of CustomList)("CustomLists")
        End Function
    End Class

End Namespace
