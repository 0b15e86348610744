Imports VB = Microsoft.VisualBasic

Partial Module AModule1

    ' Common variables
    Public Sub InitialisePublicVariables()
        ' Initialise work variables
        I = 0
        J = 0
        K = 0
        L = 0
        M = 0
        N = 0
        ' Initialise flags
        AnyYearOkay = False
        EscapeKeyPressed = False
        PageNbr = 0
        PrtCancelled = 0
        SomethingPrinted = 0
        SortSub = 0
        TotLines = 0
        TotSortSub = 0
    End Sub

    Public Sub ConnectToDataFile()
        APIDriver = True
        ' Only "C" and "L" set APIRemote and APIUsername; any other value leaves them unchanged.
        If APILocation = "C" Then
            ' ON Remote Server
            APIRemote = "True"
            APIUsername = "Administrator"
        End If
        If APILocation = "L" Then
            APIRemote = "False"
            APIUsername = "Administrator"
        End If
    End Sub

    ''' <summary>
    ''' Day is read from characters 1-2, month from 4-5 and year from 7 on, so input must be
    ''' zero-padded like "05/03/2024" or "05/03/24"; DD, MM and YY keep the parsed values.
    ''' </summary>
    Public Function CheckDate(ByRef sXDate As String) As Short
        DD = CShort(Val(Left(sXDate, 2)))
        MM = CShort(Val(Mid(sXDate, 4, 2)))
        If Len(sXDate) = 10 Then
            YY = CShort(Val(Mid(sXDate, 7, 4)))
        Else
            YY = CShort(Val(Mid(sXDate, 7, 2)))
        End If
        ' Years 0-79 map to 2000-2079 and 80-99 to 1980-1999; "05/03/24" gives 2024.
        If YY < 80 Then
            YY = 2000 + YY
        End If
        If YY >= 80 And YY < 100 Then
            YY = 1900 + YY
        End If
        CheckDate = True
        If MM < 1 Or MM > 12 Then
            CheckDate = False
        End If
        Select Case MM
            Case 1, 3, 5, 7, 8, 10, 12
                If DD < 1 Or DD > 31 Then
                    CheckDate = False
                End If
            Case 2
                If DD < 1 Or DD > 29 Then
                    CheckDate = False
                End If
                If DD = 29 Then
                    Full = YY
                    ' 29 February passes when the year divides by 4, except a year divisible by
                    ' 100 fails unless it also divides by 400.
                    If (((Full Mod 4) = 0)) Then
                        '1992/4 = 498 no remainder
                        If (((Full Mod 400) = 0)) Then
                            'DIVISIBLE BY 400
                        ElseIf (((Full Mod 100) = 0)) Then
                            CheckDate = False
                            '1900 whcih is divisible by 100 is not a leap year
                        End If
                    Else
                        'NOT DIVISIBLE BY 4
                        CheckDate = False
                    End If
                End If
            Case 4, 6, 9, 11
                If (DD < 1 Or DD > 30) Then
                    CheckDate = False
                End If
        End Select
        ' Unless AnyYearOkay is set, only 2000 to 2035 pass.
        If AnyYearOkay = False Then
            If YY < 2000 Or YY > 2035 Then
                CheckDate = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Always shows a message box; returns "R" for errors 70-72 and "RN" for any other number.
    ''' </summary>
    Public Function GError(ByRef ErrNbr As Short) As String
        Dim sOops As String
        Dim sVersn As String
        Dim WasOpen As Short
        ' No dot precedes Revision, so 2, 1 and 5 give "v2.15".
        sVersn = "v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Revision & "   "
        sOops = Chr(13) + VB.Chr(10)
        sTxt = ""
        sX = ""
        WasOpen = 0
        Select Case ErrNbr
            Case 70 To 72 'ERRS-NetworkDisk 
                sTxt = "There is a problem accessing your disk." + sOops
                sTxt = sTxt & "Please check the disk and try again." & sOops
                GError = "R" ' Not fatal
            Case Else
                GError = "RN" ' Fatal, force into closedown
                WasOpen = -1
        End Select
        If Not WasOpen Then sX = sTxt Else sX = "An unrecoverable error has ocurred." & sOops
        sX = sX & " " & sOops
        ' The error number and text come from Err, not ErrNbr, so this must run before Err is
        ' cleared or reused.
        sX = sX & "Error        " & Str(Err.Number) & sOops
        sX = sX & "Problem      " & Err.Description & sOops
        sX = sX & "Version      " & sVersn & sOops
        sX = sX & "Last Process " & LastProcess & sOops
        sX = sX & " " & sOops
        sX = sX & "For assistance please contact:" & sOops
        sX = sX & "         Sam Taylor" & sOops
        sX = sX & "         Phone (+64 3) 555 0100" & sOops
        sX = sX & "         Fax   (+64 3) 555 0101" & sOops
        sX = sX & sOops
        iMsgR = CShort(MsgBox(sX))
    End Function

    ''' <summary>
    ''' Tests that the folder can be written by creating and deleting a file named X in it; an
    ''' existing file of that name is replaced and then removed.
    ''' </summary>
    Public Function PathExist(ByRef sXPathName As String, ByRef GotError As Short) As Short
        Dim sXFileName As String
        GotError = 0
        On Error GoTo ErrorExit
        Dim PostingFile As Short
        PostingFile = FreeFile() ' Next file number       
        If sXPathName <> "" Then
            FileOpen(PostingFile, sXPathName & "\X", OpenMode.Output)
            FileClose(PostingFile)
        Else
            GotError = 999
        End If
        PathExist = True
        If GotError Then
            PathExist = False
        Else
            Kill(sXPathName & "\X")
            PathExist = True
        End If
        Exit Function
ErrorExit:
        ' Error 58 (file already exists) is not recorded; any other error sets GotError, and
        ' Resume Next carries on at the following line so the function still returns False.
        If Err.Number <> 58 Then
            GotError = Err.Number
        End If
        Resume Next
    End Function

    Public Function FileExist(ByRef sXFileName As String, ByRef GotError As Short) As Short
        Dim PostingFile As Short
        GotError = 0
        On Error GoTo ErrorExit
        PostingFile = FreeFile() ' Next file number
        ' A failed open records Err.Number, for example 53 for a missing file, and resumes at the
        ' next line so the result is False; True is returned as -1.
        FileOpen(PostingFile, sXFileName, OpenMode.Input)
        FileClose(PostingFile)
        If GotError Then
            FileExist = False
        Else
            FileExist = True
        End If
        Exit Function
ErrorExit:
        GotError = Err.Number
        Resume Next
    End Function

    Public Function FileExists(ByRef sFileName As String, ByRef GotError As Short) As Short
        Dim PostingFile As Short
        GotError = 0
        On Error GoTo ErrorExit
        PostingFile = FreeFile() ' Next file number
        'Attempt to open the file named filespec. If the file does
        'not exist, an error will occur.        
        FileOpen(PostingFile, sFileName, OpenMode.Input)
        FileClose(PostingFile)
        If GotError Then
            FileExists = False
        Else
            FileExists = True
        End If
        Exit Function
ErrorExit:
        GotError = Err.Number
        Resume Next
    End Function

    Function DirExists(ByRef OrigFile As String) As Short
        Dim FSO As Object
        ' Dir is a VB keyword
        FSO = CreateObject("Scripting.FileSystemObject")
        DirExists = FSO.folderexists(OrigFile)
    End Function

    ''' <summary>
    ''' The extension after the first dot may have 3 characters, or 4 for ".XLSX" when Excel2003 is
    ''' off: "Report.xlsx" passes, "Report.docx" fails.
    ''' </summary>
    Public Sub CheckFName(ByRef sFileName As String, ByRef Okay As Boolean)
        Okay = True
        ' Allow a dot for the extension
        ' and alpha-num plus spaces, hyphens and parens
        FmtStr = sFileName
        ' Count the dot
        CountChar(FmtStr, ".", iNbr)
        If iNbr > 1 Then Okay = False
        For K = 1 To Len(sFileName)
            N = 0
            sX = Mid(sFileName, K, 1)
            ' Check Alpha chars are okay
            If UCase(sX) >= "A" And UCase(sX) <= "Z" Then N = -1
            ' Check numbers okay
            If sX >= "0" And sX <= "9" Then N = -1
            ' Check valid symbols
            If sX = "." Or sX = "-" Then N = -1
            If sX = " " Then N = -1
            If sX = "(" Or sX = ")" Then N = -1
            ' N only ever holds 0 or -1, so Not N is True exactly for a character outside the
            ' allowed set; a value of 1 would give Not N = -2 and let every character pass.
            If Not N Then Okay = False
        Next
        ' Check length
        N = 3
        If UCase(Right(sFileName, 5)) = ".XLSX" And Not Excel2003 Then
            ' New Excel format has XLSX
            N = 4
        End If
        K = InStr(sFileName, ".")
        If K Then
            If Len(sFileName) - K > N Then Okay = False
        End If
        If Not Okay Then iMsgR = CShort(MsgBox("Sorry - File name is not valid", , "File name"))
    End Sub

    Public Sub GetCSVData(ByRef FileNbr As Short, ByRef sFileAbbr As String, ByRef DataItems() As String, ByRef NbrItems As Short, ByRef GotGap As Short, ByRef Result As Short, ByRef RecordLen As Short)
        Dim sTxt As String
        Result = 0
        If EOF(FileNbr) Then Exit Sub
        sTxt = LineInput(FileNbr)
        ' Read in the whole line first - then separate out the data
        ' Line length must be 1 more than text to get CRLF into the file
        RecordLen = Len(sTxt) + 2
        ' Test for delimiters
        ' complicated fields have separators amongst delim tildes
        ParseCommas(sTxt, DataItems, NbrItems, sFileAbbr)
        sX = DataItems(1)
        For I = 1 To NbrItems
            sX = DataItems(I)
            ZapDollar(sX)
            ' ZapDollar removes only the first "$" and ZapComma removes every comma, so
            ' "$1,234,567.89" becomes "1234567.89".
            ZapComma(sX)
            DataItems(I) = sX
        Next
        ' Compare expected number of delimiters, i.e. number of commas
        '    we should have one more "item", i.e. one more than number of commas,
        '    and there may be an end delimiter or not
        ' Quick check 1st - if 4 or less commas and 4th is empty then we're done
        If NbrDelimiters > 3 And DataItems(4) <> "" Then
            Result = -1 ' must be truncated comment field in GL file
        End If
    End Sub

    Public Sub GetTABData(ByRef FileNbr As Short, ByRef sFileAbbr As String, ByRef DataItems() As String, ByRef NbrItems As Short, ByRef GotGap As Short, ByRef Result As Short, ByRef RecordLen As Short)
        Dim sTxt As String
        Result = 0
        If EOF(FileNbr) Then Exit Sub
        sTxt = LineInput(FileNbr)
        ' Read in the whole line first - then separate out the data
        ' Line length must be 1 more than text to get CRLF into the file
        RecordLen = Len(sTxt) + 2
        ' Test for delimiters
        ' complicated fields have separators amongst delim tildes
        ParseTabs(sTxt, DataItems, NbrItems, sFileAbbr)
        sX = DataItems(1)

        For I = 1 To NbrItems
            sX = DataItems(I)
            ZapDollar(sX)
            ZapComma(sX)
            DataItems(I) = sX
        Next
        ' Compare expected number of delimiters, i.e. number of commas
        '    we should have one more "item", i.e. one more than number of commas,
        '    and there may be an end delimiter or not
        ' But chk 1 less than NbrDelimiters with the last one = ""
        ' Quick check 1st - if less than last delimiter and last is empty then we're done
        If NbrDelimiters >= 1 And DataItems(2) <> "" Then
            Result = -1 ' must be truncated sUnpaid field in AP file
        End If
        ' WAS CHECKING NBRDELIMITERS BUT AP FILES ALWAYS HAVE FINAL SEPARATOR
    End Sub

    ''' <summary>
    ''' Unlike ParseTabs and ParseTildes this does not ReDim DataItems, so the caller must size it
    ''' to at least NbrItems.
    ''' </summary>
    Public Sub ParseCommas(ByRef sTxt As String, ByRef DataItems() As String, ByRef NbrItems As Short, ByRef sFileAbbr As String)
        Dim sLetter As String
        N = 0
        NbrDelimiters = 0
        sX = ""
        Dim Dollarnotfound As Short
        For J = 1 To Len(sTxt)
            sLetter = Mid(sTxt, J, 1)
            ' A comma between a "$" and the next "." stays inside the field, so "$1,234.56" is one
            ' item; commas elsewhere split even inside double quotes.
            If sLetter = "," And Not Dollarnotfound Then
                ' Once NbrItems fields are filled, later commas are ignored and the text after
                ' them is dropped, because the closing step only stores while N < NbrItems.
                If N < NbrItems Then
                    N = N + 1
                    DataItems(N) = sX
                    NbrDelimiters = NbrDelimiters + 1
                    sX = ""
                End If
            Else
                If sLetter = "$" Then Dollarnotfound = True
                If sLetter = "." And Dollarnotfound Then
                    Dollarnotfound = False
                End If
                If sLetter <> """" Then sX = sX & sLetter
            End If
        Next
        If N < NbrItems Then
            ' Last field did not end in a comma
            N = N + 1
            DataItems(N) = sX
        End If
    End Sub

    Public Sub ParseTabs(ByRef sTxt As String, ByRef DataItems() As String, ByRef NbrItems As Short, ByRef sFileAbbr As String)
        ' ReDim discards the caller's array; fields start at index 1.
        ReDim DataItems(NbrItems)
        Dim sLetter As String
        N = 0
        NbrDelimiters = 0
        sX = ""
        For J = 1 To Len(sTxt)
            sLetter = Mid(sTxt, J, 1)
            If Asc(sLetter) = 9 Then
                If N < NbrItems Then
                    N = N + 1
                    DataItems(N) = sX
                    NbrDelimiters = NbrDelimiters + 1
                    sX = ""
                End If
            Else
                ' All other TAB delimited chars
                sX = sX & sLetter
            End If
        Next
        If N < NbrItems Then
            ' Last field did not end in a TAB
            N = N + 1
            DataItems(N) = sX
        End If
    End Sub

    Public Sub ParseTildes(ByRef sTxt As String, ByRef DataItems() As String, ByRef NbrItems As Short, ByRef sFileAbbr As String)
        Dim sLetter As String
        ' ReDim discards the caller's array; fields start at index 1.
        ReDim DataItems(NbrItems)
        N = 0
        NbrDelimiters = 0
        sX = ""
        For J = 1 To Len(sTxt)
            sLetter = Mid(sTxt, J, 1)
            If sLetter = "~" Then
                If N < NbrItems Then
                    N = N + 1
                    DataItems(N) = sX
                    NbrDelimiters = NbrDelimiters + 1
                    sX = ""
                End If
            Else
                ' All other tilde delimited chars
                sX = sX & sLetter
            End If
        Next
        If N < NbrItems Then
            ' Last field did not end in a tilde
            N = N + 1
            DataItems(N) = sX
        End If
    End Sub

    ''' <summary>
    ''' "1234.5" with sComs "," becomes "1,234.50" before padding; Str and Val use "." as decimal
    ''' point whatever the Windows locale.
    ''' </summary>
    Public Sub FixDollars(ByRef sX As String, ByRef Ln As Short, ByRef sComs As String)
        ' Officially this puts commas in $ fields
        Dim PutsCommas As Short
        Dim Neg As Short
        Dim dAmt As Decimal
        Neg = 0
        dAmt = Val(sX)
        Roundup(dAmt, 2)
        ' Str puts a space before positive numbers, which LTrim removes.
        sX = LTrim(Str(dAmt))
        If dAmt < 0 Then Neg = -1
        AddZeros(sX, 2)
        If sComs = "," Then AddCommas(sX, PutsCommas)
        AddSpaces(sX, Ln, PutsCommas)
        ' -1 allows for negative sign to print 1 to left
        ' thus ensuring neg$ line up same as pos$ if top bracket is used
        If Neg Then
            sX = " " & sX
        End If
    End Sub

    ''' <summary>
    ''' "05/03/2024" gives "240305", so dates order correctly as text within one century; any other
    ''' trimmed length gives six spaces.
    ''' </summary>
    Public Sub FlipDateNZ(ByRef sX As String)
        Dim sYY As String
        If Len(LTrim(sX)) = 8 Then
            sX1 = Mid(sX, 7, 2) ' yy
            sX2 = Mid(sX, 4, 2) ' mm
            sYY = Mid(sX, 1, 2) ' dd
            sX = sX1 & sX2 & sYY ' format into yymmdd string
            ' Shortened 26/04/2007
        ElseIf Len(LTrim(sX)) = 10 Then
            sX1 = Mid(sX, 9, 2)  ' yy
            sX2 = Mid(sX, 4, 2)  ' mm
            sYY = Mid(sX, 1, 2) ' dd
            sX = sX1 & sX2 & sYY ' format into yymmdd string
            ' Shortened 26/04/2007
        Else
            sX = Space(6)
        End If
    End Sub

    ''' <summary>
    ''' Accepts d/m/y with "/", "." or "-" and pads using the last separator seen: "5/3/24" becomes
    ''' "05/03/2024". On failure sX becomes "".
    ''' </summary>
    Public Sub FixdateNZ(ByRef sX As String, ByRef BadDate As Short)
        Dim N1 As Short
        Dim N2 As Short
        Dim sLetter As String = ""
        Dim Sep As String = ""
        Dim sPrevDate As String = ""
        sPrevDate = sX
        N1 = 0
        N2 = 0
        BadDate = 0
        ' "1/1/4" is rejected here while "1/1/24" goes on.
        If Len(sX) < 6 Then
            BadDate = True
        Else
            For I = 1 To Len(sX)
                If Mid(sX, I, 1) = "/" Or Mid(sX, I, 1) = "." Or Mid(sX, I, 1) = "-" Then
                    If N1 = 0 Then
                        N1 = I
                    Else
                        N2 = I
                    End If
                    Sep = Mid(sX, I, 1)
                End If
                sLetter = Mid(sX, I, 1)
                ' This allows for - sign for negative money as well as date
                If Asc(sLetter) < 45 Or Asc(sLetter) > 57 Then
                    BadDate = True
                End If
            Next
        End If
        ' N1 is the first separator and N2 the last; with fewer than two separators the date is
        ' blanked and reported while BadDate stays 0, so callers must also test for an empty
        ' result.
        If N1 > 0 And N2 > 0 And Not BadDate Then
            ' exists - fix it
            sDD = Mid(sX, 1, N1 - 1)
            If Len(sDD) = 1 Then sDD = "0" & sDD
            sMM = Mid(sX, N1 + 1, N2 - N1 - 1)
            If Len(sMM) = 1 Then sMM = "0" & sMM
            sYY = Mid(sX, N2 + 1)
            If Len(sYY) = 1 Then sYY = "0" & sYY
            ' Only one- and two-digit years get "20" prefixed; a three-digit year is kept as
            ' typed.
            If Len(sYY) = 2 Then sYY = "20" & sYY
            sX = sDD & Sep & sMM & Sep & sYY
        Else
            ' If something was wrong with date OR no date left
            ' it's not a date type record
            If Not BadDateNoMessage Then
                sTxt = "There's an error in the Date:  " & sPrevDate & Chr(13) + Chr(10)
                sTxt = sTxt & vbCrLf
                sTxt = sTxt & "The format should be dd/mm/yyyy" & Chr(13) + Chr(10)
                iMsgR = CShort(MsgBox(sTxt, MsgBoxStyle.Information, "Problem in Date"))
            End If
            sX = ""
        End If
        ' Suppression lasts one call, so BadDateNoMessage must be set before each call that should
        ' be silent.
        BadDateNoMessage = 0 ' Reset
    End Sub

    Public Sub GetFlippedDates(ByRef sFromDate As String, ByRef sToDate As String, ByRef sFlippedFromDate As String, ByRef sFlippedToDate As String, ByRef sFlippedStartFinYear As String, ByRef sFlippedEndFinYear As String)
        ' Determine current dateformat
        sXDate = sFromDate
        If WinDateFormat = "DMY" Then FlipDateNZ(sXDate) ' allows for NZ format alternative
        sFlippedFromDate = sXDate
        sXDate = sToDate
        If WinDateFormat = "DMY" Then FlipDateNZ(sXDate) ' allows for NZ format alternative
        sFlippedToDate = sXDate
        If Not DatefromKeys Then
            sXDate = StartFinancialYear
            If WinDateFormat = "DMY" Then FlipDateNZ(sXDate) ' allows for NZ format alternative
            sFlippedStartFinYear = sXDate
            sXDate = EndFinancialYear
            If WinDateFormat = "DMY" Then FlipDateNZ(sXDate) ' allows for NZ format alternative
            sFlippedEndFinYear = sXDate
        Else
            sXDate = StartFinancialYear
            If WinDateFormat = "DMY" Then FlipDateNZ(sXDate) ' allows for NZ format alternative
            sFlippedStartFinYear = sXDate
            sXDate = EndFinancialYear
            If WinDateFormat = "DMY" Then FlipDateNZ(sXDate) ' allows for NZ format alternative
            sFlippedEndFinYear = sXDate
        End If
    End Sub

    ''' <summary>
    ''' K is the count of characters after the point, or the whole length when there is none: "12"
    ''' becomes "12.00", "12.5" becomes "12.50"; Places other than 1 or 2 change nothing.
    ''' </summary>
    Public Sub AddZeros(ByRef sX As String, ByRef Places As Short)
        N = Len(sX)
        Dim Dp As Short
        Dp = CShort(InStr(sX, "."))
        K = (N - Dp)
        Select Case K
            Case = N
                If Places = 2 Then sX = sX & ".00"
                If Places = 1 Then sX = sX & ".0"
            Case = 1
                If Places = 2 Then sX = sX & "0"
        End Select
    End Sub

    Public Sub StripLeftZeros(ByRef sX As String, ByRef sY As String)
        ' No leading zeros
        sY = ""
        For I = 1 To Len(sX)
            If Mid(sX, I, 1) <> "0" Then
                sY = Mid(sX, I)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works only by total length after any minus: with a decimal point 7 to 11 characters, without
    ''' one 4 to 8 digits; other lengths pass through unchanged. "1234567.89" becomes "1,234,567.89"
    ''' with iNbrCommas 2.
    ''' </summary>
    Public Sub AddCommas(ByRef FmtStr As String, ByRef iNbrCommas As Short)
        ' Note: There may be a minus at the start of FmtStr
        ' $1.00 is shortest format - commas use the left of the $1
        '    a total of 11 characters MUST be added to, so there must be at least 11 in FmtStr
        ' FmtStr MUST contain a decimal point and two figures
        ' $1,000,000.00 the shortest format with 2 commas
        ' Will affect the amount of spaces
        ' Call AddSpaces AFTER this for anything that's to print
        Dim iDoWe3 As Short
        iDoWe3 = 0 ' Doing 3 figures
        Dim Dploc As Short
        Dploc = CShort(InStr(FmtStr, "."))
        If Dploc = 0 Then iDoWe3 = 3
        If Left(FmtStr, 1) = "-" Then
            sX = Mid(FmtStr, 2)
            FmtStr = "-"
        Else
            sX = FmtStr
            FmtStr = ""
        End If
        iNbrCommas = 0
        If Len(sX) = 11 - iDoWe3 Then
            FmtStr = FmtStr & Left(sX, 2) & ","
            sX = Mid(sX, 3)
            iNbrCommas = iNbrCommas + 1
        End If
        If Len(sX) = 10 - iDoWe3 Then
            FmtStr = FmtStr & Left(sX, 1) & ","
            sX = Mid(sX, 2)
            iNbrCommas = iNbrCommas + 1
        End If
        If Len(sX) = 9 - iDoWe3 Then
            FmtStr = FmtStr & Left(sX, 3) & ","
            sX = Mid(sX, 4)
            iNbrCommas = iNbrCommas + 1
        End If
        If Len(sX) = 8 - iDoWe3 Then
            FmtStr = FmtStr & Left(sX, 2) & ","
            sX = Mid(sX, 3)
            iNbrCommas = iNbrCommas + 1
        End If
        If Len(sX) = 7 - iDoWe3 Then
            FmtStr = FmtStr & Left(sX, 1) & ","
            sX = Mid(sX, 2)
            iNbrCommas = iNbrCommas + 1
        End If
        FmtStr = FmtStr & sX
    End Sub

    Public Sub AddSpaces(ByRef sX As String, ByRef Ln As Short, ByRef NbrChars As Short)
        sX = RTrim(sX)
        Dim ZzzX As String
        ZzzX = ""
        ' Each missing character adds two spaces: Ln 10 with "1,234.50" (8 characters) gives four,
        ' then two more if there is a "(" and one per comma in NbrChars.
        For I = 1 To Ln - Len(sX)
            ZzzX = ZzzX & "  "
        Next
        sX = ZzzX & sX
        If InStr(sX, "(") > 0 Then
            ' If left bracket
            sX = "  " & sX
        End If
        For I = 1 To NbrChars
            sX = " " & sX
        Next
    End Sub

    Public Sub AddBrackets(ByRef sX As String, ByRef BrktFound As Short)
        ' If "-" add "(" after sign
        ' if sX does not contain a "-", return the same string
        If BrktFound Then
            N = InStr(sX, "-")
            If N > 0 Then
                ' "-1,234.50" becomes "(1,234.50)"; only the first "-" is replaced.
                sX = Left(sX, N - 1) & "(" & Mid(sX, N + 1) & ")"
            End If
        End If
    End Sub

    Public Sub AddDollar(ByRef FmtStr As String)
        '=====================================================
        ' This squishes back dollar to read correctly
        Dim sX As String
        Dim sX2 As String
        Dim sX3 As String
        sX2 = ""
        For I = 1 To Len(FmtStr) - 1
            sX = Mid(FmtStr, I, 1)
            sX3 = Mid(FmtStr, I + 1, 1)
            ' Each run of two spaces just before a non-space becomes one "$", shortening the
            ' string by one: "    12.50" becomes "  $12.50".
            If sX = " " And sX3 = " " And Mid(FmtStr, I + 2, 1) <> " " Then
                ' Instead of filling to left of $
                ' (Original Gemini format)
                ' Lets us move $ right until touches number
                ' I.E. takes out non-significant spaces
                sX2 = sX2 & "$"
                I = I + 1
            Else
                sX2 = sX2 & sX
            End If
        Next
        ' Add the last character
        FmtStr = sX2 & Right(FmtStr, 1)
    End Sub

    Public Sub ZapComma(ByRef sX As String)
        N = InStr(sX, ",")
        If N Then sX = Replace(sX, ",", "")
    End Sub

    Public Sub ZapDollar(ByRef sX As String)
        N = InStr(sX, "$")
        If N Then sX = Left(sX, N - 1) & Mid(sX, N + 1)
    End Sub

    Public Function CheckNoAlpha(ByRef sX As String) As Short
        CheckNoAlpha = True
        For I = 1 To Len(sX)
            ' Only codes above "9" fail, so spaces, "-", "." and "/" pass; an empty string returns
            ' True.
            If Asc(Mid(sX, I, 1)) > 57 Then
                CheckNoAlpha = False
            End If
        Next
    End Function

    Public Sub ConvertDateToMonth()
        N1 = 0
        N2 = 0
        CrtMonthNbr = 0
        ' NEED TO LOOK AT CRT$ (CURRENT MONTH)
        ' BECAUSE DATE AT START OF QUERY IS UNLIKELY TO FALL
        ' NICELY INTO FIRST MONTH PERIOD - AND HAS TO BE
        ' WORKED BACK - OR MONTH NO ADJUSTED.
        ' ASSUME YODH2305 - GO THROUGH CHARS LOOKING FOR DASHES
        For I = 1 To Len(sCrtMonth)
            sX = Mid(sCrtMonth, I, 1)
            If Asc(sX) < 48 Or Asc(sX) > 57 Then
                If N1 = 0 Then
                    N1 = I
                Else
                    N2 = I
                End If
            End If
            If N2 > 0 Then Exit For
        Next
        If N1 > 0 And N2 > 0 Then
            N1 = N1 + 1
            N = N2 - N1
            sX = Mid(sCrtMonth, N1, N)
            CrtMonthNbr = CShort(Val(sX))
            sCrtMonth = Months(CrtMonthNbr)
        End If
    End Sub

    Public Sub CountChar(ByRef sFileName As String, ByRef sCChr As String, ByRef CNbr As Short)
        CNbr = 0
        For I = 1 To Len(sFileName)
            If Mid(sFileName, I, 1) = sCChr Then CNbr = CNbr + 1
        Next
    End Sub

End Module
