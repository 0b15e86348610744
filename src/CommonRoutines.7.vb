' Loads and saves renewal records for member cards as tab-separated text, builds a fixed set of
' payment terms, pulls a value out of the selected card's notes, and loads credential type IDs and
' credential filter settings from lines with a prefix in the data-set file. The renewal reader and
' writer share module-level arrays used from index 1, and AddRNArray does all growth for them. The
' reader depends on the card UID list (CrdCardStrUID, TotCardSub) already being loaded, and the
' writer walks that same list. Every file routine here uses file number 1 and closes it before
' returning normally, so their calls must not overlap.
Option Strict Off
Option Explicit On

Partial Module CommonRoutines
#Region "Methods for saving MBR Types)"
    ''' <summary>
    ''' Rebuilds the renewal store from the renewals file, keeping one entry per card and item pair
    ''' for cards that are in the loaded card list.
    ''' </summary>
    Public Sub ReadRenewalsTextFile(ByRef TotRNSub As Short, ByRef MaxRNSub As Short)
        Dim GotErr As String = ""
        Dim FirstName As String

        MaxRNSub = 0
        TotRNSub = 0
        ' The arrays shrink to index 0 only and entries live at 1..TotRNSub, so a blank file name
        ' or a missing file leaves an empty store.
        ReDim AryRNCardUID(MaxRNSub)
        ReDim AryRNFreqID(MaxRNSub)
        ReDim AryRNItemUID(MaxRNSub)
        ReDim AryRNDateID(MaxRNSub)
        ' Defaulting to "M" makes AddRNArray fill the arrays passed here rather than the Type
        ' arrays.
        If sUpdateArray = "" Then
            sUpdateArray = "M"
        End If
        If RenewalsFileName = "" Then Exit Sub

        FirstName = SystemFilePath & "\" & RenewalsFileName
        If FileExist(FirstName, GotError) = 0 Then Exit Sub
        FileOpen(1, SystemFilePath & "\" & RenewalsFileName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

        Do While Not EOF(1)
            sTxt = LineInput(1)

            ' Fields are card UID, frequency, item UID and date, separated by tabs, which is the
            ' layout WriteRenewalsFile writes.
            ParseTabs(sTxt, DataItems, MaxItemsPerMB, GotErr)

            CardSub = 0
            sCardUID = DataItems(1)
            ' A result of 0 means the card is not in the loaded list, so its renewal lines are
            ' dropped.
            CrtSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
            'the card will have been read also by now

            If CrtSub > 0 Then
                ' Val turns text that is not numeric into 0, so such a frequency is still stored.
                XFreqID = Val(DataItems(2))
                sItemUID = DataItems(3)
                sXDateID = DataItems(4)
                If sItemUID <> "" Then
                    'have now got the record, so attach detail to memory store
                    RNSub = 0
                    ' The first line for a card and item pair wins; a later line with the same
                    ' pair is ignored even if its date differs. Only entries in these arrays are
                    ' checked, so in "T" mode, where TotRNSub stays 0, no duplicates are filtered.
                    For J = 1 To TotRNSub
                        If AryRNCardUID(J) = sCardUID And AryRNItemUID(J) = sItemUID Then
                            RNSub = CShort(J)
                            Exit For
                        End If
                    Next J
                    If RNSub = 0 Then
                        AddRNArray(sCardUID, XFreqID, sItemUID, sXDateID, AryRNCardUID, AryRNFreqID, AryRNItemUID, AryRNDateID, TotRNSub, MaxRNSub)
                    End If
                End If
            End If
        Loop
        FileClose(1)
    End Sub
    Public Sub AddRNArray(ByRef sCardUID As String, ByRef XFreqID As Integer, ByRef sItemUID As String, ByRef sXDateID As String, ByRef AryRNCardUID() As String, ByRef AryRNFreqID() As Integer, ByRef AryRNItemUID() As String, ByRef AryRNDateID() As String, ByRef TotRNSub As Short, ByRef MaxRNSub As Short)

        ' The mode flag picks the target: "M" appends to the arrays passed in, "T" appends to the
        ' module's Type arrays, and any other value stores nothing.
        If sUpdateArray = "M" Then
            TotRNSub = CShort(TotRNSub + 1)
            ' Capacity grows 200 at a time: adding entry 1 to an empty store sets Max to 200
            ' (indexes 0..200), and entry 201 raises it to 400. The counters are Short, so CShort
            ' throws once a total passes 32767.
            If TotRNSub > MaxRNSub Then
                MaxRNSub = CShort(MaxRNSub + 200)
                ReDim Preserve AryRNCardUID(MaxRNSub)
                ReDim Preserve AryRNFreqID(MaxRNSub)
                ReDim Preserve AryRNItemUID(MaxRNSub)
                ReDim Preserve AryRNDateID(MaxRNSub)
            End If
            AryRNCardUID(TotRNSub) = sCardUID
            AryRNFreqID(TotRNSub) = XFreqID
            AryRNItemUID(TotRNSub) = sItemUID
            AryRNDateID(TotRNSub) = sXDateID
        End If
        If sUpdateArray = "T" Then
            TotRNTypeSub = CShort(TotRNTypeSub + 1)
            If TotRNTypeSub > MaxRNTypeSub Then
                MaxRNTypeSub = CShort(MaxRNTypeSub + 200)
                ReDim Preserve AryRNTypeCardUID(MaxRNTypeSub)
                ReDim Preserve AryRNTypeFreqID(MaxRNTypeSub)
                ReDim Preserve AryRNTypeItemUID(MaxRNTypeSub)
                ReDim Preserve AryRNTypeDateID(MaxRNTypeSub)
            End If
            AryRNTypeCardUID(TotRNTypeSub) = sCardUID
            AryRNTypeFreqID(TotRNTypeSub) = XFreqID
            AryRNTypeItemUID(TotRNTypeSub) = sItemUID
            AryRNTypeDateID(TotRNTypeSub) = sXDateID
        End If
    End Sub
    Public Sub WriteRenewalsFile()
        ' Elements start at 0 and are set to -1 once written, so each entry is output at most once
        ' even if a card UID appears twice in the card list.
        Dim UpdArray(TotRNSub) As Short

        ' Output goes to a temporary file first, and the real renewals file is replaced only after
        ' every record is written.
        sX = SystemFilePath & "\" & "MBRenewals1.Txt"
        FileOpen(1, SystemFilePath & "\" & "MBRenewals1.Txt", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        ' Records come out grouped in card-list order, and within a card in array order.
        For CardSub = 1 To CShort(TotCardSub)

            sCardUID = CrdCardStrUID(CardSub)

            If sCardUID <> "" Then
                N = 0
                For J = 1 To TotRNSub

                    ' Entries whose card is no longer in the card list, or with a negative
                    ' frequency or a blank item UID, are left out and so vanish from the saved
                    ' file.
                    If AryRNCardUID(J) = sCardUID And AryRNFreqID(J) >= 0 And AryRNItemUID(J) <> "" Then
                        If UpdArray(J) = 0 Then
                            sTxt = AryRNCardUID(J) & vbTab & AryRNFreqID(J) & vbTab & AryRNItemUID(J) & vbTab & AryRNDateID(J)
                            PrintLine(1, sTxt)
                            UpdArray(J) = -1
                            N = N + 1
                        End If
                    End If
                Next J
            End If
        Next CardSub
        FileClose(1)
        ' The old file is deleted first because Rename will not overwrite an existing file.
        If RenewalsFileName <> "" Then
            If FileExist(SystemFilePath & "\" & RenewalsFileName, GotError) <> 0 Then Kill(SystemFilePath & "\" & RenewalsFileName)
        End If
        Rename(SystemFilePath & "\" & "MBRenewals1.Txt", SystemFilePath & "\" & RenewalsFileName)
    End Sub
    Public Sub GetLocations(ByRef AryLocnID() As Integer, ByRef AryLocnIdent() As String, ByRef AryLocnName() As String, ByRef TotLocnSub As Short, ByRef MaxLocnSub As Short)
        ' Returns no locations: only RecCount and TotLocnSub are reset, and the arrays and
        ' MaxLocnSub are left as passed.
        RecCount = 0
        TotLocnSub = 0
        Exit Sub
    End Sub
#End Region

    ''' <summary>
    ''' Finds CrtText in the selected card's notes and returns the first run of printable, non-space
    ''' characters after it in sCrtResult, or an empty string if the card or text is not found.
    ''' </summary>
    Public Sub GetReferredBy(ByRef CrtText As String, ByRef CrtCardRecUID As String, ByRef CLCardRecUID() As String, ByRef CLNotes() As String, ByRef sCrtResult As String, ByRef TotCLSub As Short, ByRef CrdIdent() As String, ByRef CrdFirstName() As String, ByRef CrdLastName() As String, ByRef TotCardSub As Short)
        Dim CrtSub As Short
        Dim CLSub As Short
        Dim sY As String

        sCrtResult = ""
        ' The card comes from AModule1.CrtSub and the notes from the module's CrdNotes array, not
        ' from the parameters.
        CrtSub = AModule1.CrtSub
        If CrtSub = 0 Then Exit Sub
        CLSub = -1
        sY = CrdNotes(CrtSub)
        ' Only the notes are upper-cased, so CrtText must already be upper case to match.
        N = InStr(UCase(sY), CrtText)
        If N <= 0 Then
            Exit Sub
        End If
        ' Scanning starts 13 characters after the start of the match: a match at position 5 makes
        ' position 18 the first character read.
        N = N + 12
        sCrtIdent = ""
        Do
            N += 1
            If N > Len(sY) Then Exit Do
            sChr = Mid(sY, N, 1)
            ' Spaces and control characters before the value are skipped; the first one after it
            ' ends the value, as does the end of the notes.
            If sChr <> "" And sChr <> " " And Asc(sChr) > 31 Then
                sCrtResult = sCrtResult + sChr
            Else
                If sCrtResult <> "" Then Exit Do
            End If
        Loop Until sX = " "
        ' For a "REFERR" search the value is treated as a card ident and replaced by that card's
        ' first and last name. The comparison is exact and keeps the original case, and an ident
        ' with no match is returned unchanged.
        If Left(CrtText, 6) = "REFERR" And sCrtResult <> "" Then
            N = 0
            For I = 1 To TotCardSub
                If CrdIdent(I) = sCrtResult Then
                    N = I
                    Exit For
                End If
            Next I
            If N > 0 Then
                sCrtResult = CrdFirstName(N) & " " & CrdLastName(N)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Always produces terms 1 to 6, each "Cash" with zero discount days, due days, discount,
    ''' monthly charge and volume discount.
    ''' </summary>
    Public Sub GetTerms(ByRef TotTermSub As Short, ByRef MaxTermSub As Short)
        TotTermSub = 0
        MaxTermSub = 0
        For I = 1 To 6
            TotTermSub = CShort(TotTermSub + 1)
            If TotTermSub > MaxTermSub Then
                ' The first pass sets capacity to 10, which is enough for all six, so no further
                ' growth happens. ReDim Preserve keeps indexes 0..10 and drops anything above
                ' them.
                MaxTermSub = CShort(MaxTermSub + 10)
                ReDim Preserve TrmTermsID(MaxTermSub)
                ReDim Preserve TrmPmtisDue(MaxTermSub)
                ReDim Preserve TrmDiscountDays(MaxTermSub)
                ReDim Preserve TrmBalanceDueDays(MaxTermSub)
                ReDim Preserve TrmDiscEarlyPmt(MaxTermSub)
                ReDim Preserve TrmMthCharge(MaxTermSub)
                ReDim Preserve TrmVolDisc(MaxTermSub)
            End If
            TrmTermsID(TotTermSub) = I
            TrmPmtisDue(TotTermSub) = "Cash"
            TrmDiscountDays(TotTermSub) = 0
            TrmBalanceDueDays(TotTermSub) = 0
            TrmDiscEarlyPmt(TotTermSub) = 0
            TrmMthCharge(TotTermSub) = 0
            TrmVolDisc(TotTermSub) = 0
        Next I
    End Sub

#Region "Functions dealing with Credentials"
    ''' <summary>
    ''' Loads the credential type IDs from the "CR-" lines of the data-set file.
    ''' </summary>
    Public Sub ReadCredentialMbrTypes(ByRef CredentialTypeID() As Integer, ByRef TotCredTypeSub As Short, ByRef MaxCredTypeSub As Short)
        Dim FirstName As String

        MaxCredTypeSub = 0
        ReDim CredentialTypeID(MaxCredTypeSub)
        ReDim DataItems(2)
        NbrFormatItems = 2
        TotCredTypeSub = 0
        ' Both early jumps still reach the line that sets CredentialsinMemory, so the flag is set
        ' even when no types were loaded.
        If DataSetFileName = "" Then GoTo 11090
        FirstName = SystemFilePath & "\" & DataSetFileName
        If FileExist(FirstName, GotError) = 0 Then GoTo 11090

        FileOpen(1, SystemFilePath & "\" & DataSetFileName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        Do While Not EOF(1)
            sTxt = LineInput(1)
            If Left(sTxt, 3) <> "CR-" Then GoTo 11085
            sTxt = Mid(sTxt, 4)

            ParseTildes(sTxt, DataItems, NbrFormatItems, sFileAbbr)
            TotCredTypeSub = CShort(TotCredTypeSub + 1)
            ' Because the test uses >=, growth happens one entry earlier than in AddRNArray: entry
            ' 1 sets Max to 100 and entry 100 raises it to 200.
            If TotCredTypeSub >= MaxCredTypeSub Then
                MaxCredTypeSub = CShort(MaxCredTypeSub + 100)
                ReDim Preserve CredentialTypeID(MaxCredTypeSub)
            End If
            For I = 1 To NbrFormatItems
                If I = 2 Then
                    ' Only the second tilde field is kept as the ID, and Val turns text that is
                    ' not numeric into 0.
                    CredentialTypeID(TotCredTypeSub) = Val(DataItems(I))
                End If
                ' Fields are cleared after each line so a shorter line cannot inherit values from
                ' the one before.
                DataItems(I) = ""
            Next I
11085:
        Loop
        FileClose(1)

11090:
        CredentialsinMemory = -1
    End Sub
    ''' <summary>
    ''' Copies the key and value pairs on the "CS-" lines of the data-set file into FilterCRSET.
    ''' Settings absent from the file keep their current values.
    ''' </summary>
    Public Sub ReadCredentialSettings()
        Dim FirstName As String

        NbrFormatItems = 2
        ReDim DataItems(2)
        If DataSetFileName = "" Then Exit Sub
        FirstName = SystemFilePath & "\" & DataSetFileName
        If FileExist(FirstName, GotError) = 0 Then Exit Sub

        FileOpen(1, SystemFilePath & "\" & DataSetFileName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        Do While Not EOF(1)
            sTxt = LineInput(1)
            If Left(sTxt, 3) <> "CS-" Then GoTo 11088
            sTxt = Mid(sTxt, 4)

            ParseTildes(sTxt, DataItems, NbrFormatItems, sFileAbbr)

            ' Each line is tested against every key name: unknown keys are ignored, and if a key
            ' repeats, the last line wins.
            If DataItems(1) = "TermVoteMths" Then
                ' These two use CShort, so text that is not numeric throws an exception here,
                ' while the other numeric settings use Val and become 0.
                FilterCRSET.TermVoteMths = CShort(DataItems(2))
            End If
            If DataItems(1) = "TermStandMths" Then
                FilterCRSET.TermStandMths = CShort(DataItems(2))
            End If
            If DataItems(1) = "DateVote" Then
                ' Date settings are stored as raw text with no parsing or check.
                FilterCRSET.DateVote = DataItems(2)
            End If
            If DataItems(1) = "DateStand" Then
                FilterCRSET.DateStand = DataItems(2)
            End If
            If DataItems(1) = "VoteMths12" Then
                FilterCRSET.VoteMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "VoteMths24" Then
                FilterCRSET.VoteMths24 = Val(DataItems(2))
            End If
            If DataItems(1) = "StandMths12" Then
                FilterCRSET.StandMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "StandMths24" Then
                FilterCRSET.StandMths24 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT1VMths12" Then
                FilterCRSET.MT1VMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT1SMths12" Then
                FilterCRSET.MT1SMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT1VMths24" Then
                FilterCRSET.MT1VMths24 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT1SMths24" Then
                FilterCRSET.MT1SMths24 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT2VMths12" Then
                FilterCRSET.MT2VMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT2SMths12" Then
                FilterCRSET.MT2SMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT2VMths24" Then
                FilterCRSET.MT2VMths24 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT2SMths24" Then
                FilterCRSET.MT2SMths24 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT3VMths12" Then
                FilterCRSET.MT3VMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT3SMths12" Then
                FilterCRSET.MT3SMths12 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT3VMths24" Then
                FilterCRSET.MT3VMths24 = Val(DataItems(2))
            End If
            If DataItems(1) = "MT3SMths24" Then
                FilterCRSET.MT3SMths24 = Val(DataItems(2))
            End If
11088:
        Loop
        FileClose(1)
    End Sub
#End Region
End Module
