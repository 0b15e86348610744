''' <summary>
''' Builds a "Member Notes" Excel report from a workbook of notes. ReportNotesModule runs the
''' date-range and filter dialogs, then calls ReadExcelNotes to fill the module-level parallel Note
''' arrays. It keeps each note that passes the date, note-type, member and category tests, and
''' stores a fixed-width sort key for it. It sorts those keys with QSort and writes one worksheet
''' row per note, with DoNewPage writing the column headings before the first row. NoteCardSub links
''' each kept note to its member card, so the output pass does not search the cards again.
''' </summary>
Module ReportNOTES

    ''' <summary>
    ''' Parallel 1-based arrays indexed by note number, with element 0 unused; ReadExcelNotes fills
    ''' entries 1 to TotNoteSub.
    ''' </summary>
    Public NoteDate() As String
    Public NoteID() As String
    Public NoteName() As String
    Public NoteType() As String
    Public NoteText() As String
    ''' <summary>
    ''' Card index of the member for each note that passed filtering, sized to TotNoteSub after the
    ''' notes are read.
    ''' </summary>
    Public NoteCardSub() As Integer
    Public NoteSub As Short
    ''' <summary>
    ''' Current upper bound of the Note arrays; ReadExcelNotes raises it in steps of 200.
    ''' </summary>
    Public MaxNoteSub As Short
    Public TotNoteSub As Short
    ''' <summary>
    ''' Compared directly with each NoteType; the value " All Types", with its leading space, turns
    ''' the note-type filter off.
    ''' </summary>
    Public SelectionBasis As String
    Dim MemberList As New List(Of MemberClass)
    Dim MemberLine As MemberClass
    Dim LongestMemberType As Short
    Dim sCrtNote As String
    Dim sCrtNoteType As String
    Dim sCustMemberType As String
    ''' <summary>
    ''' Identity and name of the previously written row, used to leave a blank row between member
    ''' groups.
    ''' </summary>
    Dim sLastIdent As String
    Dim sLastName As String
    ''' <summary>
    ''' Excel column letters for the output sheet, assigned just before output starts.
    ''' </summary>
    Dim DateCol As String
    Dim IDCol As String
    Dim List1Col As String
    Dim List2Col As String
    Dim List3Col As String
    Dim NameCol As String
    Dim NotesCol As String
    Dim MemberTypeCol As String
    Dim NoteTypeCol As String
    Dim NextCol As String
    Public Sub ReportNotesModule(ByRef RptNo As String)

        ' Shrinks every Note array to a single element, which drops any notes from an earlier run
        ' before reading again.
        MaxNoteSub = 0
        ReDim NoteDate(MaxNoteSub)
        ReDim NoteID(MaxNoteSub)
        ReDim NoteName(MaxNoteSub)
        ReDim NoteType(MaxNoteSub)
        ReDim NoteText(MaxNoteSub)

        InitialisePublicVariables()

        MemberList = New List(Of MemberClass)
        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        ShowPrtDialog = True
        TotNoteSub = 0

        sLastIdent = ""
        sLastName = ""

        ' When PTLines is not set, page lengths come from the body font: 9 gives 66/48, 10 gives
        ' 63/45, 11 gives 60/42, 12 gives 57/39. Any other font size keeps the existing values.
        If BodyFont = 0 Then BodyFont = 9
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
        ' The body font is then forced to 8 and landscape lines raised by 10%, e.g. 48 becomes
        ' Int(52.8) = 52, which also becomes RptLines.
        BodyFont = 8
        LscpLines = Int(LscpLines * 1.1)
        RptLines = LscpLines
        PrnOrient = 2
        ' Both branches copy the same chosen dates and financial-year bounds; they differ only in
        ' which date dialog is shown.
        If Not DatefromKeys Then
            'Enter the report date range (MONTHS only).  
            DateRangeMth.ShowDialog()
            DateRangeMth.Dispose()
            If ExitOkay = False Then
                MainWrapup()
                Return
            End If
            sFromDate = FromDateX
            sToDate = ToDateX
            sStartFY = StartFinancialYear
            sEndFY = EndFinancialYear
            GoTo SkipDateSet
        Else
            DateRange.ShowDialog()
            DateRange.Dispose()
            If ExitOkay = False Then
                MainWrapup()
                Return
            End If
            sFromDate = FromDateX
            sToDate = ToDateX
            sStartFY = StartFinancialYear
            sEndFY = EndFinancialYear
        End If
SkipDateSet:
        ' Derives the ODBC, YMD and flipped forms of the range; sFlippedFromDate and
        ' sFlippedToDate are the bounds each note date is tested against.
        Call SetDatesForODBC(sFromDate, sToDate, sODBCStartDate, sODBCFromDate, sODBCToDate, sFromYMD, sToYMD,
                             sStartFY, sEndFY, sStartYMD, sEndYMD, ReportDATE)
        Call GetFlippedDates(sFromDate, sToDate, sFlippedFromDate, sFlippedToDate, sFlippedStartFinYear, sFlippedEndFinYear)


        FilterMBNoteFile.ShowDialog()
        FilterMBNoteFile.Dispose()

        If ExitOkay = False Then
            MainWrapup()
            Exit Sub
        End If

        Okay = True
        ' The report needs a non-blank path and file name and the file must exist; otherwise it
        ' wraps up and stops.
        If ExcelNotePath = "" Or ExcelNoteFile = "" Then Okay = False
SkipFileAvailCheck:
        If My.Computer.FileSystem.FileExists(ExcelNotePath & "\" & ExcelNoteFile) = False Then Okay = False
        If Okay = False Then
            MainWrapup()
            Exit Sub
        End If

        ReadExcelNotes()
        ' Returns here when ReadExcelNotes kept no notes, either because the file had no heading
        ' row or because no member ID matched.
        If TotNoteSub = 0 Then Exit Sub
        ReDim NoteCardSub(TotNoteSub)
        FilterMBNotes.ShowDialog()
        FilterMBNotes.Dispose()
        If ExitOkay = False Then
            MainWrapup()
            Exit Sub
        End If
        TotSortSub = 0
        SortSub = 0
        SortLen = 45
        ' Holds one key per kept note; it is sized to the note count so there is room even if
        ' every note passes.
        Dim SortArray(TotNoteSub) As String
        For NoteSub = 1 To TotNoteSub
            ' Okay starts False for each note and is set True only by the note-type test, so the
            ' category test below can only clear it.
            Okay = False

            'check date
            sXDate = NoteDate(NoteSub)
            ' The note date is converted with FlipDateNZ and compared as a string with the flipped
            ' bounds, so both sides must use the same flipped layout. The flipped date is also
            ' what goes into date sort keys.
            Call FlipDateNZ(sXDate)
            If sXDate < sFlippedFromDate Or sXDate > sFlippedToDate Then GoTo NextNoteSub

            'check selection basis
            If SelectionBasis = " All Types" Then
                Okay = True
            Else
                If NoteType(NoteSub) = SelectionBasis Then Okay = True
            End If
            If Okay = False Then GoTo NextNoteSub

            'check Member exists
            CardSub = 0
            ' Linear search of the card identities; the first card whose identity equals the
            ' note's member ID is used. Notes whose ID matches no card are dropped.
            For I = 1 To TotCardSub
                If CrdIdent(I) = NoteID(NoteSub) Then
                    CardSub = I
                    Exit For
                End If
            Next I
            If CardSub = 0 Then GoTo NextNoteSub

            'check correct category if filtered by Category
            If ReqdCategoryID <= 0 Then GoTo SkipSelect
            List1ID = CrdList1(CardSub)
            List2ID = CrdList2(CardSub)
            List3ID = CrdList3(CardSub)
            If ReqdCategoryNo = 1 And List1ID <> ReqdCategoryID Then Okay = False
            If ReqdCategoryNo = 2 And List2ID <> ReqdCategoryID Then Okay = False
            If ReqdCategoryNo = 3 And List3ID <> ReqdCategoryID Then Okay = False
            If Okay = False Then GoTo NextNoteSub
SkipSelect:

            XListID = CrdList1(CardSub)
            Call FindListText(XListID, 1, sX)
            sCrtList1 = sX
            XListID = CrdList2(CardSub)
            Call FindListText(XListID, 2, sX)
            sCrtList2 = sX
            XListID = CrdList3(CardSub)
            Call FindListText(XListID, 3, sX)
            sCrtList3 = sX
            ' MemberBoxNbr (1 to 3) chooses which list text is shown and sorted as the member
            ' type.
            If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1
            If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2
            If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3
            NoteCardSub(NoteSub) = CardSub
            ' Last and first names are joined without a separator; this form is used only inside
            ' sort keys.
            sCrtCustName = CrdLastName(CardSub) & CrdFirstName(CardSub)

            sXSub = CStr(NoteSub)
            SortSub += 1
            ' Key layout in 45 characters: 1-20 primary field, 21-40 secondary field, 41-45 note
            ' number. For example note 7 sorted by date holds the flipped date, then the name,
            ' then "7" at position 41. If several sort flags are set, the last one tested
            ' overwrites the fields.
            SortArray(SortSub) = Space(SortLen)

            If SortbyCustID Then
                Mid$(SortArray(SortSub), 1, 20) = "" & Left$(NoteID(NoteSub), 20)
                Mid$(SortArray(SortSub), 21, 20) = "" & Left$(sXDate, 20)
            End If
            If SortByName Then
                Mid$(SortArray(SortSub), 1, 20) = "" & Left$(sCrtCustName, 20)
                Mid$(SortArray(SortSub), 21, 20) = "" & Left$(sXDate, 20)
            End If
            If SortByMemberType Then
                Mid$(SortArray(SortSub), 1, 20) = "" & Left$(sCrtStatus, 20)
                Mid$(SortArray(SortSub), 21, 20) = "" & Left$(sCrtCustName, 20)
            End If
            If SortbyDate Then
                Mid$(SortArray(SortSub), 1, 20) = "" & Left$(sXDate, 20)
                Mid$(SortArray(SortSub), 21, 20) = "" & Left$(sCrtCustName, 20)
            End If
            If SortByNoteType Then
                Mid$(SortArray(SortSub), 1, 20) = "" & Left$(NoteType(NoteSub), 20)
                Mid$(SortArray(SortSub), 21, 20) = "" & Left$(sCrtCustName, 20)
            End If

            ' The note number is written last so it survives any sort option; TotNoteSub is a
            ' Short, so five characters hold any index.
            Mid$(SortArray(SortSub), 41, 5) = sXSub
NextNoteSub:
        Next NoteSub

        TotSortSub = SortSub
        If TotSortSub = 0 Then
            N = MsgBox("No entries found in the date range specified", , "No entries found")
            MainWrapup()
            Exit Sub
        End If

        ' Sorts key positions 1 to TotSortSub in place; because the number sits at the end, equal
        ' primary and secondary fields order by text of the note number.
        Call QSort(SortArray, 1, TotSortSub, sSortOrder)

        DateCol = "A"
        IDCol = "B"
        NameCol = "C"
        MemberTypeCol = "D"
        NoteTypeCol = "E"
        NotesCol = "F"

        ' Excel output asks for a file name first; cancelling returns before any worksheet is
        ' opened.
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
            ShowPrtDialog = False
        End If

        For SortSub = 1 To TotSortSub

            ' The progress bar is set up on the first pass, with its maximum equal to the number
            ' of sorted notes.
            If SortSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotSortSub
                If PrintToFile Then Progress.Text = "Writing to Excel ..."
                Progress.Show()
                ProgressShowing = True
            End If

            ' Headings are written when NeedHdg is set for file output or a new page is flagged;
            ' ReportHeading can set PrtCancelled, which ends the loop.
            If (PrintToFile And NeedHdg) Or NewPageFlag Then DoNewPage()
            If PrtCancelled Then Exit For

            ' In Demo mode without Lorlaro, output stops once more than 20 lines have been
            ' counted, leaving sCeasePrinting in column A.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                XLRow += 1
                XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                Exit For
            End If

            ' Recovers the note number from key position 41 onwards; e.g. "7    " gives Val = 7.
            NoteSub = CShort(Val(Mid(SortArray(SortSub), SortLen - 4)))
            CardSub = NoteCardSub(NoteSub)
            sCrtUID = CrdCardStrUID(CardSub)

            XListID = CrdList1(CardSub)
            Call FindListText(XListID, 1, sX)
            sCrtList1 = sX
            XListID = CrdList2(CardSub)
            Call FindListText(XListID, 2, sX)
            sCrtList2 = sX
            XListID = CrdList3(CardSub)
            Call FindListText(XListID, 3, sX)
            sCrtList3 = sX

            If MemberBoxNbr = 1 Then sCrtStatus = sCrtList1
            If MemberBoxNbr = 2 Then sCrtStatus = sCrtList2
            If MemberBoxNbr = 3 Then sCrtStatus = sCrtList3

            sCrtNoteType = NoteType(NoteSub)
            sCrtDate = NoteDate(NoteSub)
            sCrtIdent = CrdIdent(CardSub)
            sCrtLastName = CrdLastName(CardSub)
            sCrtFirstName = CrdFirstName(CardSub)
            sCrtName = sCrtLastName & ", " & sCrtFirstName
            sCrtNote = NoteText(NoteSub)
            ' Drops only the final trailing newline, because the text ends with it and LastIndexOf
            ' finds that last occurrence.
            If sCrtNote.EndsWith(Environment.NewLine) Then sCrtNote = sCrtNote.Remove(sCrtNote.LastIndexOf(Environment.NewLine))

            ' When sorted by ID or name, a change of member after the first row adds one empty
            ' worksheet row between groups. The check on sLastName skips this before the first
            ' row.
            If SortbyCustID Or SortByName Then
                If (SortbyCustID And sLastIdent <> sCrtIdent) Or (SortByName And sLastName <> sCrtName) Then
                    If sLastName <> "" Then
                        TotLines += 1
                        XLRow += 1
                        TotLines += 1
                    End If
                End If
            End If

            If PrintToFile Then
                ' The leading apostrophe makes Excel store the date and ID as text instead of
                ' converting them.
                XLWS.Cells(XLRow, DateCol).Value = "'" & sCrtDate
                XLWS.Cells(XLRow, IDCol).Value = "'" & sCrtIdent
                XLWS.Cells(XLRow, NameCol).Value = sCrtName
                XLWS.Cells(XLRow, MemberTypeCol).Value = sCrtStatus
                XLWS.Cells(XLRow, NoteTypeCol).Value = sCrtNoteType
                XLWS.Cells(XLRow, NotesCol).Style.WrapText = True
                XLWS.Cells(XLRow, NotesCol).Value = sCrtNote
                XLRow += 1
                TotLines += 1
                SomethingPrinted = True
            End If

            sLastIdent = sCrtIdent
            sLastName = sCrtName

            ' DoEvents lets the progress form repaint during a long run.
            Progress.PBar.Value = SortSub
            Application.DoEvents()
        Next SortSub
        If Not PrtCancelled Then
            If SomethingPrinted Then
                If PrintToFile Then
                    ' Puts a bottom border under the last data row (XLRow - 1), across columns A
                    ' to sLastCol as set by DoNewPage. Summary lines for category, note type and
                    ' sort order follow below it.
                    XLWS.Range(XLWS.Cells(XLRow - 1, "A"), XLWS.Cells(XLRow - 1, sLastCol)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    ' A non-zero ReqdCategoryID is treated as True here, so the category line
                    ' appears only when a category filter was used.
                    If ReqdCategoryID Then
                        XLWS.Cells(XLRow, "A").Value = ReqdCategoryListName & ":"
                        XLWS.Cells(XLRow, "B").Value = ReqdCategoryName
                        XLRow += 1
                    End If
                    XLWS.Cells(XLRow, "A").Value = "Note Type:"
                    If SelectionBasis = " All Types" Then
                        sX = "All Note Types"
                    Else
                        sX = SelectionBasis & " Notes"
                    End If
                    XLWS.Cells(XLRow, "B").Value = sX
                    XLRow += 1

                    XLWS.Cells(XLRow, "A").Value = "Sorted by:"
                    If SortbyCustID Then sX = "Member ID"
                    If SortByName Then sX = "Member Name"
                    If SortByMemberType Then sX = "Member Type"
                    If SortbyDate Then sX = "Note Date"
                    If SortByNoteType Then sX = "Note Type"
                    XLWS.Cells(XLRow, "B").Value = sX
                    XLRow += 1
                End If
            End If

            If Not SomethingPrinted Then
                sTxt = "No output to print for Report "
                iMsgR = MsgBox(sTxt, , "No data for report")
            End If
        End If

        MainWrapup()

        Exit Sub

ERR_RTN:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, , sHdg)
        Resume Next
    End Sub
    ''' <summary>
    ''' Resets the line count and calls ReportHeading. On file output before any data row, it also
    ''' sets column widths and writes a bold, bottom-bordered heading row. It then moves XLRow down
    ''' two rows so one blank row follows, and clears bold for the first data row.
    ''' </summary>
    Private Sub DoNewPage()

        TotLines = 0
        HdgText = "Member Notes"
        MergeCols = "BD"
        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs,
                      XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        If PrtCancelled = True Then Exit Sub

        If PrintToFile And SomethingPrinted = False Then
            XLWS.Columns(DateCol & ":" & DateCol).ColumnWidth = 10
            XLWS.Columns(IDCol & ":" & IDCol).ColumnWidth = 12
            XLWS.Columns(NameCol & ":" & NameCol).ColumnWidth = 20
            XLWS.Columns(MemberTypeCol & ":" & MemberTypeCol).ColumnWidth = 15
            XLWS.Columns(NoteTypeCol & ":" & NoteTypeCol).ColumnWidth = 15
            XLWS.Columns(NotesCol & ":" & NotesCol).ColumnWidth = 80
            XLWS.Range(XLWS.Cells(XLRow, DateCol), XLWS.Cells(XLRow, NotesCol)).Font.Bold = True

            XLWS.Cells(XLRow, DateCol).Value = "Date"
            XLWS.Cells(XLRow, IDCol).Value = "MemberID"
            XLWS.Cells(XLRow, NameCol).Value = "Member Name"
            XLWS.Cells(XLRow, MemberTypeCol).Value = "Member Type"
            XLWS.Cells(XLRow, NoteTypeCol).Value = "Note Type"
            XLWS.Cells(XLRow, NotesCol).Value = "Notes"
            ' sLastCol is later used for the border under the final data row.
            sLastCol = NotesCol
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, sLastCol)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            XLRow += 2
            XLWS.Range(XLWS.Cells(XLRow, DateCol), XLWS.Cells(XLRow, NotesCol)).Font.Bold = False
        End If

    End Sub
    Private Sub PrintSheet(ByRef XLWS As Microsoft.Office.Interop.Excel.Worksheet, ByRef strHeader As String, ByRef strFooter As String)
        ' This sub procedure handles printing a worksheet.

        ' Set the worksheet's page header and footer.
        ' That is, set the page information that will be printed
        ' in the center of the top/bottom of each printed page.
        XLWS.PageSetup.CenterHeader = strHeader    ' Page header.
        XLWS.PageSetup.CenterFooter = strFooter    ' Page footer.

        ' Print the worksheet.
        XLWS.PrintOut()
    End Sub
    ''' <summary>
    ''' Opens the notes workbook in a new Excel instance and reads columns 1-5 of its first
    ''' worksheet. Rows are skipped until a row with the exact headings Date, Member ID, Member
    ''' Name, Note Type and Note is found. After that, each row whose column 2 matches a card
    ''' identity is appended to the Note arrays. The Finally block closes the workbook and quits
    ''' Excel even if reading fails.
    ''' </summary>
    Private Sub ReadExcelNotes()

        ' Index 0 is unused; cells 1-5 go into KRow(1) to KRow(5).
        Dim KRow(5) As String
        Dim MaxRows As Short
        Dim MaxCols As Short
        Dim R As Short
        Dim C As Short


        MaxCols = 5

        If My.Computer.FileSystem.FileExists(ExcelNotePath & "\" & ExcelNoteFile) Then
            N = 0
        Else
            sTxt = "The Excel Note file " & ExcelNoteFile & " does not exist." & vbCrLf
            sTxt = sTxt & " " & vbCrLf
            iMsgR = MsgBox(sTxt, vbOKOnly, "File not found")
            Exit Sub
        End If

        ' Cleared so the Finally block can tell whether a workbook was actually opened.
        XLWB = Nothing
        Try
            XLAPP = New Microsoft.Office.Interop.Excel.Application
            XLWB = XLAPP.Workbooks.Open(ExcelNotePath & "\" & ExcelNoteFile)

            ReadingDBase.LblAction.Text = "Reading Excel Note file ..."
            ReadingDBase.Show()
            RecCount = 0
            Dim WSIDX As Short = 0
            Dim NDX As String
            Dim HdgRowNo As Short
            Dim BadFormat As Short
            BadFormat = 0

            WSIDX += 1
            XLWS = XLWB.Worksheets(WSIDX)
            ' The last-cell row gives the extent of used rows, so reading covers every row up to
            ' it.
            MaxRows = XLWS.Cells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell).Row
            HdgRowNo = 0
            BadFormat = 0
            NDX = XLWB.Worksheets(WSIDX).Name
            For R = 1 To MaxRows
                For C = 1 To MaxCols
                    KRow(C) = XLWS.Cells(R, C).Value
                    KRow(C) = RTrim(KRow(C))
                Next C

                ' BadFormat holds -1 once the heading row has been seen; only rows after it are
                ' treated as data.
                If BadFormat Then
                    'Process data
                    sX = KRow(2)
                    sCrtName = ""
                    ' The loop does not stop at a match, so if identities repeat the last matching
                    ' card supplies the name.
                    For CardSub = 1 To TotCardSub
                        If CrdIdent(CardSub) = sX Then
                            sCrtName = CrdLastName(CardSub) & ", " & CrdFirstName(CardSub)
                        End If
                    Next CardSub
                    If sCrtName <> "" Then
                        TotNoteSub += 1
                        ' The arrays grow 200 at a time: the first note raises the bound from 0 to
                        ' 200, and note 201 raises it to 400.
                        If TotNoteSub > MaxNoteSub Then
                            MaxNoteSub += 200
                            ReDim Preserve NoteDate(MaxNoteSub)
                            ReDim Preserve NoteID(MaxNoteSub)
                            ReDim Preserve NoteName(MaxNoteSub)
                            ReDim Preserve NoteType(MaxNoteSub)
                            ReDim Preserve NoteText(MaxNoteSub)
                        End If
                        NoteDate(TotNoteSub) = KRow(1)
                        NoteID(TotNoteSub) = KRow(2)
                        NoteName(TotNoteSub) = sCrtName
                        NoteType(TotNoteSub) = KRow(4)
                        NoteText(TotNoteSub) = KRow(5)
                    End If
                Else
                    'Looking for Heading row
                    If KRow(1) = "Date" And KRow(2) = "Member ID" And KRow(3) = "Member Name" And
                        KRow(4) = "Note Type" And KRow(5) = "Note" Then
                        BadFormat = -1
                    End If
                End If
            Next R
            sTxt = ""
            ' A heading with no matching members and a file with no heading row each give their
            ' own message; if notes were found, no message is shown.
            If BadFormat And TotNoteSub = 0 Then
                sTxt = "No matching Members found in Notes file" & vbCrLf
                sX = "No matching Members"
            ElseIf Not BadFormat Then
                sTxt = "Invalid format for Excel Note file." & vbCrLf
                sTxt = sTxt & vbCrLf & "Column headings required: "
                sTxt = sTxt & vbCrLf & "   'Date'   'MemberID'   'Member Name'   'Note Type'   'Note'"
                sTxt = sTxt & " " & vbCrLf
            End If
            If sTxt <> "" Then iMsgR = MsgBox(sTxt, , "Member Note file")
        Finally
            ReadingDBase.Close()
            If XLWB IsNot Nothing Then XLWB.Close()
            XLWB = Nothing
            If XLAPP IsNot Nothing Then XLAPP.Quit()
            XLAPP = Nothing
        End Try

    End Sub

End Module
