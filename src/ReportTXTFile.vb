''' <summary>
''' Exports selected customer cards to a delimited text file or an Excel worksheet. TextFile loads
''' card and associate data if needed and builds the list of 21 field names. It then loops through
''' three dialogs: criteria (FilterTXT2), a tick list of matching members (FilterTickBoxes), and the
''' column layout and delimiter (FilterTXT1). The matching step records listed cards in CrdSelected
''' so that no card is added twice. The writing loop uses CrdIncluded in the same way, so no card is
''' written twice. The "TXTSET" call only shows the file-name setup form and writes nothing.
''' </summary>
Module ReportTXTFile
    ''' <summary>
    ''' One slot per card subscript, sized to TotCardSub on each pass through the criteria. Zero
    ''' means the card is not yet in the tick list. Assigning True stores -1, so any non-zero value
    ''' means the card is already listed. The member filter and the group filter both check this
    ''' before adding a card.
    ''' </summary>
    Private CrdSelected As Short()
    ''' <summary>
    ''' 1-based position of the next Excel column. The header row and each data row reset it to 1
    ''' and advance it only for chosen fields, so chosen fields pack into adjacent columns with no
    ''' gaps.
    ''' </summary>
    Dim ColNbr As Short
    ''' <summary>
    ''' Column letters indexed by ColNbr through Mid$. It is set only when Excel output is chosen.
    ''' At most 21 fields can be chosen, so the 26 letters are enough.
    ''' </summary>
    Dim sColumns As String
    ''' <summary>
    ''' Text of the custom list entry whose type is CardType and whose ID equals the card's ListID.
    ''' It is cleared for every card before the lookup.
    ''' </summary>
    Dim sCustMemberType As String
    ''' <summary>
    ''' Separator between fields in text output: a tab for choice "T", otherwise a comma. It is set
    ''' only on the text path and is not used for Excel.
    ''' </summary>
    Dim sDelimiter As String

    ''' <summary>
    ''' RptNo selects the mode. "TXTCRT" first loads card and associate data. "TXTSET" only shows
    ''' the file-name form and returns. Any other value skips the loading and goes straight to
    ''' selection and export.
    ''' </summary>
    Public Sub TextFile(ByRef RptNo As String)
        ' Any run-time error jumps to ErrorHandler. That handler shows the message and resumes at
        ' the next statement, so one failing cell or line write does not end the export.
        On Error GoTo ErrorHandler

        Dim SalutationHeading As String = ""
        Dim EmailHeading As String = ""
        Dim sListBox2 As String = ""
        Dim sListBox3 As String = ""
        Dim CustBox1Text As String = ""
        Dim CustList1Text As String = ""
        Dim CustBox2Text As String = ""
        Dim CustBox3Text As String = ""
        Dim CustFld1Text As String = ""
        Dim CustFld2Text As String = ""
        Dim CustFld3Text As String = ""

        Dim NameLen As Short
        Dim NameStart As Short
        Dim AddressLen As Short
        Dim AddressStart As Short
        Dim sIDNbr As Short
        Dim sDisplayIDNbr As Short
        Dim NbrSelected As Short

        ' Shared report variables are reset first, so the values assigned just below are not
        ' overwritten by the reset.
        InitialisePublicVariables()

        NameLen = 30
        NameStart = 0
        AddressLen = 35
        AddressStart = 0
        MaxTBItems = 100
        NoMore = 0
        NeedHdg = True
        NbrWdth = 11
        ShowPrtDialog = True
        sIDNbr = 0
        sDisplayIDNbr = 0

        '***************************************************
        ' START OF MAIN PROGRAM
        '***************************************************

        If RptNo = "TXTCRT" Then
            ' Loading happens only in "TXTCRT" mode. Other modes rely on card arrays that are
            ' already filled.
            SetupIdentifiers(IDFValue)
            ' Read the card file
            ActiveCustsOnly = True
            ' Card details are read only once per session. The flag lets repeated exports reuse
            ' the loaded arrays. Pressing Escape during the read abandons the whole export.
            If CustomersHaveBeenRead = False Then
                ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
                If EscapeKeyPressed = True Then Exit Sub
            End If
            ' Extra customer details come from a second read, guarded by its own flag. They can
            ' therefore be loaded even when the main details were already in memory.
            If CustomersExtraRead = False Then
                ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
            End If

            ' These arrays are sized to the card count before ReadAssocFile runs. MemAssocUID
            ' holds up to MaxAssocSub associate UIDs per card subscript.
            ReDim CrdIncluded(TotCardSub)
            ReDim MemPrimaryUID(TotCardSub)
            ReDim MemAssocUID(TotCardSub, MaxAssocSub)
            ReadAssocFile()

        End If

        ' Set up the field names in the order required - 
        '   the order is defined in the FilterTXT2 form
        TotFldNbr = 21
        ' FldName indexes 1 to 21 match the first index of TxtFieldChosen. The text header row is
        ' built from this array in this order. Slots 16 to 21 take the user-defined custom box and
        ' field names.
        ReDim FldName(TotFldNbr)
        FldName(1) = "Card ID"
        FldName(2) = "Salutation"
        FldName(3) = "First Name"
        FldName(4) = "Last Name"
        FldName(5) = "Address 1"
        FldName(6) = "Address 2"
        FldName(7) = "Address 3"
        FldName(8) = "Address 4"
        FldName(9) = "City"
        FldName(10) = "State"
        FldName(11) = "PostCode"
        FldName(12) = "Phone 1"
        FldName(13) = "Email Address"
        FldName(14) = "Contact"
        FldName(15) = "Country"
        FldName(16) = DefinedCustBox1Name
        FldName(17) = DefinedCustBox2Name
        FldName(18) = DefinedCustBox3Name
        FldName(19) = DefinedCustFld1Name
        FldName(20) = DefinedCustFld2Name
        FldName(21) = DefinedCustFld3Name

        ' Setup mode ends after the form is disposed. The field names above are built, but no
        ' selection or output happens.
        If RptNo = "TXTSET" Then
            ' Display form to ask for  TXT Filename 
            FilterTextFile.ShowDialog()
            FilterTextFile.Dispose()
            Exit Sub
        End If

        '******************************************************
        ' DISPLAY THE FilterTXT2 FORM TO ALLOW THE USER TO 
        '       DEFINE RECORDS TO BE PRINTED 
        '******************************************************

        ReadGroups(TotGroups, MaxGroups)

' Control returns here when the tick form is cancelled or no card matches. The criteria form is
' then shown again with its selection arrays freshly sized.
TryAgain:
        ' Display the selection form
        ReDim AryTBMemberTypeSelected(TotListSub)
        ReDim AryTBGroupSelected(TotGroups)
        ' ExitOkay reports how the form closed. False cancels the whole export through MainWrapup.
        FilterTXT2.ShowDialog()

        If ExitOkay = False Then

            MainWrapup()
            Exit Sub

        Else
            ' Exit has been selected

            '******************************************************
            ' FILTER FOR THE SELECTED RECORDS AND DISPLAY ON A FORM 
            ' TO ALLOW THE USER TO SELECT MEMBERS TO BE PRINTED
            '******************************************************
            Dim UID As Integer
            ' NbrSelected counts cards added to the tick list in this pass. Clearing the list and
            ' re-dimensioning CrdSelected discards the previous pass, so retries start empty.
            NbrSelected = 0
            FilterTickBoxes.LstGroup.Items.Clear()
            ReDim CrdSelected(TotCardSub)
            Dim X As Short

            ' A card must pass the identifier test and each active custom-list test to reach the
            ' list. Failing any of them jumps to MainLineNext.
            If SelectMembers = True Then
                ' IF MEMBERS HAVE BEEN SELECTED - FILTER ON MEMBERS

                For CrtSub = 1 To TotCardSub
                    sX = CrdName(CrtSub)
                    If sX.Contains("TRIAL CHEM") Then
                        Stop
                    End If

                    ' The card's UID string is kept for comparisons in the associates block below.
                    sCardUID = CrdCardStrUID(CrtSub)
                    ' Check for Identifier data
                    sCrtIdentifiers = CrdIdentifiers(CrtSub)
                    ' N counts how many selected identifier characters appear anywhere in the
                    ' card's identifier string. For example, selected "AB" and card "BC" give N =
                    ' 1.
                    N = 0
                    If sSelectedIdents <> "" Then
                        For I = 1 To Len(sSelectedIdents)
                            sX = Mid$(sSelectedIdents, I, 1)
                            If InStr(sCrtIdentifiers, sX) > 0 Then
                                N = N + 1
                            End If
                        Next I

                        ' And binds tighter than Or, so a card is rejected when it has none of the
                        ' selected identifiers, or when all are required and some are missing.
                        ' With selected "AB" and card "BC", N = 1 < 2, so the card is dropped only
                        ' if MustHaveAll is set.
                        If N = 0 Or MustHaveAll And N < Len(sSelectedIdents) Then GoTo MainLineNext
                    End If

                    ' Check for Custom Field data
                    For I = 1 To 3
                        ' ReqdListNo(I) > 0 means the criteria form set a filter on custom box I.
                        ' DefinedCustBoxINbr says which of the card's three list columns holds
                        ' that box. For example, DefinedCustBox2Nbr = 3 reads box 2's value from
                        ' CrdList3.
                        If ReqdListNo(I) > 0 Then
                            If I = 1 Then
                                If DefinedCustBox1Nbr = 1 Then
                                    ListID = CrdList1(CrtSub)
                                End If
                                If DefinedCustBox1Nbr = 2 Then
                                    ListID = CrdList2(CrtSub)
                                End If
                                If DefinedCustBox1Nbr = 3 Then
                                    ListID = CrdList3(CrtSub)
                                End If
                            End If
                            If I = 2 Then
                                If DefinedCustBox2Nbr = 1 Then
                                    ListID = CrdList1(CrtSub)
                                End If
                                If DefinedCustBox2Nbr = 2 Then
                                    ListID = CrdList2(CrtSub)
                                End If
                                If DefinedCustBox2Nbr = 3 Then
                                    ListID = CrdList3(CrtSub)
                                End If
                            End If
                            If I = 3 Then
                                If DefinedCustBox3Nbr = 1 Then
                                    ListID = CrdList1(CrtSub)
                                End If
                                If DefinedCustBox3Nbr = 2 Then
                                    ListID = CrdList2(CrtSub)
                                End If
                                If DefinedCustBox3Nbr = 3 Then
                                    ListID = CrdList3(CrtSub)
                                End If
                            End If

                            ' If the list ID does not match what we are looking for - next record
                            ' (an ID of 0 is " All entries" of that list)
                            If ReqdListID(I) <> 0 And ReqdListID(I) <> ListID Then GoTo MainLineNext
                        End If
                    Next I


                    ' Get the member type from the List Number.
                    sCustMemberType = ""
                    ' Looks up the member type using the ListID left by the custom-list checks
                    ' above. The first matching list entry wins. If none matches, the text stays
                    ' empty.
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListID(I) = ListID Then
                            sCustMemberType = CustomListText(I)
                            Exit For
                        End If
                    Next I

                    ' The zero test stops a card from appearing twice in the tick list. CLstItem
                    ' pairs the displayed name with the card subscript.
                    If CrdSelected(CrtSub) = 0 Then
                        FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CrtSub), CrtSub))
                        NbrSelected += 1
                        CrdSelected(CrtSub) = True
                    End If

                    ' CHECK IF THE CUSTOMER WANTS ASSOCIATES INCLUDED IN THE PRINT
                    ' (If so, add the associates)

                    If False And X And IncludeAssociates = True Then
                        For J = 1 To TotAssocSub
                            ' If we have reached the end of the associates stop
                            If MemAssocUID(CrtSub, J) = "" Then
                                Exit For
                            End If

                            ' If we are dealing with a primary - find the member number of the primary
                            If MemAssocUID(CrtSub, J) <> "" Then
                                UID = CInt(MemAssocUID(CrtSub, J))

                                ' "iSub" is used to find the sub for the associate
                                For iSub = 1 To TotCardSub

                                    ' Find the associate that matches the UID of the primary
                                    ' (Make sure the UID is not the same as the primary - (To avoid having a single line in the excel file for the primary member rather than the associates))
                                    If CrdCardStrUID(iSub) = UID And CrdCardStrUID(iSub) <> sCardUID Then
                                        FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(iSub), iSub))
                                        NbrSelected += 1
                                        CrdSelected(iSub) = True
                                        Exit For
                                    End If
                                Next iSub

                            End If

                        Next J

                    End If ' End of if list associates
' Cards rejected by any test land here and move on to the next card without being listed or
' marked.
MainLineNext:
                Next CrtSub
                '-----------------------------------------------------------------
                '-----------------------------------------------------------------
            End If
            ' IF GROUPS HAVE BEEN SELECTED - FILTER ON GROUPS
            If SelectGroups = True Then
                ' The group filter runs after the member filter and adds to the same list, so a
                ' card matched by both still appears only once because of CrdSelected.
                For GroupSub = 1 To TotGroups
                    ' A non-zero entry in AryTBGroupSelected means the criteria form ticked that
                    ' group. The group is read by its EventName.
                    If AryTBGroupSelected(GroupSub) <> 0 Then ' Then This group has been selected
                        CurrentGroup = EventName(GroupSub)
                        ' The call fills EventMemberUID with TotEventMembers member UIDs for the
                        ' group. Each UID is then mapped back to a card subscript.
                        ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)
                        For iSub = 1 To TotEventMembers
                            ' GET THE CARD SUBSCRIPT FOR THE MEMBER BEING PROCESSED
                            sCardUID = EventMemberUID(iSub)
                            ' BinarySearch looks the UID up in CrdCardStrUID across TotCardSub
                            ' entries. A result above zero is used as the card subscript. Members
                            ' not found on the card file are skipped.
                            CrtSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
                            If CrtSub > 0 Then
                                ' A name has been found on the cards file which matches the participant id,    
                                If CrdSelected(CrtSub) = 0 Then ' and the account is not already on the list
                                    FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CrtSub), CrtSub))
                                    NbrSelected += 1
                                    CrdSelected(CrtSub) = True
                                End If
                            End If
                        Next iSub
                    End If
                Next GroupSub
            End If

            ' DISPLAY THE FilterTickBoxes FORM TO ALLOW THE USER TO 
            '       SELECT A SUBSET (IF REQUIRED)

            If NbrSelected > 0 Then
                ' The export loop below writes only cards whose AryTBCustSelected entry is True.
                ' This array carries the user's ticks from the tick form to that loop, one slot
                ' per card subscript.
                ReDim AryTBCustSelected(TotCardSub)
                FilterTickBoxes.CurrentArray = "RPTTXT2"
                ReDim AryTBCustSelected(TotCardSub)
                FilterTickBoxes.Text = "Members"
                ' The new-page option is disabled because file output has no pages.
                FilterTickBoxes.ChkNewPage.Enabled = False
                FilterTickBoxes.LblHeading.Text = "Select your Members"
                FilterTickBoxes.ShowDialog()
                ' Cancelling the tick list returns to the criteria form rather than ending the
                ' export.
                If ExitOkay = False Then
                    GoTo TryAgain
                End If

            Else
                ' When no card matches, the user is told and sent back to change the criteria.
                iMsgR = MsgBox("No Members found matching your chosen criteria",, "Member Selection")
                GoTo TryAgain
            End If
            '-----------------------------------------------------------------
            '-----------------------------------------------------------------
        End If
        ' Capture the File Number
        FilterTXT1.ShowDialog()
        ' Cancelling the layout form ends the export after MainWrapup, before any file is opened.
        If ExitOkay = False Then
            MainWrapup()
            Exit Sub
        End If
        ' TxtFileNbr selects which saved column layout to use. It is the second index of
        ' TxtFieldChosen throughout the writing loop.
        TxtFileNbr = FilterTXT1.SelectedFileNbr
        ' The form returns a one-letter code. "E" means Excel, "T" means a tab-delimited text
        ' file, and any other value means a comma-delimited text file.
        OutputFileType = FilterTXT1.SelectedDelimiter
        ' OutputFileType is rewritten from the code to "EXCEL" or "TXT". Every later branch tests
        ' these two words.
        If OutputFileType = "E" Then
            OutputFileType = "EXCEL"
            sColumns = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Else
            ' Both text choices share the "TXT" path and differ only in sDelimiter.
            If OutputFileType = "T" Then
                sDelimiter = vbTab
                OutputFileType = "TXT"
            Else
                sDelimiter = ","
                OutputFileType = "TXT"
            End If
        End If

        ' For text output, a declined file-name prompt reports that no file was created and wraps
        ' up without opening anything.
        If OutputFileType = "TXT" Then
            ' Get the output file name
            GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay = True Then
                PrintToFile = False
            Else
                sTxt = "No output file created "
                iMsgR = MsgBox(sTxt,, "No data for report")
                MainWrapup()
                Exit Sub
            End If
        End If

        ' For Excel output, the file name must be chosen before the workbook is opened. The flags
        ' set here mark the run as file output to Excel.
        If OutputFileType = "EXCEL" Then
            GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay = True Then
                PrintToPrinter = False
                PrintToFile = True
                ExcelFile = True
                ExcelOutputFile = True
            Else
                Exit Sub
            End If
            ' OpenExcelFile supplies the application, workbook and worksheet used for every cell
            ' write below.
            OpenExcelFile(XLAPP, XLWB, XLWS)
            ' Create the report heading
            XLWS.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            ' XLRow starts at 1 so that the first selected card writes the header row before its
            ' own data row.
            XLRow = 1
            ExcelFile = True
            ShowPrtDialog = False
        End If

        If OutputFileType = "TXT" Then
            ' Text output goes to file channel 9. OpenMode.Output creates the file or replaces an
            ' existing one. Every PrintLine below writes to this channel.
            FileOpen(9, OutputFilePath & OutputFileName, OpenMode.Output)
        End If

        ' NbrSelected is reused here as a count of cards written. The text header is written only
        ' when this count first reaches 1.
        NbrSelected = 0
        For CrtSub = 1 To TotCardSub
            ' Only cards ticked in the member list are exported. They are visited in
            ' card-subscript order, not in the order they were listed.
            If AryTBCustSelected(CrtSub) = True Then

                ' BUILD THE MAILING LABEL DATA
                If CrdIncluded(CrtSub) = False Then
                    NbrSelected = NbrSelected + 1
                    sCrtDisplayID = CrdIdent(CrtSub)
                    SalutationHeading = CrdSalutation1(CrtSub)
                    sCrtFirstName = CrdFirstName(CrtSub)
                    sCrtLastName = CrdLastName(CrtSub)
                    ' Leading spaces are removed from the address lines only. Other fields are
                    ' copied as stored.
                    sCrtAddr1 = LTrim(CrdAddr1(CrtSub))
                    sCrtAddr2 = LTrim(CrdAddr2(CrtSub))
                    sCrtAddr3 = LTrim(CrdAddr3(CrtSub))
                    sCrtCity = CrdCity(CrtSub)
                    sCrtState = CrdState(CrtSub)
                    sCrtPostCode = CrdPostCode(CrtSub)
                    sCrtPhone1 = CrdPhone1(CrtSub)
                    EmailHeading = CrdEmail(CrtSub)
                    sCrtContact = CrdContact(CrtSub)
                    sCrtCountry = CrdCountry(CrtSub)

                    ' Access the three fields that can be printed
                    XListID = CrdList1(CrtSub)
                    ' FindListText turns a stored list ID into its display text. The second
                    ' argument names which of the three custom lists to search, and the text comes
                    ' back in sX.
                    FindListText(XListID, 1, sX)
                    sCrtList1 = sX
                    XListID = CrdList2(CrtSub)
                    FindListText(XListID, 2, sX)
                    sCrtList2 = sX
                    XListID = CrdList3(CrtSub)
                    FindListText(XListID, 3, sX)
                    sCrtList3 = sX

                    ' MemberBoxNbr chooses which list text feeds the variables written under
                    ' fields 16 to 18.
                    If MemberBoxNbr = 1 Then
                        CustList1Text = sCrtList1
                    End If
                    If MemberBoxNbr = 2 Then
                        sListBox2 = sCrtList2
                    End If
                    If MemberBoxNbr = 3 Then
                        sListBox3 = sCrtList3
                    End If

                    ' DefinedCustBox2Nbr and DefinedCustBox3Nbr pick which of the card's three
                    ' list texts fill output fields 17 and 18. For example, DefinedCustBox3Nbr = 1
                    ' places list 1's text in field 18.
                    If DefinedCustBox2Nbr = 1 Then sListBox2 = sCrtList1
                    If DefinedCustBox2Nbr = 2 Then sListBox2 = sCrtList2
                    If DefinedCustBox2Nbr = 3 Then sListBox2 = sCrtList3
                    If DefinedCustBox3Nbr = 1 Then sListBox3 = sCrtList1
                    If DefinedCustBox3Nbr = 2 Then sListBox3 = sCrtList2
                    If DefinedCustBox3Nbr = 3 Then sListBox3 = sCrtList3

                    ' Each defined custom field picks one of the card's three free-text fields.
                    ' For example, DefinedCustFld1Nbr = 3 sends CrdField3 to output field 19.
                    If DefinedCustFld1Nbr = 1 Then CustFld1Text = CrdField1(CrtSub)
                    If DefinedCustFld1Nbr = 2 Then CustFld1Text = CrdField2(CrtSub)
                    If DefinedCustFld1Nbr = 3 Then CustFld1Text = CrdField3(CrtSub)
                    If DefinedCustFld2Nbr = 1 Then CustFld2Text = CrdField1(CrtSub)
                    If DefinedCustFld2Nbr = 2 Then CustFld2Text = CrdField2(CrtSub)
                    If DefinedCustFld2Nbr = 3 Then CustFld2Text = CrdField3(CrtSub)
                    If DefinedCustFld3Nbr = 1 Then CustFld3Text = CrdField1(CrtSub)
                    If DefinedCustFld3Nbr = 2 Then CustFld3Text = CrdField2(CrtSub)
                    If DefinedCustFld3Nbr = 3 Then CustFld3Text = CrdField3(CrtSub)

                    ' PRINT THE HEADING LINE TO THE TEXT OUTPUT FILE
                    If OutputFileType = "TXT" And NbrSelected = 1 Then
                        ' The text header uses FldName, so custom columns show their defined
                        ' names. A delimiter goes before every name except the first chosen one.
                        SomethingPrinted = False
                        sTxt = ""

                        For I = 1 To TotFldNbr
                            If TxtFieldChosen(I, TxtFileNbr) = "Y" Then
                                If SomethingPrinted Then sTxt = sTxt & sDelimiter
                                sTxt = sTxt & FldName(I)
                                SomethingPrinted = True
                            End If
                        Next I

                        ' The header is written once, immediately before the first data line.
                        PrintLine(9, sTxt)

                    End If

                    ' BUILD THE RECORD TO BE OUTPUT
                    SomethingPrinted = False
                    ' SomethingPrinted restarts at False for each card. In the text branch it
                    ' decides whether a delimiter is needed before the next value.
                    sTxt = ""
                    ' Excel output writes each value into its own cell, so sDelimiter plays no
                    ' part here.
                    If OutputFileType = "EXCEL" Then
                        ' PRINT THE HEADING LINE TO THE EXCEL OUTPUT FILE
                        If XLRow = 1 Then
                            ' The Excel header uses fixed labels, such as "Custom List1", rather
                            ' than the defined custom names used in the text header.
                            ColNbr = 1
                            If TxtFieldChosen(1, TxtFileNbr) = "Y" Then
                                ' The column letter comes from ColNbr. If only fields 1, 3 and 4
                                ' are chosen, their headings go to A1, B1 and C1.
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "CardID"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(2, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Salutation"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(3, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "First Name"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(4, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Last Name"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(5, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Address1"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(6, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Address2"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(7, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Address3"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(8, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Address4"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(9, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "City"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(10, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "State"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(11, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Post Code"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(12, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Phone1"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(13, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Email"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(14, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Contact"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(15, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Country"
                                ColNbr += 1
                            End If

                            If TxtFieldChosen(16, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Custom List1"
                                ColNbr += 1

                            End If
                            If TxtFieldChosen(17, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Custom List2"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(18, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Custom List3"
                                ColNbr += 1
                            End If

                            If TxtFieldChosen(19, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Custom Field1"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(20, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Custom Field2"
                                ColNbr += 1
                            End If
                            If TxtFieldChosen(21, TxtFileNbr) = "Y" Then
                                XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = "Custom Field3"
                                ColNbr += 1
                            End If

                            ' After the header, XLRow moves to 2 so that the first card's data
                            ' sits below it.
                            XLRow += 1

                        End If

                        ' The data row repeats the header's choices in the same order, so each
                        ' value lands under its heading. With fields 1, 3 and 4 chosen, the ID,
                        ' first name and last name go to columns A, B and C.
                        ColNbr = 1
                        If TxtFieldChosen(1, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtDisplayID
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(2, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = SalutationHeading
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(3, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtFirstName
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(4, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtLastName
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(5, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtAddr1
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(6, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtAddr2
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(7, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtAddr3
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(8, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtAddr4
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(9, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtCity
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(10, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtState
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(11, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtPostCode
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(12, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtPhone1
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(13, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = EmailHeading
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(14, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtContact
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(15, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sCrtCountry
                            ColNbr += 1
                        End If

                        ' Fields 16 to 18 write the list texts prepared above. Fields 19 to 21
                        ' write the chosen free-text fields.
                        If TxtFieldChosen(16, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = CustList1Text
                            ColNbr += 1

                        End If
                        If TxtFieldChosen(17, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sListBox2
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(18, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = sListBox3
                            ColNbr += 1
                        End If

                        If TxtFieldChosen(19, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = CustFld1Text
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(20, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = CustFld2Text
                            ColNbr += 1
                        End If
                        If TxtFieldChosen(21, TxtFileNbr) = "Y" Then
                            XLWS.Cells(XLRow, Mid$(sColumns, ColNbr, 1)).Value = CustFld3Text
                            ColNbr += 1
                        End If

                        SomethingPrinted = True
                        ' Each card takes exactly one worksheet row.
                        XLRow += 1
                    End If
                    ' The text record joins the chosen values with sDelimiter. A delimiter is
                    ' added only once something has already been written, so the line never starts
                    ' with one.
                    If OutputFileType = "TXT" Then
                        If TxtFieldChosen(1, TxtFileNbr) = "Y" Then
                            sTxt = sTxt & sCrtDisplayID
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(2, TxtFileNbr) = "Y" Then
                            ' For example, with fields 1, 2 and 3 chosen and a comma delimiter, ID
                            ' "17", salutation "Mr" and first name "Tom" give "17,Mr,Tom".
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & SalutationHeading
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(3, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtFirstName
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(4, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtLastName
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(5, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtAddr1
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(6, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtAddr2
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(7, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtAddr3
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(8, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtAddr4
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(9, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtCity
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(10, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtState
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(11, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtPostCode
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(12, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtPhone1
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(13, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & EmailHeading
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(14, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtContact
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(15, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sCrtCountry
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(16, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & CustList1Text
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(17, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sListBox2
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(18, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & sListBox3
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(19, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & CustFld1Text
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(20, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & CustFld2Text
                            SomethingPrinted = True
                        End If
                        If TxtFieldChosen(21, TxtFileNbr) = "Y" Then
                            If SomethingPrinted Then sTxt = sTxt & sDelimiter
                            sTxt = sTxt & CustFld3Text
                            SomethingPrinted = True
                        End If
                        ' Each card becomes one line in the file, written after the header line.
                        PrintLine(9, sTxt)
                    End If

                    ' Marking the card ensures it is not written again. SomethingPrinted left True
                    ' shows that at least one card was exported.
                    CrdIncluded(CrtSub) = True
                    SomethingPrinted = True
                    ' TotLines counts the records written in this run.
                    TotLines = TotLines + 1
                End If ' End of If the UID has NOT been included previously
            End If
        Next CrtSub

        ' Close the output file
        If OutputFileType = "TXT" Then
            ' FileClose with no arguments closes every file opened with FileOpen, including
            ' channel 9.
            FileClose()
        End If

        ' If printing was cancelled, the "no data" message is skipped and the run goes straight to
        ' the wrap-up.
        If PrtCancelled = True Then GoTo Wrapup
        ' SomethingPrinted ends True whenever any card was written. It stays False when no ticked
        ' card was found, and then the user is told that nothing was created.
        If SomethingPrinted Then

        Else
            sTxt = "No output file created "
            iMsgR = MsgBox(sTxt,, "No data for report")
        End If

Wrapup:
        ' Both the normal path and the cancelled-print path finish through MainWrapup.
        MainWrapup()

        Exit Sub

ErrorHandler:
        ' The handler shows the error text. Resume Next then continues with the statement after
        ' the one that failed, so the export runs on instead of stopping.
        sHdg = "Error Message"
        sTxt = "An error has occurred - " & Err.Description
        iMsgR = MsgBox(sTxt, , sHdg)
        Resume Next

    End Sub

End Module
