' Stands in for the MYOB AccountRight SDK's general ledger contracts (AccountRight's accounts, linked
' accounts, tax codes, categories, jobs and accounting properties), as kept in the JSON company files.

Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact

Namespace MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger

    Public Class AccountingProperties
        Public Property CurrentFinancialYear As Integer
        ''' <summary>The last month (1-12) of the financial year.</summary>
        Public Property LastMonthFinancialYear As Integer
    End Class

    Public Class AccountLink
        Public Property UID As Guid
        Public Property DisplayID As String
        Public Property Name As String
    End Class

    ''' <summary>
    ''' Has fewer fields than the SDK's Account, which also gives the account's number, type,
    ''' classification, balances and IsActive; none of these exist in this stub.
    ''' </summary>
    Public Class Account
        Public Property UID As Guid
        Public Property DisplayID As String
        Public Property Name As String
        Public Property IsHeader As Boolean
        Public Property Level As Integer
        Public Property ParentAccount As AccountLink
        Public Property TaxCode As TaxCodeLink
    End Class

    Public Class LinkedAccount
        ''' <summary>What the link is for, e.g. "TrackingReceivables" or "CustomerDeposits".</summary>
        Public Property Description As String
        Public Property Account As AccountLink
    End Class

    Public Class TaxCodeLink
        Public Property UID As Guid
        Public Property Code As String
    End Class

    Public Class TaxCode
        Public Property UID As Guid
        Public Property Code As String
        Public Property Description As String
        Public Property Type As TaxCodeType
        ''' <summary>Percent, e.g. 10 for GST.</summary>
        Public Property Rate As Double
        Public Property TaxCollectedAccount As AccountLink
        Public Property TaxPaidAccount As AccountLink
    End Class

    Public Enum TaxCodeType
        GoodsAndServicesTax
        ConsolidatedTax
        InputTaxed
        ImportDuty
        LuxuryCarTax
    End Enum

    Public Class CategoryLink
        Public Property UID As Guid
    End Class

    Public Class Category
        Public Property UID As Guid
        Public Property DisplayID As String
        Public Property Name As String
    End Class

    ''' <summary>
    ''' Holds only UID; the SDK's JobLink also gives the job's Number and Name.
    ''' </summary>
    Public Class JobLink
        Public Property UID As Guid
    End Class

    Public Class Job
        Public Property UID As Guid
        Public Property Number As String
        Public Property Name As String
        Public Property Description As String
        Public Property IsHeader As Boolean?
        Public Property IsActive As Boolean
        Public Property Contact As String
        Public Property Manager As String
        Public Property LinkedCustomer As CardLink
        Public Property StartDate As DateTime?
        Public Property FinishDate As DateTime?
    End Class

End Namespace
