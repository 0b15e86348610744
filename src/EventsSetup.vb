' Builds and saves named groups of cards. The left checked list offers candidate cards, optionally
' filtered by one of three custom category lists, and the right list holds the members of the
' group being edited. Moves between the lists go through shared globals: CardSub, TotEventMembers,
' EventMemberUID, EventMemberNote and CrdEventNote. Each member's note lives in CrdEventNote by
' card index and is copied in from the note box whenever the right-list selection is committed.
' Saving writes the current group's records to a temporary file, copies every other group's lines
' from the existing groups file, deletes that file and renames the temporary one into its place.
' Switching group, starting a new one or exiting saves first, and ExitOkay reports whether that
' save got through.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class EventsSetup
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Selected index of the category combo tied to the checked option button, or 0 when that combo
    ''' has no selection.
    ''' </summary>
    Public iListIndex As Short
	''' <summary>
	''' Set to True by both move buttons and to False at load. CmdNew saves the shown group first
	''' only when it is True.
	''' </summary>
	Dim EventChanged As Boolean
	''' <summary>
	''' While True, SaveThisEvent returns at once, so setting CmbEvent.Text during load or new-group
	''' setup cannot write the file.
	''' </summary>
	Dim LoadingForm As Boolean
	Dim sOldEvent As String
    Dim lstItem As New CLstItem

    ''' <summary>
    ''' Mirrors the box into sGrpQualify, which SaveThisEvent writes as the qualify field of the
    ''' header record.
    ''' </summary>
    Private Sub ChkQualify_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ChkQualify.CheckStateChanged
        If ChkQualify.CheckState = CheckState.Checked Then
            sGrpQualify = "Q"
        Else
            sGrpQualify = ""
        End If

    End Sub

    ''' <summary>
    ''' Saves the group that was shown (passing -1, so member notes are cleared once written) and
    ''' stops if that save set ExitOkay to False. It then finds the newly chosen group by exact
    ''' name, fills the header fields, loads its members into the right list and rebuilds the left
    ''' list around them.
    ''' </summary>
    Private Sub CmbEvent_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbEvent.SelectedIndexChanged
        NotSaveBlankEvent = -1
        Call SaveThisEvent()
        If Not ExitOkay Then Exit Sub

        ' The save has just rewritten the groups file, so the group arrays are read again before
        ' the lookup.
        Call ReadGroups(TotGroups, MaxGroups)
        CurrentGroup = CmbEvent.Text
        sOldEvent = CurrentGroup
        ' Stays 0 when no group has this exact name; the header fields are then left as they are.
        EventSub = 0
        '@ Check for existing Group
        For I = 1 To TotGroups
            If EventName(I) = CurrentGroup Then
                EventSub = I
                Exit For
            End If
        Next I
        If EventSub > 0 Then
            ' populate fields
            TxtEventNote.Text = EventNotes(EventSub)
            TxtDate.Text = EventDates(EventSub)
            ' N is the stored type ID, turned back into a display name through GroupTypeID.
            ' Setting CmbTypes.Text fires TextChanged, which updates sCrtGroupType for the next
            ' save.
            N = EventType(EventSub) 'IMPORTANT: store new event type
            sX = ""
            For I = 1 To TotGroupTypeSub
                If GroupTypeID(I) = N Then
                    sX = GroupTypeName(I)
                    Exit For
                End If
            Next I
            '~ if the group type is not allocated, show it
            If sX = "" Then sX = "Not Allocated"
            CmbTypes.Text = sX
            '@ get calendar settings
            N = EventCalendarFrequency(EventSub)
            ' A frequency above 0 means the group appears in the calendar. Otherwise the period is
            ' forced to "Dont Show" both on screen and in the array.
            If N > 0 Then
                ChkCalendar.Checked = True
                TxtFreq.Text = CStr(EventCalendarFrequency(EventSub))
                CmbDayMonths.Text = EventCalendarPeriod(EventSub)
            Else
                ChkCalendar.Checked = False
                TxtFreq.Text = CStr(EventCalendarFrequency(EventSub))
                CmbDayMonths.Text = "Dont Show"
                EventCalendarPeriod(EventSub) = "Dont Show"
            End If
            '@ See if qualifying meeting
            If EventQualify(EventSub) = "Q" Then
                ChkQualify.CheckState = CheckState.Checked
                sGrpQualify = "Q"
            Else
                ChkQualify.CheckState = CheckState.Unchecked
                sGrpQualify = ""
            End If
        End If
        ' The count this leaves in TotEventMembers drives DisplayList2, which reads EventMemberUID
        ' and EventMemberNote up to that count.
        ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)
        DisplayList2(TotEventMembers)

        ' Runs after the right list is filled so the new group's members are left out of the left
        ' list.
        FillTheMembersList()

    End Sub

    Private Sub CmbTypes_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbTypes.TextChanged
        ' SaveThisEvent maps this name back to a type ID by exact match; a typed name that matches
        ' no type saves as type 0.
        sCrtGroupType = CmbTypes.Text
    End Sub

    Private Sub CmbTypes_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbTypes.Leave
        ' Catches text typed into the box as well as picked items.
        sCrtGroupType = CmbTypes.Text
    End Sub
    ''' <summary>
    ''' Checks every item in the left list, ready for CmdRight.
    ''' </summary>
    Private Sub CmdAll1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll1.Click
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, True)
        Next I

    End Sub

    ''' <summary>
    ''' Checks every item in the right list, ready for CmdLeft.
    ''' </summary>
    Private Sub CmdAll2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll2.Click
        For i = 0 To List2.Items.Count - 1
            List2.SetItemChecked(i, True)
        Next i

    End Sub

    Private Sub CmdFillList_Click_1(sender As Object, e As EventArgs) Handles CmdFillList.Click
        Call FillTheMembersList()
    End Sub

    ''' <summary>
    ''' Rebuilds the left list from every card 1 to TotCardSub. It applies the category chosen on
    ''' whichever option button is checked, and skips any card already in the right list.
    ''' </summary>
    Private Sub FillTheMembersList()
        ReqdCategoryNo = 0
        ReqdCategoryID = 0
        If Opt1.Checked = True Then
            iListIndex = CmbList1.SelectedIndex
            ' With no selection ReqdCategoryNo stays 0, so no filter is applied and every card
            ' passes.
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 1
                ' The combo item's ItemID is the custom-list index given by SetupLists;
                ' CustomListID turns it into the category ID that the card fields hold.
                sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked = True Then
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
        ElseIf Opt3.Checked = True Then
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
            ' The filter applies only when both the list number and the category ID are positive.
            ' For example, Opt2 with category ID 7 keeps just the cards whose CrdList2 value is 7.
            If ReqdCategoryNo > 0 And ReqdCategoryID > 0 Then
                If ReqdCategoryNo = 1 And CrdList1(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 2 And CrdList2(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 3 And CrdList3(CardSub) <> ReqdCategoryID Then Okay = False
            End If
            If Okay Then
                ' Linear scan of the right list for each card, so the cost grows with cards times
                ' members.
                For i = 0 To List2.Items.Count - 1
                    sItem = List2.Items.Item(i)
                    If sItem.ItemID = CardSub Then Okay = False
                Next i
            End If
            If Okay Then
                ' ItemID carries the card index so later moves and saves can index the Crd arrays
                ' directly.
                List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
            End If
        Next CardSub
    End Sub

    ''' <summary>
    ''' Moves checked right-list members back to the left list. Unchecked items are gathered into
    ''' temp, and the right list is then cleared and rebuilt from them, so no item is removed while
    ''' the loop is still indexing the list.
    ''' </summary>
    Private Sub CmdLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeft.Click
        ' Elements 0 to Count; only slots 1 to N are used, and N can never exceed Count.
        Dim temp(List2.Items.Count) As Short

        N = 0
        For ListSub = 0 To CShort(List2.Items.Count - 1)
            If List2.GetItemChecked(ListSub) Then
                '~ Remove this item from List1
                '@ Get existing sub
                sItem = List2.Items.Item(ListSub)
                CardSub = sItem.ItemID
                Okay = True
                ' A card already in the left list is not added a second time.
                For L = 0 To List1.Items.Count - 1
                    sItem = List1.Items.Item(L)
                    If sItem.ItemID = CardSub Then Okay = False
                Next L
                '~ if we haven't already got this one in List 1 then add it
                If Okay Then
                    If CardSub > 0 Then
                        sCardUID = CrdCardStrUID(CardSub)
                        List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
                        '~ Now remove from the Event array
                        For I = 1 To TotEventMembers
                            If EventMemberUID(I) = sCardUID Then
                                EventMemberUID(I) = ""
                                EventMemberNote(I) = ""
                            End If
                        Next I
                        TotEventMembers = TotEventMembers - 1
                        ' The note is cleared so it does not come back if the card is added to a
                        ' group again.
                        CrdEventNote(CardSub) = ""
                    End If
                End If
            Else
                '@ not this one so build a new temp array
                N = N + 1
                sItem = List2.Items.Item(ListSub)
                temp(N) = sItem.ItemID
            End If
        Next ListSub
        '@ clear and rebuild array
        List2.Items.Clear()
        For I = 1 To N
            CardSub = temp(I)
            If CardSub > 0 Then
                List2.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
            End If
        Next I
        '@ They will need to save the Event List again
        TxtMemNote.Text = ""
        ' Marks the group as changed so that CmdNew saves it before starting another.
        EventChanged = True
        If CurrentGroup = "" Then CurrentGroup = CmbEvent.Text
    End Sub

    ''' <summary>
    ''' Optionally saves the shown group, then asks for a new name. An empty answer or a name
    ''' already used, ignoring case, is rejected; otherwise the form is cleared for the new group
    ''' and the left list refilled.
    ''' </summary>
    Private Sub CmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNew.Click
        '@ Store the last event list, if any
        If EventChanged = True Then
            NotSaveBlankEvent = -1
            Call SaveThisEvent()
        End If
        '@ Get the new event name
        Call ReadGroups(TotGroups, MaxGroups)
        ' The save writes the shown group first, so its place is found again for a later save.
        EventSub = 0
        For I = 1 To TotGroups
            If EventName(I) = CurrentGroup Then
                EventSub = I
                Exit For
            End If
        Next I
        ' InputBox returns an empty string both on Cancel and on an empty entry, so both count as
        ' cancelled.
        sX = InputBox("Please enter a Group name", "Group Name")
        '@ Return if cancelled
        If sX = "" Then
            N = MsgBox("New Group cancelled")
        Else
            Okay = True
            For I = 1 To TotGroups
                ' Compared in upper case, so "Juniors" and "JUNIORS" clash here, while selection
                ' lookups elsewhere compare names exactly.
                If UCase(EventName(I)) = UCase(sX) Then
                    Okay = False
                    Exit For
                End If
            Next I
            If Okay = False Then
                N = MsgBox("This Group already exists")
            Else
                CurrentGroup = sX
                sOldEvent = CurrentGroup
                ' Added as a plain string, whereas load adds CLstItem objects.
                CmbEvent.Items.Add(sX)
                ' The selection change must not save the members still shown under the new name.
                LoadingForm = True
                CmbEvent.Text = sX
                LoadingForm = False
                ' With EventSub 0, a save of the new group takes its sequence text from slot 0 of
                ' EventSequence.
                EventSub = 0
                List2.Items.Clear()
                TxtDate.Text = ""
                TxtEventNote.Text = ""
                TxtMemNote.Text = ""
                TotEventMembers = 0
                ChkCalendar.Checked = False
                TxtFreq.Text = ""
                CmbDayMonths.Text = "Days"
                ' The right list is empty now, so every card passing the category filter appears
                ' on the left.
                Call FillTheMembersList()
            End If
        End If
    End Sub

    Private Sub CmdNone1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNone1.Click
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, False)
        Next I
    End Sub

    Private Sub CmdNone2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNone2.Click
        For i = 0 To List2.Items.Count - 1
            List2.SetItemChecked(i, False)
        Next i
    End Sub

    ''' <summary>
    ''' Mirrors CmdLeft. Checked left items that are not already on the right are appended to the
    ''' right list and to the member arrays, and the unchecked items are rebuilt into the left list
    ''' through temp.
    ''' </summary>
    Private Sub CmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRight.Click
        Dim CrdFirstUID As Short
        Dim temp(List1.Items.Count) As Short

        CrdFirstUID = List1.TopIndex
        N = 0
        For i = 0 To List1.Items.Count - 1
            If List1.GetItemChecked(i) Then
                '@ Get sub and description
                sItem = List1.Items.Item(i)
                sX = sItem.Text
                CardSub = sItem.ItemID
                Okay = True
                For L = 0 To List2.Items.Count - 1
                    sItem = List2.Items.Item(L)
                    If sItem.ItemID = CardSub Then Okay = False
                Next L
                '~ if we haven't already got this one in List 2 then add it
                If Okay Then
                    If CardSub > 0 Then
                        '@ Get the Member Type (iNumber)
                        sCardUID = CrdCardStrUID(CardSub).ToString
                        '~ add them to the Event array
                        List2.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
                        ' Members are appended after the current count, so a new slot never
                        ' overwrites an existing one.
                        TotEventMembers = TotEventMembers + 1
                        '@ Resize arrays
                        If TotEventMembers > MaxEventMembers Then
                            MaxEventMembers = MaxEventMembers + 200
                            ReDim Preserve EventMemberUID(MaxEventMembers)
                            ReDim Preserve EventMemberNote(MaxEventMembers)
                        End If
                        ' Stored by UID string; DisplayList2 turns UIDs back into card indices
                        ' with BinarySearch over CrdCardStrUID.
                        EventMemberUID(TotEventMembers) = sCardUID
                        EventMemberNote(TotEventMembers) = ""
                        CrdEventNote(CardSub) = ""
                    End If
                End If

            Else
                '@ not this one so build a new temp array
                N = N + 1
                sItem = List1.Items.Item(i)
                temp(N) = sItem.ItemID
            End If
        Next i
        '~ clear and rebuild array
        List1.Items.Clear()
        For I = 1 To N
            CardSub = temp(I)
            If CardSub > 0 Then
                List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
            End If
        Next I
        '@ Get the top index
        N = -1
        If List1.Items.Count > 0 Then
            If List1.Items.Count >= 6 Then
                N = 7
            Else
                N = List1.Items.Count
            End If
        End If
        '@ They will need to save the Event List again
        EventChanged = True
        If CurrentGroup = "" Then CurrentGroup = CmbEvent.Text

    End Sub

    ''' <summary>
    ''' Passes 0, unlike selection change, New and Exit, which pass -1.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click
        ' The group stays on screen, so its notes are kept for the next save.
        NotSaveBlankEvent = 0
        Call SaveThisEvent()
    End Sub

    ''' <summary>
    ''' Checks the calendar settings, group name, member list and date, then rewrites the groups
    ''' file. The file gets one header record "H", then one sequence record "S", then a member
    ''' record "M" for each right-list item, followed by every other group's lines copied from the
    ''' old file. Any check that stops the save sets ExitOkay to False, so callers can stay on the
    ''' group.
    ''' </summary>
    Private Sub SaveThisEvent()
        '@ We will save this Event into ListSub
        '@ User should have checked the event name in the list !
        Dim J, S As Short
        Dim sType As String

        ' Returns without touching ExitOkay, so the caller sees whatever value it held before.
        If LoadingForm = True Then Exit Sub
        Okay = True
        ' Val reads leading digits only, so "12abc" gives 12 and non-numeric text gives 0.
        Frequency = CShort(Val(TxtFreq.Text))
        ' With the calendar box checked, a frequency of 0 is accepted only with "Once", which
        ' becomes 1. A positive frequency is accepted with any period but "Dont Show", and with
        ' "Once" only when it is exactly 1. For example, 3 with "Weeks" passes and 2 with "Once"
        ' is refused.
        If ChkCalendar.Checked = True Then
            '@ some differnt checks for calendar settings
            If Frequency = 0 Then
                If CmbDayMonths.Text = "Once" Then
                    Frequency = 1
                    Okay = True
                End If
                If CmbDayMonths.Text <> "Once" Then
                    N = MsgBox("Please indicate the Calendar frequency", MsgBoxStyle.Information, "Confirm Frequency")
                    Okay = False
                    ExitOkay = False
                    Exit Sub
                End If
            Else
                If (CmbDayMonths.Text = "Once" And Frequency <> 1) Or (CmbDayMonths.Text = "Dont Show") Then
                    N = MsgBox("Please indicate the Calendar frequency time period", MsgBoxStyle.Information, "Confirm Frequency")
                    Okay = False
                    ExitOkay = False
                    Exit Sub
                End If
            End If
            CalendarFrequency = Frequency
            CalendarPeriod = CmbDayMonths.Text
        Else
            ' With the calendar box cleared, a nonzero frequency stops the save instead of being
            ' discarded.
            If Frequency = 0 Then
                Okay = True
            Else
                N = MsgBox("Do you want this Group shown in the Calendar", MsgBoxStyle.Information, "Confirm Settings")
                Okay = False
                ExitOkay = False
                Exit Sub
            End If
            CalendarFrequency = 0
            CalendarPeriod = "Dont Show"
        End If

        ' Elements 0 to 8 receive the parsed fields of each old-file line; ReDim without Preserve
        ' empties the array.
        ReDim DataItems(8)

        ' Check for an empty CurrentGroup
        If CmbEvent.Text = "" Or CurrentGroup = "" Then
            N = MsgBox("There is no current Group to save", MsgBoxStyle.OkOnly, "No Group name")
            ExitOkay = False
            Exit Sub
        End If
        '@ Check that there are event members to store
        ExitOkay = True
        If List2.Items.Count = 0 Then
            '@ should maybe delete this event now !
            N = MsgBox("Please enter some Members for the Group", MsgBoxStyle.OkOnly, "No details")
            ExitOkay = False
            Exit Sub
        End If
        ' An unreadable date sets ExitOkay to False but does not stop the save; the header then
        ' gets the empty sOutDate.
        If TxtDate.Text <> "" Then
            sX = TxtDate.Text
            Call CheckTheDate(sX, sOutDate)
            If sOutDate <> "" Then
                TxtDate.Text = sOutDate
            Else
                ExitOkay = False
            End If
        Else
            sOutDate = ""
        End If
        ' Running the selection handler copies the note box into CrdEventNote for the last shown
        ' member before the notes are written.
        Call List2_SelectedIndexChanged(List2, New System.EventArgs())
        sX = SystemFilePath & "\MBGroups1.Txt"
        '@ Get this Event Type
        CrtGroupTypeNbr = 0
        For I = 1 To TotGroupTypeSub
            If GroupTypeName(I) = sCrtGroupType Then
                CrtGroupTypeNbr = GroupTypeID(I)
                Exit For
            End If
        Next I

        ' Both counters are rebuilt by the write itself: members of this group, plus one group for
        ' this header and one for each header line copied below.
        TotGroups = 0
        TotEventMembers = 0
        ' The temporary output uses file number 2, leaving number 1 for reading the old file.
        FileOpen(2, SystemFilePath & "\MBGroups1.Txt", OpenMode.Output)
        For I = 0 To List2.Items.Count - 1
            ' The header and sequence records go out once, just before the first member. Since an
            ' empty list was refused above, each saved group has at least one member line.
            If I = 0 Then
                sGrpRecName = CurrentGroup
                sGrpRecType = "H"
                sGrpDate = sOutDate
                sGrpTypeID = CrtGroupTypeNbr
                sGrpTypeName = ""
                sGrpMemberUID = ""
                sGrpMemberName = ""
                sGrpNotes = TxtEventNote.Text
                sCardUID = ""
                sQualify = sGrpQualify
                CalendarFrequency = CalendarFrequency
                CalendarPeriod = CalendarPeriod
                Call WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
                '@ save the sequence record
                sGrpRecName = CurrentGroup
                sGrpRecType = "S"
                sGrpDate = ""
                sGrpTypeID = ""
                sGrpTypeName = ""
                sGrpMemberUID = ""
                sGrpMemberName = ""
                ' The sequence text comes from EventSub, the group found at the last selection, at
                ' load or when New reads the groups again.
                sGrpNotes = EventSequence(EventSub)
                sQualify = ""
                Call WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
                '~ update the account of groups
                TotGroups = TotGroups + 1
            End If
            '@ Write member record
            sType = "M"
            sItem = List2.Items.Item(I)
            CardSub = sItem.ItemID

            sCardUID = CrdCardStrUID(CardSub)
            If CardSub > 0 Then
                sGrpRecName = CurrentGroup
                sGrpRecType = "M"
                sGrpDate = ""
                sGrpTypeID = ""
                sGrpTypeName = ""
                sGrpMemberUID = sCardUID
                sGrpMemberName = CrdName(CardSub)
                sGrpNotes = CrdEventNote(CardSub)
                sQualify = ""
                Call WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
                TotEventMembers = TotEventMembers + 1
                '@ If this is the same member then update the original member's Event Note
                N = 0
                ' Finds the member's slot by UID among slots 1 to the running count and copies the
                ' current note there, so the arrays agree with the file.
                For J = 1 To TotEventMembers
                    If EventMemberUID(J) = sCardUID Then
                        N = J
                        Exit For
                    End If
                Next J
                If N > 0 Then EventMemberNote(N) = CrdEventNote(CardSub)
                '@ DON'T always erase this note !! - it can be useful for reports
                '@ extra condition in if to retain Group notes if user elects so
                If NotSaveBlankEvent <> 0 Then CrdEventNote(CardSub) = ""
            End If
        Next I
        '@ now copy all the other Events from the original file, if any
        If GroupsFileName <> "" Then
            ' Every old line whose first field names another, non-empty group is copied as it
            ' stands. Old lines of the current group are dropped, since its records were just
            ' written. A second field of "H" marks a group header.
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) <> 0 Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                S = 3
                Do Until EOF(1)
                    sTxt = LineInput(1)
                    Call ParseTabs(sTxt, DataItems, S, sFileAbbr)
                    If DataItems(1) <> CurrentGroup And DataItems(1) <> "" Then
                        PrintLine(2, sTxt)
                        '@ Update account counters
                        If DataItems(2) = "H" Then
                            TotGroups = TotGroups + 1
                        End If
                    End If
                Loop
                FileClose(1)
                ' The old file is removed so that the rename below does not find its target
                ' already there.
                Kill((SystemFilePath & "\" & GroupsFileName))
            End If
        End If
        FileClose(2)
        Rename(SystemFilePath & "\MBGroups1.Txt", SystemFilePath & "\" & GroupsFileName)
        ' Reset so that a later caller has to choose again whether notes are cleared.
        NotSaveBlankEvent = 0
        N = MsgBox("The " & CurrentGroup & " Group has been saved", MsgBoxStyle.OkOnly, "Group Saved")

    End Sub

    ''' <summary>
    ''' Closes without saving once the user answers Yes.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        sX = "Any changes made will be lost - do you still wish to Cancel ?" & Chr(13) & Chr(10)
        N = MsgBox(sX, MsgBoxStyle.YesNo, "Confirm Cancel")
        If N = MsgBoxResult.No Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves with notes cleared and stays open if the list is empty or if Okay is False, which the
    ''' calendar checks in SaveThisEvent set. Otherwise it sets ExitOkay to True for the caller and
    ''' closes.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        NotSaveBlankEvent = -1
        Call SaveThisEvent()
        If Not Okay Then Exit Sub
        If List2.Items.Count = 0 Then Exit Sub
        ExitOkay = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the GroupsInUse marker, reads cards if needed, fills the period and category combos,
    ''' reads the groups and shows the first one, then loads its members, the left list and the type
    ''' combo.
    ''' </summary>
    Private Sub EventsSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' While this is False, the selection handler stops right after its guarded save, so
        ' setting CmbEvent.Text below does not load a group a second time.
        ExitOkay = False
        FileOpen(9, SystemFilePath & "\GroupsInUse.Txt", OpenMode.Output)
        PrintLine(9, "Groups in Use")
        FileClose(9)
        If DebugMode = "ON" Then
            If CustomersHaveBeenRead Then
                sX = "Yes"
            Else
                sX = "No"
            End If
            N = MsgBox("Have Customers have been read = " & sX, MsgBoxStyle.OkCancel)
        End If
        If Not CustomersHaveBeenRead Then
            Call ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        End If
        ' Leaves the lists empty when EscapeKeyPressed is set.
        If EscapeKeyPressed Then Exit Sub
        List1.Items.Clear()
        List2.Items.Clear()
        LoadingForm = True
        CmbDayMonths.Items.Clear()

        ' Only the text of these items is used; "Dont Show" and "Once" must match the strings
        ' tested in SaveThisEvent.
        CmbDayMonths.Items.Add(New CLstItem("Dont Show", 1))
        CmbDayMonths.Items.Add(New CLstItem("Days", 2))
        CmbDayMonths.Items.Add(New CLstItem("Weeks", 3))
        CmbDayMonths.Items.Add(New CLstItem("Months", 4))
        CmbDayMonths.Items.Add(New CLstItem("Once", 5))
        CmbDayMonths.Text = "Dont Show"
        ' One note per card, indexed 0 to TotCardSub; ReDim clears any earlier notes.
        ReDim CrdEventNote(TotCardSub)
        Call SetupLists()
        Call ReadGroups(TotGroups, MaxGroups)
        CmbEvent.Items.Clear()
        For I = 1 To TotGroups
            CmbEvent.Items.Add(New CLstItem(EventName(I), I))
        Next I
        EventSub = 0
        If TotGroups > 0 Then
            If EventName(1) <> "" Then
                CurrentGroup = EventName(1)
                sOldEvent = CurrentGroup
                CmbEvent.Text = CurrentGroup
                TxtEventNote.Text = EventNotes(1)
                TxtDate.Text = EventDates(1)
                N = EventCalendarFrequency(1)
                If N > 0 Then
                    ChkCalendar.Checked = True
                    TxtFreq.Text = CStr(EventCalendarFrequency(1))
                    CmbDayMonths.Text = EventCalendarPeriod(1)
                Else
                    ChkCalendar.Checked = False
                    TxtFreq.Text = CStr(EventCalendarFrequency(1))
                    CmbDayMonths.Text = EventCalendarPeriod(1)
                End If
                If EventQualify(1) = "Q" Then
                    ChkQualify.CheckState = CheckState.Checked
                Else
                    ChkQualify.CheckState = CheckState.Unchecked
                End If
            End If
            ' EventSub is the first group's index here; the type lookup and the next save's
            ' sequence text both depend on it.
            EventSub = 0
            For I = 1 To TotGroups
                If EventName(I) = CurrentGroup Then
                    EventSub = I
                    Exit For
                End If
            Next I
            CardPhoneNotRqd = True
            Call ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)
            Call DisplayList2(TotEventMembers)
        End If
        ' Runs after the right list is filled so current members are left out; no category filter
        ' applies at load.
        Call LoadList1(CrdName, TotCardSub)
        CmbTypes.Items.Clear()
        For I = 1 To TotGroupTypeSub
            CmbTypes.Items.Add(New CLstItem(GroupTypeName(I), I))
        Next I
        J = 0
        ' With no groups EventSub is 0, so EventType(0) is looked up. If no ID matches, J stays 0
        ' and GroupTypeName(0) is shown.
        N = EventType(EventSub) 'event has stored its own type
        For I = 0 To TotGroupTypeSub
            If GroupTypeID(I) = N Then
                J = I
                Exit For
            End If
        Next I
        CmbTypes.Text = GroupTypeName(J)
        If TotGroupTypeSub > 0 Then
            sCrtGroupType = GroupTypeName(J)
            CmbTypes.Text = sCrtGroupType
        End If
        sCrtGroupType = CmbTypes.Text

        ' Nothing has been moved yet, so CmdNew will not save before a move is made.
        EventChanged = False
        LoadingForm = False
        ' Passed to HtmlHelp when F1 is pressed.
        HelpContextID = 2500

    End Sub

    ''' <summary>
    ''' Adds each card from 1 to TotCardSub that is not in the right list. For example, with cards 1
    ''' to 5 and cards 2 and 4 on the right, the left list gets 1, 3 and 5.
    ''' </summary>
    Public Sub LoadList1(ByRef CrdName() As String, ByRef TotCardSub As Short)
        List1.Items.Clear()
        For I = 1 To TotCardSub
            CardSub = 0
            For J = 1 To List2.Items.Count
                sItem = List2.Items.Item(J - 1)
                If sItem.ItemID = I Then
                    CardSub = sItem.ItemID
                Else
                End If
            Next J
            ' In debug mode, prompts for the first five cards only.
            If DebugMode = "ON" And I < 6 Then
                N = MsgBox("Loading left list, CardSub = " & CardSub, MsgBoxStyle.OkCancel)
            End If
            If CardSub = 0 Then
                List1.Items.Add(New CLstItem(CrdName(I), I))
            End If
        Next I
    End Sub
    ''' <summary>
    ''' Fills the three category combos from custom-list entries whose type is CardType, grouped by
    ''' list number 1 to 3. A combo that gets any entries starts with " All entries" (ItemID 0), and
    ''' its heading comes from its first entry's CustomListName; with no entries the heading falls
    ''' back to CustomList1Name, CustomList2Name or CustomList3Name.
    ''' </summary>
    Private Sub SetupLists()
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()
        For I = 1 To TotListSub

            ' Entries of other card types are skipped.
            If CustomListType(I) <> CardType Then GoTo JustNext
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

JustNext:
        Next I
        ' Shows " All entries" in each combo that received entries.
        If NbrLst1 > 0 Then CmbList1.Text = CmbList1.Items(0).ToString
        If NbrLst2 > 0 Then CmbList2.Text = CmbList2.Items(0).ToString
        If NbrLst3 > 0 Then CmbList3.Text = CmbList3.Items(0).ToString

        If sList1Hdg = "" Then sList1Hdg = CustomList1Name
        If sList2Hdg = "" Then sList2Hdg = CustomList2Name
        If sList3Hdg = "" Then sList3Hdg = CustomList3Name
        LblList1.Text = sList1Hdg
        LblList2.Text = sList2Hdg
        LblList3.Text = sList3Hdg
    End Sub
    ''' <summary>
    ''' Maps each stored UID to a card index with BinarySearch and lists the cards found, copying in
    ''' their notes; UIDs that give no positive index are skipped. LastCardSub is set to 0 first so
    ''' the handler does not write the note box into a card from the previous group.
    ''' </summary>
    Public Sub DisplayList2(ByRef TotEventMembers As Object)
        List2.Items.Clear()
        For I = 1 To TotEventMembers
            sCardUID = EventMemberUID(I)
            CardSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
            If CardSub > 0 Then
                List2.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
                CrdEventNote(CardSub) = EventMemberNote(I)
            End If
        Next I
        LastCardSub = 0
        Call List2_SelectedIndexChanged(List2, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Commits the note box to the member shown last, then shows the note of the selected member,
    ''' or of the first one when nothing is selected. SaveThisEvent and DisplayList2 call it
    ''' directly for the same commit.
    ''' </summary>
    Private Sub List2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List2.SelectedIndexChanged

        '@ Update the last index's notes
        If LastCardSub > 0 Then CrdEventNote(LastCardSub) = TxtMemNote.Text
        If List2.Items.Count > 0 Then
            N = List2.SelectedIndex
            If N = -1 Then N = 0
            sItem = List2.Items.Item(N)
            CardSub = sItem.ItemID
            If CardSub > 0 Then
                TxtMemNote.Text = CrdEventNote(CardSub)
                LastCardSub = CardSub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits the note on every key pressed in the right list; the key itself passes through
    ''' unchanged.
    ''' </summary>
    Private Sub List2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles List2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        '@ Update the last index's notes
        If LastCardSub > 0 Then CrdEventNote(LastCardSub) = TxtMemNote.Text
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    ''' <summary>
    ''' Commits and clears the note box, since a click on the left list leaves the right-list
    ''' member. On a left click it clears every other item's check box and shows the clicked card's
    ''' category text in LblStatus.
    ''' </summary>
    Private Sub List1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List1.MouseUp
        ' MouseButtons.Left is &H100000 and Right is &H200000, giving 1 and 2; Shift in
        ' ModifierKeys is &H10000, giving 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If LastCardSub > 0 Then
            CrdEventNote(LastCardSub) = TxtMemNote.Text
            TxtMemNote.Text = ""
            LastCardSub = 0
        End If
        Select Case Button
            Case 0
            Case 1
                '@ Left button
                Shift = 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
        End Select
        If Shift = 1 Then
            FirstCheck = True
            LastCheck = List1.SelectedIndex
            ' A click on index 0, or on no item (-1), returns before any box is unchecked.
            If LastCheck < 1 Then Exit Sub
            For I = 0 To List1.Items.Count - 1
            Next I
            If List1.GetItemChecked(LastCheck) = True Then

            Else

            End If

            For I = 0 To List1.Items.Count - 1
                If I <> LastCheck Then List1.SetItemChecked(I, False)
            Next I

            sItem = List1.Items.Item(LastCheck)
            CardSub = sItem.ItemID
            If CardSub > 0 Then
                sX = CrdLastName(CardSub)
                If CardSub > 0 Then
                    ' The card's category ID is taken from the list chosen by MemberBoxNbr.
                    ' LblStatus then shows the text of the custom-list entry with the same type,
                    ' list number and ID, or stays blank when none matches.
                    If MemberBoxNbr = 1 Then ListID = CrdList1(CardSub)
                    If MemberBoxNbr = 2 Then ListID = CrdList2(CardSub)
                    If MemberBoxNbr = 3 Then ListID = CrdList3(CardSub)
                    LblStatus.Text = ""
                    For J = 1 To TotListSub
                        If CustomListType(J) = CardType And CustomListNbr(J) = MemberBoxNbr And CustomListID(J) = ListID Then
                            LblStatus.Text = CustomListText(J)
                            Exit For
                        End If
                    Next J
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' On a left click, clears every right-list check box except the clicked item's; with no
    ''' selection (-1), all are cleared.
    ''' </summary>
    Private Sub List2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List2.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        Select Case Button
            Case 0
            Case 1
                '@ Left button
                Shift = 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
        End Select
        If Shift = 1 Then
            FirstCheck = True
            LastCheck = List2.SelectedIndex

            For I = 0 To List2.Items.Count - 1
                If I <> LastCheck Then List2.SetItemChecked(I, False)
            Next I

        End If

    End Sub

    ''' <summary>
    ''' Enter replaces the date with the form CheckTheDate returns. On failure the text is left and
    ''' ExitOkay is set to False.
    ''' </summary>
    Private Sub TxtDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            If TxtDate.Text <> "" Then
                sX = TxtDate.Text
                Call CheckTheDate(sX, sOutDate)
                If sOutDate <> "" Then
                    TxtDate.Text = sOutDate
                Else
                    ExitOkay = False
                End If
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    ''' <summary>
    ''' Removes the marker file written at load.
    ''' </summary>
    Private Sub EventsSetup_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If FileExist(SystemFilePath & "\GroupsInUse.Txt", GotError) <> 0 Then
            Kill(SystemFilePath & "\GroupsInUse.Txt")
        End If

    End Sub

    Private Sub List1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1.SelectedIndexChanged

    End Sub

    Private Sub CmbTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypes.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Escape closes without saving or asking; F1 opens help at this form's HelpContextID.
    ''' </summary>
    Private Sub EventsSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ' the escape key was pressed  
            Close()
        End If
        '@ Set help key
        If (e.KeyCode = Keys.F1) Then
            '~ F1 key was pressed
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If

    End Sub
End Class
