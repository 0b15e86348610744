' Builds one of three member spreadsheets in Excel, chosen by RptNo: an address list ("RPTADD"), a
' full details list ("RPTDTL") or an applicants list with referrers ("RPTAPP"). ReportDetails
' filters the loaded card arrays by identifiers and list selection and packs each kept card into a
' fixed-width sort line that ends in its card subscript. It sorts those lines, then writes one row
' per line, reading the subscript back from the line's tail. DoNewPage is called from that loop to
' draw the heading and, before the first data row, the column headers, widths, filter and frozen
' panes. For "RPTDTL" only, ReadSalesHistory first pages through the sales invoices and fills
' CustTotalSales and CustLastPmtDate, which use the same card subscripts. Column letters, counters
' and page state live in module and shared variables, so ReportDetails must set the column letters
' before DoNewPage runs.
Imports System.IO
Imports System.Security
Imports System.Windows.Forms
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.Filters
Imports MYOB.AccountRight.SDK.Services.Sale
Imports MYOB.AccountRight.SDK.Extensions
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Threading.Thread

Module ReportCSHST


    ''' <summary>
    ''' Sales total per card, added to by ReadSalesHistory and indexed by card subscript 1 to
    ''' TotCardSub. ReportDetails sizes it with ReDim to TotCardSub, so each run starts from zero.
    ''' </summary>
    Private CustTotalSales() As Decimal
    ''' <summary>
    ''' Latest invoice payment date per card, kept as its first ten characters. It stays empty when
    ''' no invoice for that card had a payment date. It uses the same subscripts as CustTotalSales.
    ''' </summary>
    Private CustLastPmtDate() As String

    ''' <summary>
    ''' Reset to zero each time DoNewPage runs.
    ''' </summary>
    Private CustPerPage As Short
    ''' <summary>
    ''' Set during the card scan when any member-type list text for a card contains "APPLICANT" in
    ''' any case. The applicants report stops with a message while it stays False.
    ''' </summary>
    Private FoundApplicant As Boolean
    ''' <summary>
    ''' Holds the member type text for the current card. When not sorting by member type it holds 15
    ''' spaces, so the 15-character slot in the sort line is always filled.
    ''' </summary>
    Private sCustMemberType As String
    Private MemberLine As MemberClass
    ''' <summary>
    ''' Replaced by a new empty list at the start of each ReportDetails run.
    ''' </summary>
    Private MemberList As New List(Of MemberClass)	'MEMBERDET

    Private HdgGap As Short
    Private DataGap As Short

    Private Hdg1Tab As Short
    Private Col1Tab As Short
    Private Hdg2Tab As Short
    Private Col2Tab As Short
    Private Hdg3Tab As Short
    Private Col3Tab As Short
    Private Hdg4Tab As Short
    Private Col4Tab As Short

    Private IDTab As Short
    Private AddressTab As Short
    Private CityStateTab As Short
    Private PhoneTab As Short
    Private ReceiptTab As Short
    Private EmailTab As Short
    Private RefNameTab As Short
    Private NotesTab As Short
    Private TypeTab As Short

    ''' <summary>
    ''' Excel column letters for each output field; an empty letter means the field is not written.
    ''' They are set per report in ReportDetails before the first DoNewPage call, because DoNewPage
    ''' writes its header labels into the same letters.
    ''' </summary>
    Private IDCol As String
    Private FstNameCol As String
    Private LstNameCol As String
    Private AddressCol As String
    Private Addr1Col As String
    Private Addr2Col As String
    Private Addr3Col As String
    Private Addr4Col As String
    Private CityCol As String
    Private StateCol As String
    Private PostCodeCol As String
    Private Phone1Col As String
    Private Phone2Col As String
    Private ContactCol As String
    Private BalanceCol As String
    Private LastPmtDateCol As String
    Private DaysToPayCol As String
    Private CreditLimitCol As String
    Private CreditHoldCol As String
    Private LastSaleDateCol As String
    Private AllSalesCol As String
    Private CardIDCol As String
    Private IdentifiersCol As String
    Private List1Col As String
    Private List2Col As String
    Private List3Col As String
    Private Field1Col As String
    Private Field2Col As String
    Private Field3Col As String
    Private EmailCol As String
    Private ReceiptCol As String
    Private RefNameCol As String
    Private NotesCol As String
    Private TypeCol As String
    ''' <summary>
    ''' Working letter used while columns are laid out one after another; it holds the next free
    ''' column.
    ''' </summary>
    Private NextCol As String

    ''' <summary>
    ''' Produces the report named by RptNo. The steps run in a fixed order: set page lengths, load
    ''' extra card details, show the filter dialogs, load sales for the details report, assign
    ''' column letters, build and sort the sort lines, ask for the output file, and then write the
    ''' rows. Cancelling a dialog or finding no data shows a message where needed and returns early.
    ''' </summary>
    Public Sub ReportDetails(ByRef RptNo As String)

        ' GetReferredBy receives the CL arrays for the applicants report, so they must be sized
        ' before the first card is processed.
        Dim NoOfWorkDays As Short = 100    '... used to dimension CLCardRecUID() CLDate() CLNotes()
        ReDim CLCardRecUID(NoOfWorkDays)
        ReDim CLDate(NoOfWorkDays)
        ReDim CLNotes(NoOfWorkDays)

        Dim sExRefNamesList As String = ""
        Dim sCrtNotes As String = ""

        Dim sCrtReferredBy As String = ""
        Dim sNotes As String = ""
        Dim SortIdent As Short
        Dim IdentWidth As Short

        Dim AptWidth As Short
        Dim CustNameWidth As Short
        Dim MaxStatusLen As Short
        Dim XAptLen As Short
        Dim VMaxStatusLen As Short
        Dim VMaxTypeLen As Short

        Dim j As Short
        Dim K As Short
        Dim KK As Short

        Dim XCrdCardStrUID As String = "" 'used in referred by
        Dim XCustCategyName As String
        Dim SortLine() As String

        Dim sCrtCreditLimit As String = ""
        Dim sXCrtBalance As String = ""
        Dim sCrtTotalSales As String = ""
        Dim sCrtWorkDays As String = ""
        Dim sXCrtLastPmtDate As String = ""
        Dim ExCardSub As Short
        Dim sCrtPhone As String = ""
        Dim sCrtReceipt As String = ""
        Dim sCrtids As String = ""
        Dim sCrtLastSaleDate As String = ""
        Dim sCrtNamSince As String = ""
        Dim sCrtEmail As String = ""
        Dim sCrtOnHold As String = ""

        Call InitialisePublicVariables()
        MemberList = New List(Of MemberClass)	'MEMBERDET

        ' AptWidth caps the longest first-name length found in the scan below, and CustNameWidth
        ' caps the longest last name. CustNameWidth also sets the 35-character name slot in each
        ' sort line.
        AptWidth = 30
        CustNameWidth = 35
        MaxStatusLen = 0
        VMaxStatusLen = 0
        NoMore = False
        NeedHdg = True
        NbrWdth = 11
        ShowPrtDialog = True
        ExCardSub = 0
        j = 0
        ' A BodyFont of 0 means no font has been chosen yet. The value 9 is used so that the
        ' page-length table below has a matching row.
        If BodyFont = 0 Then BodyFont = 9

        If PTLines > 0 Then  'User has set printer and page length values using Settings function
            PtrtLines = PTLines 'Portrait report
            LscpLines = LSLines 'Landscape report
        Else
            ' Only fonts 9 to 12 set the line counts, and each step up in size takes 3 lines off
            ' both the portrait and the landscape page. With any other font and no stored
            ' settings, PtrtLines and LscpLines keep their earlier values.
            If BodyFont = 9 Then
                PtrtLines = 66 'Portrait report
                LscpLines = 48 'Landscape report
            End If
            If BodyFont = 10 Then
                PtrtLines = 63 'Portrait report
                LscpLines = 45 'Landscape report
            End If
            If BodyFont = 11 Then
                PtrtLines = 60 'Portrait report
                LscpLines = 42 'Landscape report
            End If
            If BodyFont = 12 Then
                PtrtLines = 57 'Portrait report
                LscpLines = 39 'Landscape report
            End If
        End If
        ' The address report uses an 8-point body and gets 10% more landscape lines, truncated: 48
        ' becomes Int(52.8) = 52. The line counts above are worked out from the original font,
        ' before BodyFont is changed here.
        If RptNo = "RPTADD" Then
            BodyFont = 8
            LscpLines = Int(LscpLines * 1.1)
        End If

        ' Every report is laid out landscape, so the landscape line count becomes the page length.
        RptLines = LscpLines
        PrnOrient = Excel.XlPageOrientation.xlLandscape 'Default orientation

        ActiveCustsOnly = True
        CardPhoneNotRqd = False
        ' The extra card details are read only while CustomersExtraRead is False. The two sales
        ' arrays are sized after that read so that they match the final TotCardSub.
        If CustomersExtraRead = False Then Call ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        ReDim CustTotalSales(TotCardSub)
        ReDim CustLastPmtDate(TotCardSub)

        If RptNo = "RPTAPP" Then
        End If

        FoundApplicant = False
        MaxStatusLen = 0
        VMaxStatusLen = 0
        XAptLen = 0
        VMaxTypeLen = 0
        ' A single pass over every card finds the longest last name, first name and member-type
        ' text. It also finds the longest joined address, made of four address lines plus city and
        ' state, with 4 added for separators. For the applicants report it notes whether any
        ' member type mentions applicants. UseAddress picks the first or second address set for
        ' each card.
        For CrtSub = 1 To TotCardSub
            K = Len(CrdLastName(CrtSub))
            If K > VMaxStatusLen Then VMaxStatusLen = K
            K = Len(CrdFirstName(CrtSub))
            If K > MaxStatusLen Then MaxStatusLen = K
            If MemberBoxNbr = 1 Then XListID = CrdList1(CrtSub)
            If MemberBoxNbr = 2 Then XListID = CrdList2(CrtSub)
            If MemberBoxNbr = 3 Then XListID = CrdList3(CrtSub)
            sCustMemberType = ""
            L = 0
            For N = 1 To TotListSub
                ' A list entry matches only when its card type, its list number (the member box, 1
                ' to 3) and its ID all equal the card's, so the same ID in another list is not
                ' taken.
                If CustomListType(N) = CardType And CustomListNbr(N) = MemberBoxNbr And CustomListID(N) = XListID Then
                    L = Len(CustomListText(N))
                    If L > VMaxTypeLen Then VMaxTypeLen = L
                    If RptNo = "RPTAPP" Then
                        If InStr(UCase(CustomListText(N)), "APPLICANT") > 0 Then FoundApplicant = True
                    End If
                End If
            Next N
            If UseAddress = 1 Then
                sCrtAddr1 = RTrim(CrdAddr1(CrtSub))
                sCrtAddr2 = RTrim(CrdAddr2(CrtSub))
                sCrtAddr3 = RTrim(CrdAddr3(CrtSub))
                sCrtAddr4 = RTrim(CrdAddr4(CrtSub))
                sCrtAddr5 = RTrim(CrdAddr5(CrtSub))
                sCrtCity = CrdCity(CrtSub)
                sCrtState = CrdState(CrtSub)
            Else
                sCrtAddr1 = RTrim(CrdAddr12(CrtSub))
                sCrtAddr2 = RTrim(CrdAddr22(CrtSub))
                sCrtAddr3 = RTrim(CrdAddr32(CrtSub))
                sCrtAddr4 = RTrim(CrdAddr42(CrtSub))
                sCrtAddr5 = RTrim(CrdAddr52(CrtSub))
                sCrtCity = CrdCity2(CrtSub)
                sCrtState = CrdState2(CrtSub)
            End If
            ' For this user the second custom field is copied over the since-date for every card,
            ' so later reads of CrdSinceDate see that field.
            If UserIsAlp Then CrdSinceDate(CrtSub) = CrdField2(CrtSub)
            L = Len(sCrtAddr1) + Len(sCrtAddr2) + Len(sCrtAddr3) + Len(sCrtAddr4) + Len(sCrtCity) + Len(sCrtState) + 4
            If L > XAptLen Then XAptLen = L
        Next CrtSub

        ' The measured widths are clamped to the fixed name and address widths; for example, a
        ' 42-character last name gives 35.
        If VMaxStatusLen > CustNameWidth Then VMaxStatusLen = CustNameWidth
        If MaxStatusLen > AptWidth Then MaxStatusLen = AptWidth

        ' The applicants report stops here, before any dialog, when no card's member type mentions
        ' applicants.
        If RptNo = "RPTAPP" And FoundApplicant = False Then

            sTxt = "No 'Applicants' found for this Report "
            iMsgR = Microsoft.VisualBasic.MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            Call MainWrapup()
            Exit Sub
        End If

        ' The address report shows its filter dialog first. When SelectColumns is set afterward, a
        ' second dialog for choosing columns follows. ExitOkay False from either dialog stops the
        ' run.
        If RptNo = "RPTADD" Then
            FilterADDR.ShowDialog()
            If ExitOkay = False Then
                Call MainWrapup()
                Exit Sub
            End If
            If SelectColumns Then
                FilterAddr2.ShowDialog()
                If ExitOkay = False Then
                    Call MainWrapup()
                    Exit Sub
                End If
            End If
        End If

        ' The applicants and details reports share one filter dialog; the address report does not
        ' use it.
        If RptNo = "RPTAPP" Or RptNo = "RPTDTL" Then
            FilterCSHST.ShowDialog()
            If ExitOkay = False Then
                Call MainWrapup()
                Exit Sub
            End If
        End If

        SplitNameAndAddress = True
        ' ReqdCategoryNo and ReqdCategoryID select one custom list and one entry in it. An ID of 0
        ' means all entries of that list.
        SelectedListNbr = ReqdCategoryNo
        SelectedListID = ReqdCategoryID

        sX = ReqdCategoryName
        ' Any value other than 1 or 2 falls back to the first address set.
        If UseAddress <> 1 And UseAddress <> 2 Then UseAddress = 1

        SortIdent = 0
        SelectedListName = ""
        SelectedListText = ""
        SelectedSortCatgy = ""
        ' With a list chosen, the list name comes from entries that have that list number and card
        ' type. The entry text comes from the first entry anywhere whose ID equals SelectedListID,
        ' and the scan stops at that entry. For example, list 2 with ID 7 takes the name of list 2
        ' and the text of entry 7.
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
            ' Without a chosen list, a group sort flag picks list 1, 2 or 3 as the sort category.
            ' When more than one flag is set the highest number wins, because each later If
            ' overrides. The first list entry with that number and card type supplies the category
            ' name.
            If SortGroup1 Then SortIdent = 1
            If SortGroup2 Then SortIdent = 2
            If SortGroup3 Then SortIdent = 3
            For ListSub = 1 To TotListSub
                If SortIdent = 1 And CustomListNbr(ListSub) = 1 And CustomListType(ListSub) = CardType Then SelectedSortCatgy = CustomListName(ListSub) : Exit For
                If SortIdent = 2 And CustomListNbr(ListSub) = 2 And CustomListType(ListSub) = CardType Then SelectedSortCatgy = CustomListName(ListSub) : Exit For
                If SortIdent = 3 And CustomListNbr(ListSub) = 3 And CustomListType(ListSub) = CardType Then SelectedSortCatgy = CustomListName(ListSub) : Exit For
            Next ListSub
        End If
        ' When no list name was found, the category name comes from the plain sort flag. If
        ' several flags are set, the later ones override the earlier.
        If SelectedSortCatgy = "" Then
            If SortbyCust Then SelectedSortCatgy = "Customer"
            If SortbyCustID Then SelectedSortCatgy = "Customer ID"
            If SortByMemberType Then SelectedSortCatgy = "Member Type"
            If SortByPostCode Then SelectedSortCatgy = "Post Code"
        End If

        If RptNo = "RPTDTL" Then

            ' Sales are requested from a fixed start date up to today. The end date is cut from
            ' the text of Today by character position. This gives year-month-day only when the
            ' date text is day/month/year with two-digit day and month, so dd/mm/yyyy becomes
            ' yyyy-mm-dd.
            sODBCFromDate = "2010-01-01"
            sODBCToDate = Mid(Today, 7, 4) & "-" & Mid(Today, 4, 2) & "-" & Mid(Today, 1, 2)

            Okay = True
            ' Fills CustTotalSales and CustLastPmtDate. Okay comes back False when the user
            ' stopped after a read error.
            Call ReadSalesHistory(CrdCardStrUID, CustTotalSales, TotCardSub)
            If Okay = False Then
                Call MainWrapup()
                Exit Sub
            End If

        End If

        If RptNo = "RPTADD" Then   'Report member addresses

            ' Default address layout. Sorting by ID or by member type puts the ID column first, so
            ' the sort key lands in column A; otherwise last name comes first. The Status column
            ' is left out when sorting by member type, because the ID column then carries the
            ' member type.
            If Not SelectColumns Then
                If SortbyCustID Or SortByMemberType Then
                    IDCol = "A"
                    LastNameCol = "B"
                    FirstNameCol = "C"
                Else
                    LastNameCol = "A"
                    IDCol = "B"
                    FirstNameCol = "C"
                End If
                If Not SplitAddress Then
                    AddressCol = "D"
                    CityCol = "E"
                    NextCol = "F"
                    If Not SortByMemberType Then
                        StatusCol = NextCol
                        ' Works out the next column letter. Asc gives the letter's position (F is
                        ' 70 - 64 = 6), one is added, and Chr turns 7 back into G. This only works
                        ' within the single letters A to Z.
                        N = Asc(NextCol) - 64
                        N = N + 1
                        NextCol = Chr(64 + N)
                    End If
                    ' Non-split example: without a member-type sort the columns are Status F,
                    ' Phone1 G and Email H. With a member-type sort they are Phone1 F and Email G.
                    Phone1Col = NextCol
                    N = Asc(NextCol) - 64
                    N = N + 1
                    NextCol = Chr(64 + N)
                    EmailCol = NextCol
                Else
                    Addr1Col = "D"
                    Addr2Col = "E"
                    Addr3Col = "F"
                    Addr4Col = "G"
                    CityCol = "H"
                    StateCol = "I"
                    NextCol = "J"
                    ' Split example: without a member-type sort the columns are PostCode J, Status
                    ' K, Phone1 L and Email M. With a member-type sort, Status is skipped, so
                    ' Phone1 is K and Email is L.
                    PostCodeCol = NextCol
                    N = Asc(NextCol) - 64
                    N = N + 1
                    NextCol = Chr(64 + N)
                    If Not SortByMemberType Then
                        StatusCol = NextCol
                        N = Asc(NextCol) - 64
                        N = N + 1
                        NextCol = Chr(64 + N)
                    End If
                    Phone1Col = NextCol
                    N = Asc(NextCol) - 64
                    N = N + 1
                    NextCol = Chr(64 + N)
                    EmailCol = NextCol
                End If

            End If

            ' Chosen columns are packed left to right in a fixed field order, so each selected
            ' field takes the next letter. For example, choosing first name, email and list 2
            ' gives A, B and C. The six fields can reach at most F. Fields that were not selected
            ' keep an empty letter and are never written.
            If SelectColumns Then 'Columns chosen in the FilterAddr2 window
                FstNameCol = ""
                LstNameCol = ""
                EmailCol = ""
                List1Col = ""
                List2Col = ""
                List3Col = ""
                sX = "ABCDEFGHI"
                N = 1
                If FilterAddr2.InclFstName Then
                    FstNameCol = Mid(sX, N, 1)
                    N = N + 1
                End If

                If FilterAddr2.InclLstName Then
                    LstNameCol = Mid(sX, N, 1)
                    N = N + 1
                End If

                If FilterAddr2.InclEmail Then
                    EmailCol = Mid(sX, N, 1)
                    N = N + 1
                End If

                If FilterAddr2.InclList1 Then
                    List1Col = Mid(sX, N, 1)
                    N = N + 1
                End If

                If FilterAddr2.InclList2 Then
                    List2Col = Mid(sX, N, 1)
                    N = N + 1
                End If

                If FilterAddr2.InclList3 Then
                    List3Col = Mid(sX, N, 1)
                    N = N + 1
                End If
            End If

        End If

        ' The details layout is fixed from A to V. Customer cards (CardType "C") get three more
        ' columns, W to Y, for balance, last payment date and sales total.
        If RptNo = "RPTDTL" Then   'Report all details for Members

            IDCol = "A"
            LastNameCol = "B"
            FirstNameCol = "C"
            Addr1Col = "D"
            Addr2Col = "E"
            Addr3Col = "F"
            Addr4Col = "G"
            CityCol = "H"
            StateCol = "I"
            PostCodeCol = "J"
            Phone1Col = "K"
            Phone2Col = "L"
            ContactCol = "M"
            CardIDCol = "N"
            IdentifiersCol = "O"
            List1Col = "P"
            List2Col = "Q"
            List3Col = "R"
            Field1Col = "S"
            Field2Col = "T"
            Field3Col = "U"
            EmailCol = "V"
            If CardType = "C" Then
                BalanceCol = "W"
                LastPmtDateCol = "X"
                AllSalesCol = "Y"
            End If

        End If

        ' The applicants layout uses columns A to F.
        If RptNo = "RPTAPP" Then 'Report all Member Applicants

            IDCol = "A"
            FirstNameCol = "B"
            LastNameCol = "C"
            StatusCol = "D"
            RefNameCol = "E"
            NotesCol = "F"

        End If

        TotSortSub = 0
        SortSub = 0
        ' Each card gives at most one sort line, so TotCardSub entries are enough. Entries above
        ' TotSortSub stay empty.
        ReDim SortLine(TotCardSub)

        ' Without a group sort, a line is a 15-character key slot, 35 for the name, 15 for the
        ' ident and 5 for the card subscript, so SortLen = 70. With a group sort there is no ident
        ' slot: 15 + 35 + 5 = 55. In both cases the subscript sits in the last 5 characters, which
        ' is where the report loop reads it back.
        If SortIdent = 0 Then
            IdentWidth = 15
            SortLen = 15 + CustNameWidth + IdentWidth + 5
        Else
            SortLen = 15 + CustNameWidth + 5

        End If

        For CardSub = 1 To TotCardSub 'CardBlock

            If CardSub = 1 Then
                Progress.PBar.Minimum = 0 ' PrgStart
                Progress.PBar.Maximum = TotCardSub ' PrgLimit
                Progress.Text = "Sorting Members ..."
                Progress.Show()
                ProgressShowing = True
            End If

            Okay = True

            ' Identifier filter: each letter in sSelectedIdents is looked up in the card's
            ' identifier string and the matches are counted. The card is dropped when none match,
            ' or when MustHaveAll is set and some are missing. For example, selection "AB" with
            ' card identifiers "BC" gives 1 match, so the card stays only when MustHaveAll is not
            ' set.
            If sSelectedIdents <> "" Then
                N = 0
                For I = 1 To Len(sSelectedIdents)
                    sX = Mid(sSelectedIdents, I, 1)
                    If InStr(CrdIdentifiers(CardSub), sX) > 0 Then
                        N = N + 1
                    End If
                Next
                If (N = 0) Or (MustHaveAll And N < Len(sSelectedIdents)) Then Okay = False
            End If

            ' A card must also hold the chosen entry in the chosen list. An ID of 0 skips this
            ' test.
            If SelectedListNbr = 1 And SelectedListID > 0 And CrdList1(CardSub) <> SelectedListID Then Okay = False

            If SelectedListNbr = 2 And SelectedListID > 0 And CrdList2(CardSub) <> SelectedListID Then Okay = False

            If SelectedListNbr = 3 And SelectedListID > 0 And CrdList3(CardSub) <> SelectedListID Then Okay = False

            If Okay Then

                ' The member type is looked up as in the width scan, taking the first matching
                ' entry. When nothing matches, the slot in the sort line stays blank.
                If SortByMemberType Then
                    If MemberBoxNbr = 1 Then XListID = CrdList1(CardSub)
                    If MemberBoxNbr = 2 Then XListID = CrdList2(CardSub)
                    If MemberBoxNbr = 3 Then XListID = CrdList3(CardSub)
                    sCustMemberType = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr And CustomListID(I) = XListID Then
                            sCustMemberType = CustomListText(I) '
                            Exit For
                        End If
                    Next I
                Else
                    sCustMemberType = Space(15)
                End If

                ' The second address's post code is used only when UseAddress is 2 and that code
                ' is not empty; otherwise the first address's code is used.
                If SortByPostCode Then
                    sTxt = CrdPostCode(CardSub)
                    If UseAddress = 2 And CrdPostCode2(CardSub) <> "" Then
                        sTxt = CrdPostCode2(CardSub)
                    End If
                    sCrtPostCode = sTxt
                End If

                ' Fields are padded into fixed positions, so comparing whole lines as text
                ' compares the main key first and the other slots only as tie-breakers. Sort by
                ' name: name 1-35, type 36-50, ident 51-65. Sort by ID: ident 1-15, type 16-30,
                ' name 31-65. Sort by member type or post code: key 1-15, name 16-50, ident 51-65.
                If SortIdent = 0 Then
                    sXIdent = Left(CrdIdent(CardSub), IdentWidth)
                    sCrtCustName = Left(CrdLastName(CardSub), CustNameWidth)
                    KK = LTrim(Str(CardSub))
                    SortSub = SortSub + 1
                    SortLine(SortSub) = Space(SortLen)
                    If SortbyCust Then
                        Mid(SortLine(SortSub), 1, CustNameWidth) = sCrtCustName
                        Mid(SortLine(SortSub), CustNameWidth + 1, 15) = Left(sCustMemberType, 15)
                        Mid(SortLine(SortSub), CustNameWidth + 15 + 1, IdentWidth) = sXIdent
                    End If
                    If SortbyCustID Then
                        Mid(SortLine(SortSub), 1, IdentWidth) = sXIdent
                        Mid(SortLine(SortSub), 15 + 1, 15) = Left(sCustMemberType, 15)
                        Mid(SortLine(SortSub), 15 + 15 + 1, CustNameWidth) = sCrtCustName
                    End If
                    If SortByMemberType Then
                        Mid(SortLine(SortSub), 1, 15) = Left(sCustMemberType, 15)
                        Mid(SortLine(SortSub), 15 + 1, CustNameWidth) = sCrtCustName
                        Mid(SortLine(SortSub), 15 + CustNameWidth + 1, IdentWidth) = sXIdent
                    End If
                    If SortByPostCode Then
                        Mid(SortLine(SortSub), 1, 15) = Left(sCrtPostCode, 15)
                        Mid(SortLine(SortSub), 15 + 1, CustNameWidth) = sCrtCustName
                        Mid(SortLine(SortSub), 15 + CustNameWidth + 1, IdentWidth) = sXIdent
                    End If
                    ' The card subscript goes into positions 66-70 whatever the sort. For example,
                    ' card 123 is written as "123" at position 66 and positions 69-70 stay blank.
                    ' The report loop later reads it back from position 66.
                    Mid(SortLine(SortSub), CustNameWidth + 15 + IdentWidth + 1, 5) = KK
                    TotSortSub = SortSub
                    ' Both branches give "A", so every sort runs in ascending order.
                    If SortbyCust Or SortbyCustID Then
                        sSortOrder = "A" 'Ascending order
                    Else
                        sSortOrder = "A"
                    End If
                Else

                    ' Group sort layout: the category text for the card's chosen list goes in
                    ' 1-15, the last name in 16-50 and the subscript in 51-55. The category is
                    ' found by ID alone, taking the first list entry with that ID.
                    sCrtCustName = Left(CrdLastName(CardSub), CustNameWidth)

                    If SortIdent = 1 Then XListID = CrdList1(CardSub)
                    If SortIdent = 2 Then XListID = CrdList2(CardSub)
                    If SortIdent = 3 Then XListID = CrdList3(CardSub)
                    XCustCategyName = ""
                    For I = 1 To TotListSub
                        If CustomListID(I) = XListID Then
                            XCustCategyName = CustomListText(I)
                            Exit For
                        End If
                    Next I
                    KK = LTrim(Str(CardSub))
                    SortSub = SortSub + 1
                    SortLine(SortSub) = Space(SortLen)
                    Mid(SortLine(SortSub), 1, 15) = Left(XCustCategyName, 15)
                    Mid(SortLine(SortSub), 16, CustNameWidth) = sCrtCustName
                    Mid(SortLine(SortSub), 15 + CustNameWidth + 1, 5) = KK
                    TotSortSub = SortSub
                End If

            End If    'Rec meets selection criteria

            ' The bar follows SortSub, the count of cards kept so far. DoEvents lets the progress
            ' window repaint during the scan.
            Progress.PBar.Value = SortSub
            Application.DoEvents()


        Next CardSub

        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If

        ' When every card was filtered out, the user is told and nothing is written. Otherwise the
        ' lines are sorted, an output file is requested and the sheet is filled.
        If TotSortSub = 0 Then
            sTxt = "No Members found using your current selections "
            iMsgR = Microsoft.VisualBasic.MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            Call MainWrapup()
        Else

            Call QSort(SortLine, 1, TotSortSub, sSortOrder)

            ' The output is always an Excel workbook. Cancelling the file prompt ends the run
            ' here.
            OutputFileType = "EXCEL"
            Call GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay Then
                ExcelFile = True 'Always True
                ExcelOutputFile = True
            Else
                Exit Sub
            End If

            ' OpenExcelFile supplies the application, workbook and sheet that the rest of the
            ' module uses. Writing starts at row 1, where DoNewPage puts the heading.
            Call OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
            XLRow = 1

            ExcelFile = True
            ShowPrtDialog = False

            For SortSub = 1 To TotSortSub 'ReportLoop

                If SortSub = 1 Then
                    Progress.PBar.Minimum = 0 ' PrgStart
                    Progress.PBar.Maximum = TotSortSub ' PrgLimit
                    If PrintToFile Then
                        Progress.Text = "Writing to Excel ..."
                    End If
                    Progress.Show()
                    ProgressShowing = True
                End If


                ' The heading is drawn before the first row while NeedHdg is still set, and again
                ' whenever NewPageFlag asks for a new page. DoNewPage also decides the row where
                ' data starts.
                If (PrintToFile And NeedHdg) Or NewPageFlag Then
                    Call DoNewPage()
                End If

                If PrtCancelled Then Exit For

                ' Demo runs stop once more than 20 lines are written, putting the sCeasePrinting
                ' text below the last row, unless Lorlaro is set.
                If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                    XLRow = XLRow + 1
                    XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                    Exit For
                End If

                ' The card subscript is read back from the last five characters of the sort line;
                ' Val ignores the trailing blanks, so "123  " gives 123. Everything below is read
                ' from the card arrays at that subscript, not from the sort line.
                CrtSub = Val(Mid(SortLine(SortSub), SortLen - 4))
                XCrdCardStrUID = CrdCardStrUID(CrtSub)
                XListID = CrdList1(CrtSub)
                ' FindListText returns each list's text for the card's ID in sX. The member status
                ' comes from the list picked by MemberBoxNbr and is cut to 20 characters below.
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

                sCrtField1 = CrdField1(CrtSub)
                ' Custom fields whose defined name contains "DATE" are passed through
                ' CheckForValidDate before output.
                If UCase(DefinedCustFld1Name).Contains("DATE") Then
                    Call CheckForValidDate(sCrtField1)
                End If
                sCrtField2 = CrdField2(CrtSub)
                If UCase(DefinedCustFld2Name).Contains("DATE") Then
                    Call CheckForValidDate(sCrtField2)
                End If
                sCrtField3 = CrdField3(CrtSub)
                If UCase(DefinedCustFld3Name).Contains("DATE") Then
                    Call CheckForValidDate(sCrtField3)
                End If
                If MemberBoxNbr = 1 Then sCrtStatus = Left(sCrtList1, 20)
                If MemberBoxNbr = 2 Then sCrtStatus = Left(sCrtList2, 20)
                If MemberBoxNbr = 3 Then sCrtStatus = Left(sCrtList3, 20)

                ' The applicants report keeps only cards whose status text is exactly "Applicant".
                ' Other rows are skipped but still advance the progress bar.
                Okay = True
                If RptNo = "RPTAPP" Then 'Report all Member Applicants
                    If sCrtStatus <> "Applicant" Then Okay = False
                End If

                If Okay Then

                    If RptNo = "RPTAPP" Then 'Report all Member Applicants
                        sCrtReferredBy = "REFERRED BY:"
                        ' After the call, the referrer text is read back from sNotes and written
                        ' in the Referred By column.
                        Call GetReferredBy(sCrtReferredBy, XCrdCardStrUID, CLCardRecUID, CLNotes, sNotes, ExCardSub, CrdIdent, CrdFirstName, CrdLastName, TotCardSub)
                        sExRefNamesList = sNotes
                    End If

                    XCrdCardStrUID = CrdCardStrUID(CrtSub)
                    sCrtIdent = CrdIdent(CrtSub)
                    sCrtIdentifiers = CrdIdentifiers(CrtSub)
                    sCrtLastName = CrdLastName(CrtSub)
                    sCrtFirstName = CrdFirstName(CrtSub)

                    ' Uses the same address-set choice as the width scan, and now also takes the
                    ' two phone numbers from the chosen set.
                    If UseAddress = 1 Then
                        sCrtAddr1 = RTrim(CrdAddr1(CrtSub))
                        sCrtAddr2 = RTrim(CrdAddr2(CrtSub))
                        sCrtAddr3 = RTrim(CrdAddr3(CrtSub))
                        sCrtAddr4 = RTrim(CrdAddr4(CrtSub))
                        sCrtAddr5 = RTrim(CrdAddr5(CrtSub))
                        sCrtCity = CrdCity(CrtSub)
                        sCrtState = CrdState(CrtSub)
                        sCrtPhone1 = CrdPhone1(CrtSub)
                        sCrtPhone2 = CrdPhone2(CrtSub)
                    Else
                        sCrtAddr1 = RTrim(CrdAddr12(CrtSub))
                        sCrtAddr2 = RTrim(CrdAddr22(CrtSub))
                        sCrtAddr3 = RTrim(CrdAddr32(CrtSub))
                        sCrtAddr4 = RTrim(CrdAddr42(CrtSub))
                        sCrtAddr5 = RTrim(CrdAddr52(CrtSub))
                        sCrtCity = CrdCity2(CrtSub)
                        sCrtState = CrdState2(CrtSub)
                        sCrtPhone1 = CrdPhone12(CrtSub)
                        sCrtPhone2 = CrdPhone22(CrtSub)
                    End If

                    sTxt = CrdPostCode(CrtSub)
                    If UseAddress = 2 And CrdPostCode2(CrtSub) <> "" Then
                        sTxt = CrdPostCode2(CrtSub)
                    End If
                    sCrtPostCode = sTxt

                    sX = sCrtAddr1
                    If sCrtAddr2 <> "" Then sX = sX & ", " & LTrim(sCrtAddr2)
                    If sCrtAddr3 <> "" Then sX = sX & ", " & LTrim(sCrtAddr3)
                    If sCrtAddr4 <> "" Then sX = sX & ", " & LTrim(sCrtAddr4)
                    If RptNo = "RPTDTL" Then
                        N = Hdg4Tab - Hdg3Tab
                        If N > 0 Then sCrtAddress = Left(sX, N - 2)
                    Else
                        sCrtAddress = sX
                    End If
                    ' Line feeds are removed so that a multi-line address stays on one line in its
                    ' cell.
                    sCrtAddress = Replace(sCrtAddress, Chr(10), "")
                    ' City, state and post code are joined the same way, skipping an empty state
                    ' or post code.
                    sX = sCrtCity
                    If sCrtState <> "" Then sX = sX & ", " & sCrtState
                    If sCrtPostCode <> "" Then sX = sX & ", " & sCrtPostCode
                    sCrtCityState = sX

                    sCrtContact = CrdContact(CrtSub)
                    sCrtEmail = CrdEmail(CrtSub)
                    sCrtIdent = CrdIdent(CrtSub)
                    sCrtLastSaleDate = CrdLastSaleDate(CrtSub)
                    sCrtNamSince = CrdSinceDate(CrtSub)
                    sCrtNotes = CrdNotes(CrtSub)
                    ' Notes are cut at the first "REFERRED" in any case, so referral text kept in
                    ' the notes is not repeated in the Notes column; "Keen. Referred by a friend"
                    ' becomes "Keen. ".
                    N = InStr(UCase(sCrtNotes), "REFERRED")
                    If N > 0 Then sCrtNotes = Left(sCrtNotes, N - 1)
                    ' Payment days of zero or less show as empty.
                    If CrdDaysToPay(CrtSub) > 0 Then sCrtWorkDays = CrdDaysToPay(CrtSub) Else sCrtWorkDays = ""
                    sCrtOnHold = CrdOnHold(CrtSub)

                    ' PrepareFigs formats each money value to 2 decimals within NbrWdth. When
                    ' Currsn comes back non-empty, it is put in front of the balance and the sales
                    ' total, but not the credit limit.
                    FmtStr = CrdBalance(CrtSub)
                    Call PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, Currsn, FmtBrktFound)
                    sX = Replace(FmtStr, " ", "")
                    sXCrtBalance = FmtStr
                    If Currsn <> "" Then sXCrtBalance = Currsn & sXCrtBalance

                    FmtStr = CustTotalSales(CrtSub)
                    Call PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, Currsn, FmtBrktFound)
                    sX = Replace(FmtStr, " ", "")
                    sCrtTotalSales = FmtStr
                    If Currsn <> "" Then sCrtTotalSales = Currsn & sCrtTotalSales

                    FmtStr = CrdCreditLimit(CrtSub)
                    Call PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, Currsn, FmtBrktFound)
                    sX = Replace(FmtStr, " ", "")
                    sCrtCreditLimit = FmtStr
                    sXCrtLastPmtDate = CustLastPmtDate(CrtSub)

                    ' Rows are written only when PrintToFile is set. The leading apostrophe on
                    ' IDs, list texts and custom fields makes Excel store them as text, so leading
                    ' zeros and date-like values are kept as typed.
                    If PrintToFile Then

                        If RptNo = "RPTDTL" Then
                            XLWS.Cells(XLRow, IDCol).Value = "'" & sCrtIdent
                            XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                            XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName
                            XLWS.Cells(XLRow, Addr1Col).Value = sCrtAddr1
                            XLWS.Cells(XLRow, Addr2Col).Value = sCrtAddr2
                            XLWS.Cells(XLRow, Addr3Col).Value = sCrtAddr3
                            XLWS.Cells(XLRow, Addr4Col).Value = sCrtAddr4
                            XLWS.Cells(XLRow, CityCol).Value = sCrtCity
                            XLWS.Cells(XLRow, StateCol).Value = sCrtState
                            XLWS.Cells(XLRow, PostCodeCol).Value = sCrtPostCode
                            XLWS.Cells(XLRow, Phone1Col).Value = sCrtPhone1
                            XLWS.Cells(XLRow, Phone2Col).Value = sCrtPhone2
                            XLWS.Cells(XLRow, ContactCol).Value = sCrtContact
                            XLWS.Cells(XLRow, CardIDCol).Value = "'" & sCrtIdent
                            XLWS.Cells(XLRow, IdentifiersCol).Value = sCrtIdentifiers
                            XLWS.Cells(XLRow, List1Col).Value = "'" & sCrtList1
                            XLWS.Cells(XLRow, List2Col).Value = "'" & sCrtList2
                            XLWS.Cells(XLRow, List3Col).Value = "'" & sCrtList3
                            XLWS.Cells(XLRow, Field1Col).Value = "'" & sCrtField1
                            XLWS.Cells(XLRow, Field2Col).Value = "'" & sCrtField2
                            XLWS.Cells(XLRow, Field3Col).Value = "'" & sCrtField3
                            XLWS.Cells(XLRow, EmailCol).Value = sCrtEmail
                            If CardType = "C" Then
                                XLWS.Cells(XLRow, BalanceCol).Value = sXCrtBalance
                                If sXCrtLastPmtDate <> "" Then XLWS.Cells(XLRow, LastPmtDateCol).Value = "'" & sXCrtLastPmtDate
                                XLWS.Cells(XLRow, AllSalesCol).Value = sCrtTotalSales
                            End If
                            ' TotLines counts rows written since the page was started and drives
                            ' the demo limit. j counts the members written, for the summary line.
                            XLRow = XLRow + 1
                            TotLines = TotLines + 1
                            j = j + 1
                            SomethingPrinted = True
                        End If

                        If RptNo = "RPTAPP" Then
                            XLWS.Cells(XLRow, IDCol).Value = "'" & sCrtIdent
                            XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName
                            XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                            XLWS.Cells(XLRow, StatusCol).Value = sCrtStatus
                            XLWS.Cells(XLRow, RefNameCol).Value = sExRefNamesList
                            XLWS.Cells(XLRow, NotesCol).Value = sCrtNotes
                            ' Each applicant takes two rows, leaving a blank row between entries.
                            XLRow = XLRow + 2
                            TotLines = TotLines + 2
                            j = j + 1
                            SomethingPrinted = True
                        End If

                        If RptNo = "RPTADD" Then
                            ' Default address layout: the first two columns follow the sort. A
                            ' member-type sort writes the status into the ID column and leaves out
                            ' the separate Status column.
                            If SelectColumns = False Then
                                If SortbyCustID Then
                                    XLWS.Cells(XLRow, IDCol).Value = "'" & sCrtIdent
                                    XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                                Else
                                    If SortByMemberType Then
                                        XLWS.Cells(XLRow, IDCol).Value = sCrtStatus
                                        XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                                    Else
                                        XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                                        XLWS.Cells(XLRow, IDCol).Value = "'" & sCrtIdent
                                    End If
                                End If
                                XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName
                                If Not SplitAddress Then
                                    XLWS.Cells(XLRow, AddressCol).Value = sCrtAddress
                                    XLWS.Cells(XLRow, CityCol).Value = sCrtCityState
                                Else
                                    XLWS.Cells(XLRow, Addr1Col).Value = sCrtAddr1
                                    XLWS.Cells(XLRow, Addr2Col).Value = sCrtAddr2
                                    XLWS.Cells(XLRow, Addr3Col).Value = sCrtAddr3
                                    XLWS.Cells(XLRow, Addr4Col).Value = sCrtAddr4
                                    XLWS.Cells(XLRow, CityCol).Value = sCrtCity
                                    XLWS.Cells(XLRow, StateCol).Value = sCrtState
                                    XLWS.Cells(XLRow, PostCodeCol).Value = sCrtPostCode
                                End If
                                If Not SortByMemberType Then XLWS.Cells(XLRow, StatusCol).Value = sCrtStatus
                                XLWS.Cells(XLRow, Phone1Col).Value = "'" & sCrtPhone1
                                XLWS.Cells(XLRow, EmailCol).Value = sCrtEmail
                                XLRow = XLRow + 1
                            End If 'not SelectColumns

                            ' The chosen-column layout writes only the fields that were given a
                            ' letter.
                            If SelectColumns Then
                                If FstNameCol <> "" Then XLWS.Cells(XLRow, FstNameCol).Value = sCrtFirstName
                                If LstNameCol <> "" Then XLWS.Cells(XLRow, LstNameCol).Value = sCrtLastName
                                If EmailCol <> "" Then XLWS.Cells(XLRow, EmailCol).Value = sCrtEmail
                                If List1Col <> "" Then XLWS.Cells(XLRow, List1Col).Value = sCrtList1
                                If List2Col <> "" Then XLWS.Cells(XLRow, List2Col).Value = sCrtList2
                                If List3Col <> "" Then XLWS.Cells(XLRow, List3Col).Value = sCrtList3
                                XLRow = XLRow + 1
                            End If

                            TotLines = TotLines + 1
                            j = j + 1
                            SomethingPrinted = True

                        End If 'RptNo=

                    End If 'PrintToFile   Excel file

                End If 'Okay

                Progress.PBar.Value = SortSub
                Application.DoEvents()


            Next SortSub 'ReportLoop

            ' A cancelled print skips the summary and the font change; MainWrapup still runs.
            If Not PrtCancelled Then

                If SomethingPrinted Then

                    ' The summary goes one row below the data, and only when more than one member
                    ' was written. For example, 12 members, list "Status" with entry "Active" and
                    ' a sort by name give "12 Members selected by Status = Active, sorted by
                    ' Member Name".
                    If j > 1 Then

                        sTxt1 = "selected by "
                        sTxt2 = "sorted by "
                        XLRow = XLRow + 1
                        sX = j & " Members "
                        If SelectedListNbr > 0 And SelectedListID > 0 Then
                            sX = sX & sTxt1 & SelectedListName & " = " & SelectedListText & ", "
                        End If
                        If SortIdent > 0 Then
                            sX = sX & sTxt2 & SelectedSortCatgy
                        Else
                            sX = sX & sTxt2
                            If SortbyCust Then sX = sX & "Member Name"
                            If SortbyCustID Then sX = sX & "Member ID"
                            If SortByPostCode Then sX = sX & "Post Code"
                            If SortByMemberType Then sX = sX & "Member Type"
                        End If
                        XLWS.Cells(XLRow, "A").Value = sX

                    End If

                    With XLWS
                        ' Font size 10 is applied from the first data row, recorded by DoNewPage,
                        ' down to the summary row and across to the last header column.
                        .Range(.Cells(FirstDataRow, "A"), .Cells(XLRow, sLastCol)).Font.Size = 10
                    End With

                Else

                    sTxt = "No output to print for Report "
                    iMsgR = Microsoft.VisualBasic.MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")

                End If

            End If

            Call MainWrapup()

        End If  'System has one or more records on DBase

        Exit Sub

' Shows Err.Description and then resumes with the statement after the one that failed.
ErrorTrap:

        sHdg = "Error Message"
        sTxt = "An error has occurred" & " - " & Err.Description

        iMsgR = Microsoft.VisualBasic.MsgBox(sTxt, , sHdg)

        Resume Next

    End Sub

    ''' <summary>
    ''' Draws the page heading through ReportHeading. While nothing has been written yet, it also
    ''' lays out the header row: widths, labels, bold, bottom border, filter and frozen panes. It
    ''' ends by recording FirstDataRow for the final font change.
    ''' </summary>
    Private Sub DoNewPage()

        TotLines = 0
        ReportDATE = ""

        ' The title is chosen by report, and the chosen list entry and identifiers are appended to
        ' it.
        If RptNo = "RPTAPP" Then 'Report all Member Applicants
            HdgText = "Member Applicants"
        Else
            If RptNo = "RPTADD" Then HdgText = "Member Addresses"
            If RptNo = "RPTDTL" Then HdgText = "Member Details"
        End If

        If SelectedListText <> "" Then
            HdgText = HdgText & " - " & SelectedListText
        End If
        If sSelectedIdents <> "" Then
            ' A single identifier letter is shown with its label. Its position in the alphabet
            ' indexes IDFLabel, so "C" gives 67 - 64 = 3.
            If Len(sSelectedIdents) = 1 Then
                N = Asc(sSelectedIdents) - 64
                HdgText = HdgText & " - Identifier " & sSelectedIdents & " (" & IDFLabel(N) & ")"
            Else
                HdgText = HdgText & " - Identifiers " & sSelectedIdents
            End If
        End If

        ' MergeCols is the pair of columns passed to ReportHeading with the heading text, chosen
        ' per report and layout.
        If ExcelFile Then

            If RptNo = "RPTADD" Then   'Report member addresses
                If SelectColumns Then
                    MergeCols = "BD"
                Else
                    MergeCols = "DF"
                End If
            ElseIf RptNo = "RPTDTL" Then   'Report all details for Members
                MergeCols = "EG"
            ElseIf RptNo = "RPTAPP" Then 'Report all Member Applicants
                MergeCols = "CE"
            End If

        End If

        ' After this call, TotLines is used as the header row number below.
        Call ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        ' When printing was cancelled, nothing more is laid out.
        If PrtCancelled Then

        ElseIf Not SomethingPrinted Then

            ' Headers are laid out only on the first page, before any row has been written; later
            ' pages get just the heading.
            XLRow = TotLines
            XLCol = 1

            XLWS.ResetAllPageBreaks()
            ' All page breaks are reset and one vertical break is added at the cell in row 52,
            ' column 14 (N).
            XLWS.VPageBreaks.Add(XLWS.Cells(52, 14))

            ' The sheet is fitted to one page wide and any number of pages tall. Excel applies
            ' FitToPages only when Zoom is False.
            XLWS.PageSetup.FitToPagesTall = False
            XLWS.PageSetup.FitToPagesWide = 1
            XLWS.PageSetup.Zoom = False
            XLWS.PageSetup.BottomMargin = 1

            ' The address header labels match the column letters set in ReportDetails, including
            ' the switch of first column for an ID or member-type sort. sLastCol records the
            ' rightmost column for the formatting that follows.
            If RptNo = "RPTADD" Then   'Report member addresses
                If SelectColumns = False Then
                    XLWS.Columns("A:A").ColumnWidth = 12
                    XLWS.Columns("B:B").ColumnWidth = 20
                    XLWS.Range(XLWS.Cells(XLRow, "C"), XLWS.Cells(XLRow, "E")).ColumnWidth = 15
                    XLWS.Range(XLWS.Cells(XLRow, "F"), XLWS.Cells(XLRow, "H")).ColumnWidth = 20
                    If SortbyCustID Then
                        XLWS.Cells(XLRow, IDCol).Value = "CardID"
                        XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
                    Else
                        If SortByMemberType Then
                            XLWS.Cells(XLRow, IDCol).Value = MemberBoxName
                            XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
                        Else
                            XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
                            XLWS.Cells(XLRow, IDCol).Value = "CardID"
                        End If
                    End If
                    XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
                    If Not SplitAddress Then
                        XLWS.Cells(XLRow, AddressCol).Value = "Address"
                        XLWS.Cells(XLRow, CityCol).Value = "City, State"
                        If Not SortByMemberType Then XLWS.Cells(XLRow, StatusCol).Value = "Member Status"
                        XLWS.Cells(XLRow, Phone1Col).Value = "Phone1"
                        XLWS.Cells(XLRow, EmailCol).Value = "Email Address"
                        sLastCol = EmailCol
                    Else
                        XLWS.Columns(StateCol & ":" & PostCodeCol).ColumnWidth = 8
                        XLWS.Cells(XLRow, Addr1Col).Value = "Addr1"
                        XLWS.Cells(XLRow, Addr2Col).Value = "Addr2"
                        XLWS.Cells(XLRow, Addr3Col).Value = "Addr3"
                        XLWS.Cells(XLRow, Addr4Col).Value = "Addr4"
                        XLWS.Cells(XLRow, CityCol).Value = "City"
                        XLWS.Cells(XLRow, StateCol).Value = "State"
                        XLWS.Cells(XLRow, PostCodeCol).Value = "PostCode"
                        If Not SortByMemberType Then XLWS.Cells(XLRow, StatusCol).Value = "Member Status"
                        XLWS.Cells(XLRow, Phone1Col).Value = "Phone1"
                        XLWS.Cells(XLRow, EmailCol).Value = "Email Address"
                        sLastCol = EmailCol
                    End If
                End If 'not SelectColumns

                ' In chosen-column mode each selected field gets a label and a width. sLastCol
                ' ends on the last selected letter, because the letters were assigned in this same
                ' order.
                If SelectColumns Then

                    If FstNameCol <> "" Then
                        XLWS.Cells(XLRow, FstNameCol).Value = "First Name"
                        XLWS.Columns(FstNameCol & ":" & FstNameCol).ColumnWidth = 20
                        sLastCol = FstNameCol
                    End If

                    If LstNameCol <> "" Then
                        XLWS.Cells(XLRow, LstNameCol).Value = "Last Name"
                        XLWS.Columns(LstNameCol & ":" & LstNameCol).ColumnWidth = 20
                        sLastCol = LstNameCol
                    End If

                    If EmailCol <> "" Then
                        XLWS.Cells(XLRow, EmailCol).Value = "Email Address"
                        XLWS.Columns(EmailCol & ":" & EmailCol).ColumnWidth = 30
                        sLastCol = EmailCol
                    End If

                    If List1Col <> "" Then
                        XLWS.Cells(XLRow, List1Col).Value = "List 1"
                        XLWS.Columns(List1Col & ":" & List1Col).ColumnWidth = 15
                        sLastCol = List1Col
                    End If

                    If List2Col <> "" Then
                        XLWS.Cells(XLRow, List2Col).Value = "List 2"
                        XLWS.Columns(List2Col & ":" & List2Col).ColumnWidth = 15
                        sLastCol = List2Col
                    End If

                    If List3Col <> "" Then
                        XLWS.Cells(XLRow, List3Col).Value = "List 3"
                        XLWS.Columns(List3Col & ":" & List3Col).ColumnWidth = 15
                        sLastCol = List3Col
                    End If

                End If

            ElseIf RptNo = "RPTDTL" Then   'Report all details for Members


                XLWS.Columns("A:A").ColumnWidth = 12
                XLWS.Columns("B:B").ColumnWidth = 20
                XLWS.Range(XLWS.Cells(XLRow, "D"), XLWS.Cells(XLRow, "F")).ColumnWidth = 15
                ' The columns from City through AA are set narrow, and then AA and AB are set
                ' wider. For customer cards, balance is right-aligned and the columns from last
                ' payment date to AB are left-aligned.
                XLWS.Columns(CityCol & ":AA").ColumnWidth = 12
                XLWS.Columns("AA:AB").ColumnWidth = 30

                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, ContactCol)).HorizontalAlignment = Excel.Constants.xlLeft

                XLWS.Range(XLWS.Cells(XLRow, List1Col), XLWS.Cells(XLRow, Field3Col)).HorizontalAlignment = Excel.Constants.xlLeft

                If CardType = "C" Then
                    XLWS.Columns(BalanceCol & ":" & BalanceCol).HorizontalAlignment = Excel.Constants.xlRight
                    XLWS.Columns(LastPmtDateCol & ":AB").HorizontalAlignment = Excel.Constants.xlLeft
                End If


                XLWS.Cells(XLRow, IDCol).Value = "Member ID"
                XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
                XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
                XLWS.Cells(XLRow, Addr1Col).Value = "Addr1"
                XLWS.Cells(XLRow, Addr2Col).Value = "Addr2"
                XLWS.Cells(XLRow, Addr3Col).Value = "Addr3"
                XLWS.Cells(XLRow, Addr4Col).Value = "Addr4"
                XLWS.Cells(XLRow, CityCol).Value = "City"
                XLWS.Cells(XLRow, StateCol).Value = "State"
                XLWS.Cells(XLRow, PostCodeCol).Value = "PostCode"
                XLWS.Cells(XLRow, Phone1Col).Value = "Phone1"
                XLWS.Cells(XLRow, Phone2Col).Value = "Phone2"
                XLWS.Cells(XLRow, ContactCol).Value = "Contact"
                XLWS.Cells(XLRow, CardIDCol).Value = "CardID"
                XLWS.Cells(XLRow, IdentifiersCol).Value = "Identifiers"
                ' The list and field headers use the names defined for the custom lists and
                ' fields.
                XLWS.Cells(XLRow, List1Col).Value = CustomList1Name
                XLWS.Cells(XLRow, List2Col).Value = CustomList2Name
                XLWS.Cells(XLRow, List3Col).Value = CustomList3Name
                XLWS.Cells(XLRow, Field1Col).Value = CustomCustField1Name
                XLWS.Cells(XLRow, Field2Col).Value = CustomCustField2Name
                XLWS.Cells(XLRow, Field3Col).Value = CustomCustField3Name
                XLWS.Cells(XLRow, EmailCol).Value = "Email Address"
                sLastCol = EmailCol


                If CardType = "C" Then
                    XLWS.Cells(XLRow, BalanceCol).Value = "Balance"
                    XLWS.Cells(XLRow, LastPmtDateCol).Value = "Last PmtDate"
                    XLWS.Cells(XLRow, AllSalesCol).Value = "All Sales"
                    ' For customer cards the header row extends to the sales total column.
                    sLastCol = AllSalesCol
                End If


            ElseIf RptNo = "RPTAPP" Then 'Report all Member Applicants

                ' Applicants widths: A is 12, B is 20, and C through Notes are 20.
                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "A")).ColumnWidth = 12
                XLWS.Range(XLWS.Cells(XLRow, "B"), XLWS.Cells(XLRow, "B")).ColumnWidth = 20
                XLWS.Range(XLWS.Cells(XLRow, "C"), XLWS.Cells(XLRow, NotesCol)).ColumnWidth = 20

                XLWS.Cells(XLRow, IDCol).Value = "Member ID"
                XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
                XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
                XLWS.Cells(XLRow, RefNameCol).Value = "Referred By"
                XLWS.Cells(XLRow, NotesCol).Value = "Notes"
                sLastCol = NotesCol

            End If

            'Set headings
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Font.Bold = True
            ' The header row from A to sLastCol gets bold text, a bottom border and an AutoFilter.
            ' The row below is set back to normal weight so that data rows do not pick up the
            ' bold.
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous

            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).AutoFilter(Field:=1)

            XLRow = XLRow + 1
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Font.Bold = False

        End If

        CustPerPage = 0

        ' Selecting the first data cell in column A before FreezePanes freezes only the rows above
        ' it, so the headers stay visible while scrolling.
        sX = "A" & XLRow
        XLWS.Range(sX, sX).Select()

        XLAPP.ActiveWindow.FreezePanes = True
        FirstDataRow = XLRow

    End Sub

    ''' <summary>
    ''' Reads every sales invoice in the date range through the AccountRight SDK, in pages of 100.
    ''' It then adds each invoice's total to its card's CustTotalSales and keeps the latest payment
    ''' date in CustLastPmtDate. Okay is set False when the user stops after a read error.
    ''' </summary>
    Private Sub ReadSalesHistory(ByRef CrdCardStrUID() As String, ByRef CustTotalSales() As Decimal, ByRef TotCardSub As Short)

        Dim XInvoices As PagedCollection(Of Invoice)

        ' The service is built from the shared API configuration and tokens. GetRange below adds
        ' the data file and credentials.
        Dim InvoiceService As New MYOB.AccountRight.SDK.Services.Sale.InvoiceService(APIConfig, Nothing, APITokens)
        Dim AllInvoices As New Microsoft.VisualBasic.Collection
        Dim XInvoice As Invoice = New Invoice

        ReadingDBase.LblAction.Text = "Requesting Member sales ..."
        ReadingDBase.Show()

        ' The skip starts at -100 so that the first pass, after adding 100, requests skip 0. Later
        ' passes request 100, 200 and so on.
        PageTopV = 100    'Max num read in a block
        PageSkipV = -100

        Do 'Until no more Sales
            Try
                PageSkipV = PageSkipV + 100
                ' OData query: invoices dated from sODBCFromDate to sODBCToDate inclusive,
                ' PageTopV at a time, after skipping PageSkipV.
                sX = "?$filter=Date ge datetime'" & sODBCFromDate & "' and Date le datetime'" & sODBCToDate & "'&$top=" & PageTopV & "&$skip=" & PageSkipV
                XInvoices = InvoiceService.GetRange(APIDataFile, sX, APICredentials, Nothing)
                ' An empty page ends the reading. When nothing at all was collected, the wait
                ' window is closed here, because the loop below, which otherwise closes it, will
                ' not run.
                If XInvoices.Items.Length = 0 Then
                    If AllInvoices.Count = 0 Then ReadingDBase.Close()
                    If XInvoices.Items.Count = 0 Then
                        Exit Do
                    End If
                    Exit Do
                Else
                    ' Invoices are only collected here; they are processed after the last page has
                    ' been read.
                    For Each XInvoice In XInvoices.Items
                        AllInvoices.Add(XInvoice)
                    Next XInvoice
                End If

            Catch ex As Exception

                ' The exception interpreter builds the error text. After a timeout the user may
                ' choose to continue; any other error ends the read.
                sX = "Error while reading Invoices: " & vbCrLf
                sX = sX & SelreliaExceptionInterpreter.InterpretMYOBException(ex)
                If TimeOutError Then
                    sX = sX & "  Do you wish to continue? "
                    iMsgR = Microsoft.VisualBasic.MsgBox(sX, MsgBoxStyle.YesNo, "An Error has occured")
                    If iMsgR = vbNo Then EscapeKeyPressed = True
                Else
                    MessageBox.Show(sX, "An Error has occured ")
                    EscapeKeyPressed = True
                End If

                If EscapeKeyPressed Then
                    ReadingDBase.Close()
                    Okay = False
                    Exit Sub
                Else
                    ' Continuing restarts from the first page and drops what was collected, so no
                    ' invoice is counted twice.
                    PageTopV = 100    'Max num read in a block
                    PageSkipV = -100
                    TimeOutError = False
                    AllInvoices.Clear()
                End If

            End Try

        Loop

        RecCount = 0
        For Each XInvoice In AllInvoices

            If RecCount = 0 Then
                ReadingDBase.Close()
                Progress.PBar.Minimum = 0 ' PrgStart
                Progress.PBar.Maximum = AllInvoices.Count ' PrgLimit
                Progress.Text = "Reading Sales Invoices ..."
                Progress.Show()
                ProgressShowing = True
            End If

            sX = XInvoice.Number
            XSaleUID = XInvoice.UID.ToString()

            sCrtUID = XInvoice.Customer.UID.ToString()

            ' The customer UID is found by binary search, so CrdCardStrUID must be ordered for
            ' that search. A result above 0 is the matching card subscript; invoices for other
            ' cards are skipped.
            CardSub = BinarySearch(CrdCardStrUID, sCrtUID, TotCardSub)
            If XInvoice.Status.ToString = "Open" Then sCrtStatus = "O"

            If XInvoice.Status.ToString = "Closed" Then sCrtStatus = "C"

            If XInvoice.Status.ToString = "Credit" Then sCrtStatus = "CR"

            If CardSub > 0 Then 'Found the Member UID
                ' Every invoice in range adds its total, whatever its status.
                CustTotalSales(CardSub) = CustTotalSales(CardSub) + XInvoice.TotalAmount
                Try
                    ' The first ten characters of the payment date are used. Any exception while
                    ' reading it leaves the text empty, so this invoice does not change the stored
                    ' date.
                    sTxt1 = Left(XInvoice.LastPaymentDate.Value, 10)
                Catch ex As Exception
                    sTxt1 = ""
                End Try

                sTxt2 = CustLastPmtDate(CardSub)
                ' The new date replaces the stored one only when it is later. Both copies go
                ' through FlipDateNZ before the text comparison, while the value stored is the
                ' unflipped original. The first date seen for a card is stored directly.
                If sTxt1 <> "" Then
                    If sTxt2 <> "" Then
                        Call FlipDateNZ(sTxt1)
                        Call FlipDateNZ(sTxt2)
                        If sTxt1 > sTxt2 Then
                            CustLastPmtDate(CardSub) = Left(XInvoice.LastPaymentDate.Value, 10)
                        End If
                    Else
                        CustLastPmtDate(CardSub) = Left(XInvoice.LastPaymentDate.Value, 10)
                    End If
                End If
            End If 'Record found in Cards array

            RecCount = RecCount + 1

            Progress.PBar.Value = RecCount
            Application.DoEvents()

        Next 'Sale

    End Sub

    ''' <summary>
    ''' Sets the centred page header and footer text on the sheet, then sends it to the printer with
    ''' Excel's default print settings.
    ''' </summary>
    Private Sub PrintSheet(ByRef XLWS As Microsoft.Office.Interop.Excel.Worksheet, ByRef strHeader As String, ByRef strFooter As String)

        XLWS.PageSetup.CenterHeader = strHeader
        XLWS.PageSetup.CenterFooter = strFooter

        'Set the print area and print
        XLWS.PrintOut()

    End Sub

End Module
