' Builds a member list from the customer cards and writes it to an Excel worksheet, grouped either
' by identifier letters or by custom list values. CUSTLSTReport reads the grouping choices from
' filter dialogs and measures the longest names and addresses. It then packs one fixed-width sort
' key per card into SortArray (group codes, list names, last name, and the card index in the last
' five characters), sorts the keys with QSort, and walks them in order. During that walk it writes
' a heading row whenever the group part of a key changes and one row per card. DoNewPage writes
' the report heading and the column headings, and it relies on the column letters that
' CUSTLSTReport assigns before its output loop.
Imports Microsoft.Office.Interop.Excel

Module ReportCSTLST
    ''' <summary>
    ''' Module-level state shared by CUSTLSTReport and DoNewPage. The sLast* strings hold the
    ''' previous row's group names and initial letter, so a heading or gap is written only when that
    ''' value changes.
    ''' </summary>
    Dim Crt2ndNbr, CrtNbr, IDFSub, IDSub, IDF2ndSub, LoadingCards As Short
    Dim LongestAddrLen, LongestFirstNameLen, LongestLastNameLen, LongestListEntry, NeedGap As Short
    Dim NextCol, SortListNbr As Short
    Dim sCrt2nd, sCrt2ndLevel, sCrtAlpha, sCrtID, sCrtIDFValue, sCrtListName, sCrtList2Name, sCrtSalut As String
    Dim sGroupType, sIDGList, sIDListA, sIDListB As String
    Dim sLast2ndLevel, sLastAlpha, sLastID, sLastList2Name, sLastListName, sUserSecondLevel, sUserExclude, sUserIdents, sUserNeed2nd, sUserSpaces, ssCardUIDents, sXGroup, sXIdents, sXLastName, sXList1Name, sXList2Name As String

    Dim Addr1Tab, Addr2Tab, Addr3Tab As Short, CityTab, StateTab, PostCodeTab As String
    Dim IdentTab, NextTab, Phone1Tab, Phone2Tab, Phone3Tab As Short
    ''' <summary>
    ''' Excel column letters handed out in order by CUSTLSTReport from the letters A to O. A letter
    ''' is given only to a column whose option is switched on in this run.
    ''' </summary>
    Dim Addr1Col, Addr2Col, Addr3Col, Addr4Col, CityCol, StateCol, PostCodeCol, IdentCol, Phone1Col, Phone2Col, Phone3Col, SalutationCol As String
    ''' <summary>
    ''' NewSequence holds custom list IDs in the configured member print order, starting at index 1.
    ''' A card's position in it becomes the two-digit prefix of its sort key.
    ''' </summary>
    Public NewSequence(), OldSequence() As Integer


    ''' <summary>
    ''' Runs the whole report: the grouping dialogs, building and sorting the keys, then writing the
    ''' worksheet row by row. It leaves early when a dialog is cancelled or there is nothing to
    ''' group.
    ''' </summary>
    Public Sub CUSTLSTReport(ByRef RptNo As String)
        Dim SuppressBlanks As Short
        ' Any runtime error shows its description in a message box, and Resume Next then carries
        ' on with the statement after the one that failed.
        On Error GoTo PrintError

        ReDim SortArray(0)
        Dim sParts(3) As String

        Call InitialisePublicVariables()
        sIDGList = ""

        Dim Tot_Idents As Short
        Dim sSeqNbr As String
        Dim ConfiguredMemberTypes, CardNbr, LLen As Short
        Dim AddrLen As Short
        Dim MaxFirstNameLen, MaxLastNameLen As Short
        Dim IdentNbr As Short
        Dim EmptyType As Short = 0
        ' Upper limit for the address width measured below; the longest Addr1 found is cut down to
        ' this.
        AddrLen = 60            'wide enough for Addr1 and City (allow some spaces)
        LongestAddrLen = 0
        MembersPrinted = 0
        MaxFirstNameLen = 30
        LongestFirstNameLen = 0
        MaxLastNameLen = 35
        LongestLastNameLen = 0
        LongestListEntry = 0
        ' A non-zero NeedHdg makes the first pass of the output loop call DoNewPage for the
        ' headings.
        NeedHdg = -1
        NbrWdth = 11        'for use when printing min/max amounts in Format$ ()
        ShowPrtDialog = -1
        sLast2ndLevel = "" : sLastAlpha = "" : sLastID = "" : sLastList2Name = "" : sLastListName = ""

        'set the default font size for the report
        If BodyFont = 0 Then BodyFont = 9

        '************* new code to set printer lines from setup values ************

        If PTLines > 0 Then
            ' Line counts from setup take priority over the font-based defaults below.
            PtrtLines = PTLines
            LscpLines = LSLines
        Else
            'use defaults for paper size
            If BodyFont = 9 Then PtrtLines = 66 : LscpLines = 48
            ' Each point of font size above 9 removes three lines in both orientations, so 10
            ' gives 63 and 45, and 12 gives 57 and 39. A size outside 9 to 12 leaves both counts
            ' unchanged.
            If BodyFont = 10 Then PtrtLines = 63 : LscpLines = 45
            If BodyFont = 11 Then PtrtLines = 60 : LscpLines = 42
            If BodyFont = 12 Then PtrtLines = 57 : LscpLines = 39
        End If

        RptLines = PtrtLines

        PrnOrient = 1

        'show up to 26 Identifiers
        sIDGList = ""
        ' sIDGList ends as the 26 letters A to Z. Tot_Idents counts only the letters that have a
        ' value in IDFValue, and it decides whether the grouping choice dialog is shown.
        Call SetupIdentifiers(IDFValue)
        Tot_Idents = 0
        For I = 1 To 26
            sIDGList = sIDGList & Chr(64 + I)
            If IDFValue(I) <> "" Then Tot_Idents = Tot_Idents + 1
        Next I

        ' When no identifier has a value, the report groups by custom lists without asking.
        If Tot_Idents > 0 Then
            FilterCSL1.ShowDialog()
            FilterCSL1.Dispose()

            If Not ExitOkay Then
                Call MainWrapup()
                Exit Sub
            End If

            ' GroupByIdent is set to the Boolean True, which is -1 as a number. That is why later
            ' tests compare it with <> 0.
            If GroupByIdent <> 0 Then
                GroupByIdent = True
                sGroupType = "I"
                GroupByList = False
            Else
                GroupByList = True
                sGroupType = "L"
                GroupByIdent = False
            End If
        Else
            GroupByList = True
            sGroupType = "L"
            GroupByIdent = False
        End If

        If GroupByIdent <> 0 Then
            'If the user elected to group the report by Idents, then determine which Idents
            'they want to use for the report
            If sIDGList = "" Then      'check that we have some saved Idents in the MYOB file
                sTxt = "There are no Identifiers in your MYOB data file "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
                Call MainWrapup()
                Exit Sub
            End If

            FilterCSLIdent.LblList.Text = sIDGList
            FilterCSLIdent.ShowDialog()

            If Not ExitOkay Then
                Call MainWrapup()
                Exit Sub
            End If

            ' The selected letters are upper-cased, and the loop below keeps only letters found in
            ' sIDGList, in the order the user typed them. That order matters because each letter's
            ' position becomes its sort prefix: "ca" gives "CA", so C sorts as 01 and A as 02.
            sUserIdents = UCase$(FilterCSLIdent.UserIdents)

            If sUserIdents = "" Then
                sTxt = "No Identifiers selected"
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
                Call MainWrapup()
                Exit Sub
            End If

            sX = ""
            For I = 1 To Len(sUserIdents)
                sChr = Mid$(sUserIdents, I, 1)
                If InStr(sIDGList, sChr) > 0 Then
                    sX = sX & sChr
                End If
            Next I
            sUserIdents = sX

            ' These strings are read from the dialog after it closes. sUserNeed2nd lists the
            ' primary letters that also get a second-level code, and sUserSecondLevel gives the
            ' order in which second-level letters are tried.
            sUserSpaces = FilterCSLIdent.UserSpaces
            sUserNeed2nd = UCase$(FilterCSLIdent.UserNeed2nd)

            sUserSecondLevel = UCase$(FilterCSLIdent.UserSecondLevel)
            sUserExclude = UCase$(FilterCSLIdent.UserExclude)

            'set up the IDFSpaces array = true if type allows a gap between alphabetical sections
            For I = 1 To Len(sUserSpaces)
                ' Converts a letter to a 1 to 26 index with its ASCII code minus 64, so "C" gives
                ' 3. Characters outside A to Z are ignored.
                IdentNbr = Asc(Mid$(sUserSpaces, I, 1)) - 64
                If IdentNbr > 0 And IdentNbr < 27 Then IDFSpaces(IdentNbr) = True
            Next I

            N = SplitNameAndAddress
        End If

        If GroupByList <> 0 Then
            'if the user wants to use Custom Lists for the report - check that the file has CLs
            If TotListSub = 0 Then
                sTxt = "There are no Custom Lists in your MYOB data file "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
                Call MainWrapup()
                Exit Sub
            End If

            ' Custom list grouping needs at least one custom list, which the check above ensures.
            FilterCSLList.ShowDialog()
            FilterCSLList.Dispose()

            If Not ExitOkay Then
                Call MainWrapup()
                Exit Sub
            End If

            Level1GroupNbr = Level1GroupNbr
            Level2GroupNbr = Level2GroupNbr
            sUserSpaces = UserSpaces
            PrintPhone1 = PrintPhone1
            PrintPhone2 = PrintPhone2
            PrintCardID = PrintCardID
            PrintNewPage = PrintNewPage
            ' In list mode names and addresses always go to separate columns. The address is split
            ' into its own columns only when the dialog's column option is set.
            SplitAddress = UseColumns
            SplitNameAndAddress = True

            ConfiguredMemberTypes = Level1GroupNbr
            J = 0
            ' Parses MemberSequence, a comma-separated list of IDs. "12,5,9" gives
            ' NewSequence(1)=12, (2)=5 and (3)=9, and IDs of zero or less are skipped. The array
            ' holds up to 50 entries.
            ReDim NewSequence(50)
            If ConfiguredMemberTypes = MemberBoxNbr And MemberSequence <> "" Then
                sX = MemberSequence
                Do While sX <> ""
                    N = InStr(sX, ",")
                    If N > 1 Then
                        ListID = Left$(sX, N - 1)
                    Else
                        ListID = CInt(sX)
                    End If
                    If ListID > 0 Then
                        J = J + 1
                        NewSequence(J) = ListID
                    End If
                    If N > 0 Then
                        sX = Mid$(sX, N + 1)
                    Else
                        sX = ""
                    End If
                Loop
            End If

        End If

        LoadingCards = 0
        'get all the customer cards
        If Not CustomersExtraRead Then
            ' The extra card details are read only once, flagged by CustomersExtraRead.
            Call ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        End If

        ' Measures the longest last name, first name and Addr1 across all cards. These lengths
        ' size the sort key fields and the truncation used when printing.
        For I = 1 To TotCardSub
            LLen = Len(CrdLastName(I))
            If LLen > LongestLastNameLen Then LongestLastNameLen = LLen
            LLen = Len(CrdFirstName(I))
            If LLen > LongestFirstNameLen Then LongestFirstNameLen = LLen
            LLen = Len(CrdAddr1(I))
            'check if we will save some space by using the longest Addr1 instead of "AddrLen" (default column width)
            If LLen > LongestAddrLen Then LongestAddrLen = LLen
        Next I

        ' Caps the widths at 35, 30 and 60. A 42-character last name therefore takes only 35
        ' characters in the key and on the report.
        If LongestLastNameLen > MaxLastNameLen Then LongestLastNameLen = MaxLastNameLen
        If LongestFirstNameLen > MaxFirstNameLen Then LongestFirstNameLen = MaxFirstNameLen
        If LongestAddrLen > AddrLen Then LongestAddrLen = AddrLen

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '
        ' the code below sets up the various output column names - this is used
        '   if using this report for an Excel output file
        '
        '===========================================================================
        sX = "ABCDEFGHIJKLMNO"

        ' Letters are handed out left to right, only for columns that are switched on. With a
        ' separate salutation, an unsplit address and Phone 1 only, the result is A last name, B
        ' salutation, C first name, D address and E phone. Every option together uses 13 of the 15
        ' letters.
        NextCol = 1
        LastNameCol = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
        If SeparateSalutation Then SalutationCol = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
        FirstNameCol = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1

        If PrintAddress Then
            Addr1Col = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
            If SplitAddress Then
                Addr2Col = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
                Addr3Col = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
                Addr4Col = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
                CityCol = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
                StateCol = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
                PostCodeCol = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
            End If
        End If
        If PrintPhone1 Then Phone1Col = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
        If PrintPhone2 Then Phone2Col = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
        If PrintCardID Then IdentCol = Mid$(sX, NextCol, 1) : NextCol = NextCol + 1
        '=========================================================================

        If GroupByIdent <> 0 Then
            ' Identifier keys are laid out as follows: characters 1-2 hold the primary letter's
            ' position in sUserIdents, characters 3-4 the second-level position, and 5-6 are
            ' blank. The last name follows, padded to LongestLastNameLen, then the card index in
            ' the last five characters. A card gets one key for each selected letter it carries,
            ' so the array is sized for TotCardSub times the number of letters.
            IDSub = 0
            ReDim SortArray(TotCardSub * Len(sUserIdents))
            TotSortSub = 0
            SortSub = 0
            SortLen = 6 + LongestLastNameLen + 5
            Do
                IDSub = IDSub + 1
                If IDSub > Len(sUserIdents) Then Exit Do
                For CardSub = 1 To TotCardSub
                    ' sXIdents stays six blanks when the card lacks the current letter, and such a
                    ' card is skipped by the test after SkipIDs.
                    sXIdents = "      "
                    sX = Mid$(sUserIdents, IDSub, 1)
                    If InStr(CrdIdentifiers(CardSub), sX) > 0 Then
                        sX1 = IDSub
                        If Len(sX1) = 1 Then sX1 = "0" & sX1
                        Mid$(sXIdents, 1, 2) = sX1
                        ' The second-level search runs only for primary letters listed in
                        ' sUserNeed2nd. The first second-level letter the card carries, in
                        ' sUserSecondLevel order, wins.
                        If InStr(sUserNeed2nd, sX) = 0 Then GoTo SkipIDs

                        For I = 1 To Len(sUserSecondLevel) 'search through the "second level" Identifiers for this card
                            sTxt = Mid$(sUserSecondLevel, I, 1)
                            If InStr(CrdIdentifiers(CardSub), sTxt) > 0 Then
                                sX1 = I
                                If Len(sX1) = 1 Then sX1 = "0" & sX1
                                Mid$(sXIdents, 3, 2) = sX1
                                Exit For
                            End If
                        Next I
                    End If
SkipIDs:
                    If Not RTrim$(sXIdents) = "" Then 'sXIdents contains the First and maybe
                        'Second Level Identifiers


                        SortSub = SortSub + 1
                        sXLastName = CrdLastName(CardSub)
                        CardNbr = LTrim$(Str$(CardSub))
                        SortArray(SortSub) = Space$(SortLen)
                        Mid$(SortArray(SortSub), 1, 6) = sXIdents
                        ' The Mid$ statement never lengthens the string, so a last name longer
                        ' than LongestLastNameLen is cut off.
                        Mid$(SortArray(SortSub), 7, LongestLastNameLen) = sXLastName

                        'put the position number (0 to n) at the end so we can get it later to find the entry
                        Mid$(SortArray(SortSub), 7 + LongestLastNameLen, 5) = CardNbr
                        TotSortSub = SortSub
                    End If
                Next CardSub
            Loop

            If TotSortSub > 0 Then
                ' The whole key is compared as text, so rows come out ordered by primary position,
                ' then second-level position, then last name.
                Call QSort(SortArray, 1, TotSortSub, sSortOrder)
            End If
        End If

        If GroupByList <> 0 Then
            ' The list name fields are at least 20 characters wide and widen to the longest text
            ' found in either grouping list.
            LongestListEntry = 20   'always make the List column 20 characters wide

            ConfiguredMemberTypes = Level1GroupNbr
            For I = 1 To TotListSub
                If CustomListNbr(I) = ConfiguredMemberTypes Then
                    LLen = Len(CustomListText(I))
                    If LLen > LongestListEntry Then LongestListEntry = LLen
                End If
            Next I

            If Level2GroupNbr > 0 Then
                For I = 1 To TotListSub
                    If CustomListNbr(I) = Level2GroupNbr Then
                        LLen = Len(CustomListText(I))
                        If LLen > LongestListEntry Then LongestListEntry = LLen
                    End If
                Next I
            End If

            ReDim SortArray(TotCardSub)
            TotSortSub = 0
            SortSub = 0
            ' List keys are laid out as follows: 3 characters of sequence prefix, the level-1 list
            ' name, the level-2 list name, the last name, then the 5-character card index. For
            ' example, with 20-wide list names and a 12-wide name the key has 60 characters and
            ' the index starts at 56.
            SortLen = 3 + LongestListEntry + LongestListEntry + LongestLastNameLen + 5
            For CardSub = 1 To TotCardSub
                sXLastName = CrdLastName(CardSub)
                If Level1GroupNbr = 1 Then ListID = CrdList1(CardSub)
                If Level1GroupNbr = 2 Then ListID = CrdList2(CardSub)
                If Level1GroupNbr = 3 Then ListID = CrdList3(CardSub)
                ' With a member print sequence configured for the level-1 list, the card's list ID
                ' is looked up among the first TotMemberTypes entries. Its position, such as "03",
                ' sorts the types in the configured order. A card whose type is not in the
                ' sequence gets no key and sets EmptyType, which triggers the exclusion message at
                ' the end.
                If Level1GroupNbr = MemberBoxNbr And MemberSequence <> "" Then

                    sSeqNbr = ""
                    For I = 1 To TotMemberTypes
                        If NewSequence(I) = ListID Then
                            sSeqNbr = I
                            If Len(sSeqNbr) = 1 Then sSeqNbr = "0" & sSeqNbr
                            Exit For
                        End If
                    Next I
                    If sSeqNbr = "" Then
                        EmptyType = True
                        GoTo GotoNextCard
                    End If
                Else
                    sSeqNbr = ""
                End If

                sXList1Name = ""
                For I = 1 To TotListSub
                    ' A list name matches only when the card type, list number and list ID all
                    ' agree. A card with no match is grouped under "Not Allocated", which sorts
                    ' alphabetically with the real names.
                    If CustomListType(I) = CardType And _
                                 CustomListNbr(I) = Level1GroupNbr And _
                                 CustomListID(I) = ListID Then 'changed 14.03.11
                        sXList1Name = CustomListText(I)
                        Exit For
                    End If
                Next I
                If sXList1Name = "" Then sXList1Name = "Not Allocated"
                If Level2GroupNbr > 0 Then
                    If Level2GroupNbr = 1 Then ListID = CrdList1(CardSub)
                    If Level2GroupNbr = 2 Then ListID = CrdList2(CardSub)
                    If Level2GroupNbr = 3 Then ListID = CrdList3(CardSub)
                    sXList2Name = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And _
                            CustomListNbr(I) = Level2GroupNbr And
                                        CustomListID(I) = ListID Then '14.03.11 changed conditions

                            sXList2Name = CustomListText(I)
                            Exit For
                        End If
                    Next I
                    If sXList2Name = "" Then sXList2Name = "Not Allocated"
                End If

                CardNbr = LTrim$(Str$(CardSub))
                SortSub = SortSub + 1

                SortArray(SortSub) = Space$(SortLen)
                Mid$(SortArray(SortSub), 1, 3) = sSeqNbr
                Mid$(SortArray(SortSub), 4, LongestListEntry) = sXList1Name
                Mid$(SortArray(SortSub), 3 + LongestListEntry + 1, LongestListEntry) = sXList2Name
                Mid$(SortArray(SortSub), 3 + LongestListEntry + LongestListEntry + 1, LongestLastNameLen) = sXLastName

                'put the position number (0 to n) at the end so we can get it later to find the entry
                Mid$(SortArray(SortSub), 3 + LongestListEntry + LongestListEntry + LongestLastNameLen + 1, 5) = CardNbr
                TotSortSub = SortSub
GotoNextCard:
            Next CardSub

            If TotSortSub > 0 Then
                Call QSort(SortArray, 1, TotSortSub, sSortOrder)
            Else
                ' When no card produced a key, the report ends here without opening any output.
                Exit Sub
            End If
        End If

        OutputFileType = "EXCEL"
        ' The user picks the output file here. Cancelling ends the report before a workbook is
        ' opened.
        Call GetOutputFileName(ExitOkay, OutputFileType)
        If Not ExitOkay Then Exit Sub

        If OutputFileType = "EXCEL" Then
            ExcelFile = True
            ExcelOutputFile = True
        End If

        Call OpenExcelFile(XLAPP, XLWB, XLWS)

        XLWS.PageSetup.Orientation = XlPageOrientation.xlLandscape 'landscape for report
        XLRow = 1
        ExcelFile = True

        ShowPrtDialog = 0

        sLastID = ""
        sLast2ndLevel = ""
        sLastAlpha = ""
        For SortSub = 1 To TotSortSub
            ' The progress bar is set up on the first record, scaled to the number of sorted keys.
            If SortSub = 1 Then
                With Progress
                    .PBar.Minimum = 0
                    .PBar.Maximum = TotSortSub
                    If PrintToFile Then Progress.Text = "Writing to Excel ..."
                    .Show()
                    ProgressShowing = True
                End With
            End If

            ' Page and column headings are written only when output goes to a file and a heading
            ' or new page has been requested.
            If (PrintToFile And (NeedHdg Or NewPageFlag)) Then
                If SuppressBlanks Then NeedHdg = -3
                Call DoNewPage()
            End If

            If (PrtCancelled) Then Exit For
            ' In demo mode output stops once more than 20 lines have been counted, and the
            ' worksheet gets the sCeasePrinting text instead.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                XLWS.Cells(XLRow, "A").value = sCeasePrinting
                Exit For
            End If

            ' The card index is read back from the last five characters of the key.
            CrtSub = Val(Mid$(SortArray(SortSub), SortLen - 4))

            If GroupByIdent <> 0 Then
                ' The first two key characters give the primary letter's position in sUserIdents.
                ' When that letter changes, a blank row is left (except before the very first
                ' group), the letter's identifier value is written as the heading, and two rows
                ' are skipped. sLastAlpha is cleared so no letter gap follows straight after the
                ' heading. IDFSub keeps the letter's index for the gap test further down.
                CrtNbr = Val(Left$(SortArray(SortSub), 2))

                If CrtNbr > 0 Then
                    'we have a primary ID so look for that entry
                    sCrtID = Mid$(sUserIdents, CrtNbr, 1)
                    If sCrtID <> sLastID Then
                        If (sLastID <> "" Or SomethingPrinted) Then XLRow += 1

                        IDFSub = Asc(sCrtID) - 64

                        If IDFSub > 0 And IDFSub < 27 Then
                            sCrtIDFValue = UCase$(IDFValue(IDFSub))

                        End If
                        XLWS.Cells(XLRow, LastNameCol).value = sCrtIDFValue

                        XLRow += 2
                        sLastID = sCrtID
                        sLastAlpha = ""
                        ' Clearing sLast2ndLevel repeats a second-level heading in each new group.
                        sLast2ndLevel = ""
                    End If
                End If


                ' Characters 3-4 give the second-level position, and zero means the card has none.
                ' Clearing sLast2ndLevel at each primary change makes the second-level heading
                ' appear again in every primary group.
                Crt2ndNbr = Val(Mid$(SortArray(SortSub), 3, 2))

                If Crt2ndNbr > 0 Then

                    sCrt2nd = Mid$(sUserSecondLevel, Crt2ndNbr, 1)
                    IDF2ndSub = Asc(sCrt2nd) - 64


                    If IDF2ndSub > 0 And IDF2ndSub < 27 Then sCrt2ndLevel = UCase$(IDFValue(IDF2ndSub))

                    '2nd Level Identifier group

                    If sCrt2ndLevel <> sLast2ndLevel Then

                        If (False And sLast2ndLevel <> "") Then
                            XLRow = XLRow + 1
                            TotLines = TotLines + 1
                        End If
                        'line with 2nd level ident (first name)
                        XLWS.Cells(XLRow, LastNameCol).value = sCrt2ndLevel
                        XLRow += 2 : TotLines = TotLines + 2
                        sLastAlpha = ""
                        sLast2ndLevel = sCrt2ndLevel

                    End If

                End If
            End If

            If GroupByList <> 0 Then
                If Level1GroupNbr > 0 Then
                    ' The level-1 list name is cut from the key and trimmed. A new name is written
                    ' in bold, and bold is switched off in the next row's cell. Clearing
                    ' sLastList2Name forces the level-2 heading to repeat under each new level-1
                    ' group.
                    sCrtListName = RTrim$(Mid$(SortArray(SortSub), 4, LongestListEntry))
                    If sCrtListName <> sLastListName Then
                        If (sLastListName <> "" Or SomethingPrinted) Then
                            XLRow = XLRow + 1
                            TotLines = TotLines + 1
                            sLastList2Name = ""
                        End If
                        XLWS.Cells(XLRow, LastNameCol).Font.Bold = True     'bold type for the lists
                        XLWS.Cells(XLRow, LastNameCol).value = sCrtListName
                        XLRow = XLRow + 1
                        TotLines = TotLines + 1
                        XLWS.Cells(XLRow, LastNameCol).Font.Bold = False
                        sLastListName = sCrtListName
                        sLastAlpha = ""
                    End If
                End If

                If Level2GroupNbr > 0 Then
                    ' Level-2 headings are indented by two spaces beneath the level-1 heading.
                    sCrtList2Name = RTrim$(Mid$(SortArray(SortSub), 3 + LongestListEntry + 1, LongestListEntry))
                    If sCrtList2Name <> "" Then
                        If sCrtList2Name <> sLastList2Name Then
                            If (False And sLastList2Name <> "") Then
                                XLRow = XLRow + 1 'leave out this line after each List 2 heading (as per VB)
                                TotLines = TotLines + 1
                            End If
                            XLWS.Cells(XLRow, LastNameCol).Font.Bold = True
                            XLWS.Cells(XLRow, LastNameCol).value = Space(2) & sCrtList2Name
                            XLRow = XLRow + 1
                            XLWS.Cells(XLRow, LastNameCol).Font.Bold = False
                            TotLines = TotLines + 1
                            sLastAlpha = ""
                        End If
                        sLastList2Name = sCrtList2Name
                    End If
                End If
            End If

            'derive the CrtSub value and the sCrt variables
            '(for each card record, these are the special fields to print if "PrintName" is selected)
            sCrtLastName = UCase$(Left$(CrdLastName(CrtSub), LongestLastNameLen))
            ' The gap test uses the first letter of the upper-cased, truncated last name.
            sCrtAlpha = Left$(sCrtLastName, 1)

            ' Within one group, a change of initial letter (ADAMS followed by BAKER) adds a blank
            ' row. In identifier mode this happens only if the current primary letter allows gaps,
            ' and in list mode only when sUserSpaces is "Y". No gap appears just after a heading
            ' because the headings clear sLastAlpha.
            If sCrtAlpha <> sLastAlpha And sLastAlpha <> "" Then
                NeedGap = False
                If GroupByIdent <> 0 Then
                    If (IDFSpaces(IDFSub)) Then NeedGap = True
                End If
                If GroupByList <> 0 Then
                    'user has just same Space in Setup menu  -------------> IMPLIES A TICK IN THE BOX
                    If sUserSpaces = "Y" Then NeedGap = True
                End If

                If NeedGap Then XLRow = XLRow + 1
            End If

            sLastAlpha = sCrtAlpha

            sCrtFirstName = Left$(CrdFirstName(CrtSub), LongestFirstNameLen)
            sCrtSalut = CrdSalutation1(CrtSub)
            sCrtPhone1 = CrdPhone1(CrtSub) 'changed from CrdPhone 21/11/2013
            sCrtPhone2 = CrdPhone2(CrtSub) 'changed from CrdPhone 21/11/2013
            sCrtIdent = CrdIdent(CrtSub)

            sCrtAddr1 = ""

            ' Joins the non-empty address parts with ", " and removes line feeds. "1 High St", "",
            ' "", "Town", "ST", "1234" becomes "1 High St, Town, ST, 1234". Addr4 is left out of
            ' the joined form.
            If Not SplitAddress Then
                'combine the address on one line
                sX = CrdAddr1(CrtSub)
                If CrdAddr2(CrtSub) <> "" Then sX = sX & ", " & CrdAddr2(CrtSub)
                If CrdAddr3(CrtSub) <> "" Then sX = sX & ", " & CrdAddr3(CrtSub)
                If CrdCity(CrtSub) <> "" Then sX = sX & ", " & CrdCity(CrtSub)
                If CrdState(CrtSub) <> "" Then sX = sX & ", " & CrdState(CrtSub)
                If CrdPostCode(CrtSub) <> "" Then sX = sX & ", " & CrdPostCode(CrtSub)
                sCrtAddr1 = sX
                sCrtAddr1 = Replace$(sCrtAddr1, Chr(10), "")
            End If

            ' An empty address becomes a single space.
            If (sCrtAddr1 = "") Then sCrtAddr1 = " "

            'now to output the details on the report using WriteLine or WriteLine2
            'first if there is enough space on this line

            If PrintToFile And SplitNameAndAddress And SeparateSalutation Then
                'Just leave the member name text to print out later

            Else

                If sCrtFirstName <> "" Then
                    If SeparateSalutation = True Then
                        ' Salutation is printing in a separate column

                    Else
                        ' Salutation printing with name in same column.
                        If sCrtSalut <> "" Then sCrtFirstName = sCrtSalut & " " & sCrtFirstName
                    End If
                End If
            End If

            ' Member rows are indented four spaces under two-level list grouping and two spaces
            ' otherwise.
            If Level2GroupNbr > 0 Then
                L = 4
            Else
                L = 2
            End If

            If Not SplitNameAndAddress Then
                If sCrtFirstName <> "" Then
                    ' Without split columns the whole entry goes in one cell, such as "SMITH,
                    ' John, 1 High St, Town".
                    sX = sCrtLastName & ", " & sCrtFirstName & ", " & sCrtAddr1
                Else
                    sX = sCrtLastName & ", " & sCrtAddr1
                End If
                XLWS.Cells(XLRow, LastNameCol).value = Space(L) & sX
            Else
                XLWS.Cells(XLRow, LastNameCol).value = Space(L) & sCrtLastName

                If SeparateSalutation = True Then
                    XLWS.Cells(XLRow, SalutationCol).value = sCrtSalut
                End If
                XLWS.Cells(XLRow, FirstNameCol).value = sCrtFirstName

                If PrintAddress Then
                    If Not SplitAddress Then
                        XLWS.Cells(XLRow, Addr1Col).value = sCrtAddr1
                    Else
                        XLWS.Cells(XLRow, Addr1Col).value = CrdAddr1(CrtSub)
                        If CrdAddr2(CrtSub) <> "" Then XLWS.Cells(XLRow, Addr2Col).value = CrdAddr2(CrtSub)
                        If CrdAddr3(CrtSub) <> "" Then XLWS.Cells(XLRow, Addr3Col).value = CrdAddr3(CrtSub)
                        If CrdAddr4(CrtSub) <> "" Then XLWS.Cells(XLRow, Addr4Col).value = CrdAddr4(CrtSub)
                        If CrdCity(CrtSub) <> "" Then XLWS.Cells(XLRow, CityCol).value = CrdCity(CrtSub)
                        If CrdState(CrtSub) <> "" Then XLWS.Cells(XLRow, StateCol).value = CrdState(CrtSub)
                        If CrdPostCode(CrtSub) <> "" Then XLWS.Cells(XLRow, PostCodeCol).value = CrdPostCode(CrtSub)
                    End If
                End If

                If PrintPhone1 Then
                    XLWS.Cells(XLRow, Phone1Col).value = sCrtPhone1
                End If
                If PrintPhone2 Then
                    XLWS.Cells(XLRow, Phone2Col).value = sCrtPhone2
                End If

                ' The leading apostrophe makes Excel store the card ID as text, so leading zeros
                ' and number-like IDs stay as typed.
                If PrintCardID Then XLWS.Cells(XLRow, IdentCol).value = "'" & sCrtIdent
            End If


            XLRow = XLRow + 1
            MembersPrinted += 1
            TotLines += 1
            SomethingPrinted = True

            Progress.PBar.Value = SortSub
            ' DoEvents lets the progress window repaint while the rows are written.
            System.Windows.Forms.Application.DoEvents()
        Next SortSub

        If Not PrtCancelled Then
            If SomethingPrinted Then


                ' EmptyType was set when a card's member type was missing from the print sequence,
                ' so the user is told some members were left out.
                If EmptyType <> 0 Then
                    sTxt = "Some Member Types have been excluded from the List " & vbCrLf & vbCrLf
                    sTxt = sTxt & "   - see Setup / Member Print Sequence"
                    iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Some Excluded")
                End If
                'print the total number of members printed
                If MembersPrinted > 0 Then
                    XLRow = XLRow + 1
                    ' The member count goes in column A, one row below the last member row.
                    XLWS.Cells(XLRow, "A").value = MembersPrinted & " Members printed"
                    XLRow = XLRow + 1
                End If

            Else
                sTxt = "No output to print for Report "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            End If
        End If

        'close the PrintFile
        Call MainWrapup()
        Exit Sub

PrintError:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err().Description
        iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, sHdg)
        ' After the message, execution continues with the statement that follows the one that
        ' failed.
        Resume Next

    End Sub

    ''' <summary>
    ''' Writes the report heading through ReportHeading, then sets page layout and writes the column
    ''' heading row using the column letters from CUSTLSTReport. XLRow is taken from the TotLines
    ''' value ReportHeading leaves, so the column headings land just below the report heading.
    ''' </summary>
    Private Sub DoNewPage()
        TotLines = 0
        NoDateStamp = 0
        If ExcelFile Then MergeCols = "BC"
        HdgText = "Member List"

        Call ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)

        If PrtCancelled Then Exit Sub

        XLRow = TotLines : XLCol = 1

        'Force page breaks so there are four column positions across the page
        'code for forced horizontal page breaks (Vertical page breaks??)
        XLWS.ResetAllPageBreaks()
        ' Row 52, column 14 places a vertical page break before column N.
        XLWS.VPageBreaks.Add(XLWS.Cells(52, 14)) 'makes a vertical page break before Col N

        ' The sheet is fitted to one page wide, with as many pages tall as the rows need.
        XLWS.PageSetup.FitToPagesTall = False 'change from default that is set to True in the SS.Initialise Sub
        XLWS.PageSetup.FitToPagesWide = 1 'change from default that is set to False in the SS.Initialise Sub

        'Change to Zoom rather than Fit to ... option because some reports with FTP option do not print the 1st 
        'sheet in the series (CSTLST1, 2, and 3 particularly, but also ITSALES, 1 and 2, TXSUM, 1 and 2, ACCSUM, 1 and 2)
        XLWS.PageSetup.Zoom = False

        XLWS.PageSetup.BottomMargin = 1

        ' Columns A to D start 20 wide. The salutation and first name widths below override this
        ' when those columns fall within A to D.
        XLWS.Columns("A:D").ColumnWidth = 20


        If Not SuppressColumnHdgs Then

            If Not SplitNameAndAddress Then
                XLWS.Cells(XLRow, LastNameCol).value = "Member's Name"
            Else
                XLWS.Cells(XLRow, LastNameCol).value = "Last Name"
                If SeparateSalutation Then
                    XLWS.Columns(SalutationCol & ":" & SalutationCol).ColumnWidth = 10
                    XLWS.Cells(XLRow, SalutationCol).value = "Salutation"
                End If
                XLWS.Columns(FirstNameCol & ":" & FirstNameCol).ColumnWidth = 15
                XLWS.Cells(XLRow, FirstNameCol).value = "First Name"
                ' sRightCol follows the last heading written, in the same order the columns were
                ' assigned, so the bottom border runs from A to the rightmost used column.
                sRightCol = FirstNameCol
                If PrintAddress Then
                    If Not SplitAddress Then
                        XLWS.Cells(XLRow, Addr1Col).value = "Address"
                        sRightCol = Addr1Col
                    Else
                        XLWS.Cells(XLRow, Addr1Col).value = "Address Line 1"
                        XLWS.Cells(XLRow, Addr2Col).value = "Address Line 2"
                        XLWS.Cells(XLRow, Addr3Col).value = "Address Line 3"
                        XLWS.Cells(XLRow, Addr4Col).value = "Address Line 4"
                        XLWS.Cells(XLRow, CityCol).value = "City"
                        XLWS.Cells(XLRow, StateCol).value = "State"
                        XLWS.Cells(XLRow, PostCodeCol).value = "Post Code"
                        sRightCol = PostCodeCol
                    End If
                End If

                If PrintPhone1 Then
                    XLWS.Cells(XLRow, Phone1Col).value = "Phone 1"
                    sRightCol = Phone1Col
                End If
                If PrintPhone2 Then
                    XLWS.Cells(XLRow, Phone2Col).value = "Phone 2"
                    sRightCol = Phone2Col
                End If
                If PrintCardID Then
                    XLWS.Cells(XLRow, IdentCol).value = "Card ID"
                    sRightCol = IdentCol
                End If

                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sRightCol)).Borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
            End If

        End If

        ' Member rows start two rows below the headings, whether or not column headings were
        ' written.
        XLRow = XLRow + 2 : TotLines = TotLines + 1
    End Sub

End Module
