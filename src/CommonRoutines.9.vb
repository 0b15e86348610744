Imports System.IO
Imports MessagingToolkit.QRCode.Codec

Partial Module CommonRoutines
    Public Sub ReadAssocFile()

        'this file is no longer stored in structure
        'format:
        'primary UID~assoc1~assoc2, etc

        'to read file:
        'read a line, get primary by UID, then for each assoc UID which is not blank,
        'get which card it matches, and set crdIsAssociate flag to TRUE
        ReDim CrdIsPrimary(TotCardSub)
        ReDim CrdIsAssociate(TotCardSub)
        TotAssocSub = 0
        ' With no associates file name set, no card is flagged as primary or associate.
        If AssociatesFileName = "" Then Exit Sub 'not required
        If FileExist(SystemFilePath & "\" & AssociatesFileName, GotError) = 0 Then Exit Sub
        FileOpen(1, SystemFilePath & "\" & AssociatesFileName, OpenMode.Input)
        NbrFormatItems = MaxAssocSub
        Do While Not EOF(1)
            sTxt = LineInput(1)
            ParseTildes(sTxt, DataItems, NbrFormatItems, sFileAbbr)
            If DataItems(1) <> "" Then
                sCrtUID = DataItems(1)
                ' BinarySearch needs CrdCardStrUID sorted; primary UIDs with no matching card are
                ' skipped.
                CardSub = BinarySearch(CrdCardStrUID, sCrtUID, TotCardSub)
                If CardSub > 0 Then
                    sX = CrdName(CardSub)
                    MemPrimaryUID(CardSub) = DataItems(1)

                    'now get each assoc ID and try to find it
                    'if found, set flag
                    K = 0
                    ' Associate UIDs sit in items 2 to MaxAssocSub, and the first blank item ends
                    ' the line.
                    For I = 2 To MaxAssocSub
                        sAssocUID = DataItems(I)
                        If sAssocUID <> "" Then

                            CrtSub = BinarySearch(CrdCardStrUID, sAssocUID, TotCardSub)
                            If CrtSub > 0 Then
                                sX1 = CrdName(CrtSub)
                                ' K counts only associates that were found, so MemAssocUID fills
                                ' from slot 1 with no gaps even when the file lists unknown UIDs.
                                K += 1
                                MemAssocUID(CardSub, K) = sAssocUID
                                For N = 1 To TotCardSub
                                    If CrdCardStrUID(N) = sAssocUID Then
                                        sX1 = CrdName(N)
                                        CrdIsAssociate(N) = True
                                        Exit For
                                    End If
                                Next
                                ' A card is marked primary only once at least one of its
                                ' associates is found.
                                CrdIsPrimary(CardSub) = True
                                TotAssocSub += 1
                            End If
                        Else
                            Exit For
                        End If

                    Next I
                End If

            End If
        Loop
        FileClose(1)

    End Sub

    Public Sub WriteAssocFile(ByRef MemPrimaryUID() As String,
                              ByRef MemAssocUID(,) As String)

        'this file is no longer stored in structure
        'to save file, loop thro all of the OTHER list array entries
        'if one has a primary index, then write it and follow thro with all the non blank items
        sX = SystemFilePath & "\" & "MBAssoc1.Txt"
        ' The new list goes to a separate file first, so the old one is removed only after this
        ' one is fully written.
        If AssociatesFileName = "" Then Exit Sub 'not required
        FileOpen(1, SystemFilePath & "\" & "MBAssoc1.Txt", OpenMode.Output)
        For CardSub = 1 To TotCardSub
            sX = ""
            iNbr = 0
            sX = CrdName(CardSub)
            For I = 1 To MaxAssocSub
                If MemAssocUID(CardSub, I) <> "" Then
                    iNbr += 1
                    If iNbr = 1 Then
                        sX = MemAssocUID(CardSub, I)
                    Else
                        sX = sX & "~" & MemAssocUID(CardSub, I)
                    End If

                End If
            Next I
            ' Cards with no associates get no line.
            If iNbr > 0 Then
                sTxt = MemPrimaryUID(CardSub) & "~" & sX
                PrintLine(1, sTxt)
            End If
        Next
        FileClose(1)

        If AssociatesFileName <> "" Then
            ' Rename fails if the target exists, so the old file is deleted first.
            If FileExist(SystemFilePath & "\" & AssociatesFileName, GotError) <> 0 Then Kill(SystemFilePath & "\" & AssociatesFileName)
        End If
        Rename(SystemFilePath & "\" & "MBAssoc1.Txt", SystemFilePath & "\" & AssociatesFileName)

    End Sub
End Module
