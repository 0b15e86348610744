' Builds an Excel report of members whose chosen custom field holds a date, showing the years and
' months between that date and a base date picked in the FilterDateQ dialog. ReportDateQuery reads
' the card tables, filters each card and encodes every qualifying card as a fixed-width sort
' string. It sorts those strings with QSort, then walks them in order to write one worksheet row
' per member. GetYears does the month arithmetic and leaves its results in the module-level
' sTermYears, sTermMonths and IsNegative, which the caller reads straight after each call.
' DoNewPage writes the page heading and, before the first data row, the column titles, using
' column letters that ReportDateQuery must assign before any output starts.
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.Config

Module ReportDATEQ
    ''' <summary>
    ''' Whole years and months per card, indexed by card subscript (the same index as CrdLastName
    ''' and the other Crd arrays), filled during the sort pass only for cards that pass every
    ''' filter.
    ''' </summary>
    Private CardYears() As Short
    Private CardMonths() As Short
    ''' <summary>
    ''' Date that elapsed time is measured to, copied as text from the FilterDateQ dialog; GetYears
    ''' converts it with CDate on every call and DoNewPage shows it in the heading.
    ''' </summary>
    Private BaseDate As String
    ''' <summary>
    ''' Set by GetYears: True when the field date falls after BaseDate, so the elapsed month count
    ''' is negative.
    ''' </summary>
    Private IsNegative As Boolean
    ''' <summary>
    ''' Nonzero means that, within a member-type sort, members are ordered by the date result
    ''' instead of by last name.
    ''' </summary>
    Private ResultSubSort As Short
    Private sCrtField As String
    Private sCustMemberType As String
    ''' <summary>
    ''' "D" makes the date keys descending by storing 10000 minus each value, so larger spans come
    ''' first under an ascending sort.
    ''' </summary>
    Private sDateSortSetting As String
    ''' <summary>
    ''' Text of the last group heading written, so a new heading row is written only when the member
    ''' type or category changes between consecutive sorted rows.
    ''' </summary>
    Private sLastGroup As String
    Dim MemberList As New List(Of MemberClass)
    Private MemberIDTab, FieldTab, YearsTab, MthsTab As Short
    ''' <summary>
    ''' Spreadsheet column letters for each output field, assigned in sequence by ReportDateQuery
    ''' according to which optional parts are included.
    ''' </summary>
    Private MemberIDCol As String                                           ' Bug 8779 and 8312 additions
    Dim BadNbr As Short
    Dim MemberLine As MemberClass
    Private NbrMonths As Short
    Dim FieldCol, YearsCol, MthsCol, Address1Col, Address2Col, Address3Col, Address4Col As String 'Bug 8779
    Dim ContactCol, DayCol, MonthCol, YearCol, CityCol, StateCol, PostCodeCol, EmailCol, NextCol As String  ' Bug 8312
    ''' <summary>
    ''' Elapsed-time text from GetYears, such as "03" and "02", or "-01" and "-01" when the field
    ''' date is after BaseDate.
    ''' </summary>
    Dim sCrtType, sCrtTerm, sTermYears, sTermMonths As String

''' <summary>
''' Prints Member Report - BASED ON DATES
''' </summary>
''' <param name="RptNo"></param>
''' <remarks></remarks>
    Public Sub ReportDateQuery(ByRef RptNo As String)

        ' Runs the whole report: sets page defaults, reads card data if needed, asks for filter
        ' settings, builds and sorts keys, then writes the worksheet. Any runtime error jumps to
        ' L1, which reports it and resumes at the next statement, so an error does not stop the
        ' report.
        On Error GoTo L1

        Dim WkCardStr As String = ""

        Call InitialisePublicVariables()

        MemberList = New List(Of MemberClass)                       ' Clear out any entries

        BadNbr = 0

        '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Dim MaxFmt2CardNmLen As Short = 30
        Dim MaxCardNmLen As Short = 35

        Dim NxtFnCrtLen As Short
        Dim NxtLnCrtLen As Short
        Dim FnCrtLen As Short
        Dim LnCrtLen As Short
        Dim CustSub As Short
        Dim MxCustSub As Short
        Dim MxCardSub As Short
        Dim MxSortSub As Short
        Dim QtySecs As Short
        Dim QtyMins As Short
        Dim Len1 As Short

        FnCrtLen = 0
        LnCrtLen = 0
        NoMore = 0      ' NoMore = 0 so Error 321 Cancel doesn't get displayed erroneously if Escape pressed
        NeedHdg = CShort(-1)
        NbrWdth = 11
        ShowPrtDialog = CShort(-1)
        Dim SortByListNbr As Short
        Dim OnlyNonBlanks As Short
        Dim NbrCards As Short
        sLastGroup = ""
        Dim SortByList As Short
        If BodyFont = 0 Then BodyFont = 9                                                   ' Set default font to 9 = small print
          ' Configured PTLines and LSLines win; otherwise lines per page follow the body font,
          ' each point above 9 taking 3 lines from both orientations, so 11 point gives 60
          ' portrait and 42 landscape. A font outside 9 to 12 leaves the earlier values in place.
          If PTLines > 0 Then
            PtrtLines = PTLines                                                             ' Set Lines Per page in Portrait Mode
            LscpLines = LSLines                                                             ' Set Lines Per page in Landscape Mode
        Else
            If BodyFont = 9 Then
                PtrtLines = 66                                                              ' Set Lines Per page in Portrait Mode
                LscpLines = 48                                                              ' Set Lines Per page in Landscape Mode
            End If

            If BodyFont = 10 Then
                PtrtLines = 63                                                              ' Set Lines Per page in Portrait Mode
                LscpLines = 45                                                              ' Set Lines Per page in Landscape Mode
            End If

            If BodyFont = 11 Then
                PtrtLines = 60                                                              ' Set Lines Per page in Portrait Mode
                LscpLines = 42                                                              ' Set Lines Per page in Landscape Mode
            End If

            If BodyFont = 12 Then                                                               ' Set Lines Per page
                PtrtLines = 57                                                              ' Set Lines Per page in Portrait Mode
                LscpLines = 39                                                              ' Set Lines Per page in Landscape Mode
            End If
        End If                                                                              ' Set Lines Per page

        RptLines = PtrtLines                                                                ' Old code set RptLines = PTLines
        PrnOrient = 1
        ActiveCustsOnly = True                                                              ' Default setting to print for ACTIVE customers only

        Dim ListNbr, ListSub2, Postn As Short
        Dim Cust As String
        Dim sCrtField2, sCrtHdgs2() As String
        Dim MaxLen() As Short
        Dim CrtListTxt As String
        Dim SortArray() As String
        Dim BoxNbr, CardLen, ListLen As Short
        Dim CatgyLen, CardIDLen, CrdNmLen As Short

        If CustomersHaveBeenRead = False Then                                               ' Only read all customer detail once (then append for activity)
            Call ReadMainCustDetailsByID(MaxCardSub, TotCardSub)                            ' Read customer details if not previously read
        End If

        ' Escape pressed during the card read ends the report before the dialog is shown.
        If EscapeKeyPressed Then
            Exit Sub
        End If

        MxCustSub = 0
        MxCardSub = 0
        CardLen = 0
        ListLen = 0

        ' Sized to TotCardSub so card subscripts 1 to TotCardSub index them directly; element 0 is
        ' not used.
        ReDim CardYears(TotCardSub)
        ReDim CardMonths(TotCardSub)

        ' Finds the longest last and first names across all cards; after capping below, these
        ' widths truncate the names written to the sheet.
        For CrtSub = 1 To TotCardSub
            LnCrtLen = Len(CrdLastName(CrtSub))                                     ' Check for the last name OF THE LARGEST ID# field
            If LnCrtLen > MxCardSub Then MxCardSub = LnCrtLen                       ' Allow ="ID No: "
            FnCrtLen = Len(CrdFirstName(CrtSub))                                    ' Check for the first name OF THE LARGEST Last Name field
            If FnCrtLen > MxCustSub Then MxCustSub = FnCrtLen                       ' Allow ==" C: "

            If MemberBoxNbr = 1 Then XListID = CrdList1(CrtSub)
            If MemberBoxNbr = 2 Then XListID = CrdList2(CrtSub)
            If MemberBoxNbr = 3 Then XListID = CrdList3(CrtSub)

            sCustMemberType = ""
            L = 0

            For N = 1 To TotListSub
                If CustomListType(N) = CardType And CustomListID(N) = XListID Then
                    L = Len(CustomListText(N))
                    Exit For
                End If
            Next N

            If L > CardLen Then
                CardLen = L
            End If
        Next CrtSub

        If MxCardSub > MaxCardNmLen Then MxCardSub = MaxCardNmLen '  Limit ID No Field length to MaxCardNmLen
        If MxCustSub > MaxFmt2CardNmLen Then MxCustSub = MaxFmt2CardNmLen   ' Limit Last Name field length to MaxFmt2CardNmLen

        ' The dialog supplies the base date, sort options and selection, and its values are read
        ' before Dispose further down. Cancelling (ExitOkay False) tidies up through MainWrapup
        ' and ends the report.
        Call FilterDateQ.ShowDialog()
        If ExitOkay = False Then
            Call MainWrapup()
            Exit Sub
        End If

        BaseDate = FilterDateQ.BaseDate

        SelectedListNbr = ReqdCategoryNo
        SelectedListID = ReqdCategoryID
        sX = ReqdCategoryName

        UseFieldNbr = UseFieldNbr
        ' Zero means no field was chosen, so custom field 1 is used.
        If UseFieldNbr = 0 Then UseFieldNbr = 1
        ResultSubSort = FilterDateQ.ResultSubSort
        sDateSortSetting = FilterDateQ.DateSortSetting

        FilterDateQ.Dispose()

        Dim SortByMemberBox As Short
        CardPhoneNotRqd = 0                                                             '  Signals not to load Card Phone Numbers

        '  Load more details INCL Address for current Member ONLY if contact, email or address is required
        If (IncludeAddress Or IncludeContactName Or IncludeEmail) And CustomersExtraRead = False Then
            Call ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        End If

        SortByList = 0
        SelectedListName = ""
        SelectedListText = ""
        SelectedSortCatgy = ""
        Dim AllEntriesFound As Short

        ' With a category list selected, finds its name (matching list number and card type) and
        ' the text of the chosen entry (matching ID). The loop stops at the entry with the chosen
        ' ID, so SelectedListName holds the last name match met up to that point. An ID of 0
        ' selects every entry.
        If SelectedListNbr > 0 Then
            For I = 1 To TotListSub
                If CustomListNbr(I) = SelectedListNbr And CustomListType(I) = CardType Then
                    SelectedListName = CustomListName(I)
                    SelectedSortCatgy = SelectedListName
                End If
                If SelectedListID > 0 Then
                    If CustomListID(I) = SelectedListID Then
                        SelectedListText = CustomListText(I)
                        Exit For
                    End If
                End If
            Next I

            If SelectedListID = 0 Then SelectedListText = " All entries"
        Else
            ' Without a selected list, a nonzero sort group picks the list to group by; later
            ' tests win, so group 3 beats 2 and 2 beats 1. The loop then takes that list's name as
            ' the sort category.
            If SortGroup1 <> 0 Then SortByList = 1
            If SortGroup2 <> 0 Then SortByList = 2
            If SortGroup3 <> 0 Then SortByList = 3
            For ListSub = 1 To TotListSub
                If SortByList = 1 And CustomListNbr(ListSub) = 1 And CustomListType(ListSub) = CardType Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
                If SortByList = 2 And CustomListNbr(ListSub) = 2 And CustomListType(ListSub) = CardType Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
                If SortByList = 3 And CustomListNbr(ListSub) = 3 And CustomListType(ListSub) = CardType Then
                    SelectedSortCatgy = CustomListName(ListSub)
                    Exit For
                End If
            Next ListSub
        End If

        ' Fallback category label for the summary line; if more than one flag is set, the last
        ' true test wins.
        If SelectedSortCatgy = "" Then
            If SortbyCust Then
                SelectedSortCatgy = "Customer"
            End If
            If SortbyCustID Then
                SelectedSortCatgy = "Customer ID"
            End If
            If SortByMemberType Then
                SelectedSortCatgy = "Member Type"
            End If
        End If

        ' Column letters are handed out left to right, each step taking the letter after NextCol:
        ' Asc gives its code, minus 64 gives its position (B = 2), plus one gives 3, and Chr(64 +
        ' 3) gives "C". With split dates, address, contact and email all on, the columns run A to
        ' R; with none of them, Years and Months land in E and F.
        MemberIDCol = "A"
        NextCol = "B"
        LastNameCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)
        FirstNameCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)
        FieldCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)
        If IncludeSplitDate = True Then
            DayCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            MonthCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            YearCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
        End If
        YearsCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)
        MthsCol = NextCol
        N = Asc(NextCol) - 64
        N = N + 1
        NextCol = Chr(64 + N)
        If IncludeAddress Then
            Address1Col = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            Address2Col = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            Address3Col = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            Address4Col = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            CityCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            StateCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
            PostCodeCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
        End If
        If IncludeContactName = True Then
            ContactCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
        End If
        If IncludeEmail = True Then
            EmailCol = NextCol
            N = Asc(NextCol) - 64
            N = N + 1
            NextCol = Chr(64 + N)
        End If

        ' TotSortSub counts the records built; SortArray has one slot per card, which is enough
        ' because each card yields at most one record.
        TotSortSub = 0
        SortSub = 0
        ReDim SortArray(TotCardSub)
        ' Each record is 25 + 35 + 5 = 65 characters: positions 1 to 25 hold the primary key, 26
        ' to 60 the secondary key, and 61 to 65 the card subscript, left-aligned. SortbyCust
        ' instead puts the name in 1 to 35 and the member type in 36 to 60. Because every record
        ' has the same width and layout, plain string order gives key order.
        SortLen = CShort(25 + MaxCardNmLen + 5) ' Sorted by ID No Sort data is Type 5,IDNbr 25, CrdNm Len MaxCardNmLen, CrdSub 5 digits

        ' Sort pass: each card is tested against the list filter, the date check and the month
        ' filter, and a card failing any test jumps to SkipCustomer and gets no sort record.
        For CardSub = 1 To TotCardSub
            If CardSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotCardSub
                Progress.Text = "Sorting Members ..."
                Call Progress.Show()
                ProgressShowing = True
            End If
            sCrtCustName = CrdLastName(CardSub)
            Okay = True

            ' With a specific list entry selected, only cards holding that entry in the matching
            ' list box go on; an ID of 0 lets every card through.
            If SelectedListNbr = 1 And SelectedListID > 0 And CrdList1(CardSub) <> SelectedListID Then
                GoTo SkipCustomer
            End If

            If SelectedListNbr = 2 And SelectedListID > 0 And CrdList2(CardSub) <> SelectedListID Then
                GoTo SkipCustomer
            End If

            If SelectedListNbr = 3 And SelectedListID > 0 And CrdList3(CardSub) <> SelectedListID Then
                GoTo SkipCustomer
            End If

            sTxt = ""

            If UseFieldNbr = 1 Then sCrtField = CrdField1(CardSub)
            If UseFieldNbr = 2 Then sCrtField = CrdField2(CardSub)
            If UseFieldNbr = 3 Then sCrtField = CrdField3(CardSub)

            ' Blank fields are skipped. FixdateNZ normalises the field first; after that the code
            ' reads characters 4 and 5 as the month.
            If sCrtField <> "" Then
                Call FixdateNZ(sCrtField, BadDate)
                If BadDate Then
                    BadNbr = CShort(BadNbr + 1)
                    ' The first ten bad dates each get a message and the card is skipped; the
                    ' eleventh bad date ends the report at this point.
                    If BadNbr < 11 Then
                        N = MsgBox("The Date " & sCrtField & " in Custom Field " & UseFieldNbr & " for Member '" & sCrtCustName & "' is not valid", MsgBoxStyle.OkCancel)
                    Else
                        Exit Sub
                    End If
                    GoTo SkipCustomer
                End If
                MM = CShort(Val(Mid(sCrtField, 4, 2)))
                ' SelectedMonth of 0 means any month; otherwise only dates in that month go on.
                If SelectedMonth > 0 Then
                    If MM <> SelectedMonth Then
                        GoTo SkipCustomer
                    End If
                End If
                ' GetYears fills sTermYears and sTermMonths, which are saved per card and turned
                ' into the date key.
                Call GetYears(sCrtField, IsNegative)
                If BadDate Then GoTo SkipCustomer
                CardYears(CardSub) = CShort(Val(sTermYears))        ' Save the years in cust sub order so member name can be included in the report
                CardMonths(CardSub) = CShort(Val(sTermMonths))        ' Save the months in cust sub order so member name can be included in the report
                N = CardYears(CardSub)
                M = CardMonths(CardSub)
                ' Descending order comes from storing 10000 minus each part, so under an ascending
                ' sort 5 years (9995) comes before 3 years (9997).
                If sDateSortSetting = "D" Then                      ' Reverse sort the dates to bring the largest to the top
                    N = 10000 - N
                    M = 10000 - M
                Else
                End If

                ' Years and months are each zero-padded to six digits and joined, so 3 years 2
                ' months becomes "000003000002"; padding makes string order match numeric order,
                ' with years deciding before months.
                sX1 = CStr(N)

                Do While Len(sX1) < 6
                    sX1 = "0" & sX1
                Loop

                sX2 = CStr(M)

                Do While Len(sX2) < 6
                    sX2 = "0" & sX2
                Loop

                sTxt = sX1 & sX2
            Else
                GoTo SkipCustomer
            End If

            If Okay Then
                ' For member-type sorting, the member type text comes from the list box that
                ' MemberBoxNbr names; otherwise 25 spaces hold its place.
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
                    sCustMemberType = Space(25)
                End If

                If SortByList = 0 Then
                    ' The ID fills at most 15 of the 25 primary-key characters; the rest stay
                    ' spaces.
                    sXIdent = Left(CrdIdent(CardSub), 15)       ' 15 char IDNo FIELD so if current customer sort by name

                    sCrtCustName = Left(CrdLastName(CardSub), MaxCardNmLen)
                    sXSub = LTrim(Str(CardSub))

                    SortSub = CShort(SortSub + 1)
                    SortArray(SortSub) = Space(SortLen)
                    ' If more than one sort flag is set, later blocks overwrite the same
                    ' positions, so the last true flag decides the key.
                    If SortbyCust Then
                        Mid(SortArray(SortSub), 1, MaxCardNmLen) = sCrtCustName
                        Mid(SortArray(SortSub), MaxCardNmLen + 1, 25) = Left(sCustMemberType, 25)
                    End If
                    If SortbyCustID Then
                        Mid(SortArray(SortSub), 1, 25) = sXIdent
                        Mid(SortArray(SortSub), 26, MaxCardNmLen) = sCrtCustName
                    End If

                    If SortByMemberType Then
                        Mid(SortArray(SortSub), 1, 25) = Left(sCustMemberType, 25)
                        ' ResultSubSort puts the date key after the member type, so each
                        ' member-type group is ordered by result rather than by name.
                        If ResultSubSort Then
                            Mid(SortArray(SortSub), 26, MaxCardNmLen) = sTxt
                        Else
                            Mid(SortArray(SortSub), 26, MaxCardNmLen) = sCrtCustName
                        End If
                    End If
                    If SortbyDate Then
                        Mid(SortArray(SortSub), 1, 25) = sTxt
                        Mid(SortArray(SortSub), 26, MaxCardNmLen) = sCrtCustName
                    End If
                    ' The subscript goes in positions 61 to 65 for every sort, so the writing pass
                    ' can find the card again.
                    Mid(SortArray(SortSub), MaxCardNmLen + 25 + 1, 5) = sXSub
                    TotSortSub = SortSub
                    If SortbyCust Or SortbyCustID Then
                        sSortOrder = "A"
                    Else
                        sSortOrder = "A"
                    End If

                Else                                               ' If the customer is being sorted by categories here
                    ' Category sort: the text of the card's entry in the grouping list is the
                    ' primary key. Cards with no matching entry get " Not Allocated", whose
                    ' leading space sorts before letters, so unallocated cards come first.
                    sCrtCustName = Left(CrdLastName(CardSub), MaxCardNmLen)
                    If SortByList = 1 Then XListID = CrdList1(CardSub)
                    If SortByList = 2 Then XListID = CrdList2(CardSub)
                    If SortByList = 3 Then XListID = CrdList3(CardSub)
                    CrtListTxt = ""
                    For I = 1 To TotListSub
                        If CustomListID(I) = XListID Then
                            CrtListTxt = CustomListText(I)
                            Exit For
                        End If
                    Next I
                    If CrtListTxt = "" Then CrtListTxt = " Not Allocated"
                    sXSub = LTrim(Str(CardSub))
                    SortSub = CShort(SortSub + 1)
                    SortArray(SortSub) = Space(SortLen)

                    Mid(SortArray(SortSub), 1, 25) = Left(CrtListTxt, 25)
                    Mid(SortArray(SortSub), 26, MaxCardNmLen) = sCrtCustName
                    Mid(SortArray(SortSub), 25 + MaxCardNmLen + 1, 5) = sXSub
                    TotSortSub = SortSub
                End If
            End If
' Every card, skipped or not, moves the progress bar; DoEvents lets the form repaint during the
' long loop.
SkipCustomer:
            Progress.PBar.Value = CardSub
            System.Windows.Forms.Application.DoEvents()
        Next CardSub

        ' The progress form is closed before any message or file dialog appears.
        If ProgressShowing Then
            Call Progress.Hide()
            Call Progress.Close()
            ProgressShowing = False
        End If

        ' No card passed the filters, so the user is told which custom field held no usable dates
        ' and the report ends.
        If TotSortSub = 0 Then
            If UseFieldNbr = 1 Then sX = "Custom Field 1"
            If UseFieldNbr = 2 Then sX = "Custom Field 2"
            If UseFieldNbr = 3 Then sX = "Custom Field 3"

            N = MsgBox("Sorry, no valid dates found in MYOB " & sX, MsgBoxStyle.OkOnly, "No dates found")
            Call MainWrapup()
            Exit Sub
        End If

        ' Sorts records 1 to TotSortSub in ascending order; element 0 is not used.
        Call QSort(SortArray, 1, TotSortSub, sSortOrder)

        OutputFileType = "EXCEL"
        ' The user picks the Excel output file; cancelling ends the report here.
        Call GetOutputFileName(ExitOkay, OutputFileType)
        If ExitOkay = False Then
            Exit Sub
        End If

        ExcelFile = True        ' 0 = No MYOB Reporter, 1 = MYOB Format, 2 = Excel Format 
        ExcelOutputFile = True        ' 0 = No MYOB Reporter, 1 = MYOB Format, 2 = Excel Format 

        ' Opens Excel and returns the application, workbook and sheet used for every cell write
        ' below.
        Call OpenExcelFile(XLAPP, XLWB, XLWS)

        XLWS.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlPortrait

        XLRow = 1

        ExcelFile = True        ' 0 = No MYOB Reporter, 1 = MYOB Format, 2 = Excel Format 

        ShowPrtDialog = 0
        '///////////////////////////////////////////////////////////////////////////////////////

        For SortSub = 1 To TotSortSub
            ' Writing pass: records are taken in sorted order, the card subscript is recovered
            ' from each, and one row is written per member.
            If PrintToFile And SortSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotSortSub
                Progress.Text = "Writing to Excel ..."
                Call Progress.Show()
                ProgressShowing = True
            End If

            ' NeedHdg is set before the loop, so the first record always triggers DoNewPage, which
            ' writes the heading and column titles.
            If PrintToFile And (NeedHdg Or NewPageFlag) Then
                Call DoNewPage()
            End If
            If PrtCancelled Then
                GoTo Bottom2
            End If
            ' In demo mode output stops once TotLines passes 20: a notice is written in column A
            ' and writing ends. Each member row adds 2 to TotLines.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                XLRow = CShort(XLRow + 1)
                XLWS.Cells.Item(XLRow, "A").Value = sCeasePrinting
                GoTo Bottom2
            End If

            ' Reads from position 61 to the end of the record; Val skips the trailing spaces, so
            ' "12   " gives card 12.
            CrtSub = CShort(Val(Mid(SortArray(SortSub), SortLen - 4)))
            WkCardStr = CrdCardStrUID(CrtSub)
            ' Text for all three list boxes is looked up; the member status is whichever list
            ' MemberBoxNbr names.
            XListID = CrdList1(CrtSub)
            Call FindListText(XListID, 1, sX)
            sCrtList1 = sX
            XListID = CrdList2(CrtSub)
            Call FindListText(XListID, 2, sX)
            sCrtList2 = sX
            XListID = CrdList3(CrtSub)
            Call FindListText(XListID, 3, sX)
            sCrtList3 = sX
            If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1
            If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2
            If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3
            sCrtIdent = CrdIdent(CrtSub)
            sCrtIdentifiers = CrdIdentifiers(CrtSub)
            ' Names are cut to the longest-name widths found earlier (capped at 35 and 30) and
            ' trailing spaces removed; last names are uppercased.
            sCrtLastName = RTrim(UCase(Left(CrdLastName(CrtSub), MxCardSub)))
            sCrtFirstName = RTrim(Left(CrdFirstName(CrtSub), MxCustSub))
            If UseFieldNbr = 1 Then sCrtField = CrdField1(CrtSub)
            If UseFieldNbr = 2 Then sCrtField = CrdField2(CrtSub)
            If UseFieldNbr = 3 Then sCrtField = CrdField3(CrtSub)
            sTermYears = ""
            sTermMonths = ""
            ' The stored CardYears numbers are not used here; GetYears runs again to get the text,
            ' and it passes sCrtField to FixdateNZ as the sort pass did before the split-date code
            ' reads the field by position. Non-negative results get a leading space so " 02" lines
            ' up with "-02".
            If sCrtField <> "" Then
                Call GetYears(sCrtField, IsNegative)
                sX = sTermYears
                If Len(sX) = 1 Then sX = "0" & sX
                If IsNegative = False Then
                    sX = " " & sX
                End If
                sTermYears = sX

                sX = sTermMonths
                If Len(sX) = 1 Then sX = "0" & sX
                If IsNegative = False Then
                    sX = " " & sX
                End If
                sTermMonths = sX
            End If

            ' Day is characters 1 and 2, month 4 and 5, year from 7 on. With suffixes, the day
            ' gets st (1, 21, 31), nd (2, 22), rd (3, 23) or th, a leading zero is dropped so "05"
            ' becomes "5th", and the month number is replaced by its entry in Mths.
            If IncludeSplitDate = True Then
                sDD = Left(sCrtField, 2)
                sMM = Mid(sCrtField, 4, 2)
                sYY = Mid(sCrtField, 7)
                If IncludeSuffix = True Then
                    If Val(sDD) = 1 Or Val(sDD) = 21 Or Val(sDD) = 31 Then
                        sX = "st"
                    Else
                        If Val(sDD) = 2 Or Val(sDD) = 22 Then
                            sX = "nd"
                        Else
                            If Val(sDD) = 3 Or Val(sDD) = 23 Then
                                sX = "rd"
                            Else
                                sX = "th"
                            End If
                        End If
                    End If

                    If Left(sDD, 1) = "0" Then sDD = Mid(sDD, 2)
                    sDD = sDD & sX

                    sMM = Mths(Val(sMM))

                End If
            End If


            ' A heading row in column A is written whenever the member type differs from the
            ' previous row's, with a blank row before every heading but the first; this relies on
            ' the sort keeping each type together.
            If SortByMemberType Then
                If MemberBoxNbr = 1 Then XListID = CrdList1(CrtSub)
                If MemberBoxNbr = 2 Then XListID = CrdList2(CrtSub)
                If MemberBoxNbr = 3 Then XListID = CrdList3(CrtSub)

                sCustMemberType = ""
                For I = 1 To TotListSub
                    If CustomListType(I) = CardType And CustomListID(I) = XListID Then
                        sCustMemberType = CustomListText(I)
                        Exit For
                    End If
                Next I
                If sCustMemberType <> sLastGroup Then
                    If sLastGroup <> "" Then
                        XLRow = CShort(XLRow + 1)
                    End If
                    XLWS.Cells.Item(XLRow, "A").Value = sCustMemberType
                    XLRow = CShort(XLRow + 1)
                    sLastGroup = sCustMemberType
                End If
            End If

            ' Category headings work the same way from the grouping list; here the unallocated
            ' label has no leading space because it is only shown, not sorted.
            If SortByList > 0 Then   ' If it is a customer sort, print name only as a block header

                If SortByList = 1 Then XListID = CrdList1(CrtSub)
                If SortByList = 2 Then XListID = CrdList2(CrtSub)
                If SortByList = 3 Then XListID = CrdList3(CrtSub)
                CrtListTxt = ""
                For I = 1 To TotListSub
                    If CustomListID(I) = XListID Then
                        CrtListTxt = CustomListText(I)
                        Exit For
                    End If
                Next I
                If CrtListTxt = "" Then CrtListTxt = "Not Allocated"
                If CrtListTxt <> sLastGroup Then
                    If sLastGroup <> "" Then
                        XLRow = CShort(XLRow + 1)
                    End If
                    XLWS.Cells.Item(XLRow, "A").Value = CrtListTxt
                    XLRow = CShort(XLRow + 1)
                    sLastGroup = CrtListTxt
                End If
            End If

            If PrintToFile Then
                XLWS.Cells.Item(XLRow, MemberIDCol).Value = sCrtIdent
                XLWS.Cells.Item(XLRow, LastNameCol).Value = sCrtLastName
                XLWS.Cells.Item(XLRow, FirstNameCol).Value = sCrtFirstName
                ' The leading apostrophe makes Excel keep the date as the text written instead of
                ' converting it.
                XLWS.Cells.Item(XLRow, FieldCol).Value = "'" & sCrtField
                If IncludeSplitDate = True Then
                    XLWS.Range(XLWS.Cells.Item(XLRow, DayCol), XLWS.Cells.Item(XLRow, YearCol)).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                    XLWS.Cells.Item(XLRow, DayCol).Value = sDD
                    XLWS.Cells.Item(XLRow, MonthCol).Value = sMM
                    XLWS.Cells.Item(XLRow, YearCol).Value = sYY
                End If
                XLWS.Cells.Item(XLRow, YearsCol).Value = sTermYears
                XLWS.Cells.Item(XLRow, MthsCol).Value = sTermMonths

                If IncludeAddress Then
                    XLWS.Cells.Item(XLRow, Address1Col).Value = CrdAddr1(CrtSub)
                    XLWS.Cells.Item(XLRow, Address2Col).Value = CrdAddr2(CrtSub)
                    XLWS.Cells.Item(XLRow, Address3Col).Value = CrdAddr3(CrtSub)
                    XLWS.Cells.Item(XLRow, Address4Col).Value = CrdAddr4(CrtSub)
                    XLWS.Cells.Item(XLRow, CityCol).Value = CrdCity(CrtSub)
                    XLWS.Cells.Item(XLRow, StateCol).Value = CrdState(CrtSub)
                    XLWS.Cells.Item(XLRow, PostCodeCol).Value = CrdPostCode(CrtSub)
                End If
                If IncludeContactName Then
                    XLWS.Cells.Item(XLRow, ContactCol).Value = CrdContact(CrtSub)
                End If
                If IncludeEmail Then
                    XLWS.Cells.Item(XLRow, EmailCol).Value = CrdEmail(CrtSub)
                End If

                XLRow = CShort(XLRow + 1)
                ' Each member row adds 2 to TotLines, and this count drives the demo limit above.
                TotLines = CShort(TotLines + 2)
                NbrCards = CShort(NbrCards + 1)
                SomethingPrinted = True
            End If

            If PrintToFile Then
                Progress.PBar.Value = SortSub
                System.Windows.Forms.Application.DoEvents()
            End If

        Next SortSub
' Reached after the last record or a cancel. The summary goes two rows below the last output, and
' only when more than one member was written.
Bottom2:

        If Not PrtCancelled Then
            If SomethingPrinted Then
                If NbrCards > 1 Then
                    sTxt1 = "selected by "
                    sTxt2 = "sorted by "

                    XLRow = CShort(XLRow + 2)
                    sX = CStr(NbrCards) & " Members "

                    ' Selection wording is added only when a specific list entry was chosen.
                    If SelectedListNbr > 0 And SelectedListID > 0 Then
                        sX = sX & sTxt1 & SelectedListName & " = " & SelectedListText & ", "
                    End If

                    If SortByList > 0 Then
                        sX = sX & sTxt2 & SelectedSortCatgy
                    Else
                        sX = sX & sTxt2
                        If SortbyCust Then
                            sX = sX & "Member Name"
                        End If
                        If SortbyCustID Then
                            sX = sX & "Member ID"
                        End If
                        If SortbyDate Then
                            sX = sX & "Date Query result"
                        End If
                        If SortByMemberType Then
                            sX = sX & "Member Type"
                        End If
                    End If

                    XLWS.Cells.Item(XLRow, "A").Value = sX
                End If
            Else
                ' Nothing was written, so the user is told; MainWrapup still runs below.
                sTxt = "No output to print for Report "
                iMsgR = CShort(MsgBox(sTxt, 0, "No data for report"))
            End If
        End If

        Call MainWrapup()

        Exit Sub


' Error handler: the message shows the error text, and Resume Next carries on with the statement
' after the one that failed.
L1:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = CShort(MsgBox(sTxt, 0, sHdg))
        Resume Next

    End Sub

    ''' <summary>
    ''' Computes the whole months between the date in sCrtField and BaseDate and splits them into
    ''' years and months, writing two-digit text into sTermYears and sTermMonths (prefixed with "-"
    ''' when the field date is later) and setting IsNegative. A blank field leaves everything
    ''' unchanged. A bad date exits with BadDate set and the earlier values still in place, so
    ''' callers check BadDate first.
    ''' </summary>
    Private Sub GetYears(ByRef sCrtField As Object, ByRef IsNegative As Object)
        sTxt = ""
        If sCrtField <> "" Then
            FixdateNZ(sCrtField, BadDate)       ' This sub formats dates correctly, if possible
            If BadDate Then
                Exit Sub
            End If
            ' DateDiff by month counts month boundaries crossed and ignores the day of month, so a
            ' month not yet completed by BaseDate's day is taken off again.
            NbrMonths = CShort(DateDiff(DateInterval.Month, CDate(sCrtField), CDate(BaseDate)))
            ' Example: field 15 March 2020 and BaseDate 10 June 2023 give a DateDiff of 39; day 10
            ' is before day 15, so 38, which is 3 years 2 months, written as "03" and "02".
            If NbrMonths > 0 And CDate(BaseDate).Day < CDate(sCrtField).Day Then NbrMonths -= 1
            ' The same rule applies when the field date is later: field 5 August 2024 and BaseDate
            ' 10 June 2023 give -14; day 10 is past day 5, so -13, which becomes "-01" and "-01".
            If NbrMonths < 0 And CDate(BaseDate).Day > CDate(sCrtField).Day Then NbrMonths += 1
            If NbrMonths < 0 Then
                IsNegative = True
            Else
                IsNegative = False
            End If
            ' Works on the absolute value, so 13 gives 1 year and 1 month, and the sign is then
            ' added back to both parts.
            I = Math.Abs(NbrMonths)
            N = I \ 12
            J = I Mod 12
            sX1 = CStr(N)
            If Len(sX1) = 1 Then sX1 = "0" & sX1
            sX2 = CStr(J)
            If Len(sX2) = 1 Then sX2 = "0" & sX2
            sTermYears = sX1
            If NbrMonths < 0 Then sTermYears = "-" & sTermYears
            sTermMonths = sX2
            If NbrMonths < 0 Then sTermMonths = "-" & sTermMonths
        End If
    End Sub

    ''' <summary>
    ''' Starts a page: resets TotLines, builds the heading from BaseDate and lets ReportHeading
    ''' write it, ending early if ReportHeading sets PrtCancelled. Column widths, titles and the
    ''' bottom border are written only before the first data row, while SomethingPrinted is False.
    ''' </summary>
    Private Sub DoNewPage()

        On Error GoTo L0

        TotLines = 0
        ReportDATE = ""

        HdgText = "Member Date Query: " & BaseDate

        If ExcelFile Then MergeCols = "BD"

        Call ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp,
                           TotLines, XLRow, PrnCopies, PrtCancelled)
        If PrtCancelled Then
            Exit Sub
        End If

        ' The title for the date column is the user's name for the chosen custom field.
        If UseFieldNbr = 1 Then sX = DefinedCustFld1Name
        If UseFieldNbr = 2 Then sX = DefinedCustFld2Name
        If UseFieldNbr = 3 Then sX = DefinedCustFld3Name

        If Not SomethingPrinted Then
            ' Titles go on row TotLines as ReportHeading leaves it.
            XLRow = TotLines
            XLCol = 1

            XLWS.ResetAllPageBreaks()
            ' Clears manual page breaks, then adds one vertical break at column 14 (N).
            XLWS.VPageBreaks.Add(XLWS.Cells(52, 14))     ' Set a vertical page break in the sheet

            XLWS.Columns(MemberIDCol & ":" & MemberIDCol).ColumnWidth = 12
            XLWS.Columns(LastNameCol & ":" & FirstNameCol).ColumnWidth = 20
            XLWS.Columns(FieldCol & ":" & FieldCol).ColumnWidth = 10
            XLWS.Columns(YearsCol & ":" & MthsCol).ColumnWidth = 10
            If IncludeEmail = True Then
                ' Sets the width of the whole email column through one of its cells.
                XLWS.Cells.Item(XLRow, EmailCol).ColumnWidth = 20
            End If

            XLWS.Cells(XLRow, MemberIDCol).Value = "Card ID"
            XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
            XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
            XLWS.Cells(XLRow, FieldCol).Value = sX
            If IncludeSplitDate Then
                XLWS.Range(XLWS.Cells(XLRow, DayCol), XLWS.Cells(XLRow, YearCol)).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                XLWS.Columns(DayCol & ":" & YearCol).ColumnWidth = 5
                XLWS.Cells(XLRow, DayCol).Value = "Day"
                XLWS.Cells(XLRow, MonthCol).Value = "Month"
                XLWS.Cells(XLRow, YearCol).Value = "Year"
            Else
            End If

            XLWS.Range(XLWS.Cells(XLRow, YearsCol), XLWS.Cells(XLRow, MthsCol)).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
            XLWS.Columns(YearsCol & ":" & MthsCol).ColumnWidth = 8
            XLWS.Cells(XLRow, YearsCol).Value = "Years"
            XLWS.Cells(XLRow, MthsCol).Value = "Months"
            ' sRightCol ends as the last included column, so the bottom border spans exactly the
            ' titles in use.
            sRightCol = MthsCol

            If IncludeAddress Then
                XLWS.Cells(XLRow, Address1Col).Value = "Address 1"
                XLWS.Cells(XLRow, Address2Col).Value = "Address 2"
                XLWS.Cells(XLRow, Address3Col).Value = "Address 3"
                XLWS.Cells(XLRow, Address4Col).Value = "Address 4"
                XLWS.Cells(XLRow, CityCol).Value = "City"
                XLWS.Cells(XLRow, StateCol).Value = "State"
                XLWS.Cells(XLRow, PostCodeCol).Value = "PostCode"
                sRightCol = PostCodeCol
            End If
            If IncludeContactName Then
                XLWS.Cells(XLRow, ContactCol).Value = "Contact"
                sRightCol = ContactCol
            End If
            If IncludeEmail Then
                XLWS.Cells(XLRow, EmailCol).Value = "Email Address"
                sRightCol = EmailCol
            End If

            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sRightCol)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            XLRow = CShort(XLRow + 1)
            TotLines = CShort(TotLines + 1)
        End If
        Exit Sub

' Same handler as in ReportDateQuery: shows the error and continues with the next statement.
L0:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = CShort(MsgBox(sTxt, 0, sHdg))
        Resume Next

    End Sub

End Module
