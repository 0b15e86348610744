' Reads tagged text lines one at a time and routes each by its two-letter prefix. "DS" lines set
' named configuration globals, "EX" lines append to an exclusion list, "DD" lines append a field
' definition, and "DV" lines append one member's value for a field to parallel arrays. Both
' parsers share module-level scratch variables (sTxt, N, sX1, J, K, Okay) and running counters, so
' their results depend on that shared state. Field definitions must be fed before the member
' values that refer to them, because each "DV" line looks up its field type among the "DD" entries
' stored so far. WriteMBXFile separately saves four settings as Key=Value lines.
Imports MessagingToolkit.QRCode.Codec
Imports System.IO.Ports

Partial Module AModule1

    ' Listbox data count and arrays

    Public Sub GetDataSetValues(ByRef sX As String)

        Dim sZ As String = ""
        Dim sZ1 As String = ""

        ' Any line whose first two characters are neither "DS" nor "EX" is ignored and changes no
        ' state.
        sTxt = Left(sX, 2)

        If sTxt <> "DS" And sTxt <> "EX" Then Exit Sub

        If sTxt = "DS" Then
            ' Drops the prefix and the character after it. Because sX is ByRef, the caller's
            ' string is shortened too. For "DS:CardType=Gold" this leaves "CardType=Gold", giving
            ' the key "CardType" and the value "Gold". The line must contain "=", since an N of 0
            ' would pass a length of -1 to Left.
            sX = Mid(sX, 4)
            N = InStr(sX, "=")
            sZ = Left(sX, N - 1)
            sZ1 = Mid(sX, N + 1)
        End If

        If sTxt = "DS" Then

            ' Each key is compared as a whole string, and the first match assigns and exits. A key
            ' that matches nothing falls through the whole chain and changes nothing.
            If sZ = "CardType" Then
                CardType = sZ1
                Exit Sub
            End If

            If sZ = "CustAssocFieldBox" Then
                ' Val reads only the leading numeric part, so "12abc" gives 12 and a non-numeric
                ' value gives 0. CShort and CInt then round that Double, and they fail on values
                ' outside their range.
                CustAssocFieldBox = CShort(Val(sZ1))
                Exit Sub
            End If

            If sZ = "RegisteredToName" Then
                RegisteredToName = sZ1
                Exit Sub
            End If

            If sZ = "DefinedCustBox1Name" Then
                DefinedCustBox1Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedCustBox1Nbr" Then
                DefinedCustBox1Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedCustBox2Name" Then
                DefinedCustBox2Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedCustBox2Nbr" Then
                DefinedCustBox2Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedCustBox3Name" Then
                DefinedCustBox3Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedCustBox3Nbr" Then
                DefinedCustBox3Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedCustFld1Name" Then
                DefinedCustFld1Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedCustFld1Nbr" Then
                DefinedCustFld1Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedCustFld2Name" Then
                DefinedCustFld2Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedCustFld2Nbr" Then
                DefinedCustFld2Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedCustFld3Name" Then
                DefinedCustFld3Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedCustFld3Nbr" Then
                DefinedCustFld3Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedItemBox1Name" Then
                DefinedItemBox1Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedItemBox1Nbr" Then
                DefinedItemBox1Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedItemBox2Name" Then
                DefinedItemBox2Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedItemBox2Nbr" Then
                DefinedItemBox2Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedItemBox3Name" Then
                DefinedItemBox3Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedItemBox3Nbr" Then
                DefinedItemBox3Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedItemFld1Name" Then
                DefinedItemFld1Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedItemFld1Nbr" Then
                DefinedItemFld1Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedItemFld2Name" Then
                DefinedItemFld2Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedItemFld2Nbr" Then
                DefinedItemFld2Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedItemFld3Name" Then
                DefinedItemFld3Name = sZ1
                Exit Sub
            End If

            If sZ = "DefinedItemFld3Nbr" Then
                DefinedItemFld3Nbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "DefinedMemberID" Then
                DefinedMemberID = sZ1
                Exit Sub
            End If

            If sZ = "HandicapFldNbr" Then
                HandicapFldNbr = Val(sZ1)
                Exit Sub
            End If

            If sZ = "IdentifierGroup1Hdg" Then
                ' The six heading slots and the six text slots use indexes 1 to 6. IdentGroupHdg
                ' and IdentGroupTxt therefore need an upper bound of at least 6.
                IdentGroupHdg(1) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup2Hdg" Then
                IdentGroupHdg(2) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup3Hdg" Then
                IdentGroupHdg(3) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup4Hdg" Then
                IdentGroupHdg(4) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup5Hdg" Then
                IdentGroupHdg(5) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup6Hdg" Then
                IdentGroupHdg(6) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup1Txt" Then
                IdentGroupTxt(1) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup2Txt" Then
                IdentGroupTxt(2) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup3Txt" Then
                IdentGroupTxt(3) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup4Txt" Then
                IdentGroupTxt(4) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup5Txt" Then
                IdentGroupTxt(5) = sZ1
                Exit Sub
            End If

            If sZ = "IdentifierGroup6Txt" Then
                IdentGroupTxt(6) = sZ1
                Exit Sub
            End If

            If sZ = "ItemMemberListBox" Then
                ItemMemberListBox = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "MemberBoxNbr" Then
                MemberBoxNbr = CInt(Val(sZ1))
                Exit Sub
            End If

            If sZ = "MemberSequence" Then
                MemberSequence = sZ1
                Exit Sub
            End If

            If sZ = "RenewalFieldNbr" Then
                RenewalFieldNbr = Val(sZ1)
                Exit Sub
            End If

            If sZ = "RenewalItemListNbr" Then
                RenewalItemListNbr = Val(sZ1)
                Exit Sub
            End If

        End If

        If sTxt = "EX" Then
            ' The remainder after the three-character prefix is stored whole as one excluded
            ' member type.
            sX = Mid(sX, 4)
            TotExcludeSub += 1 'Sequence into excluded people array
            ' The counter advances even when the list is full. Entries past MaxExcludeSub are
            ' therefore discarded, and TotExcludeSub can end up larger than the array.
            If TotExcludeSub > MaxExcludeSub Then
            Else
                ExcludeMemberType(TotExcludeSub) = sX
            End If
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Parses one "DD" or "DV" line into module state and appends it to the matching arrays.
    ''' Nothing is stored unless the text before "=" is exactly "DD" or "DV", because the append
    ''' steps compare that whole key rather than the two-letter prefix.
    ''' </summary>
    Public Sub AssignDataBaseValues(ByRef sX As String)

        Dim sZ As String = ""
        Dim sZ1 As String = ""

        sTxt = Left(sX, 2)

        If sTxt <> "DD" And sTxt <> "DV" Then Exit Sub

        If sTxt = "DD" Then
            ' A "DD" line has the form DD=id~name~type~value. For example, "DD=12~Age~N~0" gives
            ' XDataFieldID 12, name "Age", type "N" and value "0". The first two "~" separators
            ' are required.
            N = InStr(sX, "=")
            sZ = Left(sX, N - 1)
            sZ1 = Mid(sX, N + 1)

            N = InStr(sZ1, "~")
            sX1 = Left(sZ1, N - 1)
            XDataFieldID = CInt(Val(sX1))
            sZ1 = Mid(sZ1, N + 1)

            N = InStr(sZ1, "~") 'FieldName
            sX1 = Left(sZ1, N - 1)
            sCrtFieldName = sX1
            sZ1 = Mid(sZ1, N + 1)

            ' The value part is optional. For "DD=12~Age~N" no third "~" is found, so the type is
            ' "N" and the value is empty.
            N = InStr(sZ1, "~")
            If N > 0 Then
                sX1 = Left(sZ1, N - 1)
                sCrtFieldType = sX1
                sZ1 = Mid(sZ1, N + 1)
            Else
                sCrtFieldType = sZ1
                sZ1 = ""
            End If

            sCrtFieldValue = sZ1
        End If

        If sTxt = "DV" Then
            ' A "DV" line has the form DV=carduid~id~data. For example, "DV=A7~12~45" records card
            ' "A7", field 12 and data "45". Everything after the second "~" is kept as data,
            ' including any further "~".
            N = InStr(sX, "=")
            sZ = Left(sX, N - 1)
            sZ1 = Mid(sX, N + 1)

            N = InStr(sZ1, "~") 'MemberUnit
            sCardUID = Left(sZ1, N - 1)
            sZ1 = Mid(sZ1, N + 1)

            N = InStr(sZ1, "~") 'FieldID
            sX1 = Left(sZ1, N - 1)
            XDataFieldID = CInt(Val(sX1))
            sZ1 = Mid(sZ1, N + 1)

            sCrtMemberData = sZ1
        End If

        ' A field ID of 0 is skipped, and a non-numeric ID also becomes 0 through Val. Stored
        ' entries start at index 1, so slot 0 is never filled here.
        If sZ = "DD" And XDataFieldID > 0 Then
            TotDataFieldSub = TotDataFieldSub + 1
            If TotDataFieldSub > MaxDataFieldSub Then
                ' Grows the four parallel arrays together in steps of 20 with ReDim Preserve. This
                ' keeps them the same length, so one index addresses one whole definition.
                MaxDataFieldSub += 20
                ReDim Preserve DataFieldID(MaxDataFieldSub)
                ReDim Preserve DataFieldName(MaxDataFieldSub)
                ReDim Preserve DataFieldType(MaxDataFieldSub)
                ReDim Preserve DataFieldValues(MaxDataFieldSub)
            End If
            DataFieldID(TotDataFieldSub) = XDataFieldID
            DataFieldName(TotDataFieldSub) = sCrtFieldName
            DataFieldType(TotDataFieldSub) = sCrtFieldType
            DataFieldValues(TotDataFieldSub) = sCrtFieldValue
        End If

        If sZ = "DV" And sCardUID <> "" And XDataFieldID > 0 Then 'Data-Member
            TotDataMemberSub = TotDataMemberSub + 1
            'FieldID  membernbr    data
            If TotDataMemberSub > MaxDataMemberSub Then
                ' Member rows grow in steps of 500. Their three parallel arrays are resized
                ' together, so one index addresses one card/field/value row.
                MaxDataMemberSub += 500
                ReDim Preserve DataMemberCardUID(MaxDataMemberSub)
                ReDim Preserve DataMemberFieldID(MaxDataMemberSub)
                ReDim Preserve DataMemberData(MaxDataMemberSub)
            End If
            DataMemberCardUID(TotDataMemberSub) = sCardUID
            DataMemberFieldID(TotDataMemberSub) = XDataFieldID
            ' J stays 0 when no definition with this field ID was loaded earlier. The type checks
            ' below then read DataFieldType(0), the slot that the "DD" branch never fills.
            J = 0
            For K = 1 To TotDataFieldSub
                If DataFieldID(K) = XDataFieldID Then
                    J = K
                    Exit For
                End If
            Next

            Okay = True
            If DataFieldType(J) = "D" Then
                ' Data for a type "D" field is split 2/2/4 with slashes: "AABBCCCC" becomes
                ' "AA/BB/CCCC". Input shorter than eight characters gives overlapping pieces.
                sCrtMemberData = Left(sCrtMemberData, 2) & "/" & Mid(sCrtMemberData, 3, 2) _
                                        & "/" & Right(sCrtMemberData, 4)
            End If

            If DataFieldType(J) = "N" Then 'Numeric
                sCrtMemberData = sCrtMemberData
                ' Non-numeric data for an "N" field clears Okay. The row's card UID and field ID
                ' are still stored, but its DataMemberData slot keeps whatever it held before.
                If Not IsNumeric_Renamed(sCrtMemberData) Then
                    Okay = False
                End If
            End If

            If Okay = True Then DataMemberData(TotDataMemberSub) = sCrtMemberData
        End If

    End Sub

    ''' <summary>
    ''' Saves four settings as Key=Value lines, the same shape the parsers above split on "=".
    ''' </summary>
    Public Sub WriteMBXFile()

        ' Output mode creates or overwrites WelnoVia.MBX under ProgramDataFolder using file number
        ' 1, so that number must not already be open. FileClose with no argument closes every file
        ' opened through FileOpen.
        FileOpen(1, ProgramDataFolder & "\WelnoVia.MBX", OpenMode.Output)

        PrintLine(1, "SystemFileCentral=" & SystemFileCentral)
        PrintLine(1, "SystemFileCentralPath=" & SystemFileCentralPath)
        PrintLine(1, "SystemFileUsePath=" & SystemFileUsePath)
        PrintLine(1, "UserName=" & UserName)

        FileClose()

    End Sub

End Module
