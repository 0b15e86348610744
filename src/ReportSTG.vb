' Builds the Member Settings report as an Excel sheet, with one row per member card giving ID,
' surname, first name and whichever of eight optional fields the user ticks. MemberSettings drives
' it. It reads contact logs and card details, asks for a filter and sort through FilterCSHST and
' for fields through FilterTickBoxes, then lays out columns in tick order. LoadArray turns each
' card that passes the filter into a fixed-width sort key ending in the card's index. QSort orders
' the keys, and the write loop decodes each index back to its card. DoNewPage writes the heading
' and, before the first member row, the column headers, using the column letters and tick flags
' MemberSettings has already set.
Imports Excel = Microsoft.Office.Interop.Excel

Module ReportSTG
    ' Module Code 
    Dim DataGap As Short
    ''' <summary>
    ''' sGroup and sLastGroup hold the group text of the current and previous row, so the write loop
    ''' can leave a blank row on a group change; sCustMemberType holds the 15-character member-type
    ''' segment that LoadArray puts into sort keys.
    ''' </summary>
    Dim sCustMemberType, sGroup, sLastGroup, sNotes As String
    Dim IDTab, NextTab, List1Tab, List2Tab, List3Tab, Field1Tab, Field2Tab, Field3Tab, SinceTab, ReferredTab As Short
    ''' <summary>
    ''' Excel column letters for the ID and each optional field, assigned in MemberSettings for each
    ''' run and reused by DoNewPage for the header row; an unticked field's letter is left as it was
    ''' and is never written to.
    ''' </summary>
    Dim IDCol, NextCol, List1Col, List2Col, List3Col, Field1Col, Field2Col, Field3Col, SinceCol, ReferredCol As String

    Sub MemberSettings(ByRef RptNo As String)
        ' Any runtime error jumps to L0, which shows the message and resumes at the statement
        ' after the failing one, so the report carries on rather than stopping.
        On Error GoTo L0
        ' This report produces an output as follows:
        '               Member ID, Member List1, Member List2, Member List3, Member Since, Field1, Field2, Field3  
        ' when required for member settings eg for upload into another company.
        Dim SortArray(500) As String  ' Holds the data for printing or exporting
        ' Initial size for the three contact-log arrays, which are passed to ReadContactLogs
        ' together with it.
        Dim ArrayLen As Short = 100
        ReDim CLCardRecUID(ArrayLen)
        ReDim CLDate(ArrayLen)
        ReDim CLNotes(ArrayLen)
        Dim sCrtRecUID As String = ""
        Dim sReferredBy As String = ""
        Dim sSearchText As String = ""
        Dim FirstLen, LastLen, FirstNameLen, MaxLastNameLen, MaxFirstNameLen, Length As Short
        Dim BoxNbr, SortGroupNbr As Short
        Dim LogTotal, MemberTotal As Short
        Dim sXList As String = ""
        Dim sRptDate As String = ""
        Dim sListText As String = ""
        Dim sReferrals As String = ""
        Dim sDate As String = ""
        Call InitialisePublicVariables()
        ' Field1 to Field3 values are cut to 20 characters when written.
        DataGap = 20
        sLastGroup = ""
        ' First names are later cut to at most 30 characters and surnames to at most Length (35),
        ' whatever the longest name on file.
        MaxFirstNameLen = 30
        FirstNameLen = 0
        Length = 35
        MaxLastNameLen = 0
        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        PageNbr = 0
        ShowPrtDialog = True
        LogTotal = 0
        MemberTotal = 0

        ' A zero font size falls back to 9 points.
        If BodyFont = 0 Then BodyFont = 9
        ' Saved line counts take priority; otherwise each font point above 9 costs 3 lines in both
        ' orientations, e.g. 11 points gives 60 portrait and 42 landscape. A size outside 9 to 12
        ' leaves both counts as they were.
        If PTLines > 0 Then
            PtrtLines = PTLines
            LscpLines = LSLines
        Else
            If BodyFont = 9 Then
                PtrtLines = 66
                LscpLines = 48
            End If
            If BodyFont = 10 Then
                PtrtLines = 63
                LscpLines = 45
            End If
            If BodyFont = 11 Then
                PtrtLines = 60
                LscpLines = 42
            End If
            If BodyFont = 12 Then
                PtrtLines = 57
                LscpLines = 39
            End If
        End If
        ' The report is landscape, so the landscape line count is the one used.
        RptLines = LscpLines
        PrnOrient = Excel.XlPageOrientation.xlLandscape

        Call CommonRoutines.SetupIdentifiers(IDFValue)
        Dim LastCnt(TotCardSub) As Decimal
        ' Contact logs are only loaded for RPTSTG, the only report here that reads Member Since
        ' and Referred By from them.
        If RptNo = "RPTSTG" Then Call CommonRoutines.ReadContactLogs(CLCardRecUID, CLDate, CLNotes, LogTotal, ArrayLen)
        ' Extra card details are read only when CustomersExtraRead shows they have not been read
        ' yet.
        If CustomersExtraRead = False Then Call ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        ' Measures the longest surname and first name on file, then caps them: a longest surname
        ' of 42 becomes 35, while one of 18 stays 18.
        For I = 1 To TotCardSub
            LastLen = Len(CrdLastName(I))
            If LastLen > MaxLastNameLen Then MaxLastNameLen = LastLen
            FirstLen = Len(CrdFirstName(I))
            If FirstLen > FirstNameLen Then FirstNameLen = FirstLen
        Next I
        If MaxLastNameLen > Length Then MaxLastNameLen = Length
        If FirstNameLen > MaxFirstNameLen Then FirstNameLen = MaxFirstNameLen
        ' The filter dialog sets ExitOkay, the list selection (ReqdCategory values) and the sort
        ' flags read below; cancelling ends the report.
        Call FilterCSHST.ShowDialog()
        Call FilterCSHST.Dispose()
        If ExitOkay = False Then
            Call MainWrapup()
            Exit Sub
        End If
        SelectedListNbr = ReqdCategoryNo
        SelectedListID = ReqdCategoryID
        sX = ReqdCategoryName
        SortGroupNbr = 0
        SelectedListName = ""
        SelectedListText = ""
        ' With a list chosen, its heading is looked up by list number and card type and its entry
        ' text by ID; an ID of 0 means the whole list and is shown as All entries.
        If SelectedListNbr > 0 Then
            For I = 1 To TotListSub
                If CustomListNbr(I) = SelectedListNbr And CustomListType(I) = CardType Then SelectedListName = CustomListName(I)
                If SelectedListID > 0 Then
                    If CustomListID(I) = SelectedListID Then
                        SelectedListText = CustomListText(I)
                        Exit For
                    End If
                End If
            Next I
            If SelectedListID = 0 Then SelectedListText = " All entries"
        Else
            ' With no list filter, the last of SortGroup1 to 3 that is set decides the grouping
            ' list, and the first list entry with that number gives the category name used in the
            ' closing summary.
            If SortGroup1 Then SortGroupNbr = 1
            If SortGroup2 Then SortGroupNbr = 2
            If SortGroup3 Then SortGroupNbr = 3
            For ListSub = 1 To TotListSub
                If SortGroupNbr = 1 And CustomListNbr(ListSub) = 1 Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
                If SortGroupNbr = 2 And CustomListNbr(ListSub) = 2 Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
                If SortGroupNbr = 3 And CustomListNbr(ListSub) = 3 Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
            Next ListSub
        End If
        ' Offers eight optional columns: six custom list and field headings plus two values taken
        ' from contact logs. Item N is inserted at index N - 1 with value N, and the code below
        ' reads the ticks back as AryTBItemSelected(1) to (8) in this same order.
        Call FilterTickBoxes.LstGroup.Items.Clear()
        N = 0
        Do
            N = N + 1
            If N = 9 Then Exit Do
            If N = 1 Then sX = sList1Hdg
            If N = 2 Then sX = sList2Hdg
            If N = 3 Then sX = sList3Hdg
            If N = 4 Then sX = sField1Hdg
            If N = 5 Then sX = sField2Hdg
            If N = 6 Then sX = sField3Hdg
            If N = 7 Then sX = "Member Since - ex Contact Log"
            If N = 8 Then sX = "Referred By - ex Contact Log"
            FilterTickBoxes.LstGroup.Items.Insert(N - 1, New DataTransfer.CLstItem(sX, N))
        Loop
        FilterTickBoxes.CurrentArray = "RPTSTG"
        ' Sized 0 to 8 so that indexes 1 to 8 match the items; ReDim without Preserve also clears
        ' ticks left from an earlier run.
        ReDim AryTBItemSelected(8)
        FilterTickBoxes.Text = "Custom Fields"
        FilterTickBoxes.LblHeading.Text = "Select your Fields"
        Call FilterTickBoxes.ShowDialog()
        If ExitOkay = False Then Exit Sub
        ' Columns A to C are fixed, and each ticked field takes the next letter from D in list
        ' order, with sLastCol following the last one taken. With fields 2, 4 and 8 ticked, List2
        ' is D, Field1 is E, Referred By is F and sLastCol is F; with none ticked sLastCol stays
        ' C. Eight fields reach K at most.
        If RptNo = "RPTSTG" Then
            IDCol = "A"
            LastNameCol = "B"
            FirstNameCol = "C"
            NextCol = "D"
            sLastCol = "C"
            If AryTBItemSelected(1) Then
                List1Col = NextCol
                sLastCol = NextCol
                ' Chr(Asc + 1) steps to the next column letter, e.g. D to E.
                NextCol = Chr(Asc(NextCol) + 1)
            End If
            If AryTBItemSelected(2) Then
                List2Col = NextCol
                sLastCol = NextCol
                NextCol = Chr(Asc(NextCol) + 1)
            End If
            If AryTBItemSelected(3) Then
                List3Col = NextCol
                sLastCol = NextCol
                NextCol = Chr(Asc(NextCol) + 1)
            End If
            If AryTBItemSelected(4) Then
                Field1Col = NextCol
                sLastCol = NextCol
                NextCol = Chr(Asc(NextCol) + 1)
            End If
            If AryTBItemSelected(5) Then
                Field2Col = NextCol
                sLastCol = NextCol
                NextCol = Chr(Asc(NextCol) + 1)
            End If
            If AryTBItemSelected(6) Then
                Field3Col = NextCol
                sLastCol = NextCol
                NextCol = Chr(Asc(NextCol) + 1)
            End If
            If AryTBItemSelected(7) Then
                SinceCol = NextCol
                sLastCol = NextCol
                NextCol = Chr(Asc(NextCol) + 1)
            End If
            If AryTBItemSelected(8) Then
                ReferredCol = NextCol
                sLastCol = NextCol
                NextCol = Chr(Asc(NextCol) + 1)
            End If

        End If
        ' LoadArray receives Length (35) rather than the measured surname width as its surname
        ' width, and BoxNbr as its ID width. It fills SortArray with one key per matching card and
        ' sets SortLen, TotSortSub and sSortOrder.
        Call LoadArray(SortSub, TotSortSub, SortGroupNbr, BoxNbr, SortLen, Length,
                       SelectedListNbr, SelectedListID, sXIdent, XListID, sCrtCustName, sGroup, sXSub, SortArray, sSortOrder)
        ' Nothing passed the filter, so no sheet is opened.
        If TotSortSub = 0 Then
            Call MainWrapup()
            Exit Sub
        End If
        ' Sorts keys 1 to TotSortSub using the order code LoadArray set, so row order follows the
        ' leading segments of each key.
        QSort(SortArray, 1, TotSortSub, sSortOrder)
        ' Cancelling the file-name prompt ends the report; otherwise the workbook is opened, rows
        ' start at 1 and the print dialog is turned off.
        If PrintToFile Then
            OutputFileType = "EXCEL"
            Call GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay Then
                If OutputFileType = "EXCEL" Then
                    ExcelFile = True
                    ExcelOutputFile = True
                End If
            Else
                Exit Sub
            End If
            Call OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
            XLRow = 1
            ExcelFile = True
            ShowPrtDialog = False
        End If
        ' Writes one sheet row per sorted key; the heading is written on the first pass because
        ' NeedHdg starts as True.
        For SortSub = 1 To TotSortSub
            If SortSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotSortSub
                Progress.Text = "Writing to Excel ..."
                Progress.Show()
                ProgressShowing = True
            End If
            ' Start a new page when required 
            If NeedHdg Or NewPageFlag Then Call DoNewPage()
            ' Before starting a new card - check if the report has been cancelled or the trial is ending 
            If PrtCancelled Then Exit For
            ' In demo mode without Clearwater, output stops once more than 20 lines have followed
            ' the heading, and sCeasePrinting is written on the next row.
            If sRunMode = "Demo" And TotLines > 20 And Not Clearwater Then
                ' If the licence has expired and there is not entitlement to "Clearwater" - cut off the printout at 20 lines 
                XLRow += 1
                XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                Exit For
            End If
            ' The card index sits in the last five characters of each key, read from position
            ' SortLen - 4. With SortLen 70 that is positions 66 to 70, and the index is stored
            ' left-aligned, e.g. "123  ", which Val reads as 123.
            CrtSub = Val(Mid(SortArray(SortSub), SortLen - 4))
            sCrtRecUID = CrdCardStrUID(CrtSub)
            XListID = CrdList1(CrtSub)
            ' The card's list IDs are turned into display text for lists 1 to 3.
            Call CommonRoutines.FindListText(XListID, 1, sX)
            sCrtList1 = sX
            XListID = CrdList2(CrtSub)
            Call CommonRoutines.FindListText(XListID, 2, sX)
            sCrtList2 = sX
            XListID = CrdList3(CrtSub)
            Call CommonRoutines.FindListText(XListID, 3, sX)
            sCrtList3 = sX
            sCrtField1 = Left(CrdField1(CrtSub), DataGap)
            sCrtField2 = Left(CrdField2(CrtSub), DataGap)
            sCrtField3 = Left(CrdField3(CrtSub), DataGap)
            ' sCrtStatus takes the text of whichever list MemberBoxNbr marks as the member-type
            ' list.
            If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1
            If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2
            If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3
            Okay = True
            If Okay Then
                If RptNo = "RPTSTG" Then
                    ' GetReferredBy runs twice against the contact logs, first for the MEMBER
                    ' SINCE: note and then for REFERRED BY:. Both calls return through
                    ' sReferredBy, so each result is copied out before the next call overwrites
                    ' it.
                    sSearchText = "MEMBER SINCE:"
                    Call CommonRoutines.GetReferredBy(sSearchText, sCrtRecUID, CLCardRecUID, CLNotes, sReferredBy, LogTotal, CrdIdent, CrdFirstName, CrdLastName, TotCardSub)
                    sDate = sReferredBy
                    sSearchText = "REFERRED BY:"
                    Call CommonRoutines.GetReferredBy(sSearchText, sCrtRecUID, CLCardRecUID, CLNotes, sReferredBy, LogTotal, CrdIdent, CrdFirstName, CrdLastName, TotCardSub)
                    sReferrals = sReferredBy
                End If
                ' When grouping, the group is the first 15 characters of the key; a change of
                ' group, except before the first row, leaves a blank row.
                If SortGroupNbr > 0 Then
                    sGroup = RTrim(Left(SortArray(SortSub), 15))
                    If sGroup <> sLastGroup And sLastGroup <> "" Then
                        XLRow += 1
                    End If
                End If
                sCrtIdent = CrdIdent(CrtSub)
                sCrtIdentifiers = CrdIdentifiers(CrtSub)
                ' Surnames are upper-cased and cut to the longest surname on file (at most 35),
                ' and first names are cut to at most 30 characters.
                sCrtLastName = RTrim(UCase(Left(CrdLastName(CrtSub), MaxLastNameLen)))
                sCrtFirstName = RTrim(Left(CrdFirstName(CrtSub), FirstNameLen))
                If RptNo = "RPTSTG" Then
                    ' A leading apostrophe makes Excel store the value as text, which keeps
                    ' leading zeros and stops numbers or dates from being converted.
                    XLWS.Cells(XLRow, IDCol).Value = "'" & sCrtIdent
                    XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                    XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName
                    If AryTBItemSelected(1) Then XLWS.Cells(XLRow, List1Col).Value = sCrtList1
                    If AryTBItemSelected(2) Then XLWS.Cells(XLRow, List2Col).Value = sCrtList2
                    If AryTBItemSelected(3) Then XLWS.Cells(XLRow, List3Col).Value = sCrtList3
                    If AryTBItemSelected(4) Then XLWS.Cells(XLRow, Field1Col).Value = "'" & sCrtField1
                    If AryTBItemSelected(5) Then XLWS.Cells(XLRow, Field2Col).Value = "'" & sCrtField2
                    If AryTBItemSelected(6) Then XLWS.Cells(XLRow, Field3Col).Value = "'" & sCrtField3
                    If AryTBItemSelected(7) Then XLWS.Cells(XLRow, SinceCol).Value = "'" & sDate
                    If AryTBItemSelected(8) Then XLWS.Cells(XLRow, ReferredCol).Value = sReferrals
                    XLRow += 1
                    ' TotLines drives the demo cut-off, and MemberTotal feeds the summary line.
                    TotLines += 1
                    MemberTotal += 1
                    SomethingPrinted = True
                End If
                sLastGroup = sGroup
            End If
            Progress.PBar.Value = SortSub
            Application.DoEvents()
        Next SortSub
        ' The summary goes two rows below the data only when more than one member was written; an
        ' empty report gets a message box instead, and a cancelled one gets neither.
        If Not PrtCancelled Then
            If SomethingPrinted Then
                If MemberTotal > 1 Then
                    sTxt1 = "selected by "
                    sTxt2 = "sorted by "
                    XLRow += 2
                    sX = MemberTotal & " Members "
                    ' For example: 12 Members selected by Status = Active, sorted by Town.
                    If SelectedListNbr > 0 And SelectedListID > 0 Then sX = sX & sTxt1 & SelectedListName & " = " & SelectedListText & ", "
                    If SortGroupNbr > 0 Then
                        sX = sX & sTxt2 & SelectedSortCatgy
                    Else
                        sX = sX & sTxt2
                        ' Without grouping, the sort wording comes from SortbyCust or
                        ' SortbyCustID; if neither is set, the line ends at "sorted by ".
                        If SortbyCust Then sX = sX & "Member Name"
                        If SortbyCustID Then sX = sX & "Member ID"
                    End If
                    XLWS.Cells(XLRow, "A").Value = sX
                End If
            Else
                sTxt = "No output to print for Report "
                iMsgR = MsgBox(sTxt, vbOKOnly, "No data for report")
            End If
        End If
        Call MainWrapup()
        Exit Sub
L0:     '  ************  Error Section  ************************
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, vbOKOnly, sHdg)
        ' Resume Next continues at the statement after the failing one, so later steps, including
        ' MainWrapup, still run.
        Resume Next
    End Sub

    ''' <summary>
    ''' Builds one fixed-width, space-padded sort key per card that passes the list filter, so a
    ''' plain string sort gives the report order and the card index can be read back from the key's
    ''' tail. SortArray is resized to TotCardSub, and TotSortSub ends as the number of keys written.
    ''' MidLen is set here to the ID width.
    ''' </summary>
    Private Sub LoadArray(ByRef SortSub As Short, ByRef TotSortSub As Short, ByRef SortGroupNbr As Short, ByRef MidLen As Short, ByRef SortLen As Short, ByRef MaxLastNameLen As Short, ByRef SelectedListNbr As Short, ByRef SelectedListID As Integer, ByRef sXIdent As String, ByRef XListID As Integer, ByRef sCrtCustName As String, ByRef sGroup As String, ByRef sXSub As Short, ByRef SortArray() As String, ByRef sSortOrder As String)
        ReDim SortArray(TotCardSub)
        TotSortSub = 0
        SortSub = 0
        ' Key length without grouping is surname width + 15 ID + 15 member type + 5 index, e.g. 35
        ' + 15 + 15 + 5 = 70; with grouping it is 15 group + surname width + 5, e.g. 55. Either
        ' way the index fills the last five characters.
        If SortGroupNbr = 0 Then
            If SortbyCust Or SortbyCustID Then
                MidLen = 15
                SortLen = MaxLastNameLen + MidLen + 15 + 5
            Else
                MidLen = 15
                SortLen = MidLen + MaxLastNameLen + 15 + 5
            End If
        Else
            SortLen = MaxLastNameLen + 15 + 5
        End If
        For CardSub = 1 To TotCardSub
            Okay = True
            ' A card is dropped only when a specific entry (ID above 0) of the chosen list is
            ' required and the card's value in that list differs.
            If SelectedListNbr = 1 And SelectedListID > 0 And CrdList1(CardSub) <> SelectedListID Then Okay = False
            If SelectedListNbr = 2 And SelectedListID > 0 And CrdList2(CardSub) <> SelectedListID Then Okay = False
            If SelectedListNbr = 3 And SelectedListID > 0 And CrdList3(CardSub) <> SelectedListID Then Okay = False
            If Okay = True Then
                ' For member-type sorting, the card's entry in the MemberBoxNbr list is matched by
                ' card type and ID to get its text, which stays empty if nothing matches;
                ' otherwise a 15-space segment is used.
                If SortByMemberType Then
                    If MemberBoxNbr = 1 Then XListID = CrdList1(CardSub)
                    If MemberBoxNbr = 2 Then XListID = CrdList2(CardSub)
                    If MemberBoxNbr = 3 Then XListID = CrdList3(CardSub)
                    sCustMemberType = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListID(I) = XListID Then
                            sCustMemberType = CustomListText(I)
                            Exit For
                        End If
                    Next I
                Else
                    sCustMemberType = Space(15)
                End If
                If SortGroupNbr = 0 Then
                    sXIdent = Left(CrdIdent(CardSub), MidLen)
                    sCrtCustName = Left(CrdLastName(CardSub), MaxLastNameLen)
                    sXSub = LTrim(Str$(CardSub))
                    SortSub += 1
                    ' Each key starts as SortLen spaces and Mid overwrites fixed slots, so unused
                    ' slots stay blank and keys compare segment by segment.
                    SortArray(SortSub) = Space(SortLen)
                    ' SortbyCust layout puts surname first, then the 15-character member type,
                    ' then the ID; with width 35 the ID starts at 51.
                    If SortbyCust Then
                        Mid(SortArray(SortSub), 1, MaxLastNameLen) = sCrtCustName   ' Customer Last Name
                        Mid(SortArray(SortSub), MaxLastNameLen + 1, 15) = Left(sCustMemberType, 15)      ' Custom List Text
                        Mid(SortArray(SortSub), MaxLastNameLen + 15 + 1, MidLen) = sXIdent  ' Cust ID
                    End If
                    ' SortbyCustID layout puts the ID first, then member type, then surname.
                    If SortbyCustID Then
                        Mid(SortArray(SortSub), 1, MidLen) = sXIdent ' Cust ID
                        Mid(SortArray(SortSub), MidLen + 1, 15) = Left(sCustMemberType, 15)      ' Custom List Text
                        Mid(SortArray(SortSub), MidLen + 15 + 1, MaxLastNameLen) = sCrtCustName   ' Customer Last Name
                    End If
                    ' SortByMemberType layout puts member type first, then surname from position
                    ' 16, then the ID.
                    If SortByMemberType Then
                        Mid(SortArray(SortSub), 1, 15) = Left(sCustMemberType, 15)      ' Custom List Text
                        Mid(SortArray(SortSub), 16, MaxLastNameLen) = sCrtCustName   ' Customer Last Name
                        Mid(SortArray(SortSub), 15 + MaxLastNameLen + 1, MaxLastNameLen) = sXIdent ' Cust ID
                    End If
                    ' The index goes at surname width + 15 + MidLen + 1, e.g. 35 + 15 + 15 + 1 =
                    ' 66, the start of the last five characters.
                    Mid(SortArray(SortSub), MaxLastNameLen + 15 + MidLen + 1, 5) = sXSub  ' Card Sub
                    TotSortSub = SortSub
                    ' Both branches set the same order code, A.
                    If SortbyCust Or SortbyCustID Then
                        sSortOrder = "A"
                    Else
                        sSortOrder = "A"
                    End If
                Else
                    ' A grouped key holds the text of the card's entry in the grouping list, then
                    ' the surname from 16, then the index at surname width + 16.
                    sCrtCustName = Left(CrdLastName(CardSub), MaxLastNameLen)
                    If SortGroupNbr = 1 Then XListID = CrdList1(CardSub)
                    If SortGroupNbr = 2 Then XListID = CrdList2(CardSub)
                    If SortGroupNbr = 3 Then XListID = CrdList3(CardSub)
                    sGroup = ""
                    For I = 1 To TotListSub
                        ' Matches on ID alone and the first match wins; an unknown ID leaves the
                        ' group blank, so such cards share the same leading segment.
                        If CustomListID(I) = XListID Then
                            sGroup = CustomListText(I)
                            Exit For
                        End If
                    Next I
                    sXSub = LTrim(Str$(CardSub))
                    SortSub += 1
                    SortArray(SortSub) = Space(SortLen)
                    Mid(SortArray(SortSub), 1, 15) = Left(sGroup, 15)   ' Customer Status
                    Mid(SortArray(SortSub), 16, MaxLastNameLen) = sCrtCustName   ' Customer Last Name
                    Mid(SortArray(SortSub), MaxLastNameLen + 15 + 1, 5) = sXSub  ' Card Sub
                    TotSortSub = SortSub
                End If
            End If
        Next CardSub
    End Sub

    ''' <summary>
    ''' Writes a page heading through ReportHeading and, before any member row has been written,
    ''' sets up the sheet: column widths, a vertical page break, and a bold bordered header row
    ''' using the column letters MemberSettings assigned.
    ''' </summary>
    Private Sub DoNewPage()
        ' TotLines restarts at 0 for the new page; after ReportHeading, the header row is placed
        ' at TotLines + 1.
        TotLines = 0
        ReportDATE = ""
        If RptNo = "RPTSTG" Then
            HdgText = "Member Settings"
        End If
        If ExcelFile Then
            ' MergeCols CE is passed to ReportHeading for the Excel heading.
            If RptNo = "RPTSTG" Then MergeCols = "CE"
        End If
        Call ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        If PrtCancelled Then Exit Sub

        ' Column setup and headers happen only while SomethingPrinted is still unset, that is,
        ' before the first member row.
        If Not SomethingPrinted Then
            XLRow = TotLines + 1
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            ' Excel places a vertical break to the left of the given cell, so the page splits
            ' between columns M and N.
            XLWS.VPageBreaks.Add(XLWS.Cells(52, 14)) ' Column N - stop at 14
            If RptNo = "RPTSTG" Then
                XLWS.Columns("A:A").ColumnWidth = 12
                XLWS.Columns("B:B").ColumnWidth = 20
                ' Columns C to J get DataGap - 5 = 15.
                XLWS.Columns("C:J").ColumnWidth = DataGap - 5
                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Font.Bold = True
                XLWS.Cells(XLRow, IDCol).Value = "Member ID"
                XLWS.Cells(XLRow, LastNameCol).Value = "LastName"
                XLWS.Cells(XLRow, FirstNameCol).Value = "FirstName"
                ' Each ticked field gets its heading, and sLastCol is recomputed to the last
                ' ticked column, matching the value set in MemberSettings.
                If AryTBItemSelected(1) Then
                    XLWS.Cells(XLRow, List1Col).Value = sList1Hdg
                    sLastCol = List1Col
                End If
                If AryTBItemSelected(2) Then
                    XLWS.Cells(XLRow, List2Col).Value = sList2Hdg
                    sLastCol = List2Col
                End If
                If AryTBItemSelected(3) Then
                    XLWS.Cells(XLRow, List3Col).Value = sList3Hdg
                    sLastCol = List3Col
                End If
                If AryTBItemSelected(4) Then
                    XLWS.Cells(XLRow, Field1Col).Value = sField1Hdg
                    sLastCol = Field1Col
                End If
                If AryTBItemSelected(5) Then
                    XLWS.Cells(XLRow, Field2Col).Value = sField2Hdg
                    sLastCol = Field2Col
                End If
                If AryTBItemSelected(6) Then
                    XLWS.Cells(XLRow, Field3Col).Value = sField3Hdg
                    sLastCol = Field3Col
                End If
                If AryTBItemSelected(7) Then
                    XLWS.Cells(XLRow, SinceCol).Value = "Member Since"
                    sLastCol = SinceCol
                End If
                If AryTBItemSelected(8) Then
                    XLWS.Cells(XLRow, ReferredCol).Value = "Referred By"
                    sLastCol = ReferredCol
                End If
                ' Draws a bottom border under the header row from column A to the last used
                ' column.
                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            End If
            ' Leaves one blank row between the headers and the first member.
            XLRow += 2
        End If
        ' On every call, row XLRow, where the next member goes, is set to non-bold across the used
        ' columns.
        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Font.Bold = False


    End Sub

End Module
