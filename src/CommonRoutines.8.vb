Option Strict Off
Option Explicit On

Imports System.Convert
Imports System.Diagnostics
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Text.Encoding
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Module CommonRoutines

    Public Sub ReadGroups(ByRef TotGroups As Short, ByRef MaxGroups As Short)

        'Reads groups file.
        Dim A As Short

        MaxGroups = 0
        ReDim EventName(MaxGroups)
        ReDim EventNotes(MaxGroups)
        ReDim EventDates(MaxGroups)
        ReDim EventSequence(MaxGroups)
        ReDim EventType(MaxGroups)
        ReDim EventQualify(MaxGroups)
        ReDim EventCalendarFrequency(MaxGroups)
        ReDim EventCalendarPeriod(MaxGroups)
        MaxGroupTypeSub = 0
        ReDim GroupTypeID(MaxGroupTypeSub)
        ReDim GroupTypeName(MaxGroupTypeSub)
        ReDim GroupTypeUsed(MaxGroupTypeSub)
        HighestGroupTypeNbr = 0
        TotGroups = 0
        TotGroupTypeSub = 0
        ReDim DataItems(A)

        'Now open the file to read entries
        If Not GroupsFileName = "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                A = NbrGroupItems
                TotGroups = 0
                Do While Not EOF(1)
                    sTxt = LineInput(1)
                    ParseTabs(sTxt, DataItems, A, sFileAbbr)      'busy parsing routine
                    Okay = True
                    If Not DataItems(1) = "" Then
                        If DataItems(2) = "H" Then
                            ' Group names are unique; a later H line with a name already read is
                            ' ignored.
                            For I = 1 To TotGroups
                                If EventName(I) = DataItems(1) Then Okay = False
                            Next
                            If Okay = True Then
                                TotGroups = TotGroups + 1
                                ' Capacity starts at one element (index 0) and grows in steps of
                                ' 100; groups are stored from index 1.
                                If TotGroups > MaxGroups Then
                                    MaxGroups = MaxGroups + 100
                                    ReDim Preserve EventName(MaxGroups)
                                    ReDim Preserve EventNotes(MaxGroups)
                                    ReDim Preserve EventDates(MaxGroups)
                                    ReDim Preserve EventSequence(MaxGroups)
                                    ReDim Preserve EventType(MaxGroups)
                                    ReDim Preserve EventQualify(MaxGroups)
                                    ReDim Preserve EventCalendarFrequency(MaxGroups)
                                    ReDim Preserve EventCalendarPeriod(MaxGroups)
                                End If
                                EventName(TotGroups) = DataItems(1)
                                EventDates(TotGroups) = DataItems(3)
                                EventNotes(TotGroups) = DataItems(5)
                                N = Val(DataItems(4))
                                ' Type numbers outside 0 to 100, or non-numeric ones, become 0,
                                ' which is the "Not Allocated" slot.
                                If N < 0 Or N > 100 Then N = 0
                                EventType(TotGroups) = N
                                EventQualify(TotGroups) = DataItems(6)
                                EventCalendarFrequency(TotGroups) = DataItems(7)
                                EventCalendarPeriod(TotGroups) = DataItems(8)
                                ' Clearing the name stops a header named "GroupType" from also
                                ' being read as a group type below.
                                DataItems(1) = ""
                            End If
                        End If
                        ' An S line sets the sequence of the most recently added group, so it must
                        ' follow its H line in the file.
                        If DataItems(2) = "S" Then EventSequence(TotGroups) = DataItems(5)
                        If DataItems(1) = "GroupType" Then
                            TotGroupTypeSub = TotGroupTypeSub + 1
                            If TotGroupTypeSub > MaxGroupTypeSub Then
                                MaxGroupTypeSub = MaxGroupTypeSub + 10
                                ReDim Preserve GroupTypeID(MaxGroupTypeSub)
                                ReDim Preserve GroupTypeName(MaxGroupTypeSub)
                                ReDim Preserve GroupTypeUsed(MaxGroupTypeSub)
                            End If
                            N = Val(DataItems(3))
                            If N < 0 Or N > 100 Then N = 0
                            GroupTypeID(TotGroupTypeSub) = N
                            GroupTypeName(TotGroupTypeSub) = DataItems(4)
                            If N > HighestGroupTypeNbr Then
                                HighestGroupTypeNbr = N
                            End If
                        End If
                    End If
                Loop
                FileClose(1)

                'Now set up unallocated group type
                GroupTypeID(0) = 0
                ' Slot 0 of the group type arrays is kept for groups with no type; the flagging
                ' loop below starts at 1 and never marks it used.
                GroupTypeName(0) = "Not Allocated"
                GroupTypeUsed(0) = 0
                For I = 1 To TotGroups                                      'Set which ones are actually used
                    N = EventType(I)
                    For J = 1 To TotGroupTypeSub
                        If GroupTypeID(J) = N Then
                            ' -1 is True; only the first type entry with a matching ID is flagged.
                            GroupTypeUsed(J) = -1
                            Exit For
                        End If
                    Next
                Next
            End If
        End If

    End Sub

    Public Sub ReadThisGroupMembers(ByRef CurrentGroup As String, ByRef TotEventMembers As Short, ByRef MaxEventMembers As Short)

        'Routine is intended to read all of the member records for a specified group.

        MaxEventMembers = 100       'Starting amount
        ' ReDim without Preserve drops the members of any earlier group; the arrays start with
        ' room for 100 and grow by 200.
        ReDim EventMemberUID(MaxEventMembers)
        ReDim EventMemberNote(MaxEventMembers)
        ReDim DataItems(NbrGroupItems)

        'Now open the file to read entries
        If Not GroupsFileName = "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                Dim OffsetI As Short
                OffsetI = NbrGroupItems
                TotEventMembers = 0
                Do While Not EOF(1)
                    sTxt = LineInput(1)
                    ParseTabs(sTxt, DataItems, OffsetI, sFileAbbr)

                    'Now see if what we found was a CurrentGroup for which we want to gather member records.
                    If DataItems(1) = CurrentGroup And DataItems(2) = "M" Then
                        TotEventMembers = TotEventMembers + 1
                        If TotEventMembers > MaxEventMembers Then
                            MaxEventMembers = MaxEventMembers + 200
                            ReDim Preserve EventMemberUID(MaxEventMembers)
                            ReDim Preserve EventMemberNote(MaxEventMembers)
                        End If
                        EventMemberUID(TotEventMembers) = DataItems(3)      'Saves each member UID in this Group
                        EventMemberNote(TotEventMembers) = DataItems(5)
                    End If
                Loop
                FileClose(1)
            End If
        End If

    End Sub

    Public Sub ReadAllGroupMembers(ByRef MBEventSub() As Short, ByRef MBEventCardUID() As String, ByRef MBEventCardNote() As String, ByRef TotEventRecSub As Short, ByRef MaxEventRecSub As Short)

        'This routine simply fills the data transfer arrays with the card subscript, groupname, event type and CardStrUID to pass back to MOYOS
        'Goes through all groups and writes to datatransfer all group member cards (what used to be the Groups Xfer file).

        ReDim DataItems(6)
        Dim EventTypeID As Short
        If Not GroupsFileName = "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                NbrFormatItems = NbrGroupItems
                TotEventRecSub = 0
                Do While Not EOF(1)
                    sTxt = LineInput(1)
                    ParseTabs(sTxt, DataItems, NbrFormatItems, sFileAbbr)
                    ' The type ID carries forward from the last H line read, so each M line takes
                    ' the type of the header above it and file order matters.
                    If DataItems(2) = "H" Then                      'Get matching Event Type ID first as we come to it.
                        EventTypeID = Val(DataItems(4))
                    End If

                    'Now see if what we found was a group member record to pass back to moyos
                    If DataItems(2) = "M" Then
                        TotEventRecSub = TotEventRecSub + 1
                        ' Growth is checked against the caller's MaxEventRecSub, so the caller's
                        ' arrays must be sized to match it.
                        If TotEventRecSub > MaxEventRecSub Then
                            MaxEventRecSub = MaxEventRecSub + 200
                            ReDim Preserve MBEventName(MaxEventRecSub)
                            ReDim Preserve MBEventSub(MaxEventRecSub)
                            ReDim Preserve MBEventTypeID(MaxEventRecSub)
                            ReDim Preserve MBEventCardUID(MaxEventRecSub)
                            ReDim Preserve MBEventCardNote(MaxEventRecSub)
                        End If
                        ' iSub stays 0 when the member's group is not in EventName, so ReadGroups
                        ' must have filled EventName and TotGroups first.
                        iSub = 0
                        For I = 1 To TotGroups
                            If EventName(I) = DataItems(1) Then
                                iSub = I
                                Exit For
                            End If
                        Next
                        MBEventName(TotEventRecSub) = DataItems(1)
                        MBEventSub(TotEventRecSub) = iSub
                        MBEventTypeID(TotEventRecSub) = EventTypeID
                        MBEventCardUID(TotEventRecSub) = DataItems(3)
                        MBEventCardNote(TotEventRecSub) = DataItems(5)

                    End If
                Loop
                FileClose()
            End If
        End If

    End Sub

    Public Sub WriteGroupLine(ByRef sGrpRecName As String, ByRef sGrpRecType As String, ByRef sGrpTypeID As String, ByRef sGrpTypeName As String, ByRef sGrpMemberUID As String, ByRef sGrpMemberName As String, ByRef sGrpDate As String, ByRef sGrpNotes As String, ByRef sQualify As String)

        ' Writes to file number 2, which the caller must have opened for output. The field order
        ' matches what the readers parse: for H, date is field 3, type ID 4, notes 5, qualify 6,
        ' calendar frequency 7 and period 8.
        If sGrpRecType = "H" Then
            PrintLine(2, sGrpRecName & vbTab & sGrpRecType & vbTab & sGrpDate & vbTab & sGrpTypeID & vbTab & sGrpNotes & vbTab & sQualify & vbTab & CalendarFrequency & vbTab & CalendarPeriod)
        ElseIf sGrpRecType = "S" Then
            ' On S lines the notes field (5) carries the sequence that ReadGroups stores in
            ' EventSequence.
            PrintLine(2, sGrpRecName & vbTab & sGrpRecType & vbTab & sGrpDate & vbTab & sGrpTypeID & vbTab & sGrpNotes)
        ElseIf sGrpRecType = "M" Then
            PrintLine(2, sGrpRecName & vbTab & sGrpRecType & vbTab & sGrpMemberUID & vbTab & sGrpMemberName & vbTab & sGrpNotes)
        ElseIf sGrpRecType = "T" Then
            ' ReadGroups recognises a type line by "GroupType" in field 1, with the ID in field 3
            ' and the name in field 4, so type lines must be written with that record name.
            PrintLine(2, sGrpRecName & vbTab & sGrpRecType & vbTab & sGrpTypeID & vbTab & sGrpTypeName & vbTab & sGrpNotes)
        End If
        ' Only H lines write the calendar values, but they are reset after every call, so they
        ' must be set just before the H line they belong to.
        CalendarFrequency = 0                           'Reset calendaring
        CalendarPeriod = ""

    End Sub

    Public Sub CheckChangeControlCust(ByRef CustomersChanged As Boolean)

        'Currently always reports no change.  Will have to figure it out as MYOB
        'provides that information.
        CustomersChanged = False

    End Sub

    Public Sub CheckCustomListsChanged(ByRef CustomListsChanged As Boolean)

        'Routine is be used for both the Category "Events" list in MY and for the
        'Custom Lists in MX but is NOT linked to the Job structure in MY.

        CustomListsChanged = False
        sSQL = "SELECT ChangeControl FROM MYOB.CustomLists ; "

    End Sub

    Public Sub GetTaxRate(ByRef sCrtTaxCode As String, ByRef XTaxRate As Decimal, ByRef TrnTaxCode As String)

        ' Tax codes are loaded on first use.
        If TaxCodesRead = False Then
            ReadTaxCodes(TotLinkedTaxSub, MaxLinkedTaxSub)
        End If

        'Look for current Tax Code in Linked Tax Code file.
        J = 0
        ' The first matching code wins.
        For I = 1 To MaxLinkedTaxSub
            If GSTCode(I) = sCrtTaxCode Then
                J = I
                Exit For
            End If
        Next I

        If J > 0 Then                   'If not then we have to go get and add this tax code as it may well be the partial tax code
            XTaxRate = GSTRate(I)       'That applies to only some items on this line.  The overall tax code with remaining items
            TrnTaxCode = sCrtTaxCode    'was dealt with already and may not have the part in use by this line.
        Else
            ' An unknown code gives a zero rate and an empty code rather than an error.
            XTaxRate = 0
            TrnTaxCode = ""
        End If

    End Sub
    ''' <summary>
    ''' The parameters AddrNbr and sFullAddress shadow the module fields of the same name, so those
    ''' fields are not changed here. AddrNbr 1 selects the first address; any other value selects
    ''' the second.
    ''' </summary>
    Public Sub GetFullAddress(ByRef AddrNbr As Short, ByRef CardSub As Short, ByRef sFullAddress As String)
        'Joins the non-empty address lines, city, state and post code with comma delimiters in one field

        If AddrNbr = 1 Then
            sCrtAddr1 = RTrim(CrdAddr1(CardSub))
            sCrtAddr2 = RTrim(CrdAddr2(CardSub))
            sCrtAddr3 = RTrim(CrdAddr3(CardSub))
            sCrtAddr4 = RTrim(CrdAddr4(CardSub))
            sCrtCity = CrdCity(CardSub)
            sCrtState = CrdState(CardSub)
            sCrtPhone1 = CrdPhone1(CardSub)
            sCrtPhone2 = CrdPhone2(CardSub)
            sCrtPostCode = CrdPostCode(CardSub)
        Else
            sCrtAddr1 = RTrim(CrdAddr12(CardSub))
            sCrtAddr2 = RTrim(CrdAddr22(CardSub))
            sCrtAddr3 = RTrim(CrdAddr32(CardSub))
            sCrtAddr4 = RTrim(CrdAddr42(CardSub))
            sCrtCity = CrdCity2(CardSub)
            sCrtState = CrdState2(CardSub)
            sCrtPhone1 = CrdPhone12(CardSub)
            sCrtPhone2 = CrdPhone22(CardSub)
            sCrtPostCode = CrdPostCode2(CardSub)
        End If
        sX = sCrtAddr1
        If Not sCrtAddr2 = "" Then
            sX = sX & ", " & sCrtAddr2
        End If
        If Not sCrtAddr3 = "" Then
            sX = sX & ", " & sCrtAddr3
        End If
        If Not sCrtAddr4 = "" Then
            sX = sX & ", " & sCrtAddr4
        End If
        If Not sCrtCity = "" Then
            sX = sX & ", " & sCrtCity
        End If
        If Not sCrtState = "" Then
            sX = sX & ", " & sCrtState
        End If
        If Not sCrtPostCode = "" Then
            sX = sX & ", " & sCrtPostCode
        End If
        sFullAddress = sX

    End Sub
    ''' <summary>
    ''' Reads from index 1 and stops at the first empty entry, so lines after a gap are dropped and
    ''' the array must hold an empty entry within its bounds.
    ''' </summary>
    Public Sub SplitCompanyAddress(ByRef sX As String, ByRef Address() As String)
        'Adds carriage returns at the end of each company address line.
        N = 0
        sX = ""
        Do While True
            N = N + 1
            If Not Address(N) = "" Then
                If N = 1 Then
                    sX = Address(N)
                Else
                    sX = sX & vbCrLf & Address(N)
                End If
            Else
                Exit Do
            End If
        Loop
        ' A single space is returned instead of an empty string when there are no lines.
        If sX = "" Then
            sX = " "
        End If
    End Sub

    Public Sub BuildAssociates()

        'Creates all of the associate accounts as required by the client.
        'Used by:  BE to build Associate links for historical incremental purposes, MX version 2005.1 and later
        '          AC for use with MOYOS associates["key="value""][]...]
        '          Used BEFORE WriteCardRecs and other write subs as we are manipulating the sorting in here!

        'This is a problem as this actually reads in all of the records and links all
        'of the Associate Groups.  The sort is on the particular form for EACH Card Record!
        ReDim AryMemberName(TotCardSub)
        ReDim AryMemberIdent(TotCardSub)
        ReDim AryMemberUID(TotCardSub)
        ReDim MemPrimaryUID(TotCardSub)
        ' ReDim clears the flags and links left by any earlier run, so every call rebuilds all
        ' groups from scratch.
        ReDim MemAssocUID(TotCardSub, MaxAssocSub)               'Temp holding in case we decide not to link any as Assoc for any reason.
        ReDim CrdIsPrimary(TotCardSub)                  'Used for flagging purposes 
        ReDim CrdIsAssociate(TotCardSub)                'Used for flagging purposes 
        ReDim SortIdent(TotCardSub)
        'Read each of the accounts into temp arrays to work with for finding and linking Associates/Primary
        For CardSub = 1 To TotCardSub
            AryMemberIdent(CardSub) = CrdIdent(CardSub)
            AryMemberUID(CardSub) = CrdCardStrUID(CardSub)
            SortIdent(CardSub) = Space(25)
            ' Mid writes at most 20 characters, so only the first 20 characters of an ident take
            ' part in the sort.
            Mid(SortIdent(CardSub), 1, 20) = CrdIdent(CardSub)
            ' Columns 21-25 hold the card subscript, so keys stay unique even when idents are
            ' equal, and the sorted order can be mapped back to the card arrays. For example,
            ' ident "A-1" on card 7 gives "A-1" padded to 20 columns, then "7".
            Mid(SortIdent(CardSub), 21, 5) = CardSub           'simply uses number to make it unique so no dups.
            AryMemberName(CardSub) = CrdName(CardSub)
        Next

        'First sort the arrays according to the Client Key Field.  Then re-sort the other arrays in the same order.
        QSort(SortIdent, 1, TotCardSub, sSortOrder)
        FoundAssoc = 0
        NbrGroups = 0                                                           'just a counter of # of groups
        For SortSub = 1 To TotCardSub
            ' Recovers the card subscript that was written into columns 21-25 before sorting.
            CardSub = Val(Mid(SortIdent(SortSub), 21, 5))                       'Then we pick up subscript from the individual record.
            sCardUID = CrdCardStrUID(CardSub)                                        'Just a more useful form of the UID than a long
            sCrtIdent = CrdIdent(CardSub)                                       'Currently used to find primary
            sCrtName = CrdName(CardSub)
            FoundAssoc = 0
            K = 0                                                               'Count of number of Assoc Accounts linked in
            'Don't process any accounts that have already been processed.  These can only have a Nbr (1-99) as first element in the ID
            'All NEW Associates have form P-99 or Q-199 etc.  They are not processed in any way.
            If CrdIsPrimary(CardSub) = True Or CrdIsAssociate(CardSub) = True Then         'Skip processing if already set up once.
                'Always skips any Primary or Associate record(s)
            Else
                ' Cards that share the text before the first "-" form one group. Cards are visited
                ' in sorted order, so with "A-1", "A-2" and "A-3" the first becomes the primary
                ' and the other two its associates, and those two are skipped when reached. An
                ' ident without "-" is never grouped.
                N = InStr(sCrtIdent, "-")
                If N > 0 Then
                    sTxt = Mid(sCrtIdent, 1, N - 1)                                 'looks for A-n, with A as primary
                    For CrtSub = 1 To TotCardSub                                    'and n to be appended (or b-n, c-n, d-n etc)
                        If CrtSub = CardSub Then                                    'So it skips itself
                        Else
                            sX = CrdIdent(CrtSub)
                            sCrtUID = CrdCardStrUID(CrtSub)
                            N = InStr(sX, "-")
                            If N > 0 Then
                                sX1 = Mid(sX, 1, N - 1)                             'A primary
                                If sX1 = sTxt Then                                  'Finds CrtSub then these are both part of group
                                    sX2 = Mid(sX, N + 1)
                                    MemPrimaryUID(CardSub) = sCardUID
                                    CrdIsPrimary(CardSub) = True
                                    sCrtName = CrdName(CardSub)
                                    sXName = CrdName(CrtSub)
                                    K = K + 1
                                    ' K counts this primary's associates from 1, so one prefix can
                                    ' hold no more associates than the second bound of
                                    ' MemAssocUID.
                                    MemAssocUID(CardSub, K) = sCrtUID           'These go in sequentially
                                    CrdIsAssociate(CrtSub) = True
                                    FoundAssoc = True
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            ' FoundAssoc holds True (-1) once any associate is linked, so NbrGroups counts
            ' primaries.
            If Not FoundAssoc = 0 Then                                 'Increment if any found
                NbrGroups = NbrGroups + 1
            End If
        Next
        ' MemPrimaryUID is indexed by card subscript and stays empty for cards that are not
        ' primaries.
        Call WriteAssocFile(MemPrimaryUID, MemAssocUID)
        AssociatesHaveBeenBuilt = True
    End Sub
End Module
