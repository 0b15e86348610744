' Builds an Excel event calendar. Each group's dates that fall in a window of NbrCalendarMonths
' from its start date are expanded into fixed-width sort keys, sorted, then written one row per
' occurrence under month headings. ReportCalendar does the expansion and the output, MonthStep
' advances monthly and yearly steps, and DoNewPage writes the report heading and column titles.
' Shared variables such as XLWS, XLRow, TotLines, SortArray and the group-indexed Event arrays
' carry state between them, so OpenExcelFile must run before DoNewPage uses XLWS.
Imports Microsoft.Office.Interop.Excel

Module CALENDARReport

    Public Sub ReportCalendar(ByRef RptNo As String)

        Call InitialisePublicVariables()

        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        SomethingPrinted = 0

        sLastMonth = ""
        sLastYear = ""

        'Input the report parameters
        'The report date or date range
        FilterCalendar.ShowDialog()
        FilterCalendar.Dispose()
        ' ExitOkay False after the filter dialog means the report stops before any data is read or
        ' written.
        If ExitOkay = False Then Exit Sub

        'Calendar Months must be between 1 and 24
        If NbrCalendarMonths < 1 Or NbrCalendarMonths > 24 Then
        End If

        'Read the Member Groups
        Call ReadGroups(TotGroups, MaxGroups)
        ' Group indexes run from 1 to TotGroups and index EventName, EventType, EventDates and the
        ' other Event arrays.
        If TotGroups = 0 Then
            sTxt = "No Member Groups found "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No Groups found for the report")
            Exit Sub
        End If

        EventDateCol = "A"
        EventNameCol = "B"
        EventTypeCol = "C"
        EventNoteCol = "D"

        NbrMonths = 6 'This is overridden by NbrCalendarMonths
        SortLen = 36
        SortSub = 0
        TotSortSub = 0
        ' The starting size is only a guess, because the loop below grows the array in blocks of
        ' 100 as occurrences are added.
        ReDim SortArray(TotGroups)

        'Arrange the Member List in Group Name sequence
        For GroupSub = 1 To TotGroups
            sCrtGroupName = EventName(GroupSub)
            sCrtGroupType = EventType(GroupSub)
            CalendarFrequency = EventCalendarFrequency(GroupSub)
            CalendarPeriod = EventCalendarPeriod(GroupSub)

            sStartDate = EventDates(GroupSub)
            sCrtDate = EventDates(GroupSub)
            ' The start date is read by position as dd/mm/yyyy.
            DD = Val(Left(sCrtDate, 2))
            MM = Val(Mid(sCrtDate, 4, 2))
            YY = Val(Right(sCrtDate, 4))
            ' The window covers the start month plus NbrCalendarMonths-1 more. For example,
            ' 15/03/2024 over 6 months gives DateSerial(2024, 8, 1), and the end date becomes the
            ' last day of August 2024. The first of the month keeps a start on the 31st from
            ' running into the month after.
            sX = DateSerial(YY, MM + NbrCalendarMonths - 1, 1)
            ' The code below reads the flipped date back as two-digit year, month and day, so
            ' plain string comparison orders dates correctly.
            Call FlipDateNZ(sX)
            MM = Val(Mid(sX, 3, 2))
            ' The day part is replaced by MthDays(MM), so sLastDate becomes the last day of the
            ' final month.
            sX = Left(sX, 4) & MthDays(MM)
            sLastDate = sX
            sX = sCrtDate
            ' A frequency of zero gives a group no occurrences. Each pass stores one occurrence
            ' and then advances sCrtDate by one period.
            Do While CalendarFrequency <> 0
                Call FlipDateNZ(sX)
                If sX > sLastDate Then Exit Do
                sXDate = sX
                sXSub = LTrim(Str(GroupSub))

                SortSub = SortSub + 1
                ' TotSortSub holds the array's capacity here and becomes the real count only after
                ' the loop.
                If SortSub > TotSortSub Then
                    TotSortSub = TotSortSub + 100
                    ReDim Preserve SortArray(TotSortSub)
                End If

                ' The key holds 6 characters of yymmdd date, 25 of group name and 5 of group
                ' index, so ordering the whole string sorts by date, then name.
                SortArray(SortSub) = Space(SortLen)
                Mid$(SortArray(SortSub), 1, 6) = sXDate
                Mid$(SortArray(SortSub), 7, 25) = Left(sCrtGroupName, 25)
                ' The index is left-aligned with trailing spaces, for example "12   ".
                Mid$(SortArray(SortSub), 32, 5) = sXSub

                If CalendarPeriod = ("Once") Then Exit Do
                ' The date is parsed again because sCrtDate now holds the occurrence just stored.
                DD = Val(Left(sCrtDate, 2))
                MM = Val(Mid(sCrtDate, 4, 2))
                YY = Val(Right(sCrtDate, 4))

                If CalendarPeriod = ("Days") Then
                    N = CalendarFrequency
                    ' DateSerial rolls day overflow into the next month. For example, 28/02/2024
                    ' plus 3 days gives 02/03/2024.
                    sCrtDate = DateSerial(YY, MM, DD + N)
                End If
                If CalendarPeriod = ("Weeks") Then
                    N = CalendarFrequency * 7
                    sCrtDate = DateSerial(YY, MM, DD + N)
                End If
                If CalendarPeriod = ("Months") Then
                    N = CalendarFrequency
                    ' The start day is kept each month, limited to the month's last day. For
                    ' example, 31/01/2024 plus 1 month gives 29/02/2024, then 31/03/2024.
                    sCrtDate = MonthStep(YY, MM + N, CInt(Val(Left(sStartDate, 2))))
                End If
                If Left(CalendarPeriod, 3) = ("Yea") Then
                    N = CalendarFrequency * 12
                    ' A yearly step is twelve monthly steps. For example, 29/02/2024 becomes
                    ' 28/02/2025.
                    sCrtDate = MonthStep(YY, MM + N, CInt(Val(Left(sStartDate, 2))))
                End If
                sX = sCrtDate
            Loop
        Next GroupSub

        ' The capacity is replaced by the number of keys actually filled, so the sort and the
        ' print loop ignore the unused padding.
        TotSortSub = SortSub
        Call QSort(SortArray, 1, TotSortSub, sSortOrder)

        If TotSortSub = 0 Then
            sTxt = "No Associates found "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            Exit Sub
        End If

        OutputFileType = "EXCEL"
        Call GetOutputFileName(ExitOkay, OutputFileType)
        If ExitOkay = True Then
            ExcelFile = True
            ExcelOutputFile = True
        Else
            Exit Sub
        End If

        Call OpenExcelFile(XLAPP, XLWB, XLWS)
        XLWS.PageSetup.Orientation = XlPageOrientation.xlPortrait
        XLRow = 1

        ExcelFile = True

        ShowPrtDialog = 0

        'Print the Events
        For SortSub = 1 To TotSortSub

            If SortSub = 1 Then
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = TotSortSub
                If PrintToFile Then Progress.Text = "Writing to Excel ..."
                Progress.Show()
                ProgressShowing = True
            End If


            ' DoNewPage writes the first heading and any later heading that NewPageFlag requests.
            If NeedHdg Or NewPageFlag Then
                Call DoNewPage()
            End If

            If PrtCancelled Then
                Exit For
            End If

            ' In Demo mode, unless Lorlaro is set, output stops with the sCeasePrinting text once
            ' TotLines passes 20.
            If sRunMode = "Demo" And TotLines > 20 And Not Lorlaro Then
                XLRow = XLRow + 1
                XLWS.Cells(XLRow, "A").Value = sCeasePrinting
                Exit For
            End If

            ' Val ignores the trailing spaces, so "12   " gives group 12.
            GroupSub = Val(Right(SortArray(SortSub), 5))
            CalendarFrequency = EventCalendarFrequency(GroupSub)
            CalendarPeriod = EventCalendarPeriod(GroupSub)

            EventTypeSub = EventType(GroupSub)
            ' The loop does not stop at a match, so the last matching type wins. With no match,
            ' sCrtEventType stays blank.
            sCrtEventType = ""
            For I = 1 To TotGroupTypeSub
                If GroupTypeID(I) = EventTypeSub Then
                    sCrtEventType = GroupTypeName(I)
                End If
            Next I

            MM = Val(Mid(SortArray(SortSub), 3, 2))
            sCrtMonth = Months(MM)
            sCrtYear = "20" & Mid(SortArray(SortSub), 1, 2)
            sX = sCrtMonth & sCrtYear
            ' A month heading is written only when the month and year differ from the previous
            ' row's. Because the keys are sorted, each month appears once.
            If sX <> sLastMonth Then
                If sLastMonth <> "" Then
                End If
                XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "A")).Font.Bold = True
                sX = sCrtMonth & " " & sCrtYear
                XLWS.Cells(XLRow, "A").Value = "'" & sX
                XLRow = XLRow + 1
                sLastMonth = sCrtMonth & sCrtYear
            End If
            ' A frequency of 1 is shown as a single word such as "Weekly". Other frequencies are
            ' shown as, for example, "2 Weeks".
            If CalendarFrequency = 1 Then
                If CalendarPeriod = ("Once") Then sTxt = ("Once")
                If Left(CalendarPeriod, 3) = ("Day") Then sTxt = ("Daily")
                If Left(CalendarPeriod, 3) = ("Wee") Then sTxt = ("Weekly")
                If Left(CalendarPeriod, 3) = ("Mon") Then sTxt = ("Monthly")
                If Left(CalendarPeriod, 3) = ("Yea") Then sTxt = ("Yearly")
            Else
                sTxt = CalendarFrequency & " " & CalendarPeriod
            End If

            sX = Mid(SortArray(SortSub), 1, 6)
            ' The yymmdd key is rebuilt as dd/mm/20yy. The leading apostrophe makes Excel store
            ' the date as text instead of converting it.
            sCrtDate = Mid(sX, 5, 2) & "/" & Mid(sX, 3, 2) & "/" & "20" & Left(sX, 2)
            XLWS.Cells(XLRow, EventDateCol).Value = "'" & sCrtDate
            XLWS.Cells(XLRow, EventNameCol).Value = EventName(GroupSub)
            XLWS.Cells(XLRow, EventTypeCol).Value = sCrtEventType
            XLWS.Cells(XLRow, EventNoteCol).Value = EventNotes(GroupSub)

            XLWS.Cells(XLRow, "E").Value = sTxt

            ' Moving down two rows leaves a blank row between events.
            XLRow = XLRow + 2

            SomethingPrinted = True
            Progress.PBar.Value = SortSub
            ' DoEvents lets the progress bar repaint and the form respond during a long export.
            Call System.Windows.Forms.Application.DoEvents()

        Next SortSub

        Call MainWrapup()

    End Sub

    Private Function MonthStep(ByVal YY As Integer, ByVal MM As Integer, ByVal DD As Integer) As Date
        ' Starting from the 1st lets DateSerial carry month overflow into the year safely. For
        ' example, (2023, 14, 31) gives 01/02/2024, and the day is then capped at 29.
        Dim dFirst As Date = DateSerial(YY, MM, 1)
        Return DateSerial(Year(dFirst), Month(dFirst), Math.Min(DD, Date.DaysInMonth(Year(dFirst), Month(dFirst))))
    End Function

    Private Sub DoNewPage()

        TotLines = 0
        NoDateStamp = 0

        If ExcelFile Then MergeCols = "BD"

        HdgText = "Event Calendar"
        ' ReportHeading writes the heading and returns the next free row in TotLines, which is why
        ' TotLines is cleared first.
        Call ReportHeading(
                        ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs,
                        XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        If PrtCancelled Then Exit Sub

        ' Page layout and the border under the heading are set only before the first event row is
        ' written: one page wide, any number of pages tall, with a page break at column 14.
        If Not SomethingPrinted Then
            XLRow = TotLines
            XLCol = 1
            XLWS.ResetAllPageBreaks()
            XLWS.VPageBreaks.Add(XLWS.Cells(52, 14))

            XLWS.PageSetup.FitToPagesTall = False
            XLWS.PageSetup.FitToPagesWide = 1
            XLWS.PageSetup.Zoom = False
            XLWS.PageSetup.BottomMargin = 1

            XLWS.Range(XLWS.Cells(XLRow - 1, "A"), XLWS.Cells(XLRow - 1, "E")).Borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
        End If

        XLRow = TotLines

        XLWS.Columns("B:C").ColumnWidth = 20
        XLWS.Columns("A:A").ColumnWidth = 11
        XLWS.Columns("D:D").ColumnWidth = 30
        XLWS.Columns("E:E").ColumnWidth = 11

        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "F")).Font.Bold = True
        XLWS.Cells(XLRow, "A").Value = "Date"
        XLWS.Cells(XLRow, "B").Value = "Event Name"
        XLWS.Cells(XLRow, "C").Value = "Event Type"
        XLWS.Cells(XLRow, "D").Value = "Notes"
        XLWS.Cells(XLRow, "E").Value = "Frequency"
        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "E")).Borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
        ' One blank row separates the column titles from the first event.
        XLRow = XLRow + 2
        XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "F")).Font.Bold = False
    End Sub

End Module
