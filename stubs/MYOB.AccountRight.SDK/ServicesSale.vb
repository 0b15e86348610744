' Stands in for the MYOB AccountRight SDK's sale services: AccountRight's item invoices (list, insert),
' item orders (insert) and the list of all sale invoices, over the JSON company file. An insert is
' checked against the file as AccountRight checks it (card, items, tax codes, jobs, category), numbered,
' totalled and written back to the file.

Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger
Imports MYOB.AccountRight.SDK.Contracts.Version2.Inventory
Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports MYOB.AccountRight.SDK.Services.Generic
Imports Newtonsoft.Json.Linq

Namespace MYOB.AccountRight.SDK.Services.Sale

    Public Class ItemInvoiceService
        Inherits RangeServiceBase(Of ItemInvoice)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Sale/Invoice/Item"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of ItemInvoice)
            Return data.Records(Of ItemInvoice)("ItemInvoices")
        End Function

        ''' <summary>Adds the invoice to the file as a new, open invoice with the next number.</summary>
        Public Sub Insert(ByVal cf As CompanyFile, ByVal entity As ItemInvoice, ByVal credentials As CompanyFileCredentials)
            SalePosting.CheckBeforeSending(entity IsNot Nothing, If(entity?.Customer, Nothing), If(entity?.Lines?.Count, 0))
            Change(cf, credentials,
                Function(data As CompanyFileData)
                    SalePosting.Add(Of ItemInvoice, ItemInvoiceLine)(data, entity, "ItemInvoices")
                    Return True
                End Function)
        End Sub
    End Class

    ''' <summary>
    ''' Only Insert is offered here. The SDK's ItemOrderService can also list, get, update and
    ''' delete orders.
    ''' </summary>
    Public Class ItemOrderService
        Inherits ServiceBase

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        ''' <summary>Adds the order to the file with the next order number.</summary>
        Public Sub Insert(ByVal cf As CompanyFile, ByVal entity As ItemOrder, ByVal credentials As CompanyFileCredentials)
            SalePosting.CheckBeforeSending(entity IsNot Nothing, If(entity?.Customer, Nothing), If(entity?.Lines?.Count, 0))
            Change(cf, credentials,
                Function(data As CompanyFileData)
                    SalePosting.Add(Of ItemOrder, ItemOrderLine)(data, entity, "ItemOrders")
                    Return True
                End Function)
        End Sub
    End Class

    ''' <summary>All sale invoices; here the file's item invoices, each with its status.</summary>
    Public Class InvoiceService
        Inherits RangeServiceBase(Of Invoice)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Sale/Invoice"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of Invoice)
            Return data.Records(Of ItemInvoice)("ItemInvoices").Select(
                Function(sale) New Invoice With {
                    .UID = sale.UID,
                    .Number = sale.Number,
                    .Date = sale.Date,
                    .Customer = sale.Customer,
                    .TotalAmount = sale.TotalAmount,
                    .BalanceDueAmount = sale.BalanceDueAmount,
                    .LastPaymentDate = sale.LastPaymentDate,
                    .Status = If(sale.TotalAmount < 0D, InvoiceStatus.Credit,
                              If(sale.BalanceDueAmount = 0D, InvoiceStatus.Closed, InvoiceStatus.Open))})
        End Function
    End Class

    ''' <summary>The checks and sums AccountRight applies to a new sale.</summary>
    Friend NotInheritable Class SalePosting
        Private ReadOnly _customers As Dictionary(Of Guid, Customer)
        Private ReadOnly _items As Dictionary(Of Guid, Item)
        Private ReadOnly _taxCodes As List(Of TaxCode)
        Private ReadOnly _jobs As HashSet(Of Guid)
        Private ReadOnly _categories As HashSet(Of Guid)
        Private ReadOnly _errors As New List(Of ApiError)

        Friend Sub New(ByVal data As CompanyFileData)
            _customers = data.Records(Of Customer)("Customers").ToDictionary(Function(c) c.UID)
            _items = data.Records(Of Item)("Items").ToDictionary(Function(i) i.UID)
            _taxCodes = data.Records(Of TaxCode)("TaxCodes")
            _jobs = New HashSet(Of Guid)(data.Records(Of Job)("Jobs").Select(Function(j) j.UID))
            _categories = New HashSet(Of Guid)(data.Records(Of Category)("Categories").Select(Function(c) c.UID))
        End Sub

        ''' <summary>What the SDK itself insists on before it sends a sale.</summary>
        Friend Shared Sub CheckBeforeSending(ByVal hasSale As Boolean, ByVal customer As CardLink, ByVal lineCount As Integer)
            Dim errors As New List(Of ApiError)
            If Not hasSale Then errors.Add(New ApiError("EntityRequired", "No sale was given.", "", 0))
            If hasSale AndAlso (customer Is Nothing OrElse customer.UID = Guid.Empty) Then errors.Add(New ApiError("CustomerRequired", "The sale has no customer.", "Customer", 0))
            If hasSale AndAlso lineCount = 0 Then errors.Add(New ApiError("LinesRequired", "The sale has no lines.", "Lines", 0))
            If errors.Count > 0 Then Throw New ApiValidationException("The sale cannot be sent.", errors)
        End Sub

        ''' <summary>A copy of the caller's sale, so that the caller's object is left as it was.</summary>
        Friend Shared Function Copy(Of T)(ByVal sale As T) As T
            Return JToken.FromObject(sale, CompanyFileData.Serializer).ToObject(Of T)(CompanyFileData.Serializer)
        End Function

        ''' <summary>
        ''' Checks the sale against the file, numbers and totals it, and adds it, as an open sale, to the
        ''' file's list of that name. Gives the sale as added.
        ''' </summary>
        Friend Shared Function Add(Of TSale As ItemSale(Of TLine), TLine As ItemSaleLine)(ByVal data As CompanyFileData, ByVal entity As TSale, ByVal listName As String) As TSale
            Dim sale As TSale = Copy(entity)
            Dim posting As New SalePosting(data)
            posting.CheckCard(sale.Customer, sale.Category)
            Dim subtotal As Decimal = 0D
            Dim tax As Decimal = 0D
            For i As Integer = 0 To sale.Lines.Count - 1
                Dim line As TLine = sale.Lines(i)
                Dim code As TaxCodeLink = line.TaxCode
                If posting.CheckLine(i + 1, line.Type, line.Item, code, line.Job) Then
                    line.TaxCode = code
                    subtotal += line.Total
                    tax += posting.LineTax(code, line.Total, sale.IsTaxInclusive)
                End If
            Next
            Dim sales As List(Of TSale) = data.Records(Of TSale)(listName)
            sale.Number = posting.Number(sale.Number, sales.Select(Function(x) x.Number))
            posting.ThrowIfRefused()
            sale.UID = Guid.NewGuid()
            If sale.Date = DateTime.MinValue Then sale.Date = DateTime.Today
            sale.TotalTax = tax
            sale.TotalAmount = If(sale.IsTaxInclusive, subtotal, subtotal + tax)
            sale.BalanceDueAmount = sale.TotalAmount
            sales.Add(sale)
            data.Replace(listName, sales)
            Return sale
        End Function

        Friend Sub CheckCard(ByVal customer As CardLink, ByVal category As CategoryLink)
            Dim card As Customer = Nothing
            If Not _customers.TryGetValue(customer.UID, card) Then
                Refuse("CardNotFound", "No customer card has the UID " & customer.UID.ToString() & ".", "Customer")
            ElseIf Not card.IsActive Then
                Refuse("CardInactive", "The customer card " & card.DisplayID & " is inactive.", "Customer")
            End If
            If category IsNot Nothing AndAlso Not _categories.Contains(category.UID) Then
                Refuse("CategoryNotFound", "No category has the UID " & category.UID.ToString() & ".", "Category")
            End If
        End Sub

        ''' <summary>
        ''' Checks one line; True for a transaction line, whose total counts. A line without a tax code
        ''' takes its item's selling tax code; taxCode comes back with the file's UID and code.
        ''' </summary>
        Friend Function CheckLine(ByVal lineNo As Integer, ByVal type As InvoiceLineType, ByVal itemLink As ItemLink,
                                  ByRef taxCode As TaxCodeLink, ByVal job As JobLink) As Boolean
            If type <> InvoiceLineType.Transaction Then Return False
            Dim where As String = "Lines[" & lineNo & "]"
            Dim item As Item = Nothing
            If itemLink Is Nothing OrElse Not _items.TryGetValue(itemLink.UID, item) Then
                Refuse("ItemNotFound", "Line " & lineNo & " has no item of this file.", where & ".Item")
            ElseIf Not item.IsSold OrElse Not item.IsActive Then
                Refuse("ItemNotSold", "The item " & item.Number & " on line " & lineNo & " is not an active item that is sold.", where & ".Item")
            End If
            If taxCode Is Nothing AndAlso item IsNot Nothing AndAlso item.SellingDetails IsNot Nothing Then taxCode = item.SellingDetails.TaxCode
            If taxCode IsNot Nothing Then
                Dim wanted As TaxCodeLink = taxCode
                Dim found As TaxCode
                If wanted.UID <> Guid.Empty Then
                    found = _taxCodes.FirstOrDefault(Function(t) t.UID = wanted.UID)
                Else
                    found = _taxCodes.FirstOrDefault(Function(t) String.Equals(t.Code, wanted.Code, StringComparison.OrdinalIgnoreCase))
                End If
                If found Is Nothing Then
                    Refuse("TaxCodeNotFound", "The tax code on line " & lineNo & " is not in this file.", where & ".TaxCode")
                Else
                    taxCode = New TaxCodeLink With {.UID = found.UID, .Code = found.Code}
                End If
            End If
            If job IsNot Nothing AndAlso Not _jobs.Contains(job.UID) Then
                Refuse("JobNotFound", "The job on line " & lineNo & " is not in this file.", where & ".Job")
            End If
            Return True
        End Function

        ''' <summary>The tax in (inclusive) or on (exclusive) a line total, to the cent.</summary>
        Friend Function LineTax(ByVal taxCode As TaxCodeLink, ByVal total As Decimal, ByVal isTaxInclusive As Boolean) As Decimal
            If taxCode Is Nothing Then Return 0D
            Dim code As TaxCode = _taxCodes.FirstOrDefault(Function(t) t.UID = taxCode.UID)
            If code Is Nothing Then Return 0D
            Dim rate As Decimal = CDec(code.Rate)
            Dim tax As Decimal = If(isTaxInclusive, total * rate / (100D + rate), total * rate / 100D)
            Return Math.Round(tax, 2, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>The sale's own number if free, else the next number after the highest one in use.</summary>
        Friend Function Number(ByVal wanted As String, ByVal used As IEnumerable(Of String)) As String
            Dim taken As New HashSet(Of String)(used.Where(Function(n) n IsNot Nothing), StringComparer.OrdinalIgnoreCase)
            If Not String.IsNullOrEmpty(wanted) Then
                If taken.Contains(wanted) Then Refuse("DuplicateNumber", "The number " & wanted & " is already used.", "Number")
                Return wanted
            End If
            Dim highest As Long = 0
            For Each n As String In taken
                Dim value As Long
                If Long.TryParse(n, NumberStyles.None, CultureInfo.InvariantCulture, value) AndAlso value > highest Then highest = value
            Next
            Return (highest + 1).ToString("00000000", CultureInfo.InvariantCulture)
        End Function

        Friend Sub ThrowIfRefused()
            If _errors.Count > 0 Then Throw ApiCommunicationException.BadRequest(_errors)
        End Sub

        Private Sub Refuse(ByVal name As String, ByVal message As String, ByVal where As String)
            _errors.Add(New ApiError(name, message, where, 400))
        End Sub
    End Class

End Namespace
