Partial Module AModule1
    Public OutputFileAction, OutputFilePath, OutputFileName,
           OutputFileType As String
    Public Sub FindChar(ByRef sFileName As String,
                        ByRef sCChr As String, ByRef CNbr As Short)
        '
        ' Routine to find if a given character is contained in a string
        ' If it is, CNbr is assigned the character number
        '
        CNbr = 0
        ' The shared K is used as the counter, so callers looping on K will have it changed. sCChr
        ' must be a single character, because a longer string never matches.
        For K = 1 To Len(sFileName)
            If Mid(sFileName, K, 1) = sCChr Then
                CNbr = K
                Exit For
            End If
        Next
    End Sub
    Public Function LJustSpace(ByRef sX As String,
                               ByRef Ln As Short) As String
        ' ****************************************************************
        ' Left-justifies strings and adds spaces
        ' ****************************************************************
        If Len(sX) < Ln Then
            ' This never truncates, unlike RightSpace. The caller's sX is changed too.
            sX = sX & New String(" "c, Ln - Len(sX))
        End If
        Return sX

    End Function
    Public Function RJustSpace(ByRef sX As String, ByRef Ln As Short) As String
        ' ****************************************************************
        ' Right-justifies strings and adds spaces
        ' ****************************************************************
        sTxt = ""
        ' This routine overwrites the shared sTxt and I.
        If Len(sX) < Ln Then
            ' Two spaces are added for each missing character, so the result is wider than Ln. For
            ' example, "12" with Ln 5 gives six spaces then "12". A value containing "-" gets one
            ' more space.
            For I = 1 To Ln - Len(sX)
                sTxt = sTxt & "  "
            Next
        End If
        If InStr(sX, "-") Then
            sTxt = sTxt & " "
        End If

        Return sTxt & sX

    End Function
    Public Function RJustZero(ByRef sNbr As String, ByRef Ln As Short) As String
        ' ****************************************************************
        ' Right-justifies numbers and adds zeros
        ' ****************************************************************
        sX = ""
        ' Keeps only the rightmost Ln characters, then pads on the left with zeros. For example,
        ' "12345" with Ln 3 gives "345", and "7" gives "007". With Ln 0, the whole string comes
        ' back.
        K = Len(sNbr) + 1
        N = 0
        Do
            K = K - 1
            If K = 0 Then Exit Do
            sX = Mid(sNbr, K, 1) & sX
            N = N + 1
            If N = Ln Then Exit Do
        Loop
        If Len(sX) < Ln Then
            sX = New String("0"c, Ln - Len(sX)) & sX
        End If
        Return sX
    End Function
    Public Function RightSpace(ByRef sX As String,
                               ByRef N As Short) As String
        ' ****************************************************************
        ' This routine pads a string with spaces on the right
        ' ****************************************************************
        sX = Left(sX, N)
        If Len(sX) < N Then
            sX = sX & Space(N - Len(sX))
        End If
        Return sX
    End Function
    Public Function ReplaceChar(ByRef FmtStr As String,
                                ByRef sOldChar As String,
                                ByRef sNewChar As String) As String
        ' ****************************************************************
        ' These routines tidy up a string by removing text characters.
        ' ****************************************************************
        For I = 1 To Len(FmtStr)
            If Mid(FmtStr, I, 1) = sOldChar Then
                If sNewChar = "" Then
                    Mid(FmtStr, I, 1) = " "
                Else
                    Mid(FmtStr, I, 1) = sNewChar
                End If
            End If
        Next
        ' Only trailing blanks are trimmed, so a removed character in the middle leaves a space.
        ' For example, "12%" with "%" removed gives "12".
        If sNewChar = "" Then
            FmtStr = RTrim(FmtStr)
        End If
        Return FmtStr
    End Function
    Public Sub Roundup(ByRef Z As Decimal, ByRef N As Short)
        ' ****************************************************************
        ' This routine rounds Z to N decimal places.
        ' Note that it is limited to 15 digits by this routine.
        ' ****************************************************************
        Z = Math.Sign(Z) * Int(Math.Abs(CDbl(Z) * 10 ^ N) + 0.5) / 10 ^ N
    End Sub
    Public Function Numeric(ByRef sX As String) As Short
        ' ***********************************************************
        ' Returns -1 if the character sX is numeric
        ' ***********************************************************
        Numeric = 0
        ' Only the first character is tested, and sX must not be empty for Asc.
        If Asc(sX) >= Asc("0") And Asc(sX) <= Asc("9") Then
            Numeric = -1
        End If

    End Function
    Public Function IsNumeric_Renamed(ByRef sX As String) As Short
        ' ****************************************************************
        ' Returns -1 if text has no alphabetic characters
        ' Numbers may have decimal points too.
        ' ****************************************************************
        If sX <> "" Then
            IsNumeric_Renamed = -1
        Else
            IsNumeric_Renamed = 0
        End If
        For I = 1 To Len(sX)
            ' Characters are checked one at a time, not the layout, so "$(1,2)" and "--" both
            ' return -1.
            If InStr("0123456789()-.,$", Mid(sX, I, 1)) = 0 Then
                IsNumeric_Renamed = 0
                Exit For
            End If
        Next
    End Function
    Public Function FixPath(ByRef sX As String) As String
        '
        ' This code ensures that a directory path has just
        ' one backslash on the end.
        '
        Do While Right(sX, 1) = "\"
            sX = Left(sX, Len(sX) - 1)
        Loop
        Return sX & "\"
    End Function
    Public Sub PrepareFigs(ByRef FmtStr As String,
            ByRef FmtDecimals As Short,
            ByRef FmtLen As Short,
            ByRef NbrWdth As Short,
            ByRef FmtDlsn As Object,
            ByRef Currsn As Object, ByRef FmtBrktFound As Object)
        ' ****************************************************************
        ' This routine prepares a number for printing
        ' ****************************************************************
        '
        ' S is the translated figure - eg if the input is $23,454.56, -
        '  S = 23454.56#
        '
        ' FmtDecimals
        ' must be passed as 2 if two digit rounding is to occur
        ' -1 if input is to be rounded to no decimal points
        ' FmtLen IS a number less than 100, giving the length of the -
        ' output -  eg 12 (max) is passed as this quantity.
        ' FmtDlsn (passed as a Boolean) is input passed as -1 for -
        ' output with a $ sign. FmtDlsn is passed as 0 for -
        ' output without $ sign (eg for quantities)
        ' Currsn is normally passed as "$", but may be passed -  eg as -
        ' "R" for rand, or "Aus $" for Australian -  etc
        ' FmtBrktFound is Boolean - returned as -1 if PrepareFigs finds -
        ' that the input was negative (leading "-" character).
        ' ***********************************
        If FmtLen = 0 Then
            FmtLen = NbrWdth
        End If
        Dim FmtDecimalsOut As Short
        ' A FmtDecimals of 0 means the default of two places, and -1 means none.
        If FmtDecimals = 0 Then
            FmtDecimalsOut = 2
        ElseIf FmtDecimals = -1 Then
            FmtDecimalsOut = 0
        Else
            FmtDecimalsOut = FmtDecimals
        End If
        Dim NbrCommas As Short
        Dim S As Double
        ' Commas and $ signs are taken out first, because Val reads only the leading numeric part
        ' of the text. For example, "$1,234" gives 1234.
        S = Val(Replace(Replace(FmtStr, ",", ""), "$", ""))
        Roundup(S, FmtDecimalsOut)
        FmtStr = LTrim(Str(S))
        If Left(FmtStr, 1) = "." Then
            FmtStr = "0" & FmtStr
        End If
        If FmtDecimalsOut > 0 Then
            ' Add decimals point and zeroes at end of number
            AddZeros(FmtStr, FmtDecimalsOut)
        End If
        ' Add commas
        AddCommas(FmtStr, NbrCommas)
        If FmtDlsn = -1 Then
            ' $ sign required
            If Left(FmtStr, 1) = "-" Then
                ' The $ goes after the minus sign. For example, -5.00 becomes -$5.00.
                FmtStr = "-$" & Mid(FmtStr, 2)
            Else
                FmtStr = "$" & FmtStr
            End If
        End If
        If Left(FmtStr, 1) = "-" Then
            ' FmtBrktFound is only ever set here, never cleared, so the caller must reset it to 0
            ' before each figure.
            FmtBrktFound = -1
        End If
        AddBrackets(FmtStr, FmtBrktFound)
        If Currsn <> "" And Not (FmtDlsn = -1 And Currsn = "$") Then
            ' Currsn is put in front of everything, including any sign or bracket, unless it is
            ' the $ already added above.
            FmtStr = Currsn + FmtStr
        End If
        ' Finally, right justify to required width
        AddSpaces(FmtStr, FmtLen, NbrCommas)
        FmtStr = RJustSpace(FmtStr, FmtLen)
        ' These are ByRef, so the caller's settings go back to their defaults and the next call
        ' gets 2 decimals, no $ sign and NbrWdth width unless it sets them again.
        FmtDecimals = 0
        FmtDlsn = 0
        FmtLen = 0
        ' The test uses the rounded value, so 0.004 at two decimals is blanked too when
        ' SpacesforZeroValues is set.
        If CShort(S = 0) And SpacesforZeroValues Then
            FmtStr = ""
        End If

    End Sub
    Public Sub PreparePercent(ByRef sX As String)
        ' ***********************************************************
        ' Takes a string expected to represent a 7-character percentage
        ' (eg "  34.49"), and returns a string rounded to a whole number,
        ' right-justified with a % sign at end
        ' ***********************************************************
        Dim S As Decimal
        S = Val(sX)
        Dim FmtDecimals As Short = 0
        Roundup(S, FmtDecimals)
        sX = LTrim(Str(S))
        ' The rounded figure is padded to 7 characters. For example, "  34.49" becomes "34" and
        ' then "     34 %".
        AddSpaces(sX, 7, 0)
        ' A zero gets no % sign, and it is blanked when SpacesforZeroValues is set.
        If S <> 0 Then
            sX = sX & " %"
        Else
            If CShort(SpacesforZeroValues) Then
                sX = ""
            End If
        End If
    End Sub
    Public Sub GetOutputFileName(ByRef ExitOkay As Boolean, ByRef OutputFileType As String)
        ' ***********************************************************************
        ' This routine gets the output file name.
        ' ***********************************************************************
        Dim NewOutPath As String = ""
        Dim NewOutName As String = ""
        Dim sTmp As String = ""
        ' Printing and preview always go to a fixed temporary file in ProgramDataFolder, with no
        ' dialog.
        If OutputFileAction = "PRINTER" Or OutputFileAction = "PREVIEW" Then
            OutputFilePath = ProgramDataFolder & "\"
            OutputFileName = "Temporary"
            Exit Sub
        End If
        If OutputFilePath <> "" Then NewOutPath = OutputFilePath
        If OutputFileName <> "" Then NewOutName = OutputFileName
' The dialog is shown again until CheckFName accepts the name or the user cancels.
L2:
        GetOutFileName(NewOutPath, NewOutName, OutputFileType, iRslt)
        If iRslt Then
            sTmp = NewOutName
            CheckFName(sTmp, Okay)
            If Okay Then
                OutputFilePath = NewOutPath
                OutputFileName = NewOutName
                PrintToFile = -1
                PrintToPrinter = 0
                ExitOkay = True
            Else
                ExitOkay = False
                GoTo L2
            End If
        Else
            ExitOkay = False
        End If
    End Sub
    Public Sub GetOutFileName(ByRef NewOutPath As String,
                              ByRef NewOutName As String, ByRef OutputFileType As String,
                              ByRef iRslt As Short)
        '
        ' This routine gets a file name for output - about the only external
        ' parameter that is passed is initial suggestions for directory and
        ' file name as NewOutPath and NewOutName
        '
        Dim fName As String = Nothing
        Dim iNbr As Short
        Dim RefAPGeneral As String = ""
        On Error GoTo GetLnameErrH
        ' Assume all will be well
        iRslt = 0
        sX = "Please ensure that the file you select is not open at present (eg in Excel)" & vbCrLf
        sX = sX & vbCrLf & Space(40) & "Click OK to continue"
        iMsgR = CShort(MsgBox(sX, MsgBoxStyle.OkCancel, "Output File"))
        ' MsgBox returns 1 for OK. Anything else leaves iRslt at 0 so the caller treats it as a
        ' cancel.
        If iMsgR <> 1 Then
            iRslt = 0
            Exit Sub
        End If
        If NewOutPath <> "" Then
            Dim sPath As String = NewOutPath
            If PathExist(sPath, GotError) Then
                fName = NewOutPath
                MainF.CdlSave.InitialDirectory = NewOutPath
            Else
                fName = ""
            End If
        End If
        If NewOutName <> "" Then
            If fName <> "" Then
                fName = fName & NewOutName
                MainF.CdlSave.FileName = NewOutName
            Else
                MainF.CdlSave.FileName = ""
            End If
        End If
        sX = ""
        If OutputFileType = "EXCEL" Then
            ExcelFile = -1
            TabComma = ""
            MainF.CdlSave.DefaultExt = "XLSX"
            sX = sX & "All files (*.*)|*.*"
        ElseIf OutputFileType = "TXT" Then
            TabComma = vbTab
            ExcelFile = 0
            sX = "Text files (*.TXT)|*.TXT"
        End If
        MainF.CdlSave.Filter = sX
        MainF.CdlSave.FilterIndex = 1
        If InStr(UCase(NewOutName), "CSV") Then
            MainF.CdlSave.FilterIndex = 2
        End If
        If MainF.CdlSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse MainF.CdlSave.FileName = "" Then
            ExitOkay = False
            Exit Sub
        End If
        RefAPGeneral = MainF.CdlSave.FileName
        ' If no backslash (or, under Mono, slash) is found, the loop ends with iNbr at 0 and the whole selection is taken
        ' as the name.
        For iNbr = Len(RefAPGeneral) To 1 Step -1
            sX = Mid(RefAPGeneral, iNbr, 1)
            If sX = "\" Or sX = "/" Then Exit For
        Next
        If iNbr Then
            NewOutPath = Left(RefAPGeneral, iNbr)
            NewOutName = Mid(RefAPGeneral, iNbr + 1)
        Else
            NewOutName = RefAPGeneral
        End If
        ' Everything from the first dot onward is dropped before the extension is added. For
        ' example, "Q1.v2.xlsx" becomes "Q1.XLSX", or "Q1.XLS" when Excel2003 is set.
        N = InStr(NewOutName, ".")
        If N > 0 Then
            NewOutName = Left(NewOutName, N - 1)
        End If
        If OutputFileType = "EXCEL" Then
            If Excel2003 And Microsoft.VisualBasic.Right(
                UCase(NewOutName), 4) <> ".XLS" Then
                NewOutName = NewOutName & ".XLS"
            End If
            If Not Excel2003 And Microsoft.VisualBasic.Right(
                UCase(NewOutName), 5) <> ".XLSX" Then
                NewOutName = NewOutName & ".XLSX"
            End If
        End If

        If OutputFileType = "TXT" And Microsoft.VisualBasic.Right(
            UCase(NewOutName), 4) <> ".TXT" Then
            NewOutName = NewOutName & ".TXT"
        End If
        iRslt = -1
        Exit Sub
GetLNameErrH:
        ' Any error in this routine ends it with iRslt 0, which the caller treats as no file
        ' chosen.
        iRslt = 0
        If Err.Number = 2 Then
            ' File does not exist - is likely name of output file
            Exit Sub
        End If
    End Sub
    Public Sub ReportHeadingPrinter()
        ReportHeadingPrinted = True
    End Sub
    Public Sub ReportHeading(
    ByRef ShowPrtDialog As Short,
    ByRef NeedHdg As Short, ByRef NewPageFlag As Short,
    ByRef HdgText As String, ByRef HdgTabs As Short,
    ByRef XLWS As Microsoft.Office.Interop.Excel.Worksheet,
    ByRef MergeCols As String, ByRef NoDateStamp As Short,
    ByRef TotLines As Short, ByRef XLRow As Short, ByRef PrnCopies As Short,
    ByRef PrtCancelled As Short)
        Dim CompanyContact As String = ""
        Dim CompHdg As String = ""
        Dim StartCol As String = ""
        Dim EndCol As String = ""
        On Error GoTo PrnHeadingErrH
        ' *************************************************************
        ' Print a heading for Excel program (i.e. something like 'Cash Flow Projection')
        ' *************************************************************
        If PrtCancelled Then
            GoTo L3
        End If
        ' -2 skips everything, including the page count. -3 counts the page and sets TotLines to
        ' 2, but writes no heading.
        If NeedHdg = -2 Then
            GoTo L3
        End If
        ' Assume normal heading (typical for invoice)
        If XLRow = 0 Then XLRow = 1
        NewPageFlag = 0
        PageNbr = PageNbr + 1
        If NeedHdg = -3 Then
            TotLines = 2
            GoTo L3
        End If
        ' PageNbr has already been incremented, so the full company block is written only on the
        ' first call after PageNbr was reset.
        If NeedHdg And PageNbr < 2 Then
            ' Need to print this VERY first time
            CompHdg = ReportCompany
            MergeCells(XLWS, MergeCols, StartCol, EndCol)
            XLWS.Cells(XLRow, StartCol).Font.Bold = True
            XLWS.Cells(XLRow, StartCol).Font.Size = 12
            XLWS.Cells(XLRow, StartCol).Font.Color = ColorTranslator.ToOle(Color.DarkBlue)
            XLWS.Cells(XLRow, StartCol).Value = CompHdg
            XLRow = XLRow + 1
            ' Now print Company Address
            TotLines = 1
            ' Address is read at indexes 1 to 5, so it must have at least six elements. Empty
            ' lines are skipped without leaving a gap.
            For N = 1 To 5
                If Address(N) <> "" Then
                    sX = Address(N)
                    MergeCells(XLWS, MergeCols, StartCol, EndCol)
                    XLWS.Cells(XLRow, StartCol).Value = sX
                    XLRow = XLRow + 1
                    TotLines = TotLines + 1
                End If
            Next
            ' And contact details
            sX = CompanyInfo.ContactDetails
            If sX <> "" Then
                ' ContactDetails holds letter flags: "P" adds the phone and "F" adds the fax. With
                ' fax only, the line starts with four spaces.
                If InStr(sX, "P") Then
                    CompanyContact = "Phone: " & DBasePhone
                End If
                If InStr(sX, "F") Then
                    CompanyContact = CompanyContact & "    Fax: " &
                        DBaseFax
                End If
                sX = CompanyContact
                MergeCells(XLWS, MergeCols, StartCol, EndCol)
                XLWS.Cells(XLRow, StartCol).Value = sX
                XLRow = XLRow + 1
                TotLines = TotLines + 1
            End If
            XLRow = XLRow + 1
            If HdgText <> "" Then

                sX = HdgText
                MergeCells(XLWS, MergeCols, StartCol, EndCol)
                XLWS.Cells(XLRow, StartCol).Font.Bold = True
                XLWS.Cells(XLRow, StartCol).Font.Size = 12
                XLWS.Cells(XLRow, StartCol).Font.Color = ColorTranslator.ToOle(Color.DarkRed)
                XLWS.Cells(XLRow, StartCol).Value = sX
                XLRow = XLRow + 1
                If HdgText2 <> "" Then
                    MergeCells(XLWS, MergeCols, StartCol, EndCol)
                    XLWS.Cells(XLRow, StartCol).Font.Bold = True
                    XLWS.Cells(XLRow, StartCol).Font.Size = 12
                    XLWS.Cells(XLRow, StartCol).Font.Color = ColorTranslator.ToOle(Color.DarkRed)
                    XLWS.Cells(XLRow, StartCol).Value = HdgText2
                    XLRow = XLRow + 1
                End If
                XLRow = XLRow + 1
            End If
            If ReportDATE <> "" Then
                ' With OnlyToNeeded at -1, only the last ten characters of ReportDATE are used.
                If OnlyToNeeded = -1 Then
                    sX = "As at " & Microsoft.VisualBasic.Right(ReportDATE,
                        10)
                Else
                    sX = ReportDATE

                End If
                MergeCells(XLWS, MergeCols, StartCol, EndCol)
                XLWS.Cells(XLRow, StartCol).Font.Bold = True
                XLWS.Cells(XLRow, StartCol).Font.Size = 12
                XLWS.Cells(XLRow, StartCol).Value = sX
                XLRow = XLRow + 2
            End If
            If NoDateStamp = 0 Then
                ' Steps back one row so the stamp fills the blank row left by the step before. If
                ' there is no ReportDATE, it fills the blank row left after the heading or the
                ' contact line.
                XLRow = XLRow - 1
                ' DateString is in mm-dd-yyyy form, so the pieces are reordered to dd/mm/yyyy. The
                ' leading apostrophe in the cell makes Excel keep the stamp and the time as text
                ' instead of converting them.
                sX = Mid(DateString, 4, 2) & "/" & Mid(DateString, 1, 2) & "/" & Mid(DateString, 7, 4)
                XLWS.Cells(XLRow, "A").Value = "'" & sX
                XLRow = XLRow + 1
                XLWS.Cells(XLRow, "A").Value = "'" & TimeString
                XLRow = XLRow + 1
            End If

        End If
L3:
        ' NeedHdg is ByRef, so clearing it stops the caller from writing the heading again.
        NeedHdg = 0
        If PrintToFile Then
            TotLines = XLRow
        End If
        Exit Sub

PrnHeadingErrH:
        sHdg = ""
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, , sHdg)
        ' Setting PrtCancelled makes every later call skip straight to L3.
        PrtCancelled = -1
        Exit Sub
    End Sub
    Public Sub Centre(ByRef Printer As Object, ByRef sX As String)

        Dim NearCentre As Short = Printer.TextWidth(sX) \ 2

        ' The integer halves place the text centred. For example, ScaleWidth 1000 and text width
        ' 200 give CurrentX 400.
        Printer.CurrentX = Printer.ScaleWidth \ 2 - NearCentre
    End Sub
End Module
