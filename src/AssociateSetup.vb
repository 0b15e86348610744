' Lets the user pick a primary member and move other members into or out of that member's
' associate list. Everything lives in the shared arrays MemPrimaryUID, which holds one card UID
' per row, and MemAssocUID, which holds each row's associate UIDs packed from slot 1 with an empty
' string ending the used part. Load reads the customers and the associate file; LoadMembers,
' LoadList1 and LoadList2 then rebuild the member combo, the candidate list and the associate list
' from those arrays. The arrow buttons edit MemAssocUID through AllocateMembers and redraw both
' lists, while CmdFillList can narrow List1 by a custom-list category. Of the closing handlers
' here, only the OK button calls WriteAssocFile.
Imports WelnoVia.DataTransfer
Partial Friend Class AssociateSetup
	Inherits System.Windows.Forms.Form
	Dim ExitFlag As Short
	''' <summary>
	''' Set to True (-1) by any move; Command1 asks for confirmation before closing while this is
	''' nonzero.
	''' </summary>
	Dim ItemsChanged As Short
	''' <summary>
	''' UID of the selected primary; AllocateMembers looks up the row to edit by this value rather
	''' than by CurrentPrimarySub.
	''' </summary>
	Dim CurrentPrimaryUID As String
	''' <summary>
	''' Card subscript of the selected primary; 0 means none is chosen, which AllocateMembers
	''' refuses.
	''' </summary>
	Dim CurrentPrimarySub As Integer
	Dim TotalList1Sub As Short
	Dim TotalList2Sub As Short

    Dim lstItem As New CLstItem

    Private Sub AssociateSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' ExitOkay stays False unless the OK button closes the form, so callers can tell OK apart
        ' from Cancel or Escape.
        ExitOkay = False
        If Not CustomersHaveBeenRead Then
            CommonRoutines.ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        End If
        If EscapeKeyPressed Then
            Exit Sub
        End If
        ' ReDim without Preserve clears both arrays, so the associate file must be read after it;
        ' the loops here use rows 1 to TotCardSub and slots from 1, leaving index 0 unused.
        ReDim MemPrimaryUID(TotCardSub)
        ReDim MemAssocUID(TotCardSub, MaxAssocSub)
        CommonRoutines.ReadAssocFile()
        ' LoadMembers must run before the lists because it fills MemPrimaryUID and resets
        ' CurrentPrimarySub to 0, so both lists are first built with no primary selected.
        LoadMembers()
        LoadList1()
        LoadList2()
        SetupLists()
        ' Reset after the initial fill so that building the lists does not count as an edit.
        ItemsChanged = 0
        HelpContextID = 2800
    End Sub
    Private Sub LoadMembers()
        CmbMember.Items.Clear()
        For I = 1 To TotCardSub
            CmbMember.Items.Add(New CLstItem(CrdName(I), I))
            MemPrimaryUID(I) = CrdCardStrUID(I)
        Next I
        ' Clearing the text leaves no primary chosen until the user picks one.
        CmbMember.Text = ""
        sItem = CmbMember.Items(0)
        CardSub = sItem.ItemID
        TxtCustID.Text = ""
        CurrentPrimaryUID = ""
        CurrentPrimarySub = 0
    End Sub

    Private Sub CmbMember_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbMember.SelectedIndexChanged
        ' The chosen item's ItemID becomes the current primary; both lists are rebuilt around it
        ' and the done label is cleared.
        N = CmbMember.SelectedIndex
        sItem = CmbMember.Items.Item(N)
        CurrentPrimarySub = sItem.ItemID
        ' A subscript below 1 is treated as a missing member: the arrays are written out and the
        ' form is closed.
        If CurrentPrimarySub < 1 Then
            I = MsgBox("Primary Member ID not found", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Primary Member not Found")
            CommonRoutines.WriteAssocFile(MemPrimaryUID, MemAssocUID)
            ExitFlag = -1
            Me.Close()
        End If
        sX = CrdName(CurrentPrimarySub)
        TxtCustID.Text = CrdIdent(CurrentPrimarySub)
        CurrentPrimaryUID = CrdCardStrUID(CurrentPrimarySub)
        LoadList1()
        LoadList2()
        LblDone.Text = ""
    End Sub

	Private Sub CmdFillList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub

	Private Sub CmdLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeft.Click
		Direction = "L"
		AllocateMembers(Direction)
	End Sub
	
	Private Sub CmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRight.Click
		Direction = "R"
		AllocateMembers(Direction)
	End Sub
	Private Sub AllocateMembers(ByRef Direction As String)
		Dim CrdSub, X, Counter As Short
		Dim Lst1Count As Short
        ReDim DataItems(MaxAssocSub)
		If CurrentPrimarySub = 0 Then
			N = MsgBox("Please select a Primary Member", MsgBoxStyle.OKCancel)
			Exit Sub
		End If

        X = List1.TopIndex
		Lst1Count = 0
		' Ticks in both lists are counted whatever the direction, so ticking only in the other
		' list passes this check but moves nothing.
		For I = 0 To List1.Items.Count-1
			If List1.GetItemChecked(I) = True Then
				Lst1Count = Lst1Count + 1
			End If
		Next I
		
		N = 0
		For I = 0 To List2.Items.Count-1
			If List2.GetItemChecked(I) = True Then
				N = N + 1
			End If
		Next I
		If Lst1Count = 0 And N = 0 Then
			N = MsgBox("Please select one or more Members", MsgBoxStyle.OKOnly, "No Members selected")
			Exit Sub
		End If
		
		' The row to edit is found by UID in MemPrimaryUID, which LoadMembers filled in card
		' order.
		CardSub = BinarySearch(MemPrimaryUID, CurrentPrimaryUID, TotCardSub)
		If CardSub < 1 Then Exit Sub '**** For some reason (yet to be established) if the user enters the ID, then selects
		'           the member from the comobo, it crashes. The above statement plugs the gap!
		If Direction = "R" Then
            For CrdSub = 0 To List1.Items.Count - 1
                If List1.GetItemChecked(CrdSub) = True Then
                    sItem = List1.Items.Item(CrdSub)
                    N = sItem.ItemID
                    sCardUID = CrdCardStrUID(N)
                    Okay = True
                    J = 0
                    For I = 1 To TotAssocSub
                        If MemAssocUID(CardSub, I) = sCardUID Then
                            J = I
                            Exit For
                        End If
                    Next I
                    If J = 0 Then
                        K = 0
                        For I = 1 To TotAssocSub
                            If MemAssocUID(CardSub, I) = "" Then
                                K = I
                                Exit For
                            End If
                        Next I
                        If K > 0 Then
                            MemAssocUID(CardSub, K) = sCardUID
                        End If
                    End If
                End If
            Next CrdSub
        End If
		' Left removes each ticked List2 card by blanking its slot and moving every later slot
		' down one, so the row stays packed. Example: slots A, B, C, "" with B removed; slot 2 is
		' blanked, J=3 copies C into slot 2 and clears slot 3, J=4 copies the empty slot 4,
		' leaving A, C.
		If Direction = "L" Then
            For CrdSub = 0 To List2.Items.Count - 1
                If List2.GetItemChecked(CrdSub) = True Then
                    sItem = List2.Items.Item(CrdSub)
                    N = sItem.ItemID
                    sCardUID = CrdCardStrUID(N)
                    Okay = True
                    For I = 1 To TotAssocSub
                        If MemAssocUID(CardSub, I) = sCardUID Then
                            MemAssocUID(CardSub, I) = ""
                            Exit For
                        End If
                    Next I
                    Counter = I + 1
                    For J = Counter To TotAssocSub
                        MemAssocUID(CardSub, J - 1) = MemAssocUID(CardSub, J)
                        MemAssocUID(CardSub, J) = ""
                    Next J
                End If
            Next CrdSub
        End If
        ' Both lists are rebuilt from the arrays, then every tick is cleared so the next move
        ' starts from nothing.
        LoadList1()
        LoadList2()
		For Counter = 0 To List1.Items.Count - 1
			List1.SetItemChecked(Counter, False)
		Next Counter
		
		For Counter = 0 To List2.Items.Count - 1
			List2.SetItemChecked(Counter, False)
		Next Counter
		
		ItemsChanged = True
	End Sub
	
	''' <summary>
	''' Cancel closes without calling WriteAssocFile, so moves stay only in the in-memory arrays; if
	''' any were made, the user must confirm first.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If ItemsChanged Then
			sTxt = "Some Associate entries have changed" & vbCrLf & vbCrLf
            sTxt = sTxt & "If you Cancel you will lose these entries" & vbCrLf & vbCrLf
			sTxt = sTxt & "Do you wish to Cancel ?"
			I = MsgBox(sTxt, MsgBoxStyle.YesNo, "Cancelling")
			If I = MsgBoxResult.No Then Exit Sub
		End If
		Me.Close()
	End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ' OK writes both arrays to the associate file before closing.
        CommonRoutines.WriteAssocFile(MemPrimaryUID, MemAssocUID)
        ExitFlag = True
        ExitOkay = True	'   Set a flag to indicate user requested exit via the OK button.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the three category combos from the CardType custom-list entries, grouped by
    ''' CustomListNbr 1 to 3. The first entry of each group also adds an " All entries" item with ID
    ''' 0 and supplies the group's heading; every other item's ID is the custom-list subscript.
    ''' </summary>
    Private Sub SetupLists()
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()
        For I = 1 To TotListSub
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    If NbrLst1 = 0 Then
                        sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    CmbList1.Items.Add(New CLstItem(CustomListText(I), I))
                    NbrLst1 = NbrLst1 + 1
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    CmbList2.Items.Add(New CLstItem(CustomListText(I), I))
                    NbrLst2 = NbrLst2 + 1
                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
                    NbrLst3 = NbrLst3 + 1
                End If
            End If
        Next I

        ' A combo that received entries starts out showing " All entries".
        If NbrLst1 > 0 Then CmbList1.Text = CmbList1.Items(0).ToString
        If NbrLst2 > 0 Then CmbList2.Text = CmbList2.Items(0).ToString
        If NbrLst3 > 0 Then CmbList3.Text = CmbList3.Items(0).ToString
        
		' A group with no entries falls back to the general heading name.
		If sList1Hdg = "" Then sList1Hdg = CustomList1Name
		If sList2Hdg = "" Then sList2Hdg = CustomList2Name
		If sList3Hdg = "" Then sList3Hdg = CustomList3Name
		
		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg
	End Sub
	
    ''' <summary>
    ''' Builds the candidate list from every card whose UID differs from the primary's and that is
    ''' not already in the primary's row. A name is tagged " (Associate)" if any row lists it, or "
    ''' (Primary)" if its own row holds any associate. The Primary check runs last, so a card that
    ''' is both shows " (Primary)".
    ''' </summary>
    Public Sub LoadList1()
        List1.Items.Clear()
        TotalList1Sub = 0
        For CardSub = 1 To TotCardSub
            sX = CrdName(CardSub)
            If CrdCardStrUID(CardSub) <> CrdCardStrUID(CurrentPrimarySub) Then
                sCardUID = CrdCardStrUID(CardSub)
                K = 0
                sX1 = ""
                For J = 1 To TotAssocSub
                    If MemAssocUID(CardSub, J) <> "" Then
                        sX1 = " (Primary)"
                    End If
                Next J
                For K = 1 To TotCardSub
                    For J = 1 To TotAssocSub
                        If MemAssocUID(K, J) = "" Then Exit For
                        If MemAssocUID(K, J) = CrdCardStrUID(CardSub) Then
                            sX1 = " (Associate)"
                        End If
                    Next J
                Next K
                For J = 1 To TotAssocSub
                    If MemAssocUID(CardSub, J) <> "" Then
                        sX1 = " (Primary)"
                    End If
                Next J

                ' K ends as the slot holding this card in the primary's row, or 0 if it is absent;
                ' only absent cards are listed.
                K = 0
                For J = 1 To TotAssocSub
                    If MemAssocUID(CurrentPrimarySub, J) = sCardUID Then
                        K = J
                        Exit For
                    ElseIf MemAssocUID(CurrentPrimarySub, J) = "" Then
                        Exit For
                    End If
                Next J
                If K = 0 Then
                    List1.Items.Add(New CLstItem(CrdName(CardSub) & " " & sX1, CardSub))
                    TotalList1Sub = TotalList1Sub + 1
                End If
            End If
        Next CardSub
    End Sub
    ''' <summary>
    ''' Lists the cards found in the primary's row, scanning only up to its first empty slot; the
    ''' order follows card subscripts, not slot order.
    ''' </summary>
    Public Sub LoadList2()
        List2.Items.Clear()
        TotalList2Sub = 0
        For I = 1 To TotCardSub
            If CrdCardStrUID(I) <> CrdCardStrUID(CurrentPrimarySub) Then
                sCardUID = CrdCardStrUID(I)
                K = 0
                For J = 1 To TotAssocSub
                    If MemAssocUID(CurrentPrimarySub, J) = "" Then Exit For
                    If MemAssocUID(CurrentPrimarySub, J) = sCardUID Then
                        List2.Items.Add(New CLstItem(CrdName(I), I))
                        TotalList2Sub = TotalList2Sub + 1
                    End If
                Next J
            End If
        Next I
    End Sub

    Private Sub CmdBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBuild.Click
        sTxt = "Warning: This process will replace existing Member - Associate relationships. Do you wish to proceed? " & vbCrLf
        N = MsgBox(sTxt, MsgBoxStyle.YesNo, "Building Associates")
        If N = vbNo Then Exit Sub
        ' Rebuilds the relationships, rereads them into the arrays and resets the member combo;
        ' LoadMembers leaves no primary selected, so List2 is rebuilt for subscript 0.
        CommonRoutines.BuildAssociates()
        CommonRoutines.ReadAssocFile()
        LoadMembers()
        LoadList2()
        LblDone.Text = "Done!  " & NbrGroups & " Groups of Associates found."
    End Sub

    Private Sub CmdFillList_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFillList.Click
        ' With no combo selection the category number stays 0 and every card passes. Otherwise the
        ' selected item's ItemID indexes CustomListID to get the category, which is matched
        ' against CrdList1, CrdList2 or CrdList3.
        ReqdCategoryNo = 0
        ReqdCategoryID = 0
        If Opt1.Checked Then
            iListIndex = CmbList1.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 1
                sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked Then
            iListIndex = CmbList2.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 2
                sItem = CmbList2.Items.Item(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked Then
            iListIndex = CmbList3.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 3
                sItem = CmbList3.Items.Item(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        ' Unlike LoadList1, this fill lists every card that passes the filter, untagged. Like
        ' LoadList1, it leaves out the current primary and its associates.
        List1.Items.Clear()
        For CardSub = 1 To TotCardSub
            Okay = True
            ' The filter applies only when both the category number and the ID are positive.
            If ReqdCategoryNo > 0 And ReqdCategoryID > 0 Then
                If ReqdCategoryNo = 1 And CrdList1(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 2 And CrdList2(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 3 And CrdList3(CardSub) <> ReqdCategoryID Then Okay = False
            End If
            ' With no primary chosen, nothing is excluded beyond the category filter.
            If Okay And CurrentPrimarySub > 0 Then
                If CrdCardStrUID(CardSub) = CrdCardStrUID(CurrentPrimarySub) Then Okay = False
                For J = 1 To TotAssocSub
                    If MemAssocUID(CurrentPrimarySub, J) = "" Then Exit For
                    If MemAssocUID(CurrentPrimarySub, J) = CrdCardStrUID(CardSub) Then Okay = False
                Next J
            End If
            If Okay Then
                List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
            End If
        Next CardSub
    End Sub

    ''' <summary>
    ''' Escape closes like Cancel but skips the confirmation, so this handler writes no unsaved
    ''' moves. F1 opens help at HelpContextID, which Load sets to 2800.
    ''' </summary>
    Private Sub AssociateSetup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub

End Class
