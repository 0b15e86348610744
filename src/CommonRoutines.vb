' Loads accounts and customer cards from an AccountRight company file through the MYOB SDK and
' copies them into module-wide variables and arrays shared with the rest of the program.
' GetAccounts follows next-page links, fills the shared Ac record for each account and passes each
' kept one to DT_UpdateAccounts. ReadMainCustDetailsByID pages through customers 100 at a time,
' then sends each kept card, or each split part of one, to DT_UpdateMainCustomerArray. The three
' Find routines turn a custom-list text into its ID, so CustomListType, CustomListNbr,
' CustomListText, CustomListID and MaxListSub must be loaded before customers are read.
Option Strict Off
Option Explicit On

Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Services.GeneralLedger

Partial Module CommonRoutines
    Public AddrNbr As Short
    Public sFullAddress As String
    Public ListNbr As Short
    Public AcSub As Short
    Public sXCustName As String

    ''' <summary>
    ''' Collects every account page first, then filters and stores them, so a fetch error drops all
    ''' accounts already fetched: it shows a message, sets Okay to False and exits. TotAcSub is
    ''' reset to 0 before the fetch, and MaxAcSub is passed on to DT_UpdateAccounts.
    ''' </summary>
    Public Sub GetAccounts(ByRef AryAccID As Integer, ByRef AryAccNumber As String,
                           ByRef AryAccName As String,
                           ByRef TotAcSub As Short, ByRef MaxAcSub As Short)
        Dim ApiResults As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of Account)
        Dim accountService As New AccountService(APIConfig, Nothing, APITokens)
        Dim ResCollection As New Collection
        Dim OneItem As New Account

        TotAcSub = 0

        Try
            ' Sorting by DisplayID makes the stored order follow account codes.
            sX = "?$orderby=DisplayID"
            ApiResults = accountService.GetRange(APIDataFile, sX, APICredentials)
            For Each OneItem In ApiResults.Items
                ResCollection.Add(OneItem)
            Next

            ' Data contains a "NextPageLink" property.
            While ApiResults.NextPageLink IsNot Nothing
                ApiResults = accountService.GetRange(APIDataFile, ApiResults.NextPageLink.Query, APICredentials)
                For Each OneItem In ApiResults.Items
                    ResCollection.Add(OneItem)
                Next
            End While
        Catch ex As Exception
            sX = "No Accounts found"
            iMsgR = MsgBox(sX)
            Okay = False
            Exit Sub
        End Try
        For Each OneItem In ResCollection
            Ac.UID = OneItem.UID.ToString
            Ac.Code = OneItem.DisplayID
            Ac.Name = OneItem.Name
            ' An account counts as a header ("H") unless IsHeader is False, in which case it is a
            ' detail account ("D").
            Ac.Type = "H"
            If OneItem.IsHeader = False Then
                Ac.Type = "D"
            End If
            Ac.Level = OneItem.Level
            Ac.ParentID = 0
            Try
                ' An account with no parent throws when ParentAccount is read, and the catch turns
                ' that into an empty ParentCode.
                Ac.ParentCode = OneItem.ParentAccount.DisplayID
            Catch ex As Exception
                Ac.ParentCode = ""
            End Try

            Try
                ' An account with no tax code gets an empty GSTCode through the same catch.
                Ac.GSTCode = OneItem.TaxCode.Code
            Catch
                Ac.GSTCode = ""
            End Try

            AcExchID = 0
            Okay = True
            ' Only the first character of the code is compared, as a string, with LowestAcLD. For
            ' example, with LowestAcLD "2", code "1-1000" gives "1" < "2" and is skipped, while
            ' "2-1000" is kept. An empty LowestAcLD turns the check off.
            sX = Left(Ac.Code, 1)
            If LowestAcLD <> "" And sX < LowestAcLD Then
                Okay = False
            End If
            ' Level 0 accounts are never stored, whatever the code filter says.
            If Ac.Level > 0 And Okay = True Then
                DT_UpdateAccounts(TotAcSub, MaxAcSub)
            End If
        Next
    End Sub
    Public Sub FindCustomerCustomListID(ByRef I As Short, ByRef sX As String, ByRef XLong As Integer)
        Dim L As Integer
        XLong = 0
        L = MaxListSub
        For N = 1 To L
            If CustomListType(N) = "C" And CustomListNbr(N) = I Then
                If CustomListText(N) = sX Then
                    XLong = CustomListID(N)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works like FindCustomerCustomListID but matches supplier entries ("S").
    ''' </summary>
    Public Sub FindSupplierCustomListID(ByRef I As Short, ByRef sX As String, ByRef XLong As Integer)
        Dim L As Integer
        XLong = 0
        L = MaxListSub
        For N = 1 To L
            If CustomListType(N) = "S" And CustomListNbr(N) = I Then
                If CustomListText(N) = sX Then
                    XLong = CustomListID(N)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works like FindCustomerCustomListID but matches item entries ("I").
    ''' </summary>
    Public Sub FindItemCustomListID(ByRef I As Short, ByRef sX As String, ByRef XLong As Integer)
        Dim L As Integer
        XLong = 0
        L = MaxListSub
        For N = 1 To L
            If CustomListType(N) = "I" And CustomListNbr(N) = I Then
                If CustomListText(N) = sX Then
                    XLong = CustomListID(N)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Both counters and RecCount are zeroed and the card arrays are cleared before reading.
    ''' CustomersHaveBeenRead is set only when the whole read finishes without Escape.
    ''' </summary>
    Public Sub ReadMainCustDetailsByID(ByRef MaxCardSub As Short, ByRef TotCardSub As Short)
        Dim MyCustomer As Contracts.Version2.Contact.Customer
        Dim sEmails As String = ""
        Dim sPhones As String = ""
        Dim sEventNotes As String = ""
        ' SupLinkIdx is set to -1 when any card has no member type in the chosen box, and that
        ' triggers the warning after the loop.
        Dim SupLinkIdx As Short
        Dim M As Integer
        Dim SkipOne As Short
        SupLinkIdx = 0

        TotCardSub = 0
        MaxCardSub = 0
        SkipOne = 0
        RecCount = 0
        ClearMainCustArrays()
        ReadingDBase.LblAction.Text = "Requesting Member details ..."
        ReadingDBase.Show()

        Dim ApiResults As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Contact.Customer)
        Dim mycustserv As New CustomerService(APIConfig, Nothing, APITokens)
        Dim AllResults As List(Of Contracts.Version2.Contact.Customer) = New List(Of Contracts.Version2.Contact.Customer)()

        PageTopV = 100
        ' Starts at -100 because the loop adds 100 before each request: the first request skips 0,
        ' the second skips 100, and so on.
        PageSkipV = -100
        Do

            Try
                PageSkipV = PageSkipV + 100
                sX = "?$top=" & PageTopV & "&$skip=" & PageSkipV
                ApiResults = mycustserv.GetRange(APIDataFile, sX, APICredentials)
                ' An empty page is the only normal exit from the paging loop.
                If ApiResults.Items.Count() = 0 Then
                    Exit Do
                End If

                For Each OneCust As Contracts.Version2.Contact.Customer In ApiResults.Items
                    AllResults.Add(OneCust)
                Next

                ' The whole list gathered so far is sorted after each page with CustomerSorter, so
                ' the cards are processed in sorted order.
                AllResults.Sort(New CustomerSorter())
            Catch ex As Exception
                sX = "Error while reading Members: " & vbCrLf
                sX = sX & SelreliaExceptionInterpreter.InterpretMYOBException(ex) & vbCrLf
                ' A timeout gives a Yes/No choice; any other error shows a message and ends the
                ' read.
                If TimeOutError <> 0 Then
                    sX &= "  Do you wish to continue? "
                    iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "An Error has occured")
                    ' No ends the read; Yes falls through and starts again.
                    If iMsgR = vbNo Then
                        EscapeKeyPressed = True
                    End If
                Else
                    System.Windows.Forms.MessageBox.Show(sX, "An Error has occured ")
                    EscapeKeyPressed = True
                End If
                If EscapeKeyPressed = True Then
                    ReadingDBase.Close()
                    Okay = False
                    Exit Sub
                End If
                ' After a Yes, the paging counters and collected results are reset, so the read
                ' starts again from the first page.
                PageTopV = 100
                PageSkipV = -100
                TimeOutError = 0
                AllResults.Clear()
            End Try
        Loop

        Dim ShowProgress As Boolean
        For Each MyCustomer In AllResults
            If RecCount = 0 Then

                ReadingDBase.Close()
                Progress.PBar.Minimum = 1
                ' The bar maximum comes from the Count reported with the last page fetched.
                Progress.PBar.Maximum = ApiResults.Count.Value
                Progress.Text = "Reading Members"
                Progress.Show()
                ShowProgress = True

            End If

            Cust.List1ID = 0
            Cust.List2ID = 0
            Cust.List3ID = 0
            Cust.Field1 = ""
            Cust.Field2 = ""
            Cust.Field3 = ""
            Cust.ObjUID = MyCustomer.UID
            Cust.StrUID = MyCustomer.UID.ToString()

            '  Collect Identifiers
            sCrtUID = MyCustomer.UID.ToString()
            sCrtIdents = ""

            Dim MyID As New Contracts.Version2.Identifier

            Try
                ' Identifier values are joined into one string. Each label is stored in IDFLabel
                ' at the position of the value's first letter, counted from A: value "C" gives Asc
                ' 67 - 64 = 3. A value that fails, such as an empty one, is skipped by the inner
                ' catch.
                For Each MyID In MyCustomer.Identifiers
                    Try
                        sCrtIdents = sCrtIdents & MyID.Value
                        sX1 = MyID.Value
                        sX2 = MyID.Label
                        N = Asc(sX1) - 64
                        IDFLabel(N) = sX2

                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
            Cust.Identifiers = sCrtIdents

            '  Collect CustomLists

            sList1Text = ""
            sList2Text = ""
            sList3Text = ""
            Cust.Field1 = ""
            Cust.Field2 = ""
            Cust.Field3 = ""
            Try
                ' A missing custom list throws here and leaves its text empty.
                sList1Text = MyCustomer.CustomList1.Value.ToString()
            Catch ex As Exception
            End Try
            Try
                sList2Text = MyCustomer.CustomList2.Value.ToString()
            Catch ex As Exception
            End Try
            Try
                sList3Text = MyCustomer.CustomList3.Value.ToString()
            Catch ex As Exception
            End Try
            Try
                Cust.Field1 = MyCustomer.CustomField1.Value.ToString()
                ' A label that differs from its default name is kept as the custom name for that
                ' field; later cards overwrite earlier ones.
                sX = MyCustomer.CustomField1.Label.ToString()
                If sX <> "Custom Field 1" Then
                    CustomCustField1Name = sX
                End If
            Catch ex As Exception
            End Try

            Try
                Cust.Field2 = MyCustomer.CustomField2.Value.ToString()
                sX = MyCustomer.CustomField2.Label.ToString()
                If sX <> "Custom Field 2" Then
                    CustomCustField2Name = sX
                End If
            Catch ex As Exception
            End Try
            Try
                Cust.Field3 = MyCustomer.CustomField3.Value.ToString()
                sX = MyCustomer.CustomField3.Label.ToString()
                If sX <> "Custom Field 3" Then
                    CustomCustField3Name = sX
                End If
            Catch ex As Exception
            End Try

            Dim SplitIdx As Short
            Dim SplGroup As Integer
            SplitIdx = 0
            ' Notes are passed to GetSplitDetails only in split mode.
            If SplitCombined = True Then
                sEventNotes = MyCustomer.Notes
            Else
                sEventNotes = ""
            End If


            Cust.Name = MyCustomer.CompanyName
            Cust.FirstName = MyCustomer.FirstName
            Cust.LastName = MyCustomer.LastName

            If MyCustomer.IsIndividual Then
                Cust.IsIndividual = "Y"
                ' Individuals are named "Last, First" in place of the company name.
                Cust.Name = Cust.LastName & ", " & Cust.FirstName
            Else
                Cust.IsIndividual = "N"
            End If
            ' DefinedMemberID chooses where the member identity comes from. If it matches none of
            ' the four values, IDent is not assigned here.
            If DefinedMemberID = "CardID" Then
                Cust.IDent = MyCustomer.DisplayID
            End If
            If DefinedMemberID = "CustFld1" Then
                Cust.IDent = MyCustomer.CustomField1.Value
            End If
            If DefinedMemberID = "CustFld2" Then
                Cust.IDent = MyCustomer.CustomField2.Value
            End If
            If DefinedMemberID = "CustFld3" Then
                Cust.IDent = MyCustomer.CustomField3.Value
            End If

            ' Inactive cards go straight to the counter and are never stored.
            If MyCustomer.IsActive = False Then
                GoTo CheckIfDeleted
            End If

' Split parts come back here, so each part goes through the member-box check, list lookup and
' exclusion tests again.
ReadNext_Record:
            ' MemberBoxNbr selects which custom list holds the member type; a card with that list
            ' empty is left out.
            If MemberBoxNbr = 1 Then
                sListText = sList1Text
                If sListText = "" Then
                    SupLinkIdx = -1
                    GoTo CheckIfDeleted
                End If
            End If
            If MemberBoxNbr = 2 Then
                sListText = sList2Text
                If sListText = "" Then
                    SupLinkIdx = -1
                    GoTo CheckIfDeleted
                End If
            End If
            If MemberBoxNbr = 3 Then
                sListText = sList3Text
                If sListText = "" Then
                    SupLinkIdx = -1
                    GoTo CheckIfDeleted
                End If
            End If

            ' Each of the three list texts is turned into its list ID through the customer lookup
            ' table.
            For I = 1 To 3
                If I = 1 Then
                    sX = sList1Text
                    FindCustomerCustomListID(I, sX, XLong)
                    Cust.List1ID = XLong
                End If
                If I = 2 Then
                    sX = sList2Text
                    FindCustomerCustomListID(I, sX, XLong)
                    Cust.List2ID = XLong
                End If
                If I = 3 Then
                    sX = sList3Text
                    FindCustomerCustomListID(I, sX, XLong)
                    Cust.List3ID = XLong
                End If
            Next

            ' Up to 20 excluded member types are compared with the text in the chosen box; blank
            ' entries are ignored, and a match leaves the card out.
            For I = 1 To 20
                If ExcludeMemberType(I) = "" Then
                    GoTo Nxt_I_1
                End If
                If MemberBoxNbr = 1 And ExcludeMemberType(I) = sList1Text Then
                    GoTo CheckIfDeleted
                End If
                If MemberBoxNbr = 2 And ExcludeMemberType(I) = sList2Text Then
                    GoTo CheckIfDeleted
                End If
                If MemberBoxNbr = 3 And ExcludeMemberType(I) = sList3Text Then
                    GoTo CheckIfDeleted
                End If
Nxt_I_1:
            Next

            ' In split mode a card is split only when the custom field with the box's number
            ' equals SplitGroupText. Okay records that result.
            If SplitCombined = True Then
                Okay = False
                If MemberBoxNbr = 1 Then
                    If MyCustomer.CustomField1.Value = SplitGroupText Then
                        Okay = True
                    End If
                ElseIf MemberBoxNbr = 2 Then
                    If MyCustomer.CustomField2.Value = SplitGroupText Then
                        Okay = True
                    End If
                ElseIf MemberBoxNbr = 3 Then
                    If MyCustomer.CustomField3.Value = SplitGroupText Then
                        Okay = True
                    End If
                End If
                ' For report "RPTMCH" only the first split part is stored.
                If RptNo = "RPTMCH" And SplitIdx > 0 Then
                    GoTo CheckIfDeleted
                End If

                If Okay = True Then
                    If SplitIdx = 0 Then
                        ' The group ID is taken once, for the card's first part, and the same
                        ' value is used for the later parts.
                        SplGroup = SplitGroupID
                    End If

                    M = SplGroup
                    ' GetSplitDetails updates the emails, phones, group value and SplitIdx from
                    ' the notes. A SplitIdx above 0 means there is another part to store.
                    GetSplitDetails(sEventNotes, sEmails, sPhones, M, SplitIdx)
                    ' A split part with no member name is not stored, and ends the card's parts.
                    If SplitIdx > 0 And sEmails = "" Then
                        GoTo CheckIfDeleted
                    End If
                End If
            End If

            ' Stores the card, or the current split part, with its SplitIdx and group value.
            DT_UpdateMainCustomerArray(TotCardSub, MaxCardSub, sEmails, sPhones, SplitIdx, M)
            ' A positive SplitIdx repeats the stages for the next part of the same card before the
            ' card is counted.
            If SplitCombined = True And SplitIdx > 0 Then
                GoTo ReadNext_Record
            End If
CheckIfDeleted:
            ' Every card examined counts, stored or not, so MemberLimit caps cards read rather
            ' than cards kept. With MemberLimit 50 the loop ends after the 50th card.
            RecCount = RecCount + 1
            Progress.PBar.Value = RecCount
            Application.DoEvents()
            If EscapeKeyPressed = True Then
                Exit For
            End If
            If MemberLimit > 0 And RecCount >= MemberLimit Then
                Exit For
            End If
        Next

        If ShowProgress = True Then
            Progress.Hide()
            Progress.Close()
            ShowProgress = False
        End If

        ' An Escape exit skips the warning and leaves CustomersHaveBeenRead unchanged.
        If EscapeKeyPressed = True Then
            Exit Sub
        End If

        ' The warning is shown only when both MemberWarning and SuppressNoMember are 0. Setting
        ' MemberWarning to -1 afterwards stops it from showing on later reads.
        If SupLinkIdx <> 0 Then
            If MemberWarning = 0 Then
            Else
                GoTo TestSupplierWarning
            End If
            If SuppressNoMember = 0 Then
            Else
                GoTo TestSupplierWarning
            End If
            sX = "Some Card entries do not have a Member Type specified" & vbCrLf
            sX = sX & "Those card entries will not be included"
            iMsgR = MsgBox(sX, MsgBoxStyle.Information, "Missing Member Types")
            MemberWarning = -1
        End If

TestSupplierWarning:

        ' Custom field names found on the cards become the defined names used elsewhere.
        DefinedCustFld1Name = CustomCustField1Name
        DefinedCustFld2Name = CustomCustField2Name
        DefinedCustFld3Name = CustomCustField3Name
        CustomersHaveBeenRead = True
    End Sub

    ''' <summary>
    ''' Resizes every card array to just index 0, which discards the previous contents so the next
    ''' read starts empty.
    ''' </summary>
    Private Sub ClearMainCustArrays()
        MaxCardSub = 0
        ReDim CrdCardStrUID(MaxCardSub)
        ReDim CrdIdent(MaxCardSub)
        ReDim CrdFirstName(MaxCardSub)
        ReDim CrdLastName(MaxCardSub)
        ReDim CrdName(MaxCardSub)
        ReDim CrdIsIndividual(MaxCardSub)
        ReDim CrdList1(MaxCardSub)
        ReDim CrdList2(MaxCardSub)
        ReDim CrdList3(MaxCardSub)
        ReDim CrdField1(MaxCardSub)
        ReDim CrdField2(MaxCardSub)
        ReDim CrdField3(MaxCardSub)
        ReDim CrdIdentifiers(MaxCardSub)
        ReDim CrdEventNote(MaxCardSub)
        ReDim CrdSplitNbr(MaxCardSub)

    End Sub
End Module
