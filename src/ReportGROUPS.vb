' Builds four Excel group reports, chosen by a report code. RPTGPL lists every group. RPTGPM lists
' the members of one chosen group. RPTMGP lists the groups each chosen member belongs to. RPTMPT
' shows member participation across groups in a date range, either as a grid (format S) or as a
' block per member (format D). PrintGroups checks the licence for RPTMPT and calls
' PrintGroupsReport, which gathers options through dialog forms, reads groups and cards into
' shared arrays, assigns column letters to module fields and packs one fixed-width sort string per
' output row. After QSort orders those strings, the index numbers stored at fixed positions in
' them are read back to write each row, and DoNewPage writes the heading block whenever a new page
' is needed; DoNewPage and GetColumnNames take no data from their callers beyond state
' PrintGroupsReport has already set.
Imports System.Text.RegularExpressions
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services.List
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.Sale
Imports MYOB.AccountRight.SDK.Services.Company
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Services.Report
Imports MYOB.AccountRight.SDK.Services.Inventory
Imports MYOB.AccountRight.SDK.Services.GeneralLedger
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Reflection

Module ReportGROUPS

    ''' <summary>
    ''' Per card index, how many of the ticked groups list that card as a member; filled for RPTMPT
    ''' and used for the Total Groups column, the zero-member filter and the participation sort key.
    ''' </summary>
    Dim CardGroupTotal() As Short
    ''' <summary>
    ''' Per group index, the number of that group's members found among the loaded cards, counted
    ''' for RPTMPT alongside CardGroupTotal.
    ''' </summary>
    Dim GroupNbr() As Short
    ''' <summary>
    ''' Card-by-group grid for RPTMPT: a non-zero entry at (card, group) means the card belongs to
    ''' that ticked group. Assigning True stores -1 in this Short array, and any non-zero value
    ''' tests as True.
    ''' </summary>
    Dim CardGroupActive(,) As Short
    ''' <summary>
    ''' 35-character strings holding group name in 1-30 and group index from 31, for the ticked
    ''' groups; once sorted, the grid columns and the D-format meeting list both follow this order.
    ''' </summary>
    Dim GroupNameSorted() As String
    Dim GroupList As New List(Of GroupsClass)
    Dim objGroupLine As GroupsClass
    Dim MembersList As New List(Of MemberClass)
    Dim objMember As MemberClass
    ''' <summary>
    ''' Group type chosen in the RPTMPT dialog; 0 means no type filter, and the D block then prints
    ''' All Meeting Types.
    ''' </summary>
    Dim GroupType As Short
    Dim MeetingNbr As Short
    Dim MeetingVoteNbr As Short
    Dim MeetingStandNbr As Short
    ''' <summary>
    ''' Non-zero when the RPTGPM dialog asked for the phone column; MemberNotes and MemberEmail work
    ''' the same way for the notes and email columns.
    ''' </summary>
    Dim MemberPhone As Short
    Dim MemberNotes As Short
    Dim MemberEmail As Short
    Dim MembersPrinted As Short
    ''' <summary>
    ''' Which custom list (1 to 3) supplies each optional list column, with 0 leaving the column
    ''' out; SelectedFld does the same for custom fields 1 to 3.
    ''' </summary>
    Dim SelectedCol1 As Short
    Dim SelectedCol2 As Short
    Dim SelectedCol3 As Short
    Dim SelectedFld As Short
    ''' <summary>
    ''' Number of groups ticked in the group picker; it sizes MbrGroupCol and bounds every loop over
    ''' GroupNameSorted.
    ''' </summary>
    Dim SelectedGroups As Short
    ''' <summary>
    ''' RPTMPT sort choice: N by name, P by number of groups, 1 or 2 by the text of the first or
    ''' second chosen list column.
    ''' </summary>
    Dim SortOption As String

    ''' <summary>
    ''' Row labels for the two list rows in the RPTMPT D block, taken from the name of the custom
    ''' list matched for the current card.
    ''' </summary>
    Dim sCol1Hdg As String
    Dim sCol2Hdg As String
    Dim MemberNoteCol As String
    Dim FirstNameCol As String
    Dim LastNameCol As String
    ''' <summary>
    ''' Column letters for the RPTGPM and RPTMPT layouts, assigned at run time by which optional
    ''' columns are on; DoNewPage and the row loop both write through these same letters, so they
    ''' must be set before the first heading.
    ''' </summary>
    Dim MbrCol1Col As String
    Dim MbrCol2Col As String
    Dim MbrCol3Col As String
    Dim MbrCardCol As String
    Dim MbrLstNameCol As String
    Dim MbrFstNameCol As String
    Dim MbrStatusCol As String
    Dim MbrFieldCol As String
    Dim MbrIdentCol As String
    Dim MbrTotCol As String
    Dim MbrVoteYesCol As String
    Dim MbrVoteNoCol As String
    Dim MbrStandYesCol As String
    Dim MbrStandNoCol As String
    ''' <summary>
    ''' Column letter for each ticked group in the RPTMPT grid, indexed 1 to SelectedGroups in
    ''' GroupNameSorted order; entries past Z are two letters.
    ''' </summary>
    Dim MbrGroupCol() As String
    ''' <summary>
    ''' Four fixed columns for the RPTMPT D block, used as label, value, label, value.
    ''' </summary>
    Dim Part1Col As String
    Dim Part2Col As String
    Dim Part3Col As String
    Dim Part4Col As String

    Dim MemberNameTab As Short
    Dim PhoneTab As Short
    Dim NextTab As Short
    Dim EmailTab As Short
    Dim MemberNameCol As String
    Dim PhoneCol As String
    Dim NextCol As String
    Dim EmailCol As String

    ''' <summary>
    ''' Entry point for all four reports. Only RPTMPT is gated: it needs the second character of
    ''' UserKey to be C, otherwise the user is told and nothing runs.
    ''' </summary>
    Sub PrintGroups(ByRef RptNo As String)
        If RptNo = "RPTMPT" Then
            If Not Mid(UserKey, 2, 1) = "C" Then
                iMsgR = MsgBox("Your current software registration does not include the Credentials option", MsgBoxStyle.OkOnly, "Credentials Licence")
                Exit Sub
            End If
        End If
        PrintGroupsReport(RptNo)
    End Sub

    ''' <summary>The report itself, run by PrintGroups once the licence check has passed.</summary>
    Sub PrintGroupsReport(ByRef RptNo As String)

        'This prints groups in the current file
        'Group information is selected from the top level , then the members in the Groups are listed
        Dim SortGroupDate(500) As String

        ' Start the shared membership arrays at size zero so ReadAllGroupMembers and any indexing
        ' begin from a known state on each run.
        MaxEventRecSub = 0
        ReDim MBEventSub(MaxEventRecSub)
        ReDim MBEventCardUID(MaxEventRecSub)
        ReDim MBEventCardNote(MaxEventRecSub)
        Dim X As Short
        Dim Y As Short
        Dim A As Short
        Dim B As Short
        Dim NumWdth As Short
        Dim BodyWdth As Short
        Dim sFirstLetter As String
        Dim sTotMeetingsCount As String
        Dim sVoteYesCnt As String
        Dim sVoteNoCnt As String
        Dim sStandYesCnt As String
        Dim sZeroNbr As String
        Dim sMemberSequence As String
        Dim sPrevCrtMemberName As String
        Dim sNotesString As String
        Dim C As Short
        Dim ctr As Short

        ' A date range matters only for RPTMPT. DatefromKeys picks which range dialog is shown,
        ' and both leave the range in FromDateX and ToDateX; a cancel (ExitOkay false) ends the
        ' report through MainWrapup.
        ReportDATE = ""
        If RptNo = "RPTMPT" Then
            If Not DatefromKeys Then
                DateRangeMth.ShowDialog()
                DateRangeMth.Dispose()
                If Not ExitOkay Then
                    MainWrapup()
                    Exit Sub
                End If
                sFromDate = FromDateX
                sToDate = ToDateX
                sStartFY = StartFinancialYear
                sEndFY = EndFinancialYear
            Else
                DateRange.ShowDialog()
                DateRange.Dispose()
                If Not ExitOkay Then
                    MainWrapup()
                    Exit Sub
                End If
                sFromDate = FromDateX
                sToDate = ToDateX
                sStartFY = StartFinancialYear
                sEndFY = EndFinancialYear
            End If
            ' Derives the other date forms from the range; the flipped from and to dates produced
            ' by GetFlippedDates are what each group's date is compared against when the RPTMPT
            ' group list is built.
            SetDatesForODBC(sFromDate, sToDate, sODBCStartDate, sODBCFromDate, sODBCToDate, sFromYMD, sToYMD, sStartFY, sEndFY, sStartYMD, sEndYMD, ReportDATE)
            GetFlippedDates(sFromDate, sToDate, sFlippedFromDate, sFlippedToDate, sFlippedStartFinYear, sFlippedEndFinYear)
        End If

        InitialisePublicVariables()

        ' Per-run resets. NeedHdg is -1 (True) so the first pass of the row loop writes the page
        ' heading, and ShowPrtDialog stays -1 until an output file is chosen.
        GroupList = New List(Of GroupsClass)
        MembersList = New List(Of MemberClass)
        EventSub = 0
        HdgText2 = ""
        NumWdth = 30
        X = 0
        BodyWdth = 35
        Y = 0
        MaxTBItems = 100
        NoMore = 0
        NeedHdg = -1
        NbrWdth = 11
        ShowPrtDialog = -1
        sPrevCrtMemberName = ""
        ctr = 0
        sMemberSequence = MemberSequence
        ' ReadGroups supplies TotGroups; when it is zero every report stops here with a message.
        ReadGroups(TotGroups, MaxGroups)
        If TotGroups = 0 Then
            N = MsgBox("There are no Groups to report", 0 + 0 + 0, "No Groups")
            Exit Sub
        End If
        ' Every report except the plain group list needs card details. The card arrays are read
        ' only when CustomersHaveBeenRead or CustomersExtraRead is not yet set, and Escape during
        ' the first read abandons the report.
        If Not RptNo = "RPTGPL" Then
            If Not CustomersHaveBeenRead Then
                ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
                If EscapeKeyPressed Then
                    Exit Sub
                End If
            End If
            CardPhoneNotRqd = 0
            If Not CustomersExtraRead Then
                ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
            End If
        End If
        If RptNo = "RPTGPL" Then
            PrintOptions.ShowDialog()
            PrintOptions.Dispose()
            If Not ExitOkay Then
                MainWrapup()
                Exit Sub
            End If
        End If
        ' RPTGPM: the FilterEvents dialog chooses the group (CurrentGroup) and which extra columns
        ' to show.
        If RptNo = "RPTGPM" Then
            FilterEvents.ShowDialog()
            If Not ExitOkay Then
                MainWrapup()
                Exit Sub
            End If
            ' Find the chosen group's index by name; if no name matches, EventSub keeps the 0 it
            ' was reset to earlier in this routine.
            For I = 1 To TotGroups
                If EventName(I) = CurrentGroup Then
                    EventSub = I
                    Exit For
                End If
            Next
            ' The group's EventSequence is a comma-separated list that later sets the order when
            ' members are sorted by group sequence.
            sNotesString = EventSequence(EventSub)
            MemberPhone = FilterEvents.MemberPhone
            MemberNotes = FilterEvents.MemberNotes
            MemberEmail = FilterEvents.MemberEmail
            SelectedCol1 = ListCol1
            SelectedCol2 = ListCol2
            SelectedCol3 = ListCol3
            SelectedFld = FieldCol
            C = 25
            ' ReadAllGroupMembers fills parallel arrays with one entry per membership: MBEventSub
            ' holds the group index, MBEventCardUID the card UID and MBEventCardNote the member's
            ' note for that group.
            ReadAllGroupMembers(MBEventSub, MBEventCardUID, MBEventCardNote, TotEventRecSub, MaxEventRecSub)
            For I = 1 To TotEventRecSub
                If Len(MBEventCardNote(I)) > C Then C = Len(MBEventCardNote(I))
            Next
        End If

        If RptNo = "RPTMGP" Or RptNo = "RPTMPT" Then
            If RptNo = "RPTMPT" Then
                FilterMBGroups.ShowDialog()
                If Not ExitOkay Then
                    MainWrapup()
                    Exit Sub
                End If
                ' Unrecognised sort or format codes fall back to name order and the spreadsheet
                ' grid layout.
                SortOption = MBGSortOption
                If Not (SortOption = "N" Or SortOption = "P" Or SortOption = "1" Or SortOption = "2") Then SortOption = "N"
                RptFormat = MBGFormat
                If Not (RptFormat = "D" Or RptFormat = "S") Then
                    RptFormat = "S"
                End If

                GroupType = MBGGroupType
                SelectedCol1 = ListCol1
                SelectedCol2 = ListCol2
                SelectedCol3 = ListCol3
                SelectedFld = FieldCol
                ' Optional card filter: SelectedListNbr picks custom list 1, 2 or 3 and
                ' SelectedListID the value a card must hold in that list.
                SelectedListNbr = ReqdCategoryNo
                SelectedListID = ReqdCategoryID
                sX = ReqdCategoryName
            End If
            If RptNo = "RPTMGP" Then
                FilterMBEvents.ShowDialog()
                If Not ExitOkay Then
                    MainWrapup()
                    Exit Sub
                End If
                SelectedListNbr = ReqdCategoryNo
                SelectedListID = ReqdCategoryID
                sX = ReqdCategoryName
                ' RPTMGP member picker. The selection array is sized to the card count before the
                ' dialog and read afterwards, a non-zero entry meaning the card was chosen.
                ReDim AryTBItemSelected(TotCardSub)
                FilterTickBoxes.LstGroup.Items.Clear()
                For CardSub = 1 To TotCardSub
                    Okay = True
                    ' The filter applies only when both list number and ID are positive; for
                    ' example, list 2 with ID 7 keeps only cards whose CrdList2 is 7.
                    If SelectedListNbr > 0 And SelectedListID > 0 Then
                        If SelectedListNbr = 1 And Not CrdList1(CardSub) = SelectedListID Then Okay = False
                        If SelectedListNbr = 2 And Not CrdList2(CardSub) = SelectedListID Then Okay = False
                        If SelectedListNbr = 3 And Not CrdList3(CardSub) = SelectedListID Then Okay = False
                    End If
                    If Okay Then
                        FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
                    End If
                Next
                FilterTickBoxes.CurrentArray = "RPTMGP"
                FilterTickBoxes.LblHeading.Text = "Select required Members"
                FilterTickBoxes.ChkNewPage.Visible = False
                ' Every item starts ticked, so accepting the dialog unchanged selects all listed
                ' entries.
                For B = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
                    FilterTickBoxes.LstGroup.SetItemChecked(B, True)
                Next
                FilterTickBoxes.ShowDialog()
                FilterTickBoxes.Dispose()
                If Not ExitOkay Then
                    Exit Sub
                End If
            End If
            ' Both RPTMGP and RPTMPT need the full membership list, and both then show a group
            ' picker.
            ReadAllGroupMembers(MBEventSub, MBEventCardUID, MBEventCardNote, TotEventRecSub, MaxEventRecSub)
            ReDim AryTBGroupSelected(TotGroups)
            FilterTickBoxes.LstGroup.Items.Clear()
            N = 0
            ' RPTMPT offers only groups whose date falls inside the range, and groups with no date
            ' are dropped. For both reports a GroupType above 0 also keeps only groups of that
            ' type.
            For GroupSub = 1 To TotGroups
                Okay = False
                If RptNo = "RPTMPT" Then
                    sX = EventDates(GroupSub)
                    If Not sX = "" Then
                        ' Takes characters 1-2, 4-5 and the last two, so 25/03/21 becomes 210325,
                        ' which compares in order as text against the flipped bounds.
                        sX = Right(sX, 2) & Mid(sX, 4, 2) & Left(sX, 2)
                        If sX >= sFlippedFromDate And sX <= sFlippedToDate Then Okay = True
                    End If
                Else
                    Okay = True
                End If
                If GroupType > 0 And Not EventType(GroupSub) = GroupType Then Okay = False

                If Okay Then
                    FilterTickBoxes.LstGroup.Items.Add(New CLstItem(EventName(GroupSub), GroupSub))
                    N += 1
                End If
            Next
            ' N counts the groups offered; if none pass the filters the report ends.
            If N = 0 Then
                iMsgR = MsgBox("No Groups found within the date range", 0 + 0 + 0, "No Groups found")
                MainWrapup()
                Exit Sub
            End If
            FilterTickBoxes.CurrentArray = "RPTMGP-GRP"
            FilterTickBoxes.LblHeading.Text = "Select required Groups"
            FilterTickBoxes.ChkNewPage.Visible = False
            For B = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
                FilterTickBoxes.LstGroup.SetItemChecked(B, True)
            Next
            FilterTickBoxes.ShowDialog()
            FilterTickBoxes.Dispose()
            If Not ExitOkay Then Exit Sub
            ' NbrSelected is the number of groups ticked; the RPTMPT grid gets one column per
            ' ticked group.
            SelectedGroups = NbrSelected
        End If

        ' The group list uses a fixed four-column layout.
        If RptNo = "RPTGPL" Then
            EventDateCol = "A"
            EventNameCol = "B"
            EventTypeCol = "C"
            EventNoteCol = "D"
        End If

        ' Grid columns run left to right as list 1 and list 2 (if chosen), member ID, last name,
        ' first name, field (if chosen), identifiers, total, then one column per ticked group.
        ' With both lists and the field on, the total lands in H.
        If RptNo = "RPTMPT" And RptFormat = "S" Then
            NextCol = "A"
            If SelectedCol1 > 0 Then
                MbrCol1Col = NextCol
                ' These columns are single letters. Asc gives A as 1, so "C" becomes 67-64+1 = 4,
                ' which is "D". The group columns after them go on past Z as AA, AB and so on.
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
            End If
            If SelectedCol2 > 0 Then
                MbrCol2Col = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
            End If
            MbrCardCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            MbrLstNameCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            MbrFstNameCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            If SelectedFld > 0 Then
                MbrFieldCol = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
            End If
            MbrIdentCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            MbrTotCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            ' Each group column takes the letter NextCol holds, then the next letter is worked
            ' from MbrTotCol's position plus I. With the total in H (8), I=1 gives N=10, which is
            ' J; a position of 27 gives AA, and 53 gives B (52\26=2) then A (52 Mod 26=0), so BA.
            ReDim MbrGroupCol(SelectedGroups)
            For I = 1 To SelectedGroups
                MbrGroupCol(I) = NextCol
                N = Asc(MbrTotCol) - 64 + I
                N = N + 1
                NextCol = If(N > 26, Chr(64 + (N - 1) \ 26), "") & Chr(65 + (N - 1) Mod 26)
            Next
        End If

        ' The D block uses four fixed columns for label and value pairs.
        If RptNo = "RPTMPT" And RptFormat = "D" Then
            Part1Col = "A"
            Part2Col = "B"
            Part3Col = "C"
            Part4Col = "D"
        End If

        ' RPTMGP uses five fixed columns: member name, group date, group name, group note and
        ' member note.
        If RptNo = "RPTMGP" Then
            MemberNameCol = "A"
            EventDateCol = "B"
            EventNameCol = "C"
            EventNoteCol = "D"
            MemberNoteCol = "E"
        End If

        ' RPTGPM puts last and first name in A and B, then the optional columns in the order list
        ' 1, list 2, list 3, field, phone, notes, email. sLastCol ends as the rightmost column in
        ' use so DoNewPage can underline the heading row up to it; email comes last, so NextCol is
        ' not moved after it.
        If RptNo = "RPTGPM" Then
            LastNameCol = "A"
            FirstNameCol = "B"
            NextCol = "C"
            sLastCol = "C"
            If SelectedCol1 > 0 Then
                MbrCol1Col = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
                sLastCol = MbrCol1Col
            End If
            If SelectedCol2 > 0 Then
                MbrCol2Col = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
                sLastCol = MbrCol2Col
            End If
            If SelectedCol3 > 0 Then
                MbrCol3Col = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
                sLastCol = MbrCol3Col
            End If
            If SelectedFld > 0 Then
                MbrFieldCol = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
                sLastCol = MbrFieldCol
            End If
            If MemberPhone <> 0 Then
                PhoneCol = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
                sLastCol = PhoneCol
            End If
            If MemberNotes <> 0 Then
                EventNoteCol = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
                sLastCol = EventNoteCol
            End If
            If MemberEmail <> 0 Then
                EmailCol = NextCol
                sLastCol = EmailCol
            End If
        End If

        ' Portrait is the default; the RPTMPT grid switches to the landscape line count and
        ' orientation because it can have many group columns.
        BodyFont = 9
        RptLines = PTLines
        PrnOrient = 1
        If RptNo = "RPTMPT" And RptFormat = "S" Then
            BodyFont = 9
            RptLines = LSLines
            PrnOrient = 2
        End If

        ' RPTMPT: tally memberships for each ticked group. Each member UID is looked up in
        ' CrdCardStrUID, and a result of 0 or less means no loaded card, so that member is
        ' skipped.
        If RptNo = "RPTMPT" Then
            ReDim GroupNbr(TotGroups)
            ReDim CardGroupTotal(TotCardSub)
            ReDim CardGroupActive(TotCardSub, TotGroups)
            ReDim GroupNameSorted(TotGroups)
            SortSub = 0
            For GroupSub = 1 To TotGroups
                If AryTBGroupSelected(GroupSub) <> 0 Then

                    CurrentGroup = EventName(GroupSub)
                    ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)
                    For B = 1 To TotEventMembers
                        sCardUID = EventMemberUID(B)
                        CrtSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                        If CrtSub > 0 Then
                            GroupNbr(GroupSub) += 1
                            CardGroupTotal(CrtSub) += 1
                            CardGroupActive(CrtSub, GroupSub) = True
                        End If
                    Next
                    ' The group index is written from position 31 by the Mid statement as a number
                    ' converted to text, and is read back with Val of the last five characters, so
                    ' group 12 is stored as 12 followed by spaces.
                    SortSub += 1
                    GroupNameSorted(SortSub) = Space(35)
                    Mid(GroupNameSorted(SortSub), 1, 30) = CurrentGroup
                    Mid(GroupNameSorted(SortSub), 31, 5) = GroupSub
                End If
            Next
            ' Orders the ticked groups by the name text at the front of each string, which fixes
            ' the column order of the grid.
            QSort(GroupNameSorted, 1, SelectedGroups, "D")
            ReDim AryTBItemSelected(TotCardSub)
            FilterTickBoxes.LstGroup.Items.Clear()
            ' Member picker for RPTMPT: the same list filter as RPTMGP, and cards in none of the
            ' ticked groups are left out unless IncludeZero is set.
            For CardSub = 1 To TotCardSub
                Okay = True
                If SelectedListNbr > 0 And SelectedListID > 0 Then
                    If SelectedListNbr = 1 And Not CrdList1(CardSub) = SelectedListID Then Okay = False
                    If SelectedListNbr = 2 And Not CrdList2(CardSub) = SelectedListID Then Okay = False
                    If SelectedListNbr = 3 And Not CrdList3(CardSub) = SelectedListID Then Okay = False
                End If
                If CardGroupTotal(CardSub) = 0 And Not FilterMBGroups.IncludeZero Then Okay = False
                If Okay Then
                    FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
                End If
            Next
            FilterTickBoxes.CurrentArray = "RPTMGP"
            FilterTickBoxes.LblHeading.Text = "Select required Members"
            FilterTickBoxes.ChkNewPage.Visible = False
            For B = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
                FilterTickBoxes.LstGroup.SetItemChecked(B, True)
            Next
            FilterTickBoxes.ShowDialog()
            FilterTickBoxes.Dispose()
            If Not ExitOkay Then
                Exit Sub
            End If
        End If

        ' RPTGPL sort strings are 41 characters: group name in 1-30, the date as FlipDateNZ leaves
        ' it in 31-36, and group index in 37-41. Groups sort by name, and groups with the same
        ' name sort by that date text.
        If RptNo = "RPTGPL" Then
            SortSub = 0
            SortLen = 41
            ReDim SortGroupDate(TotGroups)
            For CrtSub = 1 To TotGroups
                sX = EventDates(CrtSub)
                FlipDateNZ(sX)
                sXDate = sX
                sX = EventName(CrtSub)
                sXSub = LTrim(Str(CrtSub))
                SortSub += 1
                SortGroupDate(SortSub) = Space(SortLen)
                Mid(SortGroupDate(SortSub), 1, 30) = sX
                Mid(SortGroupDate(SortSub), 31, 6) = sXDate
                Mid(SortGroupDate(SortSub), 37, 5) = sXSub
            Next
            TotSortSub = SortSub
        End If

        If RptNo = "RPTGPM" Then
            ' RPTGPM: one 50-character sort string for each member of the chosen group that has a
            ' loaded card, holding a 15-digit sequence key in 1-15, name in 16-45 and card index
            ' in 46-50.
            ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)
            SortSub = 0
            SortLen = 50
            ReDim SortGroupDate(TotEventMembers)
            For CrtSub = 1 To TotEventMembers
                sCardUID = EventMemberUID(CrtSub)
                CardSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                If CardSub >= 1 Then
                    ' MemberBoxNbr chooses which card list supplies ListID for member-sequence
                    ' ordering.
                    If MemberBoxNbr = 1 Then
                        ListID = CrdList1(CardSub)
                    End If
                    If MemberBoxNbr = 2 Then
                        ListID = CrdList2(CardSub)
                    End If
                    If MemberBoxNbr = 3 Then
                        ListID = CrdList3(CardSub)
                    End If
                    B = 0
                    ' Group-sequence key: the member note up to its first comma, upper-cased, is
                    ' looked up in the comma list from EventSequence. With the list
                    ' Chair,Secretary,Treasurer and the note secretary,new, SECRETARY is at
                    ' position 2, so the key is 2; a note not in the list gets 999999, larger than
                    ' any matched position.
                    If SortByGroupSequence Then
                        sTxt = sNotesString
                        N = InStr(EventMemberNote(CrtSub), ",")
                        If N > 0 Then
                            sTxt2 = UCase(Left(EventMemberNote(CrtSub), N - 1))
                        Else
                            sTxt2 = UCase(EventMemberNote(CrtSub))
                        End If
                        sTxt1 = "999999"
                        B = 0
                        Do While Len(sTxt) > 0
                            N = InStr(sTxt, ",")
                            B = B + 1
                            If N > 0 Then
                                sX = UCase(Left(sTxt, N - 1))
                            Else
                                sX = UCase(sTxt)
                            End If
                            If sTxt2 = sX Then
                                sTxt1 = CStr(B)
                                Exit Do
                            Else
                                If N > 0 Then
                                    sTxt = Mid(sTxt, N + 1)
                                Else
                                    Exit Do
                                End If
                            End If
                        Loop
                    End If
                    ' Member-sequence key: the position of the card's ListID in the comma list
                    ' MemberSequence, compared as text. With the list 5,3,9 and ListID 3 the key
                    ' is 2, and an ID that is not found gets 99999.
                    If SortByMemberSequence Then
                        sTxt = sMemberSequence
                        sTxt1 = ""
                        B = 0
                        Do While Len(sTxt) > 0
                            N = InStr(sTxt, ",")
                            B = B + 1
                            If N > 0 Then
                                sX = Left(sTxt, N - 1)
                            Else
                                sX = sTxt
                            End If
                            If sX = CStr(ListID) Then
                                sTxt1 = CStr(B)
                                Exit Do
                            Else
                                If N > 0 Then
                                    sTxt = Mid(sTxt, N + 1)
                                Else
                                    Exit Do
                                End If
                            End If
                        Loop
                        If sTxt1 = "" Then
                            sTxt1 = "99999"
                        End If
                    End If

                    ' Left-pads with zeros to 15 characters so the keys sort as numbers in a text
                    ' sort: 2 becomes 000000000000002, which comes before 000000000000010.
                    Do Until Len(sTxt1) = 15
                        sTxt1 = "0" & sTxt1
                    Loop

                    If CardSub > 0 Then
                        sCrtCustName = CrdName(CardSub)
                        sXSub = LTrim(Str(CardSub))
                        SortSub += 1
                        SortGroupDate(SortSub) = Space(SortLen)
                        ' For name sorting the key is blanked, so the order comes from the name in
                        ' 16-45.
                        If SortByName Then
                            Mid(SortGroupDate(SortSub), 1, 15) = Space(15)
                        End If
                        If SortByMemberSequence Then
                            Mid(SortGroupDate(SortSub), 1, 15) = sTxt1
                        End If
                        If SortByGroupSequence Then
                            Mid(SortGroupDate(SortSub), 1, 15) = sTxt1
                        End If
                        Mid(SortGroupDate(SortSub), 16, 30) = sCrtCustName
                        Mid(SortGroupDate(SortSub), 46, 5) = sXSub
                    End If
                End If
            Next
            TotSortSub = SortSub
        End If

        ' RPTMGP: one 77-character string per membership of each ticked card, holding member name
        ' in 1-30, date in 31-36, group name in 37-66, card index in 67-72 and the index into the
        ' membership arrays in 73-77. A card in many groups yields many strings, so the array
        ' grows by 200 whenever the card count is passed.
        If RptNo = "RPTMGP" Then
            SortSub = 0
            SortLen = 77
            MaxSortSub = TotCardSub
            ReDim SortGroupDate(MaxSortSub)
            For CardSub = 1 To TotCardSub
                If AryTBItemSelected(CardSub) <> 0 Then
                    sCrtCustName = Left(CrdName(CardSub), 30)
                    sCardUID = CrdCardStrUID(CardSub)
                    sXCust = CStr(CardSub)
                    For CrtSub = 1 To TotEventRecSub
                        If MBEventCardUID(CrtSub) = sCardUID Then
                            B = MBEventSub(CrtSub)
                            sX = EventDates(B)
                            FlipDateNZ(sX)
                            sXDate = sX
                            sX = EventName(B)
                            sXSub = LTrim(Str(CrtSub))
                            SortSub += 1
                            If SortSub > MaxSortSub Then
                                MaxSortSub += 200
                                ReDim Preserve SortGroupDate(MaxSortSub)
                            End If
                            SortGroupDate(SortSub) = Space(SortLen)
                            Mid(SortGroupDate(SortSub), 1, 30) = sCrtCustName
                            Mid(SortGroupDate(SortSub), 31, 6) = sXDate
                            Mid(SortGroupDate(SortSub), 37, 30) = sX
                            Mid(SortGroupDate(SortSub), 67, 6) = sXCust
                            Mid(SortGroupDate(SortSub), 73, 5) = sXSub
                        End If
                    Next
                End If
            Next
            TotSortSub = SortSub
        End If

        ' RPTMPT grid: one 77-character string per ticked card that is in at least one group, or
        ' per ticked card when IncludeZero is on. GetColumnNames fills sCrtList1 and sCrtList2,
        ' which sort options 1 and 2 use as keys.
        If RptNo = "RPTMPT" And RptFormat = "S" Then
            SortSub = 0
            SortLen = 77
            MaxSortSub = TotCardSub
            ReDim SortGroupDate(MaxSortSub)
            For CardSub = 1 To TotCardSub
                If AryTBItemSelected(CardSub) <> 0 Then
                    sCrtCustName = Left(CrdName(CardSub), 30)
                    sCardUID = CrdCardStrUID(CardSub)
                    sXCust = CStr(CardSub)
                    If CardGroupTotal(CardSub) > 0 Or FilterMBGroups.IncludeZero Then
                        Call GetColumnNames(CardSub)
                        ' Inverts the count so a card in more groups gets a smaller key: 3 groups
                        ' gives 99996 and 1 group gives 99998, so in an ascending sort the busier
                        ' member comes first.
                        sZeroNbr = 99999 - CardGroupTotal(CardSub)
                        SortSub += 1
                        SortGroupDate(SortSub) = Space(SortLen)
                        sXSub = CStr(CardSub)
                        ' Layouts by option: N puts the name first; P puts the five-digit inverted
                        ' count and then the name; 1 or 2 put the list text and then the name.
                        ' Each keeps the card index in 67-72 and again in 73-77.
                        If SortOption = "N" Then
                            Mid(SortGroupDate(SortSub), 1, 30) = sCrtCustName
                            Mid(SortGroupDate(SortSub), 31, 6) = Space(6)
                            Mid(SortGroupDate(SortSub), 37, 30) = Space(6)
                            Mid(SortGroupDate(SortSub), 67, 6) = sXCust
                            Mid(SortGroupDate(SortSub), 73, 5) = sXSub
                        ElseIf SortOption = "P" Then
                            Mid(SortGroupDate(SortSub), 1, 6) = sZeroNbr
                            Mid(SortGroupDate(SortSub), 7, 30) = sCrtCustName
                            Mid(SortGroupDate(SortSub), 37, 30) = Space(6)
                            Mid(SortGroupDate(SortSub), 67, 6) = sXCust
                            Mid(SortGroupDate(SortSub), 73, 5) = sXSub
                        ElseIf SortOption = "1" Then
                            Mid(SortGroupDate(SortSub), 1, 30) = sCrtList1
                            Mid(SortGroupDate(SortSub), 31, 30) = sCrtCustName
                            Mid(SortGroupDate(SortSub), 61, 6) = Space(6)
                            Mid(SortGroupDate(SortSub), 67, 6) = sXCust
                            Mid(SortGroupDate(SortSub), 73, 5) = sXSub
                        ElseIf SortOption = "2" Then
                            Mid(SortGroupDate(SortSub), 1, 30) = sCrtList2
                            Mid(SortGroupDate(SortSub), 31, 30) = sCrtCustName
                            Mid(SortGroupDate(SortSub), 61, 6) = Space(6)
                            Mid(SortGroupDate(SortSub), 67, 6) = sXCust
                            Mid(SortGroupDate(SortSub), 73, 5) = sXSub
                        End If
                    End If
                End If
            Next
            TotSortSub = SortSub
        End If

        ' RPTMPT D strings are 66 characters: a 30-character main key, a 30-character second key,
        ' and the card index in the last six characters.
        If RptNo = "RPTMPT" And RptFormat = "D" Then
            SortSub = 0
            SortLen = 66
            MaxSortSub = TotCardSub
            ReDim SortGroupDate(MaxSortSub)
            For CardSub = 1 To TotCardSub
                If AryTBItemSelected(CardSub) <> 0 Then
                    sCrtCustName = Left(CrdName(CardSub), 30)
                    sZeroNbr = 99999 - CardGroupTotal(CardSub)
                    sCardUID = CrdCardStrUID(CardSub)
                    sXCust = CStr(CardSub)
                    If CardGroupTotal(CardSub) > 0 Or FilterMBGroups.IncludeZero Then
                        Call GetColumnNames(CardSub)
                        SortSub += 1
                        SortGroupDate(SortSub) = Space(SortLen)
                        If SortOption = "N" Then
                            Mid(SortGroupDate(SortSub), 1, 30) = sCrtCustName
                            Mid(SortGroupDate(SortSub), 31, 30) = Space(30)
                        ElseIf SortOption = "P" Then
                            Mid(SortGroupDate(SortSub), 1, 30) = sZeroNbr
                            Mid(SortGroupDate(SortSub), 31, 30) = sCrtCustName
                        ElseIf SortOption = "1" Then
                            Mid(SortGroupDate(SortSub), 1, 30) = sCrtList1
                            Mid(SortGroupDate(SortSub), 31, 30) = sCrtCustName
                        ElseIf SortOption = "2" Then
                            Mid(SortGroupDate(SortSub), 1, 30) = sCrtList2
                            Mid(SortGroupDate(SortSub), 31, 30) = sCrtCustName
                        End If
                        Mid(SortGroupDate(SortSub), 61, 6) = sXCust
                    End If
                End If
            Next
            TotSortSub = SortSub
        End If

        ' SortSub is the number of strings built; if it is zero there is nothing to report.
        If SortSub = 0 Then
            If RptNo = "RPTGPL" Then
                sTxt = "No Groups found"
            Else
                sTxt = "No Members set up for any Group "
            End If
            iMsgR = MsgBox(sTxt, 0 + 0 + 0, "No data for report")
            MainWrapup()
            Exit Sub
        End If

        ' Orders all the row strings; from here on, each row's card, group or membership index is
        ' read back from the fixed positions used when the strings were built.
        QSort(SortGroupDate, 1, TotSortSub, sSortOrder)

        ' For file output a file name is asked for and the workbook is opened in landscape;
        ' cancelling the file prompt ends the report.
        If PrintToFile Then
            OutputFileType = "EXCEL"
            GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay Then
                ExcelFile = True
                ExcelOutputFile = True
            Else
                Exit Sub
            End If
            OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
            XLRow = 1
            ExcelFile = True
            ShowPrtDialog = 0
        End If

        MembersPrinted = 0
        ' Main output loop, one sort string at a time. The progress bar is set up on the first
        ' pass, and DoEvents at the end of each pass lets the window repaint while Excel is
        ' written.
        For SortSub = 1 To TotSortSub
            If SortSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotSortSub
                Progress.Text = "Writing to Excel ..."
                Progress.Show()
                ProgressShowing = True
            End If
            ' D format reads the card index from the last six characters, keeps the member's full
            ' name in HdgText2, and uses MemberBoxNbr to choose which list gives sMemberType.
            If RptNo = "RPTMPT" And RptFormat = "D" Then
                CardSub = Val(Right(SortGroupDate(SortSub), 6))
                sCrtDisplayID = CrdIdent(CardSub)
                sCrtLastName = CrdLastName(CardSub)
                sCrtFirstName = CrdFirstName(CardSub)
                HdgText2 = sCrtFirstName & " " & sCrtLastName
                If MemberBoxNbr = 1 Then
                    XListID = CrdList1(CardSub)
                    FindListText(XListID, 1, sX)
                    sMemberType = sX
                End If
                If MemberBoxNbr = 2 Then
                    XListID = CrdList2(CardSub)
                    FindListText(XListID, 2, sX)
                    sMemberType = sX
                End If
                If MemberBoxNbr = 3 Then
                    XListID = CrdList3(CardSub)
                    FindListText(XListID, 3, sX)
                    sMemberType = sX
                End If

            End If
            ' A heading block is written before the first row and whenever NeedHdg or NewPageFlag
            ' asks for one; a cancel from the heading routine ends the loop.
            If (PrintToFile And (NeedHdg Or NewPageFlag)) Then
                DoNewPage()
            End If
            If PrtCancelled Then Exit For
            ' In demo mode, when Lorlaro is not set, output stops once TotLines passes 20, with
            ' sCeasePrinting written on the next row.
            If Not Lorlaro And sRunMode = "Demo" And TotLines > 20 Then
                XLRow += 1
                XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                Exit For
            End If
            ' Group list row: the group's type ID is matched to its name, or Not Allocated when
            ' nothing matches; rows are written two apart.
            If RptNo = "RPTGPL" Then
                CrtSub = Val(Right(SortGroupDate(SortSub), 5))
                N = EventType(CrtSub)
                sX = ""
                For I = 1 To TotGroupTypeSub
                    If GroupTypeID(I) = N Then
                        sX = GroupTypeName(I)
                        Exit For
                    End If
                Next
                If sX = "" Then sX = "Not Allocated"
                sCrtGroupType = sX

                XLWS.Cells(XLRow, EventDateCol).Value = EventDates(CrtSub)
                XLWS.Cells(XLRow, EventNameCol).Value = EventName(CrtSub)
                XLWS.Cells(XLRow, EventTypeCol).Value = sCrtGroupType
                XLWS.Cells(XLRow, EventNoteCol).Value = EventNotes(CrtSub)

                XLRow += 2
            End If
            ' RPTGPM row: the last five characters give the card index. All three list texts are
            ' looked up first, then overwritten by the lists chosen for columns 1 to 3, so each
            ' column shows the list its setting names.
            If RptNo = "RPTGPM" Then
                CrtSub = Val(Right(SortGroupDate(SortSub), 5))
                sCardUID = CrdCardStrUID(CrtSub)
                sCrtDisplayID = CrdIdent(CrtSub)
                sCrtLastName = CrdLastName(CrtSub)
                sCrtFirstName = Left(CrdFirstName(CrtSub), 25)
                sCrtList1 = ""
                sCrtList2 = ""
                sCrtList3 = ""
                XListID = CrdList1(CrtSub)
                FindListText(XListID, 1, sX)
                sCrtList1 = sX
                XListID = CrdList2(CrtSub)
                FindListText(XListID, 2, sX)
                sCrtList2 = sX
                XListID = CrdList3(CrtSub)
                FindListText(XListID, 3, sX)
                sCrtList3 = sX

                If MemberBoxNbr = 1 Then
                    sMemberType = sCrtList1
                End If

                If SelectedCol1 > 0 Then
                    If SelectedCol1 = 1 Then
                        XListID = CrdList1(CrtSub)
                        FindListText(XListID, 1, sX)
                        sCrtList1 = sX
                    End If
                    If SelectedCol1 = 2 Then
                        XListID = CrdList2(CrtSub)
                        FindListText(XListID, 2, sX)
                        sCrtList1 = sX
                    End If
                    If SelectedCol1 = 3 Then
                        XListID = CrdList3(CrtSub)
                        FindListText(XListID, 3, sX)
                        sCrtList1 = sX
                    End If
                End If
                If SelectedCol2 > 0 Then
                    If SelectedCol2 = 1 Then
                        XListID = CrdList1(CrtSub)
                        FindListText(XListID, 1, sX)
                        sCrtList2 = sX
                    End If
                    If SelectedCol2 = 2 Then
                        XListID = CrdList2(CrtSub)
                        FindListText(XListID, 2, sX)
                        sCrtList2 = sX
                    End If
                    If SelectedCol2 = 3 Then
                        XListID = CrdList3(CrtSub)
                        FindListText(XListID, 3, sX)
                        sCrtList2 = sX
                    End If

                End If
                If SelectedCol3 > 0 Then
                    If SelectedCol3 = 1 Then
                        XListID = CrdList1(CrtSub)
                        FindListText(XListID, 1, sX)
                        sCrtList3 = sX
                    End If
                    If SelectedCol3 = 2 Then
                        XListID = CrdList2(CrtSub)
                        FindListText(XListID, 2, sX)
                        sCrtList3 = sX
                    End If
                    If SelectedCol3 = 3 Then
                        XListID = CrdList3(CrtSub)
                        FindListText(XListID, 3, sX)
                        sCrtList3 = sX
                    End If

                End If
                sCrtFieldValue = ""
                If SelectedFld > 0 Then
                    If SelectedFld = 1 Then sCrtFieldValue = CrdField1(CrtSub)
                    If SelectedFld = 2 Then sCrtFieldValue = CrdField2(CrtSub)
                    If SelectedFld = 3 Then sCrtFieldValue = CrdField3(CrtSub)
                End If
                sTxt1 = ""
                ' The member's note for this group comes from the membership entries matching both
                ' EventSub and the card UID; if several match, the last one wins.
                If MemberNotes <> 0 Then
                    For I = 1 To TotEventRecSub
                        If MBEventSub(I) = EventSub Then
                            If MBEventCardUID(I) = sCardUID Then
                                sTxt1 = RTrim(MBEventCardNote(I))
                            End If
                        End If
                    Next
                End If

                XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName
                If SelectedCol1 > 0 Then
                    XLWS.Cells(XLRow, MbrCol1Col).Value = sCrtList1
                End If
                If SelectedCol2 > 0 Then
                    XLWS.Cells(XLRow, MbrCol2Col).Value = sCrtList2
                End If
                If SelectedCol3 > 0 Then
                    XLWS.Cells(XLRow, MbrCol3Col).Value = sCrtList3
                End If
                If SelectedFld > 0 Then
                    ' A leading apostrophe makes Excel keep the value as text instead of turning
                    ' it into a number or date.
                    XLWS.Cells(XLRow, MbrFieldCol).Value = "'" & sCrtFieldValue
                End If
                If MemberPhone <> 0 Then
                    XLWS.Cells(XLRow, PhoneCol).Value = CrdPhone1(CrtSub)
                End If
                If MemberNotes <> 0 Then
                    XLWS.Cells(XLRow, EventNoteCol).Value = sTxt1
                End If
                If MemberEmail <> 0 Then
                    XLWS.Cells(XLRow, EmailCol).Value = CrdEmail(CrtSub)
                End If
                XLRow += 1
                ' DoubleSpacing on the dialog leaves an empty row after each member.
                If FilterEvents.DoubleSpacing Then XLRow += 1
            End If

            ' RPTMGP row: the last five characters index the membership arrays and 67-72 give the
            ' card. A change of name starts a new name row with a blank row before it, and later
            ' rows for the same member leave the name column empty.
            If RptNo = "RPTMGP" Then
                CrtSub = Val(Right(SortGroupDate(SortSub), 5))
                CardSub = Val(Mid(SortGroupDate(SortSub), 67, 6))
                sCrtDisplayID = CrdIdent(CardSub)
                sCrtLastName = Left(CrdLastName(CardSub), 25)
                sCrtFirstName = Left(CrdFirstName(CardSub), 25)
                A = MBEventSub(CrtSub)
                If sCrtLastName & sCrtFirstName <> sPrevCrtMemberName Then
                    If MembersPrinted > 0 Then XLRow += 1
                    XLWS.Cells(XLRow, MemberNameCol).Value = sCrtLastName & ",  " & sCrtFirstName
                    sPrevCrtMemberName = sCrtLastName & sCrtFirstName
                    MembersPrinted += 1
                End If
                XLWS.Cells(XLRow, EventDateCol).Value = "'" & EventDates(A)
                XLWS.Cells(XLRow, EventNameCol).Value = EventName(A)
                XLWS.Cells(XLRow, EventNoteCol).Value = EventNotes(A)
                If Not MBEventCardNote(CrtSub) = "" Then
                    XLWS.Cells(XLRow, MemberNoteCol).Value = MBEventCardNote(CrtSub)
                End If
                XLRow += 1
            End If

            ' RPTMPT: for both formats the card index is read from the last six characters. Each
            ' list text, and the list name used as its label, is found by matching the card's list
            ' ID among the custom lists of CardType.
            If RptNo = "RPTMPT" Then
                CrtSub = Val(Right(SortGroupDate(SortSub), 5))
                If RptFormat = "S" Then
                    CardSub = Val(Right(SortGroupDate(SortSub), 6))
                Else
                    CardSub = Val(Right(SortGroupDate(SortSub), 6))
                End If
                sCrtDisplayID = CrdIdent(CardSub)
                sCrtLastName = CrdLastName(CardSub)
                sCrtFirstName = CrdFirstName(CardSub)
                If SelectedCol1 > 0 Then
                    If SelectedCol1 = 1 Then ListID = CrdList1(CardSub)
                    If SelectedCol1 = 2 Then ListID = CrdList2(CardSub)
                    If SelectedCol1 = 3 Then ListID = CrdList3(CardSub)
                    sCrtList1 = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListID(I) = ListID Then
                            sCrtList1 = CustomListText(I)
                            sCol1Hdg = CustomListName(I)
                            Exit For
                        End If
                    Next
                End If
                If SelectedCol2 > 0 Then
                    If SelectedCol2 = 1 Then ListID = CrdList1(CardSub)
                    If SelectedCol2 = 2 Then ListID = CrdList2(CardSub)
                    If SelectedCol2 = 3 Then ListID = CrdList3(CardSub)
                    sCrtList2 = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListID(I) = ListID Then
                            sCrtList2 = CustomListText(I)
                            sCol2Hdg = CustomListName(I)
                            Exit For
                        End If
                    Next
                End If
                If SelectedFld > 0 Then
                    If SelectedFld = 1 Then sCrtFieldValue = CrdField1(CardSub)
                    If SelectedFld = 2 Then sCrtFieldValue = CrdField2(CardSub)
                    If SelectedFld = 3 Then sCrtFieldValue = CrdField3(CardSub)
                End If
                ' The total goes through PrepareFigs for number formatting, and a zero total
                ' prints as Nil instead.
                sCrtIdentifiers = CrdIdentifiers(CardSub)
                sCrtIdentifiersName = "Identifiers"
                FmtStr = CStr(CardGroupTotal(CardSub))
                PrepareFigs(FmtStr, -1, FmtLen, NbrWdth, 0, Currsn, FmtBrktFound)
                sZeroNbr = FmtStr
                If CardGroupTotal(CardSub) = 0 Then sZeroNbr = "Nil"
            End If

            If RptNo = "RPTMPT" And RptFormat = "S" Then
                If SelectedCol1 > 0 Then
                    XLWS.Cells(XLRow, MbrCol1Col).Value = sCrtList1
                End If
                If SelectedCol2 > 0 Then
                    XLWS.Cells(XLRow, MbrCol2Col).Value = sCrtList2
                End If
                XLWS.Cells(XLRow, MbrCardCol).Value = sCrtDisplayID
                XLWS.Cells(XLRow, MbrLstNameCol).Value = sCrtLastName
                XLWS.Cells(XLRow, MbrFstNameCol).Value = sCrtFirstName
                If SelectedFld > 0 Then
                    XLWS.Cells(XLRow, MbrFieldCol).Value = "'" & sCrtFieldValue
                End If
                XLWS.Cells(XLRow, MbrIdentCol).Value = sCrtIdentifiers
                XLWS.Cells(XLRow, MbrTotCol).Value = sZeroNbr
                ' A group column is marked when CardGroupActive is non-zero for this card and
                ' group. GroupNameSorted gives the group for column I, so each cell lines up with
                ' the heading DoNewPage wrote.
                For I = 1 To SelectedGroups
                    GroupSub = Val(Right(GroupNameSorted(I), 5))

                    If CardGroupActive(CardSub, GroupSub) Then
                        ' The letter P with a leading space is written and the cell is set to the
                        ' WingDings 2 font, so the cell shows that font's symbol rather than the
                        ' letter.
                        XLWS.Cells(XLRow, MbrGroupCol(I)).Value = Space(1) & "P"
                        XLWS.Cells(XLRow, MbrGroupCol(I)).Font.Name = "WingDings 2"
                    End If
                Next
                XLRow += 1
            End If

            ' D format writes one block per member with sections for member details, membership
            ' details and meeting details, each section title in 12 point.
            If RptNo = "RPTMPT" And RptFormat = "D" Then
                AddrNbr = 1
                GetFullAddress(AddrNbr, CardSub, sFullAddress)
                XLWS.Cells(XLRow, Part1Col).Font.Bold = True
                XLWS.Range(XLWS.Cells(XLRow, Part1Col), XLWS.Cells(XLRow, Part1Col)).Font.Color = ColorTranslator.ToOle(Color.Purple)
                XLWS.Cells(XLRow, Part1Col).Font.Size = 12
                XLWS.Cells(XLRow, Part1Col).Value = "Member Details"
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                XLWS.Cells(XLRow, Part1Col).Font.Size = 11
                XLWS.Cells(XLRow, Part1Col).Value = "Membership Number"
                XLWS.Cells(XLRow, Part2Col).Value = sCrtDisplayID
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Value = "Surname"
                XLWS.Cells(XLRow, Part2Col).Value = sCrtLastName
                XLWS.Cells(XLRow, Part3Col).Value = "First Name"
                XLWS.Cells(XLRow, Part4Col).Value = sCrtFirstName
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Value = "Address"
                XLWS.Cells(XLRow, Part2Col).Value = sFullAddress
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Value = "Phone 1"
                XLWS.Cells(XLRow, Part2Col).Value = CrdPhone1(CardSub)
                XLWS.Cells(XLRow, Part3Col).Value = "Phone 2"
                XLWS.Cells(XLRow, Part4Col).Value = CrdPhone12(CardSub)
                XLRow += 2
                XLWS.Cells(XLRow, Part1Col).Font.Size = 12
                XLWS.Cells(XLRow, Part1Col).Value = "Membership Details"
                XLRow += 1

                ' Each membership row prints only when at least one of its two values is
                ' non-empty.
                If Not sCrtList1 = "" Or Not sCrtFieldValue = "" Then
                    XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                    XLWS.Cells(XLRow, Part1Col).Font.Size = 11
                    XLWS.Cells(XLRow, Part1Col).Value = sCol1Hdg
                    XLWS.Cells(XLRow, Part2Col).Value = sCrtList1
                    XLWS.Cells(XLRow, Part3Col).Value = sCrtFieldName
                    XLWS.Cells(XLRow, Part4Col).Value = sCrtFieldValue

                    XLRow += 1
                End If
                If Not sCrtList2 = "" Or Not sCrtIdentifiers = "" Then
                    XLWS.Cells(XLRow, Part1Col).Value = sCol2Hdg
                    XLWS.Cells(XLRow, Part2Col).Value = sCrtList2
                    XLWS.Cells(XLRow, Part3Col).Value = sCrtIdentifiersName
                    XLWS.Cells(XLRow, Part4Col).Value = sCrtIdentifiers

                    XLRow += 1
                End If
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Font.Size = 12
                XLWS.Cells(XLRow, Part1Col).Value = "Meeting Details"
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                XLWS.Cells(XLRow, Part1Col).Font.Size = 11
                XLWS.Cells(XLRow, Part1Col).Value = "Meeting Type"
                ' GroupType 0 shows as All Meeting Types; otherwise the name comes from the group
                ' type table, and stays blank if no type matches.
                sX = ""
                If GroupType = 0 Then
                    sX = "All Meeting Types"
                Else
                    For I = 1 To TotGroupTypeSub
                        If GroupTypeID(I) = GroupType Then
                            sX = GroupTypeName(I)
                            Exit For
                        End If
                    Next
                End If
                XLWS.Cells(XLRow, Part2Col).Value = sX
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Value = "Date From"
                XLWS.Cells(XLRow, Part2Col).Value = "'" & sFromDate
                XLWS.Cells(XLRow, Part3Col).Value = "Date To"
                XLWS.Cells(XLRow, Part4Col).Value = "'" & sToDate
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Value = "Meetings Attended"
                XLWS.Cells(XLRow, Part2Col).Value = LTrim(sZeroNbr)
                XLRow += 1
                ' One row for each ticked group the member belongs to, in GroupNameSorted order.
                For I = 1 To SelectedGroups
                    GroupSub = Val(Right(GroupNameSorted(I), 5))
                    If CardGroupActive(CardSub, GroupSub) Then
                        sX1 = EventDates(GroupSub)
                        XLWS.Cells(XLRow, Part1Col).Value = "Meeting Date"
                        XLWS.Cells(XLRow, Part2Col).Value = "'" & sX1
                        sX2 = EventName(GroupSub)
                        XLWS.Cells(XLRow, Part3Col).Value = "Meeting Details"
                        XLWS.Cells(XLRow, Part4Col).Value = sX2
                        XLRow += 1
                    End If
                Next
                XLRow += 1
                SomethingPrinted = True
            End If
            SomethingPrinted = True
            Progress.PBar.Value = SortSub
            System.Windows.Forms.Application.DoEvents()

        Next
        ' SomethingPrinted records whether any row was written; if none was, a message says there
        ' was no data. MainWrapup runs on every path that gets this far.
        If Not PrtCancelled Then
            If SomethingPrinted Then
                If RptNo = "RPTMPT" And RptFormat = "S" Then

                End If
            Else
                sTxt = "No data found for the report "
                iMsgR = MsgBox(sTxt, 0 + 0 + 0, "No data for report")
            End If
        End If
        MainWrapup()

    End Sub
    ''' <summary>
    ''' Writes the page heading through ReportHeading and then the column headings for the current
    ''' report. It takes no arguments: the report code, format and column letters come from state
    ''' PrintGroupsReport has already set, and the headings start at the row ReportHeading leaves in
    ''' TotLines.
    ''' </summary>
    Private Sub DoNewPage()

        TotLines = 0
        NoDateStamp = False
        ' MergeCols is passed to ReportHeading: CC for the group list, DF for the RPTMPT grid, and
        ' BC otherwise.
        If ExcelFile Then
            If RptNo = "RPTGPL" Then
                MergeCols = "CC"
            Else
                MergeCols = "BC"
            End If
            If RptNo = "RPTMPT" And RptFormat = "S" Then
                MergeCols = "DF"
            End If
        End If
        If RptNo = "RPTGPL" Then
            HdgText = "Group List"
        End If
        If RptNo = "RPTGPM" Then
            HdgText = CurrentGroup
        End If
        If RptNo = "RPTMGP" Then
            HdgText = "Member Groups"
        End If
        If RptNo = "RPTMPT" Then
            HdgText = "Member Participation"
        End If
        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        If PrtCancelled Then Exit Sub
        'PRINT BODY HEADINGS

        If RptNo = "RPTGPL" Then
            ' Group list page setup: a vertical page break before column N, and a fit to one page
            ' wide with no height limit. Zoom is set to False so Excel applies the fit settings.
            XLRow = TotLines
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.VPageBreaks.Add(XLWS.Cells(52, 14))
            XLWS.PageSetup.FitToPagesTall = False
            XLWS.PageSetup.FitToPagesWide = 1
            XLWS.PageSetup.Zoom = False
            XLWS.PageSetup.BottomMargin = 1.0
            XLWS.Columns("A:A").ColumnWidth = 12
            XLWS.Columns("B:B").ColumnWidth = 30
            XLWS.Columns("C:C").ColumnWidth = 30
            XLWS.Columns("D:D").ColumnWidth = 30
            XLWS.Cells(XLRow, EventDateCol).Value = "Group Date"
            XLWS.Cells(XLRow, EventNameCol).Value = "Group Name"
            XLWS.Cells(XLRow, EventTypeCol).Value = "Group Type"
            XLWS.Cells(XLRow, EventNoteCol).Value = "Notes"
            XLWS.Range("A" & XLRow & ":" & EventNoteCol & XLRow).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            XLRow += 1
        End If

        If RptNo = "RPTGPM" Then
            ' Each chosen list column is headed by the custom list name matched by list number,
            ' with a default such as Custom List1 when nothing matches.
            sCrtList1 = ""
            sCrtList2 = ""
            sCrtList3 = ""
            If SelectedCol1 > 0 Then
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListNbr(I) = SelectedCol1 Then
                        sCrtList1 = CustomListName(I)
                        Exit For
                    End If
                Next
            End If
            If sCrtList1 = "" Then sCrtList1 = "Custom List1"
            If SelectedCol2 > 0 Then
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListNbr(I) = SelectedCol2 Then
                        sCrtList2 = CustomListName(I)
                        Exit For
                    End If
                Next
            End If
            If sCrtList2 = "" Then sCrtList2 = "Custom List2"
            If SelectedCol3 > 0 Then
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListNbr(I) = SelectedCol3 Then
                        sCrtList3 = CustomListName(I)
                        Exit For
                    End If
                Next
            End If
            If sCrtList3 = "" Then sCrtList3 = "Custom List3"
            sCrtFieldName = "Field" & CStr(SelectedFld) & " Value"
            XLRow = TotLines
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.Columns("A:B").ColumnWidth = 20

            ' The group's date and notes print above the column headings when either is present,
            ' followed by a blank row.
            If Not EventDates(EventSub) = "" Then
                XLWS.Cells(XLRow, "A").Value = "Date: " & EventDates(EventSub)
            End If
            sX = EventNotes(EventSub)
            If Not sX = "" Then
                XLWS.Cells(XLRow, "B").Value = EventNotes(EventSub)
            End If
            If Not EventDates(EventSub) = "" Or Not EventNotes(EventSub) = "" Then XLRow += 2

            XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
            XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
            XLWS.Columns(FirstNameCol & ":" & FirstNameCol).ColumnWidth = 15
            If SelectedCol1 > 0 Then
                XLWS.Cells(XLRow, MbrCol1Col).Value = sCrtList1
                XLWS.Columns(MbrCol1Col & ":" & MbrCol1Col).ColumnWidth = 20
            End If
            If SelectedCol2 > 0 Then
                XLWS.Cells(XLRow, MbrCol2Col).Value = sCrtList2
                XLWS.Columns(MbrCol2Col & ":" & MbrCol2Col).ColumnWidth = 20
            End If
            If SelectedCol3 > 0 Then
                XLWS.Cells(XLRow, MbrCol3Col).Value = sCrtList3
                XLWS.Columns(MbrCol3Col & ":" & MbrCol3Col).ColumnWidth = 20
            End If
            If SelectedFld > 0 Then
                If SelectedFld = 1 Then
                    XLWS.Cells(XLRow, MbrFieldCol).Value = CustomCustField1Name
                End If
                If SelectedFld = 2 Then
                    XLWS.Cells(XLRow, MbrFieldCol).Value = CustomCustField2Name
                End If
                If SelectedFld = 3 Then
                    XLWS.Cells(XLRow, MbrFieldCol).Value = CustomCustField3Name
                End If
            End If
            If MemberNotes <> 0 Then
                XLWS.Cells(XLRow, EventNoteCol) = "Notes"
            End If
            If MemberPhone <> 0 Then
                XLWS.Cells(XLRow, PhoneCol).Value = "Phone"
                XLWS.Columns(PhoneCol & ":" & PhoneCol).ColumnWidth = 10
            End If
            If MemberEmail <> 0 Then
                XLWS.Cells(XLRow, EmailCol) = "Email Address"
            End If
            ' The underline runs from A to sLastCol, the rightmost column chosen.
            XLWS.Range("A" & XLRow & ":" & sLastCol & XLRow).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            XLRow += 1
        End If

        If RptNo = "RPTMGP" Then
            XLRow = TotLines
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.Columns("A:A").ColumnWidth = 20
            XLWS.Columns("B:B").ColumnWidth = 12
            XLWS.Columns("C:C").ColumnWidth = 15
            XLWS.Columns("D:D").ColumnWidth = 20
            XLWS.Columns("E:E").ColumnWidth = 25

            ' Headings for the five fixed RPTMGP columns, underlined from A through the member
            ' note column.
            XLWS.Cells(XLRow, MemberNameCol).Value = "Member"
            XLWS.Cells(XLRow, "B").Value = "Date"
            XLWS.Cells(XLRow, EventNameCol).Value = "Group"
            XLWS.Cells(XLRow, EventNoteCol).Value = "Group Note"
            XLWS.Cells(XLRow, MemberNoteCol).Value = "Member Note"

            XLWS.Range("A" & XLRow & ":" & MemberNoteCol & XLRow).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            XLRow += 1
        End If

        ' Grid headings: list names, then the fixed member columns, then each ticked group's name
        ' in its MbrGroupCol column in GroupNameSorted order, all underlined through the last
        ' group column.
        If RptNo = "RPTMPT" And RptFormat = "S" Then

            sCrtIdentifiers = "Identifiers"
            sCrtFieldName = "Field Value"

            If SelectedCol1 > 0 Then
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListNbr(I) = SelectedCol1 Then
                        sCrtList1 = CustomListName(I)
                        Exit For
                    End If
                Next
            End If

            If SelectedCol2 > 0 Then
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListNbr(I) = SelectedCol2 Then
                        sCrtList2 = CustomListName(I)
                        Exit For
                    End If
                Next
            End If
            XLRow = TotLines
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.Columns(MbrCardCol & ":" & MbrCardCol).ColumnWidth = 12
            XLWS.Columns(MbrLstNameCol & ":" & MbrLstNameCol).ColumnWidth = 20
            XLWS.Columns(MbrFstNameCol & ":" & MbrFstNameCol).ColumnWidth = 20
            If SelectedFld > 0 Then XLWS.Columns(MbrFieldCol & ":" & MbrFieldCol).ColumnWidth = 12
            XLWS.Columns(MbrIdentCol & ":" & MbrIdentCol).ColumnWidth = 12

            If SelectedCol1 > 0 Then
                XLWS.Cells(XLRow, MbrCol1Col).Value = sCrtList1
                XLWS.Columns(MbrCol1Col & ":" & MbrCol1Col).ColumnWidth = 20
            End If
            If SelectedCol2 > 0 Then
                XLWS.Cells(XLRow, MbrCol2Col).Value = sCrtList2
                XLWS.Columns(MbrCol2Col & ":" & MbrCol2Col).ColumnWidth = 20
            End If
            XLWS.Cells(XLRow, MbrCardCol).Value = "Member ID"
            XLWS.Cells(XLRow, MbrLstNameCol).Value = "Last Name"
            XLWS.Cells(XLRow, MbrFstNameCol).Value = "First Name"

            If SelectedFld > 0 Then
                If SelectedFld = 1 Then
                    XLWS.Cells(XLRow, MbrFieldCol).Value = CustomCustField1Name
                End If
                If SelectedFld = 2 Then
                    XLWS.Cells(XLRow, MbrFieldCol).Value = CustomCustField2Name
                End If
                If SelectedFld = 3 Then
                    XLWS.Cells(XLRow, MbrFieldCol).Value = CustomCustField3Name
                End If
            End If
            XLWS.Cells(XLRow, MbrIdentCol).Value = sCrtIdentifiers
            XLWS.Cells(XLRow, MbrTotCol).Value = "Total Groups"

            For I = 1 To SelectedGroups
                GroupSub = Val(Right(GroupNameSorted(I), 5))
                sX = EventName(GroupSub)
                XLWS.Cells(XLRow, MbrGroupCol(I)).Value = sX
            Next
            sX = MbrGroupCol(SelectedGroups)
            XLWS.Range("A" & XLRow & ":" & sX & XLRow).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            XLRow += 1
            ' With DebugMode ON, a message box confirms that the headings are finished.
            If DebugMode = "ON" Then
                N = MsgBox("Finished headings")
            End If
        End If

        ' The D block only needs its four columns widened; its labels are written for each member
        ' in the row loop.
        If RptNo = "RPTMPT" And RptFormat = "D" Then
            XLWS.Columns(Part1Col & ":" & Part4Col).ColumnWidth = 25
        End If

    End Sub

    ''' <summary>
    ''' Sets sCrtList1 and sCrtList2 to the text of the card's entries in the lists chosen for
    ''' columns 1 and 2, for use as RPTMPT sort keys. Each lookup matches the list ID among the
    ''' custom lists of CardType and leaves an empty string when nothing matches.
    ''' </summary>
    Private Sub GetColumnNames(ByRef CardSub As Short)
        If SelectedCol1 = 1 Then ListID = CrdList1(CardSub)
        If SelectedCol1 = 2 Then ListID = CrdList2(CardSub)
        If SelectedCol1 = 3 Then ListID = CrdList3(CardSub)
        sCrtList1 = ""
        For I = 1 To TotListSub
            If CustomListType(I) = CardType And CustomListID(I) = ListID Then
                sCrtList1 = CustomListText(I)
                Exit For
            End If
        Next
        If SelectedCol2 = 1 Then ListID = CrdList1(CardSub)
        If SelectedCol2 = 2 Then ListID = CrdList2(CardSub)
        If SelectedCol2 = 3 Then ListID = CrdList3(CardSub)
        sCrtList2 = ""
        For I = 1 To TotListSub
            If CustomListType(I) = CardType And CustomListID(I) = ListID Then
                sCrtList2 = CustomListText(I)
                Exit For
            End If
        Next
    End Sub

End Module
