' Builds the member anniversaries report: a filter dialog sets the options, then each card's
' birth, marriage and death dates and its announcement and newsletter settings are read from its
' notes or custom fields into module arrays indexed by card number. For each date, the next
' anniversary after today and the number of years to reach it are worked out. A fixed-width sort
' key is then built per member or per event and sorted with QSort. The sorted keys carry the card
' number back out, and rows are written to an Excel worksheet either grouped by member or grouped
' by event type. The first pass must fill the arrays before the second pass reads them, and
' several working values pass between the routines through shared variables such as sX, sX2, N,
' sDD, sMM and sYY.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic

Module ReportANNIV
    '** Announcements
    Private BirthDate() As String
    Private MarriageDate() As String
    Private DeathDate() As String
    ''' <summary>
    ''' One entry per card: the single character that follows the ANNOUNCEMENTS keyword in the card
    ''' notes, in upper case, or empty when the keyword is absent.
    ''' </summary>
    Private AnnounceFlag() As String
    ''' <summary>
    ''' One entry per card: the upper-case text after the NEWSLETTER keyword up to the end of that
    ''' notes line, or empty.
    ''' </summary>
    Private NewsletterFlag() As String
    '--------------------
    Private NextBirthDate() As String
    ''' <summary>
    ''' Next anniversary dates as dd/MM/yyyy, filled only for cards whose matching source date is
    ''' non-empty; the first one falling strictly after today.
    ''' </summary>
    Private NextMarriageDate() As String
    Private NextDeathDate() As String
    ''' <summary>
    ''' Year counts matching the Next*Date arrays, as set by CrankThruDates; for example, 45 for a
    ''' birth in 1980 whose next anniversary falls in 2025.
    ''' </summary>
    Private NextBirthNbr() As Short
    Private NextMarriageNbr() As Short
    Private NextDeathNbr() As Short

    Dim MemberList As New List(Of MemberClass)
    Dim MemberLine As MemberClass
    ''' <summary>
    ''' Event letter (B, M or D) of the previous row written in event mode, so that a group heading
    ''' is written only when the letter changes; reset to empty at the start of each run.
    ''' </summary>
    Private sLastEventType As String
    Private sNbrYears As String
    ''' <summary>
    ''' Counts the member-mode cards skipped for having no dates, announcement or newsletter
    ''' setting; it is reported as a note at the end.
    ''' </summary>
    Private NoSetting As Short

    ''' <summary>
    ''' Runs the whole report: dialog, first pass to collect dates and flags per card, second pass
    ''' to build sort keys, sort, then Excel output and notes. Both passes apply the same category
    ''' test, so a card left empty by the first pass is skipped again by the second.
    ''' </summary>
    Public Sub Announcements(ByRef RptNo As String)

        ' ****************************************************************************************************
        ' Announcements
        ' ****************************************************************************************************

        InitialisePublicVariables()

        MemberList = New List(Of MemberClass)

        MaxTBItems = 100 '** Extended array
        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        NoSetting = 0

        '************
        'The following items are required for ALL print routines
        '************
        PageNbr = 0
        ShowPrtDialog = True
        sLastEventType = ""

        SetupIdentifiers(IDFValue)

        ' ExitOkay is checked as soon as the dialog closes; when it is False, no card data is read
        ' and only MainWrapup runs.
        FilterAnnounce.ShowDialog()
        FilterAnnounce.Dispose()

        If ExitOkay = False Then
            MainWrapup()
            Exit Sub
        End If

        ' The extra customer details are read only once; later runs reuse them while
        ' CustomersExtraRead stays True.
        If CustomersExtraRead = False Then
            ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        End If

        ' Arrays are sized to TotCardSub so that indexes 1 to TotCardSub line up with card
        ' numbers; element 0 is never filled.
        ReDim BirthDate(TotCardSub)
        ReDim MarriageDate(TotCardSub)
        ReDim DeathDate(TotCardSub)
        ReDim AnnounceFlag(TotCardSub)
        ReDim NewsletterFlag(TotCardSub)

        ReDim NextBirthDate(TotCardSub)
        ReDim NextMarriageDate(TotCardSub)
        ReDim NextDeathDate(TotCardSub)
        ReDim NextBirthNbr(TotCardSub)
        ReDim NextMarriageNbr(TotCardSub)
        ReDim NextDeathNbr(TotCardSub)

        '**** check calendar event list
        For CardSub = 1 To TotCardSub
            sCrtNotes = UCase(CrdNotes(CardSub))
            XList1ID = CrdList1(CardSub)
            XList2ID = CrdList2(CardSub)
            XList3ID = CrdList3(CardSub)
            sCrtField1 = CrdField1(CardSub)
            sCrtField2 = CrdField2(CardSub)
            sCrtField3 = CrdField3(CardSub)

            ' ReqdCategoryNo picks which of the three lists is filtered on; any value other than
            ' 1, 2 or 3 lets every card through.
            If ReqdCategoryNo = 1 And XList1ID <> ReqdCategoryID Then GoTo NextAnnouncement
            If ReqdCategoryNo = 2 And XList2ID <> ReqdCategoryID Then GoTo NextAnnouncement
            If ReqdCategoryNo = 3 And XList3ID <> ReqdCategoryID Then GoTo NextAnnouncement

            sCrtDateBirth = ""
            ' The location code "MN" takes the date from the notes via ExtractDate, and F1 to F3
            ' take a custom field; any other code leaves the date empty, so that event never
            ' appears.
            If DataLocnBirth = "MN" Then
                sX = "DOB"
                ExtractDate()
            End If
            If DataLocnBirth = "F1" Then sCrtDateBirth = sCrtField1
            If DataLocnBirth = "F2" Then sCrtDateBirth = sCrtField2
            If DataLocnBirth = "F3" Then sCrtDateBirth = sCrtField3
            ' FixdateNZ is called only for non-empty dates, so an empty date stays empty and is
            ' later treated as "no event".
            If sCrtDateBirth <> "" Then FixdateNZ(sCrtDateBirth, N)

            sCrtDateMarriage = ""
            If DataLocnMarriage = "MN" Then
                sX = "DOM"
                ExtractDate()
            End If
            If DataLocnMarriage = "F1" Then sCrtDateMarriage = sCrtField1
            If DataLocnMarriage = "F2" Then sCrtDateMarriage = sCrtField2
            If DataLocnMarriage = "F3" Then sCrtDateMarriage = sCrtField3
            If sCrtDateMarriage <> "" Then FixdateNZ(sCrtDateMarriage, N)

            sCrtDateDeath = ""
            If DataLocnDeath = "MN" Then
                sX = "DOD"
                ExtractDate()
            End If
            If DataLocnDeath = "F1" Then sCrtDateDeath = sCrtField1
            If DataLocnDeath = "F2" Then sCrtDateDeath = sCrtField2
            If DataLocnDeath = "F3" Then sCrtDateDeath = sCrtField3
            If sCrtDateDeath <> "" Then FixdateNZ(sCrtDateDeath, N)

            sCrtAnnounceFlag = ""
            ' The notes were upper-cased above, so keyword matching ignores case. The offset 14
            ' skips the 13-letter keyword plus one separator character and keeps the next
            ' character only.
            N = InStr(sCrtNotes, "ANNOUNCEMENTS")
            If N > 0 Then
                sX1 = Mid(sCrtNotes, N + 14)
                sCrtAnnounceFlag = Left(sX1, 1)
            End If

            sCrtNewsletterType = ""
            ' NEWSLETTER has 10 letters, so the offset 11 skips one separator; the value runs to
            ' the next CRLF, or to the end of the notes if there is none.
            L = InStr(sCrtNotes, "NEWSLETTER")
            If L > 0 Then
                sX1 = Mid(sCrtNotes, L + 11)
                N = InStr(sX1, vbCrLf)
                If N > 0 Then
                    sCrtNewsletterType = Left(sX1, N - 1)
                Else
                    sCrtNewsletterType = sX1
                End If
            End If

            BirthDate(CardSub) = sCrtDateBirth
            MarriageDate(CardSub) = sCrtDateMarriage
            DeathDate(CardSub) = sCrtDateDeath
            AnnounceFlag(CardSub) = sCrtAnnounceFlag
            NewsletterFlag(CardSub) = sCrtNewsletterType

            ' The yyyymmdd key for today is built in sX for CrankThruDates. This overwrites the
            ' DOB/DOM/DOD selector that ExtractDate read from sX earlier in the loop, so this
            ' order must be kept.
            sCrtDate = Date.Today.ToString("dd/MM/yyyy")
            sX = Mid(sCrtDate, 7, 4) & Mid(sCrtDate, 4, 2) & Mid(sCrtDate, 1, 2)

            ' The slicing assumes the stored date is laid out as dd/MM/yyyy; sDD and sMM are kept,
            ' and sX2 becomes the yyyymmdd key of the original event.
            If sCrtDateBirth <> "" Then
                sX1 = sCrtDateBirth
                sDD = Left(sX1, 2)
                sMM = Mid(sX1, 4, 2)
                MM = Val(sMM)
                sX2 = Mid(sX1, 7, 4) & Mid(sX1, 4, 2) & Mid(sX1, 1, 2)
                N = 0
                ' Worked trace: birth 15/03/1980 with today 01/06/2024 gives sX2 "19800315" and sX
                ' "20240601". CrankThruDates steps the year until "20250315" first exceeds today,
                ' leaving sYY "2025" and N 45.
                CrankThruDates()
                NextBirthDate(CardSub) = sDD & "/" & sMM & "/" & sYY
                NextBirthNbr(CardSub) = N
            End If
            If sCrtDateMarriage <> "" Then
                sX1 = sCrtDateMarriage
                sDD = Left(sX1, 2)
                sMM = Mid(sX1, 4, 2)
                MM = Val(sMM)
                sX2 = Mid(sX1, 7, 4) & Mid(sX1, 4, 2) & Mid(sX1, 1, 2)
                N = 0
                CrankThruDates()
                NextMarriageDate(CardSub) = sDD & "/" & sMM & "/" & sYY
                NextMarriageNbr(CardSub) = N
            End If
            If sCrtDateDeath <> "" Then
                sX1 = sCrtDateDeath
                sDD = Left(sX1, 2)
                sMM = Mid(sX1, 4, 2)
                MM = Val(sMM)
                sX2 = Mid(sX1, 7, 4) & Mid(sX1, 4, 2) & Mid(sX1, 1, 2)
                N = 0
                CrankThruDates()
                NextDeathDate(CardSub) = sDD & "/" & sMM & "/" & sYY
                NextDeathNbr(CardSub) = N
            End If

            sCrtName = CrdName(CardSub)

NextAnnouncement:
        Next CardSub

        '**** Deal with Announcement events

        CardIDCol = "A"
        LastNameCol = "B"
        FirstNameCol = "C"
        StatusCol = "D"

        sRightCol = StatusCol '** D
        '
        'This needs to remain 35 to sort the data by Category correctly
        '
        SortSub = 0
        SortLen = 35
        ' Three slots per card, because in event mode one card can add a birth, a marriage and a
        ' death entry.
        ReDim SortArray(TotCardSub * 3)

        For CardSub = 1 To TotCardSub
            sCrtName = Left(CrdLastName(CardSub), 30)
            sCrtDateBirth = BirthDate(CardSub)
            sCrtDateMarriage = MarriageDate(CardSub)
            sCrtDateDeath = DeathDate(CardSub)
            XList1ID = CrdList1(CardSub)
            XList2ID = CrdList2(CardSub)
            XList3ID = CrdList3(CardSub)

            If ReqdCategoryNo = 1 And XList1ID <> ReqdCategoryID Then GoTo NextCard
            If ReqdCategoryNo = 2 And XList2ID <> ReqdCategoryID Then GoTo NextCard
            If ReqdCategoryNo = 3 And XList3ID <> ReqdCategoryID Then GoTo NextCard

            sXSub = CardSub
            ' In member mode, a card is listed if it has any date, an announcement flag or a
            ' newsletter value; otherwise it is only counted in NoSetting.
            If ListByMember Then
                Okay = False
                If sCrtDateBirth <> "" Or sCrtDateMarriage <> "" Or sCrtDateDeath <> "" Then Okay = True
                If AnnounceFlag(CardSub) <> "" Then Okay = True
                If NewsletterFlag(CardSub) <> "" Then Okay = True
                If Okay = False Then
                    NoSetting = NoSetting + 1
                    GoTo NextCard
                End If
                SortSub = SortSub + 1
                ' Each entry is 35 characters: positions 1 to 30 hold the sort text and 31 to 35
                ' the card number, so card numbers must fit in five digits.
                SortArray(SortSub) = Space(SortLen)
                Mid(SortArray(SortSub), 1, 30) = sCrtName
                ' The card number is written left-aligned in the last five positions, and the
                ' spaces after it are ignored when Val reads it back.
                Mid(SortArray(SortSub), 31, 5) = sXSub
            End If

            '**************
            If ListByEvent Then
                ' In event mode the key is an order digit, then the event letter, then the next
                ' anniversary as yyyymmdd. For example, "1B20250315" sorts births first, then
                ' marriages (2), then deaths (3), each by date.
                If sCrtDateBirth = "" And sCrtDateMarriage = "" And sCrtDateDeath = "" Then GoTo NextCard
                If sCrtDateBirth <> "" Then
                    sX = Mid(NextBirthDate(CardSub), 7, 4) & Mid(NextBirthDate(CardSub), 4, 2) & Mid(NextBirthDate(CardSub), 1, 2)
                    sTxt = "1" & "B" & sX
                    SortSub = SortSub + 1
                    SortArray(SortSub) = Space(SortLen)
                    Mid(SortArray(SortSub), 1, 30) = sTxt
                    Mid(SortArray(SortSub), 31, 5) = sXSub
                End If
                If sCrtDateMarriage <> "" Then
                    sX = Mid(NextMarriageDate(CardSub), 7, 4) & Mid(NextMarriageDate(CardSub), 4, 2) & Mid(NextMarriageDate(CardSub), 1, 2)
                    sTxt = "2" & "M" & sX
                    SortSub = SortSub + 1
                    SortArray(SortSub) = Space(SortLen)
                    Mid(SortArray(SortSub), 1, 30) = sTxt
                    Mid(SortArray(SortSub), 31, 5) = sXSub
                End If
                If sCrtDateDeath <> "" Then
                    sX = Mid(NextDeathDate(CardSub), 7, 4) & Mid(NextDeathDate(CardSub), 4, 2) & Mid(NextDeathDate(CardSub), 1, 2)
                    sTxt = "3" & "D" & sX
                    SortSub = SortSub + 1
                    SortArray(SortSub) = Space(SortLen)
                    Mid(SortArray(SortSub), 1, 30) = sTxt
                    Mid(SortArray(SortSub), 31, 5) = sXSub
                End If
            End If

NextCard:
        Next CardSub

NoAnnouncementsFound:
        TotSortSub = SortSub

        ' TotSortSub is 0 when no card passed the filters or had data, and then only a message is
        ' shown.
        If TotSortSub = 0 Then
            sTxt = "No Announcements found "
            iMsgR = MsgBox(sTxt, vbOKOnly, "No data for report")
        Else
            '
            '* Sort the data if required (Calendar Events will already have been sorted)
            '
            QSort(SortArray, 1, TotSortSub, sSortOrder)


            '
            ' Set up Excel spreadsheet
            '
            If PrintToFile Then
                ' The user chooses the output file here; if that is cancelled, the routine returns
                ' at once.
                OutputFileType = "EXCEL"
                GetOutputFileName(ExitOkay, OutputFileType)
                If ExitOkay Then
                    ExcelFile = True
                    ExcelOutputFile = True
                Else
                    Exit Sub
                End If
                ' The sheet is set to portrait, fitted one page wide, and given any number of
                ' pages tall.
                OpenExcelFile(XLAPP, XLWB, XLWS)
                XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
                XLWS.PageSetup.Zoom = False
                XLWS.PageSetup.FitToPagesTall = False
                XLWS.PageSetup.FitToPagesWide = 1
                XLRow = 1
                ExcelFile = True
                ShowPrtDialog = False
            End If


            For SortSub = 1 To TotSortSub

                '
                ' Find next data record
                '
                If SortSub = 1 Then
                    ' The progress bar is set up once, on the first record, with one step per sort
                    ' entry.
                    Progress.PBar.Minimum = 0
                    Progress.PBar.Maximum = TotSortSub
                    If PrintToFile Then Progress.Text = "Writing to Excel ..."
                    Progress.Show()
                    ProgressShowing = True
                End If
                ' The card number is recovered from the last five characters of the sorted key, so
                ' all detail comes from the card arrays, not from the key.
                CardSub = Val(Right(SortArray(SortSub), 5))
                sCrtDisplayID = CrdIdent(CardSub)
                sCrtFirstName = CrdFirstName(CardSub)
                sCrtLastName = CrdLastName(CardSub)
                sCrtPhone1 = CrdPhone1(CardSub)
                sCrtEmail = CrdEmail(CardSub)
                sCrtStatus = ""

                sTxt1 = ""
                sX1 = NextBirthDate(CardSub)
                sX2 = NextMarriageDate(CardSub)
                sX3 = NextDeathDate(CardSub)

                '
                '* Get Member Type
                '
                XListID = CrdList1(CardSub) : FindListText(XListID, 1, sX) : sCrtList1 = sX
                XListID = CrdList2(CardSub) : FindListText(XListID, 2, sX) : sCrtList2 = sX
                XListID = CrdList3(CardSub) : FindListText(XListID, 3, sX) : sCrtList3 = sX
                ' MemberBoxNbr picks which of the three list texts is shown as the member type;
                ' any other value leaves it empty.
                If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1
                If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2
                If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3

                ' DoNewPage writes the report heading and the column headings and moves XLRow past
                ' them; it runs whenever NeedHdg or NewPageFlag is set.
                If PrintToFile And (NeedHdg Or NewPageFlag) Then
                    DoNewPage()
                End If
                If PrtCancelled Then Exit For
                ' In Demo mode, output stops once TotLines passes 20 unless Lorlaro is set, and
                ' sCeasePrinting is written in its place.
                If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                    XLRow = XLRow + 1
                    XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                    Exit For
                End If


                If ListByMember Then
                    ' Member mode writes a bold identity row, then a non-bold block with one line
                    ' per anniversary, then an announcements line and a blank line.
                    XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "F")).Font.Bold = True
                    '
                    XLWS.Cells(XLRow, CardIDCol).Value = sCrtDisplayID
                    XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
                    XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName
                    XLWS.Cells(XLRow, StatusCol).Value = sCrtStatus

                    XLRow = XLRow + 1
                    XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "F")).Font.Bold = False
                    If sX1 <> "" Or sX2 <> "" Or sX3 <> "" Then
                        XLWS.Cells(XLRow, "A").Value = "  Anniversaries"
                        If sX1 <> "" Then
                            N = Val(NextBirthNbr(CardSub))
                            AdjustNumberYears()
                            XLWS.Cells(XLRow, "B").Value = "Birthday"
                            ' The leading apostrophe makes Excel store the date as text, so the
                            ' dd/MM/yyyy form is kept as written.
                            XLWS.Cells(XLRow, "C").Value = "'" & sX1
                            XLWS.Cells(XLRow, "D").Value = sNbrYears
                            XLRow = XLRow + 1
                        End If
                        If sX2 <> "" Then
                            N = Val(NextMarriageNbr(CardSub))
                            AdjustNumberYears()
                            XLWS.Cells(XLRow, "B").Value = "Marriage"
                            XLWS.Cells(XLRow, "C").Value = "'" & sX2
                            XLWS.Cells(XLRow, "D").Value = sNbrYears
                            XLRow = XLRow + 1
                        End If
                        If sX3 <> "" Then
                            N = Val(NextDeathNbr(CardSub))
                            AdjustNumberYears()
                            XLWS.Cells(XLRow, "B").Value = "Death"
                            XLWS.Cells(XLRow, "C").Value = "'" & sX3
                            XLWS.Cells(XLRow, "D").Value = sNbrYears
                            XLRow = XLRow + 1
                        End If
                    End If

                    ' This line is written for every listed member, even when both values are
                    ' empty.
                    XLWS.Cells(XLRow, "A").Value = "  Announcements"
                    XLWS.Cells(XLRow, "B").Value = AnnounceFlag(CardSub)
                    XLWS.Cells(XLRow, "C").Value = "Newsletters"
                    XLWS.Cells(XLRow, "D").Value = NewsletterFlag(CardSub)

                    XLRow = XLRow + 1
                    XLRow = XLRow + 1

                End If

                If ListByEvent Then
                    ' The second character of the sort key is the event letter, so equal letters
                    ' arrive together after sorting.
                    sEventType = Mid(SortArray(SortSub), 2, 1)
                    If sEventType <> sLastEventType Then
                        ' A blank row separates groups, but none goes before the first group.
                        If sLastEventType <> "" Then XLRow = XLRow + 1
                        If sEventType = "B" Then sEventName = "Birthdays"
                        If sEventType = "M" Then sEventName = "Marriages"
                        If sEventType = "D" Then sEventName = "Deaths"
                        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "A")).Font.Bold = True
                        XLWS.Cells(XLRow, "A").Value = sEventName
                        XLRow = XLRow + 1
                    End If

                    Okay = False
                    ' A row is written only when the letter matches a non-empty next date for that
                    ' card; otherwise Okay stays False and nothing is written.
                    If sEventType = "B" And sX1 <> "" Then
                        N = Val(NextBirthNbr(CardSub))
                        AdjustNumberYears()
                        Okay = True
                    End If
                    If sEventType = "M" And sX2 <> "" Then
                        N = Val(NextMarriageNbr(CardSub))
                        AdjustNumberYears()
                        Okay = True
                    End If
                    If sEventType = "D" And sX3 <> "" Then
                        N = Val(NextDeathNbr(CardSub))
                        AdjustNumberYears()
                        Okay = True
                    End If

                    If Okay Then
                        XLWS.Cells(XLRow, "A").Value = sNbrYears
                        sX = sCrtLastName & ", " & sCrtFirstName
                        XLWS.Cells(XLRow, "B").Value = sX
                        If sEventType = "B" Then sX = sX1
                        If sEventType = "M" Then sX = sX2
                        If sEventType = "D" Then sX = sX3
                        XLWS.Cells(XLRow, "C").Value = "'" & sX
                        XLWS.Cells(XLRow, "D").Value = sCrtPhone1
                        XLWS.Cells(XLRow, "E").Value = sCrtEmail
                        XLRow = XLRow + 1
                    End If

                    sLastEventType = sEventType

                End If

                SomethingPrinted = True

                '
                ' Updates Progress screen
                '
                Progress.PBar.Value = SortSub
                ' DoEvents lets the progress bar repaint and lets the form react while the loop
                ' runs.
                System.Windows.Forms.Application.DoEvents()


            Next SortSub

            '
            'Reset/wrap up
            '
            If Not PrtCancelled Then
                ' Closing notes go after the last row: the category filter in force, and in member
                ' mode the count of skipped cards.
                If SomethingPrinted Then
                    If ReqdCategoryNo > 0 Then
                        If ReqdCategoryNo = 1 Then sX = CustomerCustomList1Name
                        If ReqdCategoryNo = 2 Then sX = CustomerCustomList2Name
                        If ReqdCategoryNo = 3 Then sX = CustomerCustomList3Name
                        sTxt = "Note: Members are included where " & sX & " = " & ReqdCategoryName
                        XLWS.Cells(XLRow, "A").Value = sTxt
                        XLRow = XLRow + 1
                    End If
                    If ListByMember And NoSetting > 0 Then
                        sTxt = "Note: There are " & NoSetting & " Members with no Anniversary settings in their Card"
                        XLWS.Cells(XLRow, "A").Value = sTxt
                        XLRow = XLRow + 1
                    End If

                Else
                    sTxt = "No output file created "
                    iMsgR = MsgBox(sTxt, vbOKOnly, "No data for report")
                End If

            End If

            ' MainWrapup runs both after a normal finish and after a cancelled print.
            MainWrapup()


            Exit Sub

ErrorTrap:
            sHdg = "Error Message"
            sTxt = "An error has occurred - " & Err.Description
            iMsgR = MsgBox(sTxt, vbOKOnly, sHdg)
            Resume Next

        End If

    End Sub

    ''' <summary>
    ''' Writes the report heading through ReportHeading, then the column headings for the active
    ''' mode. The row for the column headings is taken from TotLines as it stands after
    ''' ReportHeading, and XLRow is left one row below the headings.
    ''' </summary>
    Private Sub DoNewPage()

        TotLines = 0
        NoDateStamp = False
        If ExcelFile Then MergeCols = "BD"

        HdgText = "Member Anniversaries"

        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, _
                      XLWS, MergeCols, NoDateStamp, TotLines, _
                      XLRow, PrnCopies, PrtCancelled)

        ' When printing is cancelled inside the heading routine, nothing else is written to the
        ' sheet.
        If PrtCancelled = True Then Exit Sub

        XLRow = TotLines
        XLCol = 1

        XLWS.ResetAllPageBreaks()
        ' Existing page breaks are cleared, and a vertical break is set at column 14 before the
        ' width is fitted to one page.
        XLWS.VPageBreaks.Add(XLWS.Cells(52, 14))
        XLWS.PageSetup.FitToPagesTall = False
        XLWS.PageSetup.FitToPagesWide = 1
        XLWS.PageSetup.Zoom = False
        XLWS.PageSetup.BottomMargin = 1

        ' Columns A to F are 15 wide for both modes; event mode then narrows column A to 10, since
        ' it holds only the year count.
        XLWS.Columns("A:F").ColumnWidth = 15

        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "F")).Font.Bold = True

        If ListByMember Then
            XLWS.Cells(XLRow, CardIDCol).Value = "DisplayID"
            XLWS.Cells(XLRow, LastNameCol).Value = "Last Name"
            XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
            XLWS.Cells(XLRow, StatusCol).Value = "Member Type"
            ' The bottom border covers A to D in member mode (sRightCol) and A to E in event mode.
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sRightCol)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        End If

        If ListByEvent Then
            XLWS.Columns("A:A").ColumnWidth = 10
            XLWS.Cells(XLRow, CardIDCol).Value = "Event"
            XLWS.Cells(XLRow, LastNameCol).Value = "Member Name"
            XLWS.Cells(XLRow, FirstNameCol).Value = "Anniversary"
            XLWS.Cells(XLRow, "D").Value = "Phone No."
            XLWS.Cells(XLRow, "E").Value = "Email"
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "E")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
        End If

        XLRow = XLRow + 1

    End Sub

    ''' <summary>
    ''' Turns the year count in N into an ordinal in sNbrYears, based on its last digit. For
    ''' example, 21 gives "21st" and 22 gives "22nd", while 11, 12 and 13 are forced to "th".
    ''' </summary>
    Private Sub AdjustNumberYears()

        sX = N
        If Right(sX, 1) = "1" Then sNbrYears = sX & "st"
        If Right(sX, 1) = "2" Then sNbrYears = sX & "nd"
        If Right(sX, 1) = "3" Then sNbrYears = sX & "rd"
        If Right(sX, 1) <> "1" And Right(sX, 1) <> "2" And Right(sX, 1) <> "3" Then sNbrYears = sX & "th"
        If Val(sX) = 11 Then sNbrYears = sX & "th"
        If Val(sX) = 12 Then sNbrYears = sX & "th"
        If Val(sX) = 13 Then sNbrYears = sX & "th"

    End Sub

    ''' <summary>
    ''' Starting from the event key in sX2, adds one year at a time, rebuilding yyyymmdd from the
    ''' new year and the kept sMM and sDD, until the key is later than today's key in sX. N ends as
    ''' the number of steps and sYY as the year reached.
    ''' </summary>
    Private Sub CrankThruDates()

        N = 0
        Do
            sYY = Mid(sX2, 1, 4)
            YY = Val(sYY)
            YY += 1
            sYY = YY
            sX2 = sYY & sMM & sDD
            N = N + 1
            ' A plain string comparison is enough, because both keys are eight-digit yyyymmdd
            ' strings. An anniversary falling exactly on today is not later, so it moves on to the
            ' next year.
            If sX2 > sX Then Exit Sub
        Loop

    End Sub

    ''' <summary>
    ''' Reads one date from the upper-case notes. sX names which keyword to look for, and only the
    ''' matching date variable is reset and filled.
    ''' </summary>
    Private Sub ExtractDate()

        If sX = "DOB" Then
            sCrtDateBirth = ""
            L = InStr(sCrtNotes, "DOB")
            If L > 0 Then
                ' The value starts four characters after the match, skipping the three-letter
                ' keyword and one separator, and runs to the next CRLF or to the end of the notes.
                sX1 = Mid(sCrtNotes, L + 4)
                N = (InStr(sX1, vbCrLf))
                If N > 0 Then
                    sCrtDateBirth = Left(sX1, N - 1)
                Else
                    sCrtDateBirth = sX1
                End If
            End If
        End If

        If sX = "DOM" Then
            sCrtDateMarriage = ""
            L = InStr(sCrtNotes, "DOM")
            If L > 0 Then
                sX1 = Mid(sCrtNotes, L + 4)
                N = (InStr(sX1, vbCrLf))
                If N > 0 Then
                    sCrtDateMarriage = Left(sX1, N - 1)
                Else
                    sCrtDateMarriage = sX1
                End If
            End If
        End If

        If sX = "DOD" Then
            sCrtDateDeath = ""
            L = InStr(sCrtNotes, "DOD")
            If L > 0 Then
                sX1 = Mid(sCrtNotes, L + 4)
                N = (InStr(sX1, vbCrLf))
                If N > 0 Then
                    sCrtDateDeath = Left(sX1, N - 1)
                Else
                    sCrtDateDeath = sX1
                End If
            End If
        End If

    End Sub

End Module
