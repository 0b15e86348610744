' Builds mailing labels for selected customer records on an Excel worksheet. PrintLabels loads
' customer and associate data if needed, runs the filter and field-choice dialogs, asks for an
' output file, sizes the sheet's columns, margins and rows from the label settings, then places
' each record with a nonzero selection flag into the next label slot. The module-level counters
' carry the slot position from the skip loop into the printing loop. GetListText turns a list ID
' into its text through the shared variables ListNbr, N and sX.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Reflection
Imports Microsoft.VisualBasic.PowerPacks

Module ReportLabels
    ''' <summary>
    ''' Row offset of the next line inside the current label, reset for each label.
    ''' </summary>
    Dim AddRow As Short
    Dim LabelsPerPage As Short
    ''' <summary>
    ''' Labels placed since the last page break, skipped labels included, so the first break allows
    ''' for a partly used sheet.
    ''' </summary>
    Dim LabelsPrinted As Short
    ''' <summary>
    ''' Slot within the current label row: 0 means the row is empty, and 1 to 5 pick a column.
    ''' </summary>
    Dim LblNbr As Short
    ''' <summary>
    ''' Completed label rows, compared with LblsPerCol when only one page is wanted.
    ''' </summary>
    Dim RowsPrinted As Short
    Sub PrintLabels(ByRef RptNo As String)

        InitialisePublicVariables()

        ' Customer details are read once and then reused, guarded by their read flags.
        If CustomersHaveBeenRead = False Then
            ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        End If

        ' An escape during the read ends the report before any dialog opens.
        If EscapeKeyPressed Then
            Exit Sub
        End If

        If CustomersExtraRead = False Then
            ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        End If

        ' ReDim without Preserve clears every selection flag from an earlier report, and the
        ' arrays are indexed 1 to TotCardSub.
        ReDim AryTBItemSelected(TotCardSub)

        ReDim MemPrimaryUID(TotCardSub)
        ReDim MemAssocUID(TotCardSub, MaxAssocSub)

        ReadAssocFile()
        ' The member list starts unfiltered, not with the custom list chosen in another report.
        SelectedListNbr = 0 : SelectedListID = 0

        ' A dialog that leaves ExitOkay false cancels the report through MainWrapup. Disposing the
        ' default form instance means the next run gets a fresh form.
        FilterLBLFilter.ShowDialog()
        FilterLBLFilter.Dispose()

        If Not ExitOkay Then
            MainWrapup()
            Exit Sub
        End If

        FilterLBLFields.ShowDialog()
        FilterLBLFields.Dispose()

        If Not ExitOkay Then
            MainWrapup()
            Exit Sub
        End If

        OutputFileType = "EXCEL"

        GetOutputFileName(ExitOkay, OutputFileType)
        If Not ExitOkay Then
            Exit Sub
        End If

        ExcelFile = -1
        ExcelOutputFile = True


        OpenExcelFile(XLAPP, XLWB, XLWS)

        ' Zoom must be False for FitToPagesWide to apply, giving one page wide with any number of
        ' pages tall.
        XLWS.PageSetup.Orientation = XlPageOrientation.xlPortrait
        XLWS.PageSetup.Zoom = False
        XLWS.PageSetup.FitToPagesTall = False
        XLWS.PageSetup.FitToPagesWide = 1

        XLRow = 1
        ExcelFile = -1
        ShowPrtDialog = False


        XLWS.Cells.RowHeight = LblRowHeight
        XLWS.Range("A1:J200").Columns.EntireColumn.AutoFit()
        XLWS.Range("A1:J200").Font.Size = LblFontSize

        ' "C" centres and "R" right-aligns the text, and any other value keeps Excel's default
        ' alignment.
        If LblAlignment = "C" Then
            XLWS.Range("A1:J200").HorizontalAlignment = Constants.xlCenter
        Else
            If LblAlignment = "R" Then
                XLWS.Range("A1:J200").HorizontalAlignment = Constants.xlRight
            End If
        End If

        If LblFontBold Then
            XLWS.Range("A1:J200").Font.Bold = True
        End If
        ' Margins are converted from centimetres to points at 28.35 points per cm, so 1.5 gives
        ' 42.525 points.
        N = (LblTopMargin * 28.35)
        XLWS.PageSetup.TopMargin = N
        N = (LblLeftMargin * 28.35)
        XLWS.PageSetup.LeftMargin = N
        N = (LblBottomMargin * 28.35)
        XLWS.PageSetup.BottomMargin = N
        XLWS.PageSetup.RightMargin = 0

        XLWS.Rows.RowHeight = LblRowHeight
        ' Label text goes in columns A, C, E, G and I, with spacer columns B, D, F and H between
        ' them. For example, three per row uses A, C and E, with B and D as spacers.
        XLWS.Columns("A:A").ColumnWidth = LblColWidth

        If LblsPerRow > 1 Then
            XLWS.Columns("B:B").ColumnWidth = LblSpacerWidth

            XLWS.Columns("C:C").ColumnWidth = LblColWidth
        End If
        If LblsPerRow > 2 Then
            XLWS.Columns("D:D").ColumnWidth = LblSpacerWidth

            XLWS.Columns("E:E").ColumnWidth = LblColWidth
        End If
        If LblsPerRow > 3 Then
            XLWS.Columns("F:F").ColumnWidth = LblSpacerWidth

            XLWS.Columns("G:G").ColumnWidth = LblColWidth
        End If
        If LblsPerRow > 4 Then
            XLWS.Columns("H:H").ColumnWidth = LblSpacerWidth

            XLWS.Columns("I:I").ColumnWidth = LblColWidth
        End If

        ' For example, 3 across by 10 down gives 30 labels per page.
        LabelsPerPage = LblsPerRow * LblsPerCol
        XLRow = 1
        AddRow = 0
        LblNbr = 0
        LabelsPrinted = 0
        RowsPrinted = 0

        ' Skipped labels move the counters exactly as printed ones do but write nothing. With 4
        ' skipped and 3 per row, the first row is passed over and the first customer lands in
        ' column C.
        If LabelsToSkip > 0 Then
            For I = 1 To LabelsToSkip
                LblNbr += 1
                LabelsPrinted += 1

                If (LblNbr >= LblsPerRow) Then
                    XLRow = (XLRow + LblLinesPerLabel)
                    LblNbr = 0
                    AddRow = 0
                    RowsPrinted += 1
                End If
            Next I
        End If

        For CardSub = 1 To TotCardSub

            If AryTBItemSelected(CardSub) <> 0 Then

                If AssociatesExclude Then
                    sX = RTrim(CrdSalutation2(CardSub))
                Else
                    sX = RTrim(CrdSalutation1(CardSub))
                End If

                ' The space is added only after a non-empty salutation, so a name never starts
                ' with a blank.
                If sX <> "" Then
                    sX += " "
                End If

                If LblSurnameFirst Then
                    sCrtName = sX & CrdName(CardSub)
                Else
                    ' A primary card whose salutation holds both "Mrs" and a separate "Mr" gets
                    ' only the surname, so "Mr & Mrs " gives "Mr & Mrs Smith". "Mrs" alone, once
                    ' stripped, contains no "Mr", so the full name is used.
                    If CrdIsPrimary(CardSub) And sX.Replace("Mrs", "").Contains("Mr") And sX.Contains("Mrs") Then
                        sCrtName = sX & CrdLastName(CardSub)
                    Else
                        sCrtName = sX & CrdFirstName(CardSub) & " " & CrdLastName(CardSub)
                    End If
                End If

                sCrtDisplayID = CrdIdent(CardSub) & " "
                sCrtAddr1 = RTrim(CrdAddr1(CardSub))
                sCrtAddr2 = RTrim(CrdAddr2(CardSub))
                sCrtAddr3 = RTrim(CrdAddr3(CardSub))
                sCrtAddr4 = RTrim(CrdAddr4(CardSub))
                sCrtAddr5 = RTrim(CrdAddr5(CardSub))
                sCrtField1 = CrdField1(CardSub) & " "
                sCrtField2 = CrdField2(CardSub) & " "
                sCrtField3 = CrdField3(CardSub) & " "

                If LblPrintCardID Then
                    sCrtName = sCrtDisplayID & "      " & sCrtName
                End If

                ' All three list texts are looked up whenever any one of them is printed. Each
                ' lookup sets ListNbr and N and reads the result from sX.
                If LblPrintList1 Or LblPrintList2 Or LblPrintList3 Then
                    ListNbr = 1
                    N = CrdList1(CardSub)
                    GetListText()
                    sCrtList1 = sX
                    ListNbr = 2
                    N = CrdList2(CardSub)
                    GetListText()
                    sCrtList2 = sX
                    ListNbr = 3
                    N = CrdList3(CardSub)
                    GetListText()
                    sCrtList3 = sX
                End If

                sX = LblPrintHeading
                sTxt = LblPrintText

                ' The slot number picks the column: 1 gives A, 2 gives C, and so on up to 5, which
                ' gives I.
                LblNbr += 1

                If LblNbr = 1 Then
                    sX = "A"
                End If
                If LblNbr = 2 Then
                    sX = "C"
                End If
                If LblNbr = 3 Then
                    sX = "E"
                End If
                If LblNbr = 4 Then
                    sX = "G"
                End If
                If LblNbr = 5 Then
                    sX = "I"
                End If

                ' Each written line moves AddRow down one row. Blank address lines are skipped, so
                ' the later lines close up.
                AddRow = 0
                If LblPrintName Then
                    XLWS.Cells(XLRow, sX).Value = sCrtName
                    AddRow = 1
                End If

                If LblPrintAddress Then
                    If sCrtAddr1 <> "" Then
                        XLWS.Cells(XLRow + AddRow, sX).Value = sCrtAddr1
                        AddRow += 1
                    End If

                    If sCrtAddr2 <> "" Then
                        XLWS.Cells(XLRow + AddRow, sX).Value = sCrtAddr2
                        AddRow += 1
                    End If

                    If sCrtAddr3 <> "" Then
                        XLWS.Cells(XLRow + AddRow, sX).Value = sCrtAddr3
                        AddRow += 1
                    End If

                    If sCrtAddr4 <> "" Then
                        XLWS.Cells(XLRow + AddRow, sX).Value = sCrtAddr4
                        AddRow += 1
                    End If

                    If sCrtAddr5 <> "" Then
                        XLWS.Cells(XLRow + AddRow, sX).Value = sCrtAddr5
                        AddRow += 1
                    End If
                End If

                If LblPrintList1 Then
                    XLWS.Cells(XLRow + AddRow, sX).Value = sCrtList1
                    AddRow += 1
                End If

                If LblPrintList2 Then
                    XLWS.Cells(XLRow + AddRow, sX).Value = sCrtList2
                    AddRow += 1
                End If

                If LblPrintList3 Then
                    XLWS.Cells(XLRow + AddRow, sX).Value = sCrtList3
                    AddRow += 1
                End If

                If LblPrintField1 Then
                    XLWS.Cells(XLRow + AddRow, sX).Value = sCrtField1
                    AddRow += 1
                End If

                If LblPrintField2 Then
                    XLWS.Cells(XLRow + AddRow, sX).Value = sCrtField2
                    AddRow += 1
                End If

                If LblPrintField3 Then
                    XLWS.Cells(XLRow + AddRow, sX).Value = sCrtField3
                    AddRow += 1
                End If

                ' The heading and text are joined by a single space: "Dear" and "Member" give
                ' "Dear Member", and a heading that already ends in a space gets no second one.
                If LblPrintTextFlag Then
                    sTxt = LblPrintHeading
                    If sTxt <> "" And Right(sTxt, 1) <> " " Then
                        sTxt += " "
                    End If
                    sTxt += LblPrintText
                    XLWS.Cells(XLRow + AddRow, sX).Value = sTxt
                    AddRow += 1
                End If

                LabelsPrinted += 1

                ' A full row moves XLRow down by the fixed label height, whatever AddRow reached.
                If (LblNbr >= LblsPerRow) Then
                    XLRow = (XLRow + LblLinesPerLabel)
                    LblNbr = 0
                    AddRow = 0
                    RowsPrinted += 1

                    ' In one-page mode the loop stops after LblsPerCol rows, and the remaining
                    ' records are not printed.
                    If RowsPrinted >= LblsPerCol And LblPrintOnePage Then
                        Exit For
                    End If

                    ' When a page's worth of labels is done, a break goes before the row that
                    ' starts the next page. With 30 per page, the break follows the 30th label,
                    ' counting skipped ones.
                    If LabelsPrinted = LabelsPerPage Then
                        XLWS.HPageBreaks.Add(Before:=XLWS.Cells(XLRow, "A"))
                        LabelsPrinted = 0
                    End If
                End If

            End If

            SomethingPrinted = True
        Next CardSub

        MainWrapup()

    End Sub

    ''' <summary>
    ''' Scans the custom lists for the first entry matching CardType, list number ListNbr and ID N,
    ''' and returns its text in sX. With no match, sX stays empty and the label gets a blank line.
    ''' </summary>
    Private Sub GetListText()
        sX = ""

        For I = 1 To TotListSub
            If CustomListType(I) <> CardType Then
                Continue For
            End If

            If CustomListNbr(I) <> ListNbr Then
                Continue For
            End If

            If CustomListID(I) <> N Then
                Continue For
            End If

            sX = CustomListText(I)
            Exit For
        Next I

    End Sub

End Module
