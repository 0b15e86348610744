''' <summary>
''' Builds two Excel membership reports. RPTMTP lists members grouped either by identifier letter or
''' by a custom list value. RPTMCH adds each member's ex-tax invoice total for the chosen items over
''' a date range. ReportMTPModule drives the whole run: date and filter dialogs, invoice reading
''' through ReadMemberInvoices for RPTMCH, fixed-width sort keys, a sort, and then detail rows. At
''' each break DoNewPage writes the sheet heading and column titles, and PrintTotal writes group and
''' grand totals; both read the module's column letters and shared state such as XLWS and XLRow.
''' Column letters must be set before the first heading is written, and CrdInvoices must be filled
''' before keys are built, because RPTMCH drops cards whose total is zero.
''' </summary>
Module ReportMTP

    ''' <summary>
    ''' One flag per item subscript, sized 0..TotItemSub before the item dialog opens; the dialog
    ''' ticks entries, and a nonzero entry marks that item's code and UID for copying into
    ''' SubscrCode and SubscrCodeUID.
    ''' </summary>
    Public AryItemCodeSelected() As Short
    ''' <summary>
    ''' Ex-tax invoice total per card subscript, sized to TotCardSub and filled by
    ''' ReadMemberInvoices; in RPTMCH a card whose entry is still zero gets no sort key and never
    ''' appears.
    ''' </summary>
    Dim CrdInvoices() As Decimal
    Dim MsgCol As String
    Dim SalesCol As String
    ''' <summary>
    ''' Column letters for the optional list and field columns, assigned in order after the fixed
    ''' columns so that only the included ones take a letter.
    ''' </summary>
    Dim List1Col As String
    Dim List2Col As String
    Dim List3Col As String
    Dim Field1Col As String
    Dim Field2Col As String
    Dim Field3Col As String
    Dim MemberLine As MemberClass
    Dim MembersList As New List(Of MemberClass)

    ''' <summary>
    ''' Runs either report end to end; RptNo selects RPTMTP or RPTMCH, and an Escape or cancel in
    ''' any dialog leaves early through ExitOkay.
    ''' </summary>
    Public Sub ReportMTPModule(ByRef RptNo As String)
        Dim Pressed As Short
        Dim MaxCol As Short
        Dim TotValue As Decimal
        ' Any runtime error jumps to CheckError, which shows the message and resumes at the
        ' statement after the one that failed, so the report carries on rather than stopping.
        On Error GoTo CheckError

        '***  RPTMCH - Member Charges
        '***********************************************************
        '***  Single Transaction type report  ***
        '***  Lists by members the subcsriptions sold to each one  ***
        '***********************************************************
        Dim Sort(500) As String
        Dim TotSales As Decimal
        Dim GrandTot As Decimal
        Dim CrdNbrRecs As Short
        Dim TotNbrRecs As Short
        Dim PrintLST As Short
        Dim PageTot As Short
        Dim IDFUsed As Short
        Dim NbrGrandTot As Short
        Dim NbrGroups As Short
        Dim GTCol As String
        Dim GrpSub As Short
        Dim LastMemberType As String
        Dim LastItemName As String
        Dim MTPCodeUsed As String
        Dim LastIdentDescr As String
        Dim LastIdentifier As String
        Dim LastListName As String
        Dim LastListText As String
        Dim sTotal As String
        Dim CardNo As String
        Dim LastCode As String
        Dim LastGroupNo As String
        Dim TEMP1 As String

        '***  Member Charges Report  ***
        '*********************************

        If RptNo = "RPTMCH" Then
            '------- Sort requires from/to dates - for criteria 3 (Periods) not known yet.
            If Not DatefromKeys Then
                ' With DatefromKeys false the month-based range dialog is used, otherwise the
                ' plain date range dialog; both report back through FromDateX, ToDateX and
                ' ExitOkay.
                DateRangeMth.ShowDialog()
                DateRangeMth.Dispose()
            Else
                DateRange.ShowDialog()
                DateRange.Dispose()
            End If

            If ExitOkay = False Then
                Call MainWrapup()
                Exit Sub
            End If
            sFromDate = FromDateX
            sToDate = ToDateX
            sStartFY = StartFinancialYear
            sEndFY = EndFinancialYear
            ' Turns the chosen range into the formatted dates used later; sODBCFromDate and
            ' sODBCToDate feed the invoice date filter in ReadMemberInvoices.
            Call SetDatesForODBC(sFromDate, sToDate, sODBCStartDate, sODBCFromDate, sODBCToDate, sFromYMD, sToYMD, _
                                sStartFY, sEndFY, sStartYMD, sEndYMD, ReportDATE)
            'Utilise flipped dates.  Required for sorting date final reports
            Call GetFlippedDates(sFromDate, sToDate, sFlippedFromDate, sFlippedToDate, sFlippedStartFinYear, sFlippedEndFinYear)

        End If

        ' Public report state is reset and the member list replaced, so that nothing carries over
        ' from an earlier report run.
        Call InitialisePublicVariables()
        MembersList = New List(Of MemberClass)

        TotSales = 0
        GrandTot = 0

        NbrGrandTot = 0
        NbrGroups = 0
        ' PageTot and PrintLST are set here, while MaxTBItems caps the tick-box items.
        PrintLST = 30
        CrdNbrRecs = 0
        PageTot = 35
        TotNbrRecs = 0
        MaxTBItems = 100

        NoMore = 0
        ' -1 is True in VB, so the first record written always triggers DoNewPage and the sheet
        ' heading.
        NeedHdg = -1
        NbrWdth = 11
        ShowPrtDialog = -1

        LastIdentifier = ""
        LastListName = ""
        LastListText = ""

        SplitCombined = True
        ' Customer cards are read once per session; SplitCombined is True only while that read
        ' runs and is cleared straight after.
        If Not CustomersHaveBeenRead Then
            Call ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        End If

        If EscapeKeyPressed = True Then Exit Sub
        SplitCombined = False

        '* Load Identifiers from User File
        Call SetupIdentifiers(IDFValue)

        'Code to find first USED Identifier so default selection can be made
        IDFUsed = 0
        For I = 1 To 26
            If IDFValue(I) <> "" Then
                IDFUsed = IDFUsed + 1
            End If
        Next I

        ' This dialog sets GroupByIdent; the block below makes identifier and list grouping
        ' mutually exclusive and records the choice in MTPCodeUsed.
        FilterCSL1.ShowDialog()
        FilterCSL1.Dispose()
        '*** Enter and Escape key checking
        '*****************************************
        If Not ExitOkay Then
            Call MainWrapup()
            Exit Sub
        End If

        If GroupByIdent Then
            GroupByIdent = True
            MTPCodeUsed = "I"
            GroupByList = False
        Else
            GroupByList = True
            MTPCodeUsed = "L"
            GroupByIdent = False
        End If
        '=======================SELECTION CRITERIA=========================================
        ' these arc the basis of choice and selection for all criteria in a report
        '******************************************************************
        ' First choices are for Identifiers or List.
        ' The options are Grouping
        '******************************************************************
        'Selection criteria
        If GroupByIdent = True Then
            ' Only identifier letters that have a value are offered, each tagged with its position
            ' 1 to 26 so a tick maps back to that letter.
            FilterTickBoxes.LstGroup.Items.Clear()
            For I = 1 To 26

                If IDFValue(I) <> "" Then
                    FilterTickBoxes.LstGroup.Items.Add(New CLstItem(IDFValue(I), I))
                End If
            Next
            FilterTickBoxes.CurrentArray = RptNo
            FilterTickBoxes.Text = "Identifiers"
            FilterTickBoxes.LblHeading.Text = "Select your Identifiers"
            ' Sized to 26 so AryTBItemSelected(n) says whether letter Chr(64 + n) was ticked.
            ReDim AryTBItemSelected(26)
            FilterTickBoxes.ShowDialog()
            FilterTickBoxes.Dispose()
            If ExitOkay = False Then Exit Sub
        End If

        ' List selection through FilterTickBoxes applies only to RPTMTP; RPTMCH picks lists and
        ' items together in FilterMCH further down.
        If RptNo = "RPTMTP" And GroupByList Then

            FilterTickBoxes.LstGroup.Items.Clear()
            For I = 1 To TotListSub
                If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr Then
                    sX = CustomListText(I)
                    FilterTickBoxes.LstGroup.Items.Add(New CLstItem(sX, I))
                End If
            Next
            FilterTickBoxes.CurrentArray = "RPTMTP"
            FilterTickBoxes.Text = "Custom Lists"
            FilterTickBoxes.LblHeading.Text = "Select your Custom List"
            ReDim AryTBItemSelected(TotListSub)

            FilterTickBoxes.ShowDialog()
            FilterTickBoxes.Dispose()
            If ExitOkay = False Then Exit Sub
        End If

        If RptNo = "RPTMCH" Then
            ' One total slot per card, indexed by the same subscript as the Crd arrays.
            ReDim CrdInvoices(TotCardSub)

            ActiveItemsOnly = True
            ' Only active items are read, and only if items have not been read already in this
            ' session.
            If Not ItemshaveBeenRead Then
                Call ReadItems(MaxItemSub, TotItemSub, ActiveItemsOnly)
            End If

            If TotItemSub = 0 Then
                sTxt = "No Items found in data file "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
                Call MainWrapup()
                Exit Sub
            End If
            ' These arrays are filled only at the subscripts of ticked items, so
            ' ReadMemberInvoices matches invoice lines against the ticked items alone.
            ReDim SubscrCode(TotItemSub)
            ReDim SubscrCodeUID(TotItemSub)
            '------- Selection of Item Codes - only need Sub
            If GroupByIdent = True Then
                FilterTickBoxes.LstGroup.Items.Clear()
                ' Each item is tagged with its subscript so ticks map straight to
                ' AryItemCodeSelected(ItemSub).
                For ItemSub = 1 To TotItemSub
                    FilterTickBoxes.LstGroup.Items.Add(New CLstItem(AryItemName(ItemSub), ItemSub))
                Next

                FilterTickBoxes.CurrentArray = "MCHITM"
                FilterTickBoxes.Text = "Items"
                FilterTickBoxes.LblHeading.Text = "Select your Items"
                ReDim AryItemCodeSelected(TotItemSub)
                FilterTickBoxes.ShowDialog()
                FilterTickBoxes.Dispose()
                If ExitOkay = False Then Exit Sub
            End If

            If GroupByList = True Then
                FilterMCH.MemberList.Items.Clear()
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr Then
                        sX = CustomListText(I)
                        FilterMCH.MemberList.Items.Add(New CLstItem(sX, I))
                    End If
                Next

                FilterMCH.ItemList.Items.Clear()
                For ItemSub = 1 To TotItemSub
                    FilterMCH.ItemList.Items.Add(New CLstItem(AryItemName(ItemSub), ItemSub))
                Next
                'Put toolbox items into array for manipulation on export - Not for selection
                ReDim AryTBItemSelected(TotListSub)
                ' Both arrays are resized before FilterMCH opens so the dialog can set list and
                ' item ticks by subscript.
                ReDim AryItemCodeSelected(TotItemSub)
                FilterMCH.ShowDialog()
                If ExitOkay = False Then Exit Sub

            End If
            For ItemSub = 1 To TotItemSub
                If AryItemCodeSelected(ItemSub) Then
                    SubscrCode(ItemSub) = AryItemCode(ItemSub)
                    SubscrCodeUID(ItemSub) = AryItemStrUID(ItemSub)
                End If
            Next
            ' Fills CrdInvoices per card and returns the overall ex-tax sum in TotValue; a zero
            ' sum means nothing matched, and the report stops with a message.
            Call ReadMemberInvoices(CrdCardStrUID, SubscrCodeUID, CrdInvoices, TotValue)
            If TotValue = 0 Then
                sTxt = "No data found for the report "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
                Exit Sub
            End If
        End If

        '--------- Common Print Dialogue - Decisions for any report

        FilterMCH1.ShowDialog()

        '*** Escape key checking
        '*****************************************
        If Not ExitOkay Then
            Exit Sub
        End If
        '===================Selection criteria  - Sorts======================================================
        '******************************************************************
        ' First choices are for Identifiers or List.
        ' The options are Grouping
        ' All users should be able to sort in any one of A to N grouping
        ' Sort Arrays used.
        '******************************************************************
        '---------------  Member Types
        If RptNo = "RPTMTP" Then
            LastNameCol = "A"
            FirstNameCol = "B"
            sRightCol = FirstNameCol
            MaxCol = 3
        End If
        ' RPTMCH has a fixed invoices column C, so optional columns start at D (MaxCol 4); RPTMTP
        ' starts them at C (MaxCol 3).
        If RptNo = "RPTMCH" Then
            LastNameCol = "A"
            FirstNameCol = "B"
            SalesCol = "C"
            sRightCol = SalesCol
            MaxCol = 4
        End If
        N = 0
        If IncludeList1 Then N += 1
        If IncludeList2 Then N += 1
        If IncludeList3 Then N += 1
        If IncludeFld1 Then N += 1
        If IncludeFld2 Then N += 1
        If IncludeFld3 Then N += 1


        If IncludeList1 Then
            ' Each included optional column takes the next letter in turn, and sRightCol follows
            ' the last one. For example, RPTMCH with List1 and Field2 gives List1 = D, Field2 = E
            ' and sRightCol = E.
            List1Col = Mid("ABCDEFGHIJKLMN", MaxCol, 1)
            MaxCol = MaxCol + 1
            sRightCol = List1Col
        End If

        If IncludeList2 Then
            List2Col = Mid("ABCDEFGHIJKLMN", MaxCol, 1)
            MaxCol = MaxCol + 1
            sRightCol = List2Col
        End If

        If IncludeList3 Then
            List3Col = Mid("ABCDEFGHIJKLMN", MaxCol, 1)
            MaxCol = MaxCol + 1
            sRightCol = List3Col
        End If

        If IncludeFld1 Then
            Field1Col = Mid("ABCDEFGHIJKLMN", MaxCol, 1)
            MaxCol = MaxCol + 1
            sRightCol = Field1Col
        End If
        If IncludeFld2 Then
            Field2Col = Mid("ABCDEFGHIJKLMN", MaxCol, 1)
            MaxCol = MaxCol + 1
            sRightCol = Field2Col
        End If
        If IncludeFld3 Then
            Field3Col = Mid("ABCDEFGHIJKLMN", MaxCol, 1)
            MaxCol = MaxCol + 1
            sRightCol = Field3Col
        End If

        '--------Group =  Identifiers
        If GroupByIdent Then

            ' Identifier key layout, 46 characters: position 1 is the identifier letter, 2-31 the
            ' last name, 32-41 the card ident, and 42-46 the card subscript.
            SortSub = 0
            SortLen = 46

            ' Starts with one slot per card; a card can carry several ticked letters, so the array
            ' grows by 100 when keys outnumber cards.
            MaxSortSub = TotCardSub
            ReDim Sort(MaxSortSub)

            For CrtSub = 1 To TotCardSub
                If RptNo = "RPTMCH" Then
                    ' RPTMCH leaves out cards with no matching invoice value.
                    If CrdInvoices(CrtSub) = 0 Then
                        GoTo NextAccountID
                    End If
                End If
                sX = CrdIdentifiers(CrtSub)
                ' A card gets one key per ticked letter it holds, so a card with identifiers A and
                ' C, both ticked, appears under both groups.
                For GrpSub = 1 To 26
                    If AryTBItemSelected(GrpSub) Then
                        TEMP1 = Chr(64 + GrpSub)
                        If InStr(sX, TEMP1) > 0 Then
                            sCrtFirstName = CrdFirstName(CrtSub)
                            sCrtCustName = Left(CrdLastName(CrtSub), 30)
                            CardNo = Left(CrdIdent(CrtSub), 10)
                            sXSub = LTrim(Str(CrtSub))
                            SortSub = SortSub + 1
                            If SortSub > MaxSortSub Then
                                MaxSortSub = MaxSortSub + 100
                                ReDim Preserve Sort(MaxSortSub)
                            End If

                            ' The key is padded to full length first so that each Mid assignment
                            ' writes into fixed positions, and the subscript stays within the last
                            ' five characters.
                            Sort(SortSub) = Space(SortLen)
                            Mid(Sort(SortSub), 1, 1) = TEMP1
                            Mid(Sort(SortSub), 2, 30) = sCrtCustName
                            Mid(Sort(SortSub), 32, 10) = CardNo
                            Mid(Sort(SortSub), 42, 5) = sXSub
                        End If
                    End If

                Next
NextAccountID:
            Next
            TotSortSub = SortSub
        End If

        '--------Group =  Lists
        If GroupByList Then

            SortSub = 0
            ' List key layout, 95 characters: 1-30 list name, 31-60 list text, 61-90 last name,
            ' and 91-95 card subscript.
            SortLen = 95

            ReDim Sort(TotCardSub)

            For CrtSub = 1 To TotCardSub

                'Need last name to store in array
                If RptNo = "RPTMCH" Then
                    If CrdInvoices(CrtSub) = 0 Then
                        GoTo NextList
                    End If
                End If
                ' Need customer record details
                ' First part of key - nominated field number
                sCrtCustName = CrdLastName(CrtSub)
                sXSub = LTrim(Str(CrtSub))

                For GrpSub = 1 To TotListSub
                    If AryTBItemSelected(GrpSub) Then
                        Okay = False
                        ' Compares the list ID held in the card's chosen member box with each
                        ' ticked list's ID.
                        If MemberBoxNbr = 1 And CrdList1(CrtSub) = CustomListID(GrpSub) Then Okay = True
                        If MemberBoxNbr = 2 And CrdList2(CrtSub) = CustomListID(GrpSub) Then Okay = True
                        If MemberBoxNbr = 3 And CrdList3(CrtSub) = CustomListID(GrpSub) Then Okay = True
                        If Okay Then
                            LastMemberType = CustomListName(GrpSub)
                            LastItemName = CustomListText(GrpSub)
                            SortSub = SortSub + 1
                            ' The group fields come first, so once the whole string is sorted,
                            ' records of one list value sit together, ordered by last name.
                            Sort(SortSub) = Space(SortLen)
                            Mid(Sort(SortSub), 1, 30) = LastMemberType
                            Mid(Sort(SortSub), 31, 30) = LastItemName
                            Mid(Sort(SortSub), 61, 30) = sCrtCustName
                            Mid(Sort(SortSub), 91, 5) = sXSub

                        End If

                    End If
                Next

NextList:
            Next

            TotSortSub = SortSub
        End If

        '--------- Sort and select print report
        QSort(Sort, 1, TotSortSub, sSortOrder)
        ' Excel output asks for a file name first; cancelling that prompt ends the report before
        ' anything is written.
        If PrintToFile Then
            OutputFileType = "EXCEL"
            Call GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay = True Then
                ExcelFile = True
                ExcelOutputFile = True
            Else
                Exit Sub
            End If
            Call OpenExcelFile(XLAPP, XLWB, XLWS)

            XLWS.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            XLRow = 1
            ExcelFile = True

            ' Output goes to the workbook, so the print dialog is not shown.
            ShowPrtDialog = 0
        End If

        For SortSub = 1 To TotSortSub

            If PrintToFile Then
                If SortSub = 1 Then
                    With Progress
                        .PBar.Minimum = 0
                        .PBar.Maximum = CInt(TotSortSub)
                        .Text = "Writing to Excel ..."
                        .Show()
                        ProgressShowing = True
                    End With
                End If
            End If

            ' Gets the card subscript back from the last five key characters; Val ignores trailing
            ' spaces, so a key ending "7    " yields card 7.
            CrtSub = CShort(Val(Microsoft.VisualBasic.Right(Sort(SortSub), 5)))
            If GroupByIdent Then
                TEMP1 = Left(Sort(SortSub), 1)
                MTPCodeUsed = Mid(Sort(SortSub), 50, 1)
            Else
                LastMemberType = RTrim(Left(Sort(SortSub), 30))
                LastItemName = RTrim(Mid(Sort(SortSub), 31, 30))
            End If

            CardNo = CrdIdent(CrtSub)

            sCrtFirstName = CrdFirstName(CrtSub)
            sCrtLastName = CrdLastName(CrtSub)
            ' A blank first name becomes a single space, so the cell is written with a space
            ' rather than an empty string.
            If LTrim(sCrtFirstName) = "" Then sCrtFirstName = " "
            XListID = CrdList1(CrtSub)
            FindListText(XListID, 1, sX)
            sCrtList1 = sX

            XListID = CrdList2(CrtSub)
            FindListText(XListID, 2, sX)
            sCrtList2 = sX

            XListID = CrdList3(CrtSub)
            FindListText(XListID, 3, sX)
            sCrtList3 = sX

            'Set selected memberbox
            If MemberBoxNbr = 1 Then
                ' sCrtStatus takes the list text from the member box the report was grouped on.
                sCrtStatus = sCrtList1
            End If
            If MemberBoxNbr = 2 Then
                sCrtStatus = sCrtList2
            End If
            If MemberBoxNbr = 3 Then
                sCrtStatus = sCrtList3
            End If

            ' LastCode and LastGroupNo take the list text from the member boxes set up as defined
            ' customer boxes 1 and 2.
            If DefinedCustBox1Nbr = 1 Then
                LastCode = sCrtList1
            End If
            If DefinedCustBox1Nbr = 2 Then
                LastCode = sCrtList2
            End If
            If DefinedCustBox1Nbr = 3 Then
                LastCode = sCrtList3
            End If

            If DefinedCustBox2Nbr = 1 Then
                LastGroupNo = sCrtList1
            End If
            If DefinedCustBox2Nbr = 2 Then
                LastGroupNo = sCrtList2
            End If
            If DefinedCustBox2Nbr = 3 Then
                LastGroupNo = sCrtList3
            End If

            ' Writes the heading when one is due; if the print step is cancelled inside DoNewPage,
            ' the detail loop stops.
            If PrintToFile And (NeedHdg Or NewPageFlag) Then
                Call DoNewPage(Okay)
                If PrtCancelled Then
                    Exit For
                End If
            End If

            ' In Demo mode without Lorlaro, output stops once more than 20 lines are counted, and
            ' sCeasePrinting is written on the next row.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                XLRow = XLRow + 1
                XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                Exit For
            End If

            'Break processing
            If GroupByIdent Then
                ' On a new letter, the previous group's subtotal is written first; the empty
                ' LastIdentifier on the first record skips that. The group counters then reset for
                ' the new letter.
                If TEMP1 <> LastIdentifier Then
                    If LastIdentifier <> "" Then
                        GTCol = "GP"
                        Call PrintTotal(Pressed, NbrGrandTot, LastListName, LastListText, LastIdentifier, LastIdentDescr, TotSales, GrandTot, GTCol, Okay)
                        If NewPageFlag Then
                            NeedHdg = True
                            NewPageFlag = True
                            PageNbr = 0
                            If PrintToFile Then
                                Call DoNewPage(Okay)
                            End If
                        End If
                    End If
                    ' Turns the letter back into its 1-26 position, so A gives 1, for the IDFLabel
                    ' and IDFValue lookups.
                    N = Asc(TEMP1) - 64
                    XLWS.Cells(XLRow, LastNameCol).Font.Bold = True
                    XLWS.Cells(XLRow, LastNameCol).Value = "Identifier " & TEMP1 & ":  " & IDFLabel(N)
                    XLRow = XLRow + 1
                    LastIdentifier = TEMP1
                    LastIdentDescr = IDFValue(N)

                    Pressed = 0
                    TotSales = 0
                    NbrGroups += 1
                    XLWS.Cells(XLRow, LastNameCol).Font.Bold = False
                End If
            End If

            If GroupByList Then
                ' A break happens when either the list name or the list text changes; the first
                ' record has an empty LastListName, so no subtotal is written before it.
                If LastMemberType <> LastListName Or LastItemName <> LastListText Then
                    If LastListName <> "" Then
                        GTCol = "GP"
                        Call PrintTotal(Pressed, NbrGrandTot, LastListName, LastListText, LastIdentifier, LastIdentDescr, TotSales, GrandTot, GTCol, Okay)
                        If NewPageFlag Then
                            NeedHdg = True
                            NewPageFlag = True
                            PageNbr = 0
                            If PrintToFile Then
                                Call DoNewPage(Okay)
                            End If
                        End If
                    End If
                    XLWS.Cells(XLRow, LastNameCol).Font.Bold = True

                    XLWS.Cells(XLRow, LastNameCol).Value = LastMemberType & ":  " & LastItemName


                    XLRow = XLRow + 1
                    LastListName = LastMemberType
                    LastListText = LastItemName

                    Pressed = 0
                    TotSales = 0
                    NbrGroups += 1
                    XLWS.Cells(XLRow, LastNameCol).Font.Bold = False

                End If
            End If

            'Common - detail and grand total calcs
            If RptNo = "RPTMTP" Then
                ' RPTMTP detail row: names, then only the optional columns that were given
                ' letters.
                XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName

                If IncludeList1 Then XLWS.Cells(XLRow, List1Col).Value = sCrtList1
                If IncludeList2 Then XLWS.Cells(XLRow, List2Col).Value = sCrtList2
                If IncludeList3 Then XLWS.Cells(XLRow, List3Col).Value = sCrtList3

                ' The leading apostrophe makes Excel store the field as text, so values such as
                ' leading zeros are kept as typed.
                If IncludeFld1 Then XLWS.Cells(XLRow, Field1Col).Value = "'" & CrdField1(CrtSub)
                If IncludeFld2 Then XLWS.Cells(XLRow, Field2Col).Value = "'" & CrdField2(CrtSub)
                If IncludeFld3 Then XLWS.Cells(XLRow, Field3Col).Value = "'" & CrdField3(CrtSub)

                XLRow = XLRow + 1
            End If

            If RptNo = "RPTMCH" Then
                ' The card's total is formatted to two decimals through PrepareFigs before it is
                ' written.
                FmtStr = CStr(CrdInvoices(CrtSub))
                Call PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, Currsn, FmtBrktFound)
                sTotal = FmtStr
                XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName

                ' The invoice amount is written only for cards whose CrdSplitNbr is below 2; the
                ' totals below still add it in every case.
                If CrdSplitNbr(CrtSub) < 2 Then XLWS.Cells(XLRow, SalesCol).Value = sTotal
                If IncludeList1 Then XLWS.Cells(XLRow, List1Col).Value = sCrtList1
                If IncludeList2 Then XLWS.Cells(XLRow, List2Col).Value = sCrtList2
                If IncludeList3 Then XLWS.Cells(XLRow, List3Col).Value = sCrtList3

                If IncludeFld1 Then XLWS.Cells(XLRow, Field1Col).Value = "'" & CrdField1(CrtSub)
                If IncludeFld2 Then XLWS.Cells(XLRow, Field2Col).Value = "'" & CrdField2(CrtSub)
                If IncludeFld3 Then XLWS.Cells(XLRow, Field3Col).Value = "'" & CrdField3(CrtSub)

                XLRow = XLRow + 1

                ' TotSales is the group subtotal, reset at each break, and GrandTot runs across
                ' all groups.
                TotSales += CrdInvoices(CrtSub)


                GrandTot += CrdInvoices(CrtSub)
            End If
            ' Pressed counts rows in the current group and NbrGrandTot counts all rows, so a card
            ' listed under two identifiers is counted twice.
            Pressed += 1
            NbrGrandTot += 1
            'End of detail and grand total calc

            SomethingPrinted = True

            ' DoEvents lets the progress form repaint during a long Excel write.
            If PrintToFile Then
                Progress.PBar.Value = CInt(SortSub)
                Application.DoEvents()
            End If

        Next


        ' Closes any files opened with VB file numbers before the final totals are written.
        FileClose()
        If Not PrtCancelled Then
            If SomethingPrinted Then
                GTCol = "GP"
                ' Closes off the last group, which no break ever reached.
                Call PrintTotal(Pressed, NbrGrandTot, LastListName, LastListText, LastIdentifier, LastIdentDescr, TotSales, GrandTot, GTCol, Okay)

                'Only one grand total by Identifier/Membership Type
                If NbrGroups > 1 And GroupByList And Not NewPageFlag Then
                    ' The grand total is written only for list grouping with more than one group,
                    ' and only when NewPageFlag is not set.
                    GTCol = "GT"
                    Call PrintTotal(Pressed, NbrGrandTot, LastListName, LastListText, LastIdentifier, LastIdentDescr, TotSales, GrandTot, GTCol, Okay)
                End If
            Else

                sTxt = "No data found for the report "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")

            End If

        End If

        Call MainWrapup()
        Exit Sub

' The message shows Err.Description, and Resume Next then carries on with the statement after the
' failing one.
CheckError:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, sHdg)
        Resume Next

    End Sub

    ''' <summary>
    ''' Writes one total row at XLRow. TotalType "GT" labels it with the grand count; any other
    ''' value labels it with the group count plus the group's list text or identifier description.
    ''' The row pointer then moves past the total.
    ''' </summary>
    Private Sub PrintTotal(ByRef NbrInGroup As Short, ByRef NbrInGrand As Short, ByRef sLastListName As String, ByRef sLastListText As String, ByRef sLastIdentifier As String, ByRef sLastIdentDescr As String, ByRef GroupTot As Decimal, ByRef GrandTot As Decimal, _
                           ByRef TotalType As String, ByRef Okay As Boolean)

        'Identifier is always printed

        'Print Total Line
        Dim Sale As Short
        Dim PrintIdent As String
        ' Grand totals count members across all groups; group totals use the current group count.
        If TotalType = "GT" Then
            Sale = NbrInGrand
            PrintIdent = "Grand Total = " & Sale & " Members"
        Else
            PrintIdent = "Total "
            Sale = NbrInGroup

            If GroupByList Then
                PrintIdent = PrintIdent & sLastListText & " = " & Sale
            Else
                PrintIdent = PrintIdent & sLastIdentDescr & " = " & Sale
            End If
        End If

        ' Only RPTMCH shows a money figure, taken from GrandTot or GroupTot by total type.
        If RptNo = "RPTMCH" Then
            If TotalType = "GT" Then
                FmtStr = CStr(GrandTot)
            Else
                FmtStr = CStr(GroupTot)
            End If
            Call PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, "", FmtBrktFound)
        End If
        ' all as for RPTMCH - but not yet tested or used.
        If RptNo = "RPTMTP" Then
            ' RPTMTP has no sales column, so the underline step is skipped.
            GoTo skiptot
        End If

        ' Underlines the sales cell on the row above, the last detail row, before the total is
        ' written beneath it.
        XLWS.Range(XLWS.Cells(XLRow - 1, SalesCol), XLWS.Cells(XLRow - 1, SalesCol)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

skiptot:

        ' The label is indented five spaces in the last-name column.
        XLWS.Cells(XLRow, LastNameCol).Value = Space(5) & PrintIdent

        If RptNo = "RPTMCH" Then
            XLWS.Cells(XLRow, SalesCol).Value = FmtStr
        End If

        ' Moves two rows on, leaving a blank line after each total.
        XLRow = XLRow + 2

    End Sub

    ''' <summary>
    ''' Writes the report heading through ReportHeading, then a bold, underlined row of column
    ''' titles. Titles go only in the columns that were assigned letters, and XLRow is left two rows
    ''' below the titles.
    ''' </summary>
    Private Sub DoNewPage(ByRef Okay As Boolean)

        ' ReportHeading counts heading lines into TotLines from zero; the title row is placed just
        ' after them.
        TotLines = 0

        '   Print statement for Heading
        NoDateStamp = 0

        If ExcelFile Then
            MergeCols = "BC"
        End If

        If RptNo = "RPTMTP" Then
            HdgText = "Member Types"
        ElseIf RptNo = "RPTMCH" Then
            HdgText = "Member Charges"
        End If

        ' HdgText is chosen from RptNo; a cancel in ReportHeading leaves before any column titles
        ' are written.
        Call ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines,
            XLRow, PrnCopies, PrtCancelled)
        If PrtCancelled Then
            Exit Sub
        End If

        XLRow = TotLines + 1
        XLCol = 1
        XLWS.ResetAllPageBreaks()
        'Correct logic to print column heading after column width set
        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sRightCol)).Font.Bold = True
        ' Name columns A and B are 20 wide, and every column from C up to sRightCol is 13 wide.
        XLWS.Columns("A:B").ColumnWidth = 20
        XLWS.Range(XLWS.Cells(XLRow, "C"), XLWS.Cells(XLRow, sRightCol)).ColumnWidth = 13

        XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
        XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
        sLastCol = FirstNameCol

        ' sLastCol follows the last title written, so the underline spans exactly the titled
        ' columns.
        If RptNo = "RPTMCH" Then
            XLWS.Cells(XLRow, SalesCol).Value = "Invoices"
            sLastCol = SalesCol

        End If
        If IncludeList1 Then
            XLWS.Cells(XLRow, List1Col).Value = CustomList1Name
            sLastCol = List1Col

        End If
        If IncludeList2 Then
            XLWS.Cells(XLRow, List2Col).Value = CustomList2Name
            sLastCol = List2Col

        End If
        If IncludeList3 Then
            XLWS.Cells(XLRow, List3Col).Value = CustomList3Name
            sLastCol = List3Col

        End If
        If IncludeFld1 Then
            ' An unnamed custom field falls back to "Field 1", "Field 2" or "Field 3".
            If CustomCustField1Name <> "" Then
                sX = CustomCustField1Name
            Else
                sX = "Field 1"
            End If
            XLWS.Cells(XLRow, Field1Col).Value = sX
            sLastCol = Field1Col

        End If
        If IncludeFld2 Then
            If CustomCustField2Name <> "" Then
                sX = CustomCustField2Name
            Else
                sX = "Field 2"
            End If
            XLWS.Cells(XLRow, Field2Col).Value = sX
            sLastCol = Field2Col

        End If
        If IncludeFld3 Then
            If CustomCustField3Name <> "" Then
                sX = CustomCustField3Name
            Else
                sX = "Field 3"
            End If
            XLWS.Cells(XLRow, Field3Col).Value = sX
            sLastCol = Field3Col

        End If
        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

        ' Leaves a blank row below the titles, and clears bold on the first data row so it cannot
        ' carry into detail or total lines.
        XLRow = XLRow + 2

        ' Force font bold to OFF - may interfere with tots on break lines or grand total
        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sRightCol)).Font.Bold = False

    End Sub

    ''' <summary>
    ''' Reads every sale item invoice in the date range from the AccountRight API, 100 at a time. It
    ''' keeps invoices whose customer matches the identifier or list selection and adds the ex-tax
    ''' total of ticked item lines to that card's CrdInvoices entry and to TotValue.
    ''' </summary>
    Private Sub ReadMemberInvoices(ByRef CrdCardStrUID() As String, ByRef SubscrCodeUID() As String, ByRef CrdInvoices() As Decimal, ByRef TotValue As Decimal)

        Dim Xinvoice As MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice
        Dim XCardRecord As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice)
        Dim InvoiceList As MYOB.AccountRight.SDK.Services.Sale.ItemInvoiceService
        Dim InvoiceDetails As Collection
        Dim InvoiceLineDetails As MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoiceLine
        Dim I As Short
        Dim TEMP1 As String
        Dim Sale As Decimal
        ' TotValue is reset here, while CrdInvoices is assumed to come in zeroed, freshly ReDimmed
        ' by the caller.
        TotValue = 0
        With Progress
            .PBar.Minimum = 0
            .Text = "Reading Sales ..."
            .Show()
            ProgressShowing = True
        End With

        ' One service instance is used for every page, built from the shared API configuration and
        ' tokens.
        InvoiceList = New MYOB.AccountRight.SDK.Services.Sale.ItemInvoiceService(APIConfig, Nothing, APITokens)
        InvoiceDetails = New Collection
        Xinvoice = New MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice

        'Read loop for sale invoices
        '************************
        PageTopV = 100
        ' Skip starts at -100 so the first pass raises it to 0; pages are then read at skip 0,
        ' 100, 200 and so on.
        PageSkipV = -100
GetNextPage:
        Try
            PageSkipV = PageSkipV + 100

            sX = ""
            ' OData query: Date between the two formatted dates, with $top and $skip taking one
            ' page at a time.
            sX = "?$filter=Date ge datetime'" & sODBCFromDate & "' and Date le datetime'" & sODBCToDate & "'&$top=" & PageTopV & "&$skip=" & PageSkipV

            XCardRecord = InvoiceList.GetRange(APIDataFile, sX, APICredentials)

            ' An empty page means all invoices have been read; processing moves on to the
            ' collected invoices.
            If XCardRecord.Items.Length = 0 Then GoTo EndofInvoiceFile

            ' Invoices are gathered into one collection first and matched to cards only after
            ' paging ends.
            For Each Xinvoice In XCardRecord.Items
                InvoiceDetails.Add(Xinvoice)
            Next

        Catch exCA As Exception
            ' InterpretMYOBException turns the API exception into text for the message.
            sX = "Error while reading Sale Invoices: " & vbNewLine
            sX &= SelreliaExceptionInterpreter.InterpretMYOBException(exCA)

            ' A timeout lets the user choose to continue; any other error ends reading.
            If TimeOutError Then
                sX &= "  Do you wish to continue? "
                iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "An Error has occured")
                If iMsgR = MsgBoxResult.No Then
                    EscapeKeyPressed = True
                End If
            Else
                MessageBox.Show(sX, "An Error has occured ")
                EscapeKeyPressed = True
            End If

            ' On abort the progress form is closed and the sub returns, leaving CrdInvoices and
            ' TotValue as they stood.
            If EscapeKeyPressed Then
                ReadingDBase.Close()
                Okay = False
                If ProgressShowing Then
                    Progress.Hide()
                    Progress.Close()
                    ProgressShowing = False
                End If
                Exit Sub
            End If
            ' After a timeout the user chose to retry, so paging restarts from the first page and
            ' the partial collection is cleared to avoid counting invoices twice.
            PageTopV = 100
            PageSkipV = -100
            TimeOutError = False
            InvoiceDetails.Clear()
        End Try


        GoTo GetNextPage

EndofInvoiceFile:

        For Each Xinvoice In InvoiceDetails
            sXDate = Xinvoice.Date
            '   Find Member sub number
            sCardUID = Xinvoice.Customer.UID.ToString
            ' Finds the card subscript for the invoice's customer UID; a negative result means no
            ' card matched, and that invoice is skipped.
            CustSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)

            sXInvNo = Xinvoice.Number
            XExchRate = 1

            If XExchRate = 0 Then
                XExchRate = 1
            End If

            ' From here Okay becomes True only if the card passes the current grouping's
            ' selection.
            Okay = True
            If CustSub < 0 Then Okay = False
            'Identifier selection
            If Okay Then
                Okay = False
                ' Identifier grouping keeps the invoice if the card holds any ticked identifier
                ' letter.
                If GroupByIdent Then
                    sX = CrdIdentifiers(CustSub)
                    For I = 1 To 26

                        If AryTBItemSelected(I) Then
                            TEMP1 = Chr(64 + I)
                            If InStr(sX, TEMP1) > 0 Then
                                Okay = True
                            End If
                        End If
                    Next
                End If

                ' List grouping keeps the invoice when the chosen member box on the card holds the
                ' ID of a ticked list.
                If GroupByList Then
                    ' Need member list details from customer record
                    For I = 1 To TotListSub

                        If CustomListType(I) = "C" Then
                            If AryTBItemSelected(I) Then
                                If MemberBoxNbr = 1 AndAlso CrdList1(CustSub) = CustomListID(I) Then Okay = True : Exit For
                                If MemberBoxNbr = 2 AndAlso CrdList2(CustSub) = CustomListID(I) Then Okay = True : Exit For
                                If MemberBoxNbr = 3 AndAlso CrdList3(CustSub) = CustomListID(I) Then Okay = True : Exit For

                            End If
                        End If
                    Next
                End If


            End If
            If Okay Then
                InvoiceLineDetails = New MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoiceLine
                ' Each line's item UID is checked against the ticked item UIDs; lines with no
                ' item, such as text lines, are skipped.
                For Each InvoiceLineDetails In Xinvoice.Lines
                    If InvoiceLineDetails.Item Is Nothing Then Continue For
                    sItemUID = InvoiceLineDetails.Item.UID.ToString
                    For iNbr = 1 To TotItemSub
                        If SubscrCodeUID(iNbr) = sItemUID Then
                            Sale = InvoiceLineDetails.Total
                            ' A line without a tax code is treated as having an empty code.
                            Try
                                sCrtTaxCode = InvoiceLineDetails.TaxCode.Code
                            Catch ex As Exception
                                sCrtTaxCode = ""
                            End Try

                            ' GetTaxRate supplies XTaxRate as a percentage for the line's code.
                            Call GetTaxRate(sCrtTaxCode, XTaxRate, sCrtTaxCode)

                            TotV = InvoiceLineDetails.UnitPrice          'Unit price of item sold

                            TrnTotal = InvoiceLineDetails.Total

                            ' Line totals are brought to ex-tax: with tax-inclusive pricing, 110
                            ' at 10% gives 110 / 110 * 100 = 100; otherwise the total is already
                            ' ex-tax and the inclusive amount is 110.
                            If Xinvoice.IsTaxInclusive Then
                                TrnInclAmt = TrnTotal
                                TrnExclAmt = TrnTotal / (100 + XTaxRate) * 100
                                TotV = TotV / (100 + XTaxRate) * 100
                            Else
                                TrnInclAmt = TrnTotal * (100 + XTaxRate) / 100
                                TrnExclAmt = TrnTotal
                            End If

                            ' Only the ex-tax amount is added to the card and to the overall
                            ' total.
                            CrdInvoices(CustSub) = CrdInvoices(CustSub) + TrnExclAmt
                            TotValue = TotValue + TrnExclAmt
                        End If
                    Next iNbr


                Next

            End If

            ' for record in range
            RecCount = RecCount + 1
        Next

        ' The progress form opened at the start is closed on normal completion.
        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If

    End Sub
End Module
