' Stands in for the MYOB AccountRight SDK's contact services: AccountRight's customer cards (list, get,
' update, written back to the JSON company file) and supplier cards.

Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.Company
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports MYOB.AccountRight.SDK.Services.Generic

Namespace MYOB.AccountRight.SDK.Services.Contact

    ''' <summary>
    ''' CurrentBalance here is only the sum of the balances due on the file's item invoices for each
    ''' card. In AccountRight the company file keeps a card's current balance itself.
    ''' </summary>
    Public Class CustomerService
        Inherits RangeServiceBase(Of Customer)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Contact/Customer"

        ''' <summary>The customers, each with CurrentBalance worked out from its sales.</summary>
        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of Customer)
            Dim customers As List(Of Customer) = data.Records(Of Customer)("Customers")
            Dim owing As New Dictionary(Of Guid, Decimal)
            For Each sale As ItemInvoice In data.Records(Of ItemInvoice)("ItemInvoices")
                If sale.Customer Is Nothing Then Continue For
                Dim sum As Decimal = 0D
                owing.TryGetValue(sale.Customer.UID, sum)
                owing(sale.Customer.UID) = sum + sale.BalanceDueAmount
            Next
            For Each card As Customer In customers
                Dim balance As Decimal = 0D
                owing.TryGetValue(card.UID, balance)
                card.CurrentBalance = balance
            Next
            Return customers
        End Function

        ''' <summary>One customer card by its UID (404 when the file has no such card).</summary>
        Public Function [Get](ByVal cf As CompanyFile, ByVal uid As Guid, ByVal credentials As CompanyFileCredentials) As Customer
            Dim found As Customer = Records(Open(cf, credentials)).FirstOrDefault(Function(c) c.UID = uid)
            If found Is Nothing Then Throw ApiCommunicationException.NotFound()
            Return found
        End Function

        ''' <summary>
        ''' Replaces the stored card with entity and saves the file. As AccountRight does, it refuses a
        ''' Card ID used by another card and a custom list value that is not in that custom list;
        ''' the lists' names become the labels. No check here gives a mere warning, so errorLevel
        ''' changes nothing.
        ''' </summary>
        Public Sub Update(ByVal cf As CompanyFile, ByVal entity As Customer, ByVal credentials As CompanyFileCredentials, ByVal errorLevel As ErrorLevel)
            ' No RowVersion is compared anywhere in Update. AccountRight refuses an update whose
            ' RowVersion is not the stored one; this stub overwrites the card whatever RowVersion
            ' the entity carries.
            If entity Is Nothing OrElse entity.UID = Guid.Empty Then
                Throw New ApiValidationException("The customer to update has no UID.",
                                                 New List(Of ApiError) From {New ApiError("UIDRequired", "The customer to update has no UID.", "UID", 0)})
            End If
            Change(cf, credentials,
                Function(data As CompanyFileData)
                    Dim customers As List(Of Customer) = data.Records(Of Customer)("Customers")
                    Dim index As Integer = customers.FindIndex(Function(c) c.UID = entity.UID)
                    If index < 0 Then Throw ApiCommunicationException.NotFound()
                    Dim errors As New List(Of ApiError)
                    If Not String.IsNullOrEmpty(entity.DisplayID) AndAlso
                       customers.Any(Function(c) c.UID <> entity.UID AndAlso String.Equals(c.DisplayID, entity.DisplayID, StringComparison.OrdinalIgnoreCase)) Then
                        errors.Add(New ApiError("DuplicateDisplayID", "The Card ID " & entity.DisplayID & " is used by another card.", "DisplayID", 400))
                    End If
                    Dim lists As List(Of CustomList) = data.Records(Of CustomList)("CustomLists")
                    CheckListValue(entity.CustomList1, 0, lists, errors)
                    CheckListValue(entity.CustomList2, 1, lists, errors)
                    CheckListValue(entity.CustomList3, 2, lists, errors)
                    If errors.Count > 0 Then Throw ApiCommunicationException.BadRequest(errors)
                    ' The caller's own Customer object goes into the list, not a copy. The labels
                    ' CheckListValue set are therefore visible on it after Update. The SDK only
                    ' serializes the entity it sends and leaves the caller's object unchanged.
                    customers(index) = entity
                    data.Replace("Customers", customers)
                    Return True
                End Function)
        End Sub

        Private Shared Sub CheckListValue(ByVal chosen As Identifier, ByVal listIndex As Integer, ByVal lists As List(Of CustomList), ByVal errors As List(Of ApiError))
            Dim list As CustomList = lists.FirstOrDefault(Function(l) l.ListType = ListType.Customer AndAlso l.ListIndex = listIndex)
            If chosen Is Nothing Then Return
            If list IsNot Nothing Then chosen.Label = list.ListName
            If String.IsNullOrEmpty(chosen.Value) Then Return
            If list Is Nothing OrElse list.Values Is Nothing OrElse
               Not list.Values.Any(Function(v) String.Equals(v.Value, chosen.Value, StringComparison.OrdinalIgnoreCase)) Then
                errors.Add(New ApiError("InvalidCustomListValue",
                                        "'" & chosen.Value & "' is not a value of customer custom list " & (listIndex + 1) & ".",
                                        "CustomList" & (listIndex + 1), 400))
            End If
        End Sub
    End Class

    Public Class SupplierService
        Inherits RangeServiceBase(Of Supplier)

        Public Sub New(ByVal configuration As IApiConfiguration, Optional ByVal credentialFactory As Object = Nothing,
                       Optional ByVal tokenService As IOAuthKeyService = Nothing)
            MyBase.New(configuration, credentialFactory, tokenService)
        End Sub

        Friend Overrides ReadOnly Property ResourcePath As String = "Contact/Supplier"

        Friend Overrides Function Records(ByVal data As CompanyFileData) As IEnumerable(Of Supplier)
            Return data.Records(Of Supplier)("Suppliers")
        End Function
    End Class

End Namespace
