' Builds a credentialing report that decides whether each chosen member may vote and stand, and
' writes it through the Excel worksheet XLWS either as one summary row per member or as a detail
' block per member. Credentials checks the licence and then hands over to CredentialsReport.
' CredentialsReport runs a chain of dialogs: date range, group filter, group tick list, credential
' settings and member tick list. Each of these ends the run if ExitOkay comes back False. The
' module fields carry the chosen settings and per-member meeting counts from that set-up stage
' into the print loop, and DoNewPage and GetColumnNames read the same fields. Counts are built
' from the ticked groups first; members are then packed into fixed-width sort lines, sorted, and
' printed one at a time, with eligibility worked out as each one is printed.
Imports Microsoft.Office.Interop.Excel

Module ReportCRED

    ''' <summary>
    ''' Read by CredentialsReport while it lists groups: when True, a group whose EventQualify entry
    ''' is not "Q" is left off the group tick list.
    ''' </summary>
    Public QualifyingGroupOnly As Boolean

    Private Dim CardGroupTotal() As Short
    ''' <summary>
    ''' Indexed (card, group) and set when the member belongs to that ticked group. The detail
    ''' format reads it to list the meetings the member attended. Storing True in a Short gives -1,
    ''' which still tests as True.
    ''' </summary>
    Private Dim CardGroupActive(,) As Short
    ''' <summary>
    ''' Indexed (card, window, month). Windows 1 to 4 are the 12- and 24-month vote windows followed
    ''' by the 12- and 24-month stand windows, and the month (1 to 12) comes from the meeting date.
    ''' It caps how many meetings in one calendar month count toward a window, at MeetingsPerMonth.
    ''' </summary>
    Private Dim CardGroupMonths(,,) As Short
    ''' <summary>
    ''' Per-member counts of meetings that fall inside each vote or stand window after the monthly
    ''' cap is applied. They are compared with the thresholds from FilterCRSET to decide
    ''' eligibility.
    ''' </summary>
    Private Dim CardGroupVote12Mths() As Short
    Private Dim CardGroupVote24Mths() As Short
    Private Dim CardGroupStand12Mths() As Short
    Private Dim CardGroupStand24Mths() As Short
    ''' <summary>
    ''' Per-group count of members found among the loaded cards. It is kept for every ticked group,
    ''' whatever the group's date.
    ''' </summary>
    Private Dim GroupNbr() As Short
    ''' <summary>
    ''' Fixed 35-character keys: the group name sits in positions 1 to 30 and the group subscript in
    ''' 31 to 35, so after sorting the subscript can be read back with Right(...,5).
    ''' </summary>
    Private Dim GroupNameSorted() As String
    Private Dim EligibleToVote As Boolean
    Private Dim EligibleToStand As Boolean
    Private Dim GroupType As Short
    Private Dim GroupIsReqd As Boolean
    Private Dim GroupReqdType As Short
    Private Dim GroupReqdOkay As Boolean
    Private Dim MeetingNbr As Short
    Private Dim MeetingsPerMonth As Short
    Private Dim MeetingVote12Mths As Short
    Private Dim MeetingVote24Mths As Short
    Private Dim MeetingStand12Mths As Short
    Private Dim MeetingStand24Mths As Short
    Private Dim MemberPhone As Short
    Private Dim MemberNotes As Short
    Private Dim MemberEmail As Short
    Private Dim MemberTermMths As Short
    Private Dim SelectedCol1 As Short
    Private Dim SelectedCol2 As Short
    Private Dim SelectedFld As Short
    Private Dim SelectedGroups As Short
    Private Dim SortOption As String
    ''' <summary>
    ''' The vote and stand dates in flipped form, plus the same dates moved back one and two years
    ''' by lowering the two leading year digits. A meeting counts in a window when its flipped date
    ''' is after the earlier bound and on or before the vote or stand date.
    ''' </summary>
    Private Dim DateVoteFlipped As String
    Private Dim DateVoteLess12Flpd As String
    Private Dim DateVoteLess24Flpd As String
    Private Dim DateStandFlipped As String
    Private Dim DateStandLess12Flpd As String
    Private Dim DateStandLess24Flpd As String
    Private Dim sCol1Hdg As String
    Private Dim sCol2Hdg As String
    Private Dim sCrtIdentifiersName As String
    Private Dim sDateVote As String
    Private Dim sDateStand As String
    Private Dim sTermVoteMths As String
    Private Dim sTermStandMths As String
    Private Dim sVote12Mths As String
    Private Dim sVote24Mths As String
    Private Dim sStand12Mths As String
    Private Dim sStand24Mths As String
    Private Dim sEligibleVote As String
    Private Dim sEligibleStand As String
    Private Dim sEligibleStatus As String
    Private Dim sEligibleTermVote As String
    Private Dim sEligibleTermStand As String
    Private Dim sEligibleMeetingsVote As String
    Private Dim sEligibleMeetingsStand As String
    Private Dim sEligibleVote12 As String
    Private Dim sEligibleVote24 As String
    Private Dim sEligibleStand12 As String
    Private Dim sEligibleStand24 As String
    ''' <summary>
    ''' These labels are written into every eligibility cell, and the code also compares against
    ''' them to test a result, so the two must keep distinct values.
    ''' </summary>
    Private Dim sEligibleTxt As String
    Private Dim sNotEligibleTxt As String
    Private Dim DefaultLstItem As New DataTransfer.CLstItem

    ''' <summary>
    ''' Print tab positions for the summary and detail layouts, set from running offsets in
    ''' CredentialsReport.
    ''' </summary>
    Private Dim EventDateTab As Short
    Private Dim EventNameTab As Short
    Private Dim EventNoteTab As Short
    Private Dim EventTypeTab As Short
    Private Dim MemberNoteTab As Short
    Private Dim MbrCol1Tab As Short
    Private Dim MbrCol2Tab As Short
    Private Dim MbrCardTab As Short
    Private Dim MbrLstNameTab As Short
    Private Dim MbrFstNameTab As Short
    Private Dim MbrStatusTab As Short
    Private Dim MbrFieldTab As Short
    Private Dim MbrForTab As Short
    Private Dim MbrIdentTab As Short
    Private Dim MbrTotTab As Short
    Private Dim MbrVoteTab As Short
    Private Dim MbrStandTab As Short
    Private Dim Part1Tab As Short
    Private Dim Part2Tab As Short
    Private Dim Part3Tab As Short
    Private Dim Part4Tab As Short

    ''' <summary>
    ''' Excel column letters that match the tab positions above. Optional columns get a letter only
    ''' when chosen, so the later columns shift left when one is omitted.
    ''' </summary>
    Private Dim EventDateCol As String
    Private Dim EventNameCol As String
    Private Dim EventNoteCol As String
    Private Dim EventTypeCol As String
    Private Dim MemberNoteCol As String
    Private Dim MbrCol1Col As String
    Private Dim MbrCol2Col As String
    Private Dim MbrCardCol As String
    Private Dim MbrLstNameCol As String
    Private Dim MbrFstNameCol As String
    Private Dim MbrStatusCol As String
    Private Dim MbrFieldCol As String
    Private Dim MbrForCol As String
    Private Dim MbrIdentCol As String
    Private Dim MbrTotCol As String
    Private Dim MbrVoteCol As String
    Private Dim MbrStandCol As String
    Private Dim MbrGroupCol() As String
    Private Dim Part1Col As String
    Private Dim Part2Col As String
    Private Dim Part3Col As String
    Private Dim Part4Col As String

    Private Dim MemberNameTab As Short
    Private Dim PhoneTab As Short
    Private Dim NextTab As Short
    Private Dim EmailTab As Short

    Private Dim MemberNameCol As String
    Private Dim PhoneCol As String
    Private Dim NextCol As String
    Private Dim EmailCol As String

    ''' <summary>
    ''' Only the RPTCRED report number needs the Credentials licence, which is checked as the second
    ''' character of UserKey being "C". Any other report number goes straight to CredentialsReport.
    ''' On failure the user gets a message and no report starts.
    ''' </summary>
    Public Sub Credentials(ByRef RptNo As String)
        If RptNo = "RPTCRED" Then
            If Mid(UserKey, 2, 1) <> "C" Then
                'User not licenced
                iMsgR = MsgBox("Your licence does not include the Credentials option", MsgBoxStyle.OkOnly, "Credentials Licence")
                Exit Sub
            End If
        End If
        CredentialsReport(RptNo)
    End Sub

    ''' <summary>The report itself, run by Credentials once the licence check has passed.</summary>
    Public Sub CredentialsReport(ByRef RptNo As String)
        ' Any runtime error shows its description, and Resume Next carries on at the statement
        ' after the one that failed, so a failure while handling one member does not stop the
        ' remaining members from being processed.
        On Error GoTo L0

        Dim SortLine(500) As String
        Dim lEvents As Integer
        Dim lEventSub As Integer

        Dim GroupDate As String
        Dim Ydate As String
        Dim sFlippedGroupDate As String
        Dim Y As Short
        Dim z As Short
        Dim sForeman As String
        Dim NbrYears As String
        Dim NbrMonths As String
        Dim sGroupFromYear As String
        Dim sReqdType As String

        ' lEventSub is still 0 here, so these shared arrays start with a single element.
        ' ReadAllGroupMembers is then handed them together with lEvents and lEventSub.
        ReDim DataTransfer.MBEventSub(lEventSub)
        ReDim DataTransfer.MBEventCardUID(lEventSub)
        ReDim DataTransfer.MBEventCardNote(lEventSub)

        ' OnlyToNeeded is -1 only while the DateRange dialog is open and is set back to 0 once its
        ' results have been copied.
        OnlyToNeeded = -1
        DateRange.ShowDialog()
        DateRange.Dispose()
        ' Every dialog in this method reports acceptance through ExitOkay; False means the user
        ' backed out, and the run ends.
        If Not ExitOkay Then
            MainWrapup()
            Exit Sub
        End If
        ' The financial-year bounds from the dialog are kept as chosen; only the from-date is
        ' overridden below.
        sFromDate = FromDateX
        sToDate = ToDateX
        sStartFY = StartFinancialYear
        sEndFY = EndFinancialYear
        OnlyToNeeded = 0

        ' The chosen from-date is replaced, so the window becomes the two years ending at the
        ' to-date. sToDate is read as dd/mm/yyyy. For example, 30/06/2024 gives YY 2022, MM 6 and
        ' DD 31, and DateSerial rolls 31 June over to 01/07/2022.
        YY = CShort(Mid(sToDate, 7, 4))
        MM = CShort(Mid(sToDate, 4, 2))
        DD = CShort(Mid(sToDate, 1, 2))
        YY = YY - 2
        sFromDate = CStr(DateSerial(YY, MM, DD + 1))

        'Build ODBC date ranges
        SetDatesForODBC(sFromDate, sToDate, sODBCStartDate, sODBCFromDate, sODBCToDate, sFromYMD, sToYMD, sStartFY, sEndFY, _
                            sStartYMD, sEndYMD, ReportDATE)
        'Get flipped dates
        GetFlippedDates(sFromDate, sToDate, sFlippedFromDate, sFlippedToDate, sFlippedStartFinYear, sFlippedEndFinYear)

        InitialisePublicVariables()

        EventSub = 0

        'Heading setup
        HdgText2 = ""

        ' Page and layout settings that DoNewPage and ReportHeading consume. NeedHdg True makes
        ' the first printed member trigger a heading.
        MaxTBItems = 100
        NoDateStamp = 0
        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        ShowPrtDialog = True

        ' The texts used for every eligibility result in this run.
        sEligibleTxt = "Eligible"
        sNotEligibleTxt = "Not Eligible"

        'PROCESS RECORDS IN THE RANGE OF DATES REQUESTED INTO THE SORT FILE
        ReadGroups(TotGroups, MaxGroups)
        ' Customer tables are loaded once per session, and the Read flags skip reloading when an
        ' earlier report already filled them. Pressing Escape during the customer read abandons
        ' the run.
        If Not CustomersHaveBeenRead Then
            ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
            If EscapeKeyPressed Then
                Exit Sub
            End If
        End If
        CardPhoneNotRqd = False
        If Not CustomersExtraRead Then
            ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        End If

        ' FilterMBGroups supplies the sort order, format, group type, extra columns and an
        ' optional category filter. An unrecognised sort code falls back to name order, and an
        ' unrecognised format falls back to summary.
        FilterMBGroups.ShowDialog()
        FilterMBGroups.Dispose()
        If Not ExitOkay Then
            MainWrapup()
            Exit Sub
        End If
        SortOption = MBGSortOption
        If SortOption <> "N" And SortOption <> "P" And SortOption <> "1" And SortOption <> "2" Then
            SortOption = "N"
        End If
        RptFormat = MBGFormat
        If RptFormat <> "D" And RptFormat <> "S" Then
            RptFormat = "S"
        End If
        ' The filter choices are copied into module fields, which DoNewPage and GetColumnNames
        ' read later without taking parameters.
        GroupType = MBGGroupType
        SelectedCol1 = ListCol1
        SelectedCol2 = ListCol2
        SelectedFld = FieldCol
        SelectedListNbr = ReqdCategoryNo
        SelectedListID = ReqdCategoryID
        sX = ReqdCategoryName
        ' A required meeting type means the member must have attended at least one meeting of that
        ' type. This is checked per member in the print loop, against the event lists for that
        ' member.
        If MBGGroupIsReqd Then
            GroupIsReqd = True
            GroupReqdType = MBGGroupReqdNbr
        Else
            GroupIsReqd = False
            GroupReqdType = 0
        End If
        ' Sized by TotGroups so that the group tick dialog can mark choices by the GroupSub
        ' carried in each list item; it is read back when the counts are built.
        ReDim AryTBGroupSelected(TotGroups)

        'Get events that lie within dates - printed on listbox
        FilterTickBoxes.LstGroup.Items.Clear()
        ' Fills the shared event lists and lEvents, which the required-type check scans later for
        ' each member.
        ReadAllGroupMembers(DataTransfer.MBEventSub, DataTransfer.MBEventCardUID, DataTransfer.MBEventCardNote, lEvents, lEventSub)

        N = 0
        ' For RPTCRED a group is offered only if it has a date inside the two-year window. The
        ' date is rearranged to yymmdd so that comparing text orders dates, e.g. 15/03/2024
        ' becomes 240315. A group with no date is not offered. The type filter and the qualifying
        ' filter can then remove a group that passed the date test.
        For GroupSub = 1 To TotGroups
            Okay = False
            If RptNo = "RPTCRED" Then
                sX = EventDates(GroupSub)
                If sX <> "" Then
                    sX = Right(sX, 2) & Mid(sX, 4, 2) & Left(sX, 2)
                    If sX >= sFlippedFromDate And sX <= sFlippedToDate Then
                        Okay = True
                    End If
                Else
                    'Some group set up poorly
                    'But could be desirable if it was
                End If
            Else
                ' Other report numbers offer every group regardless of date, subject to the
                ' filters below.
                Okay = True
            End If
            'Is this what required
            If GroupType > 0 Then
                If EventType(GroupSub) <> GroupType Then
                    Okay = False
                End If
            End If
            If QualifyingGroupOnly Then
                If EventQualify(GroupSub) <> "Q" Then
                    Okay = False
                End If
            End If
            If Okay Then
                FilterTickBoxes.LstGroup.Items.Add(New DataTransfer.CLstItem(EventName(GroupSub), GroupSub))
                N = N + 1
            End If
        Next GroupSub
        ' When no group survives the filters, nothing can be counted, so the run stops here.
        If N = 0 Then
            iMsgR = MsgBox("No Groups found within the date range", MsgBoxStyle.OkOnly, "No Groups found")
            MainWrapup()
            Exit Sub
        End If
        'Select appropriate groups
        FilterTickBoxes.CurrentArray = "RPTCRED-GRP"
        FilterTickBoxes.LblHeading.Text = "Select required Groups"
        FilterTickBoxes.ChkNewPage.Visible = False
        For z = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
            FilterTickBoxes.LstGroup.SetItemChecked(z, True)
        Next
        FilterTickBoxes.ShowDialog()
        FilterTickBoxes.Dispose()
        If Not ExitOkay Then
            Exit Sub
        End If
        ' SelectedGroups must match the number of groups marked in AryTBGroupSelected, because the
        ' group sort covers exactly that many entries.
        SelectedGroups = NbrSelected

        'Now Get the Credentialing set up
        FilterCRSET.ShowDialog()
        If Not ExitOkay Then
            MainWrapup()
            Exit Sub
        End If
        'If selected option but no months set it is an error
        If MemberMeetings And CredentialOption = 0 Then
            ' Meetings Attended needs a credential option of 1 or 2; with option 0 the run stops
            ' before any counting.
            N = MsgBox("Please select the Meeting Term choice in Credential Settings", MsgBoxStyle.OkOnly, "Membership Term")
            Exit Sub
        End If

        ' Okay starts True and each enabled factor can clear it. A blank date or a zero term or
        ' threshold for an enabled factor stops the run with a message.
        Okay = True
        ' FilterCRSET is not disposed after ShowDialog, and its properties are read again in the
        ' print loop for the option 2 thresholds.
        sDateVote = FilterCRSET.DateVote
        sTermVoteMths = CStr(FilterCRSET.TermVoteMths)
        sDateStand = FilterCRSET.DateStand
        sTermStandMths = CStr(FilterCRSET.TermStandMths)
        If MemberTerm Then
            If sDateVote = "" Or CDbl(sTermVoteMths) = 0 Or sDateStand = "" Or CDbl(sTermStandMths) = 0 Then
                Okay = False
            End If
            If Not Okay Then
                sX = "You have selected Membership Term as a factor" & vbCrLf
                sX = sX & "Some related settings are not valid" & vbCrLf
                sX = sX & vbCrLf
                sX = sX & "Please correct and try again."
                N = MsgBox(sX, MsgBoxStyle.OkOnly, "Membership Term")
                Exit Sub
            End If
        End If

        ' The 12- and 24-month thresholds for voting and standing are required only when Meetings
        ' Attended is chosen.
        If MemberMeetings Then
            sDateVote = FilterCRSET.DateVote
            MeetingVote12Mths = FilterCRSET.VoteMths12
            MeetingVote24Mths = FilterCRSET.VoteMths24
            sDateStand = FilterCRSET.DateStand
            MeetingStand12Mths = FilterCRSET.StandMths12
            MeetingStand24Mths = FilterCRSET.StandMths24
            If sDateVote = "" Or MeetingVote12Mths = 0 Or MeetingVote24Mths = 0 Then
                Okay = False
            End If
            If sDateStand = "" Or MeetingStand12Mths = 0 Or MeetingStand24Mths = 0 Then
                Okay = False
            End If
            If Not Okay Then
                sX = "You have selected Meetings Attended as a factor" & vbCrLf
                sX = sX & "Some related settings are not valid" & vbCrLf
                sX = sX & vbCrLf
                sX = sX & "Please correct and try again."
                N = MsgBox(sX, MsgBoxStyle.OkOnly, "Meetings Attended")
                Exit Sub
            End If
        End If
        ' MaxMeetings becomes the per-calendar-month cap used while counting.
        ' ReadCredentialMbrTypes then loads the membership types that the financial status test
        ' matches against.
        MeetingsPerMonth = MaxMeetings

        'Is quicker to read all of the credentialing Membership types once for all cust
        ReadCredentialMbrTypes(CredentialTypeID, TotCredTypeSub, MaxCredTypeSub)


        ' All count arrays are redimensioned here, which zeroes them, so counts from an earlier
        ' run do not carry over. They are indexed from 1 by CardSub and GroupSub.
        If RptNo = "RPTCRED" Then
            ReDim GroupNbr(TotGroups)

            ReDim CardGroupTotal(TotCardSub)
            ReDim CardGroupVote12Mths(TotCardSub)
            ReDim CardGroupVote24Mths(TotCardSub)
            ReDim CardGroupStand12Mths(TotCardSub)
            ReDim CardGroupStand24Mths(TotCardSub)

            ReDim CardGroupActive(TotCardSub, TotGroups)
            ReDim CardGroupMonths(TotCardSub, 4, 12)
            ReDim GroupNameSorted(TotGroups)

            'determine flipped dates
            sX = sDateVote
            ' The code treats the first two characters of the flipped date as the year. If
            ' 15/03/2024 flips to 240315, as at the group list, the 12-month bound becomes 230315
            ' and the 24-month bound 220315. A single-digit result is padded back to two digits.
            FlipDateNZ(sX)
            DateVoteFlipped = sX
            N = Val(Left(DateVoteFlipped, 2))
            N = N - 1
            sX = CStr(N)
            If Len(sX) = 1 Then
                sX = "0" & sX
            End If
            DateVoteLess12Flpd = sX & Mid(DateVoteFlipped, 3)

            N = Val(Left(DateVoteFlipped, 2))
            N = N - 2
            sX = CStr(N)
            If Len(sX) = 1 Then
                sX = "0" & sX
            End If
            DateVoteLess24Flpd = sX & Mid(DateVoteFlipped, 3)

            ' The same derivation applied to the stand date gives its one- and two-year bounds.
            sX = sDateStand
            FlipDateNZ(sX)
            DateStandFlipped = sX
            N = Val(Left(DateStandFlipped, 2))
            N = N - 1
            sX = CStr(N)
            If Len(sX) = 1 Then
                sX = "0" & sX
            End If
            DateStandLess12Flpd = sX & Mid(DateStandFlipped, 3)

            N = Val(Left(DateStandFlipped, 2))
            N = N - 2
            sX = CStr(N)
            If Len(sX) = 1 Then
                sX = "0" & sX
            End If
            DateStandLess24Flpd = sX & Mid(DateStandFlipped, 3)

            'Build monthly count table (the ReDim above has zeroed CardGroupMonths)
            SortSub = 0

            ' Only groups ticked in the group dialog are counted. Each matched member of such a
            ' group adds to the group's member count, adds to the member's total when the group
            ' date is on or before the to-date, and adds to any vote or stand window that the date
            ' falls in.
            For GroupSub = 1 To TotGroups
                If AryTBGroupSelected(GroupSub) Then
                    CurrentGroup = EventName(GroupSub)
                    GroupDate = EventDates(GroupSub)
                    FixdateNZ(GroupDate, BadDate)
                    If Not BadDate Then
                        Ydate = GroupDate
                    Else
                        Ydate = ""
                    End If
                    sX = Ydate
                    FlipDateNZ(sX)
                    sFlippedGroupDate = sX

                    'GRP Totals here
                    ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)
                    For z = 1 To TotEventMembers
                        sCardUID = EventMemberUID(z)
                        ' Members are matched to loaded cards by UID through BinarySearch over
                        ' CrdCardStrUID. A result of 0 or less means the member is not among the
                        ' loaded cards, and that member is ignored.
                        CrtSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                        If CrtSub > 0 Then

                            sX = CrdName(CrtSub)

                            GroupNbr(GroupSub) = GroupNbr(GroupSub) + 1
                            If sFlippedGroupDate <= sFlippedToDate Then
                                CardGroupTotal(CrtSub) = CardGroupTotal(CrtSub) + 1
                            End If
                            CardGroupActive(CrtSub, GroupSub) = True
                            If GroupDate <> "" Then
                                MM = Val(Mid(GroupDate, 4, 2))
                                ' Window test, e.g. with a vote date of 240315: a meeting on
                                ' 230315 is outside the 12-month window because the lower bound is
                                ' exclusive, while 230316 is inside. A meeting counts only while
                                ' that window's count for its calendar month is below
                                ' MeetingsPerMonth, so with a cap of 1 a second March meeting adds
                                ' nothing.
                                If sFlippedGroupDate > DateVoteLess12Flpd And sFlippedGroupDate <= DateVoteFlipped Then
                                    If CardGroupMonths(CrtSub, 1, MM) < MeetingsPerMonth Then
                                        CardGroupVote12Mths(CrtSub) = CardGroupVote12Mths(CrtSub) + 1
                                        CardGroupMonths(CrtSub, 1, MM) = CardGroupMonths(CrtSub, 1, MM) + 1
                                    End If
                                End If
                                ' The 24-month window uses the same vote date as its upper bound,
                                ' so any meeting counted in the 12-month window is counted here as
                                ' well.
                                If sFlippedGroupDate > DateVoteLess24Flpd And sFlippedGroupDate <= DateVoteFlipped Then
                                    If CardGroupMonths(CrtSub, 2, MM) < MeetingsPerMonth Then
                                        CardGroupVote24Mths(CrtSub) = CardGroupVote24Mths(CrtSub) + 1
                                        CardGroupMonths(CrtSub, 2, MM) = CardGroupMonths(CrtSub, 2, MM) + 1
                                    End If
                                End If
                                ' The stand windows repeat the vote logic against the stand date
                                ' and use window slots 3 and 4 of CardGroupMonths.
                                If sFlippedGroupDate > DateStandLess12Flpd And sFlippedGroupDate <= DateStandFlipped Then
                                    If CardGroupMonths(CrtSub, 3, MM) < MeetingsPerMonth Then
                                        CardGroupStand12Mths(CrtSub) = CardGroupStand12Mths(CrtSub) + 1
                                        CardGroupMonths(CrtSub, 3, MM) = CardGroupMonths(CrtSub, 3, MM) + 1
                                    End If
                                End If
                                If sFlippedGroupDate > DateStandLess24Flpd And sFlippedGroupDate <= DateStandFlipped Then
                                    If CardGroupMonths(CrtSub, 4, MM) < MeetingsPerMonth Then
                                        CardGroupStand24Mths(CrtSub) = CardGroupStand24Mths(CrtSub) + 1
                                        CardGroupMonths(CrtSub, 4, MM) = CardGroupMonths(CrtSub, 4, MM) + 1
                                    End If
                                End If
                            End If
                        End If
                    Next z
                    ' This relies on SortSub reaching SelectedGroups, because the sort below
                    ' covers entries 1 to SelectedGroups. The Mid statement cuts names longer than
                    ' 30 characters.
                    SortSub = SortSub + 1
                    GroupNameSorted(SortSub) = Space(35)
                    Mid(GroupNameSorted(SortSub), 1, 30) = CurrentGroup
                    Mid(GroupNameSorted(SortSub), 31, 5) = CStr(GroupSub)
                    'Note that to sort the groups to match print seq of MT reports, the sort file sub was used, not the actual GroupNbr

                End If
            Next GroupSub

            ' After sorting, the group order in the detail report comes from this array, not from
            ' GroupSub.
            QSort(GroupNameSorted, 1, SelectedGroups, "D")

            'Sorted file created, get tickboxes
            ReDim AryTBItemSelected(TotCardSub)
            ' The second tick list offers members instead of groups. A member with no counted
            ' meetings is left off unless IncludeZero is set. When both a category list and an
            ' entry are chosen, only members whose matching list field equals SelectedListID
            ' remain.
            FilterTickBoxes.LstGroup.Items.Clear()
            For CardSub = 1 To TotCardSub
                'Need to filter out memebers as reqd
                Okay = True
                If SelectedListNbr > 0 And SelectedListID > 0 Then
                    If SelectedListNbr = 1 Then
                        If CrdList1(CardSub) <> SelectedListID Then
                            Okay = False
                        End If
                    End If
                    If SelectedListNbr = 2 Then
                        If CrdList2(CardSub) <> SelectedListID Then
                            Okay = False
                        End If
                    End If
                    If SelectedListNbr = 3 Then
                        If CrdList3(CardSub) <> SelectedListID Then
                            Okay = False
                        End If
                    End If
                End If

                If CardGroupTotal(CardSub) = 0 And Not FilterMBGroups.IncludeZero Then
                    Okay = False
                End If

                If Okay Then
                    FilterTickBoxes.LstGroup.Items.Add(New DataTransfer.CLstItem(CrdName(CardSub), CardSub))
                End If
            Next
            FilterTickBoxes.CurrentArray = "RPTCRED"
            FilterTickBoxes.LblHeading.Text = "Select required Members"
            FilterTickBoxes.ChkNewPage.Visible = False
            For z = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
                FilterTickBoxes.LstGroup.SetItemChecked(z, True)
            Next
            FilterTickBoxes.ShowDialog()
            FilterTickBoxes.Dispose()
            If Not ExitOkay Then
                Exit Sub
            End If
        End If
        If RptNo = "RPTCRED" And RptFormat = "S" Then
            'Tab Settings
            'Report Vote&Stand - RPTCRED 
            'SET  Tabs for Summary 
            'For printing

            NextTab = 3
            ' Summary layout: card and names first, then the optional category columns and field
            ' when chosen, then years, total, vote and stand. The tabs step by fixed widths,
            ' giving 3, 23, 51 and 71 for the first four positions.
            MbrCardTab = NextTab
            MbrLstNameTab = MbrCardTab + 20
            MbrFstNameTab = MbrLstNameTab + 28
            NextTab = MbrFstNameTab + 20
            If SelectedCol1 > 0 Then
                MbrCol1Tab = NextTab
                NextTab = MbrCol1Tab + 28
            End If
            If SelectedCol2 > 0 Then
                MbrCol2Tab = NextTab
                NextTab = MbrCol2Tab + 30
            End If
            If SelectedFld > 0 Then
                MbrFieldTab = NextTab
                NextTab = MbrFieldTab + 15
            End If

            MbrForTab = NextTab
            NextTab = NextTab + 10
            MbrTotTab = NextTab
            NextTab = NextTab + 15
            MbrVoteTab = NextTab
            MbrStandTab = NextTab + 20

            'Columns for Excel
            NextCol = "A"
            ' Letters advance by converting to a number with A as 1 and back. With no optional
            ' columns the layout is A card, B last name, C first name, D years, E total, F vote
            ' and G stand; each chosen option inserts a letter before years.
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
            If SelectedCol1 > 0 Then
                MbrCol1Col = NextCol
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
            If SelectedFld > 0 Then
                MbrFieldCol = NextCol
                N = Asc(NextCol) - 64
                N = N + 1
                NextCol = Chr(64 + N)
            End If
            MbrForCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            MbrTotCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            MbrVoteCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            MbrStandCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
        End If


        'REPORT - Credentialing
        '   Detail
        'Set  Tabs for Detail 
        'For printing
        If RptNo = "RPTCRED" And RptFormat = "D" Then
            ' The detail layout uses four label/value columns: tab stops on a printer, or columns
            ' A to D otherwise.
            If PrintToPrinter Then
                Part1Tab = 5
                Part2Tab = 32
                Part3Tab = 65
                Part4Tab = 90
            Else
                Part1Col = "A"
                Part2Col = "B"
                Part3Col = "C"
                Part4Col = "D"
            End If
        End If

        ' The summary is the only case switched to LSLines and PrnOrient 2; the detail format
        ' keeps PTLines and 1.
        BodyFont = 9
        RptLines = PTLines
        PrnOrient = 1
        If RptNo = "RPTCRED" And RptFormat = "S" Then
            BodyFont = 9
            RptLines = LSLines
            PrnOrient = 2
        End If

        'Prepare data - only want cust that there is data for.

        'BY Member/Groups
        'Create Sort File

        If RptNo = "RPTCRED" And RptFormat = "S" Then
            'Sort File key Customer Name /nbr 

            SortSub = 0
            ' The summary sort line is 78 characters long, with the sort key first and the card
            ' subscript in positions 73 to 78. For option P the key is 99999 minus the meeting
            ' total, so ascending order puts the highest attenders first: 12 meetings gives 99987
            ' and 7 gives 99992.
            SortLen = 78
            MaxSortSub = TotCardSub
            ReDim SortLine(MaxSortSub)
            For CardSub = 1 To TotCardSub
                If AryTBItemSelected(CardSub) Then
                    sCrtCustName = Left(CrdName(CardSub), 30)
                    sCardUID = CrdCardStrUID(CardSub)
                    sXCust = CStr(CardSub)
                    ' A member is kept if they have counted meetings or if IncludeZero is set,
                    ' which is the same test the member tick list applied.
                    If CardGroupTotal(CardSub) > 0 Or FilterMBGroups.IncludeZero Then
                        ' GetColumnNames fills sCrtList1 and sCrtList2 for this member before they
                        ' are used as sort keys under options 1 and 2.
                        GetColumnNames(CardSub)
                        sGroupFromYear = CStr(99999 - CardGroupTotal(CardSub))
                        SortSub = SortSub + 1
                        SortLine(SortSub) = Space(SortLen)
                        sXSub = CStr(CardSub)

                        'Sort Option N/P/1/2 set in paras
                        If SortOption = "N" Then
                            Mid(SortLine(SortSub), 1, 30) = sCrtCustName
                            Mid(SortLine(SortSub), 31, 6) = Space(6)
                            Mid(SortLine(SortSub), 37, 30) = Space(6)
                            Mid(SortLine(SortSub), 67, 6) = sXCust
                            Mid(SortLine(SortSub), 73, 6) = sXSub
                        Else
                            If SortOption = "P" Then
                                Mid(SortLine(SortSub), 1, 6) = sGroupFromYear
                                Mid(SortLine(SortSub), 7, 30) = sCrtCustName
                                Mid(SortLine(SortSub), 37, 30) = Space(6)
                                Mid(SortLine(SortSub), 67, 6) = sXCust
                                Mid(SortLine(SortSub), 73, 6) = sXSub
                            Else
                                If SortOption = "1" Then
                                    Mid(SortLine(SortSub), 1, 30) = sCrtList1
                                    Mid(SortLine(SortSub), 31, 30) = sCrtCustName
                                    Mid(SortLine(SortSub), 61, 6) = Space(6)
                                    Mid(SortLine(SortSub), 67, 6) = sXCust
                                    Mid(SortLine(SortSub), 73, 6) = sXSub
                                Else
                                    If SortOption = "2" Then
                                        Mid(SortLine(SortSub), 1, 30) = sCrtList2
                                        Mid(SortLine(SortSub), 31, 30) = sCrtCustName
                                        Mid(SortLine(SortSub), 61, 6) = Space(6)
                                        Mid(SortLine(SortSub), 67, 6) = sXCust
                                        Mid(SortLine(SortSub), 73, 6) = sXSub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next CardSub
            TotSortSub = SortSub
        End If

        If RptNo = "RPTCRED" And RptFormat = "D" Then
            'Sort File key by sorted grp then custnbr 
            SortSub = 0
            ' The detail sort line is 66 characters long: a 30-character key, then the member name
            ' or blanks in positions 31 to 60, then the card subscript in 61 to 66 for the print
            ' loop.
            SortLen = 66
            MaxSortSub = TotCardSub

            ReDim SortLine(MaxSortSub)
            For CardSub = 1 To TotCardSub
                If AryTBItemSelected(CardSub) Then
                    sCrtCustName = Left(CrdName(CardSub), 30)
                    sGroupFromYear = CStr(99999 - CardGroupTotal(CardSub))
                    sCardUID = CrdCardStrUID(CardSub)
                    sXCust = CStr(CardSub)
                    If CardGroupTotal(CardSub) > 0 Or FilterMBGroups.IncludeZero Then
                        GetColumnNames(CardSub)
                        SortSub = SortSub + 1
                        SortLine(SortSub) = Space(SortLen)
                        If SortOption = "N" Then
                            Mid(SortLine(SortSub), 1, 30) = sCrtCustName
                            Mid(SortLine(SortSub), 31, 30) = Space(30)
                        Else
                            If SortOption = "P" Then
                                Mid(SortLine(SortSub), 1, 30) = sGroupFromYear
                                Mid(SortLine(SortSub), 31, 30) = sCrtCustName
                            Else
                                If SortOption = "1" Then
                                    Mid(SortLine(SortSub), 1, 30) = sCrtList1
                                    Mid(SortLine(SortSub), 31, 30) = sCrtCustName
                                Else
                                    If SortOption = "2" Then
                                        Mid(SortLine(SortSub), 1, 30) = sCrtList2
                                        Mid(SortLine(SortSub), 31, 30) = sCrtCustName
                                    End If
                                End If
                            End If
                        End If
                        Mid(SortLine(SortSub), 61, 6) = sXCust
                    End If
                End If
            Next CardSub
            TotSortSub = SortSub
        End If

        ' SortSub counts the lines written by whichever format ran, so zero means no ticked member
        ' qualified.
        If SortSub = 0 Then
            sTxt = "No Members set up for any Group "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            MainWrapup()
            Exit Sub
        End If
        ' Excel output opens the workbook, sets landscape orientation and starts at row 1. The
        ' print dialog is turned off for file output. The sort lines are then ordered with
        ' sSortOrder before printing.
        If PrintToFile Then
            If OutputFileType = "EXCEL" Then
                GetOutputFileName(ExitOkay, OutputFileType)
                If Not ExitOkay Then Exit Sub
                OpenExcelFile(XLAPP, XLWB, XLWS)
                XLWS.PageSetup.Orientation = XlPageOrientation.xlLandscape
                XLRow = 1
                ExcelFile = True
            End If
            ShowPrtDialog = False
        End If

        'sort by contents
        QSort(SortLine, 1, TotSortSub, sSortOrder)

        ' Run through SortLine and print off
        For SortSub = 1 To TotSortSub
            ' Each sort line yields one member, whose eligibility is worked out afresh and written
            ' out before the next line is read. On a printer, a new page is requested once
            ' TotLines passes the page length.
            If TotLines > RptLines Then
                If PrintToPrinter Then
                    NewPageFlag = True
                    NeedHdg = False
                End If
            End If

            ' In the detail format, once a member has been printed, each following member starts a
            ' new page with its own heading, and page numbering restarts. The heading line
            ' HdgText2 carries the member's name.
            If RptNo = "RPTCRED" And RptFormat = "D" Then
                ' The card subscript was written left-aligned into six characters, so Right(...,6)
                ' can include trailing blanks, which Val ignores.
                CardSub = Val(Right(SortLine(SortSub), 6))
                sCrtDisplayID = CrdIdent(CardSub)
                sCrtLastName = CrdLastName(CardSub)
                sCrtFirstName = CrdFirstName(CardSub)

                HdgText2 = sCrtFirstName & " " & sCrtLastName

                If SomethingPrinted Then
                    NewPageFlag = True
                    NeedHdg = True
                    PageNbr = 0
                End If

            End If


            ' In demo mode output stops after 20 lines unless Lorlaro is set, with a notice row
            ' written to the sheet.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                If PrintToPrinter Then
                Else
                    XLRow = XLRow + 1
                    XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                End If
                Exit For
            End If

            If RptFormat = "S" Then
                CardSub = Val(Right(SortLine(SortSub), 6))
            Else
                CardSub = Val(Right(SortLine(SortSub), 6))
            End If

            sCrtDisplayID = CrdIdent(CardSub)
            sCrtLastName = CrdLastName(CardSub)
            sCrtFirstName = CrdFirstName(CardSub)
            ' sMemberType is taken from the custom list entry of the card type whose ID matches
            ' the member's membership-box list field; the loop stops at the first match.
            If MemberBoxNbr = 1 Then
                ListID = CrdList1(CardSub)
            End If
            If MemberBoxNbr = 2 Then
                ListID = CrdList2(CardSub)
            End If
            If MemberBoxNbr = 3 Then
                ListID = CrdList3(CardSub)
            End If

            For I = 1 To TotListSub
                'a pain
                If CustomListType(I) = CardType Then
                    If CustomListID(I) = ListID Then
                        sMemberType = CustomListText(I)
                        Exit For
                    End If
                End If
            Next

            ' The column texts are looked up again here, and the headings sCol1Hdg and sCol2Hdg
            ' are kept for the detail labels. A member whose list ID has no entry gets blank text,
            ' while the heading keeps its previous value.
            If SelectedCol1 > 0 Then
                If SelectedCol1 = 1 Then
                    ListID = CrdList1(CardSub)
                End If
                If SelectedCol1 = 2 Then
                    ListID = CrdList2(CardSub)
                End If
                If SelectedCol1 = 3 Then
                    ListID = CrdList3(CardSub)
                End If
                sCrtList1 = ""
                For I = 1 To TotListSub
                    'a pain
                    If CustomListType(I) = CardType Then
                        If CustomListID(I) = ListID Then
                            sCrtList1 = CustomListText(I)
                            sCol1Hdg = CustomListName(I)
                            Exit For
                        End If
                    End If
                Next
            End If

            If SelectedCol2 > 0 Then
                If SelectedCol2 = 1 Then
                    ListID = CrdList1(CardSub)
                End If
                If SelectedCol2 = 2 Then
                    ListID = CrdList2(CardSub)
                End If
                If SelectedCol2 = 3 Then
                    ListID = CrdList3(CardSub)
                End If
                sCrtList2 = ""
                For I = 1 To TotListSub
                    'a pain
                    If CustomListType(I) = CardType Then
                        If CustomListID(I) = ListID Then
                            sCrtList2 = CustomListText(I)
                            sCol2Hdg = CustomListName(I)
                            Exit For
                        End If
                    End If
                Next
            End If
            'Shorten customer info if to be printed on printer
            If PrintToPrinter And RptFormat = "S" Then
                sCrtList1 = Left(sCrtList1, 20)
                sCrtList2 = Left(sCrtList2, 20)
                sCrtFirstName = Left(sCrtFirstName, 20)
            End If

            ' sCrtFieldValue takes the chosen custom field, but below it is overwritten by the
            ' joined date whenever that date parses.
            If SelectedFld > 0 Then
                If SelectedFld = 1 Then
                    sCrtFieldValue = CrdField1(CardSub)
                End If
                If SelectedFld = 2 Then
                    sCrtFieldValue = CrdField2(CardSub)
                End If
                If SelectedFld = 3 Then
                    sCrtFieldValue = CrdField3(CardSub)
                End If
            End If

            ' When UserIsAlp, the joined date comes from field 2. Otherwise it comes from
            ' whichever custom field is named DATE JOINED in any letter case, and field 3 wins
            ' over 2 and 2 over 1 because the checks run in that order. If no field matches,
            ' sDateJoined stays blank.
            sCrtIdentifiers = CrdIdentifiers(CardSub)
            sCrtIdentifiersName = "Identifiers"
            sDateJoined = ""
            sJoinedField = "Custom Field"
            If UserIsAlp Then
                sDateJoined = CrdField2(CardSub)
                sJoinedField = "Date Joined"
                sCrtIdentifiersName = "Transferred"
            Else
                If UCase(DefinedCustFld1Name) = "DATE JOINED" Then
                    sDateJoined = CrdField1(CardSub)
                    sJoinedField = "Date Joined"
                End If

                If UCase(DefinedCustFld2Name) = "DATE JOINED" Then
                    sDateJoined = CrdField2(CardSub)
                    sJoinedField = "Date Joined"
                End If

                If UCase(DefinedCustFld3Name) = "DATE JOINED" Then
                    sDateJoined = CrdField3(CardSub)
                    sJoinedField = "Date Joined"
                End If
            End If

            ' Membership length is measured to the to-date, with DateDiff counting month
            ' boundaries crossed. A member joined 10/02/2015 with a to-date of 30/06/2024 gives
            ' 112 months, so N is 9 and J is 4, shown as 09 / 04. NbrYears and NbrMonths stay at 0
            ' without a valid joined date.
            sForeman = ""
            NbrYears = "0"
            NbrMonths = "0"
            If sDateJoined <> "" Then
                sX2 = sToDate
                ' An N of 0 from FixdateNZ is treated as a valid date; only then is the length
                ' computed and the field value replaced by the normalised date.
                FixdateNZ(sDateJoined, N)
                If N = 0 Then
                    sCrtFieldValue = sDateJoined
                    Y = DateDiff(DateInterval.Month, CDate(sDateJoined), CDate(sX2))
                    N = Y \ 12
                    J = Y Mod 12
                    sX1 = CStr(N)
                    If Len(sX1) = 1 Then
                        sX1 = "0" & sX1
                    End If
                    sX2 = CStr(J)
                    If Len(sX2) = 1 Then
                        sX2 = "0" & sX2
                    End If
                    sForeman = sX1 & " / " & sX2

                    If N > 0 Then
                        NbrYears = CStr(N)
                    End If
                    If J > 0 Then
                        NbrMonths = CStr(J)
                    End If
                End If
                ' When there is a joined date, an identifiers value containing T is shown as Yes
                ' and any other value as blank. Without a joined date, the raw CrdIdentifiers text
                ' is kept.
                If InStr(sCrtIdentifiers, "T") > 0 Then
                    sCrtIdentifiers = "Yes"
                Else
                    sCrtIdentifiers = ""
                End If
            End If


            ' The total is formatted through PrepareFigs at width NbrWdth, or replaced by Nil when
            ' it is zero. Here sGroupFromYear is reused as display text after serving as a sort
            ' key.
            FmtStr = CStr(CardGroupTotal(CardSub))
            PrepareFigs(FmtStr, True, 5, NbrWdth, 0, Currsn, FmtBrktFound)
            sGroupFromYear = FmtStr
            If CardGroupTotal(CardSub) = 0 Then
                sGroupFromYear = "Nil"
            End If

            If MemberBoxNbr = 1 Then
                ListID = CrdList1(CardSub)
            End If
            If MemberBoxNbr = 2 Then
                ListID = CrdList2(CardSub)
            End If
            If MemberBoxNbr = 3 Then
                ListID = CrdList3(CardSub)
            End If

            MeetingNbr = CardGroupTotal(CardSub)

            ' Financial status passes when the member's membership-box list ID is one of the
            ' credential types read earlier and a joined date exists. If either is missing, the
            ' status is Not Eligible.
            If MemberStatus Then
                sEligibleStatus = sEligibleTxt
                J = 0
                For I = 1 To TotCredTypeSub
                    If CredentialTypeID(I) = ListID Then
                        J = I
                        Exit For
                    End If
                Next
                If J = 0 Then
                    'member not eligible due to membership type
                    sEligibleStatus = sNotEligibleTxt
                End If
                If sDateJoined = "" Then
                    'Not joined thus not a member
                    sEligibleStatus = sNotEligibleTxt
                End If
            End If

            ' MemberTermMths is reset for each member and set only under MemberTerm, so with that
            ' factor off every member falls into the first band of option 2. The term is measured
            ' to the vote date: joined 01/01/2023 and voting on 15/03/2024 gives 14 months, which
            ' passes a 12-month term.
            MemberTermMths = 0
            If MemberTerm Then
                sEligibleTermVote = sEligibleTxt
                If sDateJoined <> "" Then
                    'Member has a joined date - see how long a member
                    MemberTermMths = DateDiff(DateInterval.Month, CDate(sDateJoined), CDate(sDateVote))
                    If MemberTermMths < CDbl(sTermVoteMths) Then
                        sEligibleTermVote = sNotEligibleTxt
                    End If
                Else
                    sEligibleTermVote = sNotEligibleTxt
                End If
                'DateStand, TermStandMths
                sEligibleTermStand = sEligibleTxt
                ' The stand term is measured the same way but against the stand date, into N, so
                ' MemberTermMths keeps the vote-date length for the option 2 bands.
                If sDateJoined <> "" Then
                    'Member has a joined date - see how long a member
                    N = DateDiff(DateInterval.Month, CDate(sDateJoined), CDate(sDateStand))
                    If N < CDbl(sTermStandMths) Then
                        sEligibleTermStand = sNotEligibleTxt
                    End If
                Else
                    sEligibleTermStand = sNotEligibleTxt
                End If
            End If

            'Default not eligible.   Then may be eligible if something is set 
            sEligibleMeetingsVote = sNotEligibleTxt
            ' Meeting results start as Not Eligible and are raised only by the option 1 or option
            ' 2 checks below. With MemberMeetings off they stay at that default and are neither
            ' combined nor printed.
            sEligibleMeetingsStand = sNotEligibleTxt
            sEligibleVote12 = sNotEligibleTxt
            sEligibleVote24 = sNotEligibleTxt
            sEligibleStand12 = sNotEligibleTxt
            sEligibleStand24 = sNotEligibleTxt

            'If a meeting type is reqd
            GroupReqdOkay = True
            ' GroupReqdOkay gates every meeting threshold. When a type is required, the member
            ' must appear in the event lists with that type ID at least once; otherwise no meeting
            ' test can pass.
            If GroupIsReqd Then
                'Loop through sort recs for this cust and if one is there then its ok
                GroupReqdOkay = False
                sCardUID = CrdCardStrUID(CardSub)
                ' The scan covers every entry of the event lists filled by ReadAllGroupMembers,
                ' not only the ticked groups, and it does not stop at the first match.
                For I = 1 To lEvents
                    If DataTransfer.MBEventCardUID(I) = sCardUID Then
                        If DataTransfer.MBEventTypeID(I) = GroupReqdType Then
                            sX = DataTransfer.MBEventName(I)
                            sX1 = GroupTypeName(GroupReqdType)
                            GroupReqdOkay = True
                        End If
                    End If
                Next
            End If

            'Hd = 1 or Credential option (1) = new defs for Vote and Stand
            If MemberMeetings And CredentialOption = 1 Then
                ' Option 1 tries the 12-month count first and the 24-month count only if that
                ' failed. For example, with thresholds 6 and 10, a member with 4 meetings in 12
                ' months and 11 in 24 months passes on the 24-month count.
                If CardGroupVote12Mths(CardSub) >= MeetingVote12Mths And GroupReqdOkay Then
                    sEligibleVote12 = sEligibleTxt
                    sEligibleMeetingsVote = sEligibleTxt
                End If
                If sEligibleVote12 = sNotEligibleTxt Then
                    If CardGroupVote24Mths(CardSub) >= MeetingVote24Mths And GroupReqdOkay Then
                        sEligibleVote24 = sEligibleTxt
                        sEligibleMeetingsVote = sEligibleTxt
                    End If
                End If

                If CardGroupStand12Mths(CardSub) >= MeetingStand12Mths And GroupReqdOkay Then
                    sEligibleStand12 = sEligibleTxt
                    sEligibleMeetingsStand = sEligibleTxt
                End If
                If sEligibleStand12 = sNotEligibleTxt Then
                    If CardGroupStand24Mths(CardSub) >= MeetingStand24Mths And GroupReqdOkay Then
                        sEligibleStand24 = sEligibleTxt
                        sEligibleMeetingsStand = sEligibleTxt
                    End If
                End If
            End If

            'Hd = 2 Or Credential option (2) = table setting
            If MemberMeetings And CredentialOption = 2 Then
                '<12 MT1VMths12, MT1VMths24, MT1SMths12, MT1SMths24
                '12 to 60 MT1VMths12, MT1VMths24, MT1SMths12, MT1SMths24
                '60 to 120 MT2VMths12, MT2VMths24, MT2SMths12, MT2SMths24
                '>=120 MT3VMths12, MT3VMths24, MT3SMths12, MT3SMths24
                If MemberTermMths < 12 Then
                    ' Option 2 picks thresholds by membership band: under 12 months, 12 to 59, 60
                    ' to 119, and 120 and over. In the first band only the threshold texts are
                    ' set, so those members keep the Not Eligible default for meetings. The other
                    ' bands test all four counts independently.
                    sVote12Mths = CStr(FilterCRSET.MT1VMths12)
                    sVote24Mths = CStr(FilterCRSET.MT1VMths24)
                    sStand12Mths = CStr(FilterCRSET.MT1SMths12)
                    sStand24Mths = CStr(FilterCRSET.MT1SMths24)
                ElseIf MemberTermMths < 60 Then
                    If CardGroupVote12Mths(CardSub) >= FilterCRSET.MT1VMths12 And GroupReqdOkay Then
                        sEligibleVote12 = sEligibleTxt
                        sEligibleMeetingsVote = sEligibleTxt
                    End If
                    If CardGroupVote24Mths(CardSub) >= FilterCRSET.MT1VMths24 And GroupReqdOkay Then
                        sEligibleVote24 = sEligibleTxt
                        sEligibleMeetingsVote = sEligibleTxt
                    End If
                    If CardGroupStand12Mths(CardSub) >= FilterCRSET.MT1SMths12 And GroupReqdOkay Then
                        sEligibleStand12 = sEligibleTxt
                        sEligibleMeetingsStand = sEligibleTxt
                    End If
                    If CardGroupStand24Mths(CardSub) >= FilterCRSET.MT1SMths24 And GroupReqdOkay Then
                        sEligibleStand24 = sEligibleTxt
                        sEligibleMeetingsStand = sEligibleTxt
                    End If
                    sVote12Mths = CStr(FilterCRSET.MT1VMths12)
                    sVote24Mths = CStr(FilterCRSET.MT1VMths24)
                    sStand12Mths = CStr(FilterCRSET.MT1SMths12)
                    sStand24Mths = CStr(FilterCRSET.MT1SMths24)
                ElseIf MemberTermMths < 120 Then
                    If CardGroupVote12Mths(CardSub) >= FilterCRSET.MT2VMths12 And GroupReqdOkay Then
                        sEligibleVote12 = sEligibleTxt
                        sEligibleMeetingsVote = sEligibleTxt
                    End If
                    If CardGroupVote24Mths(CardSub) >= FilterCRSET.MT2VMths24 And GroupReqdOkay Then
                        sEligibleVote24 = sEligibleTxt
                        sEligibleMeetingsVote = sEligibleTxt
                    End If
                    If CardGroupStand12Mths(CardSub) >= FilterCRSET.MT2SMths12 And GroupReqdOkay Then
                        sEligibleStand12 = sEligibleTxt
                        sEligibleMeetingsStand = sEligibleTxt
                    End If
                    If CardGroupStand24Mths(CardSub) >= FilterCRSET.MT2SMths24 And GroupReqdOkay Then
                        sEligibleStand24 = sEligibleTxt
                        sEligibleMeetingsStand = sEligibleTxt
                    End If
                    sVote12Mths = CStr(FilterCRSET.MT2VMths12)
                    sVote24Mths = CStr(FilterCRSET.MT2VMths24)
                    sStand12Mths = CStr(FilterCRSET.MT2SMths12)
                    sStand24Mths = CStr(FilterCRSET.MT2SMths24)
                ElseIf MemberTermMths >= 120 Then
                    If CardGroupVote12Mths(CardSub) >= FilterCRSET.MT3VMths12 And GroupReqdOkay Then
                        sEligibleVote12 = sEligibleTxt
                        sEligibleMeetingsVote = sEligibleTxt
                    End If
                    If CardGroupVote24Mths(CardSub) >= FilterCRSET.MT3VMths24 And GroupReqdOkay Then
                        sEligibleVote24 = sEligibleTxt
                        sEligibleMeetingsVote = sEligibleTxt
                    End If
                    If CardGroupStand12Mths(CardSub) >= FilterCRSET.MT3SMths12 And GroupReqdOkay Then
                        sEligibleStand12 = sEligibleTxt
                        sEligibleMeetingsStand = sEligibleTxt
                    End If
                    If CardGroupStand24Mths(CardSub) >= FilterCRSET.MT3SMths24 And GroupReqdOkay Then
                        sEligibleStand24 = sEligibleTxt
                        sEligibleMeetingsStand = sEligibleTxt
                    End If
                    sVote12Mths = CStr(FilterCRSET.MT3VMths12)
                    sVote24Mths = CStr(FilterCRSET.MT3VMths24)
                    sStand12Mths = CStr(FilterCRSET.MT3SMths12)
                    sStand24Mths = CStr(FilterCRSET.MT3SMths24)
                End If
            Else
                'Credential option DateToDate - All on MT1
                sVote12Mths = CStr(FilterCRSET.MT1VMths12)
                ' When option 2 is not in use, the displayed thresholds come from the first band.
                sVote24Mths = CStr(FilterCRSET.MT1VMths24)
                sStand12Mths = CStr(FilterCRSET.MT1SMths12)
                sStand24Mths = CStr(FilterCRSET.MT1SMths24)
            End If
            'Eligible to vote and stand Default eligible
            sEligibleVote = sEligibleTxt
            ' Vote and stand start as Eligible, and any enabled factor that failed turns them off,
            ' so with no factor enabled every member is Eligible.
            sEligibleStand = sEligibleTxt

            sX = sCrtLastName
            ' Each factor counts only when it is switched on; financial status blocks both voting
            ' and standing at once.
            If MemberStatus Then
                If sEligibleStatus = sNotEligibleTxt Then
                    sEligibleVote = sNotEligibleTxt
                    sEligibleStand = sNotEligibleTxt
                End If
            End If
            If MemberTerm Then
                If sEligibleTermVote = sNotEligibleTxt Then
                    sEligibleVote = sNotEligibleTxt
                End If
                If sEligibleTermStand = sNotEligibleTxt Then
                    sEligibleStand = sNotEligibleTxt
                End If
            End If
            If MemberMeetings Then
                If sEligibleMeetingsVote = sNotEligibleTxt Then
                    sEligibleVote = sNotEligibleTxt
                End If
                If sEligibleMeetingsStand = sNotEligibleTxt Then
                    sEligibleStand = sNotEligibleTxt
                End If
            End If
            ' When the 12-month test passed, the 24-month cell is blanked so that the detail shows
            ' a single passing window.
            If sEligibleVote12 = sEligibleTxt Then
                sEligibleVote24 = ""
            End If
            If sEligibleStand12 = sEligibleTxt Then
                sEligibleStand24 = ""
            End If

            ' DoNewPage runs before the first member and whenever a page break was requested. It
            ' can set PrtCancelled, which ends the loop.
            If NeedHdg Or NewPageFlag Then
                DoNewPage()
            End If


            If PrtCancelled Then
                Exit For
            End If

            ' The summary writes one row per member and then moves down a row.
            If RptFormat = "S" Then

                XLWS.Cells(XLRow, MbrCardCol).Value = sCrtDisplayID
                XLWS.Cells(XLRow, MbrLstNameCol).Value = sCrtLastName
                XLWS.Cells(XLRow, MbrFstNameCol).Value = sCrtFirstName
                If SelectedCol1 > 0 Then
                    XLWS.Cells(XLRow, MbrCol1Col).Value = sCrtList1
                End If
                If SelectedCol2 > 0 Then
                    XLWS.Cells(XLRow, MbrCol2Col).Value = sCrtList2
                End If
                If SelectedFld > 0 Then
                    ' The leading apostrophe makes Excel keep the field and years text as typed
                    ' instead of converting it to a date or number.
                    XLWS.Cells(XLRow, MbrFieldCol).Value = "'" & sCrtFieldValue
                End If
                If sForeman <> "" Then
                    XLWS.Cells(XLRow, MbrForCol).Value = "'" & sForeman
                End If
                XLWS.Cells(XLRow, MbrTotCol).Value = sGroupFromYear
                XLWS.Cells(XLRow, MbrVoteCol).Value = sEligibleVote
                XLWS.Cells(XLRow, MbrStandCol).Value = sEligibleStand

                XLRow += 1

            End If

            ' The detail format writes a block per member: member details, membership details,
            ' attended meetings, eligibility by factor, the combined result, and signature lines
            ' for two credential officers. The address uses AddrNbr 2 when UserIsAlp.
            If RptFormat = "D" Then
                If UserIsAlp Then
                    AddrNbr = 2
                Else
                    AddrNbr = 1
                End If
                GetFullAddress(AddrNbr, CardSub, sFullAddress)
                XLWS.Cells(XLRow, Part1Col).Font.Bold = True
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
                XLWS.Cells(XLRow, Part2Col).Value = sCrtPhone1
                XLWS.Cells(XLRow, Part3Col).Value = "Phone 2"
                XLWS.Cells(XLRow, Part4Col).Value = sCrtPhone2
                ' Stepping XLRow by two leaves a blank row between sections.
                XLRow += 2

                XLWS.Cells(XLRow, Part1Col).Font.Bold = True
                XLWS.Cells(XLRow, Part1Col).Font.Size = 12
                XLWS.Cells(XLRow, Part1Col).Value = "Membership Details"
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                XLWS.Cells(XLRow, Part1Col).Font.Size = 11
                XLWS.Cells(XLRow, Part1Col).Value = sCol2Hdg
                XLWS.Cells(XLRow, Part2Col).Value = sCrtList2
                XLWS.Cells(XLRow, Part3Col).Value = sJoinedField
                XLWS.Cells(XLRow, Part4Col).Value = sCrtFieldValue

                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Value = sCol1Hdg
                XLWS.Cells(XLRow, Part2Col).Value = sCrtList1
                XLWS.Cells(XLRow, Part3Col).Value = sCrtIdentifiersName
                XLWS.Cells(XLRow, Part4Col).Value = sCrtIdentifiers
                XLRow += 2
                XLWS.Cells(XLRow, Part1Col).Font.Bold = True
                XLWS.Cells(XLRow, Part1Col).Font.Size = 12
                XLWS.Cells(XLRow, Part1Col).Value = "Meeting Details"
                XLRow += 1
                XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                XLWS.Cells(XLRow, Part1Col).Font.Size = 11
                XLWS.Cells(XLRow, Part1Col).Value = "Meeting Type"
                ' The meeting type label is the name of GroupType, or All Meeting Types when no
                ' type was chosen.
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
                XLWS.Cells(XLRow, Part2Col).Value = LTrim(sGroupFromYear)
                XLRow += 1
                ' Meetings are listed in sorted group order. Each GroupSub is read back from
                ' positions 31 to 35 of its sort key, and only groups where the member is marked
                ' active are shown.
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
                XLWS.Cells(XLRow, Part1Col).Font.Bold = True
                XLWS.Cells(XLRow, Part1Col).Font.Size = 12
                XLWS.Cells(XLRow, Part1Col).Value = "Eligibility"
                XLWS.Cells(XLRow, Part2Col).Value = "To Vote"
                XLWS.Cells(XLRow, Part3Col).Value = "To Stand"
                XLRow += 1

                XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                XLWS.Cells(XLRow, Part1Col).Font.Size = 11
                ' Financial status applies to both voting and standing, so the same text fills
                ' both cells.
                XLWS.Cells(XLRow, Part1Col).Value = "1.  Financial Member"
                XLWS.Cells(XLRow, Part2Col).Value = sEligibleStatus
                XLWS.Cells(XLRow, Part3Col).Value = sEligibleStatus
                XLRow += 2
                ' The term section shows the vote and stand terms in months, with the member's
                ' years and months beneath, or Not included when MemberTerm is off.
                XLWS.Cells(XLRow, Part1Col).Value = "2.  MemberShip Term "
                If MemberTerm Then
                    XLWS.Cells(XLRow, Part2Col).Value = "From " & sToDate & " (" & sTermVoteMths & " Mths)"
                    XLWS.Cells(XLRow, Part3Col).Value = "From " & sToDate & " (" & sTermStandMths & " Mths)"
                    XLRow += 1
                    If NbrYears <> "" Or NbrMonths <> "" Then
                        XLWS.Cells(XLRow, Part1Col).Value = Space(6) & NbrYears & " Yrs " & NbrMonths & " Mths "
                    Else
                        XLWS.Cells(XLRow, Part1Col).Value = Space(6) & "Not a Member"
                    End If
                    XLWS.Cells(XLRow, Part2Col).Value = sEligibleTermVote
                    XLWS.Cells(XLRow, Part3Col).Value = sEligibleTermStand
                    XLRow += 2
                Else
                    XLRow += 1
                    XLWS.Cells(XLRow, Part1Col).Value = Space(6) & "Not included"
                    XLRow += 2
                End If
                XLWS.Cells(XLRow, Part1Col).Value = "3.  Meetings Attended"
                XLRow += 1

                ' Each window line shows counted/required meetings; (5/6) means 5 meetings counted
                ' against a threshold of 6.
                If MemberMeetings Then
                    XLWS.Cells(XLRow, Part1Col).Value = Space(6) & "Last 12 Mths (" & CStr(CardGroupVote12Mths(CardSub)) & "/" & CStr(MeetingVote12Mths) & ")"
                    XLWS.Cells(XLRow, Part2Col).Value = sEligibleVote12
                    XLWS.Cells(XLRow, Part3Col).Value = sEligibleStand12
                    XLWS.Cells(XLRow, Part4Col).Value = "(" & CStr(CardGroupStand12Mths(CardSub)) & "/" & CStr(MeetingStand12Mths) & ")"
                    XLRow += 1
                    XLWS.Cells(XLRow, Part1Col).Value = Space(6) & "Last 24 Mths (" & CStr(CardGroupVote24Mths(CardSub)) & "/" & CStr(MeetingVote24Mths) & ")"
                    XLWS.Cells(XLRow, Part2Col).Value = sEligibleVote24
                    XLWS.Cells(XLRow, Part3Col).Value = sEligibleStand24
                    XLWS.Cells(XLRow, Part4Col).Value = "(" & CStr(CardGroupStand24Mths(CardSub)) & "/" & CStr(MeetingStand24Mths) & ")"

                    XLRow += 2
                    ' The required type's name is found by ID, and a trailing X marks a member who
                    ' had no meeting of that type.
                    If GroupIsReqd Then
                        sReqdType = ""
                        For I = 1 To TotGroupTypeSub
                            If GroupTypeID(I) = GroupReqdType Then
                                sReqdType = GroupTypeName(I)
                            End If
                        Next
                        If Not GroupReqdOkay Then
                            sReqdType = sReqdType & " X"
                        End If
                    Else
                        sReqdType = "No Meeting Type Required"
                    End If
                    XLWS.Cells(XLRow, Part1Col).Value = "Reqd Meeting Type"
                    XLWS.Cells(XLRow, Part2Col).Value = sReqdType
                    XLWS.Cells(XLRow, Part3Col).Value = "Max Meetings per Month"
                    XLWS.Cells(XLRow, Part4Col).Value = CStr(MeetingsPerMonth)
                    XLRow += 1
                Else
                    XLWS.Cells(XLRow, Part1Col).Value = Space(6) & "Not included"
                    XLRow += 2
                End If


                XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                ' ColorTranslator.ToOle converts the colour into the OLE value that Excel's
                ' Font.Color expects.
                XLWS.Cells(XLRow, Part1Col).Font.Color = ColorTranslator.ToOle(Color.Black)
                XLRow += 1

                XLWS.Cells(XLRow, Part1Col).Font.Bold = True
                XLWS.Cells(XLRow, Part1Col).Font.Size = 12
                XLWS.Cells(XLRow, Part1Col).Value = "Credentialing"
                XLRow += 1

                XLWS.Cells(XLRow, Part1Col).Font.Bold = False
                XLWS.Cells(XLRow, Part1Col).Font.Size = 11
                XLWS.Cells(XLRow, Part1Col).Value = "Result:"
                XLWS.Cells(XLRow, Part2Col).Value = sEligibleVote & " to Vote"
                XLWS.Cells(XLRow, Part3Col).Value = sEligibleStand & " to Stand"
                XLRow += 2

                ' Signature and date lines for two credential officers close each member's block,
                ' followed by spacing before the next member.
                XLWS.Cells(XLRow, Part1Col).Value = "First Credential Officer"
                XLWS.Cells(XLRow, Part3Col).Value = "Second Credential Officer"
                XLRow += 2

                XLWS.Cells(XLRow, Part1Col).Value = "Date"
                XLWS.Cells(XLRow, Part3Col).Value = "Date"

                XLRow += 4

                SomethingPrinted = True
            End If
            ' SomethingPrinted tells the detail format to start a new page for the next member,
            ' and tells the wrap-up that there was output.
            SomethingPrinted = True

        Next SortSub


        'Sort File for group done. Done


        If Not PrtCancelled Then
            ' With output done, the summary can gain a closing block; without output the user is
            ' told there was no data.
            If SomethingPrinted Then

                If RptNo = "RPTCRED" And RptFormat = "S" Then
                    'REPORT - Credentialing
                    '   Summary


                    If PrintToFile And UserIsAlp Then
                        ' The authentication block with blank signature lines is added only for
                        ' file output when UserIsAlp. Its first row is merged across columns A to
                        ' Z.
                        XLRow += 1
                        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "Z")).MergeCells = True
                        sX = New String("_"c, 40)
                        sX1 = " _____/_____/_______"
                        sTxt = "I hereby authenticate that the members on these pages have been credentialed by " & sX
                        XLWS.Cells(XLRow, "A").Value = sTxt
                        XLRow += 2
                        sTxt = " on " & sX1 & " and " & sX & " on " & sX1
                        XLWS.Cells(XLRow, "A").Value = sTxt
                        XLRow += 2
                        sTxt = "With the above results being valid from " & sX1 & " Signed " & sX & " Name / Position " & sX
                        XLWS.Cells(XLRow, "A").Value = sTxt
                        XLRow += 1

                    End If
                End If
            Else
                ' Reached when every sort line was skipped before anything was written, for
                ' instance when the demo limit stopped the loop at once.
                sTxt = "No data found for the report "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            End If

        End If
        ' MainWrapup runs on the normal end of the report, including after cancellation.
        MainWrapup()

        Exit Sub

' The handler keeps the run going after reporting the error; see Resume Next.
L0:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & (Err.Description)
        iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, sHdg)
        Resume Next

    End Sub




    ''' <summary>
    ''' Starts a page. ReportHeading prints the title and reports cancellation. For the summary, the
    ''' method then writes column headings, widths and a bottom border; for detail file output, it
    ''' sets widths for the four columns.
    ''' </summary>
    Private Sub DoNewPage()

        'Do the heading etc
        'Set up column headings
        TotLines = 0
        NoDateStamp = 0
        'OK - Data exists so print out the heading
        MergeCols = "BC"
        ' The heading merge spans columns D to F for the summary and B to C for the detail format.
        If RptNo = "RPTCRED" And RptFormat = "S" Then
            MergeCols = "DF"
        End If
        'Set Page Title and recall heading

        If RptFormat = "S" Then
            HdgText = ReportPrefix & " Credentialing Summary at " & sToDate
        Else
            HdgText = ReportPrefix & " Credentialing Details at " & sToDate
        End If
        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)

        If PrtCancelled Then
            Exit Sub
        End If

        ' For the summary, UserIsAlp forces the Date Joined heading for the field column.
        ' Otherwise the label left over from the member lookup is kept, or Field Value is used if
        ' it is empty.
        If RptNo = "RPTCRED" And RptFormat = "S" Then
            sCrtIdentifiers = "Identifiers"
            If sJoinedField = "" Then
                sJoinedField = "Field Value"
            End If
            If UserIsAlp Then
                sCrtIdentifiers = "Transferred"
                sJoinedField = "Date Joined"
            End If


            sX1 = ""
            sX2 = ""
            ' Column headings come from the custom list of the card type whose list number equals
            ' the chosen column, taken from the first match.
            If SelectedCol1 > 0 Then
                For I = 1 To TotListSub
                    'a pain - lists the numbers 1 /2/3 but index says 0/1/2
                    If CustomListType(I) = CardType Then
                        If CustomListNbr(I) = SelectedCol1 Then
                            sX1 = CustomListName(I)
                            Exit For
                        End If
                    End If
                Next
            End If
            If SelectedCol2 > 0 Then
                For I = 1 To TotListSub
                    'a pain - lists the numbers 1 /2/3 but index says 0/1/2
                    If CustomListType(I) = CardType Then
                        If CustomListNbr(I) = SelectedCol2 Then
                            sX2 = CustomListName(I)
                            Exit For
                        End If
                    End If
                Next
            End If
            ' The header row goes at the row number left in TotLines after ReportHeading, and the
            ' member rows start two rows below it.
            XLRow = TotLines
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.Columns(MbrCardCol & ":" & MbrCardCol).ColumnWidth = 12
            XLWS.Columns(MbrLstNameCol & ":" & MbrLstNameCol).ColumnWidth = 20
            XLWS.Columns(MbrFstNameCol & ":" & MbrFstNameCol).ColumnWidth = 20

            If SelectedFld > 0 Then
                XLWS.Columns(MbrFieldCol & ":" & MbrFieldCol).ColumnWidth = 12
            End If

            XLWS.Cells(XLRow, MbrCardCol).Value = "Member ID"
            XLWS.Cells(XLRow, MbrLstNameCol).Value = "Last Name"
            XLWS.Cells(XLRow, MbrFstNameCol).Value = "First Name"
            If SelectedCol1 > 0 Then
                XLWS.Cells(XLRow, MbrCol1Col).Value = sX1
                XLWS.Columns(MbrCol1Col & ":" & MbrCol1Col).ColumnWidth = 20
            End If
            If SelectedCol2 > 0 Then
                XLWS.Cells(XLRow, MbrCol2Col).Value = sX2
                XLWS.Columns(MbrCol2Col & ":" & MbrCol2Col).ColumnWidth = 20
            End If

            If SelectedFld > 0 Then
                XLWS.Cells(XLRow, MbrFieldCol).Value = sJoinedField
            End If

            XLWS.Cells(XLRow, MbrForCol).Value = "Years"
            XLWS.Cells(XLRow, MbrTotCol).Value = "Total Meetings"
            XLWS.Cells(XLRow, MbrVoteCol).Value = "To Vote "
            XLWS.Cells(XLRow, MbrStandCol).Value = "To Stand "
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, MbrStandCol)).Borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
            XLRow += 2
        End If

        If RptNo = "RPTCRED" And RptFormat = "D" Then
            If PrintToFile Then

                ' All four detail columns get the same width, and a border marks the bottom of the
                ' heading row.
                XLWS.Columns(Part1Col & ":" & Part4Col).ColumnWidth = 25
                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, Part4Col)).Borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills sCrtList1 and sCrtList2 with the member's entries for the two chosen category columns,
    ''' matched by list ID within the card type's custom list. The results feed the sort keys for
    ''' options 1 and 2 before the print loop does its own lookups.
    ''' </summary>
    Private Sub GetColumnNames(ByRef CardSub As Short)
        ' A column not chosen (0) looks up ListID 0, which no list entry has, so it stays blank.
        ListID = 0
        If SelectedCol1 = 1 Then
            ListID = CrdList1(CardSub)
        End If
        If SelectedCol1 = 2 Then
            ListID = CrdList2(CardSub)
        End If
        If SelectedCol1 = 3 Then
            ListID = CrdList3(CardSub)
        End If
        sCrtList1 = ""
        For I = 1 To TotListSub
            'a pain
            If CustomListType(I) = CardType Then
                If CustomListID(I) = ListID Then
                    sCrtList1 = CustomListText(I)
                    Exit For
                End If
            End If
        Next

        ListID = 0
        If SelectedCol2 = 1 Then
            ListID = CrdList1(CardSub)
        End If
        If SelectedCol2 = 2 Then
            ListID = CrdList2(CardSub)
        End If
        If SelectedCol2 = 3 Then
            ListID = CrdList3(CardSub)
        End If
        sCrtList2 = ""
        For I = 1 To TotListSub
            'a pain
            If CustomListType(I) = CardType Then
                If CustomListID(I) = ListID Then
                    sCrtList2 = CustomListText(I)
                    Exit For
                End If
            End If
        Next


    End Sub

End Module
