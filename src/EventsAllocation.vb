' Lets the user join checked members (List1, filled from the card arrays) to checked groups
' (List2), or remove them, and then rewrites the whole groups file. AllocateMembers reads the
' existing file into local group arrays and into the form-level membership arrays. It then applies
' the join or remove to every checked member and group pair, builds fixed-width sort rows, sorts
' them, and writes header, sequence and member lines through WriteGroupLine to a temporary file
' that replaces the original. Load fills both lists and the shared group arrays, and a
' GroupsInUse.Txt file exists from load until the form closes.
Option Strict Off
Option Explicit On

Friend Class EventsAllocation
    Inherits System.Windows.Forms.Form
    Public sNote As String
    Public sRecType As String
    ''' <summary>
    ''' TotEventSub counts groups read from the groups file in one AllocateMembers call.
    ''' AryMBEventSub, AryMBMemberUID and AryMBMemberNote are parallel membership rows indexed 1 to
    ''' TotMBSub, and slot 0 is never filled.
    ''' </summary>
    Dim TotEventSub As Integer, AryMBEventSub() As Integer
    Dim AryMBMemberUID() As String
    Dim AryMBMemberNote() As String
    Dim LstItem As New CLstItem
    ''' <summary>
    ''' Holds the two-letter key taken from columns 41-42 of the sort row being written.
    ''' </summary>
    Dim sSortKey As String

    Private Sub CmbEvent_Click()

    End Sub

    Private Sub CmbEvent_KeyUp(ByRef KeyCode As Short, ByRef Shift As Short)

    End Sub

    ''' <summary>
    ''' Refills List1 with the cards matching the entry chosen in the combo whose option button is
    ''' set, and each item's ItemID is the card subscript. The filter applies only when a combo has
    ''' a selection and the mapped CustomListID is above zero; otherwise every card from 1 to
    ''' TotCardSub is listed.
    ''' </summary>
    Private Sub CmdFillList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFillList.Click
        ReqdCategoryNo = 0
        ReqdCategoryID = 0
        If Opt1.Checked Then
            iListIndex = CmbList1.SelectedIndex
            ' With no selection, ReqdCategoryNo stays 0, so no filter is applied.
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 1
                sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
                ' ItemID is the CustomList subscript stored by SetupLists, so it is mapped through
                ' CustomListID before it is compared with the card's list value.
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

        List1.Items.Clear()
        For CardSub = 1 To TotCardSub
            Okay = True
            ' Example: option 2 with ID 7 keeps only cards whose CrdList2 value is 7; the other
            ' two tests cannot fire because ReqdCategoryNo is 2.
            If ReqdCategoryNo > 0 And ReqdCategoryID > 0 Then
                If ReqdCategoryNo = 1 And CrdList1(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 2 And CrdList2(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 3 And CrdList3(CardSub) <> ReqdCategoryID Then Okay = False
            End If
            If Okay Then
                List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
            End If
        Next CardSub

    End Sub

    ''' <summary>
    ''' Direction "R" joins each checked member to each checked group, and "L" removes them. The
    ''' result is written back to the groups file, which is then read again and List2 rebuilt.
    ''' </summary>
    Private Sub AllocateMembers(ByRef Direction As Object)

        Dim CardSubx As Short
        Dim EventSubx As Short
        Dim nextx As Integer
        Dim SelectCount1 As Short
        Dim SelectCount2 As Short

        ' These local group arrays start with 101 slots, grow by 100 while the file is read, and
        ' last only for this call.
        MaxEventSub = 100
        Dim AryEventName(MaxEventSub) As String
        Dim AryEventDates(MaxEventSub) As String
        Dim AryEventSequence(MaxEventSub) As String
        Dim AryEventNotes(MaxEventSub) As String
        Dim AryShortEventNote(MaxEventSub) As String
        Dim AryEventType(MaxEventSub) As Short

        ' A MaxMBSub of 0 makes the first RecordThisMemberAndGroup call grow the membership
        ' arrays.
        MaxMBSub = 0

        ReDim AryMBEventSub(MaxMBSub)
        ReDim AryMBMemberUID(MaxMBSub)
        ReDim AryMBMemberNote(MaxMBSub)

        ' DataItems is shared with ParseTabs and RecordThisMemberAndGroup, which reads slots 3 and
        ' 5.
        ReDim DataItems(6)

        TotEventSub = 0
        TotMBSub = 0
        TotSortSub = 0

        SelectCount1 = 0
        For I = 0 To List1.Items.Count - 1
            If List1.GetItemChecked(I) Then SelectCount1 = SelectCount1 + 1
        Next I
        If SelectCount1 = 0 Then
            N = MsgBox("Please select one or more Members", MsgBoxStyle.OkOnly, "No Members selected")
        End If

        SelectCount2 = 0
        For I = 0 To List2.Items.Count - 1
            If List2.GetItemChecked(I) Then SelectCount2 = SelectCount2 + 1
        Next I
        If SelectCount2 = 0 Then
            N = MsgBox("Please select one or more Groups", MsgBoxStyle.OkOnly, "No Groups selected")
            ExitOkay = False
        End If
        ' Both counts are taken before this exit, so the user sees a message for each empty list.
        If SelectCount1 = 0 Or SelectCount2 = 0 Then Exit Sub

        ' Each line is tab-parsed. Field 2 of "H" or "S" marks a group header or sequence line
        ' keyed by the group name in field 1, and any other line is a member row for the group
        ' named in field 1.
        If GroupsFileName <> "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                NbrFormatItems = 8
                Do Until EOF(1) ' Loop until end of file.
                    sTxt = LineInput(1)
                    ParseTabs(sTxt, DataItems, NbrFormatItems, sFileAbbr)
                    If DataItems(2) = "H" Or DataItems(2) = "S" Then
                        EventSub = 0
                        For I = 1 To TotEventSub
                            If AryEventName(I) = DataItems(1) Then
                                EventSub = I
                                Exit For
                            End If
                        Next I
                        ' A group seen for the first time gets the next number, so group numbers
                        ' follow the order in which names first appear in the file.
                        If EventSub = 0 Then
                            TotEventSub = TotEventSub + 1
                            If TotEventSub > MaxEventSub Then
                                MaxEventSub = MaxEventSub + 100
                                ReDim Preserve AryEventName(MaxEventSub)
                                ReDim Preserve AryEventDates(MaxEventSub)
                                ReDim Preserve AryEventSequence(MaxEventSub)
                                ReDim Preserve AryEventNotes(MaxEventSub)
                                ReDim Preserve AryShortEventNote(MaxEventSub)
                                ReDim Preserve AryEventType(MaxEventSub)
                            End If
                            EventSub = TotEventSub
                        End If
                        If DataItems(2) = "H" Then
                            AryEventName(EventSub) = DataItems(1)
                            AryEventDates(EventSub) = DataItems(2)
                            AryEventSequence(EventSub) = DataItems(3)
                            AryEventType(EventSub) = Val(DataItems(4))
                            AryEventNotes(EventSub) = DataItems(5)
                        ElseIf DataItems(2) = "S" Then
                            AryShortEventNote(EventSub) = DataItems(5)
                        End If
                    Else
                        EventSub = 0
                        For I = 1 To TotEventSub
                            If AryEventName(I) = DataItems(1) Then
                                EventSub = I
                                Exit For
                            End If
                        Next I
                        ' A member line whose group name has not yet appeared in an H or S line is
                        ' dropped, so a group's header must precede its members in the file.
                        If EventSub > 0 Then RecordThisMemberAndGroup()
                    End If
                Loop ' Loop until end of file.
                FileClose(1)
            End If
        End If

        ' Every checked member is paired with every checked group; the ItemIDs give the card
        ' subscript and the group number.
        For CardSubx = 0 To List1.Items.Count - 1
            If List1.GetItemChecked(CardSubx) Then
                sItem = List1.Items.Item(CardSubx)
                N = sItem.ItemID
                sCardUID = CrdCardStrUID(N)
                Okay = True
                For EventSubx = 0 To List2.Items.Count - 1
                    If List2.GetItemChecked(EventSubx) Then
                        sItem = List2.Items.Item(EventSubx)
                        EventSub = sItem.ItemID
                        sX = AryEventName(EventSub)
                        Okay = False
                        MBSub = 0
                        ' A linear search for an existing row with this group and card UID; MBSub
                        ' keeps its position for removal.
                        For I = 1 To TotMBSub
                            If AryMBEventSub(I) = EventSub And AryMBMemberUID(I) = sCardUID Then
                                MBSub = I
                                Okay = True
                                Exit For
                            End If
                        Next I
                        ' Joining a pair that exists adds nothing, and removing a pair that does
                        ' not exist does nothing, so repeated clicks create no duplicate rows.
                        If (Direction = "R" And Not Okay) Then
                            DataItems(3) = sCardUID
                            DataItems(4) = ""
                            DataItems(5) = ""
                            ' DataItems(3) supplies the UID and DataItems(5) the note, so a newly
                            ' joined member has an empty note; the shared EventSub is the checked
                            ' group's number.
                            RecordThisMemberAndGroup()
                        End If
                        If Direction = "L" And Okay Then
                            DataItems(3) = sCardUID
                            DataItems(4) = ""
                            DataItems(5) = ""
                            ZeroThisMember(MBSub)
                        End If
                    End If
                Next EventSubx
            End If
        Next CardSubx


        'Write the Groups records
        TotSortSub = 0
        ' The sort array starts as large as the membership arrays, and AddSortSub grows it by 200
        ' when the group rows need more.
        MaxSortSub = MaxMBSub
        SortLen = 50

        ' Each 50-character row holds the group name in columns 1-40, a key in columns 41-42 and a
        ' subscript in columns 43-50; a name longer than 40 characters is cut to 40.
        Dim SortArray(MaxSortSub) As String
        'Build the Sort Array
        For MBSub = 1 To TotMBSub
            EventSub = AryMBEventSub(MBSub)
            sCardUID = AryMBMemberUID(MBSub)
            If EventSub = 0 Or sCardUID = "" Then
                'Line has been zeroed as the Member has been removed from the group
            Else
                sEventName = EventName(EventSub)
                sTxt = AryMBMemberNote(MBSub)
                'Get details of the Member from the Cards file
                CardSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                ' Members whose UID BinarySearch cannot find get no sort row, so they drop out of
                ' the rewritten file.
                If CardSub > 0 Then
                    sX = CrdName(CardSub)
                    'Write the Member name on the in-memory file
                    AddSortSub(TotSortSub, MaxSortSub, SortArray)
                    SortArray(TotSortSub) = Space(SortLen)
                    ' The subscript is written as text from column 43 and padded by the row's
                    ' spaces, so in an ascending sort member rows within a group order by that
                    ' text. For example, row 10 ("10" followed by spaces) comes before row 2.
                    nextx = CStr(MBSub)
                    Mid(SortArray(TotSortSub), 1, 40) = sEventName
                    Mid(SortArray(TotSortSub), 41, 2) = "CM"
                    Mid(SortArray(TotSortSub), 43, 8) = nextx
                End If ' End of "If Cardsub"
            End If ' End of "If the member has not been zapped from this group"
        Next MBSub
        ' Every group gets its header and sequence lines, whether or not a member row is left.
        For EventSub = 1 To TotEventSub
            sEventName = EventName(EventSub)
            'Write the Event name on the in-memory file (Note the Group note is not stored)
            AddSortSub(TotSortSub, MaxSortSub, SortArray)
            SortArray(TotSortSub) = Space(SortLen)
            Mid(SortArray(TotSortSub), 1, 40) = sEventName
            ' The codes AH, BS and CM make an ascending sort on the whole row place each group's
            ' header, then its sequence line, then its members together under the shared 40-column
            ' name.
            Mid(SortArray(TotSortSub), 41, 2) = "AH"
            Mid(SortArray(TotSortSub), 43, 8) = EventSub
            'Write the Group sequence
            AddSortSub(TotSortSub, MaxSortSub, SortArray)
            SortArray(TotSortSub) = Space(SortLen)
            Mid(SortArray(TotSortSub), 1, 40) = sEventName
            Mid(SortArray(TotSortSub), 41, 2) = "BS"
            Mid(SortArray(TotSortSub), 43, 8) = EventSub
        Next EventSub
        QSort(SortArray, 1, TotSortSub, sSortOrder)

        ' Every group adds two rows, so this exit happens only when the file held no groups, and
        ' in that case the file is not rewritten.
        If TotSortSub = 0 Then
            Exit Sub
        End If

        '   Write the Member and Group records - in that order
        sX = SystemFilePath & "\MBGroups1.Txt"
        ' Output goes to a temporary file first; the original is deleted and the temporary file
        ' renamed only after every line has been written.
        FileOpen(2, SystemFilePath & "\MBGroups1.Txt", OpenMode.Output) ' Open file.

        For SortSub = 1 To TotSortSub
            sSortKey = Mid(SortArray(SortSub), 41, 2)
            ' AH rows carry the group number. The header's date, type, notes, qualify and calendar
            ' values come from the shared arrays filled by ReadGroups, indexed by the number
            ' assigned while reading the file.
            If sSortKey = "AH" Then

                sRecType = "H"
                EventSub = Val(Mid(SortArray(SortSub), 43, 8))
                CurrentGroup = EventName(EventSub)
                sGrpRecName = CurrentGroup
                sGrpRecType = "H"
                sGrpDate = EventDates(EventSub)
                sGrpTypeID = CStr(EventType(EventSub))
                sGrpTypeName = ""
                sGrpMemberUID = ""
                sGrpMemberName = ""
                sGrpNotes = EventNotes(EventSub)
                sCardUID = ""
                sQualify = EventQualify(EventSub)
                CalendarFrequency = EventCalendarFrequency(EventSub)
                CalendarPeriod = EventCalendarPeriod(EventSub)
                WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
            End If
            ' BS rows reuse the EventSub and CurrentGroup set by the AH row sorted just before, so
            ' the sequence line depends on that ordering.
            If sSortKey = "BS" Then
                sGrpRecName = CurrentGroup
                sGrpRecType = "S"
                sGrpDate = ""
                sGrpTypeID = ""
                sGrpTypeName = ""
                sGrpMemberUID = ""
                sGrpMemberName = ""
                sGrpNotes = EventSequence(EventSub)
                sCardUID = ""
                sQualify = ""
                WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
            End If

            If sSortKey = "CM" Then
                sRecType = "M"
                ' CM rows carry the membership row number, from which the group, note and UID are
                ' read.
                MBSub = Val(Mid(SortArray(SortSub), 43, 8))
                EventSub = AryMBEventSub(MBSub)
                CurrentGroup = EventName(EventSub)
                sOutDate = ""
                sNote = AryMBMemberNote(MBSub)
                sCardUID = AryMBMemberUID(MBSub)
                'Get details of the Member from the Cards file
                CardSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                sX = CrdName(CardSub)
                If CardSub > 0 Then
                    sGrpRecName = CurrentGroup
                    sGrpRecType = "M"
                    sGrpDate = ""
                    sGrpTypeID = ""
                    sGrpTypeName = ""
                    sGrpMemberUID = sCardUID
                    sGrpMemberName = CrdName(CardSub)
                    sGrpNotes = sNote
                    sCardUID = ""
                    sQualify = ""
                    WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
                End If
            End If
        Next SortSub

        '   Write the Group types
        For I = 1 To TotGroupTypeSub
            sGrpRecName = "GroupType"
            sGrpRecType = "T"
            sGrpDate = ""
            sGrpTypeID = GroupTypeID(I)
            sGrpTypeName = GroupTypeName(I)
            sGrpMemberUID = ""
            sGrpMemberName = ""
            sGrpNotes = ""
            sCardUID = ""
            sQualify = ""
            WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)

        Next I
        FileClose(2)
        ' The original file is deleted first because Rename raises an error when the target name
        ' already exists.
        If GroupsFileName <> "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                Kill(SystemFilePath & "\" & GroupsFileName)
            End If
        End If
        Rename(SystemFilePath & "\MBGroups1.Txt", SystemFilePath & "\" & GroupsFileName)
        ' The file is now in name order, so the group numbers are read again for the next pass.
        ReadGroups(TotGroups, MaxGroups)
        DisplayEventList(TotGroups)

        ' Checks are cleared so the next join or remove starts from an empty selection, and the
        ' label then reports the last action.
        For CardSubx = 0 To List1.Items.Count - 1
            List1.SetItemChecked(CardSubx, False)
        Next CardSubx
        For EventSubx = 0 To List2.Items.Count - 1
            List2.SetItemChecked(EventSubx, False)
        Next EventSubx

        If Direction = "R" Then
            LblAllocated.Text = "Joined"
        Else
            LblAllocated.Text = "Removed"
        End If

    End Sub
    ''' <summary>
    ''' Blanks a membership row instead of removing it, so row numbers already found stay valid; the
    ''' writing loop skips rows whose group is 0 or whose UID is empty.
    ''' </summary>
    Private Sub ZeroThisMember(ByRef MBSub As Short)
        AryMBEventSub(MBSub) = 0
        AryMBMemberUID(MBSub) = ""
        AryMBMemberNote(MBSub) = ""
    End Sub

    ''' <summary>
    ''' Appends a membership row using the shared EventSub and DataItems slots 3 (UID) and 5 (note).
    ''' The arrays grow by 200, so with MaxMBSub starting at 0 the first call gives them 201 slots.
    ''' </summary>
    Private Sub RecordThisMemberAndGroup()
        TotMBSub = TotMBSub + 1
        If TotMBSub > MaxMBSub Then
            MaxMBSub = MaxMBSub + 200
            ReDim Preserve AryMBEventSub(MaxMBSub)
            ReDim Preserve AryMBMemberUID(MaxMBSub)
            ReDim Preserve AryMBMemberNote(MaxMBSub)
        End If
        sCrtName = DataItems(4)
        AryMBEventSub(TotMBSub) = EventSub
        AryMBMemberUID(TotMBSub) = DataItems(3)
        AryMBMemberNote(TotMBSub) = DataItems(5)

    End Sub


    ''' <summary>
    ''' The left button removes members from groups, and the right button joins them.
    ''' </summary>
    Private Sub CmdLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeft.Click
        Direction = "L"
        AllocateMembers(Direction)
    End Sub

    Private Sub CmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRight.Click
        Direction = "R"
        AllocateMembers(Direction)
    End Sub

    ''' <summary>
    ''' Closes without setting ExitOkay, unlike Exit_Renamed.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ExitOkay = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves to the next sort slot and grows the array by 200 when it runs past the end; callers
    ''' then fill SortArray at the new TotSortSub.
    ''' </summary>
    Private Sub AddSortSub(ByRef TotSortSub As Short, ByRef MaxSortSub As Short, ByRef SortArray() As String)
        TotSortSub = TotSortSub + 1
        If TotSortSub > MaxSortSub Then
            MaxSortSub = MaxSortSub + 200
            ReDim Preserve SortArray(MaxSortSub)
        End If
    End Sub
    ''' <summary>
    ''' Prepares the form: the marker file, card and category lists, the group list and the current
    ''' group.
    ''' </summary>
    Private Sub EventsAllocation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ExitOkay = False

        'Delete GroupsInUse
        FileOpen(9, SystemFilePath & "\GroupsInUse.Txt", OpenMode.Output)
        PrintLine(9, "Groups in Use")
        FileClose(9)

        ' Card details are read only once; if Escape was pressed during that read, the rest of the
        ' setup is skipped.
        If Not CustomersHaveBeenRead Then ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        If EscapeKeyPressed Then Exit Sub

        LoadComboList1(CrdName, TotCardSub)
        ReDim CrdEventNote(TotCardSub)

        SetupLists()

        ReadGroups(TotGroups, MaxGroups)

        ' With no groups, both lists and the join button are disabled; the remove button stays
        ' enabled, but AllocateMembers exits when no group is checked.
        If TotGroups = 0 Then
            sX = "Please enter one or more Groups - use 'Maintain a Group'" & vbNewLine
            N = MsgBox(sX, MsgBoxStyle.OkOnly, "No Groups")
            List1.Enabled = False
            List2.Enabled = False
            CmdRight.Enabled = False
            ExitOkay = False

        End If

        ' CurrentGroup defaults to the first group, and EventSub becomes its number, or stays 0 if
        ' no name matches.
        If EventName(1) <> "" Then CurrentGroup = EventName(1)

        'Set the EventSub to the one in the Combolist
        EventSub = 0
        For I = 1 To TotGroups
            If EventName(I) = CurrentGroup Then
                EventSub = I
                Exit For
            End If
        Next I

        ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)

        DisplayEventList(TotGroups)

        LblAllocated.Text = ""

        HelpContextID = 2520
    End Sub
    ''' <summary>
    ''' Items carry the card subscript 1 to TotCardSub as ItemID, which AllocateMembers uses to look
    ''' up CrdCardStrUID.
    ''' </summary>
    Sub LoadComboList1(ByRef CrdName() As String, ByRef TotCardSub As Short)

        List1.Items.Clear()
        For I = 1 To TotCardSub
            List1.Items.Add(New CLstItem(CrdName(I), I))
        Next I

    End Sub

    ''' <summary>
    ''' List2 items carry group numbers 1 to TotGroups from EventName as ItemID; calling the handler
    ''' clears the label as a selection change would.
    ''' </summary>
    Sub DisplayEventList(ByRef TotGroups As Object)

        List2.Items.Clear()
        For I = 1 To TotGroups
            List2.Items.Add(New CLstItem(EventName(I), I))
        Next I

        List2_SelectedIndexChanged(List2, New System.EventArgs())

    End Sub


    Private Sub EventsAllocation_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If FileExist(SystemFilePath & "\GroupsInUse.Txt", GotError) Then
            Kill(SystemFilePath & "\GroupsInUse.Txt")
        End If


    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        LblAllocated.Text = ""
    End Sub

    ''' <summary>
    ''' Shift-click checks a range from the first checked item to the clicked item. Example: with
    ''' item 2 checked, a Shift-click on item 5 checks items 3, 4 and 5; if the first checked item
    ''' lies after the clicked one, only the clicked item is checked.
    ''' </summary>
    Private Sub List1_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List1.MouseUp

        ' Integer division turns MouseButtons and ModifierKeys into small flag numbers; Shift
        ' alone gives 1, so Shift with Ctrl (3) or Alt (5) is not a range click.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Shift = 1 Then '                     '1 = SHIFT PRESSED
            FirstCheck = -1
            LastCheck = List1.SelectedIndex
            For I = 0 To List1.Items.Count - 1
                If List1.GetItemChecked(I) And FirstCheck = -1 Then
                    FirstCheck = I
                End If
                If FirstCheck > -1 And (I > FirstCheck And I <= LastCheck) Then
                    List1.SetItemChecked(I, True)
                End If
            Next I
            List1.SetItemChecked(LastCheck, True)
        End If

    End Sub
    Private Sub List2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List2.SelectedIndexChanged
        LblAllocated.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the three category combos from the custom list entries of CardType, chosen by
    ''' CustomListNbr 1 to 3. Each combo gets a leading " All entries" item with ItemID 0 before its
    ''' first real entry, and real entries carry their CustomList subscript.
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
                    NbrLst1 = NbrLst1 + 1
                    CmbList1.Items.Add(New CLstItem(CustomListText(I), I))

                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst2 = NbrLst2 + 1
                    CmbList2.Items.Add(New CLstItem(CustomListText(I), I))

                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst3 = NbrLst3 + 1
                    CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
                End If
            End If
        Next I

        If NbrLst1 > 0 Then CmbList1.Text = CmbList1.Items.Item(0).ToString
        If NbrLst2 > 0 Then CmbList2.Text = CmbList2.Items.Item(0).ToString
        If NbrLst3 > 0 Then CmbList3.Text = CmbList3.Items.Item(0).ToString

        ' A heading not set by any entry falls back to the general custom list name.
        If sList1Hdg = "" Then sList1Hdg = CustomList1Name
        If sList2Hdg = "" Then sList2Hdg = CustomList2Name
        If sList3Hdg = "" Then sList3Hdg = CustomList3Name

        LblList1.Text = sList1Hdg
        LblList2.Text = sList2Hdg
        LblList3.Text = sList3Hdg

    End Sub

    ''' <summary>
    ''' Escape closes the form, and F1 opens help at the HelpContextID set on load.
    ''' </summary>
    Private Sub EventsAllocation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If


    End Sub

End Class
