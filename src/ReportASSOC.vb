' Builds a spreadsheet report of member families, pairing each primary card with its associates or
' each associate with its primaries, depending on the format picked in a dialog. Families first
' classifies every card into an Associate flag array. It then turns cards into fixed-width sort
' records through AddToSortArray, sorts them, and writes one worksheet row per record.
' AddToSortArray takes its record contents from the module fields CrtFlag, sLevel, sPrimaryName
' and sAssociateName, so callers must set all four before each call. DoNewPage writes the page
' heading and column titles whenever NeedHdg or NewPageFlag asks for one.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Module ReportASSOC
    Private MemberList As New List(Of MemberClass)
    Dim MemberLine As MemberClass
    Private AssocCol As String
    ''' <summary>
    ''' Written as the first character of every sort record, so records group by it before names: 1
    ''' for family rows (primary and associate alike), 3 and 4 for cards added by the final
    ''' classification pass.
    ''' </summary>
    Private CrtFlag As Short
    Private ParentSub As Short
    Private sCntctPhone, sCrtCustom1, sCrtCustom2, ErrorCode As String
    ''' <summary>
    ''' Along with CrtFlag, these are the implicit inputs of AddToSortArray; the level is "1" for
    ''' the heading card of a family, "2" for its linked cards, and "3" or "4" for unlinked cards.
    ''' </summary>
    Private sAssociateName As String
    Private sLevel As String
    Private sPrimaryName As String


    ''' <summary>
    ''' Classifies the cards, builds and sorts the family records, then writes them to the
    ''' worksheet, ending through MainWrapup on every path shown.
    ''' </summary>
    Public Sub Families(ByRef RptNo As String)

        Dim CurrCardUID As String
        Dim I As Short
        Dim J As Short
        Dim K As Short
        Dim N As Short
        Dim AsscCardUID As String
        Dim sLevel1 As String
        Dim sLevel2 As String
        Dim sLevel3 As String
        Dim sLevel4 As String
        Dim SortArray(500) As String
        Dim SortCardSub As Short
        Dim ListText As String
        Dim TextLen As Short
        Dim yText As String
        Dim zText As String
        Dim xSub As Short

        Dim Associate() As Short


        Call InitialisePublicVariables()

        MemberList = New List(Of MemberClass)

        TextLen = 30
        K = 0
        xSub = 35
        SortCardSub = 0
        MaxTBItems = 100
        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        PageNbr = 0
        ShowPrtDialog = True
        ' Families and DoNewPage both use these column letters; the associate column C sits
        ' between last name and first name, so level-2 rows appear indented under their level-1
        ' row.
        CardIDCol = "A"
        LastNameCol = "B"
        AssocCol = "C"
        FirstNameCol = "D"
        StatusCol = "E"
        Call SetupIdentifiers(IDFValue)

        ' Indexed by card subscript; 0 means unclassified, 1 has associates, 2 is named as an
        ' associate, 3 has a contact phone but no links, 4 has no list entry in the member-type
        ' box.
        ReDim Associate(TotCardSub)


        '######################################################################################

        FilterAssoc.ShowDialog()
        RptFormat = FilterAssoc.PrimaryAssoc

        ' Any answer other than P or A falls back to the primary-to-associate layout.
        If RptFormat <> "P" And RptFormat <> "A" Then
            RptFormat = "P"
        End If
        FilterAssoc.Dispose()

        If ExitOkay = False Then
            Call MainWrapup()
            Exit Sub
        End If

        '###########################################################################

        ReDim MemPrimaryUID(TotCardSub)
        ' Each row holds one card's associate UIDs; every loop below stops at the first blank
        ' entry, so a card's UIDs must be packed from column 1.
        ReDim MemAssocUID(TotCardSub, MaxAssocSub)

        ReadAssocFile()


        For CrtSub = 1 To TotCardSub
LoopBack:
            'to classify cards
            I = 0
            sCardUID = CrdCardStrUID(CrtSub)
            sCrtDisplayID = CrdIdent(CrtSub)
            sCrtCustName = CrdLastName(CrtSub)

            ' Example: if card 7 lists card 12's UID, Associate(7) becomes 1 and Associate(12)
            ' becomes 2, unless card 12 was already marked 1, so a card that is both primary and
            ' associate stays 1.
            For J = 1 To TotAssocSub
                AsscCardUID = MemAssocUID(CrtSub, J)
                If AsscCardUID = "" Then Exit For     'break out of the loop
                ' A result of 0 or less means no card has that UID, and the link is ignored.
                CardSub = BinarySearch(CrdCardStrUID, AsscCardUID, TotCardSub)
                If CardSub > 0 Then
                    Associate(CrtSub) = 1
                    If Associate(CardSub) = 0 Then
                        Associate(CardSub) = 2
                    End If
                    I = True
                End If
            Next J

            If (CBool(sCntctPhone <> "") And Not I) = True Then
                Associate(CrtSub) = 3
            End If

            If MemberBoxNbr = 1 Then ListID = CrdList1(CrtSub)
            If MemberBoxNbr = 2 Then ListID = CrdList2(CrtSub)
            If MemberBoxNbr = 3 Then ListID = CrdList3(CrtSub)
            ' Checked last, so a missing member type overrides any flag set above.
            If ListID = 0 Then Associate(CrtSub) = 4

        Next CrtSub

        SortSub = 0
        SortLen = 67
        ' Starts the record array at one slot per card; AddToSortArray grows it further when
        ' families add more rows.
        ReDim Preserve SortArray(TotCardSub)

        If RptFormat = "P" Then
            For CardSub = 1 To TotCardSub
                ' Each primary card opens a family at level 1, followed by one level-2 record for
                ' every associate UID that resolves to a card.
                If CrdIsPrimary(CardSub) = True Then
                    CurrCardUID = MemPrimaryUID(CardSub)
                    CrtFlag = 1
                    sLevel = "1"
                    sPrimaryName = CrdName(CardSub)
                    sAssociateName = ""
                    xSub = CardSub
                    Call AddToSortArray(SortSub, SortArray, SortLen, xSub)

                    For I = 1 To TotAssocSub
                        sCrtUID = MemAssocUID(CardSub, I)
                        If sCrtUID = "" Then Exit For
                        CrtSub = BinarySearch(CrdCardStrUID, sCrtUID, TotCardSub)
                        If CrtSub <= 0 Then Continue For

                        ' CrtFlag stays 1, so the associates sort directly under their primary's
                        ' level-1 record.
                        sLevel = "2"
                        sPrimaryName = CrdName(CardSub)
                        sAssociateName = CrdName(CrtSub)
                        xSub = CrtSub
                        Call AddToSortArray(SortSub, SortArray, SortLen, xSub)
                    Next I
                End If
            Next CardSub
        End If


        '###############################################################################################################################################

        If RptFormat = "A" Then

            For CardSub = 1 To TotCardSub

                sCardUID = CrdCardStrUID(CardSub)

                ' In this layout the associate card heads the group at level 1.
                If CrdIsAssociate(CardSub) = True Then

                    CrtFlag = 1
                    sLevel = "1"
                    sPrimaryName = CrdName(CardSub)
                    sAssociateName = ""
                    xSub = CardSub
                    Call AddToSortArray(SortSub, SortArray, SortLen, xSub)
                End If

                ' Scans every card's associate list for the current card's UID, adding each
                ' primary that names it as a level-2 row under the associate.
                For CrtSub = 1 To TotCardSub      '          the card in the list is an associate

                    For J = 1 To TotAssocSub

                        If MemAssocUID(CrtSub, J) = "" Then Exit For
                        If MemAssocUID(CrtSub, J) = sCardUID Then
                            sCrtUID = CrdCardStrUID(CrtSub)
                            CrtSub = BinarySearch(CrdCardStrUID, sCrtUID, TotCardSub)
                            sLevel = "2"
                            sPrimaryName = CrdName(CardSub)
                            sAssociateName = CrdName(CrtSub)
                            xSub = CrtSub
                            Call AddToSortArray(SortSub, SortArray, SortLen, xSub)

                        End If
                    Next J
                Next CrtSub

            Next CardSub

        End If

        '####################################################################################

        For CrtSub = 1 To TotCardSub

            ' The families were added above from the primary/associate flags, so this pass adds
            ' only the cards flagged 3 or 4 (adding 1 and 2 again listed each family twice).
            If Associate(CrtSub) > 2 Then
                ' Only flags 3 and 4 are added here, each as a single record with no associate
                ' name.
                CrtFlag = Associate(CrtSub)
                If Associate(CrtSub) = 3 Then
                    sLevel = "3"
                    sPrimaryName = CrdName(CrtSub)
                    sAssociateName = ""
                    xSub = CrtSub
                    Call AddToSortArray(SortSub, SortArray, SortLen, xSub)
                ElseIf Associate(CrtSub) = 4 Then
                    sLevel = "4"
                    sPrimaryName = CrdName(CrtSub)
                    sAssociateName = ""
                    xSub = CrtSub
                    Call AddToSortArray(SortSub, SortArray, SortLen, xSub)
                End If
            End If
        Next CrtSub

        ' Sort the list by the sort order
        TotSortSub = SortSub
        Call QSort(SortArray, 1, TotSortSub, sSortOrder)

        ' Checked only after sorting; an empty list ends the report with a message.
        If TotSortSub = 0 Then

            sTxt = "No Associates found "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            Call MainWrapup()
            Exit Sub
        End If


        If PrintToFile = True Then

            OutputFileType = "EXCEL"
            Call GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay = True Then
                ExcelFile = True
                ExcelOutputFile = True

            Else

                Call MainWrapup()
                Exit Sub
            End If

            Call OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
            XLWS.PageSetup.Zoom = False
            XLWS.PageSetup.FitToPagesTall = False
            ' Excel applies FitToPagesWide only when Zoom is False, so the sheet prints one page
            ' wide with any number of pages tall.
            XLWS.PageSetup.FitToPagesWide = 1
            XLRow = 1

            ExcelFile = True
            ShowPrtDialog = False
        End If


        For SortSub = 1 To TotSortSub
            ErrorCode = ""
            ' The progress bar is set up on the first record, once the record count is known.
            If SortSub = 1 Then
                With Progress.PBar
                    .Minimum = 0
                    .Maximum = TotSortSub
                End With
                If PrintToFile = True Then
                    Progress.Text = "Writing to Excel ..."
                End If

                Progress.Show()
                ProgressShowing = True
            End If

            ' Example: a record starting "1Smith" with "1" at position 32 and "42" at position 63
            ' gives flag 1, level "1" and card subscript 42.
            CrtFlag = Val(Left(SortArray(SortSub), 1))
            CrtSub = Val(Right(SortArray(SortSub), 5))

            sLevel = CStr(Mid(SortArray(SortSub), 32, 1))
            sCrtUID = CrdCardStrUID(CrtSub)
            sCrtDisplayID = CrdIdent(CrtSub)
            sCrtFirstName = CrdFirstName(CrtSub)
            sCrtLastName = CrdLastName(CrtSub)
            sCrtStatus = ""
            sTxt1 = ""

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

            ' The custom fields pick one of the three list texts by box number, just as the status
            ' does above.
            If DefinedCustBox1Nbr = 1 Then sCrtCustom1 = sCrtList1
            If DefinedCustBox1Nbr = 2 Then sCrtCustom1 = sCrtList2
            If DefinedCustBox1Nbr = 3 Then sCrtCustom1 = sCrtList3

            If DefinedCustBox2Nbr = 1 Then sCrtCustom2 = sCrtList1
            If DefinedCustBox2Nbr = 2 Then sCrtCustom2 = sCrtList2
            If DefinedCustBox2Nbr = 3 Then sCrtCustom2 = sCrtList3

            If CrtFlag = 4 Or UCase(sCrtStatus) = "" Then
                sTxt1 = "Needs a valid Member type"
            End If

            If NeedHdg Or NewPageFlag Then
                Call DoNewPage()

            End If

            If PrtCancelled = True Then Exit For

            ' In demo mode, output stops after 20 lines with the cease-printing text unless
            ' Clearwater is set.
            If sRunMode = "Demo" And TotLines > 20 And Clearwater = False Then
                XLRow = XLRow + 1
                XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                Exit For
            End If

            ' A blank row goes before every new family head except the first one written, and
            ' before each flag-3 or flag-4 row.
            N = 0
            If CrtFlag = 1 Then
                If CBool(sLevel = "1") And SomethingPrinted Then N = 1    ' It is a primary
            ElseIf CrtFlag > 2 Then
                N = 1
            End If

            If N = 1 Then XLRow = XLRow + 1
            N = 0

            XLWS.Cells(XLRow, CardIDCol).Value = sCrtDisplayID
            ' The level decides the column, so a family head's name lands in B and its linked
            ' names in C.
            If sLevel = "1" Then XLWS.Cells(XLRow, LastNameCol).Value = sCrtLastName
            If sLevel = "2" Then XLWS.Cells(XLRow, AssocCol).Value = sCrtLastName
            XLWS.Cells(XLRow, FirstNameCol).Value = sCrtFirstName
            XLWS.Cells(XLRow, StatusCol).Value = sCrtStatus

            XLRow = XLRow + 1

            SomethingPrinted = True
            Progress.PBar.Value = SortSub
            ' Lets the progress form repaint between rows.
            Application.DoEvents()

        Next SortSub

        FileClose()

        If Not PrtCancelled Then
            If SomethingPrinted = False Then
                sTxt = "No output file created "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
                Call MainWrapup()
                Exit Sub
            End If
        End If

        Call MainWrapup()
        Exit Sub

ErrorMessage:

        ' Shows the current error's description, then continues with the statement after the one
        ' that failed.
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, sHdg)
        Resume Next

    End Sub

    ''' <summary>
    ''' Appends one 67-character record: flag at 1, primary name at 2–31, level at 32, associate
    ''' name at 33–62, and the card subscript at 63–67.
    ''' </summary>
    Private Sub AddToSortArray(ByRef SortSub As Short, ByRef SortArray() As String, ByRef SortLen As Short, ByRef sXSub As Short)

        SortSub = SortSub + 1
        ' Grows the array by 100 slots at a time rather than on every call.
        If SortSub > UBound(SortArray) Then ReDim Preserve SortArray(SortSub + 100)
        SortArray(SortSub) = Space(SortLen)
        Mid(SortArray(SortSub), 1, 1) = CStr(CrtFlag)
        ' The Mid statement never changes the string's length, so longer names are cut to 30
        ' characters and shorter ones keep the padding spaces.
        Mid(SortArray(SortSub), 2, 30) = sPrimaryName
        Mid(SortArray(SortSub), 32, 1) = sLevel
        Mid(SortArray(SortSub), 33, 30) = sAssociateName
        ' The subscript is left-aligned, and Val ignores the trailing spaces when Families reads
        ' it back with Right(…, 5).
        Mid(SortArray(SortSub), 63, 5) = CStr(sXSub)
    End Sub

    ''' <summary>
    ''' Writes the report heading, then the column titles under it, with labels for B and C that
    ''' follow the chosen format.
    ''' </summary>
    Private Sub DoNewPage()

        TotLines = 0
        NoDateStamp = False

        If ExcelFile Then MergeCols = "BC"
        HdgText = "Member Associates"

        If RptFormat = "P" Then
            HdgText = HdgText & " - Primary to Associate"
        Else
            HdgText = HdgText & " - Associate to Primary"

        End If

        Call ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)


        If PrtCancelled Then Exit Sub
        ' Uses the line count left by ReportHeading as the title row.
        XLRow = TotLines
        XLCol = 1

        XLWS.ResetAllPageBreaks()

        XLWS.Columns("A:D").columnwidth = 20
        XLWS.Cells(XLRow, CardIDCol).Value = "DisplayID"
        If RptFormat = "P" Then
            XLWS.Cells(XLRow, LastNameCol).Value = "Primary Last Name"
            XLWS.Cells(XLRow, AssocCol).Value = "Associate"
        Else
            XLWS.Cells(XLRow, LastNameCol).Value = "Associate Last Name"
            XLWS.Cells(XLRow, AssocCol).Value = "Primary"

        End If

        XLWS.Cells(XLRow, FirstNameCol).Value = "First Name"
        XLWS.Cells(XLRow, StatusCol).Value = "Member Type"

        ' Bottom border
        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, StatusCol)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous

        ' Skips one blank row so data starts two rows below the bordered titles.
        XLRow = XLRow + 2

    End Sub

End Module
