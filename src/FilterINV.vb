''' <summary>
''' Collects the filter choices for an invoicing run and stores them in variables declared outside
''' this form rather than returning them. On load it restores earlier choices from those same
''' variables and fills the member-type checklist, the item grid, up to three custom-list combos and
''' the group combo. The option handlers then enable, hide or force related controls as the user
''' switches selection mode, recipient and invoice method. The OK handler (Exit_Renamed) reads every
''' control, checks the combination and records per-item quantities in ReportINV.ItemInvoiceQty. It
''' sets ExitOkay True and closes only after every check passes, while Cancel closes with ExitOkay
''' False.
''' </summary>
Friend Class FilterINV
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Box number of the custom list that feeds CmbList1; it is set while the combo is filled on
	''' load and copied into ReqdListNo(1) when that list is used.
	''' </summary>
	Public Box1ListNbr As Short
	Public Box2ListNbr As Short
	Public Box3ListNbr As Short
	''' <summary>
	''' Holds True (-1) or 0 while load scans a combo for an entry with the same text, so each
	''' distinct text is added once.
	''' </summary>
	Dim AlreadyAdded As Short
    ''' <summary>
    ''' Sort keys built by LoadItemGrid, 1-based: characters 1 to 20 hold the item code or name, and
    ''' characters 21 to 25 hold the item subscript.
    ''' </summary>
    Dim SortArray() As String

#Region "API Calls"
    ''' <summary>
    ''' The ANSI entry point of the HTML Help control; both help paths call it with HH_HELP_CONTEXT
    ''' and HelpContextID to open a specific topic.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
#End Region

    Private Sub CmdAll_Click()
		' Items are zero-based here, unlike the 1-based program arrays.
		For iNbr = 0 To LstMembers.Items.Count - 1
			LstMembers.SetItemChecked(iNbr, True)
		Next 
		
	End Sub
	
	Private Sub CmdNone_Click()
		For iNbr = 0 To LstMembers.Items.Count - 1
			LstMembers.SetItemChecked(iNbr, False)
		Next 
		
	End Sub
	
	Private Sub CmbGroups_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbGroups.SelectedIndexChanged
		CurrentGroup = CmbGroups.Text
	End Sub
	
	Private Sub CmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHelp.Click
        If Len(HelpFileName) = 0 Then
            MsgBox("Unable to display Help Contents. There is no Help associated with this project.", MsgBoxStyle.Information, Me.Text)
        Else
            ' Errors from the native call are trapped so a missing or failing help control shows
            ' Err.Description instead of raising.
            On Error Resume Next
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
            If Err.Number Then
                MsgBox(Err.Description)
            End If
        End If
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Cancel path: the form closes with ExitOkay False, whatever filter variables were already
		' set.
		ExitOkay = False
		Me.Close()
		
	End Sub
	
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
    
        Dim Nbr As Short
        Dim ItemsInclusive As String

        ' ReDim without Preserve clears all four arrays each time OK is pressed; only indexes 1 to
        ' 3 are filled below, one per custom-list combo.
        ReDim ReqdListNo(3)
        ReDim ReqdListID(3)
        ReDim ReqdListSettingName(3)
        ReDim ReqdListName(3)

        ItemsInclusive = "X"

        'MODE
        If OptINV.Checked = True Then
            InvoiceType = "I"
        Else
            InvoiceType = "O"
        End If
                
        IncludePrimaryMembers = False
        IncludeAssociateMembers = False
		
        ' Recipient codes: M = members only, MA = members and associates, MAO = associates only
        ' (primary flag stays False), AA = associates with their own invoice. If no option is
        ' checked, InvoiceRecipient keeps its previous value.
        If OptMemOnly.Checked Then
            InvoiceRecipient = "M"
            IncludePrimaryMembers = False
            IncludeAssociateMembers = False
        ElseIf OptMemAss.Checked Then
            InvoiceRecipient = "MA"
            IncludePrimaryMembers = True
            IncludeAssociateMembers = True
        ElseIf OptAssOnly.Checked Then
            InvoiceRecipient = "MAO"
            IncludeAssociateMembers = True
        ElseIf OptAssAss.Checked Then
            InvoiceRecipient = "AA"
            IncludeAssociateMembers = True
        End If

        ' When more than one method option is checked, the last test wins; with none checked the
        ' sub leaves silently and ExitOkay is unchanged.
        InvoiceMethod = ""				'0=nothing
        If OptItem.Checked Then InvoiceMethod = "I"
        If OptStatus.Checked Then InvoiceMethod = "S"
        If OptMBList.Checked Then InvoiceMethod = "L"
        If InvoiceMethod = "" Then
            Exit Sub
        End If
        ' For MA and MAO with any method other than Status, the user must answer Yes to continue;
        ' No or Cancel abandons OK without closing.
        If InvoiceRecipient = "MA" Or InvoiceRecipient = "MAO" Then
            If Not OptStatus.Checked Then     'option already forces Qty = 1 for all Items
                sX = "If you wish each associate to be invoiced according to their Member Type, you should set the Invoice Method to 'Match Item to Member Type'" & vbNewLine & vbNewLine
                sX = sX & "     Please confirm - do you wish to proceed?"
                I = MsgBox(sX, MsgBoxStyle.YesNoCancel, "Match Item")
                If I <> MsgBoxResult.Yes Then Exit Sub
            End If
        End If

        ' Member-type selection is the default mode; each of the other three options clears it and
        ' sets its own flag.
        SelectMembers = True					'true - no option
        SelectGroups = False
        UseCustomLists = False
        UseIdentifiersOnly = False
        If OptSelectGroup.Checked = True Then
            SelectGroups = True
            SelectMembers = False
        End If
        If OptSelectLists.Checked = True Then
            UseCustomLists = True
            SelectMembers = False
        End If
        If OptSelectIdentifiers.Checked = True Then
            UseIdentifiersOnly = True
            SelectMembers = False
        End If

        NbrSelected = 0

        ' Each checked member type is marked in AryTBMemberTypeSelected by its list subscript
        ' (ItemID), not by its row position, and counted in NbrSelected.
        If SelectMembers = True Then
            For I = 0 To LstMembers.Items.Count - 1
                If LstMembers.GetItemChecked(I) = True Then
                    sItem = LstMembers.Items.Item(I)
                    N = sItem.ItemID
                    AryTBMemberTypeSelected(N) = True
                    NbrSelected = NbrSelected + 1
                End If
            Next
        End If

        ' Item mode invoices one member type at a time; LoadMembers clears both the ticks and the
        ' selection flags just set before leaving.
        If InvoiceMethod = "I" And NbrSelected > 1 Then
            sTxt = "Please select only ONE Member Type" & vbNewLine
            sTxt = sTxt & "   You can do more than one Member Type using 'Match Item to Member Type'"
            N = MsgBox(sTxt)
            Call LoadMembers()
            Exit Sub
        End If
        ItemsToInvoice = 0

        ' Grid rows are zero-based and in sorted order, so the real item subscript comes from the
        ' CLstItem in column 1, not from I.
        For I = 1 To TotItemSub
            Try
                ' A blank quantity cell makes CShort throw; the Catch sets N to 0 and moves to the
                ' next row, so blank rows are skipped without a message.
                N = CShort(DG.Rows.Item(I - 1).Cells(0).Value) 'row id starts w 0 cell id starts w 0
                If InvoiceMethod = "S" And N = 0 Then
                    ' In Status mode a typed 0 becomes 1 in both the grid and N; blank cells have
                    ' already gone to the Catch.
                    DG.Rows.Item(I - 1).Cells(0).Value = 1  'if Status, force Qty to 1
                    N = 1
                End If
                sItem = DG.Rows.Item(I - 1).Cells(1).Value
                ItemSub = sItem.ItemID
                sX = AryItemBSI(ItemSub)
                If N > 0 Then
                    ' "X" is a start marker: the first row with a positive quantity fixes the
                    ' inclusive flag, and every later positive row must match it. Example: item A
                    ' flagged Y, then item B flagged N, gives the mixture message and OK is
                    ' abandoned.
                    If ItemsInclusive = "X" Then                                  'start condition
                        ItemsInclusive = AryItemPriceInclusive(ItemSub)
                    Else
                        If AryItemPriceInclusive(ItemSub) <> ItemsInclusive Then  'match condition
                            sTxt = "There is a mixture of Inclusive and Exclusive Item Prices" & vbNewLine
                            sTxt = sTxt & "   Please ensure all Item prices are either Inclusive or Exclusive"
                            N = MsgBox(sTxt, MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If
                    End If
                End If
                Okay = False
                ' An item is accepted when its AryItemBSI code contains "S", or contains "I" with
                ' stock on hand above 0 and N not above that stock. Example: N = 5 with 3 on hand
                ' fails and OK is abandoned.
                If sX.Contains("S") Then Okay = True
                If sX.Contains("I") And AryItemQtyOH(ItemSub) > 0 And N <= AryItemQtyOH(ItemSub) Then Okay = True
                If Okay = True Then
                    AryTBItemSelected(ItemSub) = True
                    ReportINV.ItemInvoiceQty(ItemSub) = N
                    ItemsToInvoice = ItemsToInvoice + 1
                Else
                    sTxt = "Unable to process " & AryItemName(ItemSub) & vbNewLine
                    sTxt = sTxt & CStr(N) & " is greater then quantity on hand " & CStr(AryItemQtyOH(ItemSub))
                    N = MsgBox(sTxt, MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            Catch ex As Exception
                N = 0
			End Try
		Next 
		
        ' InvoiceInclusive is "Y" only when the rows set the flag to "Y"; it is "N" otherwise,
        ' including when the marker is still "X" because no row had a positive quantity.
        If ItemsInclusive = "Y" Then
            InvoiceInclusive = "Y"
        Else
            InvoiceInclusive = "N"
        End If
		
        ReqdCategoryNo = 0
        ReqdCategoryID = 0
        ReqdCategoryName = ""

        ' NbrSelected counts custom-list choices here; the member loop above is skipped in this
        ' mode, so it starts at 0.
        If UseCustomLists = True Then
            If Chk1.Checked = True Then
                Nbr = CmbList1.SelectedIndex
                ' A negative index means nothing is selected in the combo, and that list is
                ' ignored. Index 0 is " All entries", whose ItemID is 0.
                If Nbr < 0 Then
                    Nbr = 0
                Else
                    sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
                    ReqdListNo(1) = Box1ListNbr
                    ReqdListID(1) = sItem.ItemID
                    ReqdListSettingName(1) = sItem.Text
                    ReqdListName(1) = CustomerCustomList1Name
                    NbrSelected = NbrSelected + 1
                End If
            End If
            If Chk2.Checked = True Then
                Nbr = CmbList2.SelectedIndex
                If Nbr < 0 Then
                    Nbr = 0
                Else
                    sItem = CmbList2.Items.Item(CmbList2.SelectedIndex)
                    ReqdListNo(2) = Box2ListNbr
                    ReqdListID(2) = sItem.ItemID
                    ReqdListSettingName(2) = sItem.Text
                    ReqdListName(2) = CustomerCustomList2Name
                    NbrSelected = NbrSelected + 1
                End If
            End If
            If Chk3.Checked = True Then
                Nbr = CmbList3.SelectedIndex
                If Nbr < 0 Then
                    Nbr = 0
                Else
                    sItem = CmbList3.Items.Item(CmbList3.SelectedIndex)
                    ReqdListNo(3) = Box3ListNbr
                    ReqdListID(3) = sItem.ItemID
                    ReqdListSettingName(3) = sItem.Text
                    ReqdListName(3) = CustomerCustomList3Name
                    NbrSelected = NbrSelected + 1
                End If
            End If
        End If
		
        ' Identifiers are compared in upper case. When text is entered, either One or All must be
        ' ticked; both can be clear because each tick box only clears the other when it is ticked.
        sSelectedIdents = UCase(TxtIdents.Text)
        If sSelectedIdents <> "" Then
            If ChkOne.Checked = False And ChkAll.Checked = False Then
                iMsgR = MsgBox("Please select One or All Identifiers", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            MustHaveAll = False
            If ChkAll.Checked = True Then MustHaveAll = True
        Else
            If UseIdentifiersOnly = True Then
                iMsgR = MsgBox("Please enter some Identifiers", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If

        If ChkInvoiced.Checked = True Then
            CheckRecentlyInvoiced = True
        Else
            CheckRecentlyInvoiced = False
        End If

        ' Member mode with no member type ticked is allowed only for recipient AA.
        If SelectMembers = True And NbrSelected = 0 And InvoiceRecipient <> "AA" Then
            iMsgR = MsgBox("Please select a Member Type or Cancel", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If UseCustomLists = True And NbrSelected = 0 Then
            iMsgR = MsgBox("Please select a Custom List setting or Cancel", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If SelectGroups = True And InvoiceMethod = "S" Then
            iMsgR = MsgBox("When selecting a Group please choose 'Invoice selected Items'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If UseIdentifiersOnly = True And sSelectedIdents = "" Then
            iMsgR = MsgBox("Please enter some Identifiers", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If InvoiceMethod = "I" And ItemsToInvoice = 0 Then
            iMsgR = MsgBox("Please select an Item or Cancel", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' For this one serial value only, OK asks the user to confirm when ReqdCategoryNo is not
        ' 3; answering No abandons OK.
        If CompanySerialNumber = "649171009432" Then    'remind this company to set the Renewal Month
            If ReqdCategoryNo <> 3 Then
                sX = "You have not selected a Renewal Month" & vbNewLine
                sX = sX & "   Do you wish to continue?"
                N = MsgBox(sX, MsgBoxStyle.YesNo)
                If N = vbNo Then Exit Sub
            End If
        End If
        
        ' Reached only when every check above has passed.
        ExitOkay = True
		Me.Close()
		
	End Sub
	
	Private Sub FilterINV_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
				
        ' ReDim without Preserve zeroes the per-item quantities, sized by item subscript, before
        ' this run's choices are made.
        ReDim ReportINV.ItemInvoiceQty(TotItemSub)

        ' Controls are set to defaults first and then overridden by the values saved from the
        ' previous run in InvoiceType and InvoiceRecipient.
        OptINV.Checked = True
        If InvoiceType = "O" Then OptORD.Checked = True
		
		OptMemOnly.Checked = True
		Call MemOnlyClicked()
		If InvoiceRecipient = "MA" Then OptMemAss.Checked = True
		If InvoiceRecipient = "MAO" Then OptAssOnly.Checked = True
		If InvoiceRecipient = "AA" Then OptAssAss.Checked = True
		OptItem.Checked = True

		Call LoadMembers()
		
        ' C lists items by code and N lists them by name; code is the default.
        If ItemListFlag = "" Then ItemListFlag = "C"
        Call LoadItemGrid()
        If ItemListFlag = "C" Then
            OptCode.Checked = True
        Else
            OptName.Checked = True
        End If

        If CheckRecentlyInvoiced Then
            ChkInvoiced.Checked = True
        Else
            ChkInvoiced.Checked = False
        End If

        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        CmbList1.Items.Clear()
		CmbList2.Items.Clear()
		CmbList3.Items.Clear()
        ' Each custom-list entry whose type matches CardType goes to the combo whose box number it
        ' carries; entries for other types are skipped.
        For ListSub = 1 To TotListSub

            If CustomListType(ListSub) = CardType Then  'only use list with same member type
                If CustomListNbr(ListSub) = DefinedCustBox1Nbr Then
                    ' The first entry for a box adds " All entries" with ID 0 at index 0 and takes
                    ' that list's heading and box number.
                    If NbrLst1 = 0 Then
                        sList1Hdg = CustomListName(ListSub)
                        CmbList1.Items.Add(New CLstItem(" All entries", 0))
                        Box1ListNbr = DefinedCustBox1Nbr
                    End If
                    AlreadyAdded = 0
                    ' Index 0 holds " All entries", so the entries added so far sit at indexes 1
                    ' to NbrLst1 and are compared by their text.
                    For I = 1 To NbrLst1
                        If CmbList1.Items.Item(I).ToString = CustomListText(ListSub) Then
                            AlreadyAdded = True
                            Exit For
                        End If
                    Next
                    If Not AlreadyAdded Then
                        CmbList1.Items.Add(New CLstItem(CustomListText(ListSub), ListSub))
                        NbrLst1 = NbrLst1 + 1
                    End If
                ElseIf CustomListNbr(ListSub) = DefinedCustBox2Nbr Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(ListSub)
                        CmbList2.Items.Add(New CLstItem(" All entries", 0))
                        Box2ListNbr = DefinedCustBox2Nbr
                    End If
                    AlreadyAdded = 0
                    For I = 1 To NbrLst2
                        If CmbList2.Items.Item(I).ToString = CustomListText(ListSub) Then
                            AlreadyAdded = True
                            Exit For
                        End If
                    Next
                    If Not AlreadyAdded Then
                        CmbList2.Items.Add(New CLstItem(CustomListText(ListSub), ListSub))
                        NbrLst2 = NbrLst2 + 1
                    End If
                ElseIf CustomListNbr(ListSub) = DefinedCustBox3Nbr Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(ListSub)
                        CmbList3.Items.Add(New CLstItem(" All entries", 0))
                        Box3ListNbr = DefinedCustBox3Nbr
                    End If
                    AlreadyAdded = 0
                    For I = 1 To NbrLst3
                        If CmbList3.Items.Item(I).ToString = CustomListText(ListSub) Then
                            AlreadyAdded = True
                            Exit For
                        End If
                    Next
                    If Not AlreadyAdded Then
                        CmbList3.Items.Add(New CLstItem(CustomListText(ListSub), ListSub))
                        NbrLst3 = NbrLst3 + 1
                    End If
                End If
            End If
        Next

        ' NbrLst counts only the distinct entries, so a combo gets its default text only when at
        ' least one real entry was found.
        If NbrLst1 > 0 Then CmbList1.Text = CmbList1.Items.Item(0).ToString
        If NbrLst2 > 0 Then CmbList2.Text = CmbList2.Items.Item(0).ToString
        If NbrLst3 > 0 Then CmbList3.Text = CmbList3.Items.Item(0).ToString

        ' A fallback heading is used when no list entry supplied a name.
        If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
		If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
		If sList3Hdg = "" Then sList3Hdg = "Custom List 3"

		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg
		
		' Each combo and its tick box stay disabled unless it received at least one entry.
		CmbList1.Enabled = False
		Chk1.Enabled = False
		CmbList2.Enabled = False
		Chk2.Enabled = False
		CmbList3.Enabled = False
		Chk3.Enabled = False
		
		Try 
			If NbrLst1 > 0 Then
				CmbList1.Enabled = True
				Chk1.Enabled = True
			End If
		Catch ex As Exception
		End Try
		
		Try 
			If NbrLst2 > 0 Then
				CmbList2.Enabled = True
				Chk2.Enabled = True
			End If
		Catch ex As Exception
		End Try
		
		Try 
			If NbrLst3 > 0 Then
				CmbList3.Enabled = True
				Chk3.Enabled = True
			End If
		Catch ex As Exception
		End Try
		
        ' ReadGroups returns the count in TotGroups and the names in EventName, which is 1-based;
        ' each combo item keeps its group number as ID.
        Call ReadGroups(TotGroups, MaxGroups)
        If TotGroups > 0 Then
            CmbGroups.Items.Clear()     'force create a new combo list
            For I = 1 To TotGroups      'Groups from table are not sorted
                CmbGroups.Items.Add(New CLstItem(EventName(I), I))
            Next
            CurrentGroup = EventName(1) 'default to first group
            CmbGroups.Text = CurrentGroup
        Else
            ' With no groups, the group combo and the group selection option are both disabled.
            CmbGroups.Text = "No Groups exist"
            CmbGroups.Enabled = False
            OptSelectGroup.Enabled = False
        End If

        ' Member selection is checked first so its handler runs, and the saved mode flags then
        ' override it.
        OptSelectMem.Checked = True 'Members is default option
        Call SwitchOffLists()
        If SelectGroups = True Then OptSelectGroup.Checked = True
        If UseCustomLists = True Then OptSelectLists.Checked = True
        If UseIdentifiersOnly = True Then OptSelectIdentifiers.Checked = True

        ChkOne.Checked = True
        ' Topic number passed to HtmlHelp by the Help button.
        HelpContextID = 2000
		
	End Sub
	
	Private Sub LoadMembers()
		
		LstMembers.Items.Clear()
		
        ' Only entries of the current CardType stored in the member-type box (MemberBoxNbr) are
        ' listed; each item carries its list subscript as ItemID.
        For I = 1 To TotListSub
            'eliminate any lists that are not Member Types
            If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr Then
                LstMembers.Items.Add(New CLstItem(CustomListText(I), I))
            End If
		Next 
		
        For I = 0 To LstMembers.Items.Count - 1
            LstMembers.SetItemChecked(I, False)
            AryTBMemberTypeSelected(I) = False
        Next
        ' Resets the selection flag for each listed type by its subscript, which is the index that
        ' Exit_Renamed sets.
        For I = 0 To LstMembers.Items.Count - 1
            sItem = LstMembers.Items.Item(I)
            AryTBMemberTypeSelected(sItem.ItemID) = False
        Next
		
	End Sub
	
	Private Sub LoadItemGrid()
        ReDim SortArray(TotItemSub)

        ' Each key is 25 spaces with up to 20 characters of code or name written over the front
        ' and the subscript written from position 21. Example: item 7 with code ABC gives ABC, 17
        ' spaces, then 7 and 4 spaces.
        For ItemSub = 1 To TotItemSub
            SortArray(ItemSub) = Space(25)
            If ItemListFlag = "C" Then
                sX = Mid(AryItemCode(ItemSub), 1, 20)
            Else
                sX = Mid(AryItemName(ItemSub), 1, 20)
            End If
            Mid(SortArray(ItemSub), 1, 20) = sX
            Mid(SortArray(ItemSub), 21, 5) = ItemSub
        Next

        ' Sorts entries 1 to TotItemSub in ascending order, so ties in the first 20 characters are
        ' ordered by the subscript text.
        Call QSort(SortArray, 1, TotItemSub, "A")

        DG.AllowUserToResizeRows = False
        DG.Rows.Clear()

        For I = 1 To TotItemSub
            ' Val reads the subscript back from characters 21 to 25, so the key still maps to its
            ' item after sorting.
            ItemSub = Val(Mid(SortArray(I), 21, 5))
            If ItemListFlag = "C" Then
                sX = AryItemCode(ItemSub)
            Else : sX = AryItemName(ItemSub)
            End If
            ' Column 0 starts empty for the quantity, and column 1 keeps the display text with the
            ' item subscript that Exit_Renamed reads.
            DG.Rows.Add(New Object() {"", New CLstItem(sX, ItemSub)})
        Next

    End Sub
	
    ''' <summary>
    ''' This handler also runs when the option is unchecked, and it reloads the grid, which clears
    ''' any quantities typed so far.
    ''' </summary>
    Private Sub OptCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptCode.CheckedChanged
        ItemListFlag = "C"
        Call LoadItemGrid()
    End Sub

    Private Sub OptName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptName.CheckedChanged
        ItemListFlag = "N"
        Call LoadItemGrid()
    End Sub

    Private Sub OptAssAss_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAssAss.CheckedChanged
        ' In member mode, own-invoice associates force the Status method and hide the item grid;
        ' in group mode only the note changes.
        If eventSender.Checked Then
            If OptSelectMem.Checked Then
                If OptAssAss.Checked Then
                    OptStatus.Enabled = True      'Selected non-Individuals get their own Invoice
                    OptStatus.Checked = True
                    LblAssoc.Text = "(Associates have their own invoice)"
                    Me.Frame7.Enabled = False
                    DG.Visible = False
                Else
                    OptItem.Enabled = True
                    OptItem.Checked = True
                    Me.Frame7.Enabled = True
                    DG.Visible = True
                End If
            ElseIf OptSelectGroup.Checked Then
                LblAssoc.Text = "(All Members of the Group are invoiced)"
            End If
        End If
    End Sub

    Private Sub OptAssOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAssOnly.CheckedChanged
        If eventSender.Checked Then
            If OptSelectMem.Checked Then
                ' Associates-only in member mode works the same way: the Status method is forced
                ' and the item grid is hidden.
                If OptAssOnly.Checked Then
                    LblAssoc.Text = "(Associates are charged on Member's invoice)"
                    OptStatus.Enabled = True
                    OptStatus.Checked = True
                    Me.Frame7.Enabled = False
                    DG.Visible = False
                Else
                    OptItem.Enabled = True
                    OptItem.Checked = True
                    Me.Frame7.Enabled = True
                    DG.Visible = True
                End If
            ElseIf OptSelectGroup.Checked Then
                LblAssoc.Text = "(All Members of the Group are invoiced)"
            End If
        End If
	End Sub
	
	Private Sub OptItem_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptItem.CheckedChanged
        If eventSender.Checked Then
            ' Item mode switches the recipient back to members only and shows the quantity grid.
            OptMemOnly.Checked = True
            Me.Frame7.Enabled = True
            DG.Enabled = True
            DG.Show()
            LblNote.Text = "All selected Members will be invoiced the same selected Items. Please enter the quantity of all relevant Items."
        End If
	End Sub
	
    Private Sub OptMBList_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMBList.CheckedChanged
        ' Member-list mode invoices from each member's own list, so the quantity grid is disabled
        ' and hidden.
        If eventSender.Checked Then
            Me.Frame7.Enabled = False
            DG.Enabled = False
            DG.Hide()
            LblNote.Text = "All selected Members will be invoiced the Items on their List"
        End If
    End Sub
	
	Private Sub OptMemAss_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMemAss.CheckedChanged
		If eventSender.Checked Then
			If OptSelectMem.Checked Then
                ' Members with associates forces the Status method and hides the item grid.
                If OptMemAss.Checked Then
                    If OptSelectGroup.Checked Then              'should never happen because box disabled
                        LblAssoc.Text = "(Associates have their own invoice)"
                    Else
                        LblAssoc.Text = "(Members and Associates on Member's invoice)"
                    End If
                    OptStatus.Enabled = True      'Selected non-Individuals get their own Invoice
                    OptStatus.Checked = True
                    Me.Frame7.Enabled = False
                    DG.Visible = False
                Else
                    OptItem.Enabled = True
                    OptItem.Checked = True
                    Me.Frame7.Enabled = True
                    DG.Visible = True
                End If
            End If
        ElseIf OptSelectGroup.Checked Then
            LblAssoc.Text = "(All Members of the selected Group are invoiced)"
        End If
	End Sub
	
	Private Sub OptMemOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMemOnly.CheckedChanged
		If eventSender.Checked Then
			If OptSelectMem.Checked Then
                ' Members only restores Item mode and re-enables the Item and member-list methods.
                If OptMemOnly.Checked Then
                    OptItem.Checked = True
                    OptItem.Enabled = True
                    OptMBList.Enabled = True
                Else
                    'do nothing
                End If
                Call MemOnlyClicked()
            ElseIf OptSelectGroup.Checked Then
                LblAssoc.Text = "(All Members of the selected Group are invoiced)"
            End If
        End If
	End Sub
	
	Private Sub MemOnlyClicked()
        LblAssoc.Text = "(All Members of the selected Type are invoiced)"
    End Sub
	
	Private Sub OptSelectGroup_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSelectGroup.CheckedChanged
		' Group mode allows only members only or members with associates, always uses the group
		' combo, and turns off member-type, identifier and custom-list selection. The label text
		' is the same in every branch.
		If eventSender.Checked Then
            OptMemOnly.Checked = True
            OptMemAss.Enabled = True
            OptAssOnly.Enabled = False
            OptAssAss.Enabled = False
            CmbGroups.Enabled = True
            LstMembers.Enabled = False
            OptItem.Enabled = True
            OptItem.Checked = True
            OptStatus.Enabled = True
            OptMBList.Enabled = False
            OptSelectIdentifiers.Checked = False
            GroupBoxIdents.Enabled = False  'no need to select by identifiers
            FrameTicks.Enabled = False
            CmbList1.Enabled = False
            CmbList2.Enabled = False
            CmbList3.Enabled = False

            If OptMemOnly.Checked Then
                LblAssoc.Text = "(All Members of the selected Group are invoiced)"
            ElseIf OptMemAss.Checked Then
                LblAssoc.Text = "(All Members of the selected Group are invoiced)"
            ElseIf OptAssOnly.Checked Then
                LblAssoc.Text = "(All Members of the selected Group are invoiced)"
            End If
        Else
            ' Leaving group mode re-enables the identifier box.
            GroupBoxIdents.Enabled = True
        End If
    End Sub
	
	Private Sub OptSelectMem_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSelectMem.CheckedChanged
		' Member-type mode re-enables every recipient and method option and turns the custom lists
		' off; the label reflects the current recipient.
		If eventSender.Checked Then
			OptMemAss.Enabled = True
			OptAssOnly.Enabled = True
			OptAssAss.Enabled = True
			LstMembers.Enabled = True
            CmbGroups.Enabled = False
			OptItem.Enabled = True
			OptStatus.Enabled = True
            OptMBList.Enabled = True
            OptSelectIdentifiers.Checked = False
			Call SwitchOffLists()
            If OptMemOnly.Checked Then
                Call MemOnlyClicked()
            ElseIf OptMemAss.Checked Then
                LblAssoc.Text = "(Associates are included on Member's invoice)"
            ElseIf OptAssOnly.Checked Then
                LblAssoc.Text = "(Associates get their own invoice)"
            End If

        End If
	End Sub
	
	Private Sub OptStatus_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptStatus.CheckedChanged
		If eventSender.Checked Then
            Me.Frame7.Enabled = True
            DG.Enabled = True
            DG.Show()
            LblNote.Text = "All Members will be invoiced the Items matching their Member Type. The Quantity of each Item will be 1."
        End If
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		' Allows only backspace (8), dash (45), period (46) and digits 48 to 57; any other key
		' becomes Chr(0) and is marked handled, so it is dropped.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Select Case KeyAscii
            Case 8, 45, 46
                'Let ASCII 8 (backspace), period and dash pass
            Case 48 To 57
                'Let ASCII 0 to 9 (numbers) pass
            Case Else
                KeyAscii = 0
        End Select
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		' Integer division by &H10000 moves the modifier bits of KeyData (Shift, Control, Alt)
		' down to the low bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
	End Sub
	
	''' <summary>
	''' Runs on every change of OptSelectLists; only the clearing of identifier mode depends on the
	''' option being checked.
	''' </summary>
	Private Sub OptFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptSelectLists.CheckedChanged
        LstMembers.Enabled = False
        FrameTicks.Enabled = True
        CmbList1.Enabled = True
        CmbList2.Enabled = True
        CmbList3.Enabled = True
        If OptSelectLists.Checked Then OptSelectIdentifiers.Checked = False
        LblAssoc.Text = "(All Members with the Custom List settings will be invoiced)"
	End Sub
	
	Private Sub OptSelectIdentifiers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptSelectIdentifiers.CheckedChanged
        ' Identifier mode clears the other selection options and disables the member list, the
        ' group combo and the custom lists.
        If OptSelectIdentifiers.Checked Then
            OptSelectMem.Checked = False
            LstMembers.Enabled = False
            CmbGroups.Enabled = False
            OptSelectLists.Checked = False
            SwitchOffLists()
            LblAssoc.Text = "(Members will be selected by Identifier Only)"
        Else

        End If
    End Sub

    Private Sub ChkOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOne.CheckedChanged
        ' One and All exclude each other, but unticking one does not tick the other.
        If ChkOne.Checked Then ChkAll.Checked = False
    End Sub

	Private Sub ChkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAll.CheckedChanged
        If ChkAll.Checked Then ChkOne.Checked = False
	End Sub
	
	Private Sub SwitchOffLists()
        ' Disables the tick-box frame and all three custom-list combos together.
        FrameTicks.Enabled = False
        CmbList1.Enabled = False
		CmbList2.Enabled = False
		CmbList3.Enabled = False
	End Sub

    Private Sub FilterINV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without changing ExitOkay; F1 sets the help ID through
        ' MainF.AssignHelpID, then opens the topic with the same call as the Help button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If

    End Sub

End Class
