' Holds the shared state for turning worksheet invoice lines into sales invoices and orders
' through the AccountRight SDK. This includes flags and counters, per-line text values, arrays for
' sorted lines, per-card totals and type summaries, and the SDK service and record objects. Module
' fields exist as single copies that any part of ReportINV can read and write, so a value left by
' one step carries into the next until it is reset. Nothing here runs by itself; the order in
' which these fields are filled and read rests with the procedures that use them.
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.Sale
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports MYOB.AccountRight.SDK.Contracts.Version2.Inventory
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger

Partial Module ReportINV

    ''' <summary>
    ''' Public, so code outside this module can read and change these. The arrays have no bounds,
    ''' and are Nothing, until sized with ReDim.
    ''' </summary>
    Public InventoryFound As Boolean
    Public ItemInvoiceQty() As Single
    Public CustLinesCreated As Boolean
    ''' <summary>
    ''' Short fields hold at most 32767, so a count or index beyond that raises an OverflowException
    ''' under Visual Basic's default checked integer arithmetic.
    ''' </summary>
    Public CrtItemSub As Short
    Public CrdInvoicedRecently() As Short

    'Declarations
    'Work Variables and Arrays
    Private CrtAmtV As Decimal
    Private CrtCardRecUID As String
    Private CrtItemPrice As Decimal
    ''' <summary>
    ''' Two-dimensional and unsized, so both bounds must be set by ReDim before any element is read
    ''' or written.
    ''' </summary>
    Private AryItemPrice(,) As Decimal
    Private DescrOption As String
    Private FrequencyMonths As Short
    Private IdentifiersOkay As Short
    Private InvoiceCustSub As Short
    Private LineCustSub As Short
    Private LinesBuilt As Short
    Private LogFileOpen As Boolean
    Private MadeInvoiceLine As Boolean
    Private PrimaryAssoc As String
    Private MaxRenSub As Short
    Private MaxTypeSub As Short
    Private NewCustInvoice As Short
    Private NotEnough As Short
    ''' <summary>
    ''' These are Single, unlike the Decimal amount fields, so a price or quantity held here carries
    ''' binary rounding when it is converted to Decimal.
    ''' </summary>
    Private PriceV As Single
    Private QtyV As Single
    Private Quitting As Short
    Private RecNbr As Short
    Private RenSub As Short
    Private SkipCustomer As Boolean
    Private sInvoiceDate As String
    Private SumExclVal As Decimal
    Private SumGSTVal As Decimal
    Private sXItemCode As String
    Private sXItemName As String
    Private sCustMemberType As String
    Private sIdentGroupName As String
    Private sListSetting As String
    Private sMasterIdent As String
    Private SumNbrInvoices As Short
    Private TotCust As Short
    Private TotLocnSub As Short
    Private TotRenSub As Short
    Private TotTermSub As Short
    Private TotTypeSub As Short
    Private TypeNotFound As Boolean
    Private TypeSub As Short
    Private UserCategory As String
    Private UserCategoryID As Integer
    Private UserComment As String
    Private UserDescription As String
    Private UserJob As String
    Private UserMemo As String
    Private UserMemoOption As String
    Private XAssocUID As String
    Private XGSTV As Decimal
    Private XExclAmtV As Decimal
    Private XInclAmtV As Decimal
    Private XExclPriceV As Decimal
    Private XInclPriceV As Decimal
    Private XInvNbr As Short
    Private XTaxCodeID As Integer
    Private XTaxCode As String
    Private XTaxCodeRate As Decimal
    'Columns from the INVLines Worksheet
    Private sCrtCardIDent As String
    ''' <summary>
    ''' Every worksheet column is held as text, including quantity, dates and payment terms, so any
    ''' arithmetic or date use needs an explicit conversion first.
    ''' </summary>
    Private sCrtField As String
    Private sCrtItemNbr As String
    Private sCrtJobNumber As String
    Private sCrtLineCust As String
    Private sCrtLineItem As String
    Private sCrtLocn As String
    Private sCrtMemo As String
    Private sCrtQty As String
    Private sCrtTrmPmtisDue As String
    Private sCrtTrmDiscDays As String
    Private sCrtTrmBalDays As String
    Private sCrtTrmDiscEarlyPmt As String
    Private sCrtTrmBalDate As String
    Private sCrtTrmPCDisc As String
    Private sCrtTrmMthCharge As String
    Private sCrtPO As String
    Private sItemMemberType As String
    Private sPriceIncl As String
    Private sRenewDate As String
    Private sRenewFlag As String
    Private sCreateDate As String

    'CR Arrays
    'First group of arrays used when building the invoice lines
    Private AryFrequency() As String
    ''' <summary>
    ''' Element types differ across these arrays: the required quantity is Double, while item totals
    ''' and GST are Decimal.
    ''' </summary>
    Private AryItemQtyRqd() As Double
    Private AryItemTotal() As Decimal
    Private AryItemGST() As Decimal
    'Second group of arrays are used when building the invoices
    Private AllowZeroInvoices As Short
    Private AllowZeroMessage As Short
    Private AssociateMessageDisplayed As Boolean
    'Named arrays to house the renew record details selected if the invoices are being created
    Private CrdRenInvoices() As Short
    Private RenCardUID() As String
    Private RenItemUID() As String
    Private RenFreqID() As Integer
    Private RenDateID() As String
    'Values transferred from the line sort prior to building each invoice line
    Private SrtDate() As String
    Private SrtCardRecUID() As String
    Private SrtInvCustSub() As Short
    Private SrtLineCust() As String
    Private SrtItemSub() As Short
    Private SrtItemCode() As String
    Private SrtItemName() As String
    Private SrtTaxCodeRate() As Decimal
    Private SrtPrimaryAssoc() As String
    Private SrtTaxCode() As String
    'These arrays are used in the Invoice Summary - Add the invoiced values and list on the Summary
    Private CrdInvoiceDone() As Short
    Private CrdInvoiceTotal() As Decimal
    Private CrdInvoiceGST() As Decimal
    Private CrdInvoiceError() As Short
    'These arrays are used in the Type Summary
    Private TypeNeeded() As String
    Private TypeItemSub() As Short
    Private TypePrimaryAss() As String

    ''' <summary>
    ''' Both services start as Nothing, so a service must be assigned before its methods are called,
    ''' or a NullReferenceException follows.
    ''' </summary>
    Dim APIInvService As ItemInvoiceService = Nothing
    Dim APIOrderService As ItemOrderService = Nothing
    ''' <summary>
    ''' New runs once when the module is initialised, so the same invoice and order objects persist
    ''' across invoices unless they are reassigned.
    ''' </summary>
    Dim APIInvRec As New ItemInvoice
    Dim APIOrdRec As New ItemOrder
    ''' <summary>
    ''' This is a Visual Basic Collection, whose indexes start at 1 rather than 0.
    ''' </summary>
    Dim APIInvCollection As New Collection
    ''' <summary>
    ''' Declared without New, so these lists and the current-line objects stay Nothing until they
    ''' are assigned.
    ''' </summary>
    Dim APIInvLines As List(Of ItemInvoiceLine)
    Dim APIInvThisLine As ItemInvoiceLine
    Dim APIOrdLines As List(Of ItemOrderLine)
    Dim APIOrdThisLine As ItemOrderLine
    ''' <summary>
    ''' These link fields hold the references a record uses to point at a card, category, item, job
    ''' and tax code.
    ''' </summary>
    Dim APICardLink As CardLink
    Dim APICatgyLink As CategoryLink
    Dim APIItemLink As ItemLink
    Dim APIJobLink As JobLink
    Dim APITaxLink As TaxCodeLink
End Module
