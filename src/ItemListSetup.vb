' Lets the user assign item records to one member at a time and saves those assignments to a
' tab-separated items file. On load it resets the shared pair arrays AryItmCardUID and
' AryItmItemUID, fills the member and item lists, and then reads the existing file into the arrays
' as one pair per member and item. Checking a member shows its items in List2. The left and right
' buttons go through AllocateMembers to add pairs for checked List1 rows or to mark checked List2
' pairs as removed, and then redraw List2. Exit writes the pairs back, grouped by member, through
' a temporary file; Cancel and Escape close the form without running that save loop.
Option Strict Off
Option Explicit On
Friend Class ItemListSetup
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the member row last selected; LstMembers_SelectedIndexChanged uses it to decide
    ''' which check to keep.
    ''' </summary>
    Dim MemberListIndex As Short

    'TITLE:   Members Items List set-up

    Private Sub CmbEvent_Click()

    End Sub

    Private Sub CmbEvent_KeyUp(ByRef KeyCode As Short, ByRef Shift As Short)

    End Sub

    ''' <summary>
    ''' Rebuilds the member list, filtered by the custom list whose option button is checked. When
    ''' no option is checked or no combo entry is selected, ReqdCategoryNo stays 0 and every member
    ''' from 1 to TotCardSub is listed.
    ''' </summary>
    Private Sub CmdFillList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFillList.Click

        Dim ListIndex As Short

        ReqdCategoryNo = 0
        ReqdCategoryID = 0

        If Opt1.Checked Then
            ListIndex = CmbList1.SelectedIndex
            If ListIndex < 0 Then
                ListIndex = 0
            Else
                sItem = CmbList1.Items(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 1
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked Then
            ListIndex = CmbList2.SelectedIndex
            If ListIndex < 0 Then
                ListIndex = 0
            Else
                sItem = CmbList2.Items(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 2
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked Then
            ListIndex = CmbList3.SelectedIndex
            If ListIndex < 0 Then
                ListIndex = 0
            Else
                sItem = CmbList3.Items(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 3
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If

        LstMembers.Items.Clear()
        For CardSub = 1 To TotCardSub
            Okay = True
            ' The filter runs only when both the list number and the ID are above zero; otherwise
            ' Okay stays True for every member.
            If ReqdCategoryNo > 0 And ReqdCategoryID > 0 Then
                ' A member is kept only when its stored value for the chosen list equals the
                ' required ID. For example, ReqdCategoryNo 2 with ID 7 keeps only cards whose
                ' CrdList2 is 7.
                If ReqdCategoryNo = 1 And CrdList1(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 2 And CrdList2(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 3 And CrdList3(CardSub) <> ReqdCategoryID Then Okay = False
            End If

            ' ItemID is the card subscript, which AllocateMembers and
            ' LstMembers_SelectedIndexChanged use to index CrdCardStrUID.
            If Okay Then _
            LstMembers.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
        Next CardSub

    End Sub

    ''' <summary>
    ''' Checks the selections, then adds ("L") or removes ("R") member-item pairs for the single
    ''' checked member.
    ''' </summary>
    Private Sub AllocateMembers(ByRef Direction As Object)
        Dim MBLSub As Short
        Dim MBSub As Short
        Dim Sub1 As Short
        Dim Sub2 As Short
        Dim MBSSub As Short

        'if more than one member or no item selected then exit
        MBSSub = 0
        ' Counts checked members; sCardUID ends as the UID of the last checked one, and it is only
        ' used when exactly one is checked.
        For I = 0 To LstMembers.Items.Count - 1
            If LstMembers.GetItemChecked(I) Then
                MBSSub = MBSSub + 1
                sCardUID = CrdCardStrUID(LstMembers.Items(I).ItemID)
            End If
        Next I
        If MBSSub = 0 Then N = MsgBox("Please select one Member", MsgBoxStyle.OkOnly, "No Member selected")
        If MBSSub > 1 Then N = MsgBox("Please select one Member only", MsgBoxStyle.OkOnly, "Member selecttion")
        If Direction = "R" Then
            MBSub = 0
            For I = 0 To List2.Items.Count - 1
                If List2.GetItemChecked(I) Then MBSub = MBSub + 1
            Next I
            If MBSub = 0 Then
                N = MsgBox("Please select one or more Items", MsgBoxStyle.OkOnly, "No Items selected")
                ExitOkay = False
            End If
        End If
        If Direction = "L" Then
            MBLSub = 0
            For I = 0 To List1.Items.Count - 1
                If List1.GetItemChecked(I) Then MBLSub = MBLSub + 1
            Next I
            If MBLSub = 0 Then
                N = MsgBox("Please select one or more Items", MsgBoxStyle.OkOnly, "No Items selected")
                ExitOkay = False
            End If
        End If
        ' Each failed check has already shown its message, so this one test ends the call when the
        ' member count is not 1 or the chosen list has no checked row.
        If MBSSub <> 1 Or (Direction = "R" And MBSub = 0) Or (Direction = "L" And MBLSub = 0) Then Exit Sub

        If Direction = "L" Then
            'Move items from Available Items List 1 to Past Items List 2
            For Sub1 = 0 To List1.Items.Count - 1
                If List1.GetItemChecked(Sub1) Then
                    Okay = True
                    ' A List1 row's ItemID is a subscript into AryItemStrUID; the UID is then
                    ' searched again to get the subscript that the renewal lookup takes.
                    sCrtUID = AryItemStrUID(List1.Items(Sub1).ItemID)
                    ItemSub = BinarySearch(AryItemStrUID, sCrtUID, TotItemSub)
                    RenewalSetup.GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)
                    ' Items with a renewal frequency above zero are refused here, as the message
                    ' explains.
                    If RenewalFrequency > 0 Then
                        N = MsgBox("Please use the 'Invoices / Renewal Item List' option to set up Renewal Items")
                        Okay = False
                    End If
                    For I = 0 To List2.Items.Count - 1
                        If List2.Items.Item(I) = sItemUID Then
                            Okay = False
                            Exit For
                        End If
                    Next I
                    ' AryItmArray appends without checking for duplicates.
                    If Okay Then AryItmArray(sCardUID, sCrtUID, AryItmCardUID, AryItmItemUID, TotMBSub, MaxMBSub)
                End If
            Next Sub1
        End If

        If Direction = "R" Then
            'Move items from Past Items List 2 to Available Items List 1
            For Sub2 = 0 To List2.Items.Count - 1
                If List2.GetItemChecked(Sub2) Then
                    ' List2 rows carry the ItemSub found by DisplayMembersList, so this gives back
                    ' the item UID stored in the pair.
                    sItemUID = AryItemStrUID(List2.Items(Sub2).ItemID)
                    DeductItemArray(sCardUID, sItemUID, AryItmCardUID, AryItmItemUID, TotMBSub, MaxMBSub)
                End If
            Next Sub2
        End If


        'UnCheck all items in both Lists
        For Sub1 = 0 To List1.Items.Count - 1
            ' Clearing the checks means the next button press starts with nothing selected.
            List1.SetItemChecked(Sub1, False)
        Next Sub1
        For Sub2 = 0 To List2.Items.Count - 1
            List2.SetItemChecked(Sub2, False)
        Next Sub2

        'Update Past Items List 2
        DisplayMembersList(sCardUID, TotMBSub)

    End Sub

    ''' <summary>
    ''' Appends one pair at subscript TotMBSub and grows both arrays by 200 slots when full, so the
    ''' two arrays stay the same length. After load MaxMBSub is 1: the first add stores at 1, and
    ''' the second makes TotMBSub 2, which exceeds 1, so MaxMBSub becomes 201 and both arrays are
    ''' resized with their contents kept.
    ''' </summary>
    Private Sub AryItmArray(ByRef sCardUID As String, ByRef sItemUID As String, ByRef AryItmCardUID() As String, ByRef AryItmItemUID() As String, ByRef TotMBSub As Short, ByRef MaxMBSub As Short)

        'Does not drop duplicate sCardUID

        TotMBSub = TotMBSub + 1
        If TotMBSub > MaxMBSub Then
            MaxMBSub = MaxMBSub + 200
            ReDim Preserve AryItmCardUID(MaxMBSub)
            ReDim Preserve AryItmItemUID(MaxMBSub)
        End If

        AryItmCardUID(TotMBSub) = sCardUID
        AryItmItemUID(TotMBSub) = sItemUID

    End Sub

    ''' <summary>
    ''' Marks every pair matching both UIDs by overwriting it with 0, held as the text "0", instead
    ''' of shifting entries. TotMBSub and the other subscripts stay unchanged. Marked slots no
    ''' longer match a member in DisplayMembersList, and the save skips them through its "0" test.
    ''' </summary>
    Private Sub DeductItemArray(ByRef sCardUID As String, ByRef sItemUID As String, ByRef AryItmCardUID() As String, ByRef AryItmItemUID() As String, ByRef TotMBSub As Short, ByRef MaxMBSub As Short)

        Dim LastReportSub As Short


        LastReportSub = TotMBSub
        For MBSub = 1 To LastReportSub
            If AryItmCardUID(MBSub) = sCardUID And AryItmItemUID(MBSub) = sItemUID Then
                AryItmCardUID(MBSub) = 0
                AryItmItemUID(MBSub) = 0
            End If
        Next MBSub

    End Sub

    Private Sub CmdLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeft.Click

        Direction = "L"
        ' AllocateMembers takes Direction ByRef As Object, so the value passes through a local
        ' Object and is copied back afterwards.
        Dim tempRefParam As Object = Direction
        AllocateMembers(tempRefParam)
        Direction = tempRefParam

    End Sub

    Private Sub CmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRight.Click

        Direction = "R"
        Dim tempRefParam As Object = Direction
        AllocateMembers(tempRefParam)
        Direction = tempRefParam

    End Sub

    ''' <summary>
    ''' Rebuilds List2 from every pair whose card UID matches, in array order. Each item UID is
    ''' located in AryItemStrUID by BinarySearch, and only a result above zero is shown, with that
    ''' subscript as the row's ItemID. Pairs whose item is not in the loaded item table do not
    ''' appear.
    ''' </summary>
    Private Sub DisplayMembersList(ByRef sCardUID As String, ByRef TotMBSub As Short)

        List2.Items.Clear()
        iSub = 0
        For MBSub = 1 To TotMBSub
            If AryItmCardUID(MBSub) = sCardUID Then
                sCrtUID = AryItmItemUID(MBSub)
                ItemSub = BinarySearch(AryItemStrUID, sCrtUID, TotItemSub)
                If ItemSub > 0 Then
                    List2.Items.Add(New CLstItem(AryItemName(ItemSub), ItemSub))
                End If
            End If
        Next MBSub

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then closes without writing the items file.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        sX = "Any changes made will be lost - do you still wish to Cancel ?" & vbNewLine
        N = MsgBox(sX, MsgBoxStyle.YesNo, "Confirm Cancel")
        If N = MsgBoxResult.No Then Exit Sub

        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per member to MBItems1.Txt, holding the card UID followed by its item UIDs,
    ''' tab-separated, and then puts that file in place of the items file.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click


        'Loop through Member Item Array and rebuild Member Items file

        Dim Good() As Short
        ' Good(J) flags pairs already written, so each pair is written once, under the first
        ' occurrence of its card. With pairs (A,x), (B,y), (A,z): pass 1 writes "A x z" and flags
        ' 1 and 3, pass 2 writes "B y", and pass 3 finds nothing unflagged for A, so it writes no
        ' line.
        ReDim Good(TotMBSub)
        ' With no pairs in memory the existing file is left as it is.
        If TotMBSub > 0 Then
            sX = SystemFilePath & "\MBItems1.Txt"
            FileOpen(1, SystemFilePath & "\MBItems1.Txt", OpenMode.Output)
            For MBSub = 1 To TotMBSub
                sCardUID = AryItmCardUID(MBSub)
                If sCardUID = "" Then GoTo SkipMB
                ' Pairs whose card UID is not found among the loaded cards are not written.
                CardSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                If CardSub > 0 Then
                    sTxt = sCardUID
                    N = 0
                    For J = 1 To TotMBSub
                        ' A "0" item UID marks a pair removed by DeductItemArray.
                        If AryItmCardUID(J) = sCardUID And AryItmItemUID(J) <> "0" Then
                            If Good(J) = 0 Then
                                sTxt = sTxt & vbTab & AryItmItemUID(J)
                                Good(J) = True
                                N = N + 1
                            End If
                        End If
                    Next J
                    ' A member with no remaining items gets no line, so it drops out of the file.
                    If N > 0 Then
                        PrintLine(1, sTxt)
                    End If
                End If
SkipMB:
            Next MBSub
            FileClose(1)

            'Delete the Original Item File
            If ItemsFileName <> "" Then
                ' The old file is deleted first because Rename needs the target name to be free.
                If FileExist(SystemFilePath & "\" & ItemsFileName, GotError) Then Kill(SystemFilePath & "\" & ItemsFileName)
            End If
            'Rename the output Item File to the main Item file
            Rename(SystemFilePath & "\MBItems1.Txt", SystemFilePath & "\" & ItemsFileName)
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Order matters: the arrays are reset before ReadItemTextFile appends to them, and the items
    ''' are read in SetupItemLists before the file's item UIDs are looked up for display.
    ''' </summary>
    Private Sub ItemListSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The arrays start with two slots, and AryItmArray grows them as pairs are added.
        MaxMBSub = 1
        ReDim AryItmCardUID(MaxMBSub)
        ReDim AryItmItemUID(MaxMBSub)
        TotMBSub = 0
        ExitOkay = False
        ReDim DataItems(MaxItemsPerMB)

        If CustomersHaveBeenRead = False Then
            ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
            ' If reading customers was stopped with Escape, loading ends with the lists unfilled.
            If EscapeKeyPressed Then Exit Sub
        End If

        LoadMemberList(CrdName, TotCardSub)

        SetupItemLists()
        ReadItemTextFile()

        'Call Help
        HelpContextID = 2010
        LblType.Text = ""

    End Sub

    ''' <summary>
    ''' Loads the existing assignment file into the pair arrays. ParseTabs splits each line into
    ''' DataItems: field 1 is the card UID and fields 2 to MaxItemsPerMB are item UIDs.
    ''' </summary>
    Sub ReadItemTextFile()

        If ItemsFileName <> "" Then
            If FileExist(SystemFilePath & "\" & ItemsFileName, GotError) Then
                ' File number 1 is also used by the save in Exit_Renamed; it is closed before this
                ' method returns.
                FileOpen(1, SystemFilePath & "\" & ItemsFileName, OpenMode.Input)

                'Read data into ItemList Array
                Do While EOF(1) = False ' Check for end of file.
                    sTxt = LineInput(1)
                    ParseTabs(sTxt, DataItems, MaxItemsPerMB, sFileAbbr)
                    CardSub = 0
                    sCardUID = DataItems(1)
                    For I = 2 To MaxItemsPerMB
                        sItemUID = DataItems(I)
                        ' Empty fields are skipped, so lines with fewer items than MaxItemsPerMB
                        ' load correctly.
                        If sItemUID <> "" Then
                            MBSub = 0
                            ' A linear scan for the same pair means an entry repeated in the file
                            ' is loaded once; each check costs up to TotMBSub comparisons.
                            For J = 1 To TotMBSub
                                If AryItmCardUID(J) = sCardUID And AryItmItemUID(J) = sItemUID Then
                                    MBSub = J
                                    Exit For
                                End If
                            Next J

                            If MBSub = 0 Then AryItmArray(sCardUID, sItemUID, AryItmCardUID, AryItmItemUID, TotMBSub, MaxMBSub)
                        End If
                    Next I
                Loop
                FileClose(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each row's ItemID is its card subscript I, the same form CmdFillList uses.
    ''' </summary>
    Sub LoadMemberList(ByRef CrdName As Object, ByRef TotCardSub As Short)

        LstMembers.Items.Clear()
        For I = 1 To TotCardSub
            LstMembers.Items.Add(New CLstItem(CrdName(I), I))
        Next I

    End Sub

    ''' <summary>
    ''' Fills List1 with the items and the three combos with the custom list entries of CardType. If
    ''' no items exist it shows a message and calls MainWrapup instead.
    ''' </summary>
    Sub SetupItemLists()

        ActiveItemsOnly = True
        If ItemshaveBeenRead = False Then
            ReadItems(MaxItemSub, TotItemSub, ActiveItemsOnly)
        End If

        If TotItemSub = 0 Then
            sTxt = "No Items found in data file "
            iMsgR = MsgBox(sTxt, vbOKOnly, "No data for report")

            MainWrapup()

        Else

            Dim EmptyItem As New CLstItem ' Instantiate NULL object

            ' Load list 1
            List1.Items.Clear()
            For ItemSub = 1 To TotItemSub
                List1.Items.Add(New CLstItem(AryItemName(ItemSub), ItemSub))
            Next ItemSub

            Dim List1no As Short
            Dim List2no As Short
            Dim List3no As Short

            List1no = 0
            List2no = 0
            List3no = 0
            sList1Hdg = ""
            sList2Hdg = ""
            sList3Hdg = ""
            CmbList1.Items.Clear()
            CmbList2.Items.Clear()
            CmbList3.Items.Clear()

            ' For each CardType row, the list number selects the combo. The first matching row
            ' sets the heading and adds " All entries" with ItemID 0, so a list with no rows gets
            ' no entries and keeps its default heading.
            For I = 1 To TotListSub
                If CustomListType(I) = CardType Then
                    If CustomListNbr(I) = 1 Then
                        If List1no = 0 Then
                            sList1Hdg = CustomListName(I)
                            CmbList1.Items.Add(New CLstItem(" All entries", 0))
                        End If
                        List1.Items.Add(New CLstItem(CustomListText(I), I))
                        CmbList1.Items.Add(New CLstItem(CustomListText(I), I))
                        List1no = List1no + 1
                    ElseIf CustomListNbr(I) = 2 Then
                        If List2no = 0 Then
                            sList2Hdg = CustomListName(I)
                            ' Note: a 0 in the sItem.Itemid position indicates "All entries"
                            CmbList2.Items.Add(New CLstItem(" All entries", 0))
                        End If
                        CmbList2.Items.Add(New CLstItem(CustomListText(I), I))
                        List2no = List2no + 1
                    ElseIf CustomListNbr(I) = 3 Then
                        If List3no = 0 Then
                            sList3Hdg = CustomListName(I)
                            ' Note: a 0 in the sItem.Itemid position indicates "All entries"
                            CmbList3.Items.Add(New CLstItem(" All entries", 0))
                        End If
                        CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
                        List3no = List3no + 1
                    End If
                End If
            Next I
            ' Shows the first entry, the " All entries" row, as the default text.
            If List1no > 0 Then CmbList1.Text = CmbList1.Items(0).ToString()
            If List2no > 0 Then CmbList2.Text = CmbList2.Items(0).ToString()
            If List3no > 0 Then CmbList3.Text = CmbList3.Items(0).ToString()
            ' Default headings are used for lists that had no rows.
            If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
            If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
            If sList3Hdg = "" Then sList3Hdg = "Custom List 3"
            LblList1.Text = sList1Hdg
            LblList2.Text = sList2Hdg
            LblList3.Text = sList3Hdg

        End If

    End Sub

    ''' <summary>
    ''' Keeps at most one member checked. If the selected row is checked, the other checks are
    ''' cleared and its items and category are shown; otherwise sCardUID is cleared and List2 stays
    ''' empty.
    ''' </summary>
    Private Sub LstMembers_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstMembers.SelectedIndexChanged

        MemberListIndex = LstMembers.SelectedIndex

        If MemberListIndex >= 0 AndAlso LstMembers.GetItemChecked(MemberListIndex) Then
            sCardUID = CrdCardStrUID(LstMembers.Items(MemberListIndex).ItemID)
            ' Uncheck other items
            For I = 0 To LstMembers.Items.Count - 1
                If LstMembers.GetItemChecked(I) = True And I <> MemberListIndex Then _
                LstMembers.SetItemChecked(I, False)
            Next I
        Else
            sCardUID = ""
        End If

        'Search for member and update Past items
        List2.Items.Clear()
        If sCardUID <> "" Then
            DisplayMembersList(sCardUID, TotMBSub)
            CrtSub = 0

            ' MemberBoxNbr chooses which of the member's three custom list values is described in
            ' LblType; the first CardType row with that ID gives the text, otherwise the label is
            ' blank.
            CrtSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
            If CrtSub > 0 Then
                If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub)
                If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub)
                If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub)
                sX = ""
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListID(I) = ListID Then
                        sX = CustomListText(I)
                        Exit For
                    End If
                Next I
                LblType.Text = sX
            End If
        End If

    End Sub

    ''' <summary>
    ''' Escape closes without the Cancel prompt; F1 opens help at the HelpContextID set during load.
    ''' </summary>
    Private Sub ItemListSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub

End Class
