' Turns one setup record of the form name=value into a stored setting by splitting it at the first
' equals sign and assigning the value to the shared variable whose name matches. Numeric settings
' go through Val and text settings are stored as read. The API password is decrypted before it is
' stored. Names beginning with Preset or MemberType build up arrays, so each record of that kind
' adds one entry instead of overwriting one. The caller feeds records one at a time, and any
' runtime error is shown in a message box before processing carries on with the next statement.
Option Explicit On

Partial Module AModule1
    ''' <summary>
    ''' Handles one setup record per call and changes only shared settings, not sX. A name that
    ''' matches none of the checks below is ignored without any message, so misspelt setup names
    ''' quietly keep their previous values.
    ''' </summary>
    Public Sub AssignValue(ByRef sX As String)
        'Assigns setup values from String (Setup Record)
        On Error GoTo Err_Handler

        Dim field As String
        Dim value As String

        ' N is not declared here, so it is shared and keeps the last InStr result. Only the first
        ' equals sign splits the record: "A=b=c" gives field "A" and value "b=c". A record with no
        ' equals sign gives N = 0, so Left raises an error. The handler reports it and resumes
        ' with field unset, which matches no name below, so nothing is assigned.
        N = InStr(sX, "=")
        field = Left(sX, N - 1)
        value = Mid(sX, N + 1)

        ' These seven checks are separate If statements outside the chain below. A matched API
        ' name is still tested against the chain, reaches the final Else, matches nothing there,
        ' and leaves only this assignment.
        If field = "APIFileUID" Then APIFileUID = value
        If field = "APILocation" Then APILocation = value
        If field = "APIUserName" Then APIUsername = value
        If field = "APIUserID" Then APIUserID = value
        ' The password is kept encrypted in the setup record and is decoded by MYOBODBC.Decrypt
        ' before it is stored.
        If field = "APIPassword" Then APIPassword = MYOBODBC.Decrypt(value)
        If field = "APIRemote" Then APIRemote = value
        If field = "APIServerName" Then APIServerName = value

        ' Only the first matching name in this chain is assigned. Settings read with Val take the
        ' leading number of the text, so "12.5" gives 12.5, "7cm" gives 7, and "" or non-numeric
        ' text gives 0.
        If field = "AskForBackup" Then
            AskForBackup = value
        ElseIf field = "BodyFont" Then
            BodyFont = Val(value)
        ElseIf field = "CardsIncludeType" Then
            CardsIncludeType = Val(value)
        ElseIf field = "CardsIncludeMemberNumber" Then
            CardsIncludeMemberNumber = Val(value)
        ElseIf field = "CardsIncludePhone" Then
            CardsIncludePhone = Val(value)
        ElseIf field = "CardsIncludeOrganisation" Then
            CardsIncludeOrganisation = Val(value)
        ElseIf field = "CardsPrint" Then
            CardsPrint = Val(value)
        ElseIf field = "CardsSavetoFile" Then
            CardsSavetoFile = Val(value)
        ElseIf field = "CardsIncludeQR" Then
            CardsIncludeQR = Val(value)
        ElseIf field = "CardsIncludeText" Then
            CardsIncludeText = Val(value)
        ElseIf field = "CardsQRIncludeNameOnly" Then
            CardsQRIncludeNameOnly = Val(value)
        ElseIf field = "CheckRecentlyInvoiced" Then
            CheckRecentlyInvoiced = Val(value)
        ElseIf field = "CompanyAbbrev" Then
            CompanyAbbrev = value
        ElseIf field = "CredentialOption" Then
            CredentialOption = Val(value)
        ElseIf field = "CurrentYear" Then
            CurrentYear = Val(value)
        ElseIf field = "DataLocnBirth" Then
            DataLocnBirth = value
        ElseIf field = "DataLocnMarriage" Then
            DataLocnMarriage = value
        ElseIf field = "DataLocnDeath" Then
            DataLocnDeath = value
        ElseIf field = "DateFromKeys" Then
            DatefromKeys = Val(value)
        ElseIf field = "DebugMode" Then
            DebugMode = value
        ElseIf field = "DefaultJob" Then
            DefaultJob = value
        ElseIf field = "DSName" Then
            DSName = value
        ElseIf field = "ExcelFile" Then
            ExcelFile = Val(value)
        ElseIf field = "ExcelNotePath" Then
            ExcelNotePath = value
        ElseIf field = "ExcelNoteFile" Then
            ExcelNoteFile = value
        ElseIf field = "FieldCol" Then
            FieldCol = Val(value)
        ElseIf field = "FirstMonth" Then
            FirstMonth = Val(value)
        ElseIf field = "FirstMthIndex" Then
            FirstMthIndex = Val(value)
        ElseIf field = "HeadingFont" Then
            HeadingFont = Val(value)
        ElseIf field = "IncludeAddress" Then
            IncludeAddress = value
        ElseIf field = "IncludeAssociates" Then
            IncludeAssociates = value
        ElseIf field = "IncludeContactName" Then
            IncludeContactName = value
        ElseIf field = "IncludeEmail" Then
            IncludeEmail = value
        ElseIf field = "IncludeList1" Then
            IncludeList1 = Val(value)
        ElseIf field = "IncludeList2" Then
            IncludeList2 = Val(value)
        ElseIf field = "IncludeList3" Then
            IncludeList3 = Val(value)
        ElseIf field = "IncludeFld1" Then
            IncludeFld1 = Val(value)
        ElseIf field = "IncludeFld2" Then
            IncludeFld2 = Val(value)
        ElseIf field = "IncludeFld3" Then
            IncludeFld3 = Val(value)
        ElseIf field = "IncludeSamples" Then
            IncludeSamples = Val(value)
        ElseIf field = "IncludeSplitDate" Then
            IncludeSplitDate = value
        ElseIf field = "IncludeSuffix" Then
            IncludeSuffix = value
        ElseIf field = "InvoiceDelivery" Then
            InvoiceDelivery = value
        ElseIf field = "InvoiceODBC" Then
            IncludeODBC = value
        ElseIf field = "InvoiceRecipient" Then
            InvoiceRecipient = value
        ElseIf field = "InvoiceType" Then
            InvoiceType = value
        ElseIf field = "InvoiceMethod" Then
            InvoiceMethod = value
        ElseIf field = "InvoiceRepeat" Then
            InvoiceRepeat = value
        ElseIf field = "ItemListFlag" Then
            ItemListFlag = value
        ElseIf field = "LastFromDate" Then
            LastFromDate = value
        ElseIf field = "LastToDate" Then
            LastToDate = value
        ElseIf field = "ListCol1" Then
            ListCol1 = Val(value)
        ElseIf field = "ListCol2" Then
            ListCol2 = Val(value)
        ElseIf field = "ListCol3" Then
            ListCol3 = Val(value)
        ElseIf field = "LastToDate" Then
            LastToDate = value
        ElseIf field = "LogoFile" Then
            LogoFile = value
        ElseIf field = "LogoHPercent" Then
            LogoHPercent = Val(value)
        ElseIf field = "LogoWPercent" Then
            LogoWPercent = Val(value)
        ElseIf field = "LogoPosn" Then
            LogoPosn = value
        ElseIf field = "LSLines" Then
            LSLines = Val(value)
        ElseIf field = "MaxMeetings" Then
            MaxMeetings = Val(value)
        ElseIf field = "MBGFormat" Then
            MBGFormat = value
        ElseIf field = "MemberLimit" Then
            MemberLimit = Val(value)
        ElseIf field = "MemberStatus" Then
            MemberStatus = value
        ElseIf field = "MemberTerm" Then
            MemberTerm = value
        ElseIf field = "MemberMeetings" Then
            MemberMeetings = value
        ElseIf field = "MyDot" Then
            MyDot = Val(value)
        ElseIf field = "MyDotChoice" Then
            MyDotChoice = value
        ElseIf field = "NewPageFlag" Then
            NewPageFlag = Val(value)
        ElseIf field = "OutputPath" Then
            OutputPath = value
        ElseIf field = "PDFPathFile" Then
            PDFPathFile = value
        ElseIf field = "POrderSource" Then
            POrderSource = value
        ElseIf field = "PrintAddress" Then
            PrintAddress = Val(value)
        ElseIf field = "PrintLogo" Then
            PrintLogo = Val(value)
        ElseIf field = "PrintToPrinter" Then 'Default printer
            PrintToPrinter = Val(value)
        ElseIf field = "PrintToFile" Then
            PrintToFile = Val(value)
        ElseIf field = "PTLines" Then
            PTLines = Val(value)
        ElseIf field = "QtyDecimals" Then
            QtyDecimals = Val(value)
        ElseIf field = "RegisteredToName" Then
            RegisteredToName = value
        ElseIf field = "RenewalFieldNbr" Then
            RenewalFieldNbr = Val(value)
        ElseIf field = "RenewalDaysPrior" Then
            RenewalDaysPrior = Val(value)
        ElseIf field = "ReportPrefix" Then
            ReportPrefix = value
        Else
            ' RetainPW is tested by its own If, and the chain that follows still runs. A RetainPW
            ' record matches nothing in that chain and falls through to its Else, where it neither
            ' starts with Preset nor with MemberType, so only RetainPW changes.
            If field = "RetainPW" Then
                RetainPW = Val(value)
            End If
            If field = "RunMode" Then
                sRunMode = value
            ElseIf field = "SelectGroups" Then
                SelectGroups = value
            ElseIf field = "SelectMembers" Then
                SelectMembers = value
            ElseIf field = "SeparateSalutation" Then
                SeparateSalutation = value
            ElseIf field = "ShowFiles" Then
                ShowFiles = Val(value)
            ElseIf field = "ShowLogin" Then
                ShowLogin = Val(value)
            ElseIf field = "SortByDate" Then
                SortbyDate = Val(value)
            ElseIf field = "SortByExpiry" Then
                SortByExpiry = Val(value)
            ElseIf field = "SortByJob" Then
                SortByJob = Val(value)
            ElseIf field = "SortByName" Then
                SortByName = Val(value)
            ElseIf field = "SortByGroupSequence" Then
                SortByGroupSequence = Val(value)
            ElseIf field = "SortByMemberSequence" Then
                SortByMemberSequence = Val(value)
            ElseIf field = "SortByMemberType" Then
                SortByMemberType = Val(value)
            ElseIf field = "SortByPostCode" Then
                SortByPostCode = Val(value)
            ElseIf field = "SortByNoteType" Then
                SortByNoteType = Val(value)
            ElseIf field = "SpacesforZeroes" Then
                SpacesforZeroes = Val(value)
            ElseIf field = "SplitNameAndAddress" Then
                SplitNameAndAddress = Val(value)
            ElseIf field = "SplitAddress" Then
                SplitAddress = Val(value)
            ElseIf field = "SplitGroup" Then
                SplitGroup = value
            ElseIf field = "SubscrCodes" Then
                SubscrCodeStr = value
            ElseIf field = "SubscriptionDate" Then
                SubscriptionDate = value
            ElseIf field = "SubscriptionTerm" Then
                SubscriptionTerm = Val(value)
            ElseIf field = "SuppressColumnHdgs" Then
                SuppressColumnHdgs = Val(value)
            ElseIf field = "SuppressNoMember" Then
                SuppressNoMember = Val(value)
            ElseIf field = "SystemFileCentral" Then
                SystemFileCentral = value
            ElseIf field = "SystemFileCentralPath" Then
                SystemFileCentralPath = value
            ElseIf field = "SystemFileUsePath" Then
                SystemFileUsePath = value
            ElseIf field = "Underline" Then
                Underline = Val(value)
            ElseIf field = "UseAddress" Then
                UseAddress = Val(value)
            ElseIf field = "UseColumns" Then
                UseColumns = Val(value)
            ElseIf field = "UseCustomLists" Then
                UseCustomLists = value
            ElseIf field = "UseDescription" Then
                UseDescription = Val(value)
            ElseIf field = "UseFieldNbr" Then
                UseFieldNbr = Val(value)
            ElseIf field = "UserKey" Then
                UserKey = value
            ElseIf field = "UserName" Then
                UserName = value
            ElseIf field = "LblsPerRow" Then
                LblsPerRow = Val(value)
            ElseIf field = "LblsPerCol" Then
                LblsPerCol = Val(value)
            ElseIf field = "LblFontSize" Then
                LblFontSize = Val(value)
            ElseIf field = "LblFontBold" Then
                LblFontBold = Val(value)
            ElseIf field = "LblNameTab" Then
                LblNameTab = Val(value)
            ElseIf field = "LblCodeGap" Then
                LblCodeGap = Val(value)
            ElseIf field = "LblNameGap" Then
                LblNameGap = Val(value)
            ElseIf field = "LblTopMargin" Then
                LblTopMargin = Val(value)
            ElseIf field = "LblLeftMargin" Then
                LblLeftMargin = Val(value)
            ElseIf field = "LblBottomMargin" Then
                LblBottomMargin = Val(value)
            ElseIf field = "LblRowHeight" Then
                LblRowHeight = Val(value)
            ElseIf field = "LblColWidth" Then
                LblColWidth = Val(value)
            ElseIf field = "LblSpacerWidth" Then
                LblSpacerWidth = Val(value)
            ElseIf field = "LblAlignment" Then
                LblAlignment = value
            ElseIf field = "LblOrientation" Then
                LblOrientation = value
            ElseIf field = "LblLinesPerLabel" Then
                LblLinesPerLabel = Val(value)
            ElseIf field = "LblPrintOnePage" Then
                LblPrintOnePage = Val(value)
            ElseIf field = "LblSurnameFirst" Then
                LblSurnameFirst = Val(value)
            ElseIf field = "LblPrintTextFlag" Then
                LblPrintTextFlag = Val(value)
            ElseIf field = "LblPrintHeading" Then
                LblPrintHeading = value
            ElseIf field = "PresetLines" Then
                PresetLines = Val(value)
            Else
                ' Every other name starting with Preset adds one format record at index
                ' TotPresetSub, counting from 1. Nothing here resets the count, so loading the
                ' same records again appends duplicates.
                If Left(field, 6) = "Preset" Then
                    TotPresetSub = TotPresetSub + 1
                    ' The four parallel arrays grow together in steps of five when the count
                    ' passes their capacity. ReDim Preserve keeps the entries already stored, and
                    ' all four stay the same size so one index addresses a whole record.
                    If TotPresetSub > MaxPresetSub Then
                        MaxPresetSub = MaxPresetSub + 5
                        ReDim Preserve PresetFormatName(MaxPresetSub)
                        ReDim Preserve PresetFormatField(MaxPresetSub)
                        ReDim Preserve PresetFormatYPos(MaxPresetSub)
                        ReDim Preserve PresetFormatXPos(MaxPresetSub)
                    End If
                    ' The value is read as "name field y,x", with each part removed once it is
                    ' taken. For "Title Heading 10,20": N = 6 gives name "Title" and leaves
                    ' "Heading 10,20". N = 8 gives field "Heading" and leaves "10,20". A missing
                    ' space makes N zero, so Left errors; the handler reports it and continues
                    ' with the next statement.
                    If Len(value) > 0 Then
                        N = InStr(value, " ")
                        PresetFormatName(TotPresetSub) = Left(value, N - 1)
                        value = Mid(value, N + 1)
                    End If
                    If Len(value) > 0 Then
                        N = InStr(value, " ")
                        PresetFormatField(TotPresetSub) = Left(value, N - 1)
                        value = Mid(value, N + 1)
                    End If
                    ' The remainder is split at the comma: "10,20" gives Y position 10 and X
                    ' position 20 through Val. A value without a comma errors in Left and is
                    ' reported by the handler. Text after the last comma, or junk after the
                    ' number, is reduced by Val to its leading number or 0.
                    If Len(value) > 0 Then
                        N = InStr(value, ",")
                        PresetFormatYPos(TotPresetSub) = Val(Left(value, N - 1))
                        value = Mid(value, N + 1)
                        PresetFormatXPos(TotPresetSub) = Val(value)
                    End If
                End If

                ' FinancialMemberTypes is tested before the MemberType prefix. Names such as
                ' MemberStatus and MemberTerm were already taken earlier in the chain, so only
                ' other names beginning with MemberType reach the prefix branch.
                If field = "FinancialMemberTypes" Then
                    FinancialMemberTypes = Val(value)
                ElseIf Left(field, 10) = "MemberType" Then
                    TotFinMbrTypes = TotFinMbrTypes + 1
                    ' The list grows in steps of ten when the count passes capacity, keeping
                    ' earlier entries. Entries start at index 1, and nothing here resets the
                    ' count.
                    If TotFinMbrTypes > MaxFinMbrTypes Then
                        MaxFinMbrTypes = MaxFinMbrTypes + 10
                        ReDim Preserve FinancialMemberType(MaxFinMbrTypes)
                    End If
                    ' The member type is stored as the raw text of the value, with no Val
                    ' conversion and no trimming.
                    FinancialMemberType(TotFinMbrTypes) = value
                End If
            End If
        End If
        ' Ends the normal path so it does not run into the error handler.
        Exit Sub

' Any runtime error in the parsing lands here, such as a missing equals sign, space or comma. The
' text is placed in the shared sHdg and sTxt and shown with one OK button; the reply goes into
' iMsgR, which is not used here.
Err_Handler:
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, vbOKOnly, sHdg)
        ' Execution continues at the statement after the one that failed, so one bad part of a
        ' record produces a message but does not stop the rest of that record from being applied.
        Resume Next
    End Sub
End Module
