' Builds an Excel worksheet that lists members (cards) with the values of chosen data-dictionary
' fields, one row per member. ReportDBDDetails measures name widths, takes selection and sort
' options from FilterRAW and the fields to show from FilterTickBoxes, then builds one fixed-width
' sort key per kept card. After sorting the keys, it recovers each card index from the key's tail
' and writes that card's row. DoNewPage is called before the first row, and whenever NewPageFlag
' is set, to write the heading and, before any member row exists, the column titles. The
' module-level arrays and column letters are filled by ReportDBDDetails before DoNewPage reads
' them.
Imports Microsoft.Office.Interop.Excel
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Services.CompanyFile

Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Services

Module ReportDBD
    ''' <summary>
    ''' Names of the selected data fields, in sorted order from index 1; DoNewPage uses them as
    ''' column titles.
    ''' </summary>
    Dim DataName() As String
    ''' <summary>
    ''' Values of the sorted fields for the card being written, refilled for each card; index
    ''' matches DataName and DataCol.
    ''' </summary>
    Dim DataValue() As String
    Dim DataTab() As Short
    ''' <summary>
    ''' Excel column letter for each sorted field, starting at "E" for the first field.
    ''' </summary>
    Dim DataCol() As String
    Dim sCustMemberType As String
    Dim MemberIDTab As Short
    ''' <summary>
    ''' Column letter for the member ID; fixed at "A", with last name, first name and status in B, C
    ''' and D.
    ''' </summary>
    Dim MemberIDCol As String
    Dim NextCol As String
    ''' <summary>
    ''' Count of data fields ticked in FilterTickBoxes; it bounds DataName, DataValue and DataCol as
    ''' used.
    ''' </summary>
    Dim TotSortedFields As Short

    ''' <summary>
    ''' Runs the whole report; RptNo "RPTAPP" keeps only members whose status is "Applicant", and
    ''' any other value keeps all members.
    ''' </summary>
    Sub ReportDBDDetails(ByRef RptNo As String)

        ' Any runtime error shows its description in a message box and resumes at the next
        ' statement, so the report keeps running after a failure.
        On Error GoTo ErrorHandler
        Dim CustBufferLen As Short = 100
        Dim CustName(CustBufferLen) As Integer
        Dim CustIdent(CustBufferLen) As String
        Dim PhoneNbr(CustBufferLen) As String
        Dim sCardStrID As String = ""

        InitialisePublicVariables()

        Dim FieldNbr As Short
        Dim CrtFirstNameLen As Short
        Dim CrtLastNameLen As Short
        Dim IDLen As Short
        Dim MemberFirstNameLen As Short
        Dim MemberLastNameLen As Short
        Dim MemberTypeLen As Short
        Dim ColBufferLen As Short = 30
        Dim MemberNameBufferlen As Short = 35

        MemberFirstNameLen = 0
        MemberLastNameLen = 0

        NoMore = 0

        NeedHdg = True

        NbrWdth = 11
        ShowPrtDialog = True

        Dim ListingBy As Short
        Dim LineSub As Short = 0
        Dim LineCtr As Short = 0

        ' A zero body font falls back to 9 so the line-count defaults below have a matching case.
        If BodyFont = 0 Then
            BodyFont = 9
        End If

        ' Explicit PTLines/LSLines override the font table; fonts other than 9 to 12 leave
        ' PtrtLines and LscpLines unchanged.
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

        ' The report is laid out landscape, so the landscape line count is used as the page
        ' length.
        RptLines = LscpLines
        PrnOrient = 2

        ' With no data fields defined there is nothing to put in the data columns, so the report
        ' stops before any dialog.
        If TotDataFieldSub = 0 Then
            sTxt = "No Data fields exist yet - please add fields to the Data Dictionary"
            N = MsgBox(Prompt:=sTxt, Title:="No Data Fields")
            Exit Sub
        End If

        SetupIdentifiers(IDFValue)

        ActiveCustsOnly = True
        CardPhoneNotRqd = 0

        MemberFirstNameLen = 0
        MemberLastNameLen = 0
        IDLen = 0
        MemberTypeLen = 0

        Dim DataNameSorted() As String
        Dim crtRow4() As String

        ' Scans every card for the widest last name, first name and member-type text; the name
        ' widths later truncate names in each row.
        For CrtSub = 1 To TotCardSub
            CrtLastNameLen = Len(DataTransfer.CrdLastName(CrtSub))
            If CrtLastNameLen > MemberLastNameLen Then
                MemberLastNameLen = CrtLastNameLen
            End If

            CrtFirstNameLen = Len(DataTransfer.CrdFirstName(CrtSub))
            If CrtFirstNameLen > MemberFirstNameLen Then
                MemberFirstNameLen = CrtFirstNameLen
            End If

            ' MemberBoxNbr picks which of the three card lists holds the member type, and XListID
            ' is that card's entry ID in it.
            If MemberBoxNbr = 1 Then
                XListID = DataTransfer.CrdList1(CrtSub)
            End If

            If MemberBoxNbr = 2 Then
                XListID = DataTransfer.CrdList2(CrtSub)
            End If

            If MemberBoxNbr = 3 Then
                XListID = DataTransfer.CrdList3(CrtSub)
            End If

            sCustMemberType = ""
            L = 0

            ' The first card-type list entry with a matching ID gives the type text length; L
            ' stays 0 when none matches.
            For N = 1 To TotListSub
                If CustomListType(N) = CardType And CustomListID(N) = XListID Then
                    L = Len(CustomListText(N))
                    Exit For
                End If
            Next

            If L > MemberTypeLen Then
                MemberTypeLen = L
            End If
        Next

        ' Name widths are capped at the sort-key buffer (35) and column buffer (30), so an
        ' unusually long name can't widen the output.
        If MemberLastNameLen > MemberNameBufferlen Then
            MemberLastNameLen = MemberNameBufferlen
        End If

        If MemberFirstNameLen > ColBufferLen Then
            MemberFirstNameLen = ColBufferLen
        End If

        FilterRAW.ShowDialog()
        FilterRAW.Dispose()

        ' If FilterRAW is cancelled, the report is wrapped up and nothing more is done.
        If Not ExitOkay Then
            MainWrapup()
            Exit Sub
        End If

        SelectedListNbr = ReqdCategoryNo
        SelectedListID = ReqdCategoryID
        sX = ReqdCategoryName

        ' Any address choice other than 1 or 2 is reset to 1.
        If Not (UseAddress = 1) And Not (UseAddress = 2) Then
            UseAddress = 1
        End If

        ListingBy = 0

        SelectedListName = ""
        SelectedListText = ""
        SelectedSortCatgy = ""

        ' A chosen list number means members are filtered on that list: its card-type list name
        ' becomes the caption, and the chosen entry's text is looked up by ID.
        If SelectedListNbr > 0 Then
            For I = 1 To TotListSub
                If CustomListNbr(I) = SelectedListNbr And CustomListType(I) = CardType Then
                    SelectedListName = CustomListName(I)
                    SelectedSortCatgy = SelectedListName
                End If

                If SelectedListID > 0 Then
                    If CustomListNbr(I) = SelectedListNbr And CustomListID(I) = SelectedListID Then
                        SelectedListText = CustomListText(I)
                        Exit For
                    End If
                End If
            Next

            ' Entry ID 0 means no entry filter, so the caption reads " All entries".
            If SelectedListID = 0 Then
                SelectedListText = " All entries"
            End If
        Else
            ' With no list filter, the highest non-zero sort group wins: group 3 overrides 2,
            ' which overrides 1.
            If SortGroup1 <> 0 Then
                ListingBy = 1
            End If
            If SortGroup2 <> 0 Then
                ListingBy = 2
            End If
            If SortGroup3 <> 0 Then
                ListingBy = 3
            End If

            For ListSub = 1 To TotListSub
                If ListingBy = 1 And CustomListNbr(ListSub) = 1 And CustomListType(ListSub) = CardType Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
                If ListingBy = 2 And CustomListNbr(ListSub) = 2 And CustomListType(ListSub) = CardType Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
                If ListingBy = 3 And CustomListNbr(ListSub) = 3 And CustomListType(ListSub) = CardType Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
            Next
        End If

        ' Without a list-based caption, the plain sort options name the sort; the last non-zero
        ' flag checked wins.
        If SelectedSortCatgy = "" Then
            If SortbyCust <> 0 Then
                SelectedSortCatgy = "Customer"
            End If
            If SortbyCustID <> 0 Then
                SelectedSortCatgy = "Customer ID"
            End If
            If SortByMemberType <> 0 Then
                SelectedSortCatgy = "Member Type"
            End If
        End If

        ' The loop runs once, because Okay is set True as soon as the dialog returns; cancelling
        ' the dialog leaves the sub.
        Do
            ' ReDim without Preserve clears AryTBItemSelected, so any ticks from an earlier run
            ' are discarded before the dialog.
            ReDim AryTBItemSelected(TotDataFieldSub)

            FilterTickBoxes.LstGroup.Items.Clear()

            For I = 1 To TotDataFieldSub
                FilterTickBoxes.LstGroup.Items.Add(New DataTransfer.CLstItem(DataFieldName(I), I))
            Next

            FilterTickBoxes.CurrentArray = "RPTDBD"
            FilterTickBoxes.LblHeading.Text = "Select Fields"
            FilterTickBoxes.ChkNewPage.Visible = False

            ' Every field starts ticked, so accepting the dialog unchanged reports all fields.
            For iSub = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
                FilterTickBoxes.LstGroup.SetItemChecked(iSub, True)
            Next

            FilterTickBoxes.ShowDialog()

            If Not ExitOkay Then
                Exit Sub
            End If

            Okay = True

            If Okay Then
                Exit Do
            End If
        Loop

        ReDim DataName(TotDataFieldSub)
        ReDim DataValue(TotDataFieldSub)
        ReDim DataNameSorted(TotDataFieldSub)

        TotSortedFields = 0


        ' Each ticked field becomes a 30-character key: name truncated to 25, then its field
        ' number from position 26. Field 7, "Joining Date", gives "Joining Date" padded to 25 then
        ' "7    ", so the Right 5 and Val below return 7.
        For I = 1 To TotDataFieldSub
            If AryTBItemSelected(I) <> 0 Then
                sCrtFieldName = DataFieldName(I)
                TotSortedFields = TotSortedFields + 1
                DataNameSorted(TotSortedFields) = Space(30)
                Mid(DataNameSorted(TotSortedFields), 1, 25) = Left(DataFieldName(I), 25)
                Mid(DataNameSorted(TotSortedFields), 26, 5) = I

            End If
        Next

        QSort(DataNameSorted, 1, TotSortedFields, sSortOrder)

        ' After sorting, the field numbers are read back from the key tails to list the field
        ' names alphabetically.
        For DataFldSub = 1 To TotSortedFields
            FieldNbr = Val(Right(DataNameSorted(DataFldSub), 5))
            DataName(DataFldSub) = DataFieldName(FieldNbr)
        Next

        ReDim DataTab(TotSortedFields)
        ReDim DataCol(TotSortedFields)

        MemberIDCol = "A"

        ' Each step turns the letter into its 1-based column number, adds one and converts back,
        ' so B becomes C, then D, then E.
        NextCol = "B"
        LastNameCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)

        FirstNameCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)

        StatusCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)

        DataCol(1) = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)

        ' The first data field takes E, and NextCol is F on entry. For I = 2, F is used and N = 7
        ' gives "G". At N = 27 the prefix is Chr(64 + 1) = "A" and the suffix is Chr(65 + 0) =
        ' "A", giving "AA".
        For I = 2 To TotSortedFields
            DataCol(I) = NextCol
            ' Field I sits in column 4 + I, so the next field's column number is 5 + I.
            N = 5 + I
            NextCol = If(N > 26, Chr(64 + (N - 1) \ 26), "") & Chr(65 + (N - 1) Mod 26)

        Next

        TotSortSub = 0
        SortSub = 0


        ' One sort key per card at most, since SortSub only advances for cards that pass the
        ' filter.
        ReDim crtRow4(TotCardSub)


        ' Key length is 25 + 35 + 5 = 65: a 25-character field, a 35-character field, then the
        ' card index in the last 5 characters (positions 61 to 65).
        SortLen = 25 + MemberNameBufferlen + 5

        For CardSub = 1 To TotCardSub

            If CardSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotCardSub
                Progress.Text = "Sorting Members ..."
                Progress.Show()
                ProgressShowing = True
            End If

            Okay = True

            ' A card is dropped when a specific entry of the selected list is required and the
            ' card's value in that list differs; entry ID 0 keeps every card.
            If SelectedListNbr = 1 And SelectedListID > 0 And Not (DataTransfer.CrdList1(CardSub) = SelectedListID) Then
                Okay = False
            End If

            If SelectedListNbr = 2 And SelectedListID > 0 And Not (DataTransfer.CrdList2(CardSub) = SelectedListID) Then
                Okay = False
            End If

            If SelectedListNbr = 3 And SelectedListID > 0 And Not (DataTransfer.CrdList3(CardSub) = SelectedListID) Then
                Okay = False
            End If

            If Okay Then


                ' The member-type text is only looked up when sorting by member type; otherwise 25
                ' spaces fill its place in the key.
                If SortByMemberType <> 0 Then

                    If MemberBoxNbr = 1 Then
                        XListID = DataTransfer.CrdList1(CardSub)
                    End If

                    If MemberBoxNbr = 2 Then
                        XListID = DataTransfer.CrdList2(CardSub)
                    End If

                    If MemberBoxNbr = 3 Then
                        XListID = DataTransfer.CrdList3(CardSub)
                    End If

                    sCustMemberType = ""

                    For I = 1 To TotListSub

                        If CustomListType(I) = CardType And CustomListID(I) = XListID Then
                            sCustMemberType = CustomListText(I)
                            Exit For
                        End If

                    Next

                Else
                    sCustMemberType = Space(25)

                End If

                ' ListingBy 0 means ordering comes from the sort flags. Otherwise cards are
                ' grouped by the text of their entry in list 1, 2 or 3, then ordered by last name.
                If ListingBy = 0 Then
                    sXIdent = Left(DataTransfer.CrdIdent(CardSub), 15)
                    sCrtCustName = Left(DataTransfer.CrdLastName(CardSub), MemberNameBufferlen)

                    sXSub = LTrim(Str(CardSub))


                    SortSub = SortSub + 1
                    crtRow4(SortSub) = Space(SortLen)


                    ' By name: last name in positions 1 to 35, then member type in 36 to 60.
                    If SortbyCust <> 0 Then
                        Mid(crtRow4(SortSub), 1, MemberNameBufferlen) = sCrtCustName
                        Mid(crtRow4(SortSub), MemberNameBufferlen + 1, 25) = Left(sCustMemberType, 25)

                    End If

                    ' By ID: the ID (at most 15 characters) in positions 1 to 25, then last name
                    ' in 26 to 60.
                    If SortbyCustID <> 0 Then
                        Mid(crtRow4(SortSub), 1, 25) = sXIdent
                        Mid(crtRow4(SortSub), 26, MemberNameBufferlen) = sCrtCustName

                    End If

                    If SortByMemberType <> 0 Then
                        Mid(crtRow4(SortSub), 1, 25) = Left(sCustMemberType, 25)
                        Mid(crtRow4(SortSub), 26, MemberNameBufferlen) = sCrtCustName

                    End If

                    ' The card index goes in at position 61, left-aligned; for card 12 the tail
                    ' reads "12   ", which Val at the write step turns back into 12.
                    Mid(crtRow4(SortSub), MemberNameBufferlen + 25 + 1, 5) = sXSub


                    TotSortSub = SortSub
                    If SortbyCust Or SortbyCustID Then
                        sSortOrder = "A"
                    Else
                        sSortOrder = "A"
                    End If
                Else
                    sCrtCustName = Left(DataTransfer.CrdLastName(CardSub), MemberNameBufferlen)

                    If ListingBy = 1 Then
                        XListID = DataTransfer.CrdList1(CardSub)
                    End If

                    If ListingBy = 2 Then
                        XListID = DataTransfer.CrdList2(CardSub)
                    End If

                    If ListingBy = 3 Then
                        XListID = DataTransfer.CrdList3(CardSub)
                    End If

                    sGroup = ""

                    ' The group text comes from the first list entry of any list or type whose ID
                    ' equals the card's entry ID, and stays empty when none matches.
                    For I = 1 To TotListSub
                        If CustomListID(I) = XListID Then
                            sGroup = CustomListText(I)
                            Exit For
                        End If
                    Next

                    sXSub = LTrim(Str(CardSub))


                    SortSub = SortSub + 1
                    crtRow4(SortSub) = Space(SortLen)
                    Mid(crtRow4(SortSub), 1, 25) = Left(sGroup, 25)
                    Mid(crtRow4(SortSub), 26, MemberNameBufferlen) = sCrtCustName
                    Mid(crtRow4(SortSub), 25 + MemberNameBufferlen + 1, 5) = sXSub


                    TotSortSub = SortSub
                End If


            End If

            ' The bar shows how many cards have been kept so far, which never exceeds its
            ' TotCardSub maximum.
            Progress.PBar.Value = SortSub
            System.Windows.Forms.Application.DoEvents()

        Next

        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If
        ' When the filter keeps no card, nothing is written and the report ends.
        If TotSortSub = 0 Then
            MainWrapup()
            Exit Sub
        End If

        ' Excel output needs a file name first; cancelling that prompt leaves the sub before the
        ' workbook is opened.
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


            XLWS.PageSetup.Orientation = XlPageOrientation.xlLandscape
            XLRow = 1
            ExcelFile = True

            ShowPrtDialog = 0


        End If


        ' Sorting the whole key orders rows by its leading fields; the card index at the tail only
        ' separates otherwise equal keys.
        QSort(crtRow4, 1, TotSortSub, sSortOrder)


        For SortSub = 1 To TotSortSub
            If PrintToFile And SortSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotSortSub
                Progress.Text = "Writing to Excel ..."
                Progress.Show()
                ProgressShowing = True
            End If

            ' NeedHdg is True at the start, so the first pass always writes the heading before any
            ' member row.
            If NeedHdg Or NewPageFlag Then
                DoNewPage()

            End If
            If PrtCancelled Then
                Exit For
            End If


            ' In demo mode, unless Lorlaro is set, output stops once TotLines passes 20. TotLines
            ' rises by 2 for each member row written, and sCeasePrinting goes on the row below the
            ' last.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                XLRow = XLRow + 1

                XLWS.Cells(XLRow, "A").Value = sCeasePrinting

                Exit For

            End If

            ' Reads from position 61 to the end of the 65-character key, recovering the card index
            ' stored in the tail.
            CrtSub = Val(Mid(crtRow4(SortSub), SortLen - 4))

            sCardStrID = DataTransfer.CrdCardStrUID(CrtSub)

            ' The text of all three list entries is looked up, and the one in the member box
            ' becomes the status, cut to 20 characters.
            XListID = DataTransfer.CrdList1(CrtSub)
            FindListText(XListID, 1, sX)
            sCrtList1 = sX
            XListID = DataTransfer.CrdList2(CrtSub)
            FindListText(XListID, 2, sX)
            sCrtList2 = sX
            XListID = DataTransfer.CrdList3(CrtSub)
            FindListText(XListID, 3, sX)
            sCrtList3 = sX


            If MemberBoxNbr = 1 Then
                sCrtStatus = sCrtList1
            End If

            If MemberBoxNbr = 2 Then
                sCrtStatus = sCrtList2
            End If

            If MemberBoxNbr = 3 Then
                sCrtStatus = sCrtList3
            End If

            sCrtField1 = Left(DataTransfer.CrdField1(CrtSub), 20)
            sCrtField2 = Left(DataTransfer.CrdField2(CrtSub), 20)
            sCrtField3 = Left(DataTransfer.CrdField3(CrtSub), 20)

            If MemberBoxNbr = 1 Then
                sCrtStatus = Left(sCrtList1, 20)
            End If

            If MemberBoxNbr = 2 Then
                sCrtStatus = Left(sCrtList2, 20)
            End If

            If MemberBoxNbr = 3 Then
                sCrtStatus = Left(sCrtList3, 20)
            End If

            Okay = True
            ' For the applicant report the status must equal "Applicant" exactly; other cards
            ' still have their field values gathered but no row is written.
            If RptNo = "RPTAPP" Then
                If sCrtStatus <> "Applicant" Then
                    Okay = False
                End If
            End If


            ' For each sorted field, the first member-data entry matching both this card's UID and
            ' the field ID supplies the value. With no match the value is empty, so missing data
            ' gives a blank cell.
            For DataFldSub = 1 To TotSortedFields

                FieldNbr = Val(Right(DataNameSorted(DataFldSub), 5))

                sCrtMemberData = ""
                XDataFieldID = DataFieldID(FieldNbr)

                For DataMemberSub = 1 To TotDataMemberSub

                    If DataMemberCardUID(DataMemberSub) = sCardStrID Then
                        If DataMemberFieldID(DataMemberSub) = XDataFieldID Then
                            sCrtMemberData = DataMemberData(DataMemberSub)

                            Exit For
                        End If
                    End If
                Next


                sCrtFieldType = DataFieldType(DataFldSub)
                sCrtFieldValue = DataFieldValues(DataFldSub)

                DataValue(DataFldSub) = sCrtMemberData

            Next


            If Okay Then
                sCrtIdent = DataTransfer.CrdIdent(CrtSub)
                sCrtIdentifiers = DataTransfer.CrdIdentifiers(CrtSub)


                ' Last names are written in capitals, cut to the widest last name found (at most
                ' 35), with trailing spaces removed.
                sCrtLastName = RTrim(UCase(Left(DataTransfer.CrdLastName(CrtSub), MemberLastNameLen)))


                sCrtFirstName = RTrim((Left(DataTransfer.CrdFirstName(CrtSub), MemberFirstNameLen)))
                If PrintToFile <> 0 Then

                    XLWS.Cells(XLRow, MemberIDCol).Value = sCrtIdent

                    XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName

                    XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName

                    XLWS.Cells(XLRow, StatusCol).Value = sCrtStatus

                    For I = 1 To TotSortedFields

                        XLWS.Cells(XLRow, DataCol(I)).Value = DataValue(I)

                    Next


                    XLRow = XLRow + 1

                    TotLines = TotLines + 2


                    ' LineCtr counts member rows actually written, and feeds the summary below.
                    LineCtr = LineCtr + 1


                    SomethingPrinted = True

                End If
            End If

            If PrintToFile <> 0 Then
                Progress.PBar.Value = SortSub
                System.Windows.Forms.Application.DoEvents()

            End If
        Next
        ' A summary line goes two rows below the data only when more than one member row was
        ' written. For example: "12 Members selected by <list> = <entry>, sorted by Member Name.
        ' Details taken from …".
        If Not PrtCancelled Then
            If SomethingPrinted Then
                If LineCtr > 1 Then
                    sTxt1 = "selected by "
                    sTxt2 = "sorted by "

                    If PrintToFile <> 0 Then
                        XLRow = XLRow + 2

                        sX = LineCtr & " Members "
                        If SelectedListNbr > 0 And SelectedListID > 0 Then
                            sX = sX & sTxt1 & SelectedListName & " = " & SelectedListText & ", "
                        End If

                        If ListingBy > 0 Then
                            sX = sX & sTxt2 & SelectedSortCatgy
                        Else
                            sX = sX & sTxt2
                            If SortbyCust <> 0 Then
                                sX = sX & "Member Name"
                            End If
                            If SortbyCustID <> 0 Then
                                sX = sX & "Member ID"
                            End If
                        End If

                        sX = sX & ".  Details taken from " & CardTypeTxt & " in MYOB"


                        XLWS.Cells(XLRow, "A").Value = sX

                    End If

                End If


            Else
                ' When no member row was written and printing wasn't cancelled, the user is told
                ' there is nothing to show.
                sTxt = "No output to print for Report "
                iMsgR = MsgBox(Prompt:=sTxt, Title:="No data for report")

            End If
        End If

        MainWrapup()

        Exit Sub

ErrorHandler:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description


        iMsgR = MsgBox(Prompt:=sTxt, Title:=sHdg)

        Resume Next
    End Sub
    ''' <summary>
    ''' Writes the report heading through ReportHeading, then the column titles if no member row has
    ''' yet been written.
    ''' </summary>
    Private Sub DoNewPage()


        ' Errors are shown and skipped with Resume Next, the same as in the main report routine.
        On Error GoTo ErrorHandler

        ' TotLines restarts at 0 for each new page, which also restarts the demo-mode row count.
        TotLines = 0

        ReportDATE = ""

        HdgText = "Member Raw Data"

        If ExcelFile <> 0 Then
            MergeCols = "DF"

        End If

        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)


        If PrtCancelled Then
            Exit Sub

        End If


        ' Column titles are written only before the first member row, because SomethingPrinted
        ' becomes True once a row has been written.
        If Not SomethingPrinted Then

            ' The title row is placed one row below TotLines as it stands after the heading call.
            XLRow = TotLines + 1
            XLCol = 1

            XLWS.ResetAllPageBreaks()
            ' A vertical page break goes before column 14 (N), at the cell in row 52.
            XLWS.VPageBreaks.Add(Before:=XLWS.Cells(52, 14))

            XLWS.Columns("A:D").ColumnWidth = 11

            XLWS.Cells(XLRow, MemberIDCol).Value = "Card ID"
            XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
            XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
            XLWS.Cells(XLRow, StatusCol).Value = "Member Status"

            ' Each data column gets width 11 and its field name. The last letter is kept so the
            ' bottom border can span from A to the final data column.
            For I = 1 To TotSortedFields
                XLWS.Cells(XLRow, DataCol(I)).ColumnWidth = 11
                XLWS.Cells(XLRow, DataCol(I)).Value = DataName(I)

                sLastCol = DataCol(I)
            Next
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous


            ' Member rows start directly under the titles, and TotLines counts the title row.
            XLRow = XLRow + 1

            TotLines = TotLines + 1

        End If


        Exit Sub

ErrorHandler:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description


        iMsgR = MsgBox(Prompt:=sTxt, Title:=sHdg)

        Resume Next
    End Sub


End Module
