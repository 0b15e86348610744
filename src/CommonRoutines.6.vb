' Reads invoices, inventory items and jobs from an AccountRight company file through the MYOB SDK,
' and stores the results in module-level arrays and flags shared with the rest of the module. Each
' reader pages through GetRange results into a Collection first, then walks that Collection to
' fill the shared state, showing the shared Progress form and checking EscapeKeyPressed as it
' goes. ReadRecentInvoices looks up card and item UIDs with BinarySearch, so those arrays must
' already be filled before it runs. On a read failure a reader sets Okay to False and exits;
' FindArrayPosition and FindListText are small lookup helpers over the arrays.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDk.Services.Sale
Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports MYOB.AccountRight.SDK.Services.Purchase
Imports MYOB.AccountRight.SDK.Contracts.Version2.Purchase
Imports MYOB.AccountRight.SDK.Services.Inventory
Imports MYOB.AccountRight.SDK.Contracts.Version2.Inventory
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Services.GeneralLedger
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger

Partial Module CommonRoutines

    Public Sub ReadRecentInvoices()
        'Read Item Invoices from one month ago to maybe next month
        Dim sXDate1 As String = ""
        Dim sXDate2 As String = ""
        ' Today is converted to a string using the current culture, and the Mid positions assume a
        ' dd/mm/yyyy layout; for example "21/06/2021" gives sDD "21", sMM "06" and sYY "2021".
        sX = VB.Left(Today, 10)
        sYY = VB.Mid(sX, 7, 4)
        sMM = VB.Mid(sX, 4, 2)
        sDD = VB.Mid(sX, 1, 2)
        YY = Val(sYY) : MM = Val(sMM) : DD = Val(sDD)
        ' DateSerial rolls day overflow into the next month, so (2021, 6, 21 + 30) gives
        ' 21/07/2021 as the upper date of the window.
        sX = CStr(DateSerial(YY, MM, DD + 30))
        sYY = VB.Mid(sX, 7, 4)
        sMM = VB.Mid(sX, 4, 2)
        sDD = VB.Mid(sX, 1, 2)
        ' The OData datetime literal in the filter needs the yyyy-mm-dd order.
        sXDate2 = sYY & "-" & sMM & "-" & sDD

        sX = VB.Left(Today, 10)
        sYY = VB.Mid(sX, 7, 4)
        sMM = VB.Mid(sX, 4, 2)
        sDD = VB.Mid(sX, 1, 2)
        YY = Val(sYY) : MM = Val(sMM) : DD = Val(sDD)
        ' A negative or zero day rolls back into earlier months; (2021, 6, 10 - 30) gives
        ' 11/05/2021 as the lower date.
        sX = CStr(DateSerial(YY, MM, DD - 30))
        sYY = VB.Mid(sX, 7, 4)
        sMM = VB.Mid(sX, 4, 2)
        sDD = VB.Mid(sX, 1, 2)
        sXDate1 = sYY & "-" & sMM & "-" & sDD

        'Read Item Sale Invoices
        Dim ItemInvoicePagedCollection As PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice)
        Dim ItemInvoiceService As New MYOB.AccountRight.SDK.Services.Sale.ItemInvoiceService(APIConfig, Nothing, APITokens)
        Dim ItemInvoiceEntity As New MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice
        Dim ItemInvoiceList As New Collection
        ReadingDBase.Text = "Requesting Item Sale details ..."
        ReadingDBase.Show()
        ' PageSkipV starts at -100 so that the first pass adds 100 and requests skip 0; each later
        ' pass moves on by one page of 100.
        PageTopV = 100
        PageSkipV = -100
        Do
            Try
                PageSkipV = PageSkipV + 100
                ' With the dates above, the first request is ?$filter=Date ge datetime'2021-05-22'
                ' and Date le datetime'2021-07-21'&$top=100&$skip=0.
                sX = "?$filter=Date ge " & "datetime'" & sXDate1 & "' and Date le datetime'" & sXDate2 & "'" _
                        & "&$top=" & PageTopV _
                        & "&$skip=" & PageSkipV
                ItemInvoicePagedCollection = ItemInvoiceService.GetRange(APIDataFile, sX, APICredentials)
                ' An empty page is the only normal way out of the paging loop.
                If ItemInvoicePagedCollection.Items.Count = 0 Then Exit Do
                For Each ItemInvoiceEntity In ItemInvoicePagedCollection.Items
                    ItemInvoiceList.Add(Item:=ItemInvoiceEntity)
                Next
            Catch ex As Exception
                sX = "Error when reading Item Sales: " & vbCrLf
                sX += SelreliaExceptionInterpreter.InterpretMYOBException(ex)
                ' Only a timeout lets the user choose to carry on; any other error always ends the
                ' routine.
                If TimeOutError Then
                    sX = sX & "  Do you wish to continue? "
                    iMsgR = MsgBox(sX, MsgBoxStyle.YesNo,
                                        "An Error has occured")
                    If iMsgR = vbNo Then EscapeKeyPressed = True     'they are thru messing around
                Else
                    MessageBox.Show(sX, "An Error has occured ")
                    EscapeKeyPressed = True     'aint got no choice innit
                End If
                If EscapeKeyPressed Then
                    ReadingDBase.Close()
                    Okay = False
                    Exit Sub
                Else
                    ' A retry starts again from the first page and empties the list, so invoices
                    ' from pages already read are not added twice.
                    PageTopV = 100
                    PageSkipV = -100
                    TimeOutError = False
                    ItemInvoiceList.Clear()
                End If
            End Try

        Loop
        RecCount = 0
        ReadingDBase.Close()
        For Each ItemInvoiceEntity In ItemInvoiceList
            If RecCount = 0 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = ItemInvoiceList.Count
                Progress.Text = "Reading Item Sales Invoices ..."
                Progress.Show()
                ProgressShowing = True
            End If
            Okay = True
            sCrtUID = ItemInvoiceEntity.UID.ToString
            sCardUID = ItemInvoiceEntity.Customer.UID.ToString
            CustSub = 0
            ' A result below 1 means the customer card is not in the loaded card arrays, and the
            ' whole invoice is ignored.
            CustSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)             'Cards
            If CustSub < 1 Then
                'Not found
            Else
                sXDate = CStr(ItemInvoiceEntity.Date) 'Transaction Date
                For LineNbr = 0 To ItemInvoiceEntity.Lines.Count - 1
                    '2021-06-21    "Lines": [
                    '"Total": 495,                     "Total": 55,
                    '"Type": "Transaction",            "Type": "Header",
                    '"Item": {
                    '  "UID": "e3c04a98-066d-466b-a6db-3b016baf595b",
                    With ItemInvoiceEntity.Lines(LineNbr)
                        ' Lines with a zero total and lines whose type does not start with "Tran",
                        ' such as header lines, carry no item to check.
                        If .Total = 0 Then Continue For
                        If Left(.Type.ToString, 4) <> "Tran" Then Continue For
                        sCrtUID = ItemInvoiceEntity.Lines(LineNbr).Item.UID.ToString
                        ' A line item is counted only when it is found in the item array and has
                        ' been selected; a single such line sets the customer's flag to -1 (True).
                        ItemSub = BinarySearch(AryItemStrUID, sCrtUID, TotItemSub) 'Item
                        'sub=-1 indicates the Item UID is not in the invoice.
                        If ItemSub > 0 Then If AryTBItemSelected(ItemSub) Then CrdInvoicedRecently(CustSub) = -1
                    End With
                Next LineNbr
            End If
            RecCount = RecCount + 1
            Progress.PBar.Value = RecCount
            System.Windows.Forms.Application.DoEvents()
            ' Escape stops the scan, leaving flags set only for invoices already processed.
            If EscapeKeyPressed Then Exit For
        Next ItemInvoiceEntity
        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If
    End Sub

    ''' <summary>
    ''' ActiveItemsOnly uses -1 for yes and 0 for no, and with 0 inactive items are kept as well.
    ''' </summary>
    Public Sub ReadItems(ByRef MaxItemSub As Short,
                         ByRef TotItemSub As Short,
                         ByRef ActiveItemsOnly As Short)
        'Parameters: ActiveItemsOnly=-1 then yes
        '                            =0 then no
        Dim sType As String = ""
        Dim sSell As String = ""
        Dim sRevAcctUID As String = ""

        ' The totals are ByRef, so the caller's counts restart from zero and DT_UpdateItems builds
        ' them up again.
        RecCount = 0
        TotItemSub = 0
        MaxItemSub = 0

        Dim ItemPagedCollection As PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Inventory.Item)
        Dim ItemService As New MYOB.AccountRight.SDK.Services.Inventory.ItemService(APIConfig, Nothing, APITokens)
        Dim ItemList As New Collection
        Dim ItemEntity As New MYOB.AccountRight.SDK.Contracts.Version2.Inventory.Item
        Try
            ' The first page is ordered by UID, and each NextPageLink query is followed until the
            ' service returns no further link.
            sX = "?$orderby=UID"
            ItemPagedCollection = ItemService.GetRange(APIDataFile, sX, APICredentials)
            For Each ItemEntity In ItemPagedCollection.Items
                ItemList.Add(ItemEntity)
            Next
            Do Until ItemPagedCollection.NextPageLink Is Nothing
                ItemPagedCollection = ItemService.GetRange(APIDataFile, ItemPagedCollection.NextPageLink.Query, APICredentials)
                For Each ItemEntity In ItemPagedCollection.Items
                    ItemList.Add(ItemEntity)
                Next
            Loop
        Catch ex As Exception
            ' Any exception while paging is reported as "No Inventory Items found", and items
            ' already fetched are discarded.
            sX = "No Inventory Items found"
            iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly)
            Okay = False
            Exit Sub
        End Try

        For Each ItemEntity In ItemList
            ' When NoProgressBar is set, RecCount never increases, so the bar is never shown;
            ' otherwise the bar runs from 1 to the item count, matching RecCount after its first
            ' increment.
            If RecCount = 0 And Not (NoProgressBar) Then
                Progress.PBar.Minimum = 1
                Progress.PBar.Maximum = ItemList.Count
                Progress.Text = "Reading Item details"
                Progress.Show()
                ProgressShowing = True

            End If

            ' Items that are not sold are skipped entirely and never reach the item arrays.
            If ItemEntity.IsSold Then
                sSell = "Y"
                'Put item into Photo
                With Item
                    .ObjUID = ItemEntity.UID
                    .UID = ItemEntity.UID.ToString
                    .Code = ItemEntity.Number
                    .Name = ItemEntity.Name
                    .Descr = ItemEntity.Description
                    If ItemEntity.UseDescription Then
                        .UseDescr = "Y"
                    Else
                        .UseDescr = ""
                    End If
                    .QtyOH = ItemEntity.QuantityOnHand
                    ' A missing SellingDetails value is caught here and gives an empty unit rather
                    ' than ending the read.
                    Try
                        .SellUnit = ItemEntity.SellingDetails.SellingUnitOfMeasure
                    Catch ex As Exception
                        .SellUnit = ""
                    End Try
                    .SellPrice = Convert.ToDouble(ItemEntity.SellingDetails.BaseSellingPrice)
                    .PriceInclusive = ""
                    If ItemEntity.SellingDetails.IsTaxInclusive Then .PriceInclusive = "Y"
                    .SellTaxCodeCode = ItemEntity.SellingDetails.TaxCode.Code
                    .List1ID = 0 : .List2ID = 0 : .List3ID = 0
                    sList1Text = "" : sList2Text = "" : sList3Text = ""
                    .Field1 = 0 : .Field2 = 0 : .Field3 = 0
                    ' Each custom list and field is read in its own Try, so a missing one keeps
                    ' its default of "" or 0 without affecting the others.
                    Try
                        sList1Text = ItemEntity.CustomList1.Value
                    Catch ex As Exception
                    End Try
                    Try
                        sList2Text = ItemEntity.CustomList2.Value
                    Catch ex As Exception
                    End Try
                    Try
                        sList3Text = ItemEntity.CustomList3.Value
                    Catch ex As Exception
                    End Try
                    Try
                        .Field1 = ItemEntity.CustomField1.Value
                    Catch ex As Exception
                    End Try
                    Try
                        .Field2 = ItemEntity.CustomField2.Value
                    Catch ex As Exception
                    End Try
                    Try
                        .Field3 = ItemEntity.CustomField3.Value
                    Catch ex As Exception
                    End Try
                    For I = 1 To 3
                        sX = ""
                        ' In a single-line If, every colon-separated statement belongs to the If,
                        ' so each pass turns only its own list text into that list's ID.
                        If I = 1 Then sX = sList1Text : FindItemCustomListID(I, sX, XLong) : .List1ID = XLong
                        If I = 2 Then sX = sList2Text : FindItemCustomListID(I, sX, XLong) : .List2ID = XLong
                        If I = 3 Then sX = sList3Text : FindItemCustomListID(I, sX, XLong) : .List3ID = XLong
                    Next
                    ' The flags build up in a fixed order; an item that is bought, sold and
                    ' inventoried gives "BSI", and a sold-only item gives "S".
                    .BSI = "" : If ItemEntity.IsBought Then .BSI += "B"
                    If ItemEntity.IsSold Then .BSI += "S"
                    If ItemEntity.IsInventoried Then .BSI += "I"
                    ' With ActiveItemsOnly = -1 only active items are passed to DT_UpdateItems, and
                    ' with 0 every item is.
                    If ActiveItemsOnly = 0 Or ItemEntity.IsActive Then
                        'Put current Item into array used to select items to include in spreadsheet
                        DT_UpdateItems(TotItemSub, MaxItemSub)
                    End If
                End With
            End If
            ' Escape is checked only when the progress bar is in use.
            If Not (NoProgressBar) Then
                RecCount = RecCount + 1
                Progress.PBar.Value = RecCount
                Application.DoEvents()
                If EscapeKeyPressed Then Exit For
            End If
        Next ItemEntity

        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If

        ' A cancelled read leaves ItemshaveBeenRead unchanged.
        If EscapeKeyPressed Then Exit Sub
        ItemshaveBeenRead = True
    End Sub

    Public Sub ReadJobsAPI(ByRef AryJobUID() As String,
                       ByRef AryJobCode() As String,
                       ByRef AryJobName() As String,
                       ByRef AryJobDescr() As String,
                       ByRef AryJobHeader() As String,
                       ByRef AryJobInactive() As String,
                       ByRef AryJobContact() As String,
                       ByRef AryJobManager() As String,
                       ByRef AryJobStart() As String,
                       ByRef AryJobFinish() As String,
                       ByRef AryJobCustomerUID() As String,
                       ByRef TotJobSub As Short,
                       ByRef MaxJobSub As Short)
        ' The counters are reset through ByRef, so DT_UpdateJobs refills the job arrays from the
        ' first entry.
        TotJobSub = 0
        MaxJobSub = 0

        Dim JobPagedCollection As PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.Job)
        Dim JobService As New MYOB.AccountRight.SDK.Services.GeneralLedger.JobService(APIConfig, Nothing, APITokens)
        Dim JobList As New Collection
        Dim JobEntity As MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.Job
        Try
            ' Jobs are requested in Number order, and pages are followed through NextPageLink just
            ' as items are.
            sX = "?$orderby=Number"
            JobPagedCollection = JobService.GetRange(APIDataFile, sX, APICredentials)
            For Each JobEntity In JobPagedCollection.Items
                JobList.Add(JobEntity)
            Next
            Do Until JobPagedCollection.NextPageLink Is Nothing
                JobPagedCollection = JobService.GetRange(APIDataFile, JobPagedCollection.NextPageLink.Query, APICredentials)
                For Each JobEntity In JobPagedCollection.Items
                    JobList.Add(JobEntity)
                Next
            Loop

        Catch ex As Exception
            ' Any failure while paging is reported as "No Jobs found", and Okay is cleared.
            sX = "No Jobs found"
            iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly)
            Okay = False
            Exit Sub
        End Try

        For Each JobEntity In JobList
            ' Job is a module-level staging record; it is filled once per job, and DT_UpdateJobs
            ' is then called with its current values.
            With Job
                .ObjUID = JobEntity.UID
                XJobUID = JobEntity.UID.ToString
                .Code = JobEntity.Number
                .Name = JobEntity.Name
                .Descr = JobEntity.Description
                ' Every job is given level 1 here.
                .Level = 1
                .Header = "" : .Inactive = ""
                ' IsHeader is nullable; a missing value counts as not a header.
                If JobEntity.IsHeader.GetValueOrDefault Then
                    .Header = "Y"
                End If
                If Not JobEntity.IsActive Then
                    .Inactive = "Y"
                End If
                .Contact = JobEntity.Contact
                .Manager = JobEntity.Manager
                Try
                    ' A job with no linked customer raises an error here, which is caught and
                    ' gives an empty customer UID.
                    .CustomerUID = JobEntity.LinkedCustomer.UID.ToString
                Catch ex As Exception
                    .CustomerUID = ""
                End Try
                Try
                    ' StartDate is nullable; .Value fails when it has no date, so the catch stores
                    ' "" instead.
                    .StartDate = JobEntity.StartDate.Value
                Catch ex As Exception
                    .StartDate = ""
                End Try
                Try
                    .FinishDate = JobEntity.FinishDate.Value
                Catch ex As Exception
                    .FinishDate = ""
                End Try
                'Put this Job into array
                DT_UpdateJobs(TotJobSub, MaxJobSub)
            End With
        Next JobEntity

        ' There is no Escape check in the job loop, so this flag is set once every fetched job has
        ' been passed to DT_UpdateJobs.
        JobsHaveBeenRead = True
        Exit Sub
    End Sub

    Public Sub FindArrayPosition(ByRef AcSub As Short,
                                 ByRef AryAcSub() As Short,
                                 ByRef ArySub As Short,
                                 ByRef TotArySub As Short)
        'B00,234 Feb 27 23 Added
        'Search AryAcSub() to find AcSub 

        ArySub = 0
        ' This is a linear scan of entries 1 to TotArySub; ArySub stays 0 when AcSub is not there.
        For I = 1 To TotArySub
            If AryAcSub(I) = AcSub Then
                ArySub = I
                Exit For
            End If
        Next

        'If not present then add to end
        If ArySub = 0 Then
            ' For example, with AryAcSub holding 5 and 9 and a total of 2, looking up 7 sets the
            ' total to 3 and returns ArySub = 3 with 7 stored there. The array must have room for
            ' one more entry than the current total.
            TotArySub += 1
            ArySub = TotArySub
            AryAcSub(ArySub) = AcSub
        End If
    End Sub

    Public Sub FindListText(ByRef XListID As Integer, ByRef XListNbr As Short, ByRef sX As String)
        'From XListID, find position in CustomListNbr() and CustomListID()
        'When a Customer or Supplier is opened, three Custom Fields containing ListID are read and translated into Custom List Text for each of three Lists.
        'CustomListNbr() holds Custom List number and CustomListID() holds the ListID.
        'Translate ListID to CustomListText() data that has been read from CUSTOM.LST
        If XListID > 0 Then
            ' Both the list number and the ID must match, because the same ID can appear in more
            ' than one of the three lists. If no entry matches, sX is left as it came in.
            For I = 1 To TotListSub
                If CustomListNbr(I) = XListNbr And CustomListID(I) = XListID Then
                    sX = CustomListText(I)
                    Exit For
                End If
            Next
        Else
            ' An ID of zero or less means no list value, so the text is cleared.
            sX = ""
        End If
    End Sub

End Module
