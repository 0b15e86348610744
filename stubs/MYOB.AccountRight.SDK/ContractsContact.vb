' Stands in for the MYOB AccountRight SDK's contact contracts (AccountRight's customer and supplier
' cards), as kept in the JSON company files.

Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports Newtonsoft.Json

Namespace MYOB.AccountRight.SDK.Contracts.Version2.Contact

    ''' <summary>
    ''' Holds only UID; the SDK's CardLink also carries Name, DisplayID and URI, so a card's name
    ''' has to be looked up by its UID.
    ''' </summary>
    Public Class CardLink
        Public Property UID As Guid
    End Class

    Public Class CustomerLink
        Inherits CardLink
    End Class

    Public Class Customer
        Public Property UID As Guid
        Public Property DisplayID As String
        Public Property CompanyName As String
        Public Property FirstName As String
        Public Property LastName As String
        Public Property IsIndividual As Boolean
        Public Property IsActive As Boolean
        Public Property Notes As String
        Public Property Identifiers As List(Of Identifier)
        Public Property CustomList1 As Identifier
        Public Property CustomList2 As Identifier
        Public Property CustomList3 As Identifier
        Public Property CustomField1 As Identifier
        Public Property CustomField2 As Identifier
        Public Property CustomField3 As Identifier
        Public Property Addresses As List(Of Address)
        Public Property SellingDetails As CustomerSellingDetails
        ''' <summary>What the customer owes: the balance due of its sales, worked out on each read.</summary>
        <JsonIgnore>
        Public Property CurrentBalance As Decimal
    End Class

    ''' <summary>
    ''' Has only a few of the contact fields. The SDK's Supplier shares the customer's contact
    ''' fields (names, addresses, notes, identifiers and custom fields), and this stub leaves them
    ''' out.
    ''' </summary>
    Public Class Supplier
        Public Property UID As Guid
        Public Property DisplayID As String
        Public Property CompanyName As String
        Public Property IsActive As Boolean
        Public Property CustomList1 As Identifier
        Public Property CustomList2 As Identifier
        Public Property CustomList3 As Identifier
    End Class

    Public Class Address
        ''' <summary>Street lines separated by CR LF.</summary>
        Public Property Street As String
        Public Property City As String
        Public Property State As String
        Public Property PostCode As String
        Public Property Country As String
        Public Property Phone1 As String
        Public Property Phone2 As String
        Public Property Phone3 As String
        Public Property Email As String
        Public Property ContactName As String
        Public Property Salutation As String
    End Class

    Public Class CustomerSellingDetails
        Public Property Credit As CustomerCredit
        Public Property Terms As CustomerTerms
        Public Property InvoiceDelivery As DocumentAction
        ''' <summary>"Base Selling Price" or "Level A" to "Level F".</summary>
        Public Property ItemPriceLevel As String
    End Class

    Public Class CustomerCredit
        Public Property Limit As Decimal
        Public Property OnHold As Boolean
    End Class

    Public Class CustomerTerms
        Public Property PaymentIsDue As TermsPaymentType
    End Class

    Public Enum TermsPaymentType
        CashOnDelivery
        PrePaid
        InAGivenNumberOfDays
        OnADayOfTheMonth
        NumberOfDaysAfterEOM
        DayOfMonthAfterEOM
    End Enum

End Namespace
