' Edits the renewal rows held in shared parallel arrays. For the member checked in LstMembers (or,
' in type mode, the member type), items from List1 are added as renewal rows, and items ticked in
' List2 are blanked out, with TxtToDate supplying each row's start date. Two array sets are kept,
' AryRN* per card and AryRNType* per member type, and sMemberSetting ("M" or "T") picks which set
' every handler reads and writes. GetItemRenewalText turns an item's chosen custom list or field
' into a renewal frequency, which drives the List1 filter and the add and set-type checks.
' CmdSetType copies a type's rows onto every card of that type and saves; Exit validates each
' member's rows, fills in frequencies, saves and closes with ExitOkay set.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Data.SqlTypes

Friend Class RenewalSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the renewal row whose date TxtToDate is showing, set when a List2 entry is matched
    ''' to a row; 0 means no row, so date edits are then not written back to any array.
    ''' </summary>
    Dim ClickedRNSub As Short
    Dim FrequencyIndex As Short
    Dim LastItemSub As Short
    Dim MemberListIndex As Short
    Dim MemberTypeID As Short
    ''' <summary>
    ''' The selected type's list ID as a string and as a number, set in CmdSetType; the number is
    ''' compared with each card's member-type list value.
    ''' </summary>
    Dim MemberTypeUID As String
    ''' <summary>
    ''' Capacity and count of the AryRNTypeUID/AryRNTypeName entries filled by LoadMemberTypeArray;
    ''' TotMBNameSub also bounds the type list and the name lookup in CmdSetType.
    ''' </summary>
    Dim MaxMBNameSub As Short
    ''' <summary>
    ''' -1 makes DisplayItems list only items whose renewal frequency is nonzero; 0 would list every
    ''' item.
    ''' </summary>
    Dim RenewOnly As Short
    Dim RNTypeSub As Short
    Dim TotMBNameSub As Short
    Dim sFrequency As String
    ''' <summary>
    ''' Mode flag, "M" for individual members or "T" for member types; it decides whether LstMembers
    ''' ItemIDs index cards or types and which array set is read and changed.
    ''' </summary>
    Dim sMemberSetting As String
    Dim XTypeID As Integer

	Dim ListItemTemplate As New CLstItem

    Private Sub CmbEvent_Click()

    End Sub

    Private Sub CmbEvent_KeyUp(ByRef KeyCode As Short, ByRef Shift As Short)

    End Sub
    ''' <summary>
    ''' Positions 0 to 3 become field numbers 1 to 4; the first three show the defined card custom
    ''' field names and the fourth the fixed customer-since label.
    ''' </summary>
    Private Sub CmbField_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmbField.SelectedIndexChanged
        RenewalFieldNbr = CmbField.SelectedIndex + 1
        If RenewalFieldNbr = 1 Then LblFld.Text = DefinedCustFld1Name
        If RenewalFieldNbr = 2 Then LblFld.Text = DefinedCustFld2Name
        If RenewalFieldNbr = 3 Then LblFld.Text = DefinedCustFld3Name
        If RenewalFieldNbr = 4 Then LblFld.Text = "MYOB Customer Since"
    End Sub

    ''' <summary>
    ''' Direction "L" adds each checked List1 item to the checked member's rows, and "R" removes
    ''' each checked List2 item. Exactly one member must be checked; with zero or several a message
    ''' is shown and nothing changes. The chosen direction also needs at least one checked item.
    ''' Afterwards all item checks are cleared and List2 is rebuilt for the member.
    ''' </summary>
    Private Sub AllocateMembers(ByRef Direction As String)
        Dim MemberCount, L1Count, L2Count, Z As Short
        MemberCount = 0
        ' Counts checked members and keeps the UID of the last one found; in type mode the ItemID
        ' indexes the type arrays, otherwise the card arrays.
        For I = 0 To LstMembers.Items.Count - 1
            If LstMembers.GetItemChecked(I) Then
                MemberCount = MemberCount + 1
                sItem = LstMembers.Items.Item(I)
                CardSub = sItem.ItemID
                If sMemberSetting = "T" Then sCardUID = AryRNTypeUID(CardSub) Else sCardUID = CrdCardStrUID(CardSub)
            End If
        Next
        If MemberCount = 0 Then
            sX = "Please select a Member "
            If sMemberSetting = "T" Then sX = sX & "Type"
            N = MsgBox(sX, MsgBoxStyle.OkOnly, "No Member selected")
        End If
        If MemberCount > 1 Then
            N = MsgBox("Please select one Member only", MsgBoxStyle.OkOnly, "Member selection")
        End If

        If Direction = "R" Then
            L2Count = 0
            For I = 0 To List2.Items.Count - 1
                If List2.GetItemChecked(I) Then L2Count = L2Count + 1
            Next
            If L2Count = 0 Then
                N = MsgBox("Please select one or more Items", MsgBoxStyle.OkOnly, "No Items selected")
                ExitOkay = False
            End If
        End If
        If Direction = "L" Then
            L1Count = 0
            For I = 0 To List1.Items.Count - 1
                If List1.GetItemChecked(I) Then L1Count = L1Count + 1
            Next
            If L1Count = 0 Then
                N = MsgBox("Please select one or more Items", MsgBoxStyle.OkOnly, "No Items selected")
                ExitOkay = False
            End If
        End If

        ' Each direction test is false for the other direction, so the block runs only when one
        ' member is checked and the active list has a checked item.
        If MemberCount = 1 And Not (Direction = "R" And L2Count = 0) And Not (Direction = "L" And L1Count = 0) Then
            If Direction = "L" Then
                For Z = 0 To List1.Items.Count - 1
                    If List1.GetItemChecked(Z) Then
                        Okay = True
                        sItem = List1.Items.Item(Z)
                        ItemSub = sItem.ItemID
                        If ItemSub > 0 Then
                            sItemUID = AryItemStrUID(ItemSub)
                            GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)
                            ' An item with frequency 0 is refused while List2 is empty, so a
                            ' member's first allocated item has to be a renewal item; once List2
                            ' has entries, frequency-0 items are accepted.
                            If RenewalFrequency = 0 Then
                                If List2.Items.Count < 1 Then
                                    N = MsgBox("Please add non-renew Items AFTER renewal Items", MsgBoxStyle.OkOnly, "Non-Renew Item")
                                    Return
                                End If
                            End If
                            ' Skips any item already shown in List2, so adding the same item twice
                            ' creates no duplicate row.
                            For I = 0 To List2.Items.Count - 1
                                sItem = List2.Items.Item(I)
                                If sItem.ItemID = ItemSub Then
                                    Okay = False
                                    Exit For
                                End If
                            Next
                            If Okay = True And RenewalFrequency >= 0 Then
                                XFreqID = RenewalFrequency
                                sUpdateArray = sMemberSetting
                                ' The row's start date is the text in TxtToDate passed through
                                ' FixdateNZ; CmdLeft_Click does not reach here with an empty box.
                                sXDateID = TxtToDate.Text
                                FixdateNZ(sXDateID, BadDate)
                                AddRNArray(sCardUID, XFreqID, sItemUID, sXDateID, _
                                    AryRNCardUID, AryRNFreqID, AryRNItemUID, AryRNDateID, TotRNSub, MaxRNSub)
                            End If
                        End If
                    End If
                Next
            End If
            If Direction = "R" Then
                For Z = 0 To List2.Items.Count - 1
                    If List2.GetItemChecked(Z) Then
                        sItem = List2.Items.Item(Z)
                        ItemSub = sItem.ItemID
                        If ItemSub > 0 Then
                            sItemUID = AryItemStrUID(ItemSub)
                            GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)
                            XFreqID = RenewalFrequency
                            sUpdateArray = sMemberSetting
                            ' DeductRNArray matches rows on card and item UID; the date passed
                            ' along plays no part in the match.
                            DeductRNArray(sCardUID, XFreqID, sItemUID, sXDateID, _
                                AryRNCardUID, AryRNFreqID, AryRNItemUID, AryRNDateID, TotRNSub, MaxRNSub)

                        End If
                    End If
                Next
            End If
            ' Clears every check in both lists so the next move starts from a clean selection.
            For Z = 0 To List1.Items.Count - 1
                List1.SetItemChecked(Z, False)
            Next
            For Z = 0 To List2.Items.Count - 1
                List2.SetItemChecked(Z, False)
            Next
            ' List2 is rebuilt from the arrays rather than edited, so it shows the rows exactly as
            ' they now stand.
            DisplayMembersList(sCardUID, TotRNSub)
        End If
    End Sub

    ''' <summary>
    ''' Rows are blanked in place, not removed. TotRNSub does not shrink, and row indexes such as
    ''' ClickedRNSub keep pointing at the same rows. In type mode the type's rows are matched on
    ''' its list ID.
    ''' </summary>
    Private Sub DeductRNArray(ByRef sCardUID As String, ByRef XFreqID As Integer, ByRef sItemUID As String, ByRef sXDateID As String,
                              ByRef AryRNCardUID() As String, ByRef AryRNFreqID() As Integer, ByRef AryRNItemUID() As String, ByRef AryRNDateID() As String,
                              ByRef TotRNSub As Short, ByRef MaxRNSub As Short)
        ' A member row is blanked only when both its card UID and its item UID match, so just that
        ' one item is dropped for that member.
        If sMemberSetting = "M" Then
            For RNSub = 1 To TotRNSub
                If AryRNCardUID(RNSub) = sCardUID And AryRNItemUID(RNSub) = sItemUID Then
                    AryRNCardUID(RNSub) = 0
                    AryRNFreqID(RNSub) = 0
                    AryRNItemUID(RNSub) = 0
                    AryRNDateID(RNSub) = ""
                End If
            Next
        End If

        If sMemberSetting = "T" Then
            For RNSub = 1 To TotRNTypeSub
                If AryRNTypeCardUID(RNSub) = sCardUID And AryRNTypeItemUID(RNSub) = sItemUID Then
                    AryRNTypeCardUID(RNSub) = 0
                    AryRNTypeFreqID(RNSub) = 0
                    AryRNTypeItemUID(RNSub) = 0
                    AryRNTypeDateID(RNSub) = ""
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Positions 0 to 5 become list numbers 1 to 6. Numbers 1 to 3 are item custom lists, named
    ''' from the matching item-type entry in the custom list table, and 4 to 6 are item custom
    ''' fields; for example, position 4 gives number 5 and the label "Custom Field 2".
    ''' </summary>
    Private Sub CmbList_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmbList.SelectedIndexChanged
        RenewalItemListNbr = CmbList.SelectedIndex + 1
        sX = ""
        If RenewalItemListNbr < 4 Then
            For I = 1 To TotListSub
                If CustomListType(I) = "I" Then
                    If RenewalItemListNbr = CustomListNbr(I) Then sX = CustomListName(I)
                    If RenewalItemListNbr = CustomListNbr(I) Then sX = CustomListName(I)
                    If RenewalItemListNbr = CustomListNbr(I) Then sX = CustomListName(I)
                End If
            Next
        Else
            sX = "Custom Field " & RenewalItemListNbr - 3
        End If
        ' With no matching custom list name, the label falls back to "Custom List n".
        If sX <> "" Then LblList.Text = sX Else LblList.Text = "Custom List " & RenewalItemListNbr
        ' Changing the source list changes every item's frequency, so List1 is rebuilt with only
        ' renewal items.
        RenewOnly = -1
        DisplayItems(RenewOnly)
    End Sub

    ''' <summary>
    ''' Adding needs a start date, so an empty TxtToDate stops the move before AllocateMembers runs;
    ''' the remove button has no such check.
    ''' </summary>
    Private Sub CmdLeft_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmdLeft.Click
        If TxtToDate.Text = "" Then
            sTxt = "Please enter a Start Date" & vbNewLine
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No Start Date")
            Return
        End If
        Direction = "L"
        AllocateMembers(Direction)
    End Sub

    Private Sub CmdRight_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmdRight.Click
        Direction = "R"
        AllocateMembers(Direction)

    End Sub

    ''' <summary>
    ''' Rebuilds List2 from the rows whose owner UID equals sCardUID, turning each row's item UID
    ''' back into an item index with BinarySearch; rows whose item is not found are left out. In
    ''' member mode sXDateID takes the date of the first matching row, so that one date stands for
    ''' the member; in type mode it stays empty.
    ''' </summary>
    Private Sub DisplayMembersList(ByRef sCardUID As String, ByRef TotRNSub As Short)
        List2.Items.Clear()
        iSub = 0
        sXDateID = ""
        If sMemberSetting = "M" Then
            For RNSub = 1 To TotRNSub
                If AryRNCardUID(RNSub) = sCardUID Then
                    sCrtUID = AryRNItemUID(RNSub)
                    ItemSub = BinarySearch(AryItemStrUID, sCrtUID, TotItemSub)
                    If ItemSub > 0 Then List2.Items.Add(New CLstItem(AryItemName(ItemSub), ItemSub))
                    If sXDateID = "" Then sXDateID = AryRNDateID(RNSub)
                End If
            Next
        End If
        If sMemberSetting = "T" Then
            For RNSub = 1 To TotRNTypeSub
                If AryRNTypeCardUID(RNSub) = sCardUID Then
                    sCrtUID = AryRNTypeItemUID(RNSub)
                    ItemSub = BinarySearch(AryItemStrUID, sCrtUID, TotItemSub)
                    If ItemSub > 0 Then List2.Items.Add(New CLstItem(AryItemName(ItemSub), ItemSub))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Replaces the rows of every card whose member-type list value equals the selected type with a
    ''' copy of the type's rows, then saves and reloads the renewals file. It needs a selected type
    ''' and at least one List2 item with a nonzero frequency, and the user must confirm the warning.
    ''' </summary>
    Private Sub CmdSetType_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmdSetType.Click
        If LstMembers.SelectedIndex < 0 Then
            N = MsgBox("Please select a Member Type", MsgBoxStyle.OkOnly, "No Member selected")
            Return
        End If
        sItem = LstMembers.Items.Item(LstMembers.SelectedIndex)
        N = sItem.ItemID
        ' The type UID is a numeric list ID held as a string; its Short form is what the cards'
        ' list values are compared with.
        MemberTypeUID = AryRNTypeUID(N) : MemberTypeID = CShort(MemberTypeUID)
        J = 0
        ' Finds the type's position by its UID to get the name shown in the warning; if none
        ' matches, J stays 0.
        For I = 1 To TotMBNameSub
            If AryRNTypeUID(I) = MemberTypeUID Then
                J = I
                Exit For
            End If
        Next
        sX2 = AryRNTypeName(J)
        FoundRenew = 0
        For ListSub = 0 To List2.Items.Count - 1
            sItem = List2.Items.Item(ListSub)
            ItemSub = sItem.ItemID
            If ItemSub > 0 Then
                GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)
                If RenewalFrequency > 0 Then FoundRenew = -1
            End If
        Next
        If FoundRenew = 0 Then
            sTxt = "There are no Renewal Items in the List." & vbNewLine & vbNewLine
            sTxt = sTxt & "Please allocate at least one Renewal Item" & vbNewLine
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Setting Member Type")
            Return
        End If
        sTxt = "Warning:  This will reset ALL " & sX2 & "s." & vbNewLine & vbNewLine
        sTxt = sTxt & Space(5) & "Items and dates as shown" & vbNewLine & vbNewLine
        sTxt = sTxt & "You should have a BACKUP before you proceed" & vbNewLine & vbNewLine
        sTxt = sTxt & "Do you wish to proceed?"

        N = MsgBox(sTxt, MsgBoxStyle.YesNo, "Setting Member Type")
        If N = MsgBoxResult.No Then Return

        For CardSub = 1 To TotCardSub
            sCardUID = CrdCardStrUID(CardSub)
            ' MemberBoxNbr picks which of the card's three custom lists holds the member type.
            If MemberBoxNbr = 1 Then XListID = CrdList1(CardSub)
            If MemberBoxNbr = 2 Then XListID = CrdList2(CardSub)
            If MemberBoxNbr = 3 Then XListID = CrdList3(CardSub)
            If XListID = MemberTypeID Then
                ' Blanks every existing row of this card in place, so its old items are gone
                ' before the type's rows are appended; TotRNSub is not reduced.
                For iSub = 1 To TotRNSub
                    If AryRNCardUID(iSub) = sCardUID Then
                        AryRNCardUID(iSub) = 0
                        AryRNFreqID(iSub) = 0
                        AryRNItemUID(iSub) = 0
                        AryRNDateID(iSub) = ""
                    End If
                Next
                For RNTypeSub = 1 To TotRNTypeSub
                    ' Type rows store the type's list ID in the card column, so it is converted to
                    ' a number to pick out this type's rows.
                    XTypeID = CInt(AryRNTypeCardUID(RNTypeSub))
                    If XTypeID = MemberTypeID Then
                        XFreqID = AryRNTypeFreqID(RNTypeSub)
                        sItemUID = AryRNTypeItemUID(RNTypeSub)
                        sX = AryRNTypeDateID(RNTypeSub)
                        ' A blank or unparseable type date is stored as an empty date rather than
                        ' rejected.
                        If sX <> "" Then
                            FixdateNZ(sX, BadDate)
                            If BadDate Then
                                sXDateID = ""
                            Else
                                sXDateID = sX
                            End If
                        Else
                            sXDateID = ""
                        End If

                        ' Rows are appended at the end. When the count passes capacity, all four
                        ' arrays grow together by 200 and keep their existing rows; for example,
                        ' the 201st row with capacity 200 raises capacity to 400.
                        TotRNSub = TotRNSub + 1
                        If TotRNSub > MaxRNSub Then
                            MaxRNSub = MaxRNSub + 200
                            ReDim Preserve AryRNCardUID(MaxRNSub), AryRNFreqID(MaxRNSub), AryRNItemUID(MaxRNSub), AryRNDateID(MaxRNSub)
                        End If
                        RNSub = TotRNSub
                        AryRNCardUID(RNSub) = sCardUID
                        AryRNFreqID(RNSub) = XFreqID
                        AryRNItemUID(RNSub) = sItemUID
                        AryRNDateID(RNSub) = sXDateID
                    End If
                Next
            End If
        Next CardSub

        ' The file is written and then read back in member mode, so the in-memory rows become what
        ' was saved.
        WriteRenewalsFile()
        sUpdateArray = "M"
        ReadRenewalsTextFile(TotRNSub, MaxRNSub)
        Return

    End Sub

    ''' <summary>
    ''' Closes without saving, but only after the user answers Yes.
    ''' </summary>
    Private Sub Command1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command1.Click
        sX = "Any changes made will be lost - do you still wish to Cancel ?" & vbNewLine
        N = MsgBox(sX, MsgBoxStyle.YesNo, "Confirm Cancel")
        If N = MsgBoxResult.No Then Return
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates member rows before closing. Each row's item is classified by looking for "RENEW"
    ''' in its text from the chosen list or field. Non-renewal rows get frequency 0 and are listed
    ''' once in a warning, and a card that has only non-renewal rows blocks the exit. Frequency-0
    ''' rows then borrow a frequency from another row of the same card, the file is written, and
    ''' both the date field and the item list must be chosen before ExitOkay is set.
    ''' </summary>
    Private Sub Exit_Renamed_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ' Indexed by card: RNLastSub holds the latest row with a renewal item and RNCardSub the
        ' latest row with a non-renewal item; each stays 0 when the card has no such row.
        Dim RNLastSub(TotCardSub) As Short
        Dim RNCardSub(TotCardSub) As Short
        Dim NonRenewItemCount As Short
        Dim RevisedItemCount As Short
        Dim NonRenewItemArray(TotItemSub) As String
        sTxt = ""
        FoundRenew = 0
        For RNSub = 1 To TotRNSub
            sCardUID = AryRNCardUID(RNSub)
            CrtSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
            sItemUID = AryRNItemUID(RNSub)
            ItemSub = BinarySearch(AryItemStrUID, sItemUID, TotItemSub)
            ' Rows whose card UID or item UID no longer resolves through BinarySearch are skipped
            ' entirely.
            If CrtSub > 0 And ItemSub > 0 Then
                If RenewalItemListNbr < 4 Then
                    If RenewalItemListNbr = 1 Then XListID = AryItemList1ID(ItemSub)
                    If RenewalItemListNbr = 2 Then XListID = AryItemList2ID(ItemSub)
                    If RenewalItemListNbr = 3 Then XListID = AryItemList3ID(ItemSub)
                    FindListText(XListID, RenewalItemListNbr, sX)
                    sX = UCase(sX)
                Else
                    If RenewalItemListNbr = 4 Then sX = UCase(AryItemField1(ItemSub))
                    If RenewalItemListNbr = 5 Then sX = UCase(AryItemField2(ItemSub))
                    If RenewalItemListNbr = 6 Then sX = UCase(AryItemField3(ItemSub))
                End If
                XFreqID = AryRNFreqID(RNSub)
                ' This test accepts any text containing "RENEW", while GetItemRenewalText looks
                ' for "RENEWAL".
                N = InStr(sX, "RENEW")
                If N > 0 Then
                    FoundRenew = -1
                    RNLastSub(CrtSub) = RNSub
                Else
                    If sTxt = "" Then sTxt = "Warning: The following Items are not set up as 'Renewal' Items" & vbNewLine & vbNewLine
                    sX = AryItemName(ItemSub)
                    J = 0
                    ' NonRenewItemArray holds the item codes already listed, so each non-renewal
                    ' item appears once in the warning however many members have it.
                    For I = 1 To TotItemSub
                        If NonRenewItemArray(I) = AryItemCode(ItemSub) Then
                            J = I
                            Exit For
                        End If
                    Next
                    If J = 0 Then
                        NonRenewItemCount += 1
                        NonRenewItemArray(NonRenewItemCount) = AryItemCode(ItemSub)
                        sTxt = sTxt & sX & vbNewLine
                        ' Assigning True stores -1 in this Short; any nonzero value makes the
                        ' warning below appear.
                        RevisedItemCount = True
                    End If
                    RNCardSub(CrtSub) = RNSub
                    ' The row is kept but with frequency 0, which the warning below describes to
                    ' the user as invoiced once and then discarded.
                    AryRNFreqID(RNSub) = 0
                End If
            End If
        Next
        sX1 = ""
        For CardSub = 1 To TotCardSub
            sCardUID = CrdCardStrUID(CardSub)
            ' A card with non-renewal rows but no renewal row is named here, and any such card
            ' stops the exit.
            If RNCardSub(CardSub) > 0 And RNLastSub(CardSub) = 0 Then
                If sX1 = "" Then sX1 = "These Members must have at least one 'Renewal' Item:" & vbNewLine & vbNewLine
                sX1 = sX1 & CrdName(CardSub) & vbNewLine
            End If
        Next
        If sX1 <> "" Then
            N = MsgBox(sX1, MsgBoxStyle.OkOnly, "Renewal Items")
            Return
        End If
        ' Each frequency-0 row takes the frequency of the last row of the same card that has a
        ' nonzero one, scanning all rows; for example, a card with rows at 12 and 0 ends with both
        ' at 12. A card with no such row keeps 0.
        For RNSub = 1 To TotRNSub
            sCardUID = AryRNCardUID(RNSub)
            If AryRNFreqID(RNSub) = 0 Then
                For I = 1 To TotRNSub
                    If AryRNCardUID(I) = sCardUID And AryRNFreqID(I) > 0 Then AryRNFreqID(RNSub) = AryRNFreqID(I)
                Next
            End If
        Next

        If RevisedItemCount <> 0 Then
            sTxt = sTxt & vbNewLine
            sTxt = sTxt & "These Items will be invoiced and then discarded from future renewal invoices"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Renewal Items")
        End If
        ' FoundRenew is 0 or -1, so Not works as a logical test here; this case only warns and
        ' does not stop the exit.
        If Not FoundRenew Then
            sTxt = "There are no Members with any Renewal Items"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Renewal Items")
        End If
        ' The file is written before the field and list checks below, so returning at those checks
        ' still leaves the changes saved.
        WriteRenewalsFile()
        If CmbField.SelectedIndex >= 0 Then RenewalFieldNbr = CmbField.SelectedIndex + 1
        If RenewalFieldNbr = 0 Then
            N = MsgBox("Please indicate the Card Custom Field for the Renewal Date")
            Return
        End If
        If CmbList.SelectedIndex >= 0 Then RenewalItemListNbr = CmbList.SelectedIndex + 1
        If RenewalItemListNbr = 0 Then
            N = MsgBox("Please indicate the Item Custom List or Field for the Renewal Setting")
            Return
        End If
        ExitOkay = True
        Me.Close()

    End Sub


	''' <summary>
	''' Loads shared data in order. Custom lists and customer cards are read only if not read yet,
	''' and Escape during the card read ends the load. Then come the card list, active items and
	''' List1, the member-type table, and the renewal rows in member mode. Finally CmbField and
	''' CmbList are filled with defined names or default labels, and the saved choices are shown.
	''' </summary>
	Private Sub RenewalSetup_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
		Dim sCheck2 As String
		ExitOkay = False
		ReDim DataItems(MaxItemsPerMB)

		If CustomListsRead = False Then
			SetupCustomLists()
		End If
		If CustomersHaveBeenRead = False Then
			ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
			If EscapeKeyPressed Then GoTo EventExitSub
		End If
		LoadMemberList(CrdName, TotCardSub)
		sMemberSetting = "M"
		Me.CmdSetType.Enabled = False
		SetupItemLists()
		RenewOnly = -1
		DisplayItems(RenewOnly)
		LoadMemberTypeArray()
		sUpdateArray = "M"
		ReadRenewalsTextFile(TotRNSub, MaxRNSub)

		OptMembers.Checked = True
		CmbField.Items.Clear()
		If DefinedCustFld1Name <> "" Then
			sX = DefinedCustFld1Name
		Else
			sX = "Custom Field 1"
		End If
		CmbField.Items.Add(sX)
		If DefinedCustFld2Name <> "" Then
			sX = DefinedCustFld2Name
		Else
			sX = "Custom Field 2"
		End If
		CmbField.Items.Add(sX)
		If DefinedCustFld3Name <> "" Then
			sX = DefinedCustFld3Name
		Else
			sX = "Custom Field 3"
		End If
		CmbField.Items.Add(sX)
		CmbField.Items.Add("Customer Since")
		LblFld.Text = "Not specified"
		' RenewalFieldNbr 0 means no field chosen yet; 1 to 4 select the matching combo entry and
		' label.
		If RenewalFieldNbr > 0 Then
			CmbField.Text = CmbField.Items.Item(RenewalFieldNbr - 1)
			If RenewalFieldNbr = 1 Then LblFld.Text = DefinedCustFld1Name
			If RenewalFieldNbr = 2 Then LblFld.Text = DefinedCustFld2Name
			If RenewalFieldNbr = 3 Then LblFld.Text = DefinedCustFld3Name
			If RenewalFieldNbr = 4 Then LblFld.Text = "MYOB Customer Since"
		Else
			CmbField.Text = "Not specified"
		End If

		CmbList.Items.Clear()
		If DefinedItemBox1Name <> "" Then
			sX = DefinedItemBox1Name
		Else
			sX = "Custom List 1"
		End If
		CmbList.Items.Add(sX)
		If DefinedItemBox2Name <> "" Then
			sX = DefinedItemBox2Name
		Else
			sX = "Custom List 2"
		End If
		CmbList.Items.Add(sX)
		If DefinedItemBox3Name <> "" Then
			sX = DefinedItemBox3Name
		Else
			sX = "Custom List 3"
		End If
		CmbList.Items.Add(sX)
		If DefinedItemFld1Name <> "" Then
			sX = DefinedItemFld1Name
		Else
			sX = "Custom Field 1"
		End If
		CmbList.Items.Add(sX)
		If DefinedItemFld2Name <> "" Then
			sX = DefinedItemFld2Name
		Else
			sX = "Custom Field 2"
		End If
		CmbList.Items.Add(sX)
		If DefinedItemFld3Name <> "" Then
			sX = DefinedItemFld3Name
		Else
			sX = "Custom Field 3"
		End If
		CmbList.Items.Add(sX)
		LblList.Text = "Not specified"
		' The label starts as the combo entry text and is then replaced by the custom list table
		' name for lists 1 to 3, or "Custom Field n" for 4 to 6. With no list chosen, the first
		' entry is displayed and the label becomes "Custom List 1".
		If RenewalItemListNbr > 0 Then
			LblList.Text = CmbList.Items.Item(RenewalItemListNbr - 1)
			sCheck2 = ""
			If RenewalItemListNbr < 4 Then
				For I = 1 To TotListSub
					If CustomListType(I) = "I" Then
						If RenewalItemListNbr = CustomListNbr(I) Then sCheck2 = CustomListName(I)
						If RenewalItemListNbr = CustomListNbr(I) Then sCheck2 = CustomListName(I)
						If RenewalItemListNbr = CustomListNbr(I) Then sCheck2 = CustomListName(I)
					End If
				Next
			Else
				sCheck2 = "Custom Field " & RenewalItemListNbr - 3
			End If
			CmbList.Text = CmbList.Items.Item(RenewalItemListNbr - 1)
		Else
			sCheck2 = "Custom List 1"
			CmbList.Text = CmbList.Items(0).ToString
		End If
		' An empty name arises only when no item-type list entry matches, which falls back to the
		' generic labels.
		If sCheck2 <> "" Then
			LblList.Text = sCheck2
		Else
			If RenewalItemListNbr < 4 Then
				LblList.Text = "Custom List " & RenewalItemListNbr
			Else
				LblList.Text = "Custom Field " & RenewalItemListNbr - 3
			End If
		End If
		HelpContextID = 2040
		LblType.Text = ""
EventExitSub:
	End Sub

	''' <summary>
	''' Rebuilds List1 from every item, each entry carrying its item index as ItemID, after
	''' recomputing the item's frequency for the current source list.
	''' </summary>
	Private Sub DisplayItems(ByRef RenewOnly)
		List1.Items.Clear()
		For ItemSub = 1 To TotItemSub
			sX = AryItemName(ItemSub)
			sItemUID = AryItemStrUID(ItemSub)
			GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)
			Okay = True
			' This binds as RenewOnly And (RenewalFrequency = 0), a bitwise And of two -1/0
			' values, so -1 hides frequency-0 items and 0 hides none.
			If RenewOnly And RenewalFrequency = 0 Then Okay = False
			If Okay Then List1.Items.Add(New CLstItem(AryItemName(ItemSub), ItemSub))
		Next
	End Sub

	''' <summary>
	''' Collects the card-type custom list entries whose list number is MemberBoxNbr into
	''' AryRNTypeUID (list ID) and AryRNTypeName (text), starting at index 1. Capacity is counted
	''' from zero and grows by 20 whenever the count passes it; for example, the 21st entry raises
	''' it to 40.
	''' </summary>
	Private Sub LoadMemberTypeArray()
		MaxMBNameSub = 0
		TotMBNameSub = 0
		ReDim AryRNTypeUID(MaxRNTypeSub), AryRNTypeName(MaxRNTypeSub)
		For I = 1 To TotListSub
			If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr Then
				TotMBNameSub = TotMBNameSub + 1
				If TotMBNameSub > MaxMBNameSub Then
					MaxMBNameSub = MaxMBNameSub + 20
					ReDim Preserve AryRNTypeUID(MaxMBNameSub), AryRNTypeName(MaxMBNameSub)
				End If
				AryRNTypeUID(TotMBNameSub) = CustomListID(I)
				AryRNTypeName(TotMBNameSub) = CustomListText(I)
			End If
		Next
	End Sub

	''' <summary>
	''' ItemID is the 1-based card index, which later handlers use to reach CrdCardStrUID and the
	''' card lists.
	''' </summary>
	Public Sub LoadMemberList(ByRef CrdName() As String, ByRef TotCardSub As Short)
		LstMembers.Items.Clear()
		For I = 1 To TotCardSub
			LstMembers.Items.Add(New CLstItem(CrdName(I), I))
		Next
	End Sub
	''' <summary>
	''' Reads active items once; if there are no items at all, the program wraps up through
	''' MainWrapup.
	''' </summary>
	Public Sub SetupItemLists()
		ActiveItemsOnly = True
		If ItemshaveBeenRead = False Then ReadItems(MaxItemSub, TotItemSub, ActiveItemsOnly)
		If TotItemSub = 0 Then
			sTxt = "No Items found in data file "
			iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
			MainWrapup()
		Else
		End If
	End Sub

	''' <summary>
	''' Selecting in List1 detaches the date box from any renewal row, so later date edits are not
	''' stored.
	''' </summary>
	Private Sub List1_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		ClickedRNSub = 0
	End Sub

    ''' <summary>
    ''' Keeps at most one member checked: when the selected entry is checked, all other checks are
    ''' cleared. The checked entry's UID (a card UID, or a type list ID in type mode) goes into
    ''' sCardUID, which the add, remove and date handlers rely on, and List2 is rebuilt for it. In
    ''' member mode LblType shows the text of the card's member-type list entry.
    ''' </summary>
    Private Sub LstMembers_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles LstMembers.SelectedIndexChanged

        If sMemberSetting = "M" Then
            MemberListIndex = LstMembers.SelectedIndex
            If MemberListIndex >= 0 AndAlso LstMembers.GetItemChecked(MemberListIndex) Then
                sItem = LstMembers.Items.Item(MemberListIndex)
                CardSub = sItem.ItemID
                sCardUID = CrdCardStrUID(CardSub)
                For I = 0 To LstMembers.Items.Count - 1
                    If LstMembers.GetItemChecked(I) Then
                        If I <> MemberListIndex Then LstMembers.SetItemChecked(I, False)
                    End If
                Next
            Else
                sCardUID = ""
            End If

            List2.Items.Clear()
            If sCardUID <> "" Then
                DisplayMembersList(sCardUID, TotRNSub)
                CrtCardSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                If CrtCardSub > 0 Then
                    If MemberBoxNbr = 1 Then ListID = CrdList1(CrtCardSub)
                    If MemberBoxNbr = 2 Then ListID = CrdList2(CrtCardSub)
                    If MemberBoxNbr = 3 Then ListID = CrdList3(CrtCardSub)
                    sX = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListID(I) = ListID Then
                            sX = CustomListText(I)
                            Exit For
                        End If
                    Next
                    LblType.Text = sX
                End If
            End If
            ' The date box is emptied even though DisplayMembersList set sXDateID; selecting a
            ' List2 entry fills it again.
            TxtToDate.Text = ""
        End If
        
        If sMemberSetting = "T" Then
            MemberListIndex = LstMembers.SelectedIndex
            If MemberListIndex >= 0 AndAlso LstMembers.GetItemChecked(MemberListIndex) Then
                sItem = LstMembers.Items.Item(MemberListIndex)
                CardSub = sItem.ItemID
                sCardUID = AryRNTypeUID(CardSub)
                For I = 0 To LstMembers.Items.Count - 1
                    If LstMembers.GetItemChecked(I) Then
                        If I <> MemberListIndex Then LstMembers.SetItemChecked(I, False)
                    End If
                Next
            Else
                sCardUID = ""
            End If
            List2.Items.Clear()
            If sCardUID <> "" Then DisplayMembersList(sCardUID, TotRNSub)
            LblType.Text = ""
            TxtToDate.Text = ""
        End If
        ClickedRNSub = 0

    End Sub

    ''' <summary>
    ''' Switching to member mode reloads LstMembers with cards and disables CmdSetType, since
    ''' ItemIDs now index cards.
    ''' </summary>
    Private Sub OptMembers_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles OptMembers.CheckedChanged
        If eventSender.Checked Then
            sMemberSetting = "M"
            LoadMemberList(CrdName, TotCardSub)
            CmdSetType.Enabled = False
            List2.Items.Clear()
            TxtToDate.Text = ""
        End If
    End Sub

    Private Sub OptRen_Click()
        RenewOnly = -1
        DisplayItems(RenewOnly)
    End Sub

    ''' <summary>
    ''' Switching to type mode lists the member types, with ItemID as the index into AryRNTypeUID,
    ''' and enables CmdSetType.
    ''' </summary>
    Private Sub OptTypes_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles OptTypes.CheckedChanged
        If eventSender.Checked Then
            sMemberSetting = "T"
            LstMembers.Items.Clear()
            For I = 1 To TotMBNameSub
                LstMembers.Items.Add(New CLstItem(AryRNTypeName(I), I))
            Next
            CmdSetType.Enabled = True
            List2.Items.Clear()
            TxtToDate.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Derives a renewal frequency from the item's text in the chosen source. Lists 1 to 3 are read
    ''' through FindListText on the item's list ID, skipped when the ID is 0 or less; fields 4 to 6
    ''' are read directly. Without "RENEWAL" in the uppercased text the frequency is 0. With it,
    ''' "MONTHLY" gives 1, "ANNUAL" gives 12, and a number leading the text overrides both. sX is
    ''' returned uppercased.
    ''' </summary>
    Public Sub GetItemRenewalText(ByRef RenewalItemListNbr As Short, ByRef ItemSub As Short, ByRef sX As String, ByRef RenewalFrequency As Short)
        sX = "" : RenewalFrequency = 0
        If RenewalItemListNbr < 4 Then
            If RenewalItemListNbr = 1 Then XListID = AryItemList1ID(ItemSub)
            If RenewalItemListNbr = 2 Then XListID = AryItemList2ID(ItemSub)
            If RenewalItemListNbr = 3 Then XListID = AryItemList3ID(ItemSub)
            If XListID > 0 Then FindListText(XListID, RenewalItemListNbr, sX)
            sX = UCase(sX)
        Else
            If RenewalItemListNbr = 4 Then sX = UCase(AryItemField1(ItemSub))
            If RenewalItemListNbr = 5 Then sX = UCase(AryItemField2(ItemSub))
            If RenewalItemListNbr = 6 Then sX = UCase(AryItemField3(ItemSub))
        End If

        sX = UCase(sX)
        N = InStr(sX, "RENEWAL")
        If N > 0 Then
            If InStr(sX, "MONTHLY") > 0 Then RenewalFrequency = 1
            If InStr(sX, "ANNUAL") > 0 Then RenewalFrequency = 12
            ' Val reads the leading number of the text before "RENEWAL", and results of 0 or less
            ' keep the keyword value. For example, "6 MONTH RENEWAL" gives 6, while "ANNUAL
            ' RENEWAL" gives Val("ANNUAL ") = 0 and stays 12.
            If N > 1 Then
                sX1 = Strings.Left(sX, N - 1)
                K = CInt(Val(sX1))
                If K > 0 Then RenewalFrequency = K
            End If
        Else
            RenewalFrequency = 0
        End If
    End Sub
    ''' <summary>
    ''' Shows the date of the selected List2 item's row and remembers that row in ClickedRNSub, so
    ''' editing TxtToDate updates it; with no selection, the first item is used. The row is found by
    ''' the current sCardUID and the item UID, in the member or type arrays per mode. No match
    ''' leaves the date box empty and ClickedRNSub at 0.
    ''' </summary>
    Private Sub List2_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles List2.SelectedIndexChanged
        ClickedRNSub = 0
        If List2.Items.Count > 0 Then
            N = List2.SelectedIndex
            If N = -1 Then N = 0
            sItem = List2.Items.Item(N)
            ItemSub = sItem.ItemID
            If ItemSub > 0 Then sItemUID = AryItemStrUID(ItemSub)
            GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)
            XFreqID = RenewalFrequency
            RNSub = 0
            If sMemberSetting = "M" Then
                For J = 1 To TotRNSub
                    If AryRNCardUID(J) = sCardUID And AryRNItemUID(J) = sItemUID Then
                        RNSub = J
                        Exit For
                    End If
                Next
                sXDateID = ""
                If RNSub > 0 Then
                    sXDateID = AryRNDateID(RNSub)
                    ClickedRNSub = RNSub
                End If
            End If
            If sMemberSetting = "T" Then
                For J = 1 To TotRNTypeSub
                    If AryRNTypeCardUID(J) = sCardUID And AryRNTypeItemUID(J) = sItemUID Then
                        RNSub = J
                        Exit For
                    End If
                Next
                sXDateID = ""
                If RNSub > 0 Then
                    sXDateID = AryRNTypeDateID(RNSub)
                    ClickedRNSub = RNSub
                End If
            End If
            TxtToDate.Text = sXDateID
        End If
    End Sub


    ''' <summary>
    ''' When LastItemSub is positive, the typed date text is copied into sXDateID; the key itself
    ''' passes through unchanged.
    ''' </summary>
    Private Sub List2_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles List2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If LastItemSub > 0 Then sXDateID = TxtToDate.Text
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub


    ''' <summary>
    ''' Integer division by the library's flag values turns a left button into 1 and a right button
    ''' into 2, and a lone Shift modifier into 1. A left click, or any click with only Shift held,
    ''' leaves just the selected List2 entry checked.
    ''' </summary>
    Private Sub List2_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles List2.MouseUp
        Dim clickedButton As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Select Case clickedButton
            Case &H0
            Case &H1
                shift = 1
            Case &H2
            Case &H3
            Case &H4
            Case &H5
            Case &H6
            Case &H7
        End Select
        If shift = 1 Then
            FirstCheck = True
            LastCheck = List2.SelectedIndex
            For I = 0 To List2.Items.Count - 1
                If I <> LastCheck Then List2.SetItemChecked(I, False)
            Next
        End If
	End Sub

	''' <summary>
	''' Enter (13) or Tab (9) runs the date validation at once instead of waiting for the box to
	''' lose focus.
	''' </summary>
	Private Sub TxtToDate_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtToDate.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Cancel As Boolean
		If KeyAscii = 13 Or KeyAscii = 9 Then TxtToDate_Validating(CType(TxtToDate, Object), New System.ComponentModel.CancelEventArgs(Cancel))
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	''' <summary>
	''' An empty box gets today's date from DateString (month-day-year), rearranged to
	''' day/month/year when WinDateFormat is "DMY" and kept as month/day/year otherwise. The date is
	''' normalised with FixdateNZ in DMY mode and checked with CheckDate; a bad date is replaced by
	''' whatever the user types into the prompt. The result goes to TxtToDate and sXDateID and, when
	''' ClickedRNSub is set, to that row's date in the current mode's array.
	''' </summary>
	Public Sub TxtToDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtToDate.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		sX = TxtToDate.Text
		If sX = "" Then
			If WinDateFormat = "DMY" Then sX = Mid(DateString, 4, 2) & "/" & Strings.Left(DateString, 2) & "/" & Mid(DateString, 7, 4) _
			 Else sX = Mid(DateString, 1, 2) & "/" & Mid(DateString, 4, 2) & "/" & Mid(DateString, 7, 4)
		End If
		sX = sX
		AnyYearOkay = True
		BadDate = False
		If WinDateFormat = "DMY" Then FixdateNZ(sX, BadDate)
		If Not BadDate Then If Not CheckDate(sX) Then BadDate = True
		If BadDate Then
			sX = InputBox("Please enter a valid date", "Date error", "", -1, -1)
		Else : TxtToDate.Text = sX
		End If
		TxtToDate.Text = sX
		sXDateID = sX
		If ClickedRNSub > 0 Then
			If sMemberSetting = "M" Then AryRNDateID(ClickedRNSub) = sXDateID Else AryRNTypeDateID(ClickedRNSub) = sXDateID
		End If
		' Cancel is copied back unchanged, so this validation never keeps focus in the box.
		eventArgs.Cancel = Cancel
		Return
		
	End Sub
	''' <summary>
	''' Escape closes the form without the cancel confirmation; F1 opens help for the context ID set
	''' in Load.
	''' </summary>
	Private Sub RenewalSetup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Escape Then Me.Close()
		If e.KeyCode = Keys.F1 Then
			My.Forms.MainF.AssignHelpID()
			HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End If

	End Sub
End Class
