''' <summary>
''' Lets the user move customer cards from one value of a chosen custom list to another value, or to
''' no value, through the AccountRight SDK. ChangeCustomLists gets the list and both values from
''' ChangeLists, loads every card, and fills FilterTickBoxes with the cards that currently hold the
''' old value. It then calls ChangeListSetting for each ticked card. ChangeListSetting fetches that
''' customer, edits one custom list and saves it back. The two routines share the module fields and
''' public globals such as CardSub, ExitOkay and NbrChanged, and ChangeListSetting relies on CardSub
''' being set by the calling loop.
''' </summary>
Module ReportCHGLIST
    Dim APICardLink As MYOB.AccountRight.SDK.Contracts.Version2.Contact.CardLink
    Dim NbrChanged As Int16
    Public Sub ChangeCustomLists()
        '================================
        NbrChanged = 0
        InitialisePublicVariables()
        ExitOkay = False
        ChangeLists.ShowDialog()
        ChangeLists.Dispose()

        If ExitOkay = False Then Exit Sub

        Call ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        If EscapeKeyPressed = True Then Exit Sub

        N = 0
        ReDim AryTBCustSelected(TotCardSub)
        FilterTickBoxes.LstGroup.Items.Clear()

        sX2 = ToListValue
        ' An empty target is shown as 'No Setting', so a target of "Silver" reads "Changing 'Gold'
        ' to 'Silver'", and an empty one reads "Changing 'Gold' to 'No Setting'".
        If sX2 = "" Then sX2 = "'No Setting'" Else sX2 = "'" & ToListValue & "'"
        sTxt = "Changing '" & FromListValue & "' to " & sX2
        FilterTickBoxes.LblHeading.Text = sTxt


        'selection list
        For CrtSub = 1 To TotCardSub
            ' SelectedList picks which of the three card list IDs to compare.
            If SelectedList = 1 Then XListID = CrdList1(CrtSub)
            If SelectedList = 2 Then XListID = CrdList2(CrtSub)
            If SelectedList = 3 Then XListID = CrdList3(CrtSub)
            sX = ""
            ' Finds the list text for this card's ID by taking the first entry of the same card
            ' type. If nothing matches, sX stays empty, so a card with no setting is listed only
            ' when FromListValue is also empty.
            For L = 1 To TotListSub
                If CustomListType(L) = CardType And CustomListID(L) = XListID Then
                    sX = CustomListText(L)
                    Exit For
                End If
            Next
            If sX <> FromListValue Then GoTo ListLoop
            ' With CheckZeroBalance on, only cards with a zero balance qualify.
            If CheckZeroBalance And CrdBalance(CrtSub) <> 0 Then GoTo ListLoop
            ' Each entry is built from the member name and its card index, so a tick can be traced
            ' back to the card arrays.
            FilterTickBoxes.LstGroup.Items.Add(New CLstItem(CrdName(CrtSub), CrtSub))
            N = N + 1
ListLoop:
        Next

        If N = 0 Then
            N = MsgBox("Unable to find Members with the current setting")
            Exit Sub
        End If


        ' Every match starts ticked, and the user unticks the members to leave alone.
        For I = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
            FilterTickBoxes.LstGroup.SetItemChecked(I, True)
        Next

        ' The loop below reads the user's choices from AryTBCustSelected, which was resized to
        ' TotCardSub before the list was filled.
        FilterTickBoxes.CurrentArray = "CHLIST"
        FilterTickBoxes.Text = "Select Members to Change"
        FilterTickBoxes.ChkNewPage.Enabled = False
        FilterTickBoxes.ShowDialog()

        If ExitOkay = False Then Exit Sub

        'list has been selected
        For CardSub = 1 To TotCardSub
            ' Reset on each pass so the wrap-up reports success when no card needs an update.
            ExitOkay = True
            ' Continues only for cards whose selection flag is True (-1).
            If (Not AryTBCustSelected(CardSub)) <> 0 Then GoTo ListLoop2
            ' Repeats the same list and balance tests as the first loop, so a flag alone cannot
            ' change a card that did not match.
            If SelectedList = 1 Then XListID = CrdList1(CardSub)
            If SelectedList = 2 Then XListID = CrdList2(CardSub)
            If SelectedList = 3 Then XListID = CrdList3(CardSub)

            sX = ""
            For I = 1 To TotListSub
                If CustomListType(I) = CardType And CustomListID(I) = XListID Then
                    sX = CustomListText(I)
                    Exit For
                End If
            Next
            If sX <> FromListValue Then GoTo ListLoop2
            If CheckZeroBalance And CrdBalance(CardSub) <> 0 Then GoTo ListLoop2

            sX = CrdName(CardSub)
            'read this account
            ChangeListSetting()
            ' The first failed fetch or save ends the run. The marker lets the wrap-up tell a
            ' failure apart from a cancel.
            If ExitOkay = False Then sX = "Update Error" : Exit For

ListLoop2:

        Next

        'wrap up
        If ExitOkay = True Then
            If NbrChanged > 0 Then
                sTxt = NbrChanged & " successfully updated"
            Else
                sTxt = "No Members have been changed"
            End If
            N = MsgBox(sTxt, , "Changing Custom Lists")
        Else
            If sX = "Update Error" Then
                sTxt = "Update error: process cancelled"
            Else
                sTxt = "Update process cancelled"
            End If
            N = MsgBox(sTxt, , "Changing Custom Lists")
        End If

        Call MainWrapup()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Relies on the globals CardSub, SelectedList and ToListValue. It reports its outcome through
    ''' ExitOkay and by incrementing NbrChanged, which ChangeCustomLists reads after each call.
    ''' </summary>
    Private Sub ChangeListSetting()
        ExitOkay = True

        Dim CustService As New MYOB.AccountRight.SDK.Services.Contact.CustomerService(APIConfig, Nothing, APITokens)
        Dim crCustomer As Global.MYOB.AccountRight.SDK.Contracts.Version2.Contact.Customer

        Try
            ' Always works on the current server copy, found by the card's GUID, not on the cached
            ' card arrays.
            crCustomer = CustService.Get(APIDataFile,
                                        CrdCardGUID(CardSub),
                                        APICredentials)
        Catch ex As Exception
            ExitOkay = False
            MsgBox(SelreliaExceptionInterpreter.InterpretMYOBException(ex))
            Exit Sub
        End Try

        If SelectedList = 1 Then
            ' An empty target replaces the existing identifier with a new one that has no value
            ' set, which clears the list. Otherwise a new identifier is created only when none
            ' exists, and its value is set below.
            If crCustomer.CustomList1 Is Nothing Or ToListValue = "" Then
                Try
                    crCustomer.CustomList1 = New MYOB.AccountRight.SDK.Contracts.Version2.Identifier
                Catch ex As Exception
                    If ToListValue = "" Then
                        crCustomer.CustomList1.Value = ToListValue
                    Else
                        Exit Sub
                    End If
                End Try
            End If
            If ToListValue <> "" Then crCustomer.CustomList1.Value = ToListValue

        End If

        If SelectedList = 2 Then
            If crCustomer.CustomList2 Is Nothing Or ToListValue = "" Then
                Try
                    crCustomer.CustomList2 = New MYOB.AccountRight.SDK.Contracts.Version2.Identifier
                Catch ex As Exception
                    If ToListValue = "" Then
                        crCustomer.CustomList2.Value = ToListValue
                    Else
                        Exit Sub
                    End If
                End Try
            End If
            If ToListValue <> "" Then crCustomer.CustomList2.Value = ToListValue

        End If

        If SelectedList = 3 Then
            If crCustomer.CustomList3 Is Nothing Or ToListValue = "" Then
                Try
                    crCustomer.CustomList3 = New MYOB.AccountRight.SDK.Contracts.Version2.Identifier
                Catch ex As Exception
                    If ToListValue = "" Then
                        crCustomer.CustomList3.Value = ToListValue
                    Else
                        Exit Sub
                    End If
                End Try
            End If
            If ToListValue <> "" Then crCustomer.CustomList3.Value = ToListValue

        End If

        Try
            ' WarningsAsErrors makes service warnings raise an exception too, so NbrChanged counts
            ' only clean saves.
            CustService.Update(APIDataFile, crCustomer, APICredentials, MYOB.AccountRight.SDK.Services.ErrorLevel.WarningsAsErrors)
            NbrChanged += 1
        Catch ex As Exception
            ExitOkay = False
            MsgBox(SelreliaExceptionInterpreter.InterpretMYOBException(ex))
        End Try

    End Sub

End Module
