' Shared report helpers: they read a report date heading into month numbers and counts, turn date
' strings into ODBC yyyy-mm-dd and yyyymmdd forms, drive Word through late-bound COM, merge Excel
' cells, and sort or search arrays. Results pass mostly through module-level fields such as
' FstMthPd, NbrMthsPd, NbrMthsYtd, XLRow and WordFileOpen rather than return values.
' OpenUpWordFile must come before CloseWordFile, which saves, closes and quits the Word instance
' handed back in WDAPP. BinarySearch expects an array sorted ascending or descending, such as
' QSort produces.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.Odbc
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger
Imports System.Drawing.Printing
Imports System.Data.Sql
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports System.Runtime.CompilerServices
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6


Partial Module AModule1


    ''' <summary>
    ''' Merges row XLRow from the first to the last character of MergeCols and centres the block.
    ''' "BD" merges B to D, and an empty MergeCols falls back to F to H. The letters used are handed
    ''' back through sLeftCol and sRightCol.
    ''' </summary>
    Private Sub MergeCells(ByRef XLWS As Object, ByRef MergeCols As String, ByRef sLeftCol As String, ByRef sRightCol As String)

        sLeftCol = Left(MergeCols, 1)
        If sLeftCol = "" Then sLeftCol = "F"
        sRightCol = Right(MergeCols, 1)
        If sRightCol = "" Then sRightCol = "H"
        XLWS.Range(XLWS.Cells(XLRow, sLeftCol), XLWS.Cells(XLRow, sRightCol)).MergeCells = True
        XLWS.Cells(XLRow, sLeftCol).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter


    End Sub
    ''' <summary>
    ''' Reads a date heading in sDataRec into from/to month numbers and years, then counts the
    ''' months in the period and year to date. It handles headings in words (optionally "X through
    ''' Y") and numeric dates split by a separator. When DontSetDates is zero, ReportDATE gets the
    ''' heading without tabs and the module's period and YTD fields are set. Otherwise only
    ''' XNbrMthsPd and XNbrMthsYtd are returned.
    ''' </summary>
    Public Sub GetReportDate(ByRef ReportDATE As Object, ByRef sDataRec As Object, ByRef RptNo As String, ByRef DontSetDates As Object, ByRef XNbrMthsPd As Object, ByRef XNbrMthsYtd As Object)
        Dim sMth As String
        Dim sToPart As String
        Dim iMthFound As Int16
        Dim iCount As Int16
        Dim iNbrSlash As Int16
        Dim iNbrDash As Int16
        Dim iDateFromCol As Int16
        Dim iDateToCol As Int16
        Dim iComma As Int16
        Dim iToComma As Int16

        Dim iFirst As Int16
        Dim iSecond As Int16
        Dim bYtd As Int16
        Dim bPd As Int16
        Dim sToMth1 As Int16
        Dim sFromMth1 As Int16

        Dim Xsep As String

        If DontSetDates = 0 Then
            ReportDATE = ReplaceChar(sDataRec, vbTab, "")
        End If
        FmtStr = sDataRec
        CountChar(FmtStr, "/", iCount)
        iNbrSlash = iCount
        CountChar(FmtStr, "-", iCount)
        iNbrDash = iCount

        ' Exactly four slashes means two slash dates such as 15/03/2024 - 31/03/2025; anything
        ' else is read with dash as the separator.
        If iNbrSlash = 4 Then
            Xsep = "/"
        Else
            Xsep = "-"
        End If
        bPd = 0
        ' A month name, or "through" with no numeric separators, marks a heading in words, e.g.
        ' "July 2024 through June 2025".
        If InStr(sDataRec, "through") > 0 And iNbrSlash = 0 And iNbrDash = 0 Then bPd = -1
        For iNbr = 1 To 12
            If InStr(sDataRec, Months(iNbr)) > 0 Then
                bPd = -1
            End If
        Next
        If bPd Then ' We are doing Period detail
            N = InStr(sDataRec, "through")
            If N > 0 Then
                ' N - 2 drops the space before "through", so the last four characters of sX are
                ' the from year; sToPart starts just after the word.
                sX = Left(sDataRec, N - 2)
                sToPart = Mid(sDataRec, N + 7)
            Else
                sX = sDataRec
                sToPart = ""
            End If
            sMth = sX
            FindMonth(iMthFound, sMth)
            If iMthFound > 0 Then
                sFromDate = LTrim(Str(iMthFound))
            End If
            If sToPart <> "" Then
                sMth = sToPart
                FindMonth(iMthFound, sMth)
                If iMthFound > 0 Then
                    sToDate = LTrim(Str(iMthFound))
                End If
            Else
                ' A single month heading makes a one-month period.
                sToDate = sFromDate
            End If
            FstYear = Val(Right(sX, 4))
            ' With no "through" part, sToPart is empty and Val gives LstYear 0.
            LstYear = Val(Right(sToPart, 4))
        Else
            ' The first separator within the first ten characters starts the month and the last
            ' one starts the year. For 15/03/2024 the slashes are at 3 and 6, so iDateFromCol is
            ' 4, iComma is 7, L is 2, sFromDate is "03" and FstYear is 2024.
            For N = 1 To 10
                sX = Mid(sDataRec, N, 1)
                If sX = Xsep Then
                    If iDateFromCol = 0 Then
                        iDateFromCol = N + 1
                    Else
                        iComma = N + 1
                    End If ' First comma
                End If ' it's a sep
            Next ' looping thru
            If iDateFromCol > 0 And iComma > 0 Then
                L = iComma - iDateFromCol - 1
                sFromDate = Mid(sDataRec, iDateFromCol, L)

                FstYear = Val(Mid(sDataRec, iComma, 4))
            End If
            ' The to date is found the same way from column 11. In 15/03/2024 - 31/03/2025 the
            ' slashes at 16 and 19 give sToDate "03" and LstYear 2025.
            For N = 11 To 30
                sX = Mid(sDataRec, N, 1)
                If sX = Xsep Then
                    If iDateToCol = 0 Then
                        iDateToCol = N + 1
                    Else
                        iToComma = N + 1
                    End If ' First comma
                End If ' it's a sep
            Next ' looping thru
            If iDateToCol > 0 And iToComma > 0 Then
                L = iToComma - iDateToCol - 1
                sToDate = Mid(sDataRec, iDateToCol, L)
                LstYear = Val(Mid(sDataRec, iToComma, 4))
            End If
        End If
        bYtd = 0
        bPd = 0
        ' When either month is missing, no counts are assigned and the module fields are not
        ' updated.
        If sFromDate = "" Or sToDate = "" Then
        Else
            iFirst = Val(sFromDate)
            iSecond = Val(sToDate)
            ' The year to date runs from FirstMonth, not from the period's first month, up to the
            ' to month.
            sFromMth1 = FirstMonth
            sToMth1 = iSecond
            bYtd = -1
            bPd = -1

            If bPd Then
                If iSecond >= iFirst Then
                    XNbrMthsPd = iSecond - iFirst + 1
                Else
                    ' Ranges crossing the year end wrap: from 11 to 2 gives 12 - 11 + 1 + 2 = 4
                    ' months.
                    XNbrMthsPd = 12 - iFirst + 1 + iSecond
                End If
            End If
            If bYtd Then
                If sToMth1 >= sFromMth1 Then
                    XNbrMthsYtd = sToMth1 - sFromMth1 + 1
                Else
                    ' Same wrap for YTD: FirstMonth 7 and to month 3 give 12 - 7 + 1 + 3 = 9.
                    XNbrMthsYtd = 12 - sFromMth1 + 1 + sToMth1
                End If
            End If
        End If
        If DontSetDates Then
        Else
            If bPd Then
                FstMthPd = iFirst
                LstMthPd = iSecond
                NbrMthsPd = XNbrMthsPd
            End If
            If bYtd Then
                FstMthYtd = sFromMth1
                LstMthYtd = sToMth1
                NbrMthsYtd = XNbrMthsYtd
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets Mth to 1-12 for the first month matched in sXZ, or 0 if none. Matching is a substring
    ''' test, so the lowest index whose name appears anywhere in the text wins.
    ''' </summary>
    Private Sub FindMonth(ByRef Mth As Object, ByRef sXZ As Object)
        ' Looking for Mths first - i.e. the 3 letter abbreviations
        Mth = 0
        For I = 1 To 12
            If InStr(sXZ, Mths(I)) > 0 Then
                Mth = I
                Exit For
            End If
        Next
        If Mth = 0 Then ' Try again looking for full Month names  i.e. the complete name
            For I = 1 To 12
                If InStr(sXZ, Months(I)) > 0 Then
                    Mth = I
                    Exit For
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Sorts NumOfElements items of SortArray in place from StartElement: ascending when sSortOrder
    ''' is empty or "A", otherwise descending. It is a non-recursive quicksort. Each pass partitions
    ''' lo..L around the midpoint value, pushes the right part's bounds onto sortStack, then
    ''' continues with the left part. When that part is down to one element, a pair is popped; the
    ''' sort ends when the stack is empty.
    ''' </summary>
    Public Sub QSort(ByRef SortArray As Object, ByRef StartElement As Object, ByRef NumOfElements As Object, ByRef sSortOrder As Object)
        Dim lo As Int16
        Dim mid As String
        Dim sortStack(NumOfElements) As Object
        Dim sp As Int16

        sp = 1

        lo = StartElement
        L = StartElement + NumOfElements - 1

        Do
            ' The pivot value is copied out first because swaps may move the element it came from.
            mid = SortArray((L + lo) \ 2)

            I = lo
            J = L

            Do
                ''''''''Selecting Ascending or Descending Sort Order
                If sSortOrder = "" Or sSortOrder = "A" Then      'Ascending order
                    Do While SortArray(I) < mid : I += 1 : Loop
                    Do While SortArray(J) > mid : J -= 1 : Loop
                Else   'Descending order
                    Do While SortArray(I) > mid : I += 1 : Loop
                    Do While SortArray(J) < mid : J -= 1 : Loop
                End If

                If I > J Then Exit Do

                If I < J Then
                    sX = SortArray(I)
                    SortArray(I) = SortArray(J)
                    SortArray(J) = sX
                End If

                I += 1 : J -= 1

                If I > J Then Exit Do

            Loop

            ' Bounds are pushed in pairs from index 1, so sp = 1 means the stack is empty.
            If I < L Then
                sortStack(sp) = I
                sortStack(sp + 1) = L
                sp = sp + 2
            End If

            L = J

            If lo >= L Then
                If sp = 1 Then Exit Do
                sp = sp - 2
                lo = sortStack(sp)
                L = sortStack(sp + 1)
            End If

        Loop

        Array.Clear(sortStack, 0, sortStack.Length)

    End Sub

    ''' <summary>
    ''' Turns 10-character from/to dates, dd/mm/yyyy or mm/dd/yyyy per WinDateFormat, into
    ''' yyyy-mm-dd strings and yyyymmdd keys, and builds financial-year start and end keys from
    ''' sStartFY and sEndFY. For DMY, 05/07/2024 becomes 2024-07-05 and 20240705. It also sets the
    ''' period month fields and makes the YTD count equal to the period count.
    ''' </summary>
    Public Sub SetDatesForODBC(ByRef sFromDate As String, ByRef sToDate As String, ByRef sODBCStartDate As String, ByRef sODBCFromDate As String, ByRef sODBCToDate As String, ByRef sFromYMD As String, ByRef sToYMD As String, ByRef sStartFY As String, ByRef sEndFY As String, ByRef sStartYMD As String, ByRef sEndYMD As String, ByRef ReportDATE As String)
        Dim iDays As Int16
        Dim sDays As String
        Dim sNowDate As String
        Dim dDate As String

        If WinDateFormat = "DMY" Then
            sX = sFromDate
            sODBCFromDate = Right(sX, 4) + "-" + Mid(sX, 4, 2) + "-" + Left(sX, 2)
            sX = sToDate
            sODBCToDate = Right(sX, 4) + "-" + Mid(sX, 4, 2) + "-" + Left(sX, 2)
            ' DateString is month-day-year, so the DMY branch swaps its first two parts.
            sNowDate = Mid(DateString, 4, 2) + "-" + Left(DateString, 2) + "-" + Right(DateString, 4)
            dDate = Format(sNowDate, "dd mmmm yyyy")
            If Left(dDate, 1) = "0" Then dDate = Mid(dDate, 2)
        Else
            sX = sFromDate
            sODBCFromDate = Right(sX, 4) + "-" + Mid(sX, 1, 2) + "-" + Mid(sX, 4, 2)
            sX = sToDate
            sODBCToDate = Right(sX, 4) + "-" + Mid(sX, 1, 2) + "-" + Mid(sX, 4, 2)
            sNowDate = Mid(DateString, 1, 2) + "-" + Mid(DateString, 4, 2) + "-" + Right(DateString, 4)
            dDate = Format(sNowDate, "mmmm dd yyyy")
        End If

        ' Now work out how many Periods we are covering
        FstMthPd = Val(Mid(sODBCFromDate, 6, 2))
        LstMthPd = Val(Mid(sODBCToDate, 6, 2))

        ' Characters 6-7 of the ODBC date are the month; 7 to 6 wraps to 12 - 7 + 1 + 6 = 12
        ' months.
        If LstMthPd >= FstMthPd Then
            NbrMthsPd = LstMthPd - FstMthPd + 1
        Else
            NbrMthsPd = 12 - FstMthPd + 1 + LstMthPd
        End If

        NbrMthsYtd = NbrMthsPd

        If WinDateFormat = "DMY" Then
            sFromYMD = Mid(sFromDate, 7) + Mid(sFromDate, 4, 2) + Left(sFromDate, 2)
            sToYMD = Mid(sToDate, 7) + Mid(sToDate, 4, 2) + Left(sToDate, 2)
            ' The year start key always uses day 01. The year end key appends that month's day
            ' count from MthDays.
            sStartYMD = Mid(sStartFY, 7) + Mid(sStartFY, 4, 2) + "01"
            iMth = Val(Mid(sEndFY, 4, 2))
            iDays = MthDays(iMth)
            sDays = iDays
            sEndYMD = Mid(sEndFY, 7) + Mid(sEndFY, 4, 2) + sDays
        Else
            sFromYMD = Mid(sFromDate, 7) + Mid(sFromDate, 1, 2) + Mid(sFromDate, 4, 2)
            sToYMD = Mid(sToDate, 7) + Mid(sToDate, 1, 2) + Mid(sToDate, 4, 2)
            sStartYMD = Mid(sStartFY, 7) + Mid(sStartFY, 1, 2) + "01"
            iMth = Val(Mid(sEndFY, 1, 2))
            iDays = MthDays(iMth)
            sDays = iDays
            sEndYMD = Mid(sEndFY, 7) + Mid(sEndFY, 1, 2) + sDays
        End If
        ReportDATE = sFromDate + " to " + sToDate
        ' Re-dashes the start key: 20240701 becomes 2024-07-01.
        sODBCStartDate = Left(sStartYMD, 4) + "-" + Mid(sStartYMD, 5, 2) + "-" + Mid(sStartYMD, 7, 2)

    End Sub
    ''' <summary>
    ''' Picks the first installed printer whose device name equals DefaultPrinter into the local
    ''' MYPrinter.
    ''' </summary>
    Public Sub ResetPrinter()

        Dim MYPrinter As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        For Each thisPrinter As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer In Printers
            If thisPrinter.DeviceName = DefaultPrinter Then
                MYPrinter = thisPrinter
                Exit For
            End If
        Next thisPrinter

    End Sub


    ''' <summary>
    ''' Starts a new Word instance, opens XX.doc from SystemFilePath into WDDoc and shows it,
    ''' handing the instance back in WDAPP. WordFileOpen becomes -1 only once the document is open;
    ''' CloseWordFile resets it.
    ''' </summary>
    Public Sub OpenUpWordFile(ByRef WDAPP As Object)


        On Error GoTo Err_Handler

        WordFileOpen = 0
        Dim WDFILE As String
        Dim bStarted As Boolean


        WDFILE = SystemFilePath + "\XX.doc"

        WDAPP = CreateObject("Word.Application") 'START A NEW INSTANCE OF WORD
        ' bStarted is set only after CreateObject succeeds, so the handler quits Word only when an
        ' instance exists and a failed open leaves no Word process running.
        bStarted = True
        WDDoc = WDAPP.Documents.Open(WDFILE)

        WDAPP.Visible = True

        WordFileOpen = -1

Exit_Err_Handler:
        Exit Sub


Err_Handler:
        If Err.Number = 1004 Then
            sX = "Word file is already open"
        Else
            sX = "An error has occurred - " & Err.Description

        End If
        sTxt = "Opening Word file"
        N = MsgBox(sX, 0, sTxt)
        If bStarted Then
            WDAPP.Quit()
            WDAPP = Nothing
        End If
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Saves the active document as OutputFilePath &amp; OutputFileName joined directly, so the
    ''' path needs a trailing backslash, as ExtractPathAndFile gives. Result stays 0 unless the save
    ''' succeeds.
    ''' </summary>
    Public Sub CloseWordFile(ByRef WDAPP As Object, ByRef OutputFilePath As Object, ByRef OutputFileName As Object, ByRef Result As Object)


        On Error GoTo Err_Handler

        Result = 0

        WDAPP.ActiveDocument.SaveAs(OutputFilePath & OutputFileName)
        Result = -1

' Both the success path and the error handler's Resume arrive here, so Word is closed without
' further saving, quit and released even after a failed save.
Exit_Err_Handler:

        WDAPP.Documents.Close(False)
        WDAPP.Quit()
        WDAPP = Nothing

        WordFileOpen = 0
        Exit Sub


Err_Handler:
        If Err.Number = 1004 Then
            sX = "Word file Save has been cancelled"
        Else
            sX = "An error has occurred - " & Err.Description

        End If
        sTxt = "Saving Word file"
        N = MsgBox(sX, 0, sTxt)
        Resume Exit_Err_Handler
    End Sub


    ''' <summary>
    ''' Splits at the last backslash: C:\Rpt\out.doc gives XPath C:\Rpt\ and XFile out.doc. With no
    ''' backslash, XPath and XFile keep what the caller passed in.
    ''' </summary>
    Public Sub ExtractPathAndFile(ByVal sX As String, ByRef XPath As String, ByRef XFile As String)
        Dim sXX As String
        Dim L As Integer
        'For the passed file name(s) extract the directory and actual file name
        L = Len(sX)
        For I = L To 1 Step -1
            sXX = Mid(sX, I, 1)
            If sXX = "\" Then
                XPath = Left(sX, I)
                XFile = Mid(sX, I + 1)
                Exit For
            End If
        Next 'I

    End Sub

    ''' <summary>
    ''' Handles ascending or descending arrays: testCondition is True when the first element exceeds
    ''' the last, and the Xor flips each step's direction. The search covers LBound..LastEl. A
    ''' LastEl of Nothing is set to UBound, which also updates the caller's variable, and a LastEl
    ''' of 0 returns -1 at once.
    ''' </summary>
    Function BinarySearch(ByRef arr As Object, ByRef search As Object, ByRef LastEl As Object) As Object
        ' This procedure assumes that arr is a sorted one dimentional array
        ' It returns the index of the search key if the search key is found
        ' -1 if the search key is not found
        Dim lo, hi, Result As Integer
        If Not IsNothing(LastEl) AndAlso LastEl = 0 Then
            BinarySearch = -1 ' look for it but don't return what is already sorted

        Else
            If IsNothing(LastEl) Then
                LastEl = UBound(arr) ' set last element (bottom) of array
            End If
            lo = LBound(arr) ' initialise hi & lo markers
            hi = LastEl
            Dim testCondition As Boolean = (arr(lo) > arr(hi))
            ' Not found returns lo - 1, which is -1 for a zero-based array.
            BinarySearch = lo - 1
            ' set this result for the "not found case"
            Do
                ' Do until the search is complete
                Result = (lo + hi) \ 2 ' Find the midpoint for the search
                If arr(Result) = search Then
                    BinarySearch = Result ' it is found, so leave now
                    Exit Do ' and leave the search loop
                End If
                ' In 9,7,5,3 searching for 3: 7 < 3 is False, Xor True is True, so lo becomes 2.
                ' Then 5 moves lo to 3, where 3 is found.
                If arr(Result) < search Xor testCondition Then
                    lo = Result + 1
                Else ' No, so move the hi marker downwards
                    hi = Result - 1
                End If
            Loop While (lo <= hi)
            ' stop looking if the half paths cross

        End If
    End Function

End Module
