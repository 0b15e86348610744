' Creates sales invoices, or sales orders, in an AccountRight data file through the MYOB SDK,
' either for ticked members with an item per member, per member type or per member list, or as
' renewal invoices worked out from stored renewal records and a date range. Customers, associates,
' jobs, categories, terms, tax codes, items and prices are first loaded into shared module arrays,
' and dialogs then pick the members and items. For renewals, the Ren arrays are filled with one
' entry per card, frequency and due date before anything is written. The write loop then goes card
' by card: it collects the card's lines and its associates' lines in the Srt arrays, sorts them,
' turns them into SDK lines and inserts one sale per pass. Almost all state is module-level, so
' the reads must come before the selections, and the selection flags must be set before the write
' loop reads them.
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services.Sale
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Services.Contact
Imports System.Collections.Generic
Imports System.Linq
Imports System.IO

Partial Module ReportINV
    ''' <summary>
    ''' RptNo picks the path: "INVREN" runs the renewal date range, the renewal scan and the renewal
    ''' lines, and any other value goes through the filter dialogs. Inside the write loop only "INV"
    ''' and "INVREN" add lines. The argument is passed ByRef but is never assigned here.
    ''' </summary>
    Public Sub CreateINV(ByRef RptNo As String)
        ' Create Invoices for Members

        Dim SomeItemNotReady As Short
        ' Passed by reference to AddItemToSort and InvoiceRenewals. After the run, a zero here
        ' with TxnNbr above zero chooses the "No Items found" message.
        Dim TotSortLines As Short
        ' Counts the card passes that reach line building in the write loop. It stays zero when no
        ' card is selected, and that picks the "No Members found" closing message.
        Dim TxnNbr As Short

        Dim ArrayTop As Short = 0
        Dim DateFreq(ArrayTop) As Integer
        Dim sInputItem(ArrayTop) As String
        Dim sInputStart(ArrayTop) As String

        ' Term arrays are cut back to one element, and MaxTermSub is then passed by reference to
        ' GetTerms, which sizes them from that bound.
        AModule1.MaxTermSub = 0
        ReDim DataTransfer.TrmTermsID(AModule1.MaxTermSub)
        ReDim DataTransfer.TrmPmtisDue(AModule1.MaxTermSub)
        ReDim DataTransfer.TrmDiscountDays(AModule1.MaxTermSub)
        ReDim DataTransfer.TrmBalanceDueDays(AModule1.MaxTermSub)
        ReDim DataTransfer.TrmDiscEarlyPmt(AModule1.MaxTermSub)
        ReDim DataTransfer.TrmMthCharge(AModule1.MaxTermSub)
        ReDim DataTransfer.TrmVolDisc(AModule1.MaxTermSub)

        ' TypeNeeded, TypeItemSub and TypePrimaryAss are parallel arrays used from index 1, with
        ' one entry per member type that needs an item in subscription mode. MaxTypeSub is their
        ' bound and TotTypeSub the count in use.
        MaxTypeSub = 0
        ReDim TypeNeeded(MaxTypeSub)
        ReDim TypeItemSub(MaxTypeSub)
        ReDim TypePrimaryAss(MaxTypeSub)

        ' The Srt arrays hold the lines of a single sale and share one subscript. They are cleared
        ' again for every card in the write loop.
        AModule1.MaxSortSub = 0
        ReDim SrtDate(AModule1.MaxSortSub)
        ReDim SrtCardRecUID(AModule1.MaxSortSub)
        ReDim SrtInvCustSub(AModule1.MaxSortSub)
        ReDim SrtLineCust(AModule1.MaxSortSub)
        ReDim SrtItemSub(AModule1.MaxSortSub)
        ReDim SrtItemCode(AModule1.MaxSortSub)
        ReDim SrtItemName(AModule1.MaxSortSub)
        ReDim SrtPrimaryAssoc(AModule1.MaxSortSub)
        ReDim SrtTaxCodeRate(AModule1.MaxSortSub)
        ReDim SrtTaxCode(AModule1.MaxSortSub)

        ' Indexes 1 to 12 name the renewal frequencies in months and are filled only on the
        ' renewal path.
        ReDim AryFrequency(12)

        Dim Y As Short
        Dim AssociatesFound As Short
        Dim CheckFile As Short
        Dim ListValid As Short
        Dim IncludeAssociates As Boolean
        Dim CardOkay As Short
        Dim ValidItem As Short
        Dim PrintY As Short
        Dim SetTypeFlag As Short
        Dim ListCount As Short
        Dim ValidCard As Short
        Dim CountInvoices As Short
        Dim RenewalAdApresExpiry As Short
        Dim CrtSub2 As Short
        Dim CancelledOrRenewed As Short
        Dim TotListed As Short
        Dim XInventoryFound As Boolean

        Dim sDD As String = ""
        Dim sMM As String = ""
        Dim sYY As String = ""
        Dim sDate8 As String = ""
        Dim sDate10 As String = ""
        Dim sDate2 As String = ""
        Dim sDate4 As String = ""
        Dim HoldYMD As String = ""
        Dim FlippedDate As String = ""
        Dim sLastYMD As String = ""

        ' Local copies of the renewal record arrays, used to put the records back in sorted order
        ' by original record number.
        Dim SrtCardUID() As String
        Dim SrtItemUID() As String
        Dim SrtFreqID() As Integer
        Dim SrtDateID() As String
        Dim sSortFlag() As String

        AModule1.InitialisePublicVariables()

        ' AllowZeroMessage makes the zero-price question appear at most once per run.
        ' AllowZeroInvoices records that the user agreed. As with the other Short flags here, -1
        ' means true and 0 means false.
        AllowZeroInvoices = 0 : AllowZeroMessage = 0
        AssociateMessageDisplayed = False

        PrintY = 30 : CardOkay = 0 : SetTypeFlag = 35
        LinesBuilt = 0
        LogFileOpen = False
        ValidItem = 0

        ' Limit used by the tick-box handling of items; it is set before any dialog opens.
        MaxTBItems = 100

        MaxTypeSub = 0
        NoMore = 0 : NeedHdg = -1
        NbrWdth = 12
        ' Printer output is the default, and the member path later switches to file output.
        PrintToFile = 0
        PrintToPrinter = -1
        Quitting = 0 : ShowPrtDialog = -1

        ' Run totals; SumNbrInvoices is the count shown in the closing message.
        SumNbrInvoices = 0 : SumExclVal = 0 : SumGSTVal = 0

        TotCatSub = 0 : TotCust = 0 : TotLocnSub = 0
        TotTypeSub = 0
        sCrtPO = ""

        ' Renewal runs choose their date range first. DatefromKeys picks the month-based dialog or
        ' the plain one. Both copy the same four results, and cancelling either one ends the run
        ' through MainWrapup.
        If RptNo = "INVREN" Then 'Renewal Invoices

            ' OnlyToNeeded is raised only while the date dialog is open and is reset straight
            ' after it.
            AModule1.OnlyToNeeded = -1
            If Not AModule1.DatefromKeys Then
                DateRangeMth.ShowDialog()
                DateRangeMth.Dispose()
                If ExitOkay = False Then
                    MainWrapup()
                    Return
                Else
                    sFromDate = FromDateX
                    sToDate = ToDateX
                    sStartFY = StartFinancialYear
                    sEndFY = EndFinancialYear
                End If
                If ExitOkay = False Then Exit Sub
            Else
                DateRange.ShowDialog()
                DateRange.Dispose()
                If ExitOkay = False Then
                    MainWrapup()
                    Return
                Else
                    sFromDate = FromDateX
                    sToDate = ToDateX
                    sStartFY = StartFinancialYear
                    sEndFY = EndFinancialYear
                End If
            End If
            AModule1.OnlyToNeeded = 0

            ' Turns the chosen range into the ODBC, YMD and financial-year forms. The flipped "to"
            ' date produced next becomes the renewal stop date.
            AModule1.SetDatesForODBC(sFromDate, sToDate, sODBCStartDate, sODBCFromDate, sODBCToDate, _
                                     sFromYMD, sToYMD, sStartFY, sEndFY, sStartYMD, sEndYMD, ReportDATE)

            AModule1.GetFlippedDates(sFromDate, sToDate, sFlippedFromDate, sFlippedToDate, sFlippedStartFinYear, sFlippedEndFinYear)

        End If

        CommonRoutines.SetupIdentifiers(AModule1.IDFValue)

        ' Each "HaveBeenRead" style flag lets a repeat run within a session reuse the arrays
        ' already loaded instead of reading the data file again.
        If AModule1.CustomersHaveBeenRead = False Then
            CommonRoutines.ReadMainCustDetailsByID(AModule1.MaxCardSub, AModule1.TotCardSub)
        End If
        ' An Escape during the customer read leaves without calling MainWrapup.
        If EscapeKeyPressed Then Exit Sub

        AModule1.ActiveCustsOnly = True
        If AModule1.CustomersExtraRead = False Then
            CommonRoutines.ReadMoreCustomerDetails(AModule1.MaxCardSub, AModule1.TotCardSub)
        End If

        ' Without cards nothing can be selected, so the run ends before any associate or item
        ' work.
        If AModule1.TotCardSub = 0 Then
            sTxt = "No Members found in data file " & vbCrLf & vbCrLf
            sTxt = sTxt & "Please check the settings in Setup / Linked Items"
            iMsgR = MsgBox(sTxt, , "No Members")
            MainWrapup()
            Exit Sub
        End If

        ' Sized per card before ReadAssocFile fills them. Later code walks associates only for
        ' cards whose MemPrimaryUID is non-empty, and reads MemAssocUID(card, slot) with blank
        ' slots skipped.
        ReDim MemPrimaryUID(TotCardSub)
        ReDim MemAssocUID(TotCardSub, MaxAssocSub)

        CommonRoutines.ReadAssocFile()

        ' Per-card result flags, all indexed by the card subscript used throughout. CrdInvoiceDone
        ' is what stops a card from getting a second sale.
        ReDim CrdInvoiceDone(TotCardSub)
        ReDim CrdInvoiceTotal(TotCardSub)
        ReDim CrdInvoiceGST(TotCardSub)
        ReDim CrdInvoiceError(TotCardSub)

        IncludeAssociates = False
        If TotLocnSub > 1 Then IncludeAssociates = True
        ' Clearing the flag forces the job read below on every run.
        AModule1.JobsHaveBeenRead = False    'This ensures Job Codes will be read for each Job Sale
        If JobsHaveBeenRead = False Then
            CommonRoutines.ReadJobsAPI(AryJobUID, AryJobCode, AryJobName, AryJobDescr, AryJobHeader, AryJobInactive, AryJobContact, _
                                       AryJobManager, AryJobStart, AryJobFinish, AryJobCustomerUID, _
                                       TotJobSub, MaxJobSub)
        End If
        If CategoriesHaveBeenRead = False Then
            CommonRoutines.ReadCategories(CatgyStrUID, CatgyNumber, CatgyName, TotCatSub, MaxCatSub)
        End If

        CommonRoutines.ReadGroups(TotGroups, MaxGroups)

        TotTermSub = 0
        ' TotTermSub is zeroed so GetTerms counts from the start, and the bound grows through the
        ' ByRef MaxTermSub.
        CommonRoutines.GetTerms(TotTermSub, AModule1.MaxTermSub)

        '==========================================================
        ' Read linked Tax Codes, which controls whether we
        ' process Tax at the checkout

        If AModule1.TaxCodesRead = False Then
            MYOBODBC.ReadTaxCodes(AModule1.TotLinkedTaxSub, AModule1.MaxLinkedTaxSub)
        End If
        If AModule1.CustomListsRead = False Then
            CommonRoutines.SetupCustomLists()
        End If

        'Read Items from data file
        ' NB. This tests for the setup choice of whether to use the Item's Display Flag

        AModule1.ActiveItemsOnly = True
        ' ActiveItemsOnly is passed in, so the item arrays and TotItemSub reflect only the items
        ' that read accepts.
        If AModule1.ItemshaveBeenRead = False Then
            CommonRoutines.ReadItems(AModule1.MaxItemSub, AModule1.TotItemSub, AModule1.ActiveItemsOnly)
        End If
        If TotItemSub = 0 Then
            sTxt = "No Items found in data file "
            iMsgR = MsgBox(sTxt, , "No data for report")
            MainWrapup()
            Exit Sub
        End If

        ' Per-item accumulators, 1-based by item subscript. AryItemQtyRqd is compared with
        ' AryItemQtyOH after the stock check.
        ReDim AryItemQtyRqd(AModule1.TotItemSub)

        ReDim AryItemTotal(AModule1.TotItemSub)
        ReDim AryItemGST(AModule1.TotItemSub)

        ' The second index runs from 0 to 6 and holds the price levels that ReadItemPrices loads
        ' for each item UID.
        ReDim AryItemPrice(AModule1.TotItemSub, 6)
        ReadItemPrices(DataTransfer.AryItemStrUID, AryItemPrice, AModule1.TotItemSub)

        If AModule1.TaxCodesRead = False Then
            MYOBODBC.ReadTaxCodes(AModule1.TotLinkedTaxSub, AModule1.MaxLinkedTaxSub)
        End If
        ' Non-renewal path: FilterINV sets the recipient, the method and the selection options
        ' read below. Cancelling it ends the run.
        If RptNo <> "INVREN" Then
            ReDim AryTBMemberTypeSelected(AModule1.TotListSub)
            ReDim AryTBItemSelected(AModule1.TotItemSub)
            FilterINV.ShowDialog()
            FilterINV.Dispose()
            If ExitOkay = False Then
                MainWrapup()
                Exit Sub
            End If

            InvoiceRecipient = InvoiceRecipient
            InvoiceMethod = InvoiceMethod

            ' "G" lists the members of one group, and "M" lists every card that passes the member
            ' filters.
            If SelectGroups Then SelectionType = "G" Else SelectionType = "M"

            ' If the Data file has been set up with Custom Lists, 
            ' then the selected Custom List needs to be read

            If InvoiceMethod = "L" Then
                ReDim DataItems(MaxItemsPerMB)
                ItemListSetup.ReadItemTextFile()
            End If

            PrintToFile = -1 : PrintToPrinter = 0

            ' MemberBoxNbr says which of the card's three custom lists holds the member type. Any
            ' value outside 1 to 3 stops the run, because every member-type lookup below depends
            ' on it.
            If (MemberBoxNbr < 1) Or (MemberBoxNbr > 3) Then
                sTxt = sTxt & "Please correct the settings in Setup / Linked Items"
                iMsgR = MsgBox(sTxt, , "No Member Box setting")
                MainWrapup()
                Exit Sub
            End If

            ' Cards invoiced in the month before the range start are flagged, so the member filter
            ' can drop them.
            If CheckRecentlyInvoiced Then
                ReDim CrdInvoicedRecently(TotCardSub)
                CommonRoutines.ReadRecentInvoices()      'One month prior to the date range start date
            End If

            ' Build ListTickBox for selecting Member classifications - BY Member NAME
            TotListed = 0 : AssociatesFound = 0

            FilterTickBoxes.LstGroup.Items.Clear()

            ' Done flags are cleared before selection, so only the write loop and the list check
            ' mark cards as done.
            For CrtSub = 1 To TotCardSub
                CrdInvoiceDone(CrtSub) = 0
            Next

            If SelectionType = "M" Then      'Select Members
                ' For each card the member type text is found through its custom list ID. Up to
                ' four filter blocks then set or clear ValidCard in turn, and a later block can
                ' overturn an earlier one. After that, the recipient rules decide whether the card
                ' is listed for ticking.
                For CrtSub = 1 To TotCardSub
                    sX = CrdName(CrtSub)
                    If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub)
                    If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub)
                    If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub)
                    sCustMemberType = ""
                    ' The first CardType list entry with the card's list ID gives the type. With
                    ' no match, sCustMemberType stays empty and no selected type can equal it.
                    For I = 1 To TotListSub
                        If (CustomListType(I) = CardType) And (CustomListID(I) = ListID) Then
                            sCustMemberType = CustomListText(I)
                            Exit For
                        End If
                    Next

                    ValidCard = 0
                    If SelectMembers Then
                        Okay = False
                        For I = 1 To TotListSub
                            If AryTBMemberTypeSelected(I) Then
                                If (CustomListType(I) = CardType) And (CustomListText(I) = sCustMemberType) Then
                                    If sSelectedIdents = "" Then
                                        ValidCard = -1
                                    Else
                                        ' Each character of sSelectedIdents is one identifier, and
                                        ' N counts how many of them occur in the card's identifier
                                        ' string. With "AB" selected and a card holding "BXC", N
                                        ' is 1: the card passes, unless MustHaveAll is set, in
                                        ' which case 1 is less than 2 and it fails.
                                        N = 0 : IdentifiersOkay = -1
                                        For L = 1 To Len(sSelectedIdents)
                                            sX = Mid(sSelectedIdents, L, 1)
                                            If InStr(CrdIdentifiers(CrtSub), sX) > 0 Then N = N + 1
                                        Next L
                                        If (N = 0) Or (MustHaveAll And (N < Len(sSelectedIdents))) Then IdentifiersOkay = 0
                                        If IdentifiersOkay Then ValidCard = -1
                                    End If
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    ' When custom lists apply, this block sets ValidCard to -1 and then disproves
                    ' it. Whatever the member type block decided is replaced here.
                    If UseCustomLists Then 'Custom Lists may exist
                        ValidCard = -1    'Set it true, then try to disprove it 
                        ' ReqdListNo chooses which of the card's three list boxes is compared with
                        ' the required ID. A zero ReqdListID adds no condition for that slot.
                        If ReqdListID(1) > 0 Then
                            If ReqdListNo(1) = 1 Then List1ID = CrdList1(CrtSub)
                            If ReqdListNo(1) = 2 Then List1ID = CrdList2(CrtSub)
                            If ReqdListNo(1) = 3 Then List1ID = CrdList3(CrtSub)
                            If List1ID <> ReqdListID(1) Then ValidCard = 0
                        End If
                        If ReqdListID(2) > 0 Then
                            If ReqdListNo(2) = 1 Then List2ID = CrdList1(CrtSub)
                            If ReqdListNo(2) = 2 Then List2ID = CrdList2(CrtSub)
                            If ReqdListNo(2) = 3 Then List2ID = CrdList3(CrtSub)
                            If List2ID <> ReqdListID(2) Then ValidCard = 0
                        End If
                        If ReqdListID(3) > 0 Then
                            If ReqdListNo(3) = 1 Then List3ID = CrdList1(CrtSub)
                            If ReqdListNo(3) = 2 Then List3ID = CrdList2(CrtSub)
                            If ReqdListNo(3) = 3 Then List3ID = CrdList3(CrtSub)
                            If List3ID <> ReqdListID(3) Then ValidCard = 0
                        End If

                        ' An empty identifier selection adds no condition in this block.
                        If sSelectedIdents = "" Then
                        Else
                            N = 0 : IdentifiersOkay = -1
                            For L = 1 To Len(sSelectedIdents)
                                sX = Mid(sSelectedIdents, L, 1)
                                If InStr(CrdIdentifiers(CrtSub), sX) > 0 Then N = N + 1
                            Next L
                            If (N = 0) Or (MustHaveAll And (N < Len(sSelectedIdents))) Then IdentifiersOkay = 0
                            If Not IdentifiersOkay Then ValidCard = 0
                        End If
                    End If

                    sX = CrdName(CrtSub)
                    ' Here an empty selection always rejects the card. A passing card is made
                    ' valid even if earlier blocks cleared it, while a failing card keeps whatever
                    ' ValidCard already was.
                    If UseIdentifiersOnly Then 'at least 1 must be present
                        If sSelectedIdents = "" Then
                            ValidCard = 0
                        Else
                            N = 0 : IdentifiersOkay = True
                            For L = 1 To Len(sSelectedIdents)
                                sX = Mid(sSelectedIdents, L, 1)
                                If InStr(CrdIdentifiers(CrtSub), sX) > 0 Then N = N + 1
                            Next L
                            If (N = 0) Or (MustHaveAll And (N < Len(sSelectedIdents))) Then IdentifiersOkay = 0
                            If IdentifiersOkay Then ValidCard = -1
                        End If
                    End If

                    If CheckRecentlyInvoiced Then
                        If CrdInvoicedRecently(CrtSub) Then ValidCard = 0
                    End If

                    ' Any card whose name contains "DECEASED", in any case, is excluded whatever
                    ' the filters above decided.
                    If UCase(CrdName(CrtSub)).Contains("DECEASED") Then ValidCard = 0

                    ' For associate-only runs, ValidCard is ignored and only the associate flag
                    ' decides whether the card goes on.
                    If AModule1.InvoiceRecipient = "AA" Then 'if invoicing ONLY Associates
                        If (CrdIsAssociate(CrtSub) = False) Then Continue For
                    Else
                        If ValidCard = 0 Then Continue For
                    End If

                    ' Subscription mode records each member type that will need an item. Only the
                    ' "M" and "MA" recipients set Okay here; the "AA" and "MAO" checks after them
                    ' can only clear it.
                    If AModule1.InvoiceMethod = "S" Then
                        Okay = False
                        If AModule1.InvoiceRecipient = "M" Then 'Primary Member by link
                            Okay = True
                        End If
                        If AModule1.InvoiceRecipient = "MA" Then
                            Okay = True
                        End If
                        If AModule1.InvoiceRecipient = "AA" And CrdIsPrimary(CrtSub) Then Okay = False
                        If AModule1.InvoiceRecipient = "MAO" And CrdIsPrimary(CrtSub) Then Okay = False

                        If Okay = True Then
                            I = 0
                            For J = 1 To TotTypeSub
                                If TypeNeeded(J) = sCustMemberType Then
                                    I = J : Exit For
                                End If
                            Next
                            ' A new type is appended as a primary type, "P". The arrays grow by
                            ' one element whenever TotTypeSub passes MaxTypeSub.
                            If I = 0 Then 'add the new member type for any Item being invoiced for this type
                                TotTypeSub = TotTypeSub + 1
                                If TotTypeSub > MaxTypeSub Then
                                    MaxTypeSub = MaxTypeSub + 1
                                    ReDim Preserve TypeNeeded(MaxTypeSub)
                                    ReDim Preserve TypeItemSub(MaxTypeSub)
                                    ReDim Preserve TypePrimaryAss(MaxTypeSub)
                                    TypeNeeded(TotTypeSub) = sCustMemberType
                                    TypePrimaryAss(TotTypeSub) = "P"
                                End If
                            End If
                        End If
                    End If

                    'Apply selection rules for Groups, Lists and Identifiers
                    '=======================================================
                    ListValid = -1
                    ' List1ID to List3ID hold whatever the custom list block last stored, so this
                    ' check only repeats that block's required-list test.
                    If ReqdListID(1) > 0 And ReqdListID(1) <> List1ID Then ListValid = 0
                    If ReqdListID(2) > 0 And ReqdListID(2) <> List2ID Then ListValid = 0
                    If ReqdListID(3) > 0 And ReqdListID(3) <> List3ID Then ListValid = 0

                    If Not ListValid Then Continue For
                    'End of selection rules for Group, Custom List, Identifiers

                    Okay = False
                    ' The first associate seen under recipient "M", while associates are excluded,
                    ' triggers a single continue-or-quit prompt. AssociateMessageDisplayed keeps
                    ' it from being asked again.
                    If InvoiceRecipient = "M" Then 'Primary Member by link
                        Okay = True
                        If CrdIsAssociate(CrtSub) Then AssociatesFound = -1
                        If AssociatesFound And (InvoiceMethod = "S") And (IncludeAssociateMembers = 0) And (AssociateMessageDisplayed = False) Then
                            sX = "Some Associate members have been found" & vbCrLf & vbCrLf
                            sX = sX & "You have chosen NOT to include Associate Members" & vbCrLf
                            sX = sX & "You could exit and select 'Include Associates'" & vbCrLf & vbCrLf
                            sX = sX & "Do you wish to continue?"
                            iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "Invoicing Associates")
                            If iMsgR = MsgBoxResult.No Then MainWrapup() : Exit Sub
                            AssociateMessageDisplayed = True
                        End If
                    End If

                    ' IncludePrimaryMembers narrows "M" to primaries that are not associates. With
                    ' IncludeAssociateMembers set, associates are left off the list because the
                    ' write loop adds them to their primary's sale.
                    If InvoiceRecipient = "M" Then
                        If IncludePrimaryMembers Then
                            If CrdIsPrimary(CrtSub) = False Then Okay = False
                            If CrdIsAssociate(CrtSub) Then Okay = False
                        End If
                        If IncludeAssociateMembers And CrdIsAssociate(CrtSub) Then Okay = False
                    End If

                    ' The remaining recipients set Okay only from the card's primary or associate
                    ' flag. A card that matches none of them keeps the Okay value set above.
                    If InvoiceRecipient = "MA" Then ' Add Associate Members
                        If CrdIsPrimary(CrtSub) Then Okay = True
                    End If

                    'then only select Associates
                    If InvoiceRecipient = "AA" Then
                        If CrdIsAssociate(CrtSub) Then Okay = True
                    End If

                    If InvoiceRecipient = "MAO" Then
                        If CrdIsPrimary(CrtSub) Then Okay = True
                    End If
                    If Okay = False Then Continue For

                    ' Member types containing "DECEASED" are also never listed.
                    If InStr(UCase(sCustMemberType), "DECEASED") > 0 Then Continue For
                    ' Each list item carries the card subscript, so the ticks can be mapped back
                    ' onto AryTBCustSelected by card.
                    FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CrtSub), CrtSub))
                    TotListed = TotListed + 1
                Next
                If TotListed = 0 Then
                    sX = "No Members found matching your selected Member Types"
                    iMsgR = MsgBox(sX, , "No Members found")
                    MainWrapup()
                    Exit Sub
                End If
            End If


            ' Group mode lists the members of CurrentGroup, found by binary search on the card UID
            ' array. A result of zero or less means the UID has no card and it is skipped.
            If SelectionType = "G" Then         ' Select Groups
                TotListed = 0

                FilterTickBoxes.LstGroup.Items.Clear()

                CommonRoutines.ReadThisGroupMembers(AModule1.CurrentGroup, AModule1.TotEventMembers, AModule1.MaxEventMembers)

                For I = 1 To TotEventMembers
                    sCardUID = EventMemberUID(I)
                    CrtSub = BinarySearch(CrdCardStrUID, sCardUID, AModule1.TotCardSub)
                    If CrtSub > 0 Then
                        FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CrtSub), CrtSub)) : TotListed = TotListed + 1
                    End If
                Next

            End If

            ' Filter function added in March 2018 NB can select by Member or by Groups, then Members
            If TotListed > 0 Then

                FilterTickBoxes.CurrentArray = "RPTINV"
                ' One flag per card subscript; it is read after the dialog closes as the final
                ' member selection.
                ReDim AryTBCustSelected(AModule1.TotCardSub)

                FilterTickBoxes.Text = "Members"
                FilterTickBoxes.ChkNewPage.Enabled = False
                If AModule1.InvoiceRecipient = "M" Then sX = "Select your Members"
                If AModule1.InvoiceRecipient = "MA" Or _
                   AModule1.InvoiceRecipient = "MAO" Then sX = "Select Members with Associates"

                If AModule1.InvoiceRecipient = "AA" Then sX = "Select the Associates to invoice"

                FilterTickBoxes.LblHeading.Text = sX

                FilterTickBoxes.ShowDialog()

                FilterTickBoxes.Dispose()
                For CrtSub = 1 To AModule1.TotCardSub
                    If AModule1.AryTBCustSelected(CrtSub) Then
                        sX = CrdName(CrtSub)

                    End If
                Next
                ' Cancelling the member dialog leaves without MainWrapup.
                If ExitOkay = False Then Exit Sub

                'new code added to check on Inventory onhand
                InventoryFound = False

                NotEnough = 0

                ' The progress bar is created on the first card. CheckOnHand runs only for ticked
                ' cards and is how InventoryFound gets set. DoEvents keeps the bar painting during
                ' the loop.
                For CrtSub = 1 To AModule1.TotCardSub
                    If CrtSub = 1 Then
                        Progress.PBar.Minimum = 0
                        Progress.PBar.Maximum = AModule1.TotCardSub
                        Progress.Text = "Checking stock levels ..."
                        Progress.Show()
                        AModule1.ProgressShowing = True
                    End If
                    If AModule1.AryTBCustSelected(CrtSub) Then
                        CheckOnHand(InventoryFound)
                    End If
                    Progress.PBar.Value = CrtSub
                    System.Windows.Forms.Application.DoEvents()

                Next

                If AModule1.ProgressShowing Then
                    Progress.Hide()
                    Progress.Close()
                    AModule1.ProgressShowing = False
                End If

                If InventoryFound Then
                    For ItemSub = 1 To AModule1.TotItemSub
                        ' On-hand quantity is held as text and converted. With 3 on hand and 5
                        ' required the result is -2, so the user is asked. Continuing after each
                        ' prompt still ends the run below, because NotEnough is already set.
                        If (CDbl(AryItemQtyOH(ItemSub)) - AryItemQtyRqd(ItemSub)) < 0 Then
                            NotEnough = True
                            sX = "Inadequate Stock on hand for:  " & AryItemName(ItemSub) & vbCrLf
                            sX = sX & "   Stock on Hand: " & AryItemQtyOH(ItemSub) & vbCrLf
                            sX = sX & "   Stock needed : " & AryItemQtyRqd(ItemSub) & vbCrLf
                            sX = sX & "Do you wish to continue checking ?" & vbCrLf
                            iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "Inventory Items")
                            If iMsgR = MsgBoxResult.No Then
                                MainWrapup() : Exit Sub
                            End If
                        End If
                    Next ItemSub
                End If

                If InventoryFound And NotEnough Then
                    sX = "Some Inventory Items have been found with inadequate stock on hand" & vbCrLf & vbCrLf
                    iMsgR = MsgBox(sX, MsgBoxStyle.Critical, "Inventory Items")
                    MainWrapup()
                    Exit Sub
                End If

            Else

                ' Reached when nothing was listed, which can only happen in group mode, because
                ' member mode has already exited in that case.
                iMsgR = MsgBox("No Members found matching chosen criteria", MsgBoxStyle.OkOnly, "Member Selection")
                MainWrapup()
                Exit Sub
            End If

            ' Item mode checks every ticked item for a zero sell price. Only the first one found
            ' asks the question, and answering No leaves without MainWrapup.
            If AModule1.InvoiceMethod = "I" Then
                For ItemSub = 1 To AModule1.TotItemSub
                    If AModule1.AryTBItemSelected(ItemSub) Then
                        If DataTransfer.AryItemSellPrice(ItemSub) = 0 Then
                            If AllowZeroMessage = 0 Then
                                GetItemDetails(sXItemCode, sXItemName, CrtItemSub)
                                sX = "A zero priced Item has been found ('" & sXItemName & "')" & vbCrLf
                                sX = sX & "   Do you wish to proceed with zero priced Items?"
                                N = MsgBox(sX, vbYesNo, "Allow zero prices")
                                If N = vbNo Then Exit Sub
                                AllowZeroInvoices = -1 : AllowZeroMessage = -1
                            End If
                        End If
                    End If
                Next
            End If

            ' For Subscription invoices, set up line items for each type of billing 01 July 2016
            If InvoiceMethod = "S" Then
                For CrtSub = 1 To TotCardSub
                    If AryTBCustSelected(CrtSub) = 0 Then Continue For
                    sX = CrdName(CrtSub)

                    Okay = False : ValidCard = 0
                    If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub)
                    If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub)
                    If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub)
                    sCustMemberType = ""
                    For I = 1 To TotListSub
                        If (CustomListType(I) = CardType) And (CustomListID(I) = ListID) Then
                            sCustMemberType = CustomListText(I)
                            Exit For
                        End If
                    Next

                    If AModule1.InvoiceRecipient <> "AA" Then
                        For I = 1 To TotListSub
                            If AryTBMemberTypeSelected(I) Then
                                If (CustomListType(I) = CardType) And (CustomListText(I) = sCustMemberType) Then
                                    ValidCard = -1 : Exit For
                                End If
                            End If
                        Next

                        ' Only primary cards of a selected type have their associates' types
                        ' collected.
                        If ValidCard And (MemPrimaryUID(CrtSub) <> "") Then
                            For AssocSub = 1 To TotAssocSub
                                ' Empty associate slots are skipped, since slots are cleared
                                ' rather than removed.
                                If MemAssocUID(CrtSub, AssocSub) = "" Then Continue For
                                XAssocUID = MemAssocUID(CrtSub, AssocSub)
                                CrtSub2 = BinarySearch(CrdCardStrUID, XAssocUID, TotCardSub)
                                If CrtSub2 > 0 Then
                                    sCardUID = CrdCardStrUID(CrtSub2) : sX = CrdName(CrtSub2)

                                    If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub2)
                                    If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub2)
                                    If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub2)
                                    sCustMemberType = ""
                                    For I = 1 To TotListSub
                                        If (CustomListType(I) = CardType) And (CustomListID(I) = ListID) Then
                                            sCustMemberType = CustomListText(I)
                                            Exit For
                                        End If
                                    Next

                                    'find if type is already added
                                    I = 0
                                    For J = 1 To TotTypeSub
                                        If TypeNeeded(J) = sCustMemberType Then
                                            I = J : Exit For
                                        End If
                                    Next
                                    If I = 0 Then 'add the new member type for any Item being invoiced for this type
                                        TotTypeSub = TotTypeSub + 1
                                        If TotTypeSub > MaxTypeSub Then
                                            MaxTypeSub = MaxTypeSub + 1
                                            ReDim Preserve TypeNeeded(MaxTypeSub) : ReDim Preserve TypeItemSub(MaxTypeSub) : ReDim Preserve TypePrimaryAss(MaxTypeSub)
                                            TypeNeeded(TotTypeSub) = sCustMemberType : TypePrimaryAss(TotTypeSub) = "A"
                                        End If
                                    End If
                                End If
                            Next

                        End If

                    Else                                                     'invoicing Associates only
                        If (AModule1.InvoiceRecipient = "AA") Then

                            sCardUID = CrdCardStrUID(CrtSub) : sX = CrdName(CrtSub)
                            If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub)
                            If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub)
                            If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub)
                            sCustMemberType = ""
                            For I = 1 To TotListSub
                                If (CustomListType(I) = CardType) And (CustomListID(I) = ListID) Then
                                    sCustMemberType = CustomListText(I)
                                    Exit For
                                End If
                            Next

                            I = 0
                            For J = 1 To TotTypeSub
                                If TypeNeeded(J) = sCustMemberType Then
                                    I = J : Exit For
                                End If
                            Next
                            If I = 0 Then                            'add the new member type for any Item being invoiced for this type
                                TotTypeSub = TotTypeSub + 1
                                If TotTypeSub > MaxTypeSub Then
                                    MaxTypeSub = MaxTypeSub + 1
                                    ReDim Preserve TypeNeeded(MaxTypeSub) : ReDim Preserve TypeItemSub(MaxTypeSub) : ReDim Preserve TypePrimaryAss(MaxTypeSub)
                                    TypeNeeded(TotTypeSub) = sCustMemberType : TypePrimaryAss(TotTypeSub) = "P"
                                End If
                            End If
                        End If
                    End If
                Next

                ' For each needed type, the user picks one item from the items whose item-list ID,
                ' taken from box ItemMemberListBox, equals the ID of a custom list entry with that
                ' type's text.
                TypeNotFound = False
                For TypeSub = 1 To TotTypeSub
                    sListText = TypeNeeded(TypeSub)
                    ReDim AryTBItemTypeSelected(AModule1.TotItemSub)
' Jump target for showing the same type's item dialog again.
Part5:
                    FilterTickBoxSmall.LstGroup.Items.Clear()
                    For I = 1 To TotListSub
                        ' Matching is on text, so two custom list entries with the same text both
                        ' add their items to the choice.
                        If sListText = CustomListText(I) Then
                            XListID = CustomListID(I)
                            For ItemSub = 1 To TotItemSub
                                If ItemMemberListBox = 1 Then ListID = AryItemList1ID(ItemSub)
                                If ItemMemberListBox = 2 Then ListID = AryItemList2ID(ItemSub)
                                If ItemMemberListBox = 3 Then ListID = AryItemList3ID(ItemSub)
                                If ListID = XListID Then sX = AryItemCode(ItemSub) & "  " & AryItemName(ItemSub) : FilterTickBoxSmall.LstGroup.Items.Add(New CLstItem(sX, ItemSub))
                            Next
                        End If
                    Next
                    FilterTickBoxSmall.CallSetting = "RPTINV-TYPES"
                    FilterTickBoxSmall.LblHeading.Text = sListText
                    FilterTickBoxSmall.LblMessage.Text = "Please select the Item for this Member Type"
                    FilterTickBoxSmall.ShowDialog()
                    FilterTickBoxSmall.Dispose()
                    If ExitOkay = False Then
                        Exit Sub
                    Else
                        ' Anything other than exactly one ticked item shows the dialog again. The
                        ' OK/Cancel answer is not used.
                        If NbrSelected <> 1 Then
                            N = MsgBox("Please select only one Item", MsgBoxStyle.OkCancel, "Item Selection")
                            GoTo Part5
                        End If
                    End If

                    ' The first ticked item is taken as the type's item, with the same one-time
                    ' zero-price question as in item mode.
                    For I = 1 To TotItemSub
                        If AryTBItemTypeSelected(I) Then
                            ItemSub = I
                            If AryItemSellPrice(ItemSub) = 0 Then
                                If AllowZeroMessage = 0 Then
                                    GetItemDetails(sXItemCode, sXItemName, CrtItemSub)
                                    sX = "A zero priced Item has been found ('" & sXItemName & "')" & vbCrLf
                                    sX = sX & "   Do you wish to proceed with zero priced Items?"
                                    N = MsgBox(sX, vbYesNo, "Allow zero prices")
                                    If N = vbNo Then Exit Sub
                                    AllowZeroInvoices = -1 : AllowZeroMessage = -1
                                End If
                            End If
                            Exit For
                        End If
                    Next
                    ' The item is flagged -1 in AryTBItemSelected because the line builders in the
                    ' write loop only make lines for items with that flag. Its quantity is set to
                    ' 1.
                    TypeItemSub(TypeSub) = ItemSub
                    sX = TypePrimaryAss(TypeSub)
                    sX1 = TypeNeeded(TypeSub)
                    sCrtItemNbr = AryItemCode(ItemSub)
                    ' InvoiceInclusive comes from the item just chosen and is read later to set
                    ' IsTaxInclusive on each sale.
                    ItemInvoiceQty(ItemSub) = 1 : InvoiceInclusive = AryItemPriceInclusive(ItemSub)
                    AryTBItemSelected(ItemSub) = -1
                Next
                If TypeNotFound Then
                    sX = "Some Item Types have not been selected"
                    iMsgR = MsgBox(sX, , "Missing Item Types")
                    MainWrapup() : Exit Sub
                End If
            End If

            GetOtherSettings(ExitOkay)    ' This gets CreateMB options, Tax info and constants
            If ExitOkay = False Then Exit Sub

            ' DateString is month-day-year, so for "DMY" settings characters 4-5 and 1-2 are
            ' swapped to give day/month. A non-empty answer that CheckTheDate rejects leaves
            ' sOutDate empty and asks again.
            Do
                sOutDate = CStr(New Date(Now.Year, Now.Month, Now.Day))
                If WinDateFormat = "DMY" Then
                    sTxt = Mid(DateString, 4, 2) & "/" & Mid(DateString, 1, 2) & "/" & Mid(DateString, 7, 4)
                Else
                    sTxt = Mid(DateString, 1, 2) & "/" & Mid(DateString, 4, 2) & "/" & Mid(DateString, 7, 4)
                End If

                sX = InputBox("Please enter a date for the invoices, or 'Enter' for today ", "Invoice Date", sTxt)

                If sX = "" Then Exit Do
                AModule1.CheckTheDate(sX, sOutDate)

                If sOutDate <> "" Then Exit Do
            Loop
            ' Pressing Enter on the box returns the default text. An empty result only comes from
            ' Cancel or a cleared box, and it ends the run here.
            If sX = "" Then MainWrapup() : Exit Sub
            ' The checked date is the date given to every sale created in this run.
            AModule1.sCrtDate = sOutDate : sInvoiceDate = sOutDate
            TxnNbr = 0
        End If

        'for renewal invoices, stop date is the start Fin Year of next year; 
        'unless a renewal date falls in months 1-3 of next year
        If RptNo = "INVREN" Then 'Renewal Invoices

            ' Renewal scan: every card whose member type is ticked and which has a renewing item
            ' gets Ren entries, one per due date inside the financial year and range.
            ' CrdRenInvoices holds the count per card.
            ReDim CrdRenInvoices(AModule1.TotCardSub)

            ReDim RenCardUID(0)
            ReDim RenFreqID(0)
            ReDim RenItemUID(0)
            ReDim RenDateID(0)

            ReDim AryTBMemberTypeSelected(AModule1.TotListSub)
            ReDim AryTBItemSelected(AModule1.TotItemSub) : ReDim ItemInvoiceQty(AModule1.TotItemSub)
            AryFrequency(1) = "Monthly"
            For I = 2 To 11
                AryFrequency(I) = I & " Monthly"
            Next
            AryFrequency(12) = "Annual"

            AnyYearOkay = True

            MaxRenSub = 0
            TotRenSub = 0

            CountInvoices = 0

            ' Renewal runs always invoice primary members by the "R" method and write to file.
            InvoiceMethod = "R"  'Renewal; different to frequency method
            InvoiceRecipient = "M"
            PrintToFile = -1 : PrintToPrinter = 0
            ' sStartYear is YYMMDD: two year digits, the two-digit FirstMonth and "01". The year
            ' is CurrentYear when FirstMonth is 1 and CurrentYear less one otherwise, so that
            ' month's first day falls before the current year's months.
            sX = CStr(FirstMonth)
            If Len(sX) = 1 Then sX = "0" & sX
            If FirstMonth = 1 Then
                N = CurrentYear
            Else
                N = CurrentYear - 1
            End If

            sStartYear = Mid(CStr(N), 3, 2) & sX & "01"

            sStopDate = sFlippedToDate
            ' Both values are YYMMDD text of equal length, so a string comparison orders them as
            ' dates.
            If sStopDate < sStartYear Then
                ' Rebuilds dd/mm/20yy text from the YYMMDD values, only for the message.
                sX1 = Mid(sStartYear, 5, 2) & "/" & Mid(sStartYear, 3, 2) & "/" & "20" & Mid(sStartYear, 1, 2)
                sX2 = Mid(sStopDate, 5, 2) & "/" & Mid(sStopDate, 3, 2) & "/" & "20" & Mid(sStopDate, 1, 2)
                sTxt = "Start of Financial year in MYOB :  " & sX1 & vbCrLf
                sTxt = sTxt & "Your specified Invoice 'To' date:  " & sX2 & vbCrLf & vbCrLf
                sTxt = sTxt & "Please enter an Invoice 'To' date ON or AFTER the start of year"
                N = MsgBox(sTxt, , "Invoice Date")
                Exit Sub
            End If

            sUpdateArray = "M"
            ' Loads the renewal records, card UID, item UID, frequency and date, into the AryRN
            ' arrays with TotRNSub as the count.
            CommonRoutines.ReadRenewalsTextFile(TotRNSub, MaxRNSub)
            If Not AModule1.InvoiceListHasBeenRead Then ReportRENEW.GetListofInvoices()

            ' Without a member date field there is no fallback start date, so the run stops.
            If RenewalFieldNbr = 0 Then
                N = MsgBox("Please indicate the related Date Field for Members")
                Exit Sub
            End If

            FilterINVR.StopDate = sToDate
            FilterINVR.ShowDialog()
            FilterINVR.Dispose()
            If ExitOkay = False Then MainWrapup() : Exit Sub

            ' Today's date is put in day/month/year order and normalised, then split into YY, MM
            ' and DD for DateSerial.
            If WinDateFormat = "DMY" Then
                sTxt = Mid(DateString, 4, 2) & "/" & Left(DateString, 2) & "/" & Mid(DateString, 7, 4)
            Else
                sTxt = Mid(DateString, 1, 2) & "/" & Mid(DateString, 4, 2) & "/" & Mid(DateString, 7, 4)
            End If

            FixdateNZ(sTxt, BadDate)

            AModule1.YY = Mid(sTxt, 7, 4) : AModule1.MM = Mid(sTxt, 4, 2) : AModule1.DD = Mid(sTxt, 1, 2)

            'Create a date slightly before the stop date, to ensure all invoices created by
            'that date are included in the selection
            AModule1.N = CShort(AModule1.RenewalDaysPrior)
            ' DateSerial accepts a day below 1 and rolls back into earlier months. With DD 3 and 5
            ' days prior, the day is -2, which is two days before the last day of the previous
            ' month, so the 29th when that month has 31 days.
            sCreateDate = DateSerial(AModule1.YY, AModule1.MM, AModule1.DD - AModule1.N) : sInvoiceDate = sCreateDate

            'ReDim sort array
            ReDim SrtCardUID(AModule1.TotRNSub)
            ReDim SrtItemUID(AModule1.TotRNSub)
            ReDim SrtFreqID(AModule1.TotRNSub)
            ReDim SrtDateID(AModule1.TotRNSub)
            ReDim sSortFlag(AModule1.TotRNSub)

            For RNSub = 1 To AModule1.TotRNSub
                SrtCardUID(RNSub) = AModule1.AryRNCardUID(RNSub)
                SrtItemUID(RNSub) = AModule1.AryRNItemUID(RNSub)
                SrtFreqID(RNSub) = AModule1.AryRNFreqID(RNSub)
                SrtDateID(RNSub) = AModule1.AryRNDateID(RNSub)
            Next

            ' Each sort key is 16 characters: 1-8 hold the card UID, cut to 8 by the Mid
            ' statement; 9-10 hold "R" or "X"; 11-16 hold the record number, left-aligned with
            ' trailing spaces. For record 42 the last six characters are "42" and four spaces, and
            ' Val reads them back as 42.
            ReDim AModule1.SortArray(AModule1.TotRNSub)
            For RNSub = 1 To AModule1.TotRNSub
                AModule1.SortArray(RNSub) = Space(16)
                sCrtUID = CStr(SrtItemUID(RNSub))

                ItemSub = BinarySearch(AryItemStrUID, sCrtUID, AModule1.TotItemSub)

                ' An item counts as renewing when GetItemRenewalText returns a frequency above
                ' zero for it.
                RenewalSetup.GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)

                If RenewalFrequency > 0 Then    ' Renewal frequency for this Item
                    sRenewFlag = "R"
                Else
                    sRenewFlag = "X"
                End If

                Mid(AModule1.SortArray(RNSub), 1, 8) = CStr(SrtCardUID(RNSub))
                Mid(AModule1.SortArray(RNSub), 9, 2) = sRenewFlag
                Mid(AModule1.SortArray(RNSub), 11, 6) = CStr(RNSub)
            Next

            QSort(AModule1.SortArray, 1, TotRNSub, sSortOrder)

            ReDim AryRNCardUID(AModule1.TotRNSub)
            ReDim AryRNItemUID(AModule1.TotRNSub)
            ReDim AryRNFreqID(AModule1.TotRNSub)
            ReDim AryRNDateID(AModule1.TotRNSub)

            For I = 1 To AModule1.TotRNSub
                ' J is the original record number taken from the key's tail. It lets all four
                ' record arrays be rebuilt in key order, and the renew flag is kept beside them in
                ' sSortFlag.
                J = Val(Right(AModule1.SortArray(I), 6))

                AryRNCardUID(I) = CStr(SrtCardUID(J))
                AryRNItemUID(I) = CStr(SrtItemUID(J))

                AryRNFreqID(I) = SrtFreqID(J) : AryRNDateID(I) = SrtDateID(J)

                sSortFlag(I) = Mid(AModule1.SortArray(I), 9, 1)
            Next

            TotRenSub = 0
            For I = 1 To MaxRenSub
                RenCardUID(MaxRenSub) = CStr(0)
                RenFreqID(MaxRenSub) = 0
                RenItemUID(MaxRenSub) = CStr(0)
                RenDateID(MaxRenSub) = ""
            Next

            ' Each card must have a ticked member type and at least one renewing record before its
            ' due dates are worked out.
            For CrtSub = 1 To TotCardSub
                Okay = True
                sCardUID = CrdCardStrUID(CrtSub)

                If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub)
                If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub)
                If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub)
                sCustMemberType = ""
                For I = 1 To TotListSub
                    If (CustomListType(I) = CardType) And (CustomListID(I) = ListID) Then
                        sCustMemberType = CustomListText(I) : Exit For
                    End If
                Next

                ValidCard = 0
                For I = 1 To TotListSub
                    If AryTBMemberTypeSelected(I) Then
                        If (CustomListType(I) = CardType) And (CustomListText(I) = sCustMemberType) Then
                            ValidCard = -1 : Exit For
                        End If
                    End If
                Next
                If ValidCard = 0 Then Okay = False

                ' RenewalFieldNbr 1 to 3 take a card custom field as the fallback start date, and
                ' 4 takes the card's since date.
                sCrtField = ""
                If RenewalFieldNbr = 1 Then sCrtField = CrdField1(CrtSub)
                If RenewalFieldNbr = 2 Then sCrtField = CrdField2(CrtSub)
                If RenewalFieldNbr = 3 Then sCrtField = CrdField3(CrtSub)
                If RenewalFieldNbr = 4 Then sCrtField = CrdSinceDate(CrtSub)

                'determine one or more renewal item and their frequencies, if appropriate
                If Okay Then
                    ' FoundRenew needs only one record for this card whose item has a renewal
                    ' frequency, or whose sorted flag is "R".
                    FoundRenew = 0
                    For RNSub = 1 To AModule1.TotRNSub
                        If AModule1.AryRNCardUID(RNSub) = sCardUID Then
                            sItemUID = AModule1.AryRNItemUID(RNSub)

                            ItemSub = BinarySearch(AryItemStrUID, sItemUID, AModule1.TotItemSub)

                            RenewalSetup.GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)
                            If RenewalFrequency > 0 Then FoundRenew = -1
                            If sSortFlag(RNSub) = "R" Then FoundRenew = -1
                        End If
                    Next
                    If FoundRenew = 0 Then Okay = False
                End If 'If Okay Then

                If Okay Then    'Multiple invoices can be created for each Renewal need; based on frequency
                    AModule1.iNbr = 0 : sRenewDate = ""
                    If AModule1.CheckDate(sCrtField) Then
                        FixdateNZ(sCrtField, BadDate)
                    End If
                    CrtCardRecUID = CrdCardStrUID(CrtSub)
                    'Next Loop from Frequency 1 to 12, looking for each Freq in Sort Array
                    FrequencyMonths = 1

                    ' Frequencies 1 to 12 are tried in turn. For each one, every record of this
                    ' card with that frequency is expanded into due dates.
                    Do
                        'Look for that Frequency in the Sort Array, and get the Item for that Customer 
                        For RNSub = 1 To AModule1.TotRNSub
                            ' AModule1.Okay marks whether the current record belongs to this card.
                            ' The frequency test below relies on it being false for records of
                            ' other cards.
                            AModule1.Okay = True
                            If AModule1.AryRNCardUID(RNSub) = CrtCardRecUID Then
                                AModule1.XFreqID = AModule1.AryRNFreqID(RNSub)
                                AModule1.sItemUID = AModule1.AryRNItemUID(RNSub)
                                AModule1.sXDateID = AModule1.AryRNDateID(RNSub)
                                sRenewFlag = sSortFlag(RNSub)
                            Else
                                AModule1.Okay = False
                            End If
                            ' Test added 12 April 2021
                            If (AModule1.Okay And AModule1.XFreqID = FrequencyMonths) Then
                                AModule1.FrequencyRequired = FrequencyMonths

                                'Get the Item's start and expiry date
                                If sRenewFlag = "R" Then
                                    AModule1.sStartDate = AModule1.sXDateID
                                    ReportRENEW.GetRenewItemDetails(AModule1.sItemUID, AModule1.sStartDate, AModule1.sExpiryDate, _
                                                        AModule1.InvoiceFrequency, AModule1.ItemInclAmt, AModule1.ItemSub)

                                    ReportRENEW.GetLastItem(CrtCardRecUID, AModule1.sItemUID, AModule1.sLastDate, AModule1.InvExclTotalV, AModule1.InvInclTotalV, AModule1.InvBalanceV, AModule1.sPaidDate)

                                    AModule1.sStartDate = ""
                                    If AModule1.sLastDate <> "" Then
                                        AModule1.sStartDate = AModule1.sLastDate : Y = -1
                                    Else
                                        If AModule1.sXDateID <> "" Then
                                            AModule1.sStartDate = AModule1.sXDateID
                                        Else
                                            If Not AModule1.BadDate Then AModule1.sStartDate = sCrtField
                                        End If
                                        AModule1.sXDate = AModule1.sStartDate : Y = 0
                                    End If

                                Else 'Subscription option under construction
                                    ' Non-"R" records start from the previous due date produced
                                    ' for this card, or an empty date, which produces nothing.
                                    AModule1.sStartDate = sRenewDate
                                    Y = 0
                                End If
                                AModule1.sXDate = AModule1.sStartDate
                                ' FlipDateNZ turns dd/mm/yyyy into YYMMDD text. That is why DD, MM
                                ' and YY are cut from characters 5, 3 and 1 below, and why the
                                ' date can be compared as text with the stop and start-of-year
                                ' dates.
                                AModule1.FlipDateNZ(AModule1.sStartDate)
                                AModule1.sX = AModule1.sStartDate
                                RenewalAdApresExpiry = -1
                                If RTrim(AModule1.sStartDate) <> "" Then
                                    Do
                                        If Y <> 0 Then
                                            AModule1.DD = Mid(AModule1.sStartDate, 5, 2)
                                            AModule1.MM = Mid(AModule1.sX, 3, 2)
                                            AModule1.YY = Mid(AModule1.sX, 1, 2)
                                            ' Steps the due date forward by the frequency in
                                            ' months, with day and year kept as numbers. For
                                            ' example, MM 11 with frequency 3 gives 14, which
                                            ' wraps to 02 and adds one to YY. Frequency 12 only
                                            ' adds a year. The day is the start date's, or the new
                                            ' month's last day when that is earlier, so 31/08 with
                                            ' frequency 6 gives 28/02 and then 31/08 again.
                                            If FrequencyMonths < 12 Then
                                                AModule1.MM = AModule1.MM + FrequencyMonths
                                                If AModule1.MM > 12 Then AModule1.MM = AModule1.MM - 12 : AModule1.YY = AModule1.YY + 1
                                            Else
                                                AModule1.YY = AModule1.YY + 1
                                            End If
                                            AModule1.DD = Math.Min(AModule1.DD, Date.DaysInMonth(2000 + AModule1.YY, AModule1.MM))

                                            ' The parts are padded to two digits and the year is
                                            ' prefixed with "20" to rebuild dd/mm/yyyy.
                                            sDD = CStr(AModule1.DD)
                                            If Len(sDD) = 1 Then sDD = "0" & sDD
                                            sMM = CStr(AModule1.MM)
                                            If Len(sMM) = 1 Then sMM = "0" & sMM
                                            sYY = CStr(AModule1.YY)
                                            If Len(sYY) = 1 Then sYY = "0" & sYY
                                            sYY = "20" & sYY
                                            AModule1.sXDate = sDD & "/" & sMM & "/" & sYY
                                        End If
                                        AModule1.sX = AModule1.sXDate : AModule1.FlipDateNZ(AModule1.sX)

                                        AModule1.Okay = True

                                        ' Dates after the stop date end this record. Dates before
                                        ' the start of the financial year are stepped over without
                                        ' being recorded.
                                        If AModule1.sX > AModule1.sStopDate Then Exit Do
                                        If AModule1.sX < AModule1.sStartYear Then AModule1.Okay = False
                                        If AModule1.Okay Then
                                            ' "And" binds tighter than "Or", so "A" adds an entry
                                            ' for every due date. "L" adds only the first, because
                                            ' the flag is then cleared, and later dates overwrite
                                            ' that same slot, so it ends up holding the last due
                                            ' date up to the stop date.
                                            If (AModule1.InvoiceRepeat = "A") Or (AModule1.InvoiceRepeat = "L") And RenewalAdApresExpiry Then

                                                TotRenSub = TotRenSub + 1

                                                ' The Ren arrays grow in steps of 200 entries with
                                                ' Preserve.
                                                If TotRenSub > MaxRenSub Then
                                                    MaxRenSub = MaxRenSub + 200
                                                    ReDim Preserve RenCardUID(MaxRenSub)
                                                    ReDim Preserve RenFreqID(MaxRenSub)
                                                    ReDim Preserve RenItemUID(MaxRenSub)
                                                    ReDim Preserve RenDateID(MaxRenSub)

                                                End If

                                                If AModule1.InvoiceRepeat = "L" Then RenewalAdApresExpiry = 0

                                            End If
                                            RenCardUID(TotRenSub) = CrdCardStrUID(CrtSub)
                                            RenFreqID(TotRenSub) = FrequencyMonths
                                            RenItemUID(TotRenSub) = AModule1.sItemUID
                                            RenDateID(TotRenSub) = AModule1.sXDate
                                            sRenewDate = AModule1.sXDate
                                            AModule1.iNbr = AModule1.iNbr + 1
                                        End If
                                        Y = -1
                                    Loop
                                End If
                            End If

                        Next

                        FrequencyMonths = FrequencyMonths + 1

                        If FrequencyMonths > 12 Then Exit Do
                    Loop
                    ' Left set, the next reading of the invoice list would not work out the
                    ' amounts of the renewal lines.
                    AModule1.FrequencyRequired = 0

                    ' The count of due dates decides whether the write loop visits this card at
                    ' all.
                    CrdRenInvoices(CrtSub) = AModule1.iNbr

                End If
                If AModule1.iNbr > 0 Then
                    CountInvoices = CountInvoices + 1
                End If
            Next CrtSub

            ' With no due dates anything further would create nothing, so the run ends before the
            ' settings dialog.
            If TotRenSub = 0 Then
                N = MsgBox("No new Renewal invoices required")
                Exit Sub
            End If

            '===========================================================

            GetOtherSettings(ExitOkay)    ' This gets CreateMB options, Tax info and constants
            If ExitOkay = False Then Exit Sub

        End If

        ' List mode needs at least one member-box record linking each ticked card to some item.
        ' Every missing card is reported, and the run stops only after all of them have been
        ' checked.
        If InvoiceMethod = "L" Then
            ' Before starting on the routine, make sure Lists are set up for every Member
            ' which means at least one Customer Profile List for that Member type is open
            ' and selected.
            ' Lists MUST be created in advance in Setup For Data File
            Okay = True
            If InvoiceRecipient = "M" Or InvoiceRecipient = "MA" Or InvoiceRecipient = "AA" Then
                For CrtSub = 1 To TotCardSub
                    If AModule1.AryTBCustSelected(CrtSub) Then
                        ListCount = 0
                        For ItemSub = 1 To AModule1.TotItemSub
                            sCrtUID = DataTransfer.AryItemStrUID(ItemSub)
                            ' The test scans every member-box record for every item, so it costs
                            ' items times records for each ticked card.
                            For MBSub = 1 To AModule1.TotMBSub
                                If (AModule1.AryItmCardUID(MBSub) = CrdCardStrUID(CrtSub)) And (AModule1.AryItmItemUID(MBSub) = AModule1.sCrtUID) Then
                                    ListCount = ListCount + 1
                                End If
                            Next
                        Next
                        If ListCount = 0 Then
                            sX = "No Member's List found for " & CrdFirstName(CrtSub) & " " & CrdLastName(CrtSub) & vbCrLf
                            iMsgR = MsgBox(sX, MsgBoxStyle.Information, "Member's List")
                            Okay = False
                        End If
                    End If
                Next
            End If

            ' Associates of ticked primaries are checked the same way. Marking them done here
            ' means the write loop gives them no sale of their own.
            If (InvoiceRecipient = "M" And IncludeAssociateMembers) Or _
            InvoiceRecipient = "MA" Or InvoiceRecipient = "MAO" Then

                For CrtSub = 1 To TotCardSub
                    If AryTBCustSelected(CrtSub) Then
                        For J = 1 To TotAssocSub
                            XAssocUID = MemAssocUID(CrtSub, J)
                            If XAssocUID <> "" Then
                                CrtSub2 = BinarySearch(CrdCardStrUID, XAssocUID, TotCardSub)
                                If CrtSub2 > 0 Then
                                    ListCount = 0
                                    For ItemSub = 1 To AModule1.TotItemSub
                                        sCrtUID = DataTransfer.AryItemStrUID(ItemSub)
                                        For MBSub = 1 To AModule1.TotMBSub
                                            If (AModule1.AryItmCardUID(MBSub) = CrdCardStrUID(CrtSub2)) And (AModule1.AryItmItemUID(MBSub) = AModule1.sCrtUID) _
                                            Then ListCount = ListCount + 1
                                        Next
                                    Next
                                    If ListCount = 0 Then
                                        sX = "No Member's List found for " & CrdFirstName(CrtSub2) & " " & CrdLastName(CrtSub2) & vbCrLf
                                        iMsgR = MsgBox(sX, MsgBoxStyle.Information, "Member's List")
                                        Okay = False
                                    End If
                                    'Flag associate as done
                                    CrdInvoiceDone(CrtSub2) = True
                                End If
                            End If
                        Next
                    End If
                Next
            End If
            If Okay = False Then
                sX = "Please correct Member's Lists" & AModule1.sCrtFirstName & AModule1.sCrtLastName & vbCrLf
                iMsgR = MsgBox(sX, MsgBoxStyle.Information, "Member's Lists")
                Exit Sub
            End If
        End If

        XInvNbr = 0

        ' InvoiceType "I" writes item invoices and anything else writes item orders. For
        ' APILocation "L" and "N" the service is built without tokens; all other locations pass
        ' APITokens.
        If AModule1.InvoiceType = "I" Then
            If AModule1.APILocation = "L" Or AModule1.APILocation = "N" Then
                APIInvService = New MYOB.AccountRight.SDK.Services.Sale.ItemInvoiceService(AModule1.APIConfig, Nothing, Nothing)
            Else                'Client Access - SDK
                APIInvService = New MYOB.AccountRight.SDK.Services.Sale.ItemInvoiceService(AModule1.APIConfig, Nothing, AModule1.APITokens)
            End If
        Else
            If AModule1.APILocation = "L" Or AModule1.APILocation = "N" Then
                APIOrderService = New MYOB.AccountRight.SDK.Services.Sale.ItemOrderService(AModule1.APIConfig, Nothing, Nothing)
            Else                'Client Access - SDK
                APIOrderService = New MYOB.AccountRight.SDK.Services.Sale.ItemOrderService(AModule1.APIConfig, Nothing, AModule1.APITokens)
            End If
        End If

        ' Last point before writing: No, or cancelling the file dialog, abandons the run with
        ' nothing inserted.
        sX = "Please confirm that you want to update the data file" & vbCrLf
        iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "Updating data file")

        If iMsgR = vbNo Then sTxt = "Abandoned" : MainWrapup() : Exit Sub

        FormFileOpen.ShowDialog()
        FormFileOpen.Dispose()

        If ExitOkay = False Then PrtCancelled = -1 : sTxt = "Abandoned" : MainWrapup() : Exit Sub

        ' For "INV" the inner Do runs once per card. For "INVREN" it repeats, taking due entries
        ' by frequency, until FrequencyMonths reaches 13.
        For CrtSub = 1 To TotCardSub
            FrequencyMonths = 0 : RenSub = 0 : CancelledOrRenewed = 0
            sCardUID = CrdCardStrUID(CrtSub)
            If RptNo = "INVREN" Then FrequencyMonths = 1
            Do

                ' The progress bar opens on the first card whether or not that card is selected.
                If CrtSub = 1 Then
                    Progress.PBar.Minimum = 0
                    Progress.PBar.Maximum = AModule1.TotCardSub
                    Progress.Text = "Creating Invoices ..."
                    Progress.Show()
                    AModule1.ProgressShowing = True
                End If

                ' NbrUpdated counts successful inserts, so demo mode stops the whole run after
                ' five.
                If AModule1.sRunMode = "Demo" And NbrUpdated >= 5 Then
                    sX = "The trial version can create five sample invoices." & vbCrLf
                    iMsgR = MsgBox(sX, MsgBoxStyle.OkCancel, "Creating Invoices")
                    Quitting = -1
                    Exit Do
                End If

                If RptNo <> "INVREN" Then
                    If AModule1.AryTBCustSelected(CrtSub) = 0 Then Exit Do
                Else
                    If CrdRenInvoices(CrtSub) = 0 Then Exit Do
                End If

                ' A ReDim without Preserve clears the previous sale's lines and keeps the current
                ' MaxSortSub capacity.
                ReDim SrtDate(MaxSortSub)
                ReDim SrtCardRecUID(MaxSortSub)
                ReDim SrtInvCustSub(MaxSortSub)

                ReDim SrtItemSub(MaxSortSub)
                ReDim SrtItemCode(MaxSortSub)
                ReDim SrtItemName(MaxSortSub)
                ReDim SrtPrimaryAssoc(MaxSortSub)
                ReDim SrtTaxCodeRate(MaxSortSub)
                ReDim SrtTaxCode(MaxSortSub)

                CrtCardRecUID = CrdCardStrUID(CrtSub)

                'The FIRST line is to be the Customer name. Hence new code here to do that
                AModule1.sCrtFirstName = CrdFirstName(CrtSub)
                AModule1.sCrtLastName = CrdLastName(CrtSub)

                ' The customer name is "Last, First", or just the last name when there is no first
                ' name.
                If AModule1.sCrtFirstName <> "" Then AModule1.sCrtCustName = AModule1.sCrtLastName & ", " & AModule1.sCrtFirstName Else AModule1.sCrtCustName = AModule1.sCrtLastName
                sX = CrdDeliveryID(CrtSub)
                FetchPOrder(CrtSub, sCrtPO)

                MadeInvoiceLine = False
                ' PrimaryAssoc "1" marks the primary's own lines and "2" marks associates' lines.
                ' It becomes the first character of the line sort key, so each group sorts
                ' together.
                TxnNbr = TxnNbr + 1 : AModule1.TotSortSub = 0 : PrimaryAssoc = "1"

                ' InvoiceCustSub is the card the sale belongs to, and LineCustSub is the card a
                ' line is for. The two differ while associates are added.
                InvoiceCustSub = CrtSub : sCrtLineCust = AModule1.sCrtCustName : LineCustSub = CrtSub

                CrtSub2 = 0 : SomeItemNotReady = 0 : InventoryFound = False

                ' Finds the first entry with a due date for this card at the current frequency,
                ' moving up a frequency until one is found or 13 is reached. With entries only at
                ' frequency 12, the search steps from 1 to 12.
                If RptNo = "INVREN" Then
                    Do
                        RenSub = 0
                        For I = 1 To TotRenSub
                            If RenCardUID(I) = CrtCardRecUID And RenFreqID(I) = FrequencyMonths And RenDateID(I) <> "" Then
                                RenSub = I : Exit For
                            End If
                        Next
                        If RenSub = 0 Then
                            FrequencyMonths = FrequencyMonths + 1
                            If FrequencyMonths = 13 Then Exit Do
                        Else
                            Exit Do
                        End If
                        If FrequencyMonths = 13 Then Exit Do
                    Loop

                    AModule1.sLastDate = ""

                End If

                RecNbr = 0 : CheckFile = 0 : NewCustInvoice = 0

                sCardUID = CrtCardRecUID : CustLinesCreated = False : ValidCard = 0 : SkipCustomer = False
                ' The card GUID becomes the customer link on an invoice.
                AModule1.XCustomerGUID = DataTransfer.CrdCardGUID(CrtSub)
                ' The member type is found again for the sale. A card without one is logged and
                ' skipped, except in group mode.
                If RptNo = "INV" Then
                    If AModule1.MemberBoxNbr = 1 Then AModule1.ListID = DataTransfer.CrdList1(CrtSub)
                    If AModule1.MemberBoxNbr = 2 Then AModule1.ListID = DataTransfer.CrdList2(CrtSub)
                    If AModule1.MemberBoxNbr = 3 Then AModule1.ListID = DataTransfer.CrdList3(CrtSub)
                    For I = 1 To AModule1.TotListSub
                        If (DataTransfer.CustomListType(I) = AModule1.CardType) And (DataTransfer.CustomListID(I) = AModule1.ListID) Then
                            sCustMemberType = DataTransfer.CustomListText(I) : ValidCard = -1 : Exit For
                        End If
                    Next
                    If Not ValidCard And AModule1.SelectionType <> "G" Then
                        sX = "No matching custom list found for " & AModule1.sCrtCustName & vbCrLf
                        iMsgR = MsgBox(sX, , "Updating data file")
                        SkipCustomer = True : LogError(sX)
                        GoTo NextMember
                    End If

                    'If this member has an Associate, then only create invoice for the Primary Member
                    sListSetting = sCustMemberType

                    ' Cards already done, such as associates added to a primary's sale or flagged
                    ' by the list check, get no sale of their own.
                    If CrdInvoiceDone(CrtSub) Then GoTo NextMember

                    ' For subscription type invoices, get the item for this member type
                    If AModule1.InvoiceMethod = "S" Then
                        For I = 1 To TotTypeSub
                            If TypePrimaryAss(I) = "P" And TypeNeeded(I) = sCustMemberType Then
                                CrtItemSub = TypeItemSub(I)
                            End If
                        Next
                    End If

                    sX = PrimaryAssoc

                    AddItemToSort(CrtItemSub, TotSortLines)

                End If

                If RptNo = "INVREN" Then InvoiceRenewals(AModule1.sSQL, RenSub, TotSortLines)

' Reached also by the skip jump, so skipped cards are marked done as well.
NextMember:

                CrdInvoiceDone(InvoiceCustSub) = True
                'Now we build the Invoice file for any Associate members
                'then write the totals to the Invoice File and the Invoice Line File.

                If SkipCustomer Then GoTo InvoiceNextCustomer

                ' Associates are not added to the primary's sale for recipient "M" without
                ' IncludeAssociateMembers, or for "AA", where each associate is invoiced as its
                ' own customer.
                If (InvoiceRecipient = "M" And IncludeAssociateMembers = 0) Or _
                InvoiceRecipient = "AA" Then GoTo LinksProcessed 'invoice assoc as single customers

                If MemPrimaryUID(CrtSub) = "" Then GoTo LinksProcessed


                ' Each associate's lines go onto the primary's sale with PrimaryAssoc "2" and the
                ' associate's own name as the line customer.
                For AssocSub = 1 To TotAssocSub
                    If MemAssocUID(CrtSub, AssocSub) <> "" Then
                        XAssocUID = CStr(MemAssocUID(CrtSub, AssocSub))
                        CrtSub2 = BinarySearch(CrdCardStrUID, XAssocUID, AModule1.TotCardSub)


                        If CrtSub2 > 0 Then
                            sCardUID = DataTransfer.CrdCardStrUID(CrtSub2)
                            NewCustInvoice = 0

                            'For Subscription invoices need to get the Type of Member, then either an existing item
                            'to invoice this type of member has to be selected, or when created, the next invoice
                            'will automatically invoice this one and the primary member

                            sCrtFirstName = CrdFirstName(CrtSub2)
                            If CrdFirstName(CrtSub2) <> "" Then
                                sCrtCustName = CrdLastName(CrtSub2) & ", " & CrdFirstName(CrtSub2)
                            Else
                                sCrtCustName = CrdLastName(CrtSub2)
                            End If

                            If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub2)
                            If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub2)
                            If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub2)

                            Okay = False
                            For I = 1 To TotListSub
                                If (CustomListType(I) = CardType) And (CustomListID(I) = ListID) Then
                                    sCustMemberType = DataTransfer.CustomListText(I)
                                    Okay = True
                                    Exit For
                                End If
                            Next
                            If Okay Then

                                ValidCard = 0 : ListValid = 0

                                CustLinesCreated = False
                                LineCustSub = CrtSub2 : sCrtLineCust = AModule1.sCrtCustName : PrimaryAssoc = "2"

                                'New code 6 March 2022
                                ValidCard = -1

                                sListSetting = sCustMemberType

                                ' Associate items match on the type text only, whether the type
                                ' entry is marked "P" or "A". The last match wins.
                                If AModule1.InvoiceMethod = "S" Then
                                    For I = 1 To TotTypeSub
                                        If TypeNeeded(I) = sCustMemberType Then
                                            CrtItemSub = TypeItemSub(I)
                                        End If
                                    Next
                                End If
                                AddItemToSort(CrtItemSub, TotSortLines)

                                CrdInvoiceDone(CrtSub2) = True

                            End If

                            ' Clearing the slot stops the associate from being added again if this
                            ' card makes another pass, as with the next renewal frequency.
                            AModule1.MemAssocUID(CrtSub, AssocSub) = ""

                        End If
                    End If
                Next
LinksProcessed:
                ' A sale header is built only when at least one line was collected.
                If AModule1.TotSortSub > 0 Then ' 1st line is possibly the customer name

                    If InvoiceType = "I" Then

                        APIInvRec = New MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice With {.Date = sInvoiceDate}

                        ' Get the customer record and create the Link.

                        APICardLink = New MYOB.AccountRight.SDK.Contracts.Version2.Contact.CardLink With {.UID = AModule1.XCustomerGUID}

                        APIInvRec.Customer = APICardLink

                        If InvoiceInclusive = "Y" Then APIInvRec.IsTaxInclusive = True Else APIInvRec.IsTaxInclusive = False

                        ' Delivery "C" takes each card's own choice. It starts as Print, becomes
                        ' Email for "E" or PrintAndEmail for "B", and a card without an email
                        ' address stays on Print.
                        If InvoiceDelivery = "C" Then

                            APIInvRec.InvoiceDeliveryStatus = MYOB.AccountRight.SDK.Contracts.Version2.Sale.DocumentAction.Print

                            ' Get email address from customer record

                            If CrdDeliveryID(CrtSub) = "E" And CrdEmail(CrtSub) <> "" Then
                                APIInvRec.InvoiceDeliveryStatus = MYOB.AccountRight.SDK.Contracts.Version2.Sale.DocumentAction.Email
                            End If
                            If CrdDeliveryID(CrtSub) = "B" And CrdEmail(CrtSub) <> "" Then
                                APIInvRec.InvoiceDeliveryStatus = MYOB.AccountRight.SDK.Contracts.Version2.Sale.DocumentAction.PrintAndEmail
                            End If
                        Else
                            ' Fixed choices map P, E, B and N to the SDK actions. Any other value
                            ' leaves the SDK default.
                            If InvoiceDelivery = "P" Then APIInvRec.InvoiceDeliveryStatus = MYOB.AccountRight.SDK.Contracts.Version2.Sale.DocumentAction.Print
                            If InvoiceDelivery = "E" Then APIInvRec.InvoiceDeliveryStatus = MYOB.AccountRight.SDK.Contracts.Version2.Sale.DocumentAction.Email
                            If InvoiceDelivery = "B" Then APIInvRec.InvoiceDeliveryStatus = MYOB.AccountRight.SDK.Contracts.Version2.Sale.DocumentAction.PrintAndEmail
                            If InvoiceDelivery = "N" Then APIInvRec.InvoiceDeliveryStatus = MYOB.AccountRight.SDK.Contracts.Version2.Sale.DocumentAction.[Nothing]
                        End If


                        APIInvRec.Comment = UserComment
                        ' Use this routine with the name of the member as the LastName or CompanyName
                        FetchPOrder(CrtSub, sCrtPO)

                        APIInvRec.CustomerPurchaseOrderNumber = sCrtPO

                        ' Commas are stripped from the memo. "A" appends the user memo and "R"
                        ' replaces the text with it. Anything over 240 characters is cut, trimmed
                        ' and given "...", so the longest memo is 243 characters.
                        UserMemo = "Sale; " & CrdName(CrtSub)
                        UserMemo = Replace(UserMemo, ",", "")               ' Field Separator - must be removed
                        If UserMemoOption = "A" Then UserMemo = UserMemo & " " & InvUserMemo
                        If UserMemoOption = "R" Then UserMemo = InvUserMemo
                        If Len(UserMemo) > 240 Then UserMemo = Mid(UserMemo, 1, 240).Trim & "..."

                        APIInvRec.JournalMemo = UserMemo

                        ' The category is found by number. With no match the sale is sent without
                        ' a category.
                        If UserCategory <> "" Then
                            APICatgyLink = New MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.CategoryLink
                            CatSub = 0
                            For I = 1 To AModule1.TotCatSub
                                If CatgyNumber(I) = UserCategory Then
                                    CatSub = I : Exit For
                                End If
                            Next

                            If CatSub > 0 Then
                                APICatgyLink.UID = AModule1.CatgyObjUID(CatSub)

                                APIInvRec.Category = APICatgyLink
                            End If
                        End If
                    Else
                        ' Orders use a CustomerLink built from the card GUID and carry no delivery
                        ' status.
                        APIOrdRec = New MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemOrder With {.Date = sInvoiceDate}

                        ' Get the customer record and create the Link.
                        APICardLink = New MYOB.AccountRight.SDK.Contracts.Version2.Contact.CustomerLink With {.UID = DataTransfer.CrdCardGUID(CrtSub)}

                        APIOrdRec.Customer = APICardLink

                        If InvoiceInclusive = "Y" Then APIOrdRec.IsTaxInclusive = True Else APIOrdRec.IsTaxInclusive = False

                        APIOrdRec.Comment = UserComment
                        ' Use this routine with the name of the member as the LastName or CompanyName

                        FetchPOrder(CrtSub, sCrtPO)
                        APIOrdRec.CustomerPurchaseOrderNumber = sCrtPO

                        UserMemo = "Sale; " & CrdName(CrtSub)
                        UserMemo = Replace(UserMemo, ",", "")               ' Field Separator - must be removed
                        If UserMemoOption = "A" Then UserMemo = UserMemo & " " & InvUserMemo
                        If UserMemoOption = "R" Then UserMemo = InvUserMemo
                        If Len(UserMemo) > 240 Then UserMemo = Mid(UserMemo, 1, 240).Trim & "..."

                        APIOrdRec.JournalMemo = UserMemo

                        If UserCategory <> "" Then
                            APICatgyLink = New MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.CategoryLink
                            CatSub = 0
                            For I = 1 To AModule1.TotCatSub
                                If CatgyNumber(I) = UserCategory Then
                                    CatSub = I : Exit For
                                End If
                            Next

                            If CatSub > 0 Then
                                APICatgyLink.UID = AModule1.CatgyObjUID(CatSub)

                                APIOrdRec.Category = APICatgyLink
                            End If
                        End If
                    End If

                    ' A new line list for each sale, filled by MakeAPIInvoiceLine or
                    ' MakeAPIOrderLine.
                    If AModule1.InvoiceType = "I" Then
                        APIInvLines = New System.Collections.Generic.List(Of MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoiceLine)
                    Else
                        APIOrdLines = New System.Collections.Generic.List(Of MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemOrderLine)
                    End If

                    ReDim AModule1.SortArray(AModule1.TotSortSub)
                    For SortSub = 1 To AModule1.TotSortSub
                        sX = CStr(SortSub)
                        AModule1.SortArray(SortSub) = Space(36)
                        Mid(AModule1.SortArray(SortSub), 1, 1) = SrtPrimaryAssoc(SortSub)
                        Mid(AModule1.SortArray(SortSub), 2, 15) = Left(SrtLineCust(SortSub), 15)
                        Mid(AModule1.SortArray(SortSub), 17, 15) = Left(SrtItemName(SortSub), 15)
                        Mid(AModule1.SortArray(SortSub), 32, 5) = sX
                    Next
                    QSort(AModule1.SortArray, 1, AModule1.TotSortSub, sSortOrder)

                    For SortSub = 1 To AModule1.TotSortSub
                        ' Val of the last five characters recovers the line number, so all the Srt
                        ' values are read back in sorted order.
                        iSub = Val(Right(AModule1.SortArray(SortSub), 5))

                        sCrtDate = SrtDate(iSub)
                        CrtCardRecUID = SrtCardRecUID(iSub)
                        InvoiceCustSub = SrtInvCustSub(iSub)
                        AModule1.sCrtCustName = SrtLineCust(iSub)
                        CrtItemSub = SrtItemSub(iSub)
                        sXItemCode = SrtItemCode(iSub) : sXItemName = SrtItemName(iSub)
                        PrimaryAssoc = SrtPrimaryAssoc(iSub)
                        XTaxCodeRate = SrtTaxCodeRate(iSub)
                        XTaxCode = SrtTaxCode(iSub)     'Extra info used to identify taxcode existence

                        XInventoryFound = False

                        If RptNo = "INV" Then

                            ' Quantity is the per-item quantity for item mode and 1 for
                            ' subscription and list modes. Under UserIsAlp, list-mode codes
                            ' starting with one of the five six-character prefixes get -1.
                            If AModule1.InvoiceMethod = "I" Then
                                QtyV = ItemInvoiceQty(CrtItemSub)
                            ElseIf AModule1.InvoiceMethod = "S" Then
                                QtyV = 1
                            ElseIf AModule1.InvoiceMethod = "L" Then
                                QtyV = 1

                                'Some item codes are invoiced as a credit
                                If AModule1.UserIsAlp Then
                                    If Left(sXItemCode, 6) = "MD - A" Then QtyV = -1
                                    If Left(sXItemCode, 6) = "MD - C" Then QtyV = -1
                                    If Left(sXItemCode, 6) = "MD - U" Then QtyV = -1
                                    If Left(sXItemCode, 6) = "MT - I" Then QtyV = -1
                                    If Left(sXItemCode, 6) = "ED - B" Then QtyV = -1
                                End If
                            End If

                            ' Only items flagged -1 in AryTBItemSelected produce a line. Any other
                            ' collected line is left out of the sale.
                            If AModule1.AryTBItemSelected(CrtItemSub) = -1 Then
                                If AModule1.InvoiceType = "I" Then
                                    MakeAPIInvoiceLine(CrtItemSub)
                                Else
                                    MakeAPIOrderLine(CrtItemSub)
                                End If
                            End If
                        End If

                        If RptNo = "INVREN" Then 'Renewal Invoices
                            QtyV = 1    'Always 1 for Renewals
                            If AModule1.AryTBItemSelected(CrtItemSub) = -1 Then
                                If AModule1.InvoiceType = "I" Then
                                    MakeAPIInvoiceLine(CrtItemSub)
                                Else
                                    MakeAPIOrderLine(CrtItemSub)
                                End If
                            End If
                            ' Marks that this card had renewal lines, which triggers the renewal
                            ' record update after the card.
                            CancelledOrRenewed = -1
                        End If

                    Next SortSub
                End If

                ' MadeInvoiceLine is reset for each sale, so a sale is inserted only when a line
                ' was made for it, no error is pending and LinesBuilt is above zero.
                If MadeInvoiceLine And Not SomeItemNotReady And LinesBuilt > 0 Then
                    If AModule1.InvoiceType = "I" Then

                        APIInvRec.Lines = APIInvLines

                        Try

                            ' Communication and operation failures are reported and flag the
                            ' error. Any other exception type is not caught here and leaves the
                            ' routine.
                            APIInvService.Insert(AModule1.APIDataFile, APIInvRec, AModule1.APICredentials)

                        Catch Mx As MYOB.AccountRight.SDK.ApiCommunicationException
                            MsgBox("Comm:  " & Mx.Message)
                            SomeItemNotReady = -1
                        Catch Mx As MYOB.AccountRight.SDK.ApiOperationException
                            MsgBox("Operation:  " & Mx.Message)
                            SomeItemNotReady = -1
                        End Try

                        APIInvRec = Nothing
                    Else
                        ' Invoice lines are assigned as the list itself, while order lines are
                        ' assigned as an array copy.
                        APIOrdRec.Lines = APIOrdLines.ToArray()

                        Try

                            APIOrderService.Insert(AModule1.APIDataFile, APIOrdRec, AModule1.APICredentials)

                        Catch Mx As MYOB.AccountRight.SDK.ApiCommunicationException
                            MsgBox("Comm:  " & Mx.Message)
                            SomeItemNotReady = -1
                        Catch Mx As MYOB.AccountRight.SDK.ApiOperationException
                            MsgBox("Operation:  " & Mx.Message)
                            SomeItemNotReady = -1
                        End Try

                        APIOrdRec = Nothing
                    End If

                    ' Yes stops the run, skipping the progress update, with SomeItemNotReady still
                    ' set. No clears the flag, so later cards are still written.
                    If SomeItemNotReady Then
                        CrdInvoiceError(AModule1.CrtSub) = -1
                        sX = "Error creating an invoice" & vbCrLf & vbCrLf
                        sX = sX & "Customer:  " & AModule1.sCrtCustName & vbCrLf
                        sX = sX & "With Item: " & AryItemName(CrtItemSub) & vbCrLf & vbCrLf
                        sX = sX & "Do you wish to stop processing ?"
                        iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "Error encountered")

                        If iMsgR = vbYes Then Quitting = -1 : GoTo InvoiceNextCustomer

                        SomeItemNotReady = 0
                    Else
                        ' NbrUpdated counts every successful insert and drives the demo limit;
                        ' the invoice list is read again by its next reader.
                        ' SumNbrInvoices, the figure reported at the end, only counts sales where
                        ' both NewCustInvoice and CustLinesCreated are set.
                        AModule1.NbrUpdated = AModule1.NbrUpdated + 1
                        AModule1.InvoiceListHasBeenRead = False
                        If NewCustInvoice And CustLinesCreated Then SumNbrInvoices += 1
                    End If
                End If
                Progress.PBar.Value = AModule1.CrtSub
                System.Windows.Forms.Application.DoEvents()

InvoiceNextCustomer:
                ' "INV" always makes one pass per card. "INVREN" loops until the frequency search
                ' reaches 13.
                If RptNo = "INV" Then Exit Do
                If RptNo = "INVREN" And FrequencyMonths = 13 Then Exit Do
            Loop

            ' Cancel, quit or an unresolved error stops the run for all remaining cards.
            If PrtCancelled Or SomeItemNotReady Or Quitting Then Exit For

            ' After renewal lines, each record of the card in XCardUID whose item list text (boxes
            ' 1 to 3) or item field (4 to 6) lacks "RENEW", in any case, has its item UID set to
            ' "0".
            If RptNo = "INVREN" Then
                If CancelledOrRenewed Then

                    For RNSub = 1 To AModule1.TotRNSub
                        If AModule1.AryRNCardUID(RNSub) = AModule1.XCardUID Then
                            AModule1.sCrtUID = AModule1.AryRNItemUID(RNSub)
                            AModule1.ItemSub = BinarySearch(DataTransfer.AryItemStrUID, AModule1.sCrtUID, AModule1.TotItemSub)

                            If AModule1.RenewalItemListNbr < 4 Then
                                If AModule1.RenewalItemListNbr = 1 Then AModule1.XListID = DataTransfer.AryItemList1ID(AModule1.ItemSub)
                                If AModule1.RenewalItemListNbr = 2 Then AModule1.XListID = DataTransfer.AryItemList2ID(AModule1.ItemSub)
                                If AModule1.RenewalItemListNbr = 3 Then AModule1.XListID = DataTransfer.AryItemList3ID(AModule1.ItemSub)
                                CommonRoutines.FindListText(AModule1.XListID, AModule1.RenewalItemListNbr, AModule1.sX)
                                AModule1.sX = UCase(AModule1.sX)
                            Else
                                If AModule1.RenewalItemListNbr = 4 Then AModule1.sX = UCase(DataTransfer.AryItemField1(AModule1.ItemSub))
                                If AModule1.RenewalItemListNbr = 5 Then AModule1.sX = UCase(DataTransfer.AryItemField2(AModule1.ItemSub))
                                If AModule1.RenewalItemListNbr = 6 Then AModule1.sX = UCase(DataTransfer.AryItemField3(AModule1.ItemSub))
                            End If

                            AModule1.N = InStr(AModule1.sX, "RENEW")
                            If AModule1.N = 0 Then AModule1.AryRNItemUID(AModule1.RNSub) = CStr(0)
                        End If
                    Next
                End If
            End If
        Next CrtSub

        ' After a stop from the error prompt, this message shows even though earlier sales in the
        ' run may already have been inserted.
        If SomeItemNotReady Then
            iMsgR = MsgBox("Due to an error your data file has NOT been updated", MsgBoxStyle.OkOnly, "Updating data file")
        Else
            ' "And" binds tighter than "Or", so this reads as LinesBuilt above zero, or a quit
            ' with at least one insert made.
            If LinesBuilt > 0 Or Quitting And AModule1.NbrUpdated > 0 Then
                sX = "Your data file has been updated" & vbCrLf & vbCrLf
                sX = sX & SumNbrInvoices & " invoices created" & vbCrLf & vbCrLf
                sX = sX & "Would you like to print an Invoice Summary ?"
                iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "Data file is updated")
                If iMsgR = MsgBoxResult.Yes Then
                    PrintSummary()
                End If
            Else
                If sTxt = "Abandoned" Then
                    iMsgR = MsgBox("Invoice update process abandoned", MsgBoxStyle.OkOnly, "Updating data file")
                Else
                    ' With no lines built, the message chooses between no members reached and
                    ' members reached with no items.
                    If TxnNbr = 0 Then
                        iMsgR = MsgBox("No Members found matching chosen criteria", MsgBoxStyle.OkOnly, "Updating data file")
                    Else
                        If TotSortLines = 0 Then
                            iMsgR = MsgBox("No Items found matching chosen criteria", MsgBoxStyle.OkOnly, "Updating data file")
                        End If
                    End If
                End If
            End If

            ' The renewal records are written out and read back, so the AryRN arrays match the
            ' file for the next run.
            If RptNo = "INVREN" Then
                CommonRoutines.WriteRenewalsFile() 'which ReadRenewals is reserved for on reentry
                sUpdateArray = "M"
                CommonRoutines.ReadRenewalsTextFile(AModule1.TotRNSub, AModule1.MaxRNSub)
            End If
        End If

        ' When the log was opened as file number 7, it is closed and then opened for the user from
        ' the system folder.
        If LogFileOpen Then
            FileClose(7)
            sPath = SystemFilePath & "\"
            sFile = "MBErrorLog.txt"
            PDFfolder.RunShell(AModule1.sPath, AModule1.sFile)

            LogFileOpen = False
        End If

        ' MainWrapup runs on every path that reaches the end.
        MainWrapup()

    End Sub

End Module
