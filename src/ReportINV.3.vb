' Chooses the items to bill for each customer card and turns each chosen item into an AccountRight
' SDK sale invoice or order line, working entirely on module-level arrays and scalars. Items are
' chosen by InvoiceMethod: "I" takes items ticked in AryTBItemSelected, "L" takes items linked to
' the card in the AryItm* tables, "S" takes items whose custom list text equals sListSetting, and
' InvoiceRenewals takes the card's renewal items. GetItemDetails must run before each
' AddToSortArray call, because it sets the code, name and tax values that are stored in the
' parallel Srt* arrays. The line builders then read those item subscripts together with the
' settings copied by GetOtherSettings, add lines to APIInvLines or APIOrdLines, and accumulate
' per-item, per-card and grand totals.
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports MYOB.AccountRight.SDK.Validation
Imports Newtonsoft.Json

Partial Module ReportINV

    ''' <summary>
    ''' Adds Val(InvoiceQty) to AryItemQtyRqd for every chosen item marked "SI", using the same
    ''' choice rules per InvoiceMethod as AddItemToSort, and sets InventoryFound when at least one
    ''' such item is found. Val of a non-numeric quantity is 0, so the item is still flagged but
    ''' nothing is added.
    ''' </summary>
    Private Sub CheckOnHand(ByRef InventoryFound As Object)
        For ItemSub = 1 To TotItemSub
            If InvoiceMethod <> "L" Then
                Okay = False
                ' In "S" mode, GetItemDetails fills sItemMemberType from the item's custom list,
                ' and an empty type never matches.
                If InvoiceMethod = "S" Then  'this is selecting by List Members, add any items with match
                    CrtItemSub = ItemSub
                    GetItemDetails(sXItemCode,
                                   sXItemName,
                                   CrtItemSub)
                    If sItemMemberType <> "" Then
                        If sItemMemberType = sListSetting Then
                            Okay = True
                        End If
                    End If
                ElseIf InvoiceMethod = "I" Then
                    If AryTBItemSelected(ItemSub) <> 0 Then
                        CrtItemSub = ItemSub
                        GetItemDetails(sXItemCode,
                                       sXItemName,
                                       CrtItemSub)
                        Okay = True
                    End If
                End If
                If Okay Then
                    If AryItemBSI(CrtItemSub) = "SI" Then
                        AryItemQtyRqd(CrtItemSub) = AryItemQtyRqd(CrtItemSub) + Val(InvoiceQty)
                        InventoryFound = True
                    End If
                End If
            ElseIf InvoiceMethod = "L" Then
                CrtItemSub = ItemSub
                sCrtUID = AryItemStrUID(CrtItemSub)
                ' In "L" mode the item is taken only if the link table pairs it with XCardUID;
                ' Exit For stops at the first matching link, so duplicate links do not add the
                ' quantity twice.
                For MBSub = 1 To TotMBSub
                    If AryItmCardUID(MBSub) = XCardUID And AryItmItemUID(MBSub) = sCrtUID Then
                        GetItemDetails(sXItemCode,
                                       sXItemName,
                                       CrtItemSub)
                        If AryItemBSI(CrtItemSub) = "SI" Then
                            AryItemQtyRqd(CrtItemSub) = AryItemQtyRqd(CrtItemSub) + Val(InvoiceQty)
                            InventoryFound = True
                        End If
                        Exit For
                    End If
                Next MBSub
            End If
        Next ItemSub
    End Sub
    ''' <summary>
    ''' When ExitOkay is true after the modal FilterINV2 dialog closes, copies its choices into the
    ''' User* variables that MakeAPIInvoiceLine and MakeAPIOrderLine read. UserDescription stays
    ''' empty unless the option is "A" (append) or "R" (replace), and the category is cleared when
    ''' cost centres are off.
    ''' </summary>
    Private Sub GetOtherSettings(ByRef ExitOkay As Boolean)
        FilterINV2.ShowDialog()
        FilterINV2.Dispose()
        If ExitOkay Then
            DescrOption = InvDescriptionOption
            UserDescription = ""
            If DescrOption = "A" Or DescrOption = "R" Then
                UserDescription = InvUserDescription
            End If
            If CostCentresUsed Then
                UserCategory = ChosenCostCentre
            Else
                UserCategory = ""
            End If
            UserJob = ChosenJobCode
            UserComment = InvUserComment
            UserMemoOption = MemoOption
        End If

    End Sub
    ''' <summary>
    ''' Adds every renewal for the current card (sCardUID) whose frequency equals FrequencyMonths,
    ''' but only those sharing one date. sLastDate takes the first matching renewal's date, so a
    ''' later renewal with a different date is skipped. Example: renewals dated D1, D1, D2 with
    ''' sLastDate empty add only the two D1 lines. RenSub is the caller's own variable and ends at
    ''' TotRenSub + 1.
    ''' </summary>
    Private Sub InvoiceRenewals(ByRef sSQL As Object,
                                ByRef RenSub As Short,
                                ByRef ItemsFound As Object)

        'Insert renewals
        For RenSub = 1 To TotRenSub
            If RenCardUID(RenSub) = sCardUID And RenFreqID(RenSub) = FrequencyMonths Then
                ' have a renewal for this customer card, for required frequency
                sCrtDate = RenDateID(RenSub)
                If sCrtDate = sLastDate Or sLastDate = "" Then
                    sCrtUID = RenItemUID(RenSub)
                    If sCrtUID <> "" Then
                        ' Only a positive subscript is used. Any other result leaves the renewal
                        ' unbilled, but sLastDate is still updated below.
                        CrtItemSub = BinarySearch(AryItemStrUID,
                                                  sCrtUID,
                                                  TotItemSub)
                        If CrtItemSub > 0 Then
                            GetItemDetails(sXItemCode,
                                           sXItemName,
                                           CrtItemSub)
                            ' Quantity 1, marked selected, and the sale's tax basis from the item's price.
                            ItemInvoiceQty(CrtItemSub) = 1 : AryTBItemSelected(CrtItemSub) = -1 : InvoiceInclusive = AryItemPriceInclusive(CrtItemSub)
                            ItemsFound += 1
                            AddToSortArray(TotSortSub,
                                           MaxSortSub,
                                           CrtCardRecUID,
                                           InvoiceCustSub,
                                           sCrtLineCust,
                                           CrtItemSub,
                                           sXItemCode,
                                           sXItemName,
                                           XTaxCodeRate,
                                           XTaxCode)
                            ' Zeroing the card UID removes this renewal from later passes for
                            ' other cards.
                            RenCardUID(RenSub) = 0 ' processed - so ignore for another cardid
                        End If
                    End If
                    sLastDate = sCrtDate
                End If
            End If
        Next RenSub

    End Sub
    ''' <summary>
    ''' Appends sort entries for the current card (CrtCardRecUID). "I" adds every ticked item and
    ''' "L" adds every item linked to the card; both leave CrtItemSub on the last item tested. "S"
    ''' tests only the single item the caller passed in CrtItemSub. ItemsFound counts the entries
    ''' added, including any count it already had.
    ''' </summary>
    Private Sub AddItemToSort(ByRef CrtItemSub As Short,
                              ByRef ItemsFound As Short)
        If InvoiceMethod = "I" Then
            For ItemSub = 1 To TotItemSub
                If AryTBItemSelected(ItemSub) <> 0 Then
                    CrtItemSub = ItemSub
                    GetItemDetails(sXItemCode,
                                   sXItemName,
                                   CrtItemSub)
                    ItemsFound = ItemsFound + 1
                    AddToSortArray(TotSortSub,
                                   MaxSortSub,
                                   CrtCardRecUID,
                                   InvoiceCustSub,
                                   sCrtLineCust,
                                   CrtItemSub,
                                   sXItemCode,
                                   sXItemName,
                                   XTaxCodeRate,
                                   XTaxCode)
                End If
            Next ItemSub
        End If
        If InvoiceMethod = "L" Then
            ' Each item on this card's member item list gets a line of quantity 1, marked selected
            ' so the line builder includes it (as a subscription item is when chosen).
            For ItemSub = 1 To TotItemSub
                CrtItemSub = ItemSub
                sCrtUID = AryItemStrUID(CrtItemSub)
                'is this Item UID with this card ID in Item Link Table
                For MBSub = 1 To TotMBSub
                    If AryItmCardUID(MBSub) = CrtCardRecUID And AryItmItemUID(MBSub) = sCrtUID Then
                        GetItemDetails(sXItemCode,
                                       sXItemName,
                                       CrtItemSub)
                        ItemInvoiceQty(CrtItemSub) = 1 : AryTBItemSelected(CrtItemSub) = -1 : InvoiceInclusive = AryItemPriceInclusive(CrtItemSub)
                        ItemsFound = ItemsFound + 1
                        AddToSortArray(TotSortSub,
                                       MaxSortSub,
                                       CrtCardRecUID,
                                       InvoiceCustSub,
                                       sCrtLineCust,
                                       CrtItemSub,
                                       sXItemCode,
                                       sXItemName,
                                       XTaxCodeRate,
                                       XTaxCode)
                        Exit For
                    End If
                Next MBSub
            Next ItemSub
        End If
        'search items
        If InvoiceMethod = "S" Then
            N = CrtItemSub
            GetItemDetails(sXItemCode,
                           sXItemName,
                           CrtItemSub)
            Okay = False
            If sItemMemberType <> "" Then
                If sItemMemberType = sListSetting Then
                    Okay = True
                End If
            End If
            If Okay Then
                ItemsFound = ItemsFound + 1
                AddToSortArray(TotSortSub,
                               MaxSortSub,
                               CrtCardRecUID,
                               InvoiceCustSub,
                               sCrtLineCust,
                               CrtItemSub,
                               sXItemCode,
                               sXItemName,
                               XTaxCodeRate,
                               XTaxCode)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Appends one row to the parallel Srt* arrays at index TotSortSub, which starts at 1, and
    ''' grows every array by 200 when full. Example: with MaxSortSub 200, the 201st entry raises
    ''' MaxSortSub to 400. ReDim Preserve keeps rows 1 to 200. The date comes from module-level
    ''' sCrtDate and the member type from PrimaryAssoc, not from the parameters, so callers must set
    ''' these first.
    ''' </summary>
    Private Sub AddToSortArray(ByRef TotSortSub As Short,
                               ByRef MaxSortSub As Short,
                               ByRef CrtCardRecUID As String,
                               ByRef InvoiceCustSub As Short,
                               ByRef sCrtLineCust As String,
                               ByRef CrtItemSub As Short,
                               ByRef sXItemCode As String,
                               ByRef sXItemName As String,
                               ByRef XTaxCodeRate As Decimal,
                               ByRef XTaxCode As String)

        TotSortSub = TotSortSub + 1
        If TotSortSub > MaxSortSub Then
            MaxSortSub = MaxSortSub + 200
            ReDim Preserve SrtDate(MaxSortSub),
                       SrtCardRecUID(MaxSortSub),
                       SrtInvCustSub(MaxSortSub),
                       SrtLineCust(MaxSortSub),
                       SrtItemSub(MaxSortSub),
                       SrtItemCode(MaxSortSub),
                       SrtItemName(MaxSortSub),
                       SrtPrimaryAssoc(MaxSortSub),
                       SrtTaxCodeRate(MaxSortSub),
                       SrtTaxCode(MaxSortSub),
                       SortArray(MaxSortSub)
        End If
        SrtDate(TotSortSub) = sCrtDate
        SrtCardRecUID(TotSortSub) = CrtCardRecUID
        SrtInvCustSub(TotSortSub) = InvoiceCustSub
        SrtLineCust(TotSortSub) = sCrtLineCust
        SrtItemSub(TotSortSub) = CrtItemSub
        SrtItemCode(TotSortSub) = sXItemCode
        SrtItemName(TotSortSub) = sXItemName
        SrtPrimaryAssoc(TotSortSub) = PrimaryAssoc
        SrtTaxCodeRate(TotSortSub) = XTaxCodeRate
        SrtTaxCode(TotSortSub) = XTaxCode

    End Sub
    ''' <summary>
    ''' Builds one invoice line for item CrtItemSub and the customer at InvoiceCustSub, then adds
    ''' the line's amount and tax to the item, card and grand totals.
    ''' </summary>
    Private Sub MakeAPIInvoiceLine(ByRef CrtItemSub As Short)

        RecNbr += 1
        Dim DoubleAmtV As Double = 0
        Dim DbPrice As Double = 0
        Dim DecimalAmtV As Decimal = 0

        APIInvThisLine = New Sale.ItemInvoiceLine
        APIItemLink = New Inventory.ItemLink
        sX = AryItemName(CrtItemSub)
        APIItemLink.UID = AryItemObjUID(CrtItemSub)
        APIInvThisLine.Item = APIItemLink
        APIInvThisLine.ShipQuantity = CDec(ItemInvoiceQty(CrtItemSub))
        DbPrice = CDbl(AryItemSellPrice(CrtItemSub))
        ' A customer on price level A to F pays that level's price (columns 1 to 6 of AryItemPrice).
        If Len(CrdPriceLevelID(InvoiceCustSub)) = 1 Then DbPrice = CDbl(AryItemPrice(CrtItemSub, Asc(CrdPriceLevelID(InvoiceCustSub)) - 64))
        If AryItemPriceInclusive(CrtItemSub) = "Y" Then
        End If
        APIInvThisLine.UnitPrice = CDec(DbPrice)
        QtyV = ItemInvoiceQty(CrtItemSub)
        ' Quantity times price is passed to Roundup with 2 before it is stored, so the line Total
        ' and all the accumulated totals use the same figure.
        AmtV = CDec(QtyV * DbPrice)
        Roundup(AmtV, 2)
        APIInvThisLine.Total = AmtV
        ' With option "L" the item description is used and the name is a fallback. Otherwise the
        ' name is used, optionally prefixed with the customer name, then extended or replaced by
        ' the user's text.
        If DescrOption = "L" Then ' 'uses item description if used, if not uses item name
            sX = AryItemDescr(CrtItemSub)
            If sX = "" Then
                sX = AryItemName(CrtItemSub)
            End If
        Else
            'force list ID name at start of short description
            sX = AryItemName(CrtItemSub)
            ' And binds tighter than Or, so this reads as (recipient "M" and associates included)
            ' or "MA" or "MAO".
            If InvoiceRecipient = "M" And IncludeAssociateMembers Or InvoiceRecipient = "MA" Or InvoiceRecipient = "MAO" Then 'prior invoice to member or associate. Invoice pays for member
                sX = sCrtCustName & " - " & sX
            End If
            If DescrOption = "A" Then ' add users description to item name
                sX = sX & " " & UserDescription
            ElseIf DescrOption = "R" Then ' just use users description
                sX = UserDescription
            End If
        End If
        APIInvThisLine.Description = sX

        APITaxLink = New GeneralLedger.TaxCodeLink
        sX = AryItemSellTaxCodeCode(CrtItemSub)
        TaxSub = 0
        ' The tax code is found by a linear search of the linked GST codes. With no match the line
        ' carries no tax code and zero tax.
        For I = 1 To TotLinkedTaxSub
            If GSTCode(I) = sX Then
                TaxSub = I
                Exit For
            End If
        Next I
        If TaxSub > 0 Then
            APITaxLink.Code = sX
            APITaxLink.UID = GSTCodeObjUID(TaxSub)
            APIInvThisLine.TaxCode = APITaxLink
            ' Inclusive amounts extract the tax portion, while exclusive amounts add it. Example
            ' at rate 10: an inclusive 110 gives 110 × 10/110 = 10, and an exclusive 100 gives 100
            ' × 10/100 = 10.
            If InvoiceInclusive = "Y" Then
                XGSTV = AmtV * (GSTRate(TaxSub) / (100 + GSTRate(TaxSub)))
            Else
                XGSTV = AmtV * (GSTRate(TaxSub) / 100)
            End If
        Else
            APIInvThisLine.TaxCode = Nothing
            XGSTV = 0D
        End If

        ' A job link is attached only when UserJob matches a known job code. An unknown code
        ' leaves the line without a job.
        If UserJob <> "" Then
            JobSub = 0
            For I = 1 To TotJobSub
                If AryJobCode(I) = UserJob Then
                    JobSub = I
                    Exit For
                End If

            Next I
            If JobSub > 0 Then
                Dim JobLinkV As New GeneralLedger.JobLink With {
                    .UID = AryJobObjUID(JobSub)
                }
                APIJobLink = JobLinkV
                APIInvThisLine.Job = APIJobLink
            End If
        End If
        ' The line is sent only for a non-zero quantity, and only for a non-zero amount unless
        ' zero invoices are allowed or the member type is "2". The totals below are accumulated
        ' whether or not the line was sent.
        If QtyV <> 0 And (AmtV <> 0 Or AllowZeroInvoices Or PrimaryAssoc = "2") Then
            APIInvLines.Add(APIInvThisLine)
            LinesBuilt = LinesBuilt + 1
            CustLinesCreated = True
            MadeInvoiceLine = True
            NewCustInvoice = -1
        Else
        End If
        AryItemTotal(CrtItemSub) = AryItemTotal(CrtItemSub) + AmtV
        AryItemGST(CrtItemSub) = AryItemGST(CrtItemSub) + XGSTV
        CrdInvoiceTotal(InvoiceCustSub) = CrdInvoiceTotal(InvoiceCustSub) + AmtV
        CrdInvoiceGST(InvoiceCustSub) = CrdInvoiceGST(InvoiceCustSub) + XGSTV
        ' For inclusive sales the tax is removed from the excluded sum. Example: inclusive 110
        ' with tax 10 adds 100 to SumExclVal and 10 to SumGSTVal.
        If InvoiceInclusive = "Y" Then
            SumExclVal += AmtV - XGSTV
        Else
            SumExclVal += AmtV
        End If
        SumGSTVal += XGSTV
        Roundup(SumExclVal, 2)
        Roundup(SumGSTVal, 2)
    End Sub
    ''' <summary>
    ''' Builds an order line in the same way as MakeAPIInvoiceLine, with these differences: an
    ''' associate (PrimaryAssoc "2") is priced at 0 when associates are included, the amount is not
    ''' passed to Roundup, the description follows the item's own UseDescr flag, and the line is
    ''' always added whatever its quantity or amount.
    ''' </summary>
    Private Sub MakeAPIOrderLine(ByRef CrtItemSub As Short)

        RecNbr += 1

        Dim DoubleAmtV As Double = 0
        Dim DbPrice As Double = 0
        Dim DecimalAmtV As Decimal = 0

        APIOrdThisLine = New Sale.ItemOrderLine
        APIItemLink = New Inventory.ItemLink
        sX = AryItemName(CrtItemSub)
        APIItemLink.UID = AryItemObjUID(CrtItemSub)
        APIOrdThisLine.Item = APIItemLink
        APIOrdThisLine.ShipQuantity = CDec(ItemInvoiceQty(CrtItemSub))
        If IncludeAssociateMembers And PrimaryAssoc = "2" Then
            DbPrice = 0  'invoice Assoc, provided already paid for by main member
        Else
            DbPrice = CDbl(AryItemSellPrice(CrtItemSub))
            ' Price level letter to column: for example "C" gives Asc 67 − 64 = 3.
            If Len(CrdPriceLevelID(InvoiceCustSub)) = 1 Then DbPrice = CDbl(AryItemPrice(CrtItemSub, Asc(CrdPriceLevelID(InvoiceCustSub)) - 64))
        End If
        If AryItemPriceInclusive(CrtItemSub) = "Y" Then
        End If
        APIOrdThisLine.UnitPrice = CDec(DbPrice)
        QtyV = ItemInvoiceQty(CrtItemSub)
        AmtV = CDec(QtyV * DbPrice)
        APIOrdThisLine.Total = AmtV

        If AryItemUseDescr(CrtItemSub) = "Y" Then
            sX = AryItemDescr(CrtItemSub)
        Else
            sX = AryItemName(CrtItemSub)
        End If

        ' Unlike invoice lines, only recipients "MA" and "MAO" get the customer-name prefix here.
        If InvoiceRecipient = "MA" Or InvoiceRecipient = "MAO" Then
            sX = sCrtCustName & " - " & sX
        End If
        If DescrOption = "A" Then ' add users description to item name
            sX = sX & " " & UserDescription
        ElseIf DescrOption = "R" Then ' just use users description
            sX = UserDescription
        End If

        APIOrdThisLine.Description = sX

        APITaxLink = New GeneralLedger.TaxCodeLink
        sX = AryItemSellTaxCodeCode(CrtItemSub)
        TaxSub = 0
        For I = 1 To TotLinkedTaxSub
            If GSTCode(I) = sX Then
                TaxSub = I
                Exit For
            End If
        Next I
        If TaxSub > 0 Then
            APITaxLink.Code = sX
            APITaxLink.UID = GSTCodeObjUID(TaxSub)
            APIOrdThisLine.TaxCode = APITaxLink
            If InvoiceInclusive = "Y" Then
                XGSTV = AmtV * (GSTRate(TaxSub) / (100 + GSTRate(TaxSub)))
            Else
                XGSTV = AmtV * (GSTRate(TaxSub) / 100)
            End If
        Else
            APIOrdThisLine.TaxCode = Nothing
            XGSTV = 0D
        End If

        If UserJob <> "" Then
            JobSub = 0
            For I = 1 To TotJobSub
                If AryJobCode(I) = UserJob Then
                    JobSub = I
                    Exit For
                End If

            Next I
            If JobSub > 0 Then
                Dim JobLinkV As New GeneralLedger.JobLink With {
                    .UID = AryJobObjUID(JobSub)
                }
                APIJobLink = JobLinkV
                APIOrdThisLine.Job = APIJobLink
            End If
        End If
        APIOrdLines.Add(APIOrdThisLine)
        LinesBuilt = LinesBuilt + 1
        CustLinesCreated = True
        MadeInvoiceLine = True
        NewCustInvoice = -1

        AryItemTotal(CrtItemSub) = AryItemTotal(CrtItemSub) + AmtV
        AryItemGST(CrtItemSub) = AryItemGST(CrtItemSub) + XGSTV
        CrdInvoiceTotal(InvoiceCustSub) = CrdInvoiceTotal(InvoiceCustSub) + AmtV
        CrdInvoiceGST(InvoiceCustSub) = CrdInvoiceGST(InvoiceCustSub) + XGSTV
        If InvoiceInclusive = "Y" Then
            SumExclVal += AmtV - XGSTV
        Else
            SumExclVal += AmtV
        End If
        SumGSTVal += XGSTV
        Roundup(SumExclVal, 2)
        Roundup(SumGSTVal, 2)
    End Sub
    ''' <summary>
    ''' Sets sXItemCode and sXItemName for the item, then the tax rate and code, and in "S" mode the
    ''' item's custom list text in sItemMemberType. XTaxCodeRate and XTaxCode are not reset, so an
    ''' item whose tax code has no match keeps the values from the previous call.
    ''' </summary>
    Private Sub GetItemDetails(ByRef sXItemCode As String,
                               ByRef sXItemName As String,
                               ByRef CrtItemSub As Short)

        sXItemCode = AryItemCode(CrtItemSub)
        sXItemName = AryItemName(CrtItemSub)
        If CrtItemSub > 0 Then
            sPriceIncl = AryItemPriceInclusive(CrtItemSub)
            sCrtCode = AryItemSellTaxCodeCode(CrtItemSub)
            For I = 1 To TotLinkedTaxSub  'create with GST as tax codes
                If GSTCode(I) = sCrtCode Then
                    XTaxCodeRate = CDec(GSTRate(I))
                    XTaxCode = GSTCode(I)
                    Exit For
                End If
            Next I
        End If
        ' ItemMemberListBox picks which of the item's three custom lists is used. A value other
        ' than 1, 2 or 3 leaves ListID at whatever it held before.
        If InvoiceMethod = "S" Then
            If ItemMemberListBox = 1 Then
                ListID = AryItemList1ID(CrtItemSub)
            End If
            If ItemMemberListBox = 2 Then
                ListID = AryItemList2ID(CrtItemSub)
            End If
            If ItemMemberListBox = 3 Then
                ListID = AryItemList3ID(CrtItemSub)
            End If
            sItemMemberType = ""
            ' Only type "I" list entries are searched. A ListID of 0 or an ID that is not found
            ' gives an empty type, which never matches sListSetting.
            If ListID > 0 Then
                For ListSub = 1 To TotListSub
                    If CustomListType(ListSub) = "I" And CustomListID(ListSub) = ListID Then
                        sItemMemberType = CustomListText(ListSub)
                        Exit For
                    End If
                Next ListSub
            End If
        End If

    End Sub

End Module
