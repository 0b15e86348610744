' Loads customer and category records from an AccountRight company file through the MYOB SDK into
' the module's parallel arrays. ReadMoreCustomerDetails pages through every customer and sorts
' them. It then matches each active customer to an already loaded card by UID, fills the shared
' Cust record with balance, credit, terms, delivery, price level and two address sets, and passes
' it to DT_AddMoreCustDetails. It calls ClearXtraCustArrays first, so CrdCardStrUID, TotCardSub
' and MaxCardSub must already be filled by an earlier card read. ReadCategories pages through
' categories ordered by display ID into 1-based arrays that grow in blocks of 100. Both share
' module state such as APIConfig, APITokens, APIDataFile, APICredentials, sX, the paging values
' and the Okay and EscapeKeyPressed flags, and each sets its own finished flag only on the
' successful path.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Reflection
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger
Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Services.GeneralLedger
Imports MYOB.AccountRight.SDK.Services.Purchase
Imports MYOB.AccountRight.SDK.Services.Sale
Imports MYOB.AccountRight.SDK.Services.Company
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Threading.Thread

Partial Module CommonRoutines

    ''' <summary>
    ''' Collects every customer page first, then walks the sorted list once. Only active customers
    ''' whose UID is found among the loaded cards are written out. Escape, a failed read or
    ''' MemberLimit ends the walk early, and only a walk that was not escaped sets
    ''' CustomersExtraRead.
    ''' </summary>
    Public Sub ReadMoreCustomerDetails(ByRef MaxCardSub As Short, ByRef TotCardSub As Short)
        Dim F, J, K As Short
        Dim LastJobSale, LastJobPmt, NewCustFlag, WithinDateRangeFlag As Boolean
        Dim EmailAdd As String
        Dim iLastJobSale As Short
        Dim iDaysToPayAccum, iDaysToPayLineCount, iDaysToPay As Integer
        Dim iDateRangeCount As Short
        Dim e As System.Exception
        Dim TermsBalDue, InvDueDate, LastSaleRecognised As String
        Dim Addr() As String = Nothing

        F = 0                   'Working Subscript for Customer Addresses.
        J = 0                   'Working as subscript for DateRange, maybe no longer used
        K = 0                   'Array Subscript for reading xtra Cust details
        RecCount = 0
        LastJobSale = False
        LastJobPmt = False
        NewCustFlag = False
        WithinDateRangeFlag = False
        EmailAdd = ""
        ' Reallocates the extra-detail arrays before any customer is matched, so no values from an
        ' earlier read carry over.
        ClearXtraCustArrays(MaxCardSub)
        ReadingDBase.LblAction.Text = "Requesting further Member details ..."
        ReadingDBase.Show()

        '-------------------------SECTION TO GET CUSTOMERS---
        Dim results As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Contact.Customer)
        Dim customerApiSvc As New MYOB.AccountRight.SDK.Services.Contact.CustomerService(APIConfig, Nothing, APITokens)

        Dim customerCollection As New List(Of MYOB.AccountRight.SDK.Contracts.Version2.Contact.Customer)
        PageTopV = 100
        PageSkipV = -100 'start at -100 because the code adds 100 at the start of the loop
        Do While True
            Try


                ' Each pass asks for the next block of PageTopV records, so with 100 the skips run
                ' 0, 100, 200 and so on until a page comes back empty.
                PageSkipV = PageSkipV + 100
                sX = "?$top=" & CType(PageTopV, String) & "&$skip=" & CType(PageSkipV, String)
                results = customerApiSvc.GetRange(APIDataFile, sX, APICredentials)

                ' An empty page is the only normal way out of this loop, so one extra request is
                ' made after the last full page.
                If results.Items.Count() = 0 Then Exit Do
                For Each oCustomer In results.Items
                    customerCollection.Add(oCustomer)
                Next
            Catch EX As Exception
                sX = "Error while reading Members: " & vbNewLine
                sX = sX & SelreliaExceptionInterpreter.InterpretMYOBException(EX)
                ' A timeout lets the user retry. Any other error aborts the whole read with Okay
                ' set to False and nothing written.
                If TimeOutError <> 0 Then
                    sX = sX & "  Do you wish to continue? "
                    iMsgR = CType(MsgBox(sX, MsgBoxStyle.YesNo, "An Error has occured"), Short)
                    If iMsgR = vbNo Then
                        EscapeKeyPressed = True   'They pressed No
                    End If
                Else
                    MessageBox.Show(sX, "An Error has occured ")
                    EscapeKeyPressed = True
                End If
                If EscapeKeyPressed = True Then
                    ReadingDBase.Close()
                    Okay = False
                    Return
                Else
                    ' A retry restarts paging from the first page and empties the collected list,
                    ' so customers already fetched are not added twice.
                    PageTopV = 100
                    PageSkipV = -100
                    TimeOutError = 0
                    customerCollection.Clear()   'Reset the list also just in case
                End If
            End Try
        Loop
        If customerCollection.Count > 0 Then
            ' CustomerSorter fixes the order in which customers are processed and counted against
            ' MemberLimit.
            customerCollection.Sort(New CustomerSorter)
        Else
            ' With no customers the wait form is closed here, because the loop below never runs to
            ' close it. CustomersExtraRead is still set at the end.
            ReadingDBase.Close()
        End If
        For Each oCustomer In customerCollection
            '----------------------- Code starts to filter reading of Customers here
            If RecCount = 0 Then
                ReadingDBase.Close()
                Progress.PBar.Minimum = 1
                ' The maximum comes from the last results returned by GetRange and not from the
                ' size of customerCollection.
                Progress.PBar.Maximum = CInt(results.Count)
                Progress.Text = "Reading Member details"
                Progress.Show()
                WithinDateRangeFlag = True
            End If
            If oCustomer.IsActive = True Then
                sCrtUID = oCustomer.UID.ToString
                ' BinarySearch looks up the UID in the first TotCardSub entries of CrdCardStrUID.
                ' A result of 0 or less means no loaded card matches, and the customer is skipped
                ' but still counted.
                CardSub = CType(BinarySearch(CrdCardStrUID, sCrtUID, TotCardSub), Short)
                If CardSub > 0 Then
                    Cust.CurrencyID = 0
                    Cust.Notes = oCustomer.Notes

                    ' Balance, credit and selling details are read only when the card type is C.
                    ' For other types these Cust fields keep whatever they last held.
                    If CardType = "C" Then
                        Cust.Balance = oCustomer.CurrentBalance
                        iDaysToPay = -1
                        Cust.LastSaleDate = ""
                        Cust.LastPmtDate = ""
                        Cust.SinceDate = ""
                        ' Both accumulators are zeroed just before the test below, so DaysToPay
                        ' comes out as 0 here.
                        iDaysToPay = 0
                        iDaysToPayAccum = 0
                        iDaysToPayLineCount = 0
                        If iDaysToPayAccum <> 0 And iDaysToPayLineCount <> 0 Then
                            Cust.DaysToPay = CType(Int(iDaysToPayAccum / iDaysToPayLineCount), Short)
                        Else
                            Cust.DaysToPay = 0
                        End If
                        Cust.CreditLimit = oCustomer.SellingDetails.Credit.Limit
                        If oCustomer.SellingDetails.Credit.OnHold = True Then
                            Cust.OnHold = "Y"
                        Else
                            Cust.OnHold = ""
                        End If
                        Cust.TermsID = 0
                        ' The terms code is chosen from the first four letters of the PaymentIsDue
                        ' value's name. For example, a name beginning "DayO" gives TermsText 5. A
                        ' name that matches none of the six leaves TermsText unchanged.
                        sX = Left(oCustomer.SellingDetails.Terms.PaymentIsDue.ToString, 4)
                        If sX = "Cash" Then Cust.TermsText = 0
                        If sX = "PreP" Then Cust.TermsText = 1
                        If sX = "InAG" Then Cust.TermsText = 2
                        If sX = "OnAD" Then Cust.TermsText = 3
                        If sX = "Numb" Then Cust.TermsText = 4
                        If sX = "DayO" Then Cust.TermsText = 5
                        Cust.DeliveryID = ""
                        ' If reading InvoiceDelivery throws, DeliveryText falls back to empty,
                        ' which maps to DeliveryID "A" below.
                        Try
                            Cust.DeliveryText = oCustomer.SellingDetails.InvoiceDelivery.ToString
                        Catch e
                            Cust.DeliveryText = ""
                        End Try
                        If Cust.DeliveryText = "Print" Then Cust.DeliveryID = "P"
                        If Cust.DeliveryText = "Email" Then Cust.DeliveryID = "E"
                        If Cust.DeliveryText = "PrintAndEmail" Then Cust.DeliveryID = "B"
                        If Cust.DeliveryText = "" Then Cust.DeliveryID = "A"
                        Cust.PriceLevelID = ""
                        Cust.PriceLevelText = oCustomer.SellingDetails.ItemPriceLevel
                        ' Any price level text starting with "Base" gives "Base", and "Level A" to
                        ' "Level F" give the single letter. Any other text leaves PriceLevelID
                        ' empty.
                        If Left(Cust.PriceLevelText, 4) = "Base" Then Cust.PriceLevelID = "Base"
                        If Cust.PriceLevelText = "Level A" Then Cust.PriceLevelID = "A"
                        If Cust.PriceLevelText = "Level B" Then Cust.PriceLevelID = "B"
                        If Cust.PriceLevelText = "Level C" Then Cust.PriceLevelID = "C"
                        If Cust.PriceLevelText = "Level D" Then Cust.PriceLevelID = "D"
                        If Cust.PriceLevelText = "Level E" Then Cust.PriceLevelID = "E"
                        If Cust.PriceLevelText = "Level F" Then Cust.PriceLevelID = "F"

                    End If

                    ' Pass 1 reads the customer's first address into the main fields, and pass 2
                    ' reads the second address into the fields ending in 2.
                    For F = 1 To 2       ' first two address sets
                        If F = 1 Then
                            I = -1
                            Dim Adres As Address = Nothing
                            For Each Adres In oCustomer.Addresses
                                I += 1
                                If I = 0 Then   ' MUst be the first address
                                    Cust.City = Adres.City
                                    Cust.State = Adres.State
                                    Cust.PostCode = Adres.PostCode
                                    Cust.Email = Adres.Email
                                    Cust.Phone1 = Adres.Phone1
                                    Cust.Phone2 = Adres.Phone2
                                    Cust.Phone3 = Adres.Phone3
                                    Cust.Email = Adres.Email
                                    Cust.Country = Adres.Country
                                    Cust.Contact = Adres.ContactName
                                    Cust.Saluation1 = Adres.Salutation
                                    Erase Addr
                                    ' An address with only city, state and similar fields has no
                                    ' street, so Addr stays erased and every address line below
                                    ' comes out blank.
                                    If Adres.Street <> Nothing Then         ' if only the Cust.City and State or whatever is entered, there are no Lines or street in the address list
                                        Addr = Adres.Street.Split(vbCrLf)   'split the address into a string array which is 6 max long, line 4 must be Cust.Country
                                    End If


                                End If   ' end of line if
                            Next    ' end of sets of address lines

                            ' Each line sits in its own Try. When the street has fewer lines, or
                            ' Addr was erased, reading past its end throws and that line is set
                            ' blank instead of stopping the customer. An empty line leaves the
                            ' field as it was.
                            Try
                                If Addr(0) <> "" Then
                                    Cust.Addr1 = Replace(Addr(0), ",", " ")
                                End If
                            Catch e
                                Cust.Addr1 = ""
                            End Try
                            Try
                                If Addr(1) <> "" Then
                                    ' Any line feed left on the line by the split is removed, and
                                    ' commas become spaces, so the stored lines carry neither.
                                    sX = Replace(Addr(1), vbLf, "")
                                    Cust.Addr2 = Replace(sX, ",", " ")
                                End If
                            Catch e
                                Cust.Addr2 = ""
                            End Try
                            Try
                                If Addr(2) <> "" Then
                                    sX = Replace(Addr(2), vbLf, "")
                                    Cust.Addr3 = Replace(sX, ",", " ")
                                End If
                            Catch e
                                Cust.Addr3 = ""
                            End Try
                            Try
                                If Addr(3) <> "" Then
                                    sX = Replace(Addr(3), vbLf, "")
                                    Cust.Addr4 = Replace(sX, ",", " ")
                                End If
                            Catch e
                                Cust.Addr4 = ""
                            End Try
                            Try
                                If Addr(4) <> "" Then
                                    sX = Replace(Addr(4), vbLf, "")
                                    Cust.Addr5 = Replace(sX, ",", " ")
                                End If
                            Catch e
                                Cust.Addr5 = ""
                            End Try

                        End If

                        If F = 2 Then
                            I = -1
                            ' Addr is erased before the search, so a customer with only one
                            ' address gets blank second-address lines rather than the first
                            ' address again.
                            Erase Addr
                            Cust.Saluation2 = ""
                            Dim Adres As Address = Nothing
                            For Each Adres In oCustomer.Addresses
                                I += 1
                                ' Index 1 in the enumeration is the second address. If there is
                                ' none, only Saluation2 is cleared and the other second-address
                                ' fields keep their previous values.
                                If I = 1 Then    'is the second address
                                    Cust.City2 = Adres.City
                                    Cust.State2 = Adres.State
                                    Cust.PostCode2 = Adres.PostCode
                                    Cust.Phone12 = Adres.Phone1
                                    Cust.Phone22 = Adres.Phone2
                                    Cust.Phone32 = Adres.Phone3
                                    If Adres.Street <> Nothing Then
                                        Addr = Adres.Street.Split(vbCrLf)
                                    End If
                                    Cust.Saluation2 = Adres.Salutation
                                    Cust.Email2 = Adres.Email
                                    Cust.Country2 = Adres.Country
                                End If
                            Next    ' end of sets of address lines

                            Try
                                If Addr(0) <> "" Then
                                    Cust.Addr12 = Replace(Addr(0), ",", " ")
                                End If
                            Catch ex As Exception
                                Cust.Addr12 = ""
                            End Try
                            Try
                                If Addr(1) <> "" Then
                                    sX = Replace(Addr(1), vbLf, "")
                                    Cust.Addr22 = Replace(sX, ",", " ")
                                End If
                            Catch ex As Exception
                                Cust.Addr22 = ""
                            End Try
                            Try
                                If Addr(2) <> "" Then
                                    sX = Replace(Addr(2), vbLf, "")
                                    Cust.Addr32 = Replace(sX, ",", " ")
                                End If
                            Catch ex As Exception
                                Cust.Addr32 = ""
                            End Try
                            Try
                                If Addr(3) <> "" Then
                                    sX = Replace(Addr(3), vbLf, "")
                                    Cust.Addr42 = Replace(sX, ",", " ")
                                End If
                            Catch ex As Exception
                                Cust.Addr42 = ""
                            End Try
                            Try
                                If Addr(4) <> "" Then
                                    sX = Replace(Addr(4), vbLf, "")
                                    Cust.Addr52 = Replace(sX, ",", " ")
                                End If
                            Catch ex As Exception
                                Cust.Addr52 = ""
                            End Try

                        End If
                    Next    'per 2 addresses
                    ' Hands the filled Cust record to DT_AddMoreCustDetails for the matched card
                    ' slot.
                    DT_AddMoreCustDetails(CardSub)
                End If
            End If
            ' The count includes inactive and unmatched customers, so the progress bar and
            ' MemberLimit both track customers read, not customers stored.
            RecCount += 1
            Progress.PBar.Value = RecCount
            ' DoEvents lets the form process a pending Escape keypress before the flag is checked.
            System.Windows.Forms.Application.DoEvents()
            If EscapeKeyPressed = True Then Exit For
            ' A MemberLimit of 0 or less means no limit. For example, with a limit of 50 the walk
            ' stops after the 50th customer read.
            If MemberLimit > 0 And RecCount >= MemberLimit Then Exit For
        Next
        If WithinDateRangeFlag = True Then
            Progress.Close()
            WithinDateRangeFlag = False
        End If
        ' An escaped read returns before CustomersExtraRead is set, so callers can tell the
        ' details are incomplete.
        If EscapeKeyPressed = True Then Return

        CustomersExtraRead = True

    End Sub


    ''' <summary>
    ''' ReDim without Preserve replaces each array with a new one sized 0 to MaxCardSub, so any
    ''' CardSub up to MaxCardSub fits and every earlier value is dropped.
    ''' </summary>
    Public Sub ClearXtraCustArrays(ByRef MaxCardSub As Short)
        ReDim CrdAddr1(0 To MaxCardSub)
        ReDim CrdAddr2(0 To MaxCardSub)
        ReDim CrdAddr3(0 To MaxCardSub)
        ReDim CrdAddr4(0 To MaxCardSub)
        ReDim CrdAddr5(0 To MaxCardSub)
        ReDim CrdCity(0 To MaxCardSub)
        ReDim CrdState(0 To MaxCardSub)
        ReDim CrdPostCode(0 To MaxCardSub)
        ReDim CrdAddr12(0 To MaxCardSub)
        ReDim CrdAddr22(0 To MaxCardSub)
        ReDim CrdAddr32(0 To MaxCardSub)
        ReDim CrdAddr42(0 To MaxCardSub)
        ReDim CrdAddr52(0 To MaxCardSub)
        ReDim CrdCity2(0 To MaxCardSub)
        ReDim CrdState2(0 To MaxCardSub)
        ReDim CrdPostCode2(0 To MaxCardSub)

        ReDim CrdContact(0 To MaxCardSub)
        ReDim CrdPhone1(0 To MaxCardSub)
        ReDim CrdPhone2(0 To MaxCardSub)
        ReDim CrdPhone3(0 To MaxCardSub)
        ReDim CrdPhone12(0 To MaxCardSub)
        ReDim CrdPhone22(0 To MaxCardSub)
        ReDim CrdPhone32(0 To MaxCardSub)
        ReDim CrdCountry(0 To MaxCardSub)
        ReDim CrdCountry2(0 To MaxCardSub)
        ReDim CrdEmail(0 To MaxCardSub)
        ReDim CrdEmail2(0 To MaxCardSub)
        ReDim CrdBalance(0 To MaxCardSub)
        ReDim CrdTermsID(0 To MaxCardSub)
        ReDim CrdCurrencyID(0 To MaxCardSub)
        ReDim CrdNotes(0 To MaxCardSub)
        ReDim CrdLastSaleDate(0 To MaxCardSub)
        ReDim CrdLastPmtDate(0 To MaxCardSub)
        ReDim CrdSinceDate(0 To MaxCardSub)
        ReDim CrdDaysToPay(0 To MaxCardSub)
        ReDim CrdCreditLimit(0 To MaxCardSub)
        ReDim CrdOnHold(0 To MaxCardSub)
        ReDim CrdDeliveryID(0 To MaxCardSub)
        ReDim CrdSalutation1(0 To MaxCardSub)
        ReDim CrdSalutation2(0 To MaxCardSub)
        ReDim CrdIsAssociate(0 To MaxCardSub)
        ReDim CrdIsPrimary(0 To MaxCardSub)
        ReDim CrdIncluded(0 To MaxCardSub)
        ReDim CrdPriceLevelID(0 To MaxCardSub)
    End Sub
    ''' <summary>
    ''' The arrays are passed ByRef so the ReDim Preserve below reaches the caller's variables.
    ''' CatgyObjUID is module-level and grows alongside them. Entries start at index 1, and
    ''' TotCatSub returns the count.
    ''' </summary>
    Sub ReadCategories(ByRef CatgyStrUID As String(), ByRef CatgyNumber As String(), ByRef CatgyName As String(), ByRef TotCatSub As Short, ByRef MaxCatSub As Short)

        TotCatSub = 0                 'Return value.
        MaxCatSub = 0                 'A working variable.

        Dim results As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.Category)
        Dim categoriesApiSvc As New MYOB.AccountRight.SDK.Services.GeneralLedger.CategoryService(APIConfig, Nothing, APITokens)

        Dim categoryCollection As New List(Of MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.Category)
        Try
            sX = "?$orderby=DisplayID"
            ' Pages of PageTopV categories are requested until an empty page returns, and all of
            ' them are loaded.
            PageTopV = 100
            PageSkipV = 0
            Do
                ' The orderby query gets paging terms appended, so each request has the form
                ' ?$orderby=DisplayID&$top=100&$skip=n.
                results = categoriesApiSvc.GetRange(APIDataFile, sX & "&$top=" & CType(PageTopV, String) & "&$skip=" & CType(PageSkipV, String), APICredentials)
                categoryCollection.AddRange(results.Items)
                PageSkipV = PageSkipV + PageTopV
            Loop While results.Items.Count() > 0
        Catch e As Exception
            ' Any failure while paging, whatever its cause, is reported with this message and ends
            ' the read with Okay False, TotCatSub 0 and CategoriesHaveBeenRead not set.
            sX = "No Jobs found"
            iMsgR = MsgBox(sX)
            Okay = False
            Exit Sub
        End Try

        For Each oCategory In categoryCollection
            TotCatSub += 1
            ' Arrays grow in steps of 100 as needed. With 150 categories, the 1st raises MaxCatSub
            ' to 100 and the 101st raises it to 200, leaving the arrays sized 0 to 200 with
            ' entries 1 to 150 filled.
            If TotCatSub > MaxCatSub Then
                MaxCatSub += 100            'Make room for another 100 Categories.
                ReDim Preserve CatgyObjUID(0 To MaxCatSub), CatgyStrUID(0 To MaxCatSub), CatgyNumber(0 To MaxCatSub), CatgyName(0 To MaxCatSub)
            End If
            CatgyObjUID(TotCatSub) = oCategory.UID
            CatgyStrUID(TotCatSub) = oCategory.UID.ToString
            CatgyNumber(TotCatSub) = oCategory.DisplayID
            CatgyName(TotCatSub) = oCategory.Name
        Next

        ' Reached only after every page has loaded without error.
        CategoriesHaveBeenRead = True

    End Sub

End Module
