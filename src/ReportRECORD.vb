' Builds a member record report in an Excel worksheet, one block per chosen member. It first loads
' groups, event participation, customers, items, renewals and invoices into shared arrays, then
' asks for print options and which members to include. The chosen members are sorted by last name,
' using fixed-width keys that carry each card's subscript. Each member gets Personal, Membership,
' an optional Subscription and a Participation section. DoNewPage writes a heading before each
' member and sets the page layout the first time, sharing XLRow, TotLines, CrtSub, NeedHdg,
' NewPageFlag and SomethingPrinted with MemberRecord.
Imports MYOB.AccountRight.SDK
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Module ReportRECORD

    Private CrdCountry() As String, CrdCountry2() As String
    ''' <summary>
    ''' DataGap is the number of characters kept from each custom field. The Last* values and
    ''' sLastInvDate/sLastPaidDate hold the latest renewal invoice for the member being written.
    ''' NbrBadDates counts unreadable dates over the whole run, not per member.
    ''' </summary>
    Private Balance As Decimal, DataGap As Short, LastBalance As Decimal, LastFrequency As Short, LastTotal As Decimal, NbrBadDates As Short, sCustMemberType As String, sGroup As String, sInvDate As String, sLastInvDate As String
    Private sLastPaidDate As String, sLastGroup As String, sNotes As String, sTotal As String, SalesRecsRead As Short, HeadingTab As Short, LeftHdgTab As Short, LeftDetailTab As Short, RightHdgTab As Short, RightDetailTab As Short
    ''' <summary>
    ''' Excel column letters for the heading and the left/right label and value pairs. They are
    ''' assigned once in MemberRecord before any rows are written.
    ''' </summary>
    Private ToDateTab As Short, NextTab As Short, HeadingCol As String, LeftHdgCol As String, LeftDetailCol As String, RightHdgCol As String, RightDetailCol As String, NextCol As String
    ''' <summary>
    ''' Runs the whole report: it loads data, runs the dialogs, builds and sorts keys, then writes
    ''' one block per member. Before each block DoNewPage is called. Every early exit after data
    ''' loading goes through MainWrapup, except the ones after the member picker and in the date
    ''' checks.
    ''' </summary>
    Sub MemberRecord(ByRef RptNo As String)

        ' Any runtime error jumps to L0. L0 shows the message and resumes at the next statement,
        ' so one bad value does not stop the rest of the report.
        On Error GoTo L0


        ' The event arrays start with only element 0. They are then handed to ReadAllGroupMembers
        ' along with TotEventRecSub and MaxEventRecSub.
        MaxEventRecSub = 0

        ReDim MBEventSub(MaxEventRecSub)
        ReDim MBEventCardUID(MaxEventRecSub)
        ReDim MBEventCardNote(MaxEventRecSub)
        ' This starting size is replaced later by a ReDim to TotCardSub, once the number of cards
        ' is known.
        Dim ClsArySort(500) As String
        Dim Max_MbrsInGroup As Short = 100

        ReDim CLCardRecUID(Max_MbrsInGroup)
        ReDim CLDate(Max_MbrsInGroup)
        ReDim CLNotes(Max_MbrsInGroup)
        Dim CardUID As String = ""
        Dim GroupTitle As String = ""
        Dim sPaid As String = ""
        Dim GroupHeading As String


        InitialisePublicVariables()

        ' Custom fields 1 to 3 are cut to 20 characters when they are read for each member.
        DataGap = 20
        Dim FirstNameLen, LastNameLen As Short
        ' CrdLen caps the first-name width at 30 and LastLen caps the last-name width at 35.
        ' LastLen also sets the name part of the sort key.
        Dim CrdLen As Short = 30
        Dim FldLen As Short = 0
        Dim LastLen As Short = 35
        Dim LstLen As Short = 0
        NoMore = 0
        NeedHdg = -1

        NbrBadDates = 0
        NbrWdth = 11
        PageNbr = 0
        ShowPrtDialog = -1
        Dim PrintDone As Short = 0
        Dim SalesLines As Short = 0
        ' Without a configured line count, the body font size picks the page lengths. For example,
        ' font 10 gives 63 portrait and 45 landscape lines. Only sizes 9 to 12 are mapped; any
        ' other size leaves PtrtLines and LscpLines as they were.
        If BodyFont = 0 Then BodyFont = 9
        If PTLines > 0 Then
            PtrtLines = PTLines
            LscpLines = LSLines
        Else
            If BodyFont = 9 Then PtrtLines = 66 : LscpLines = 48
            If BodyFont = 10 Then PtrtLines = 63 : LscpLines = 45
            If BodyFont = 11 Then PtrtLines = 60 : LscpLines = 42
            If BodyFont = 12 Then PtrtLines = 57 : LscpLines = 39
        End If
        ' The report starts in portrait, so RptLines takes the portrait line count.
        RptLines = PtrtLines
        PrnOrient = 1
        SetupIdentifiers(IDFValue)
        ReadGroups(TotGroups, MaxGroups)
        ReadAllGroupMembers(MBEventSub, MBEventCardUID, MBEventCardNote, TotEventRecSub, MaxEventRecSub)

        ' Customer details are read only once per session, tracked by the flags. Pressing Escape
        ' during the read abandons the report.
        If Not CustomersHaveBeenRead Then ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        If EscapeKeyPressed Then
            Exit Sub
        End If
        ActiveCustsOnly = True
        If Not CustomersExtraRead Then ReadMoreCustomerDetails(MaxCardSub, TotCardSub)

        ' With no cards there is nothing to select, so the user is told to check the linked
        ' settings and the report ends.
        If TotCardSub = 0 Then
            sTxt = "No Members found in data file " & vbCrLf & vbCrLf
            sTxt = sTxt & "Please check the settings in Setup / Linked Items"
            iMsgR = MsgBox(sTxt, 0 + 0, "No Members")
            MainWrapup()
            Exit Sub
        End If
        ' Finds the longest last and first names so they can be trimmed to a common width. For
        ' example, a longest last name of 42 characters gives LstLen 42, which is then capped to
        ' 35.
        For I = 1 To TotCardSub  ' Find the longest Name fields (for Sorting array which sort by Name)
            LastNameLen = Len(CrdLastName(I))
            If LastNameLen > LstLen Then LstLen = LastNameLen
            FirstNameLen = Len(CrdFirstName(I))
            If FirstNameLen > FldLen Then FldLen = FirstNameLen
        Next
        If LstLen > LastLen Then LstLen = LastLen
        If FldLen > CrdLen Then FldLen = CrdLen
        ' Credential type IDs are needed later to decide the Financial Member value in the
        ' Membership section.
        If UserIsAlp Then
            ReadCredentialMbrTypes(CredentialTypeID, TotCredTypeSub, MaxCredTypeSub)
        End If

        ' ExitOkay is set by the dialog; when it is false, the user cancelled.
        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        If Not ExitOkay Then
            MainWrapup()
            Exit Sub
        End If
        ActiveItemsOnly = True
        If Not ItemshaveBeenRead Then ReadItems(MaxItemSub, TotItemSub, ActiveItemsOnly)
        If TotItemSub = 0 Then
            sTxt = "No Items found in data file "
            iMsgR = MsgBox(sTxt, 0 + 0, "No data for report")
            MainWrapup()
            Exit Sub
        End If

        ' The update-array code is set to "M" before the renewals file is read.
        sUpdateArray = "M"
        ReadRenewalsTextFile(TotRNSub, MaxRNSub)
        If Not InvoiceListHasBeenRead Then GetListofInvoices()
        If DebugMode = "ON" Then N = MsgBox("In MB Record Got list of Invoices ", 0 + 0)

        ' Every card is listed with its subscript, so AryTBItemSelected (sized to TotCardSub) can
        ' be indexed by card subscript when the picker returns.
        FilterTickBoxes.LstGroup.Items.Clear()
        N = 0
        For CrtSub = 1 To TotCardSub
            FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CrtSub), CrtSub))
        Next
        FilterTickBoxes.CurrentArray = "RPTREC"
        ReDim AryTBItemSelected(TotCardSub)
        FilterTickBoxes.Text = "Members"
        FilterTickBoxes.LblHeading.Text = "Select a Member"
        FilterTickBoxes.ShowDialog()
        FilterTickBoxes.Dispose()
        If Not ExitOkay Then Exit Sub

        ' File output opens a landscape workbook starting at row 1. ShowPrtDialog is set to 0, so
        ' ReportHeading is not asked for a printer dialog.
        If PrintToFile Then
            OutputFileType = "EXCEL"
            GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay Then
                If OutputFileType = "EXCEL" Then ExcelFile = True : ExcelOutputFile = True
            Else
                Exit Sub
            End If
            OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
            XLRow = 1
            ExcelFile = True
            ShowPrtDialog = 0
        End If


        ' Stepping the letter with Chr(Asc+1) gives left label A, left value B, right label C and
        ' right value D, leaving NextCol at E. The section borders drawn across A:D match these
        ' four columns.
        HeadingCol = "A"
        LastNameCol = "B" : FirstNameCol = "C"
        NextCol = "A" : LeftHdgCol = NextCol : NextCol = Chr(Asc(NextCol) + 1) : LeftDetailCol = NextCol : NextCol = Chr(Asc(NextCol) + 1)
        RightHdgCol = NextCol : NextCol = Chr(Asc(NextCol) + 1) : RightDetailCol = NextCol : NextCol = Chr(Asc(NextCol) + 1)

        ' Each selected card gets a 40-character key: last name in positions 1 to 35, then the
        ' card subscript as text in positions 36 to 40. For example, "Smith" with subscript 127
        ' becomes "Smith", 30 spaces, then "127  ". Subscripts must fit in five digits.
        ReDim ClsArySort(TotCardSub)
        SortLen = LastLen + 5
        SortSub = 0
        For CardSub = 1 To TotCardSub
            If AryTBItemSelected(CardSub) Then
                sCrtCustName = Left(CrdLastName(CardSub), LastLen)
                sXSub = LTrim(Str(CardSub))
                SortSub = SortSub + 1
                ClsArySort(SortSub) = Space(SortLen)
                Mid(ClsArySort(SortSub), 1, LastLen) = sCrtCustName
                Mid(ClsArySort(SortSub), LastLen + 1, 5) = sXSub
            End If
        Next

        ' If no member was ticked, there is nothing to write and the report ends.
        TotSortSub = SortSub
        If TotSortSub = 0 Then
            MainWrapup()
            Exit Sub
        End If

        ' Sorting the keys orders members by last name, in the direction given by sSortOrder,
        ' while keeping each card's subscript attached.
        QSort(ClsArySort, 1, TotSortSub, sSortOrder)
        For SortSub = 1 To TotSortSub
            ' The progress bar is set up once, on the first member, with one step per sorted
            ' member.
            If PrintToFile And SortSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotSortSub
                Progress.Text = "Writing to Excel ..."
                Progress.Show()
                ProgressShowing = True
            End If
            ' Reads the subscript back from position 36 onward. Val ignores the trailing spaces,
            ' so "127  " gives 127.
            CrtSub = Val(Mid(ClsArySort(SortSub), SortLen - 4))
            sCrtIdent = CrdIdent(CrtSub)
            sCrtIdentifiers = CrdIdentifiers(CrtSub)
            sCrtLastName = RTrim(UCase(Left(CrdLastName(CrtSub), LstLen)))
            sCrtFirstName = RTrim(Left(CrdFirstName(CrtSub), FldLen))
            CardUID = CrdCardStrUID(CrtSub)
            ' Each of the three list IDs is turned into its display text using its list number.
            XListID = CrdList1(CrtSub)
            FindListText(XListID, 1, sX)
            sCrtList1 = sX
            XListID = CrdList2(CrtSub)
            FindListText(XListID, 2, sX)
            sCrtList2 = sX
            XListID = CrdList3(CrtSub)
            FindListText(XListID, 3, sX)
            sCrtList3 = sX
            sCrtField1 = Left(CrdField1(CrtSub), DataGap)
            sCrtField2 = Left(CrdField2(CrtSub), DataGap)
            sCrtField3 = Left(CrdField3(CrtSub), DataGap)

            ' MemberBoxNbr says which of the three lists holds the membership status. ListID keeps
            ' that list's ID for the credential-type match later.
            If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1 : ListID = CrdList1(CrtSub)
            If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2 : ListID = CrdList2(CrtSub)
            If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3 : ListID = CrdList3(CrtSub)

            ' When UserIsAlp is set, field 2 is the effective join date and field 3 the original
            ' one. Otherwise any custom field whose defined name is "Date Joined" (in any case)
            ' supplies the date. If several match, the last one checked wins.
            sDateJoined = ""
            sJoinedField = "Custom Field"
            If UserIsAlp Then
                sEffectDateJoined = CrdField2(CrtSub)
                sDateJoined = CrdField3(CrtSub)
                sJoinedField = "Date Joined"
                sCrtIdentifiersName = "Transferred"
            Else
                If UCase(DefinedCustFld1Name) = "DATE JOINED" Then
                    sDateJoined = CrdField1(CrtSub)
                    sJoinedField = "Date Joined"
                End If
                If UCase(DefinedCustFld2Name) = "DATE JOINED" Then
                    sDateJoined = CrdField2(CrtSub)
                    sJoinedField = "Date Joined"
                End If
                If UCase(DefinedCustFld3Name) = "DATE JOINED" Then
                    sDateJoined = CrdField3(CrtSub)
                    sJoinedField = "Date Joined"
                End If
            End If
            If DebugMode = "ON" Then N = MsgBox("In MB Record about to read Renewal Invoices", 0 + 0)
            ' Reset for each member, so a member with no renewals shows blank invoice values
            ' instead of the previous member's.
            sLastInvDate = ""
            sLastPaidDate = ""
            LastFrequency = 0
            LastBalance = 0
            LastTotal = 0
            ' Scans every renewal for this card. For each one, it looks up the item's terms and
            ' the last invoice for that item, keeping the invoice with the latest date. PaidTotal
            ' is updated whenever the kept invoice has a zero balance.
            For RNSub = 1 To TotRNSub
                If AryRNCardUID(RNSub) = CardUID Then
                    sItemUID = AryRNItemUID(RNSub)
                    sStartDate = AryRNDateID(RNSub)

                    GetRenewItemDetails(sItemUID, sStartDate, sExpiryDate, InvoiceFrequency, ItemInclAmt, ItemSub)
                    GetLastItem(CardUID, sItemUID, sInvDate, InvExclTotalV, InvInclTotalV, InvBalanceV, sPaidDate)
                    ' A blank invoice date leaves sLastInvDate empty, so the next matching renewal
                    ' takes this branch again and replaces it.
                    If sLastInvDate = "" Then
                        sLastInvDate = sInvDate
                        sLastPaidDate = sPaidDate
                        LastFrequency = InvoiceFrequency
                        LastBalance = InvBalanceV
                        LastTotal = InvInclTotalV
                        If InvBalanceV = 0 Then PaidTotal = InvInclTotalV
                    Else
                        If Not sInvDate = "" Then
                            sTxt1 = sInvDate : FlipDateNZ(sTxt1)
                            sTxt2 = sLastInvDate : FlipDateNZ(sTxt2)
                            ' This compares strings, not dates, so FlipDateNZ must produce text
                            ' whose sort order matches date order. A renewal replaces the stored
                            ' one only when its invoice date is non-blank and later than the
                            ' stored invoice date.
                            If sTxt1 > sTxt2 Then
                                sLastInvDate = sInvDate
                                sLastPaidDate = sPaidDate
                                LastFrequency = InvoiceFrequency
                                LastBalance = InvBalanceV
                                LastTotal = InvInclTotalV
                                If InvBalanceV = 0 Then PaidTotal = InvInclTotalV
                            End If
                        End If
                    End If
                End If
            Next
            If DebugMode = "ON" Then N = MsgBox("In MB Record have now read Renewal Invoices", 0 + 0)

            ' Both flags are reset and the page number zeroed for every member, so each member's
            ' block starts with its own heading. The test below is therefore true whenever output
            ' goes to file.
            NewPageFlag = -1
            NeedHdg = -1
            PageNbr = 0
            If PrintToFile And (NeedHdg Or NewPageFlag) Then DoNewPage()
            ' Cancelling inside the heading routine stops the member loop.
            If PrtCancelled Then Exit For

            ' In demo mode, writing stops once more than 20 lines have been counted, unless
            ' Lorlaro is set, and a closing notice goes on the next row.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                XLRow = XLRow + 1 : XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                Exit For
            End If
            sPaid = "MEMBER SINCE:"
            GroupHeading = GroupTitle
            ' Each XLRow step is matched by the same step in TotLines, keeping the line count in
            ' line with the rows written.
            XLWS.Cells(XLRow, HeadingCol).Value = "Personal Details:"
            XLRow = XLRow + 2 : TotLines = TotLines + 2
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Name"
            XLWS.Cells(XLRow, LeftDetailCol).Value = CrdName(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Card ID"
            ' The leading apostrophe makes Excel store the value as text, so IDs, phone numbers
            ' and postcodes are not turned into numbers.
            XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & CrdIdent(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Phone 1"
            XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & CrdPhone1(CrtSub)
            ' When UserIsAlp is set, a second contact set (the arrays ending in 2) goes in the
            ' right-hand columns beside the first.
            If UserIsAlp Then
                XLWS.Cells(XLRow, RightHdgCol).Value = "Phone 1"
                XLWS.Cells(XLRow, RightDetailCol).Value = "'" & CrdPhone12(CrtSub)
            End If
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Phone 2"
            XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & CrdPhone2(CrtSub)
            If UserIsAlp Then
                XLWS.Cells(XLRow, RightHdgCol).Value = "Phone 2"
                XLWS.Cells(XLRow, RightDetailCol).Value = "'" & CrdPhone22(CrtSub)
            End If
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            If UserIsAlp Then
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Phone 3"
                XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & CrdPhone3(CrtSub)
                XLWS.Cells(XLRow, RightHdgCol).Value = "Phone 3"
                XLWS.Cells(XLRow, RightDetailCol).Value = "'" & CrdPhone32(CrtSub)
                XLRow = XLRow + 1 : TotLines = TotLines + 1
            End If
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Address"
            XLWS.Cells(XLRow, LeftDetailCol).Value = CrdAddr1(CrtSub)
            If UserIsAlp Then XLWS.Cells(XLRow, RightHdgCol).Value = CrdAddr12(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            If Not LTrim(CrdAddr2(CrtSub)) = "" Then
                XLWS.Cells(XLRow, LeftDetailCol).Value = CrdAddr2(CrtSub)
                If Not UserIsAlp Then
                Else
                    XLWS.Cells(XLRow, RightHdgCol).Value = CrdAddr22(CrtSub)
                End If
                XLRow = XLRow + 1 : TotLines = TotLines + 1
            End If
            If Not LTrim(CrdAddr3(CrtSub)) = "" Then
                XLWS.Cells(XLRow, LeftDetailCol).Value = CrdAddr3(CrtSub)
                If Not UserIsAlp Then
                Else
                    XLWS.Cells(XLRow, RightHdgCol).Value = CrdAddr32(CrtSub)
                End If
                XLRow = XLRow + 1 : TotLines = TotLines + 1
            End If
            If Not LTrim(CrdAddr4(CrtSub)) = "" Then
                XLWS.Cells(XLRow, LeftDetailCol).Value = CrdAddr4(CrtSub)
                If Not UserIsAlp Then
                Else
                    XLWS.Cells(XLRow, RightHdgCol).Value = CrdAddr42(CrtSub)
                End If
                XLRow = XLRow + 1 : TotLines = TotLines + 1
            End If
            XLWS.Cells(XLRow, LeftHdgCol).Value = "City"
            XLWS.Cells(XLRow, LeftDetailCol).Value = CrdCity(CrtSub)
            If UserIsAlp Then XLWS.Cells(XLRow, RightHdgCol).Value = CrdCity2(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, LeftHdgCol).Value = "State"
            XLWS.Cells(XLRow, LeftDetailCol).Value = CrdState(CrtSub)
            If UserIsAlp Then XLWS.Cells(XLRow, RightHdgCol).Value = CrdState2(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Postcode"
            XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & CrdPostCode(CrtSub)
            If UserIsAlp Then XLWS.Cells(XLRow, RightHdgCol).Value = "'" & CrdPostCode2(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Email"
            XLWS.Cells(XLRow, LeftDetailCol).Value = CrdEmail(CrtSub)
            If UserIsAlp Then XLWS.Cells(XLRow, RightHdgCol).Value = CrdEmail2(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, LeftHdgCol).Value = "Salutation"
            XLWS.Cells(XLRow, LeftDetailCol).Value = CrdSalutation1(CrtSub)
            XLRow = XLRow + 1 : TotLines = TotLines + 1
            ' A bottom border across A:D closes the section.
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "D")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous

            XLRow = XLRow + 1 : TotLines = TotLines + 1
            XLWS.Cells(XLRow, HeadingCol).Value = "Membership Details:"
            XLRow = XLRow + 2 : TotLines = TotLines + 2
            ' When UserIsAlp is set, the Membership section shows credential-based details.
            ' Otherwise it shows the three custom lists and three custom fields under their
            ' defined names.
            If UserIsAlp Then
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Notes"
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                sX1 = UCase(sCrtStatus)
                sTxt = ""
                ' InStr is nonzero when the status text appears in a financial member type, and
                ' the last match is left in sTxt. An empty status matches every type.
                For I = 1 To TotFinMbrTypes
                    If InStr(UCase(FinancialMemberType(I)), sX1) Then
                        sTxt = FinancialMemberType(I)
                    End If
                Next
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Membership Type"
                XLWS.Cells(XLRow, LeftDetailCol).Value = sCrtStatus
                J = 0
                For I = 1 To TotCredTypeSub
                    If CredentialTypeID(I) = ListID Then
                        J = I : Exit For
                    End If
                Next
                ' Financial Member is "Yes" when the status list ID equals any credential type ID.
                ' A status starting with "ASSOCIATE" (any case) overrides this with "Associate".
                XLWS.Cells(XLRow, RightHdgCol).Value = "Financial Member"
                sX = "No"
                For I = 1 To TotCredTypeSub
                    If CredentialTypeID(I) = ListID Then sX = "Yes"
                Next
                If Left(UCase(sCrtStatus), 9) = "ASSOCIATE" Then sX = "Associate"
                XLWS.Cells(XLRow, RightDetailCol).Value = sX
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Effective Date Joined"
                XLWS.Cells(XLRow, LeftDetailCol).Value = sEffectDateJoined
                XLWS.Cells(XLRow, RightHdgCol).Value = "Original Date Joined"
                XLWS.Cells(XLRow, RightDetailCol).Value = sDateJoined
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Gender"
                XLWS.Cells(XLRow, LeftDetailCol).Value = sCrtList1
                XLWS.Cells(XLRow, RightHdgCol).Value = "Date of Birth"
                XLWS.Cells(XLRow, RightDetailCol).Value = "'" & sCrtField1
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Sub Branch"
                XLWS.Cells(XLRow, LeftDetailCol).Value = sCrtList3
                XLRow = XLRow + 1 : TotLines = TotLines + 1
            Else
                XLWS.Cells(XLRow, LeftHdgCol).Value = CustomList1Name
                XLWS.Cells(XLRow, LeftDetailCol).Value = sCrtList1
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = CustomList2Name
                XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & sCrtList2
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = CustomList3Name
                XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & sCrtList3
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = DefinedCustFld1Name
                XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & sCrtField1
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = DefinedCustFld2Name
                XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & sCrtField2
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, LeftHdgCol).Value = DefinedCustFld3Name
                XLWS.Cells(XLRow, LeftDetailCol).Value = "'" & sCrtField3
                XLRow = XLRow + 1 : TotLines = TotLines + 1
            End If
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "D")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            ' The Subscription section is written only when UserIsAlp is not set.
            If Not UserIsAlp Then

                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Cells(XLRow, HeadingCol).Value = "Subscription Details:"
                XLRow = XLRow + 2 : TotLines = TotLines + 2
                XLWS.Cells(XLRow, LeftHdgCol).Value = sJoinedField
                XLWS.Cells(XLRow, LeftDetailCol).Value = sDateJoined
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                sX = ""
                sX2 = ""
                ' The period start comes from the preference subscription date when no renewal
                ' frequency was found and the term is 1 to 12 months. Otherwise it comes from the
                ' last invoice date and its frequency.
                If LastFrequency = 0 And SubscriptionDate <> "" And SubscriptionTerm > 0 And SubscriptionTerm < 13 Then
                    sX1 = SubscriptionDate
                    sX = SubscriptionDate
                    BadDateNoMessage = True
                    If DebugMode = "ON" Then N = MsgBox("In MB Record about to test Subscription date " & sX, 0 + 0)
                    ' FixdateNZ normalises the date text and sets BadDate when it cannot. Six bad
                    ' dates over the whole run stop the report.
                    FixdateNZ(sX, BadDate)
                    If BadDate Then NbrBadDates = NbrBadDates + 1
                    If NbrBadDates >= 6 Then
                        N = MsgBox("PLease check the format of the Subscription Date (in Setup / Preferences)", 0 + 0)
                        Exit Sub
                    End If
                    ' The checked date is read as dd/mm/yyyy: day from 1-2, month from 4-5, year
                    ' from 7-10. The end is one day before the start plus the term. For example,
                    ' 15/03/2023 with 12 months gives DateSerial(2023, 15, 14), which rolls over
                    ' to 14 March 2024. 01/07/2023 with 6 months gives day 0 of month 13, which is
                    ' 31 December 2023.
                    If CheckDate(sX) Then
                        YY = Val(Mid(sX, 7, 4))
                        MM = Val(Mid(sX, 4, 2))
                        DD = Val(Left(sX, 2))
                        ' Assigning the Date to a String formats it with the current culture's
                        ' short date pattern.
                        sX2 = DateSerial(YY, MM + SubscriptionTerm, DD - 1)
                    End If
                Else
                    N = LastFrequency
                    ' With no last invoice date, the period is left blank.
                    If Not sLastInvDate = "" Then
                        sX1 = sLastInvDate
                        sX = sLastInvDate
                        BadDateNoMessage = True
                        If DebugMode = "ON" Then N = MsgBox("In MB Record about to test Last Inv Date " & sX, 0 + 0)
                        FixdateNZ(sX, BadDate)
                        If BadDate Then NbrBadDates = NbrBadDates + 1
                        If NbrBadDates >= 6 Then
                            N = MsgBox("Invalid 'Last Invoice Date'", 0 + 0)
                            Exit Sub
                        End If
                        If CheckDate(sX) Then
                            YY = Val(Mid(sX, 7, 4))
                            MM = Val(Mid(sX, 4, 2))
                            DD = Val(Left(sX, 2))
                            sX2 = DateSerial(YY, MM + LastFrequency, DD - 1)
                        End If
                    Else
                        sX1 = ""
                        sX2 = ""
                    End If
                End If
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Subscription from"
                XLWS.Cells(XLRow, LeftDetailCol).Value = sX1 & "    To " & sX2

                XLRow = XLRow + 1 : TotLines = TotLines + 1
                ' The total is rounded to two places before it becomes text for the "Last Invoice"
                ' label.
                Roundup(LastTotal, 2)
                sTxt = LastTotal : AddZeros(sTxt, 2)
                ' A zero balance shows the paid date; any other balance is rounded and shown as
                ' the amount owing.
                If LastBalance = 0 Then
                    sX2 = "    Paid " & sLastPaidDate
                Else
                    Roundup(LastBalance, 2)
                    sX = LastBalance : AddZeros(sX, 2)
                    sX2 = "    Owing  $" & sX
                End If
                XLWS.Cells(XLRow, LeftHdgCol).Value = "Last Invoice  $" & sTxt
                XLWS.Cells(XLRow, LeftDetailCol).Value = sLastInvDate & sX2
                XLRow = XLRow + 1 : TotLines = TotLines + 1
                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "D")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            End If

            XLRow = XLRow + 1 : TotLines = TotLines + 1
            ' Each event record for this card adds one row: the event name on the left and its
            ' trimmed note beside it. If events exist but none belong to this card, the section
            ' has no rows.
            XLWS.Cells(XLRow, HeadingCol).Value = "Participation Details:"
            XLRow = XLRow + 2 : TotLines = TotLines + 2
            If TotEventRecSub > 0 Then
                For I = 1 To TotEventRecSub
                    If MBEventCardUID(I) = CardUID Then
                        sX1 = EventName(MBEventSub(I))
                        sX2 = RTrim(MBEventCardNote(I))
                        XLWS.Cells(XLRow, LeftHdgCol).Value = sX1
                        XLWS.Cells(XLRow, LeftDetailCol).Value = sX2
                        XLRow = XLRow + 1 : TotLines = TotLines + 1
                    End If
                Next
            Else
                XLWS.Cells(XLRow, LeftDetailCol).Value = "No Participation events"
                XLRow = XLRow + 1 : TotLines = TotLines + 1
            End If
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "D")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            SalesLines = SalesLines + 1
            ' SomethingPrinted being true from the first member on means DoNewPage applies the
            ' page layout only once.
            SomethingPrinted = True
            ' DoEvents lets the progress form repaint while the long Excel write is running.
            If PrintToFile Then Progress.PBar.Value = SortSub : System.Windows.Forms.Application.DoEvents()
        Next SortSub

        ' The "no output" message is skipped when the user cancelled printing.
        If Not PrtCancelled Then
            If SomethingPrinted Then

            Else
                sTxt = "No output to print for Report "
                iMsgR = MsgBox(sTxt, 0 + 0, "No data for report")
            End If
        End If
        MainWrapup()
        Exit Sub
' Shows the error text, then Resume Next carries on from the statement after the one that failed.
L0:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, 0 + 0, sHdg)
        Resume Next
    End Sub
    ''' <summary>
    ''' Writes the heading for the current member, whose name comes from the shared CrtSub. Before
    ''' the first member's details, it also fixes the sheet's print layout and places the first
    ''' detail row.
    ''' </summary>
    Private Sub DoNewPage()
        TotLines = 0
        ReportDATE = ""


        HdgText = "Member Record: " & CrdName(CrtSub)
        ' When writing to Excel, columns B and C are passed as MergeCols to ReportHeading.
        If ExcelFile Then MergeCols = "BC"
        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        ' If the heading step was cancelled, no layout or row changes are made.
        If PrtCancelled Then Exit Sub
        If Not SomethingPrinted Then
            ' On the first call, the next row is taken from the line count left by the heading.
            ' Later calls leave XLRow alone, so members follow one another down the sheet.
            XLRow = TotLines : XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.VPageBreaks.Add(XLWS.Cells(52, 14))
            ' Zoom must be False for the FitToPages settings to take effect. The sheet is then
            ' fitted to one page wide with no limit on height.
            XLWS.PageSetup.FitToPagesTall = False
            XLWS.PageSetup.FitToPagesWide = 1
            XLWS.PageSetup.Zoom = False
            XLWS.PageSetup.BottomMargin = 1.0
            XLWS.Columns("A:D").ColumnWidth = 20
            ' Draws a border under the last heading row, across the four report columns.
            XLWS.Range(XLWS.Cells(XLRow - 1, "A"), XLWS.Cells(XLRow - 1, "D")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        End If ' This is the first detail line printing for this page
    End Sub

End Module
