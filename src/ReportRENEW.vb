' Builds a member renewals worksheet in Excel through interop, in one of three layouts. The field
' listing (FIELD) shows members by a renewal month held in a custom card field. The detailed list
' (LISTS, option D) shows each member's renewal items with last invoice, amount, expiry and start.
' The balances table (LISTS, option B) spreads the latest renewal invoices forward over 24 months
' as invoiced and paid amounts. MemberRenewals drives everything: it loads cached items and cards,
' shows the filter and date dialogs, filters and sorts cards through a fixed-width key array, then
' writes rows. GetListofInvoices reads every sale item invoice once into the shared DataTransfer
' invoice arrays, keeping only lines whose item has a renewal frequency of 1 to 12, and
' GetLastItem and GetRenewItemDetails then answer per card and item from those arrays and the item
' tables. Most state is shared through module-level and program-wide variables, so the order of
' steps inside MemberRenewals matters.
Imports System.IO
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.ControlChars

Module ReportRENEW
    ''' <summary>
    ''' Seven parallel slots, 1 to 30 with index 0 unused, hold one member's renewal items for the
    ''' detailed report; they are cleared and refilled for each member before its rows are written,
    ''' and writing stops at the first slot with an empty description.
    ''' </summary>
    Dim CustItemFreq() As String
    Dim CustItemDescr() As String
    Dim CustItemStart() As String
    Dim CustItemAmount() As String
    Dim CustItemPaid() As String
    Dim CustItemDate() As String
    Dim CustItemExpiry() As String
    ''' <summary>
    ''' Per-month totals for the balances report, indexed by how many months a calendar month lies
    ''' after the to-date month; the spread fills slots 1 to 23 and the table reads 1 to 24.
    ''' </summary>
    Dim BalancesInv() As Decimal
    Dim BalancesPaid() As Decimal
    ''' <summary>
    ''' Latest renewal invoice date and ex-tax amount per card position, sized to the card count and
    ''' written while the balances are spread.
    ''' </summary>
    Dim MBLastInvoiceDate() As String
    Dim MBLastInvoiceAmount() As Decimal
    Dim DataGap As Short
    Dim LineRecsRead As Short
    Dim SalesRecsRead As Short
    Dim sCrtExpiry As String
    Dim sCustMemberType As String
    Dim IDTab As Short
    Dim FreqTab As Short
    Dim ExpiryTab As Short
    Dim LastInvTab As Short
    Dim AmountTab As Short
    Dim Item1Tab As Short
    Dim StartTab As Short
    Dim NextTab As Short
    ''' <summary>
    ''' Excel column letters for the report columns; MemberRenewals assigns them per renewal method
    ''' before any row is written, and DoNewPage writes the column titles at the same letters.
    ''' </summary>
    Dim IDCol As String
    Dim FreqCol As String
    Dim LastInvCol As String
    Dim ExpiryCol As String
    Dim AmountCol As String
    Dim MemberTypeCol As String
    Dim MonthCol As String
    Dim Item1Col As String
    Dim StartCol As String

    ' -----
    Public Sub MemberRenewals(ByRef RptNo As String)
        ' Any runtime error jumps to L0, which shows the message and resumes at the statement
        ' after the failing one, so the report carries on rather than stopping.
        On Error GoTo L0
        Dim sCrtCardRecUID As String = ""
        Dim GroupNbr As Short           'sort group list number
        Dim TotAccrued As Decimal
        Dim TotBanked As Decimal
        Dim iFreq As Short              'months covered by the invoice
        Dim ItemCount As Short          'renewal items found for the member
        Dim P As Decimal
        Dim Q As Decimal
        Dim MM1 As Short
        Dim sLastYM As String = ""
        Dim sToYM As String = ""
        Dim sEndYM As String = ""
        Dim sCrtStartDate As String = ""
        Dim sTxt6 As String = ""
        Dim sHdg6 As String = ""
        ' Frequency names are indexed by the months an invoice covers: 1 is "Monthly", 2 to 11
        ' read as "n Monthly" and 12 is "Annual"; the detailed report looks them up by the item's
        ' frequency.
        ReDim DataTransfer.AryFrequency(12)
        ReDim CustItemFreq(30)
        ReDim CustItemDescr(30)
        ReDim CustItemStart(30)
        ReDim CustItemAmount(30)
        ReDim CustItemPaid(30)
        ReDim CustItemDate(30)
        ReDim CustItemExpiry(30)
        InitialisePublicVariables()
        AnyYearOkay = True

        DataGap = 20
        Dim MinDescrFldLen As Short = 10
        Dim MinAmountFldLen As Short = 30
        Dim MaxFirstNameFldLen As Short 'first name field length
        Dim MaxIDFldLen As Short 'ID field length
        Dim MaxLastNameFldLen As Short 'second name field length
        Dim MaxAmountFldLen As Short 'amount field length
        MaxIDFldLen = 0
        MaxFirstNameFldLen = 0
        MaxAmountFldLen = 35
        LineRecsRead = 0
        MaxLastNameFldLen = 0
        sHdg6 = ""

        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        PageNbr = 0
        SalesRecsRead = 0
        ShowPrtDialog = True
        Dim FreqAmt As Short = 0  'set amount to null
        Dim MemberCount As Short = 0  'members printed

        DataTransfer.AryFrequency(1) = "Monthly"
        For I = 2 To 11
            DataTransfer.AryFrequency(I) = (I) & " Monthly"
        Next
        DataTransfer.AryFrequency(12) = "Annual"

        ' Custom lists, items and customer cards are loaded once and cached behind their flags, so
        ' a later run reuses them; items are read with only active ones wanted.
        If CustomListsRead = False Then SetupCustomLists()

        ActiveItemsOnly = True
        If ItemshaveBeenRead = False Then ReadItems(MaxItemSub, TotItemSub, ActiveItemsOnly)

        ' With no items there is nothing to match invoices or renewal rows against, so the report
        ' ends here.
        If TotItemSub = 0 Then
            sTxt = "No Items found in data file "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            MainWrapup()
            Exit Sub
        End If

        If CustomersHaveBeenRead = False Then
            ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
            If EscapeKeyPressed = True Then Exit Sub
        End If
        If CustomersExtraRead = False Then ReadMoreCustomerDetails(MaxCardSub, TotCardSub)

        ' One slot per month in the two years after the to-date month, index 0 unused; the invoice
        ' and card arrays are indexed by card position.
        ReDim BalancesInv(24)
        ReDim BalancesPaid(24)
        ReDim MBLastInvoiceDate(TotCardSub)
        ReDim MBLastInvoiceAmount(TotCardSub)

        ' The longest ID, last name and first name over all cards are measured; the name maxima,
        ' capped at 35 and 30, truncate names in the detailed rows.
        For I = 1 To TotCardSub
            'work out the maximum field widths for name
            N = Len(DataTransfer.CrdIdent(I))
            If N > MaxIDFldLen Then MaxIDFldLen = N
            N = Len(DataTransfer.CrdLastName(I))
            If N > MaxLastNameFldLen Then MaxLastNameFldLen = N
            N = Len(DataTransfer.CrdFirstName(I))
            If N > MaxFirstNameFldLen Then MaxFirstNameFldLen = N
        Next I
        If MaxLastNameFldLen > 35 Then MaxLastNameFldLen = 35
        If MaxFirstNameFldLen > 30 Then MaxFirstNameFldLen = 30


        ' The filter dialog is modal; once it closes, ExitOkay decides whether to go on, and the
        ' choices used from here on (RenewalMethod, ReportOption, list and sort flags) are read
        ' from shared variables.
        FilterRENEW.ShowDialog()
        FilterRENEW.Dispose()
        If ExitOkay = False Then
            MainWrapup()
            Exit Sub
        End If

        If RenewalMethod = "FIELD" Then
        End If

        If RenewalMethod = "LISTS" Then
            ReportOption = ReportOption
        End If

        'check the renewal month field name
        RenewalFieldName = ""
        ' Fields 1 to 3 take their names from the defined custom card fields, so an undefined
        ' field gives an empty name; 4 stands for the card's since date and always has a name.
        If RenewalFieldNbr = 1 Then RenewalFieldName = DefinedCustFld1Name
        If RenewalFieldNbr = 2 Then RenewalFieldName = DefinedCustFld2Name
        If RenewalFieldNbr = 3 Then RenewalFieldName = DefinedCustFld3Name
        If RenewalFieldNbr = 4 Then RenewalFieldName = "Customer Since"

        ' An empty name has two causes: field number 0 means no date field was chosen, any other
        ' number means a custom field with no defined name; either way the report stops with a
        ' prompt.
        If RenewalFieldName = "" Then
            If RenewalFieldNbr = 0 Then      '13/6/18
                sTxt = "Please indicate the related Date Field for Customers" & vbCrLf & vbCrLf
                sTxt = sTxt & "Use Invoices / Renewal Item Lists" & vbCrLf
                N = MsgBox(sTxt)
                Exit Sub
            Else
                N = MsgBox("Please enter a Field name in 'Linked Items'")
                Exit Sub
            End If
        End If

        ' Only the lists method needs the renewal rows, each holding a card, item, start date and
        ' frequency, read from the renewals text file; TotRNSub is their count.
        If RenewalMethod = "LISTS" Then
            sUpdateArray = "M"
            ReadRenewalsTextFile(TotRNSub, MaxRNSub)
        End If

        ' Selection and grouping are set up for the field listing and the detailed report. A
        ' chosen list number restricts cards to one list entry, where ID 0 means all entries, and
        ' names it for the footer; without one, the SortGroup flags pick the list whose name heads
        ' the groups.
        If (RenewalMethod = "FIELD") Or (ReportOption = "D") Then
            SelectedListNbr = ReqdCategoryNo
            SelectedListID = ReqdCategoryID

            GroupNbr = 0
            SelectedListName = ""
            SelectedListText = ""
            SelectedSortCatgy = ""
            If SelectedListNbr > 0 Then  'set column, list field and top 15 items
                For I = 1 To TotListSub
                    ' The name comes from entries of the card type with that list number; the loop
                    ' leaves early only once the wanted entry ID is found, so with ID 0 it runs
                    ' through every entry.
                    If SelectedListNbr = CustomListNbr(I) And CardType = CustomListType(I) Then SelectedListName = CustomListName(I)
                    If SelectedListID > 0 Then 'not alll entries
                        If SelectedListID = CustomListID(I) Then
                            SelectedListText = CustomListText(I)
                            Exit For
                        End If
                    End If
                Next I
                If SelectedListID = 0 Then SelectedListText = " All entries"
            Else
                ' The flags are checked in order, so when more than one is set the later group
                ' number wins.
                If SortGroup1 Then GroupNbr = 1
                If SortGroup2 Then GroupNbr = 2
                If SortGroup3 Then GroupNbr = 3
                For ListSub = 1 To TotListSub
                    If GroupNbr = 1 And CustomListNbr(ListSub) = 1 Then SelectedSortCatgy = CustomListName(ListSub) : Exit For
                    If GroupNbr = 2 And CustomListNbr(ListSub) = 2 Then SelectedSortCatgy = CustomListName(ListSub) : Exit For
                    If GroupNbr = 3 And CustomListNbr(ListSub) = 3 Then SelectedSortCatgy = CustomListName(ListSub) : Exit For
                Next ListSub
            End If
        End If

        If BodyFont = 0 Then BodyFont = 9

        ' Lines per page come from the settings when given, else from the body font: each point
        ' above 9 costs three lines, e.g. font 11 gives 60 portrait and 42 landscape.
        If PTLines > 0 Then
            PtrtLines = PTLines
            LscpLines = LSLines
        Else
            If BodyFont = 9 Then PtrtLines = 66 : LscpLines = 48
            If BodyFont = 10 Then PtrtLines = 63 : LscpLines = 45
            If BodyFont = 11 Then PtrtLines = 60 : LscpLines = 42
            If BodyFont = 12 Then PtrtLines = 57 : LscpLines = 39
        End If
        ' The detailed report is printed landscape and every other layout portrait.
        If ReportOption = "D" Then
            RptLines = LscpLines
            PrnOrient = 2
        Else
            RptLines = PtrtLines
            PrnOrient = 1
        End If

        If RenewalMethod = "LISTS" Then
            If ReportOption = "D" Then
                ' DateString is month-day-year, so for a day-month-year system the day (characters
                ' 4-5) goes first and the month (1-2) second; the year is characters 7-10.
                If WinDateFormat = "DMY" Then
                    ReportDATE = "As at " & Mid(DateString, 4, 2) & "/" & Mid(DateString, 1, 2) & "/" & Mid(DateString, 7, 4)
                Else
                    ReportDATE = "As at " & Mid(DateString, 1, 2) & "/" & Mid(DateString, 4, 2) & "/" & Mid(DateString, 7, 4)
                End If
            End If
            ' The balances report needs a to-date; DatefromKeys picks which of the two date
            ' dialogs to show, and OnlyToNeeded is raised only while it is open.
            If ReportOption = "B" Then
                OnlyToNeeded = True
                If Not DatefromKeys Then
                    DateRangeMth.ShowDialog()
                    If ExitOkay = False Then
                        MainWrapup()
                        Exit Sub
                    End If
                    sFromDate = FromDateX
                    sToDate = ToDateX
                    sStartFY = StartFinancialYear
                    sEndFY = EndFinancialYear
                    If ExitOkay = False Then Exit Sub
                Else
                    DateRange.ShowDialog()
                    If ExitOkay = False Then
                        MainWrapup()
                        Exit Sub
                    End If
                    sFromDate = FromDateX
                    sToDate = ToDateX
                    sStartFY = StartFinancialYear
                    sEndFY = EndFinancialYear
                End If
                OnlyToNeeded = False

                ' These calls derive the ODBC, year-month-day and flipped forms of the chosen
                ' range; sToYMD, read below as year then month, and ReportDATE are among the
                ' values passed in to be filled.
                SetDatesForODBC(sFromDate, sToDate, sODBCStartDate, sODBCFromDate, sODBCToDate, sFromYMD, sToYMD, sStartFY, sEndFY, sStartYMD, sEndYMD, ReportDATE)
                GetFlippedDates(sFromDate, sToDate, sFlippedFromDate, sFlippedToDate, sFlippedStartFinYear, sFlippedEndFinYear)
            End If
        End If

        ' The invoice list is read once per session; if reading fails the flag stays false and the
        ' report ends.
        If (RenewalMethod = "LISTS") And (InvoiceListHasBeenRead = False) Then
            GetListofInvoices()
            If InvoiceListHasBeenRead = False Then
                MainWrapup()
                Exit Sub
            End If
        End If

        ' Balances build: each renewal row's item is taken against each card in turn, and that
        ' card's latest invoice for the item, if any, is spread over the months it covers.
        If (RenewalMethod = "LISTS") And (ReportOption = "B") Then
            TotV = 0
            Dim sXInvDate As String
            sXInvDate = sToDate

            For CardSub = 1 To TotCardSub       'for each card
                sCrtCardRecUID = DataTransfer.CrdCardStrUID(CardSub)
                For RNSub = 1 To TotRNSub
                    'get member and find lastudt
                    sItemUID = AryRNItemUID(RNSub)
                    sStartDate = AryRNDateID(RNSub)
                    'get the frequency and other item treatment
                    GetRenewItemDetails(sItemUID, sStartDate, sExpiryDate, InvoiceFrequency, ItemInclAmt, ItemSub)
                    GetLastItem(sCrtCardRecUID, sItemUID, sLastDate, InvExclTotalV, InvInclTotalV, InvBalanceV, sPaidDate)
                    If sLastDate <> "" Then
                        'spread the last invoice over the months it covers
                        MBLastInvoiceDate(CardSub) = sLastDate
                        MBLastInvoiceAmount(CardSub) = InvExclTotalV
                        sLastYM = Mid(sLastDate, 7, 4) & Mid(sLastDate, 4, 2)     ''20180603
                        ' sToYM is the to-date's year and month, and sEndYM the same month two
                        ' years later; only months strictly after the first and before the second
                        ' are accrued, e.g. to month 06 of year Y gives an end of 06 of Y+2.
                        sToYM = Left(sToYMD, 6)      '20180630
                        MM = Val(Mid(sToYMD, 5, 2))
                        YY = Val(Left(sToYMD, 4))
                        YY = YY + 2
                        sX = CStr(MM)
                        If Len(sX) = 1 Then sX = "0" & sX
                        sEndYM = CStr(YY) & sX
                        ' TotV adds up the ex-tax amounts of every invoice found, whichever months
                        ' they reach.
                        TotV += InvExclTotalV

                        ' The item's list frequency is used when it is 1 to 12; otherwise the
                        ' renewal row's own frequency applies, and 0 there means the invoice is
                        ' not spread.
                        If (InvoiceFrequency > 0) And (InvoiceFrequency < 13) Then
                            iFreq = InvoiceFrequency
                        Else
                            iFreq = AryRNFreqID(RNSub)
                        End If

                        If iFreq > 0 Then
                            P = InvExclTotalV / iFreq                    'invoice amount for each month
                            'use inv amt and balance to calc the paid amount
                            Q = (InvInclTotalV - InvBalanceV) / iFreq
                            ' The walk starts one month before the invoice month, so its first
                            ' step lands on the invoice month itself; K caps it at 12 steps, and
                            ' steps that fall on the invoice's calendar month are not accrued.
                            ' Example: invoice in month 03 of year Y, frequency 3, to month 03 of
                            ' Y: the steps give 03 (skipped), 04 and 05, landing in slots 1 and 2
                            ' with one third of the amount each.
                            MM = Val(Mid(sLastDate, 4, 2))
                            YY = Val(Mid(sLastDate, 7, 4))
                            MM1 = MM
                            MM = MM - 1
                            If MM = 0 Then MM = 12 : YY = YY - 1
                            K = 0
                            N = 0
                            For I = 1 To iFreq
                                K += 1          '17/3/19
                                If K = 13 Then Exit For
                                MM = MM + 1
                                If MM = 13 Then MM = 1 : YY = YY + 1
                                sX1 = CStr(YY)
                                sX2 = CStr(MM)
                                If Len(sX2) = 1 Then sX2 = "0" & sX2
                                sX = sX1 & sX2

                                If MM <> MM1 Then
                                    If (sX > sToYM) And (sX < sEndYM) Then
                                        ' N is the number of months from the to month to this
                                        ' month, so each share adds into the slot for its own
                                        ' calendar month.
                                        N = (YY - Val(Left(sToYMD, 4))) * 12 + MM - Val(Mid(sToYMD, 5, 2))
                                        BalancesInv(N) += P
                                        BalancesPaid(N) += Q
                                    End If
                                End If
                            Next I
                        End If

                    End If
                Next RNSub
            Next CardSub

        End If  'end of filter

        '1. if renewal by member field 
        If RenewalMethod = "FIELD" Then
            ' Field listing columns: ID, last name, first name, member type and renewal month.
            IDCol = "A"
            LastNameCol = "B"
            FirstNameCol = "C"

            MemberTypeCol = "D"
            MonthCol = "E"

        End If


        If RenewalMethod = "LISTS" Then
            ' Detailed columns run A to I; the balances table reuses the last and first name
            ' letters B and C for year and accrued balance.
            IDCol = "A"
            LastNameCol = "B"
            FirstNameCol = "C"

            LastInvCol = "D"    ' LastInvTab
            AmountCol = "E"     'AmountTab
            ExpiryCol = "F"
            Item1Col = "G"  'Item1Tab
            FreqCol = "H"   'FreqTab
            StartCol = "I"

        End If


        '' PREPARE the SORT ARRAY
        If (RenewalMethod = "FIELD") Or (ReportOption = "D") Then
            ' Each sort key is 66 characters: 1-30 the primary key, 31-60 the secondary key and
            ' 61-66 the card position, which is read back after sorting to find the card.
            SortSub = 0
            SortLen = 66
            ReDim SortArray(TotCardSub)

            For CardSub = 1 To TotCardSub
                sXIdent = Left(DataTransfer.CrdIdent(CardSub), 30)
                sCrtCustName = Left(DataTransfer.CrdName(CardSub), 30)
                sCardUID = DataTransfer.CrdCardStrUID(CardSub)
                Okay = True
                ' A card is dropped when a specific entry of the selected list is wanted and the
                ' card's value in that list differs.
                If SelectedListNbr = 1 And SelectedListID > 0 And DataTransfer.CrdList1(CardSub) <> SelectedListID Then Okay = False
                If SelectedListNbr = 2 And SelectedListID > 0 And DataTransfer.CrdList2(CardSub) <> SelectedListID Then Okay = False
                If SelectedListNbr = 3 And SelectedListID > 0 And DataTransfer.CrdList3(CardSub) <> SelectedListID Then Okay = False

                ' For member-type sorting the card's value in the member box list is turned into
                ' its text among entries of the card type; no match gives "Not allocated".
                If SortByMemberType Then
                    If MemberBoxNbr = 1 Then XListID = DataTransfer.CrdList1(CardSub)
                    If MemberBoxNbr = 2 Then XListID = DataTransfer.CrdList2(CardSub)
                    If MemberBoxNbr = 3 Then XListID = DataTransfer.CrdList3(CardSub)
                    sCustMemberType = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListID(I) = XListID Then
                            sCustMemberType = CustomListText(I)
                            Exit For
                        End If
                    Next I
                    If sCustMemberType = "" Then sCustMemberType = "Not allocated"
                End If

                ' The renewal month is read from the chosen custom field; field 4 has no branch
                ' here, so with it cards get no month.
                sCrtMonth = ""
                If RenewalFieldNbr = 1 Then sCrtMonth = DataTransfer.CrdField1(CardSub)
                If RenewalFieldNbr = 2 Then sCrtMonth = DataTransfer.CrdField2(CardSub)
                If RenewalFieldNbr = 3 Then sCrtMonth = DataTransfer.CrdField3(CardSub)

                If sCrtMonth <> "" Then
                    ' Values without letters are handed to ConvertDateToMonth as dates; other text
                    ' is searched for three-letter month names, later matches overriding earlier
                    ' ones, and text with none gives 0.
                    If CheckNoAlpha(sCrtMonth) Then     'if a date (12/2017 or 01/012015 or 2017-09-01
                        ConvertDateToMonth()
                    Else
                        CrtMonthNbr = 0   'number version
                        If UCase(sCrtMonth).Contains("JAN") Then CrtMonthNbr = 1     'calendar
                        If UCase(sCrtMonth).Contains("FEB") Then CrtMonthNbr = 2     'calendar
                        If UCase(sCrtMonth).Contains("MAR") Then CrtMonthNbr = 3     'calendar
                        If UCase(sCrtMonth).Contains("APR") Then CrtMonthNbr = 4     'calendar
                        If UCase(sCrtMonth).Contains("MAY") Then CrtMonthNbr = 5     'calendar
                        If UCase(sCrtMonth).Contains("JUN") Then CrtMonthNbr = 6     'calendar
                        If UCase(sCrtMonth).Contains("JUL") Then CrtMonthNbr = 7     'calendar
                        If UCase(sCrtMonth).Contains("AUG") Then CrtMonthNbr = 8     'calendar
                        If UCase(sCrtMonth).Contains("SEP") Then CrtMonthNbr = 9     'calendar
                        If UCase(sCrtMonth).Contains("OCT") Then CrtMonthNbr = 10     'calendar
                        If UCase(sCrtMonth).Contains("NOV") Then CrtMonthNbr = 11     'calendar
                        If UCase(sCrtMonth).Contains("DEC") Then CrtMonthNbr = 12     'calendar

                    End If
                Else
                    CrtMonthNbr = 0
                    sX2 = "00"
                End If

                ' RenewalMonthNbr 0 keeps every month; otherwise only cards whose month number
                ' matches stay.
                If RenewalMonthNbr > 0 And CrtMonthNbr <> RenewalMonthNbr Then Okay = False

                ' Zero-padding makes months sort as text in number order, e.g. 9 becomes "09" and
                ' sorts before "10".
                sX2 = CStr(CrtMonthNbr)
                If Len(sX2) = 1 Then sX2 = "0" & sX2

                ' For the lists method the card's start date must pass CheckDate and the card
                ' needs at least one renewal row with an item; with InComplete set this flips to
                ' keep only cards that fail either check.
                If RenewalMethod = "LISTS" Then 'date only - incomplete
                    sCrtStartDate = ""
                    If RenewalFieldNbr = 1 Then sCrtStartDate = DataTransfer.CrdField1(CardSub)
                    If RenewalFieldNbr = 2 Then sCrtStartDate = DataTransfer.CrdField2(CardSub)
                    If RenewalFieldNbr = 3 Then sCrtStartDate = DataTransfer.CrdField3(CardSub)
                    If RenewalFieldNbr = 4 Then sCrtStartDate = DataTransfer.CrdSinceDate(CardSub)

                    AnyYearOkay = True

                    If CheckDate(sCrtStartDate) = False Then
                        BadDate = True
                    Else
                        BadDate = False
                    End If

                    ItemCount = 0
                    For RNSub = 1 To TotRNSub
                        If AryRNCardUID(RNSub) = sCardUID And AryRNItemUID(RNSub) <> "" Then ItemCount += 1
                    Next RNSub

                    If InComplete Then
                        If BadDate = False And ItemCount > 0 Then Okay = False 'need bad date or no items
                    Else
                        If BadDate Or ItemCount = 0 Then Okay = False 'need good date and items
                    End If

                End If

                ' With no group the chosen sort fills the key: ID or name alone, or member type or
                ' month followed by name. With a group the group text goes first and the chosen
                ' sort second. Writing an empty string with Mid changes nothing, so the spaces
                ' from Space(SortLen) stay.
                If Okay Then
                    sXSub = CStr(CardSub)
                    SortSub = SortSub + 1
                    SortArray(SortSub) = Space(SortLen)
                    If GroupNbr = 0 Then
                        If SortbyCustID Then
                            Mid(SortArray(SortSub), 1, 30) = sXIdent
                            Mid(SortArray(SortSub), 31, 30) = ""
                        Else
                            If SortbyCust Then
                                Mid(SortArray(SortSub), 1, 30) = sCrtCustName
                                Mid(SortArray(SortSub), 31, 30) = ""

                            Else
                                If SortByMemberType Then
                                    Mid(SortArray(SortSub), 1, 30) = sCustMemberType
                                    Mid(SortArray(SortSub), 31, 30) = sCrtCustName
                                Else
                                    If SortByMonth Then
                                        Mid(SortArray(SortSub), 1, 30) = sX2
                                        Mid(SortArray(SortSub), 31, 30) = sCrtCustName
                                    End If

                                End If
                            End If
                        End If
                        ' The card position is written left-aligned at 61, e.g. "7" followed by
                        ' spaces, and Val reads it back as 7.
                        Mid(SortArray(SortSub), 61, 6) = sXSub
                    Else
                        If GroupNbr = 1 Then XListID = DataTransfer.CrdList1(CardSub)
                        If GroupNbr = 2 Then XListID = DataTransfer.CrdList2(CardSub)
                        If GroupNbr = 3 Then XListID = DataTransfer.CrdList3(CardSub)

                        sTxt6 = ""
                        For I = 1 To TotListSub
                            ' The group text comes from the first list entry with that ID,
                            ' whichever list number it belongs to.
                            If CustomListID(I) = XListID Then sTxt6 = CustomListText(I) : Exit For
                        Next I
                        Mid(SortArray(SortSub), 1, 30) = Left(sTxt6, 30)
                        If SortbyCustID Then
                            Mid(SortArray(SortSub), 31, 30) = sXIdent
                        Else
                            If SortbyCust Then
                                Mid(SortArray(SortSub), 31, 30) = sCrtCustName
                            Else
                                If SortByMemberType Then
                                    Mid(SortArray(SortSub), 31, 30) = sCustMemberType
                                Else
                                    If SortByMonth Then
                                        Mid(SortArray(SortSub), 31, 30) = sX2
                                    End If

                                End If
                            End If

                        End If
                        Mid(SortArray(SortSub), 61, 6) = sXSub

                    End If
                End If
            Next CardSub
        End If
        TotSortSub = SortSub
        ' An empty selection ends the field listing and the detailed report; the balances table
        ' does not use the sort array and skips this check.
        If TotSortSub = 0 And ((RenewalMethod = "FIELD") Or (ReportOption = "D")) Then
            If InComplete Then
                iMsgR = MsgBox("No Incomplete Members found", MsgBoxStyle.OkOnly, "No data for report")
            Else
                iMsgR = MsgBox("No Members found", MsgBoxStyle.OkOnly, "No data for report")
            End If
            MainWrapup()
            Exit Sub
        End If

        If TotSortSub > 0 Then QSort(SortArray, 1, TotSortSub, sSortOrder)    'sort array in cardfile order (the accrued balances build none)

        ' Output goes to worksheet cells; the file is opened here, XLRow starts at 1, and no print
        ' dialog is shown afterwards.
        If PrintToFile Then
            OutputFileType = "EXCEL"
            GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay = False Then Exit Sub
            ExcelFile = True
            ExcelOutputFile = True
            OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
            XLRow = 1
            ExcelFile = True
            ShowPrtDialog = False
        End If

        '1. DETAILED - member renewal items
        If (RenewalMethod = "LISTS") And (ReportOption = "D") Then
            ' Detailed report: one block per sorted card, made of the member row and one row per
            ' renewal item, starting on the member row.
            For SortSub = 1 To TotSortSub
                If PrintToFile And (SortSub = 1) Then      'If first pass, set the progress bar
                    Progress.PBar.Minimum = 0
                    Progress.PBar.Maximum = TotSortSub
                    CType(Progress, Form).Text = "Writing to Excel ..."
                    Progress.Show()
                    ProgressShowing = True
                End If

                ' DoNewPage runs whenever a heading is due, which includes the first pass since
                ' NeedHdg starts True.
                If NeedHdg Or NewPageFlag Then
                    DoNewPage()
                End If

                If PrtCancelled Then Exit For

                ' In demo mode output stops once more than 20 members have been counted since the
                ' last heading, with the cease message on its own row.
                If (sRunMode = "Demo") And (TotLines > 20) And Not Lorlaro Then
                    XLRow += 1
                    XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                    Exit For
                End If


                CrtSub = Val(Mid(SortArray(SortSub), SortLen - 5))      'MARK

                sCrtCardRecUID = DataTransfer.CrdCardStrUID(CrtSub)
                XListID = DataTransfer.CrdList1(CrtSub) : FindListText(XListID, 1, sX) : sCrtList1 = sX
                XListID = DataTransfer.CrdList2(CrtSub) : FindListText(XListID, 2, sX) : sCrtList2 = sX
                XListID = DataTransfer.CrdList3(CrtSub) : FindListText(XListID, 3, sX) : sCrtList3 = sX
                If RenewalFieldNbr = 1 Then sCrtStartDate = DataTransfer.CrdField1(CrtSub)
                If RenewalFieldNbr = 2 Then sCrtStartDate = DataTransfer.CrdField2(CrtSub)
                If RenewalFieldNbr = 3 Then sCrtStartDate = DataTransfer.CrdField3(CrtSub)
                If RenewalFieldNbr = 4 Then sCrtStartDate = DataTransfer.CrdSinceDate(CrtSub)
                If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1
                If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2
                If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3


                sCrtIdent = DataTransfer.CrdIdent(CrtSub)
                sCrtLastName = RTrim(UCase(Left(DataTransfer.CrdLastName(CrtSub), MaxLastNameFldLen)))
                sCrtFirstName = RTrim(Left(DataTransfer.CrdFirstName(CrtSub), MaxFirstNameFldLen))

                ' The slots are cleared for every member so a member with fewer items does not
                ' show the previous member's leftovers.
                For I = 1 To 30
                    CustItemDate(I) = ""
                    CustItemAmount(I) = ""
                    CustItemFreq(I) = ""
                    CustItemDescr(I) = ""
                    CustItemPaid(I) = ""
                    CustItemStart(I) = ""
                    CustItemExpiry(I) = ""
                Next I

                'Expiry date
                iSub = 0
                ' Each renewal row of this card fills the next slot with its item name, frequency
                ' name, expiry derived from the row's start date, start date and the latest
                ' invoice's date.
                For RNSub = 1 To TotRNSub
                    FrequencyRequired = 0
                    sX = sCrtLastName
                    If AryRNCardUID(RNSub) = sCrtCardRecUID Then
                        sItemUID = AryRNItemUID(RNSub)
                        sStartDate = AryRNDateID(RNSub)

                        'get the frequency and other item treatment
                        GetRenewItemDetails(sItemUID, sStartDate, sExpiryDate, InvoiceFrequency, ItemInclAmt, ItemSub)
                        GetLastItem(sCrtCardRecUID, sItemUID, sLastDate, InvExclTotalV, InvInclTotalV, InvBalanceV, sPaidDate)
                        'OK, we have the last invoice
                        TotalV = ItemInclAmt
                        ' The amount shown is the latest invoice's tax-inclusive total when one
                        ' exists, else the item's tax-inclusive sell price; a zero amount prints
                        ' as blank.
                        If sLastDate <> "" Then TotalV = InvInclTotalV

                        iSub = iSub + 1
                        CustItemDate(iSub) = sLastDate
                        sX = "" : If ItemSub > 0 Then sX = AryItemName(ItemSub)
                        CustItemDescr(iSub) = sX ' AryItemName
                        ' Frequencies 1 to 12 map to the names set at the start of the report.
                        CustItemFreq(iSub) = DataTransfer.AryFrequency(InvoiceFrequency)
                        FmtStr = CStr(TotalV)
                        PrepareFigs(FmtStr, True, False, 8, -1, Currsn, FmtBrktFound)
                        If TotalV <> 0 Then CustItemAmount(iSub) = FmtStr Else CustItemAmount(iSub) = ""
                        CustItemExpiry(iSub) = sExpiryDate
                        CustItemStart(iSub) = AryRNDateID(RNSub)
                    End If      'if is the member we want
                Next RNSub  'and loop back for more



                ' Members with no renewal rows print nothing and are not counted.
                If iSub > 0 Then            'if has renewal items
                    ' With a group, the card's group text is looked up again for the heading; a
                    ' card without one is headed "Not allocated".
                    If SelectedSortCatgy <> "" Then     'updated 15/11/2018 18/5/18
                        If GroupNbr = 1 Then XListID = DataTransfer.CrdList1(CrtSub)
                        If GroupNbr = 2 Then XListID = DataTransfer.CrdList2(CrtSub)
                        If GroupNbr = 3 Then XListID = DataTransfer.CrdList3(CrtSub)
                        sTxt6 = ""
                        For I = 1 To TotListSub
                            If CustomListID(I) = XListID Then sTxt6 = CustomListText(I) : Exit For
                        Next I
                        If sTxt6 = "" Then sTxt6 = "Not allocated"
                    End If

                    Okay = True
                    If Okay Then

                        If SortByMemberType Then
                            ' For member-type sorting a change of type only adds blank rows, one
                            ' more when a previous type exists; no heading text is written.
                            If sCrtStatus <> sHdg6 Then
                                If sHdg6 <> "" Then XLRow += 1
                                XLRow += 1
                            End If
                            sHdg6 = sCrtStatus
                        End If

                        ' For a group, a change of group text writes that text as a heading row,
                        ' with a blank row before it after the first group.
                        If SelectedSortCatgy <> "" Then     'updated 17/3/19
                            If sTxt6 <> sHdg6 Then
                                If sHdg6 <> "" Then XLRow += 1
                                XLWS.Cells(XLRow, "A").Value = sTxt6
                                XLRow += 1
                            End If
                            sHdg6 = sTxt6
                        End If

                        'section B on same page
                        XLWS.Cells(XLRow, IDCol).Value = sCrtIdent
                        XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                        XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName

                        ' Item rows stop at the first empty description; when the first slot is
                        ' already empty the member row is followed by a single row advance. The
                        ' apostrophe prefix keeps Excel from converting the dates.
                        N = 0
                        For I = 1 To 30
                            If CustItemDescr(I) <> "" Then
                                XLWS.Cells(XLRow, LastInvCol).Value = CustItemDate(I)
                                XLWS.Cells(XLRow, AmountCol).Value = CustItemAmount(I)
                                XLWS.Cells(XLRow, ExpiryCol).Value = "'" & CustItemExpiry(I)
                                XLWS.Cells(XLRow, Item1Col).Value = CustItemDescr(I)
                                XLWS.Cells(XLRow, FreqCol).Value = CustItemFreq(I)
                                XLWS.Cells(XLRow, StartCol).Value = "'" & CustItemStart(I)

                                XLRow += 1
                                N += 1
                            Else
                                If N = 0 Then XLRow += 1
                                Exit For
                            End If
                        Next I

                        ' TotLines counts members for the demo limit and MemberCount feeds the
                        ' closing summary line.
                        TotLines += 1   'if set
                        MemberCount = MemberCount + 1
                        SomethingPrinted = True

                    End If      'end of IF
                    Progress.PBar.Value = SortSub
                    Application.DoEvents()
                End If          'end of items to be printed
            Next SortSub
            If ProgressShowing = True Then                      ' If 'doevents'  has been issued
                Progress.Hide()                      ' Remove the Progress bar
                Progress.Close()                     ' Close the Progress form
                ProgressShowing = False
            End If
        End If
        'end of detail

        'update balances
        If (RenewalMethod = "LISTS") And (ReportOption = "B") Then

            If NeedHdg Or NewPageFlag Then
                DoNewPage()
            End If

            ' sToDate is day/month/year; the table starts with the month after it, so row n shows
            ' the month n months later and reads slot n, e.g. to month 06 of year Y puts month 07
            ' of Y in the first row.
            MM = Val(Mid(sToDate, 4, 2))
            YY = Val(Mid(sToDate, 7, 4))
            TotAccrued = 0
            TotBanked = 0

            K = 0
            N = 0
            For iMth = 1 To 24
                K += 1
                ' A blank row separates the first 12 months from the second 12; months of the
                ' second year print only when their accrued balance is positive, but all 24 months
                ' add to the totals.
                If K = 13 Then XLRow += 1
                MM = MM + 1
                If MM = 13 Then MM = 1 : YY = YY + 1       'set the term end date
                If iMth = 24 Then BalancesInv(24) = 0 : BalancesPaid(24) = 0
                N += 1
                FmtStr = CStr(BalancesInv(N)) : PrepareFigs(FmtStr, True, False, NbrWdth, -1, Currsn, FmtBrktFound) : sX1 = FmtStr
                FmtStr = CStr(BalancesPaid(N)) : PrepareFigs(FmtStr, True, False, NbrWdth, -1, Currsn, FmtBrktFound) : sX2 = FmtStr
                If iMth < 13 Or BalancesInv(N) > 0 Then

                    XLWS.Cells(XLRow, "A").Value = Mths(MM)
                    XLWS.Cells(XLRow, LastNameCol).Value = CStr(YY)     'bold
                    XLWS.Cells(XLRow, FirstNameCol).Value = sX1
                    XLWS.Cells(XLRow, "D").Value = sX2

                    XLRow += 1
                End If
                TotAccrued = TotAccrued + BalancesInv(N)
                TotBanked = TotBanked + BalancesPaid(N)
                SomethingPrinted = True
            Next iMth
        End If
        'end of balances


        '2. SUMMARY - renewals by member field
        If (RenewalMethod = "FIELD") Then         '29/4/18
            '' OUTPUT in FUND order
            For SortSub = 1 To TotSortSub
                '21/1/21 added next line
                If PrintToFile And (SortSub = 1) Then      'If first pass, set the progress bar
                    Progress.PBar.Minimum = 0
                    Progress.PBar.Maximum = TotSortSub
                    CType(Progress, Form).Text = "Writing to Excel ..."
                    Progress.Show()
                    ProgressShowing = True
                End If
                If NeedHdg Or NewPageFlag Then
                    DoNewPage()
                End If

                ' Here cancellation and the demo limit skip each remaining card with Continue For
                ' instead of leaving the loop.
                If PrtCancelled Then Continue For
                If (sRunMode = "Demo") And (TotLines > 20) And Not Lorlaro Then
                    XLRow += 1
                    XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                    Continue For
                End If

                CrtSub = Val(Mid(SortArray(SortSub), SortLen - 5))      'MARK
                sCrtIdent = DataTransfer.CrdIdent(CrtSub)

                XListID = DataTransfer.CrdList1(CrtSub) : FindListText(XListID, 1, sX) : sCrtList1 = sX
                XListID = DataTransfer.CrdList2(CrtSub) : FindListText(XListID, 2, sX) : sCrtList2 = sX
                XListID = DataTransfer.CrdList3(CrtSub) : FindListText(XListID, 3, sX) : sCrtList3 = sX

                If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1
                If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2
                If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3

                If RenewalFieldNbr = 1 Then sCrtMonth = DataTransfer.CrdField1(CrtSub)
                If RenewalFieldNbr = 2 Then sCrtMonth = DataTransfer.CrdField2(CrtSub)
                If RenewalFieldNbr = 3 Then sCrtMonth = DataTransfer.CrdField3(CrtSub)

                If (sCrtMonth <> "") And CheckNoAlpha(sCrtMonth) Then ConvertDateToMonth()

                'KEY lastnames have been capitalised
                sCrtLastName = RTrim(UCase(DataTransfer.CrdLastName(CrtSub)))
                sCrtFirstName = RTrim(DataTransfer.CrdFirstName(CrtSub))

                XLWS.Cells(XLRow, IDCol).Value = sCrtIdent          'sMemberID
                XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName       'sLastName
                XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName   'sFirstName
                XLWS.Cells(XLRow, MemberTypeCol).Value = sCrtStatus
                XLWS.Cells(XLRow, MonthCol).Value = sCrtMonth


                XLRow += 1
                SomethingPrinted = True
            Next SortSub            'all renewals for the month
        End If      'end of doing balances or renewals

        If Not PrtCancelled Then
            If SomethingPrinted Then
                ' The detailed footer gives the member count, the list selection when a specific
                ' entry was chosen, and the grouping or sort; without grouping, every sort and
                ' incomplete flag that is set adds its wording.
                If (RenewalMethod = "LISTS") And (ReportOption = "D") Then       '17/3/19
                    sTxt1 = "selected by "
                    sTxt2 = "sorted by "
                    XLRow += 2
                    sX = CStr(MemberCount) & " Members "
                    If (SelectedListNbr > 0) And (SelectedListID > 0) Then
                        sX = sX & sTxt1 & SelectedListName & " = " & SelectedListText & ", "
                    End If
                    If GroupNbr > 0 Then
                        sX = sX & sTxt2 & SelectedSortCatgy
                    Else
                        sX = sX & sTxt2
                        If SortbyCust Then sX = sX & "Member Name"
                        If SortbyCustID Then sX = sX & "Member ID"
                        If SortByMemberType Then sX = sX & "Member Type"      'status
                        If SortByFrequency Then sX = sX & "Renewal Frequency"
                        If InComplete Then sX = sX & ", Incomplete details"
                    End If
                    XLWS.Cells(XLRow, "A").Value = sX
                End If
                ' The balances footer carries the sums of all 24 months' accrued and paid shares,
                ' written under the table columns.
                If (RenewalMethod = "LISTS") And (ReportOption = "B") Then       '17/3/19

                    FmtStr = CStr(TotAccrued) : PrepareFigs(FmtStr, True, False, NbrWdth, -1, Currsn, FmtBrktFound) : sX1 = FmtStr
                    FmtStr = CStr(TotBanked) : PrepareFigs(FmtStr, True, False, NbrWdth, -1, Currsn, FmtBrktFound) : sX2 = FmtStr
                    XLWS.Cells(XLRow, "A").Value = "Total Accrued"      'bold
                    XLWS.Cells(XLRow, FirstNameCol).Value = sX1
                    XLWS.Cells(XLRow, "D").Value = sX2

                    XLRow += 1

                End If          '17/3/19
            Else
                ' SomethingPrinted is raised by the listing loops and the balances table, so this
                ' message appears when none of them wrote anything.
                sTxt = "No output to print for Report "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            End If
        End If

        MainWrapup()
        Exit Sub

' Resume Next continues at the statement after the failing one, so several errors in one run each
' show their own message.
L0:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, sHdg)
        Resume Next
    End Sub
    ''' <summary>
    ''' Reads every sale item invoice from the accounting API into a collection, page by page, then
    ''' adds one row per qualifying item line to the shared invoice arrays. Each row holds customer,
    ''' item, date, tax-inclusive total, tax, the line's share of the invoice balance and the paid
    ''' date. Only lines whose item is in the item table with a renewal frequency of 1 to 12 make
    ''' rows, and the arrays grow 200 slots at a time. On a read failure it shows the error and
    ''' returns with InvoiceListHasBeenRead still false.
    ''' </summary>
    Public Sub GetListofInvoices()
        ExclTotal = 0
        PaidTotal = 0
        sLastDate = ""
        sPaidDate = ""
        sExpiryDate = ""

        RecCount = 0

        ' Counters and arrays start empty so each call rebuilds the list from scratch.
        TotAryInvSub = 0
        MaxAryInvSub = 0
        ReDim AryInvItemUID(TotAryInvSub)
        ReDim AryInvCustUID(TotAryInvSub)
        ReDim AryInvDate(TotAryInvSub)
        ReDim AryInvTotAmount(TotAryInvSub)
        ReDim AryInvTaxAmount(TotAryInvSub)
        ReDim AryInvPaidDate(TotAryInvSub)


        Dim APIInvList As New MYOB.AccountRight.SDK.Services.Sale.ItemInvoiceService(APIConfig, Nothing,
                         APITokens)
        Dim MBInvList As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice)
        Dim MBInv As New MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoice
        Dim MBInv1 As New MYOB.AccountRight.SDK.Contracts.Version2.Sale.ItemInvoiceLine
        Dim MBInvRecs As New Collection

        Try
            sX = ""
            ' The first call passes an empty query to get the first page; each later call uses the
            ' previous page's next link query until there is none, so every page is collected
            ' before any line is examined.
            MBInvList = APIInvList.GetRange(APIDataFile, sX, APICredentials)
            For Each MBInv In MBInvList.Items
                MBInvRecs.Add(MBInv)
            Next
            While MBInvList.NextPageLink IsNot Nothing
                MBInvList = APIInvList.GetRange(APIDataFile, MBInvList.NextPageLink.Query, APICredentials)
                For Each MBInv In MBInvList.Items
                    MBInvRecs.Add(MBInv)
                Next
            End While

        Catch ex As Exception
            Okay = False
            iMsgR = MsgBox("Invoices could not be read - " & ex.Message, MsgBoxStyle.OkOnly, "Error Message")
            Exit Sub
        End Try

        For Each MBInv In MBInvRecs
            ' The progress bar is set up on the first invoice and advanced after each one.
            If RecCount = 0 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = MBInvRecs.Count
                Progress.Text = "Reading Item Sales ..."
                Progress.Show()
                ProgressShowing = True
            End If

            sCrtUID = MBInv.Customer.UID.ToString

            TotV = 0
            ' The first ten characters of the date's string form are kept; the rest of the module
            ' reads such dates as day/month/year.
            sXDate = Left(MBInv.Date, 10)
            sXInvNo = MBInv.Number

            XExchRate = 1       'MBInv.ExchangeRate
            If XExchRate = 0 Then XExchRate = 1

            sPaidDate = ""
            ' A paid date is taken only for invoices with no balance due; a failure reading the
            ' last payment date is ignored and leaves it empty.
            If MBInv.BalanceDueAmount = 0 Then
                Try
                    sPaidDate = Left(MBInv.LastPaymentDate, 10)
                Catch ex As Exception
                End Try
            End If

            ' Invoices with a zero or negative total are skipped, which also keeps the balance
            ' share below from dividing by zero.
            If MBInv.TotalAmount > 0 Then
                For Each MBInv1 In MBInv.Lines
                    Okay = False
                    InvoiceFrequency = 0

                    sItemUID = MBInv1.Item.UID.ToString

                    'SPEED UP
                    ItemSub = BinarySearch(AryItemStrUID, sItemUID, TotItemSub)
                    If ItemSub > 0 Then
                        sLastItem = AryItemName(ItemSub)
                        RenewalSetup.GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)       '18/3/19
                        'Rule out any items that are not in the renewals list  18/3/19
                        Okay = False : InvoiceFrequency = 0
                        If (RenewalFrequency > 0) And (RenewalFrequency < 13) Then
                            ' When a particular frequency is asked for, only items with that
                            ' frequency qualify; with none asked for, the line's tax code gives
                            ' the rate used to split the total, e.g. at 15 percent an inclusive
                            ' 115 gives 100 ex-tax and an exclusive 100 gives 115 inclusive.
                            If FrequencyRequired > 0 Then
                                If RenewalFrequency = FrequencyRequired Then
                                    InvoiceFrequency = RenewalFrequency
                                    Okay = True
                                End If
                            Else
                                Okay = True
                                InvoiceFrequency = RenewalFrequency
                                sCrtTaxCode = MBInv1.TaxCode.Code
                                GetTaxRate(sCrtTaxCode, XTaxRate, TrnTaxCode)
                                TrnTotal = MBInv1.Total
                                If MBInv.IsTaxInclusive Then
                                    TrnInclAmt = TrnTotal
                                    TrnExclAmt = (TrnInclAmt / (100 + XTaxRate)) * 100
                                Else
                                    TrnInclAmt = (TrnTotal * (100 + XTaxRate)) / 100
                                    TrnExclAmt = TrnTotal
                                End If
                                TotV += TrnExclAmt
                            End If      'need specific month
                            TotAryInvSub += 1
                            ' Capacity grows in blocks of 200 once the row count passes it.
                            If TotAryInvSub > MaxAryInvSub Then
                                MaxAryInvSub += 200
                                ReDim Preserve AryInvItemUID(MaxAryInvSub)
                                ReDim Preserve AryInvCustUID(MaxAryInvSub)
                                ReDim Preserve AryInvDate(MaxAryInvSub)
                                ReDim Preserve AryInvTotAmount(MaxAryInvSub)
                                ReDim Preserve AryInvTaxAmount(MaxAryInvSub)
                                ReDim Preserve AryInvBalDue(MaxAryInvSub)
                                ReDim Preserve AryInvPaidDate(MaxAryInvSub)
                            End If
                            DataTransfer.AryInvCustUID(TotAryInvSub) = MBInv.Customer.UID.ToString
                            DataTransfer.AryInvItemUID(TotAryInvSub) = MBInv1.Item.UID.ToString
                            DataTransfer.AryInvDate(TotAryInvSub) = sXDate
                            ' These are the line's total and tax, and the share of the invoice's
                            ' balance that the line's total is of the invoice's.
                            DataTransfer.AryInvTotAmount(TotAryInvSub) = TrnInclAmt
                            DataTransfer.AryInvTaxAmount(TotAryInvSub) = TrnInclAmt - TrnExclAmt
                            ' For example, an invoice total of 200 with 50 due and a line of 80
                            ' gives 80 × 50 / 200 = 20 due on the line.
                            DataTransfer.AryInvBalDue(TotAryInvSub) = MBInv.BalanceDueAmount * TrnInclAmt / MBInv.TotalAmount
                            DataTransfer.AryInvPaidDate(TotAryInvSub) = sPaidDate
                        End If      'need a renewal
                    End If
                Next
            End If
            RecCount += 1
            Progress.PBar.Value = RecCount
            Application.DoEvents()
        Next

        ' Set only after every invoice has been processed; MemberRenewals checks it to decide
        ' whether to go on.
        InvoiceListHasBeenRead = True
        If ProgressShowing = True Then                      ' If 'doevents'  has been issued
            Progress.Hide()                      ' Remove the Progress bar
            Progress.Close()                     ' Close the Progress form
            ProgressShowing = False
        End If

    End Sub
    ''' <summary>
    ''' Scans the invoice rows for the given card and item and returns the latest one's date, ex-tax
    ''' total (total less tax), tax-inclusive total, balance due and paid date. An empty item UID
    ''' matches no row, and with no match the date is empty and the amounts are 0. Stored dates are
    ''' day first, so both dates pass through FlipDateNZ before the text comparison; on equal dates
    ''' the earlier row stays. The shared PaidTotal is set to the inclusive total less any balance.
    ''' </summary>
    Public Sub GetLastItem(ByRef CrtCardRecUID As String, ByRef sItemUID As String, ByRef sLastDate As String, ByRef InvExclTotalV As Decimal, ByRef InvInclTotalV As Decimal, ByRef InvBalanceV As Decimal, ByRef sPaidDate As String)
        PaidTotal = 0
        sLastDate = ""
        InvBalanceV = 0 : InvExclTotalV = 0 : InvInclTotalV = 0
        Dim FirstV As Decimal

        For ArySub = 1 To TotAryInvSub
            If DataTransfer.AryInvCustUID(ArySub) = CrtCardRecUID Then
                Okay = False
                If (sItemUID <> "") And (DataTransfer.AryInvItemUID(ArySub) = sItemUID) Then Okay = True        'looking for a particular item

                If Okay Then
                    sThisDate = DataTransfer.AryInvDate(ArySub)
                    TotalV = DataTransfer.AryInvTotAmount(ArySub) - DataTransfer.AryInvTaxAmount(ArySub)

                    If sLastDate = "" Then
                        sLastDate = sThisDate
                        FirstV = TotalV
                        InvExclTotalV = DataTransfer.AryInvTotAmount(ArySub) - DataTransfer.AryInvTaxAmount(ArySub)
                        InvInclTotalV = DataTransfer.AryInvTotAmount(ArySub)
                        If DataTransfer.AryInvBalDue(ArySub) = 0 Then
                            PaidTotal = InvInclTotalV
                            InvBalanceV = 0
                        Else
                            PaidTotal = InvInclTotalV - DataTransfer.AryInvBalDue(ArySub)
                            InvBalanceV = DataTransfer.AryInvBalDue(ArySub)
                        End If
                        sPaidDate = DataTransfer.AryInvPaidDate(ArySub)
                    Else        'latest of 2
                        sTxt1 = sThisDate : FlipDateNZ(sTxt1)
                        sTxt2 = sLastDate : FlipDateNZ(sTxt2)
                        If sTxt1 > sTxt2 Then       ' (sThisDate > sLastDate) Then
                            sLastDate = sThisDate
                            FirstV = TotalV
                            InvExclTotalV = DataTransfer.AryInvTotAmount(ArySub) - DataTransfer.AryInvTaxAmount(ArySub)
                            InvInclTotalV = DataTransfer.AryInvTotAmount(ArySub)
                            If DataTransfer.AryInvBalDue(ArySub) = 0 Then
                                PaidTotal = InvInclTotalV
                                InvBalanceV = 0
                            Else
                                PaidTotal = InvInclTotalV - DataTransfer.AryInvBalDue(ArySub)
                                InvBalanceV = DataTransfer.AryInvBalDue(ArySub)
                            End If
                            sPaidDate = DataTransfer.AryInvPaidDate(ArySub)
                        End If
                    End If
                End If

            End If
        Next ArySub

    End Sub
    ''' <summary>
    ''' Looks up the item by UID, gets its renewal frequency from the renewal setup for the chosen
    ''' item list, and works out its tax-inclusive sell price from the item's price, inclusive flag
    ''' and tax code. It also derives the expiry from the start date; an empty start date or a zero
    ''' frequency gives an empty expiry. The frequency comes back through the parameter named
    ''' RenewalFrequency, which the callers pass as InvoiceFrequency.
    ''' </summary>
    Public Sub GetRenewItemDetails(ByRef sItemUID As String, ByRef sStartDate As String, ByRef sExpiryDate As String, ByRef RenewalFrequency As Short, ByRef ItemInclAmt As Decimal, ByRef ItemSub As Short)
        ItemSub = BinarySearch(AryItemStrUID, sItemUID, TotItemSub)


        RenewalSetup.GetItemRenewalText(RenewalItemListNbr, ItemSub, sX, RenewalFrequency)       '18/3/19

        sCrtTaxCode = DataTransfer.AryItemSellTaxCodeCode(ItemSub)
        GetTaxRate(sCrtTaxCode, XTaxRate, TrnTaxCode)
        TrnTotal = DataTransfer.AryItemSellPrice(ItemSub)
        ' Flag "Y" means the sell price already includes tax; at 15 percent an inclusive 115 gives
        ' 100 ex-tax, and an exclusive 100 gives 115.
        If DataTransfer.AryItemPriceInclusive(ItemSub) = "Y" Then
            TrnInclAmt = TrnTotal
            TrnExclAmt = (TrnInclAmt / (100 + XTaxRate)) * 100
        Else
            TrnInclAmt = (TrnTotal * (100 + XTaxRate)) / 100
            TrnExclAmt = TrnTotal
        End If
        ItemInclAmt = TrnInclAmt

        ' The start date is read as dd/mm/yyyy. The day is carried over and the month is
        ' advanced by the frequency, wrapping once into the next year, e.g. 15/11 of year Y plus 3
        ' months gives 15/02 of Y+1. A day past that month's end becomes its last day.
        If (RenewalFrequency > 0) And (sStartDate <> "") Then     'frequency is FROM the list but startdate data is separate
            YY = Val(Mid(sStartDate, 7, 4))            'get details from cardfile label
            MM = Val(Mid(sStartDate, 4, 2))
            DD = Val(Left(sStartDate, 2))
            MM = MM + RenewalFrequency
            If MM > 12 Then MM = MM - 12 : YY = YY + 1          'get expiry date
            DD = Math.Min(DD, Date.DaysInMonth(YY, MM))
            sX1 = CStr(DD) : If Len(sX1) = 1 Then sX1 = "0" & sX1
            sX2 = CStr(MM) : If Len(sX2) = 1 Then sX2 = "0" & sX2
            sX3 = CStr(YY)
            sExpiryDate = sX1 & "/" & sX2 & "/" & sX3
        Else
            sExpiryDate = ""
        End If
    End Sub
    ''' <summary>
    ''' Writes a page heading through ReportHeading after resetting TotLines. The title is "Member
    ''' Renewals" for the field listing and detailed report and "Accrued Balances" for option B,
    ''' whose date line is rebuilt from sToDate; when both conditions hold the second wins. Before
    ''' anything has been printed it also places the first row, resets page breaks, adds a vertical
    ''' break at row 52, column 14, and writes column widths and titles for the active layout; later
    ''' pages get the heading alone.
    ''' </summary>
    Private Sub DoNewPage()
        'set variables
        TotLines = 0

        If (RenewalMethod = "FIELD") Or (ReportOption = "D") Then
            HdgText = "Member Renewals"
            If ExcelFile Then MergeCols = "BD"
            sX = ReportDATE
        End If
        If (ReportOption = "B") Then
            HdgText = "Accrued Balances"
            If ExcelFile Then MergeCols = "BD"
            ReportDATE = "As at " & sToDate
        End If

        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        ' A cancelled heading ends the call here; the report loops check PrtCancelled and stop
        ' writing.
        If PrtCancelled Then Exit Sub
        If Not SomethingPrinted Then
            ' The first data row follows the heading rows counted in TotLines.
            XLRow = TotLines
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.VPageBreaks.Add(XLWS.Cells(52, 14))

            If (RenewalMethod = "FIELD") Then       'insert the headings on page 1
                XLWS.Columns("A" & ":" & "A").columnWidth = 10
                XLWS.Columns(LastNameCol & ":" & LastNameCol).ColumnWidth = 20
                XLWS.Columns(FirstNameCol & ":" & FirstNameCol).ColumnWidth = 15
                XLWS.Columns(MemberTypeCol & ":" & MemberTypeCol).ColumnWidth = 15

                ' The field listing's titles take two rows, "Renewal" above "Month", with a border
                ' under the second and a blank row after.
                XLWS.Cells(XLRow, MonthCol).Value = "Renewal"      '25/8/18
                XLRow += 1
                XLWS.Cells(XLRow, IDCol).Value = "Member ID"
                XLWS.Cells(XLRow, LastNameCol).Value = "LastName"
                XLWS.Cells(XLRow, FirstNameCol).Value = "FirstName"
                XLWS.Cells(XLRow, MemberTypeCol).Value = "Member Type"

                XLWS.Cells(XLRow, MonthCol).Value = "Month"      '25/8/18
                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, MonthCol)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                XLRow += 2

            End If

            If (RenewalMethod = "LISTS") Then
                If (ReportOption = "D") Then

                    XLWS.Columns("A" & ":" & "A").columnWidth = 10
                    XLWS.Columns(LastNameCol & ":" & FirstNameCol).ColumnWidth = 20
                    ' Columns D to J share a width of 10, covering invoice date, amount, expiry,
                    ' item, frequency and start date.
                    XLWS.Columns(LastInvCol & ":" & "J").ColumnWidth = 10

                    XLWS.Cells(XLRow, IDCol).Value = "Member ID"
                    XLWS.Cells(XLRow, LastNameCol).Value = "LastName"
                    XLWS.Cells(XLRow, FirstNameCol).Value = "FirstName"
                    XLWS.Cells(XLRow, LastInvCol).Value = "Last Invoice"
                    XLWS.Cells(XLRow, AmountCol).Value = "Amount"
                    XLWS.Cells(XLRow, ExpiryCol).Value = "Expiry Date"
                    XLWS.Cells(XLRow, Item1Col).Value = "Item"
                    XLWS.Cells(XLRow, FreqCol).Value = "Frequency"
                    XLWS.Cells(XLRow, StartCol).Value = "Start Date"

                    XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, StartCol)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                    XLRow += 2      '
                End If

                If (ReportOption = "B") Then
                    ' The balances titles label month, year, accrued balance and estimated paid,
                    ' with a border beneath them and a blank row after.
                    XLWS.Columns("A" & ":" & "B").columnWidth = 12
                    XLWS.Cells(XLRow, "A").Value = "Month"
                    XLWS.Cells(XLRow, "B").Value = "Year"
                    XLWS.Cells(XLRow, "C").Value = "Accrued Balance"
                    XLWS.Cells(XLRow, "D").Value = "Paid (Estimated)"

                    XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "D")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                    XLRow += 2      '
                End If
            End If
        End If
    End Sub
End Module
