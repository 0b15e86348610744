''' <summary>
''' Dialog that picks email recipients. Callers read ExitOkay and, after OK, the AryTBItemSelected
''' flags indexed by card subscript.
''' </summary>
Public Class FilterEmail
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ExitOkay = False                    'Return not okay.
        Me.Close()
    End Sub
    Private Sub FilterEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting this raises OptMembers_CheckedChanged, which runs LoadMembers before the
        ' explicit call below.
        OptMembers.Checked = True
        OptOne.Checked = True
        ' Restores the previous Must have All choice, overriding the OptOne default just set.
        If MustHaveAll Then OptAll.Checked = True
        'Load all Members into list.
        LoadMembers()
        ReadGroups(TotGroups, MaxGroups)
        If TotGroups > 0 Then
            'Load Groups/Events into drop down.
            CmbGroups.Items.Clear()
            For I = 1 To TotGroups
                ' Each item carries its subscript, since the sorted combo does not keep load
                ' order.
                CmbGroups.Items.Add(New CLstItem(EventName(I), I))
            Next
            CurrentGroup = EventName(1)
            CmbGroups.Text = CurrentGroup
        Else
            CmbGroups.Text = "No Groups exist"
            CmbGroups.Enabled = False
            OptGroup.Enabled = False
        End If
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        sList1Hdg = ""
        sList2Hdg = ""
        sList3Hdg = ""
        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()
        For I = 1 To TotListSub
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then    'If it's for the cardholder.
                    ' The first entry found for a list supplies its heading and inserts " All
                    ' entries". The leading space makes it sort to the top of the sorted combo.
                    If NbrLst1 = 0 Then         'If it's the first one add "ALL entries" first.
                        sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst1 = NbrLst1 + 1       'Increment the number of entries.
                    CmbList1.Items.Add(New CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then         'Load listbox 2
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst2 = NbrLst2 + 1
                    CmbList2.Items.Add(New CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 3 Then    'Load listbox 3
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst3 = NbrLst3 + 1
                    CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
                End If
            End If
        Next
        ' Items(0) throws when a combo got no entries. The catch turns that into disabling the
        ' combo and its tick box.
        Try
            If CmbList1.Items(0).ToString <> "" Then CmbList1.Text = CmbList1.Items(0).ToString
        Catch ex As Exception
            CmbList1.Enabled = False
            Chk1.Enabled = False
        End Try
        Try
            If CmbList2.Items(0).ToString <> "" Then CmbList2.Text = CmbList2.Items(0).ToString
        Catch ex As Exception
            CmbList2.Enabled = False
            Chk2.Enabled = False
        End Try
        Try
            If CmbList3.Items(0).ToString <> "" Then CmbList3.Text = CmbList3.Items(0).ToString
        Catch ex As Exception
            CmbList3.Enabled = False
            Chk3.Enabled = False
        End Try
        ' Default headings apply when a list has no entries.
        If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
        If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
        If sList3Hdg = "" Then sList3Hdg = "Custom List 3"
        LblList1.Text = sList1Hdg
        LblList2.Text = sList2Hdg
        LblList3.Text = sList3Hdg
        If sField1Hdg = "" Then sField1Hdg = "Custom Field 1"
        If sField2Hdg = "" Then sField2Hdg = "Custom Field 2"
        If sField3Hdg = "" Then sField3Hdg = "Custom Field 3"
    End Sub
    ''' <summary>
    ''' Filters by the stored list only when both SelectedListNbr and SelectedListID are above zero.
    ''' Every member shown starts ticked.
    ''' </summary>
    Private Sub LoadMembers()
        List1.Items.Clear()
        For CardSub = 1 To TotCardSub
            Okay = True
            If SelectedListNbr > 0 And SelectedListID > 0 Then
                If SelectedListNbr = 1 And CrdList1(CardSub) <> SelectedListID Then Okay = False
                If SelectedListNbr = 2 And CrdList2(CardSub) <> SelectedListID Then Okay = False
                If SelectedListNbr = 3 And CrdList3(CardSub) <> SelectedListID Then Okay = False
            End If
            If Okay Then List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
        Next
        For iSub = 0 To List1.Items.Count - 1
            List1.SetItemChecked(iSub, True)        'Check each member in LIST1
        Next
    End Sub
    Private Sub RefreshTheMembersList()
        ' ReDim zeroes the arrays on each refresh, so an unticked list keeps ID 0. ID 0 means that
        ' list does not filter members. Only subscripts 1 to 3 are used.
        ReDim ReqdListNo(3)
        ReDim ReqdListID(3)
        ReDim ReqdListSettingName(3)
        ReDim ReqdListName(3)
        ReqdCategoryNo = 0      'These storage spaces keeps arrays in the same subscript.
        ReqdCategoryID = 0
        If Chk1.Checked Then
            iListIndex = CmbList1.SelectedIndex
            ' SelectedIndex is -1 when nothing is picked or text was typed. The ID then stays 0
            ' and this list does not filter.
            If iListIndex < 0 Then
                iListIndex = 0
                ReqdListID(1) = 0
            Else        'Setting some pointers.
                sItem = CmbList1.Items(CmbList1.SelectedIndex)
                J = sItem.ItemID        'Set the subscript.
                ReqdListNo(1) = DefinedCustBox1Nbr
                ReqdListID(1) = CustomListID(J)
                ReqdListSettingName(1) = sItem.Text
                ReqdListName(1) = CustomerCustomList1Name
                NbrSelected = NbrSelected + 1  'A member for at least 1 list is selected.
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        End If
        If Chk2.Checked Then
            iListIndex = CmbList2.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
                ReqdListID(2) = 0
            Else            'Setting some pointers.
                sItem = CmbList2.Items(CmbList2.SelectedIndex)
                J = sItem.ItemID        'Set the subscript.
                ReqdListNo(2) = DefinedCustBox2Nbr
                ReqdListID(2) = CustomListID(J)
                ReqdListSettingName(2) = sItem.Text
                ReqdListName(2) = CustomerCustomList2Name
                NbrSelected = NbrSelected + 1  'A member for at least 1 list is selected.
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        End If
        If Chk3.Checked Then
            iListIndex = CmbList3.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
                ReqdListID(3) = 0
            Else            'Setting some pointers.
                sItem = CmbList3.Items(CmbList3.SelectedIndex)
                J = sItem.ItemID        'Set the subscript.
                ReqdListNo(3) = DefinedCustBox3Nbr
                ReqdListID(3) = CustomListID(J)
                ReqdListSettingName(3) = sItem.Text
                ReqdListName(3) = CustomerCustomList3Name
                NbrSelected = NbrSelected + 1  'A member for at least 1 list is selected.
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        ' Identifier letters are upper-cased before matching, and every character counts, spaces
        ' included. Example: "ABC" against a member with "AC" gives N = 2, so it passes with One
        ' is Enough but fails Must have All (2 < 3). A doubled letter such as "AA" is counted
        ' twice.
        sSelectedIdents = UCase(TxtIdents.Text)
        MustHaveAll = False
        If OptAll.Checked Then MustHaveAll = True
        List1.Items.Clear()     'Remove all members from screen.
        For CardSub = 1 To TotCardSub
            Okay = True
            ' An empty identifier box applies no identifier filter.
            If sSelectedIdents <> "" Then   'Filter down by the selected identifiers.
                N = 0       'Passed number of letters.
                For I = 1 To Len(sSelectedIdents)  'Loop through all letters.
                    sX = Mid(sSelectedIdents, I, 1) 'Get one letter off the string.
                    If InStr(CrdIdentifiers(CardSub), sX) > 0 Then N = N + 1
                Next
                'If the member did not match any of the selected letters, skip (n=0).
                'Or if the member did not match the required letters and Array must have ALL selected letters.
                If N = 0 Or (MustHaveAll And N < Len(sSelectedIdents)) Then Okay = False
            End If
            'OK if the necessary List depending on where I am.
            If ReqdListID(1) > 0 And CrdList1(CardSub) <> ReqdListID(1) Then Okay = False
            If ReqdListID(2) > 0 And CrdList2(CardSub) <> ReqdListID(2) Then Okay = False
            If ReqdListID(3) > 0 And CrdList3(CardSub) <> ReqdListID(3) Then Okay = False
            'Only added when an entry satisfies ALL parameters.
            If Okay Then List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
        Next
        ' Rebuilding re-ticks every entry, so any manual unticking is lost on refresh.
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, True)        'Mark all members selected.
        Next
    End Sub
    Private Sub CmdAll1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAll1.Click
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, True)        'Check each member in LIST1
        Next
    End Sub
    Private Sub CmdNone1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNone1.Click
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, False)        'Uncheck each member in LIST1
        Next
    End Sub
    Private Sub CmdFillList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdFillList.Click
        RefreshTheMembersList()
    End Sub
    Private Sub Exit_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Renamed.Click
        ' Only entries now in List1 are written, so subscripts filtered out of the list keep
        ' whatever AryTBItemSelected held before.
        For I = 0 To List1.Items.Count - 1
            sItem = List1.Items(I)
            ' ItemID is the card subscript, not the list position, because List1 is sorted and
            ' entries move.
            TBItemSub = sItem.ItemID
            If List1.GetItemChecked(I) Then     'If the entry is checked...
                AryTBItemSelected(TBItemSub) = True
            Else
                AryTBItemSelected(TBItemSub) = False
            End If
        Next
        OutputFilePath = EmailPathName
        OutputFileName = EmailFileName
        ExitOkay = True     'Set the Return code to true.
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub OptMembers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptMembers.CheckedChanged
        SelectionType = "M"     'Selection by members.
        LoadMembers()
        Frame1.Enabled = True
    End Sub
    Private Sub OptGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptGroup.CheckedChanged
        SelectionType = "G"     'Selection by Group.
        If SelectionType = "G" Then       'Group selection.
            List1.Items.Clear()
            ' Members come from CurrentGroup, which the load event sets to the first group.
            ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)
            For I = 1 To TotEventMembers
                sCardUID = EventMemberUID(I)
                CrtSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                ' UIDs that are not found (result 0 or less) are left out of the list.
                If CrtSub > 0 Then List1.Items.Add(New CLstItem(CrdName(CrtSub), CrtSub))
            Next
            For iSub = 0 To List1.Items.Count - 1
                List1.SetItemChecked(iSub, True)        'Check each member in LIST1
            Next
        End If
        ' Custom-list filters are disabled while a group supplies the members.
        Frame1.Enabled = False
    End Sub
    Private Sub FilterEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without setting ExitOkay.
        If e.KeyCode = Keys.Escape Then Me.Close()      'If ESCAPE then return to main form.
        If e.KeyCode = Keys.F1 Then
            Call MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub
End Class
