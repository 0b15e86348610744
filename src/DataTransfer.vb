''' <summary>
''' Stages one record at a time in shared module-level structures (Ac, Cust, Item, Job, Trn) and
''' appends it to sets of parallel arrays, where one index picks out the same account, card, item or
''' job in every array of its set. Callers fill the structure, then call the matching update routine
''' with their running count and capacity passed ByRef. The routine increments the count, grows
''' every array of that set with ReDim Preserve once the count passes capacity, and copies the
''' structure's fields to the new index. Card rows are written in two steps:
''' DT_UpdateMainCustomerArray appends the row, and DT_AddMoreCustDetails later fills address,
''' contact and customer fields at a given index. Both read the same Cust structure, so Cust must
''' hold the same card for both calls. CLstItem pairs display text with an integer ID for list
''' controls.
''' </summary>
Module DataTransfer
    ''' <summary>
    ''' Staging record for one account. Dt_UpdateAccounts reads it at call time and copies UID,
    ''' Code, Name, Type, SubType, Level, ParentID and ParentUID into the Ac* arrays, so Ac must be
    ''' filled before each call.
    ''' </summary>
    Structure AccountUserType
        Dim UID As String
        Dim Code As String
        Dim Descr As String
        Dim Name As String
        Dim Type As String
        Dim SubType As String
        Dim Level As Short
        Dim ParentID As Integer
        Dim ParentCode As String
        Dim ParentUID As String
        Dim GSTCode As String
        Dim OpBal As Decimal
    End Structure
    Public Ac As AccountUserType

    ''' <summary>
    ''' Parallel account arrays: one account per index, with the same index used across every Ac*
    ''' array. When the caller's count starts at 0, Dt_UpdateAccounts writes from index 1 upward.
    ''' </summary>
    Public AcID() As Integer
    Public AcUID() As String
    Public AcCode() As String
    Public AcName() As String
    Public AcType() As String
    Public AcSubType() As String
    Public AcLevel() As Short
    Public AcParentID() As Integer
    Public AcParentUID() As String

    Structure CustomListDefType
        Dim ID As Integer
        Dim UID As String
        Dim Text As String
        Dim Nbr As Short
        Dim Name As String
        Dim Type As String
    End Structure
    Public CustList As CustomListDefType
    Structure CustomListSet
        Dim CLLabel As String
        Dim CLValue As String
    End Structure
    Public CustonListDetails As CustomListSet

    ''' <summary>
    ''' Parallel arrays for custom list entries, one entry per index across CustomListID,
    ''' CustomListText, CustomListNbr, CustomListName and CustomListType.
    ''' </summary>
    Public CustomListID() As Integer
    Public CustomListText() As String
    Public CustomListNbr() As Short
    Public CustomListName() As String
    Public CustomListType() As String
    Public CLCardRecUID() As String
    Public CLNotes() As String
    Public CLDate() As String

    ''' <summary>
    ''' Entry for list controls that shows Text and carries an integer ItemID. ToString returns
    ''' Text, so a control that displays an object's ToString shows the text while the ID travels
    ''' with the object.
    ''' </summary>
    Class CLstItem
        Public Text As String
        Public ItemID As Integer
        Public Sub New()
            Text = ""
            ItemID = 0
        End Sub
        ''' <summary>
        ''' Inside this constructor the parameter named ItemID hides the field of the same name, so
        ''' the value is routed through the ItemData property to reach the field.
        ''' </summary>
        Public Sub New(ByVal DisplayText As String, ByVal ItemID As Integer)
            Text = DisplayText
            ItemData = ItemID
        End Sub
        Public Property DisplayText() As String
            Get
                Return Text
            End Get
            Set(ByVal Value As String)
                Text = Value
            End Set
        End Property
        ''' <summary>
        ''' Wraps the public ItemID field, just as DisplayText wraps Text; reading or writing either
        ''' the property or the field touches the same value.
        ''' </summary>
        Public Property ItemData() As Integer
            Get
                Return ItemID
            End Get
            Set(ByVal Value As Integer)
                ItemID = Value
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
    Public sItem As CLstItem

    ''' <summary>
    ''' Parallel card arrays, one card per index. DT_UpdateMainCustomerArray grows and fills these
    ''' sixteen arrays, from CrdCardGUID through CrdSplitNbr.
    ''' </summary>
    Public CrdCardGUID() As System.Guid
    Public CrdCardStrUID() As String
    Public CrdIdent() As String
    Public CrdFirstName() As String
    Public CrdLastName() As String
    Public CrdName() As String
    Public CrdIsIndividual() As Boolean
    Public CrdList1() As Integer
    Public CrdList2() As Integer
    Public CrdList3() As Integer
    Public CrdField1() As String
    Public CrdField2() As String
    Public CrdField3() As String
    Public CrdIdentifiers() As String
    Public CrdEventNote() As String
    Public CrdSplitNbr() As Short

    ''' <summary>
    ''' Address, contact and customer arrays for the same card indexes. DT_AddMoreCustDetails writes
    ''' them but never resizes them.
    ''' </summary>
    Public CrdAddr1() As String
    Public CrdAddr2() As String
    Public CrdAddr3() As String
    Public CrdAddr4() As String
    Public CrdAddr5() As String
    Public CrdCity() As String
    Public CrdState() As String
    Public CrdPostCode() As String
    Public CrdAddr12() As String
    Public CrdAddr22() As String
    Public CrdAddr32() As String
    Public CrdAddr42() As String
    Public CrdAddr52() As String
    Public CrdCity2() As String
    Public CrdState2() As String
    Public CrdPostCode2() As String
    Public CrdContact() As String
    Public CrdPhone1() As String
    Public CrdPhone2() As String
    Public CrdPhone3() As String
    Public CrdCountry() As String
    Public CrdCountry2() As String
    Public CrdPhone12() As String
    Public CrdPhone22() As String
    Public CrdPhone32() As String
    Public CrdEmail() As String
    Public CrdEmail2() As String
    Public CrdBalance() As Decimal
    Public CrdTermsID() As Integer
    Public CrdCurrencyID() As Short
    Public CrdNotes() As String
    Public CrdLastSaleDate() As String
    Public CrdLastPmtDate() As String
    Public CrdSinceDate() As String
    Public CrdDaysToPay() As Short
    Public CrdCreditLimit() As Decimal
    Public CrdOnHold() As String
    Public CrdDeliveryID() As String
    Public CrdSalutation1() As String
    Public CrdSalutation2() As String
    Public CrdIsAssociate() As Boolean
    Public CrdIsPrimary() As Boolean
    Public CrdIncluded() As Boolean
    Public CrdPriceLevelID() As String
    Public AryFrequency() As String

    Public AryInvItemUID() As String
    Public AryInvCustUID() As String
    Public AryInvDate() As String
    Public AryInvTotAmount() As Decimal
    Public AryInvTaxAmount() As Decimal
    Public AryInvBalDue() As Decimal
    Public AryInvPaidDate() As String

    ''' <summary>
    ''' Parallel item arrays indexed by the item count that DT_UpdateItems maintains.
    ''' </summary>
    Public AryItemObjUID() As System.Guid
    Public AryItemStrUID() As String
    Public AryItemCode() As String
    Public AryItemName() As String
    Public AryItemDescr() As String
    Public AryItemUseDescr() As String
    Public AryItemBSI() As String
    Public AryItemSellUnit() As String
    Public AryItemSellPrice() As Decimal
    Public AryItemQtyOH() As Decimal
    Public AryItemValOH() As Decimal
    Public AryItemSellTaxCodeCode() As String
    Public AryItemPriceInclusive() As String
    Public AryItemList1ID() As Integer
    Public AryItemList2ID() As Integer
    Public AryItemList3ID() As Integer
    Public AryItemField1() As String
    Public AryItemField2() As String
    Public AryItemField3() As String
    Public AryItemQtyRqd() As Decimal
    Public AryItemTotal() As Decimal
    Public AryItemGST() As Decimal

    ''' <summary>
    ''' Parallel job arrays indexed by the job count that DT_UpdateJobs maintains.
    ''' </summary>
    Public AryJobObjUID() As System.Guid
    Public AryJobUID() As String
    Public AryJobCode() As String
    Public AryJobName() As String
    Public AryJobDescr() As String
    Public AryJobHeader() As String
    Public AryJobInactive() As String
    Public AryJobContact() As String
    Public AryJobManager() As String
    Public AryJobStart() As String
    Public AryJobFinish() As String
    Public AryJobCustomerUID() As String

    Public AryRNTypeUID() As String
    Public AryRNTypeName() As String
    Public AryRNTypeCardUID() As String
    Public AryRNTypeItemUID() As String
    Public AryRNTypeFreqID() As Integer
    Public AryRNTypeDateID() As String

    Public MBEventName() As String
    Public MBEventSub() As Short
    Public MBEventTypeID() As Short
    Public MBEventCardUID() As String
    Public MBEventCardNote() As String

    Public TxtFileNbr As Short
    Public TxtFileName() As String
    Public TxtFileDlmtr() As String
    Public TxtFieldName(,) As String
    Public TxtFieldChosen(,) As String

    Public TrmTermsID() As Integer
    Public TrmPmtisDue() As String
    Public TrmDiscountDays() As Integer
    Public TrmBalanceDueDays() As Integer
    Public TrmDiscEarlyPmt() As Decimal
    Public TrmMthCharge() As Decimal
    Public TrmVolDisc() As Decimal

    ''' <summary>
    ''' Appends the staged Ac record at the next index and returns the updated count and capacity
    ''' through the ByRef arguments.
    ''' </summary>
    Public Sub Dt_UpdateAccounts(ByRef TotAcSub As Short, ByRef MaxAcSub As Short)
        ' A capacity of 0 is taken as the first call. ResetAccountArrays then allocates fresh
        ' arrays, discarding any earlier contents, and raises capacity to 100. For example, with
        ' count 0 and capacity 0, capacity becomes 100 and the first record goes to index 1.
        If MaxAcSub = 0 Then ResetAccountArrays(TotAcSub, MaxAcSub)
        TotAcSub += CShort(1)
        ' ReDim Preserve sets the upper bound to MaxAcSub, so each array has MaxAcSub + 1 slots
        ' and index MaxAcSub itself is valid. For example, with count 100 and capacity 100, the
        ' count becomes 101, which exceeds 100, so capacity becomes 200 and entries 1 to 100 are
        ' kept.
        If TotAcSub > MaxAcSub Then
            ' Capacity is a Short. Under VB's default overflow checking, growing past 32767 raises
            ' an OverflowException after the count has already been incremented.
            MaxAcSub += CShort(100)
            ReDim Preserve AcID(MaxAcSub)
            ReDim Preserve AcUID(MaxAcSub)
            ReDim Preserve AcCode(MaxAcSub)
            ReDim Preserve AcName(MaxAcSub)
            ReDim Preserve AcType(MaxAcSub)
            ReDim Preserve AcSubType(MaxAcSub)
            ReDim Preserve AcLevel(MaxAcSub)
            ReDim Preserve AcParentID(MaxAcSub)
            ReDim Preserve AcParentUID(MaxAcSub)
        End If
        ' The record is written at the incremented count. When counting starts at 0, this routine
        ' leaves index 0 unwritten.
        AcUID(TotAcSub) = Ac.UID
        AcCode(TotAcSub) = Ac.Code
        AcName(TotAcSub) = Ac.Name
        AcType(TotAcSub) = Ac.Type
        AcSubType(TotAcSub) = Ac.SubType
        AcLevel(TotAcSub) = Ac.Level
        AcParentID(TotAcSub) = Ac.ParentID
        AcParentUID(TotAcSub) = Ac.ParentUID
    End Sub
    ''' <summary>
    ''' ReDim without Preserve replaces every Ac* array with a new, empty one whose upper bound is
    ''' the new capacity. MaxAcSub gets 100 added rather than set, which yields 100 because the only
    ''' call here happens when it is 0. TotAcSub is left unchanged, so unless it is 0 the next
    ''' record lands after a run of empty slots.
    ''' </summary>
    Private Sub ResetAccountArrays(ByRef TotAcSub As Short, ByRef MaxAcSub As Short)
        MaxAcSub += CShort(100)
        ReDim AcID(MaxAcSub)
        ReDim AcUID(MaxAcSub)
        ReDim AcCode(MaxAcSub)
        ReDim AcName(MaxAcSub)
        ReDim AcType(MaxAcSub)
        ReDim AcSubType(MaxAcSub)
        ReDim AcLevel(MaxAcSub)
        ReDim AcParentID(MaxAcSub)
        ReDim AcParentUID(MaxAcSub)
    End Sub
    ''' <summary>
    ''' Staging record for one card, read by both DT_UpdateMainCustomerArray and
    ''' DT_AddMoreCustDetails. IsIndividual is compared against the string "Y"; any other value is
    ''' handled as a non-person card.
    ''' </summary>
    Structure CustomerType
        Dim ObjUID As System.Guid
        Dim StrUID As String
        Dim IDent As String
        Dim FirstName As String
        Dim LastName As String
        Dim Name As String
        Dim IsIndividual As String
        Dim List1ID As Integer
        Dim List2ID As Integer
        Dim List3ID As Integer
        Dim List1Text As String
        Dim List2Text As String
        Dim List3Text As String
        Dim Field1 As String
        Dim Field2 As String
        Dim Field3 As String
        Dim Identifiers As String
        Dim EventNote As String
        Dim SplitNbr As Short
        Dim CurrencyID As Integer
        Dim Notes As String
        Dim Balance As Decimal
        Dim LastSaleDate As String
        Dim LastPmtDate As String
        Dim SinceDate As String
        Dim DaysToPay As Short
        Dim CreditLimit As Decimal
        Dim OnHold As String
        Dim TermsID As Integer
        Dim TermsText As Integer
        Dim DeliveryID As String
        Dim DeliveryText As String
        Dim PriceLevelID As String
        Dim PriceLevelText As String
        Dim Addr1 As String
        Dim Addr2 As String
        Dim Addr3 As String
        Dim Addr4 As String
        Dim Addr5 As String
        Dim City As String
        Dim State As String
        Dim PostCode As String
        Dim Contact As String
        Dim Phone1 As String
        Dim Phone2 As String
        Dim Phone3 As String
        Dim Country As String
        Dim Email As String
        Dim Saluation1 As String
        Dim Addr12 As String
        Dim Addr22 As String
        Dim Addr32 As String
        Dim Addr42 As String
        Dim Addr52 As String
        Dim City2 As String
        Dim State2 As String
        Dim PostCode2 As String
        Dim Phone12 As String
        Dim Phone22 As String
        Dim Phone32 As String
        Dim Country2 As String
        Dim Email2 As String
        Dim Saluation2 As String
    End Structure

    Public Cust As CustomerType
    ''' <summary>
    ''' Appends Cust as a new card row, growing the sixteen identity arrays by 200 when the count
    ''' passes capacity. With capacity 0 and unallocated arrays, the first call raises capacity to
    ''' 200, and ReDim Preserve allocates each array with upper bound 200. The address and contact
    ''' arrays are not resized here. sXMbrName and MemberNbr are Object, so the comparisons on them
    ''' are late-bound.
    ''' </summary>
    Public Sub DT_UpdateMainCustomerArray(ByRef TotCardSub As Short, ByRef MaxCardSub As Short, ByRef sXMbrName As Object, ByRef sXMbrGroup As Object, ByRef MemberNbr As Object, ByRef GroupID As Integer)
        TotCardSub += CShort(1)
        If TotCardSub > MaxCardSub Then
            MaxCardSub += CShort(200)
            ReDim Preserve CrdCardGUID(MaxCardSub)
            ReDim Preserve CrdCardStrUID(MaxCardSub)
            ReDim Preserve CrdIdent(MaxCardSub)
            ReDim Preserve CrdFirstName(MaxCardSub)
            ReDim Preserve CrdLastName(MaxCardSub)
            ReDim Preserve CrdName(MaxCardSub)
            ReDim Preserve CrdIsIndividual(MaxCardSub)
            ReDim Preserve CrdList1(MaxCardSub)
            ReDim Preserve CrdList2(MaxCardSub)
            ReDim Preserve CrdList3(MaxCardSub)
            ReDim Preserve CrdField1(MaxCardSub)
            ReDim Preserve CrdField2(MaxCardSub)
            ReDim Preserve CrdField3(MaxCardSub)
            ReDim Preserve CrdIdentifiers(MaxCardSub)
            ReDim Preserve CrdEventNote(MaxCardSub)
            ReDim Preserve CrdSplitNbr(MaxCardSub)
        End If

        CrdCardGUID(TotCardSub) = Cust.ObjUID
        CrdCardStrUID(TotCardSub) = Cust.StrUID
        CrdIdent(TotCardSub) = Cust.IDent
        ' A person card keeps first and last name apart. Any other card puts the whole Name into
        ' the last-name slot and leaves the first name blank.
        If Cust.IsIndividual = "Y" Then
            CrdLastName(TotCardSub) = Cust.LastName
            CrdFirstName(TotCardSub) = Cust.FirstName
            CrdIsIndividual(TotCardSub) = True
        Else
            CrdLastName(TotCardSub) = Cust.Name
            CrdFirstName(TotCardSub) = ""
            CrdIsIndividual(TotCardSub) = False
        End If

        CrdName(TotCardSub) = Cust.Name
        CrdList1(TotCardSub) = Cust.List1ID
        CrdList2(TotCardSub) = Cust.List2ID
        CrdList3(TotCardSub) = Cust.List3ID

        CrdField1(TotCardSub) = Cust.Field1
        CrdField2(TotCardSub) = Cust.Field2
        CrdField3(TotCardSub) = Cust.Field3
        CrdIdentifiers(TotCardSub) = Cust.Identifiers

        ' SplitNbr 0 marks a row that was not rewritten for a member; only the branch below sets
        ' it to a nonzero value.
        CrdSplitNbr(TotCardSub) = 0
        ' When AModule1.SplitCombined is set, the member number is above 0, a member name is given
        ' and GroupID is positive, the row is rewritten for that member. For example, Ident CUS01,
        ' MemberNbr 2, sXMbrName "Smith", GroupID 7 and MemberBoxNbr 2 give Ident CUS01-2, last
        ' name and name Smith, SplitNbr 2 and CrdList2 = 7.
        If AModule1.SplitCombined And MemberNbr > 0 Then
            If sXMbrName <> "" And GroupID > 0 Then
                CrdIdent(TotCardSub) = CrdIdent(TotCardSub) & "-" & CStr(MemberNbr)
                CrdLastName(TotCardSub) = sXMbrName
                CrdName(TotCardSub) = sXMbrName
                CrdSplitNbr(TotCardSub) = CShort(MemberNbr)
                ' MemberBoxNbr picks which of the three list slots receives the group ID. Any
                ' value other than 1, 2 or 3 leaves all three as copied from Cust.
                If AModule1.MemberBoxNbr = 1 Then CrdList1(TotCardSub) = GroupID
                If AModule1.MemberBoxNbr = 2 Then CrdList2(TotCardSub) = GroupID
                If AModule1.MemberBoxNbr = 3 Then CrdList3(TotCardSub) = GroupID
                ' Member 1 keeps the first name set above, which is blank for a non-person card.
                ' Later members take Cust.FirstName even on a non-person card.
                If MemberNbr > 1 Then CrdFirstName(TotCardSub) = Cust.FirstName
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the remaining fields of an existing card row at index CardSub from Cust. It neither
    ''' appends nor resizes, so every Crd* array written here must already reach CardSub. The
    ''' customer-only fields are copied only when AModule1.CardType is "C"; for other card types
    ''' those slots keep whatever they already held.
    ''' </summary>
    Public Sub DT_AddMoreCustDetails(ByRef CardSub As Short)
        ' The empty Catch swallows any exception. If one assignment fails (an index past an
        ' array's bound, an unallocated array, or a CurrencyID outside the Short range in CShort),
        ' that field and every later one stay unwritten, and the caller gets no sign of it.
        Try
            CrdCurrencyID(CardSub) = CShort(Cust.CurrencyID)
            CrdNotes(CardSub) = Cust.Notes
            If AModule1.CardType = "C" Then
                CrdBalance(CardSub) = Cust.Balance
                CrdLastSaleDate(CardSub) = Cust.LastSaleDate
                CrdLastPmtDate(CardSub) = Cust.LastPmtDate
                CrdSinceDate(CardSub) = Cust.SinceDate
                CrdDaysToPay(CardSub) = Cust.DaysToPay
                CrdCreditLimit(CardSub) = Cust.CreditLimit
                CrdOnHold(CardSub) = Cust.OnHold
                CrdTermsID(CardSub) = Cust.TermsID
                CrdDeliveryID(CardSub) = Cust.DeliveryID
                CrdPriceLevelID(CardSub) = Cust.PriceLevelID
            End If
            CrdAddr1(CardSub) = Cust.Addr1
            CrdAddr2(CardSub) = Cust.Addr2
            CrdAddr3(CardSub) = Cust.Addr3
            CrdAddr4(CardSub) = Cust.Addr4
            CrdAddr5(CardSub) = Cust.Addr5
            CrdCity(CardSub) = Cust.City
            CrdState(CardSub) = Cust.State
            CrdPostCode(CardSub) = Cust.PostCode
            CrdCountry(CardSub) = Cust.Country
            CrdEmail(CardSub) = Cust.Email
            CrdPhone1(CardSub) = Cust.Phone1
            CrdPhone2(CardSub) = Cust.Phone2
            CrdPhone3(CardSub) = Cust.Phone3

            CrdContact(CardSub) = Cust.Contact
            CrdSalutation1(CardSub) = Cust.Saluation1

            CrdAddr12(CardSub) = Cust.Addr12                                            'Postal Address
            CrdAddr22(CardSub) = Cust.Addr22
            CrdAddr32(CardSub) = Cust.Addr32
            CrdAddr42(CardSub) = Cust.Addr42
            CrdAddr52(CardSub) = Cust.Addr52
            CrdCity2(CardSub) = Cust.City2
            CrdState2(CardSub) = Cust.State2
            CrdPostCode2(CardSub) = Cust.PostCode2
            CrdPhone12(CardSub) = Cust.Phone12
            CrdPhone22(CardSub) = Cust.Phone22
            CrdPhone32(CardSub) = Cust.Phone32
            CrdEmail2(CardSub) = Cust.Email2

            CrdSalutation2(CardSub) = Cust.Saluation2
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Staging record for one item; DT_UpdateItems copies every field listed here into the AryItem*
    ''' arrays.
    ''' </summary>
    Structure ItemUserType
        Dim ObjUID As System.Guid
        Dim UID As String
        Dim Code As String
        Dim Name As String
        Dim Descr As String
        Dim UseDescr As String
        Dim BSI As String
        Dim SellUnit As String
        Dim SellPrice As Decimal
        Dim QtyOH As Decimal
        Dim ValOH As Decimal
        Dim SellTaxCodeCode As String
        Dim PriceInclusive As String
        Dim List1ID As Integer
        Dim List2ID As Integer
        Dim List3ID As Integer
        Dim Field1 As String
        Dim Field2 As String
        Dim Field3 As String
    End Structure
    Public Item As ItemUserType
    ''' <summary>
    ''' Appends Item at the next index, growing the nineteen item arrays it fills by 100 once the
    ''' count passes capacity. For example, with count 100 and capacity 100, the count becomes 101,
    ''' capacity becomes 200, and entries 1 to 100 are kept. Item.UID goes into AryItemStrUID, next
    ''' to the Guid in AryItemObjUID.
    ''' </summary>
    Public Sub DT_UpdateItems(ByRef TotItemSub As Short, ByRef MaxItemSub As Short)
        TotItemSub += CShort(1)
        If TotItemSub > MaxItemSub Then
            MaxItemSub += CShort(100)
            ReDim Preserve AryItemObjUID(MaxItemSub)
            ReDim Preserve AryItemStrUID(MaxItemSub)
            ReDim Preserve AryItemCode(MaxItemSub)
            ReDim Preserve AryItemName(MaxItemSub)
            ReDim Preserve AryItemDescr(MaxItemSub)
            ReDim Preserve AryItemUseDescr(MaxItemSub)
            ReDim Preserve AryItemBSI(MaxItemSub)
            ReDim Preserve AryItemSellUnit(MaxItemSub)
            ReDim Preserve AryItemSellPrice(MaxItemSub)
            ReDim Preserve AryItemQtyOH(MaxItemSub)
            ReDim Preserve AryItemValOH(MaxItemSub)
            ReDim Preserve AryItemSellTaxCodeCode(MaxItemSub)
            ReDim Preserve AryItemPriceInclusive(MaxItemSub)
            ReDim Preserve AryItemList1ID(MaxItemSub)
            ReDim Preserve AryItemList2ID(MaxItemSub)
            ReDim Preserve AryItemList3ID(MaxItemSub)
            ReDim Preserve AryItemField1(MaxItemSub)
            ReDim Preserve AryItemField2(MaxItemSub)
            ReDim Preserve AryItemField3(MaxItemSub)
        End If
        AryItemObjUID(TotItemSub) = Item.ObjUID
        AryItemStrUID(TotItemSub) = Item.UID
        AryItemCode(TotItemSub) = Item.Code
        AryItemName(TotItemSub) = Item.Name
        AryItemDescr(TotItemSub) = Item.Descr
        AryItemUseDescr(TotItemSub) = Item.UseDescr
        AryItemQtyOH(TotItemSub) = Item.QtyOH
        AryItemValOH(TotItemSub) = Item.ValOH
        AryItemSellUnit(TotItemSub) = Item.SellUnit
        AryItemSellPrice(TotItemSub) = Item.SellPrice
        AryItemPriceInclusive(TotItemSub) = Item.PriceInclusive
        AryItemSellTaxCodeCode(TotItemSub) = Item.SellTaxCodeCode
        AryItemList1ID(TotItemSub) = Item.List1ID
        AryItemList2ID(TotItemSub) = Item.List2ID
        AryItemList3ID(TotItemSub) = Item.List3ID
        AryItemField1(TotItemSub) = Item.Field1
        AryItemField2(TotItemSub) = Item.Field2
        AryItemField3(TotItemSub) = Item.Field3
        AryItemBSI(TotItemSub) = Item.BSI
    End Sub
    ''' <summary>
    ''' Staging record for one job. DT_UpdateJobs copies it into the AryJob* arrays, with StartDate
    ''' and FinishDate going to AryJobStart and AryJobFinish.
    ''' </summary>
    Structure JobUserType
        Dim ObjUID As System.Guid
        Dim UID As String
        Dim Code As String
        Dim Name As String
        Dim Descr As String
        Dim Level As Short
        Dim Header As String
        Dim StartDate As String
        Dim FinishDate As String
        Dim Contact As String
        Dim Manager As String
        Dim ParentUID As String
        Dim Inactive As String
        Dim CustomerUID As String
    End Structure
    Public Job As JobUserType
    ''' <summary>
    ''' Appends Job at the next index using the same pattern as DT_UpdateItems: increment first,
    ''' then grow all twelve job arrays by 100 when the count exceeds capacity, then copy. With
    ''' count 0 and capacity 0, the first call gives capacity 100 and writes at index 1.
    ''' </summary>
    Public Sub DT_UpdateJobs(ByRef TotJobSub As Short, ByRef MaxJobSub As Short)
        TotJobSub += CShort(1)
        If TotJobSub > MaxJobSub Then
            MaxJobSub += CShort(100)
            ReDim Preserve AryJobObjUID(MaxJobSub)
            ReDim Preserve AryJobUID(MaxJobSub)
            ReDim Preserve AryJobCode(MaxJobSub)
            ReDim Preserve AryJobName(MaxJobSub)
            ReDim Preserve AryJobDescr(MaxJobSub)
            ReDim Preserve AryJobHeader(MaxJobSub)
            ReDim Preserve AryJobInactive(MaxJobSub)
            ReDim Preserve AryJobContact(MaxJobSub)
            ReDim Preserve AryJobManager(MaxJobSub)
            ReDim Preserve AryJobStart(MaxJobSub)
            ReDim Preserve AryJobFinish(MaxJobSub)
            ReDim Preserve AryJobCustomerUID(MaxJobSub)
        End If
        AryJobObjUID(TotJobSub) = Job.ObjUID
        AryJobUID(TotJobSub) = Job.UID
        AryJobCode(TotJobSub) = Job.Code
        AryJobName(TotJobSub) = Job.Name
        AryJobDescr(TotJobSub) = Job.Descr
        AryJobHeader(TotJobSub) = Job.Header
        AryJobInactive(TotJobSub) = Job.Inactive
        AryJobContact(TotJobSub) = Job.Contact
        AryJobManager(TotJobSub) = Job.Manager
        AryJobStart(TotJobSub) = Job.StartDate
        AryJobFinish(TotJobSub) = Job.FinishDate
        AryJobCustomerUID(TotJobSub) = Job.CustomerUID
    End Sub
    ''' <summary>
    ''' Staging record for one transaction, holding the card, item and job it refers to as UID
    ''' strings together with its date, invoice number, reference and salesperson.
    ''' </summary>
    Structure TransactionUserType
        Dim Date_Renamed As String              ' Date is a reserved word, so the field is named Date_Renamed.
        Dim InvNbr As String
        Dim Ref As String
        Dim CardUID As String
        Dim ItemUID As String
        Dim JobUID As String
        Dim SalespersonID As String
    End Structure
    Public Trn As TransactionUserType
End Module
