' Builds the invoice or order summary report as an Excel worksheet, listing per-customer and
' per-item exclusive, GST and total amounts, each followed by a totals row. When output goes to a
' file, it first asks for the file name and opens the workbook, and it stops if that prompt or the
' first heading is cancelled. Both sections follow the same pattern. Qualifying entries are packed
' into fixed-width sort keys, sorted with QSort, and then read back by index from the parallel
' card or item arrays. A shared line counter, TotLines, is checked against RptLines after each
' row, and ReportHeading repeats the heading when a page fills.
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger
Imports MYOB.AccountRight.SDK.Contracts.Version2.Purchase
Imports Excel = Microsoft.Office.Interop.Excel

Partial Module ReportINV
#Region "Summary Report"
    Private Sub PrintSummary()
        Dim Page As Short = 4810
        Dim PBYAdv As Short = 9070

        If PrintToFile Then
            OutputFileType = "EXCEL"
            ' ExitOkay comes back false when no output file was chosen, and the report is then
            ' abandoned before any workbook is opened.
            GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay Then
                PrintToPrinter = False
                PrintToFile = True
                If OutputFileType = "EXCEL" Then
                    ExcelFile = True
                    ExcelOutputFile = True
                End If
            Else
                Exit Sub
            End If

            ' XLRow is the next worksheet row to write, and every block below advances it by the
            ' rows it uses.
            OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
            XLRow = 1
            ExcelFile = True
            ShowPrtDialog = False
        End If

        RptLines = PTLines
        PrnOrient = 1
        NeedHdg = True
        NewPageFlag = False

        ' An InvoiceType of "I" words the report as invoices, and any other value words it as
        ' orders, for example "Order Summary" and "Items Ordered".
        If InvoiceType = "I" Then
            sX2 = "Invoice"
            sX3 = "Invoiced"
        Else
            sX2 = "Order"
            sX3 = "Ordered"
        End If

        HdgText = sX2 & " Summary"
        ' The heading is merged across columns B to D only for file output.
        If PrintToFile Then MergeCols = "BD"
        ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
        If PrtCancelled Then Exit Sub

        ' Worksheet rows are written only in the Else branch, so the printer branch writes nothing
        ' here.
        If PrintToPrinter Then
        Else
            XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "E")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            XLRow = XLRow + 1
            XLWS.Cells(XLRow, "B").Value = sX2 & " Date"
            ' The leading apostrophe makes Excel keep the date as text instead of converting it.
            XLWS.Cells(XLRow, "C").Value = "'" & sInvoiceDate
            XLRow = XLRow + 1
            TotLines = TotLines + 1
            XLWS.Cells(XLRow, "B").Value = sX2 & "s created"
            XLWS.Cells(XLRow, "C").Value = CStr(SumNbrInvoices)
            XLRow = XLRow + 2
            TotLines = TotLines + 2

            XLWS.Cells(XLRow, "A").Value = "Customer " & sX2 & "s"
            XLWS.Cells(XLRow, "C").Value = "Exclusive"
            XLWS.Cells(XLRow, "D").Value = "GST"
            XLWS.Cells(XLRow, "E").Value = "Total"

            XLWS.Columns("B:B").ColumnWidth = 20
            XLWS.Columns("C:E").ColumnWidth = 10
            XLWS.Columns("C:E").Numberformat = "###,##0.00"
            XLWS.Columns("C:E").HorizontalAlignment = Excel.Constants.xlRight
            XLRow = XLRow + 1
            TotLines = TotLines + 1
        End If

        ' SortArray is sized for every card, but only slots 1 to SortSub are filled.
        ReDim SortArray(TotCardSub)
        SortLen = 30
        SortSub = 0

        For CustSub = 1 To TotCardSub
            ' Only customers with a nonzero invoice total and no recorded error are listed.
            If CrdInvoiceTotal(CustSub) <> 0 And CrdInvoiceError(CustSub) = False Then
                SortSub = SortSub + 1
                sXSub = CustSub
                SortArray(SortSub) = Space(SortLen)
                ' Each 30-character key holds the name in positions 1 to 25, truncated if longer,
                ' and the card index from position 26. For example, card 7 named "Smith Ltd" sorts
                ' by its name and still carries 7 in its tail.
                Mid$(SortArray(SortSub), 1, 25) = CrdName(CustSub)
                Mid$(SortArray(SortSub), 26, 5) = sXSub
            End If
        Next CustSub

        TotSortSub = SortSub
        QSort(SortArray, 1, TotSortSub, sSortOrder)

        For SortSub = 1 To TotSortSub
            ' The last five characters of the key hold the index written at position 26, and Val
            ' turns them back into the card subscript.
            CustSub = Val(Right(SortArray(SortSub), 5))

            FmtStr = CrdInvoiceTotal(CustSub)
            PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, Currsn, FmtBrktFound)

            FmtStr = CrdInvoiceGST(CustSub)
            PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, Currsn, FmtBrktFound)

            ' InvoiceInclusive decides whether the stored total already contains GST. For example,
            ' a total of 110 with GST of 10 gives 100 exclusive and 110 inclusive when it is "Y",
            ' and 110 exclusive and 120 inclusive otherwise.
            If InvoiceInclusive = "Y" Then
                TrnExclAmt = CrdInvoiceTotal(CustSub) - CrdInvoiceGST(CustSub)
                TrnInclAmt = CrdInvoiceTotal(CustSub)
            Else
                TrnExclAmt = CrdInvoiceTotal(CustSub)
                TrnInclAmt = CrdInvoiceTotal(CustSub) + CrdInvoiceGST(CustSub)
            End If

            FmtStr = TotV
            PrepareFigs(FmtStr, 2, FmtLen, NbrWdth, -1, Currsn, FmtBrktFound)

            If PrintToPrinter Then
            Else
                TotV = CrdInvoiceTotal(CustSub) - CrdInvoiceGST(CustSub)
                XLWS.Cells(XLRow, "B").Value = CrdName(CustSub)
                XLWS.Cells(XLRow, "C").Value = CStr(TrnExclAmt)
                XLWS.Cells(XLRow, "D").Value = CStr(CrdInvoiceGST(CustSub))
                XLWS.Cells(XLRow, "E").Value = CStr(TrnInclAmt)

                XLRow = XLRow + 1
                TotLines = TotLines + 1
            End If

            ' Once TotLines reaches the page limit, NewPageFlag is set and NeedHdg is cleared
            ' before ReportHeading is called.
            If TotLines >= RptLines Then
                NewPageFlag = True
                NeedHdg = False
            End If

            If NeedHdg Or NewPageFlag Then
                ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
                If PrintToPrinter Then
                Else
                    ' After a page break, the section's column titles and number formats are
                    ' written again under the new heading.
                    XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "E")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                    XLWS.Cells(XLRow, "A").Value = "Customer " & sX2 & "s"
                    XLWS.Cells(XLRow, "C").Value = "Exclusive"
                    XLWS.Cells(XLRow, "D").Value = "GST"
                    XLWS.Cells(XLRow, "E").Value = "Total"

                    XLWS.Columns("B:B").ColumnWidth = 20
                    XLWS.Columns("C:E").ColumnWidth = 10
                    XLWS.Columns("C:E").Numberformat = "###,##0.00"
                    XLWS.Columns("C:E").HorizontalAlignment = Excel.Constants.xlRight
                    XLRow = XLRow + 1
                    TotLines = TotLines + 1
                    TotLines = TotLines + 1
                End If
            End If

        Next SortSub

        If PrintToPrinter Then
        Else
            ' The border goes on the last detail row, which is XLRow - 1, so it sits above the
            ' totals line.
            XLWS.Range(XLWS.Cells(XLRow - 1, "C"), XLWS.Cells(XLRow - 1, "E")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            XLWS.Cells(XLRow, "B").Value = "Totals"
            XLWS.Cells(XLRow, "C").Value = CStr(SumExclVal)
            XLWS.Cells(XLRow, "D").Value = CStr(SumGSTVal)
            ' The grand total is the exclusive sum plus the GST sum.
            XLWS.Cells(XLRow, "E").Value = CStr(SumExclVal + SumGSTVal)
            XLRow = XLRow + 2
            TotLines = TotLines + 2
        End If

        ' The item section reuses SortArray and the same key layout, with SortLen still at 30.
        ReDim SortArray(TotItemSub)
        SortSub = 0
        For CrtItemSub = 1 To TotItemSub
            ' Items with a zero total are left out of the list.
            If AryItemTotal(CrtItemSub) <> 0 Then
                SortSub = SortSub + 1
                sXSub = CrtItemSub
                SortArray(SortSub) = Space(SortLen)
                Mid$(SortArray(SortSub), 1, 25) = AryItemName(CrtItemSub)
                Mid$(SortArray(SortSub), 26, 5) = sXSub
            End If
        Next CrtItemSub

        TotSortSub = SortSub
        QSort(SortArray, 1, TotSortSub, sSortOrder)

        If PrintToPrinter Then
        Else
            XLWS.Cells(XLRow, "A").Value = "Items " & sX3
            XLWS.Cells(XLRow, "C").Value = "Exclusive"
            XLWS.Cells(XLRow, "D").Value = "GST"
            XLWS.Cells(XLRow, "E").Value = "Total"

            XLWS.Columns("B:B").ColumnWidth = 20
            XLWS.Columns("C:E").ColumnWidth = 10
            XLWS.Columns("C:E").Numberformat = "###,##0.00"
            XLWS.Columns("C:E").HorizontalAlignment = Excel.Constants.xlRight
            XLRow = XLRow + 1
            TotLines = TotLines + 1
        End If

        For SortSub = 1 To TotSortSub
            CrtItemSub = Val(Right(SortArray(SortSub), 5))
            ' Each item has its own price-inclusive flag, so the exclusive and inclusive split is
            ' decided per item, not by the invoice-level setting used for customers.
            If AryItemPriceInclusive(CrtItemSub) = "Y" Then
                TrnExclAmt = AryItemTotal(CrtItemSub) - AryItemGST(CrtItemSub)
                TrnInclAmt = AryItemTotal(CrtItemSub)
            Else
                TrnExclAmt = AryItemTotal(CrtItemSub)
                TrnInclAmt = AryItemTotal(CrtItemSub) + AryItemGST(CrtItemSub)
            End If

            If PrintToPrinter Then
            Else
                TotV = AryItemTotal(CrtItemSub) - AryItemGST(CrtItemSub)
                XLWS.Cells(XLRow, "B").Value = AryItemName(CrtItemSub)
                XLWS.Cells(XLRow, "C").Value = CStr(TrnExclAmt)
                XLWS.Cells(XLRow, "D").Value = CStr(AryItemGST(CrtItemSub))
                XLWS.Cells(XLRow, "E").Value = CStr(TrnInclAmt)
                XLRow = XLRow + 1
                TotLines = TotLines + 1
            End If

            ' The same page-break check as in the customer loop runs after each item row.
            If TotLines >= RptLines Then
                NewPageFlag = True
                NeedHdg = False
            End If

            If NeedHdg Or NewPageFlag Then
                ReportHeading(ShowPrtDialog, NeedHdg, NewPageFlag, HdgText, HdgTabs, XLWS, MergeCols, NoDateStamp, TotLines, XLRow, PrnCopies, PrtCancelled)
                If PrintToPrinter Then
                Else
                    XLWS.Range(XLWS.Cells(XLRow, "A"), XLWS.Cells(XLRow, "E")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                    XLWS.Cells(XLRow, "A").Value = "Items " & sX3
                    XLWS.Cells(XLRow, "C").Value = "Exclusive"
                    XLWS.Cells(XLRow, "D").Value = "GST"
                    XLWS.Cells(XLRow, "E").Value = "Total"

                    XLWS.Columns("B:B").ColumnWidth = 20
                    XLWS.Columns("C:E").ColumnWidth = 10
                    XLWS.Columns("C:E").HorizontalAlignment = Excel.Constants.xlRight
                    XLRow = XLRow + 1
                    TotLines = TotLines + 1
                End If
            End If
        Next SortSub

        If PrintToPrinter Then
        Else
            ' This totals row has the same layout as the customer section's totals, using
            ' SumExclVal and SumGSTVal.
            XLWS.Range(XLWS.Cells(XLRow - 1, "C"), XLWS.Cells(XLRow - 1, "E")).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            XLWS.Cells(XLRow, "B").Value = "Totals"
            XLWS.Cells(XLRow, "C").Value = CStr(SumExclVal)
            XLWS.Cells(XLRow, "D").Value = CStr(SumGSTVal)
            XLWS.Cells(XLRow, "E").Value = CStr(SumExclVal + SumGSTVal)
            XLRow = XLRow + 2
            TotLines = TotLines + 2
        End If
        ' SomethingPrinted tells the caller that report output was produced.
        SomethingPrinted = True
    End Sub

#End Region
End Module
