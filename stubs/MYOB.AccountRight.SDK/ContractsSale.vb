' Stands in for the MYOB AccountRight SDK's sale contracts (AccountRight's item invoices, item orders
' and the list of all sale invoices), as kept in the JSON company files.

Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger
Imports MYOB.AccountRight.SDK.Contracts.Version2.Inventory

Namespace MYOB.AccountRight.SDK.Contracts.Version2.Sale

    ''' <summary>How a sale document is to be sent.</summary>
    Public Enum DocumentAction
        [Nothing]
        Print
        Email
        PrintAndEmail
    End Enum

    Public Enum InvoiceLineType
        Transaction
        Header
        Subtotal
    End Enum

    Public Enum InvoiceStatus
        Open
        Closed
        Credit
    End Enum

    ''' <summary>What an item invoice and an item order have alike: the sale and its lines.</summary>
    Public MustInherit Class ItemSale(Of TLine As ItemSaleLine)
        Public Property UID As Guid
        Public Property Number As String
        Public Property [Date] As DateTime
        Public Property Customer As CardLink
        Public Property IsTaxInclusive As Boolean
        Public Property Comment As String
        Public Property CustomerPurchaseOrderNumber As String
        Public Property JournalMemo As String
        Public Property Category As CategoryLink
        Public Property Lines As IList(Of TLine)
        Public Property TotalTax As Decimal
        Public Property TotalAmount As Decimal
        Public Property BalanceDueAmount As Decimal
    End Class

    Public MustInherit Class ItemSaleLine
        Public Property Type As InvoiceLineType
        Public Property Item As ItemLink
        Public Property Description As String
        Public Property ShipQuantity As Decimal
        Public Property UnitPrice As Decimal
        Public Property Total As Decimal
        Public Property Job As JobLink
        Public Property TaxCode As TaxCodeLink
    End Class

    Public Class ItemInvoice
        Inherits ItemSale(Of ItemInvoiceLine)
        Public Property InvoiceDeliveryStatus As DocumentAction
        Public Property LastPaymentDate As DateTime?
    End Class

    Public Class ItemInvoiceLine
        Inherits ItemSaleLine
    End Class

    Public Class ItemOrder
        Inherits ItemSale(Of ItemOrderLine)
    End Class

    Public Class ItemOrderLine
        Inherits ItemSaleLine
    End Class

    ''' <summary>A sale invoice of any layout, as the list of all sale invoices shows it.</summary>
    Public Class Invoice
        Public Property UID As Guid
        Public Property Number As String
        Public Property [Date] As DateTime
        Public Property Customer As CardLink
        Public Property Status As InvoiceStatus
        Public Property TotalAmount As Decimal
        Public Property BalanceDueAmount As Decimal
        Public Property LastPaymentDate As DateTime?
    End Class

End Namespace
