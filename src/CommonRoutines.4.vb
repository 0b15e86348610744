' Fetches the company file's custom lists and customer cards from the AccountRight API and loads
' them into shared parallel arrays (CustomListID, CustomListText, CustomListNbr, CustomListName,
' CustomListType). Each array is indexed from 1 up to TotListSub, grows in steps of 50, and slot 0
' is never filled. GetCustomLists rebuilds the arrays from the custom list service, and
' SetupCustomLists then derives the member box and list names from them.
' BuildAPICustomerCustomLists scans every customer and passes the values of active, non-excluded
' customers to UpdateCustomerCustomlists, which appends any customer list value not already held.
Imports System.IO
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports VB = Microsoft.VisualBasic

Partial Module CommonRoutines
    ''' <summary>
    ''' Sizes the three contact log arrays to the current card count (TotCardSub) and sets both the
    ''' total and the maximum to that count. It reads no log data; callers fill the slots
    ''' afterwards.
    ''' </summary>
    Public Sub ReadContactLogs(ByRef CLCardRecUID() As String, ByRef CLDate() As String, ByRef CLNotes() As String, ByRef TotCLSub As Short, ByRef MaxCLSub As Short)
        TotCLSub = 0
        TotCLSub = CShort(TotCardSub)
        MaxCLSub = TotCLSub
        ReDim CLCardRecUID(TotCLSub)
        ReDim CLDate(TotCLSub)
        ReDim CLNotes(TotCLSub)
    End Sub

    Public Sub SetupCustomLists()

        AllEntries = 0
        ' This call rebuilds every custom list array from the API before the scan below, so any
        ' earlier contents are replaced.
        GetCustomLists(AllEntries, "", TotListSub, MaxListSub)

        TotMemberTypes = 0
        For I = 1 To TotListSub
            ' Only entries whose one-letter type matches CardType count. For those, the entry's
            ' list number (1 to 3) decides whether it belongs to the member box and which display
            ' name it supplies.
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = MemberBoxNbr Then
                    ' TotMemberTypes counts every value in the member box list. SplitGroupID
                    ' records the ID of the value whose text equals SplitGroup.
                    TotMemberTypes = CShort(TotMemberTypes _
                                      + 1)
                    MemberBoxName = CustomListName(I)
                    If CustomListText(I) = SplitGroup Then
                        SplitGroupID = CustomListID(I)
                    End If
                End If
                If CustomListNbr(I) = 1 Then CustomList1Name = CustomListName(I)
                If CustomListNbr(I) = 2 Then CustomList2Name = CustomListName(I)
                If CustomListNbr(I) = 3 Then CustomList3Name = CustomListName(I)
            End If
        Next I
        ' A list that returned no entries keeps an empty name, so it falls back to its default
        ' label.
        If CustomList1Name = "" Then CustomList1Name = "Custom List 1"
        If CustomList2Name = "" Then CustomList2Name = "Custom List 2"
        If CustomList3Name = "" Then CustomList3Name = "Custom List 3"
    End Sub
    Public Sub GetCustomLists(ByRef AllEntries As Short, ByRef sListType As String, ByRef TotListSub As Short, ByRef MaxListSub As Short)

        TotListSub = 0
        MaxListSub = 0

        ' Resizing with MaxListSub at 0 leaves only the unused slot 0, which empties the arrays.
        ' The first append below then grows them to 50.
        ReDim CustomListID(MaxListSub)
        ReDim CustomListText(MaxListSub)
        ReDim CustomListNbr(MaxListSub)
        ReDim CustomListName(MaxListSub)
        ReDim CustomListType(MaxListSub)

        Dim CustomerCustomListCollection As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Company.CustomList)

        Dim customListService = _
                    New MYOB.AccountRight.SDK.Services.Company.CustomListService(APIConfig, credentialFactory:= _
            Nothing, tokenService:=APITokens)
        Dim CustomerCustomListValues As VB.Collection = New VB.Collection

        Dim Customer As MYOB.AccountRight.SDK.Contracts.Version2.Company.CustomList = New MYOB.AccountRight.SDK.Contracts.Version2.Company.CustomList

        PageTopV = 100
        ' The skip starts at -100 because it is increased before each request, so the first page
        ' asks for $skip=0. The pages after that ask for 100, 200 and so on.
        PageSkipV = -100
        Do
            Try
                PageSkipV = PageSkipV + 100
                sX = "?$top=" + CStr(PageTopV) & "&$skip=" + CStr(PageSkipV)
                CustomerCustomListCollection = customListService.GetRange(APIDataFile, sX, APICredentials)

                ' Paging stops at the first empty page rather than by following NextPageLink.
                If CustomerCustomListCollection.Items.Count = 0 Then Exit Do 'reached the end

                For Each Customer In CustomerCustomListCollection.Items
                    CustomerCustomListValues.Add(Customer)
                Next
            Catch ex As Exception
                sX = "Error while reading Customer Lists: " + vbNewLine
                sX = sX + SelreliaExceptionInterpreter.InterpretMYOBException(ex)
                ' After a timeout the user chooses whether to retry. Any other error ends the
                ' read. In both cases Okay is cleared and nothing further is loaded.
                If TimeOutError Then
                    sX = sX & "  Do you wish to continue? "
                    iMsgR = CShort(MsgBox(sX, MsgBoxStyle.YesNo, "An Error has occured"))
                    If iMsgR = MsgBoxResult.No Then
                        EscapeKeyPressed = True
                    End If
                Else
                    MessageBox.Show(sX, "An Error has occured ")
                    EscapeKeyPressed = True
                End If
                If EscapeKeyPressed Then
                    ReadingDBase.Close()
                    Okay = False
                    Exit Sub
                Else
                    ' A retry restarts paging from the first page and drops what was collected, so
                    ' no page is added twice.
                    PageTopV = 100
                    PageSkipV = -100
                    TimeOutError = False
                    CustomerCustomListValues.Clear()  'Clear out collection and start again as ms clears the LastPageLink if an error occurs in the loop
                End If
            End Try
        Loop

        ReadingDBase.Close()

        RecCount = 0
        For Each Customer In CustomerCustomListValues

            ' The progress bar opens on the first list only, so a company with no custom lists
            ' never shows it. Its maximum is the number of lists, not the number of values.
            If RecCount = 0 Then
                ReadingDBase.Close()
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = CustomerCustomListValues.Count
                Progress.Show()
                Progress.Text = "Reading Custom Lists ..."
                ProgressShowing = True
            End If

            sX1 = ""
            ' Any list type other than Item, Customer or Supplier is stored with an empty type
            ' letter, so SetupCustomLists never matches it to a card type.
            If Customer.ListType.ToString = "Item" Then
                sX1 = "I"
            End If
            If Customer.ListType.ToString = "Customer" Then
                sX1 = "C"
            End If
            If Customer.ListType.ToString = "Supplier" Then
                sX1 = "S"
            End If

            N = Customer.Values.Count
            For I = 0 To N - 1
                ' Each value of a list becomes its own entry. For example, a Customer list at
                ' ListIndex 0 with values A and B adds two "C" entries numbered 1, with texts A
                ' and B.
                TotListSub = CShort(TotListSub + 1)
                ' The arrays grow by 50 whenever the next index would pass the end. For example,
                ' entry 1 raises MaxListSub from 0 to 50, and entry 51 raises it to 100.
                If TotListSub > MaxListSub Then
                    MaxListSub = CShort(MaxListSub + 50)
                    ReDim Preserve CustomListID(MaxListSub)
                    ReDim Preserve CustomListText(MaxListSub)
                    ReDim Preserve CustomListNbr(MaxListSub)
                    ReDim Preserve CustomListName(MaxListSub)
                    ReDim Preserve CustomListType(MaxListSub)
                End If
                CustomListType(TotListSub) = sX1
                CustomListID(TotListSub) = TotListSub
                ' ListIndex from the API starts at 0. Adding 1 gives the 1-to-3 numbering that
                ' SetupCustomLists compares against MemberBoxNbr.
                CustomListNbr(TotListSub) = CShort(Customer.ListIndex + 1)
                CustomListName(TotListSub) = Customer.ListName
                CustomListText(TotListSub) = Customer.Values(I).Value.ToString
            Next
            RecCount = RecCount + 1
            Progress.PBar.Value = RecCount
        Next

        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If

        If TotListSub > 0 Then CustomListsRead = True

    End Sub
    ''' <summary>
    ''' Reads every customer card. The member box value of each card decides whether the card is
    ''' excluded. Active, non-excluded cards supply new customer list entries and custom field
    ''' labels.
    ''' </summary>
    Public Sub BuildAPICustomerCustomLists(ByRef sListType As String, ByRef TotListSub As Short, ByRef MaxListSub As Short)

        MaxCustListSub1 = 0
        MaxCustListSub2 = 0
        MaxCustListSub3 = 0
        RecCount = 0

        ReadingDBase.LblAction.Text = "Requesting Custom List details ..."
        ReadingDBase.Show()

        Dim Customer As MYOB.AccountRight.SDK.Contracts.Version2.Contact.Customer
        Dim PagedCollection As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.Contact.Customer)

        Dim customerService = _
                    New MYOB.AccountRight.SDK.Services.Contact.CustomerService(APIConfig, credentialFactory:= _
            Nothing, tokenService:=APITokens)
        Dim CustomerValues As VB.Collection = New VB.Collection

        Try
            ' The first request uses an empty query. Later pages are taken from NextPageLink until
            ' none is returned. Any failure abandons the whole read with Okay set to False.
            PagedCollection = customerService.GetRange(APIDataFile, "", APICredentials)
            For Each Customer In PagedCollection.Items
                CustomerValues.Add(Customer)
            Next

            'Now loop through all remaining Customer pages and add the Values to the collection
            While (PagedCollection.NextPageLink IsNot Nothing)
                PagedCollection = customerService.GetRange(APIDataFile, PagedCollection.NextPageLink.Query, APICredentials)
                For Each Customer In PagedCollection.Items
                    CustomerValues.Add(Customer)
                Next
            End While

        Catch ex As Exception
            sX = "Error while reading Customer Lists: " + vbNewLine
            sX = sX + SelreliaExceptionInterpreter.InterpretMYOBException(ex)
            ReadingDBase.Close()
            iMsgR = CShort(MsgBox(sX, MsgBoxStyle.OkOnly))
            Okay = False
            Exit Sub
        End Try

        For Each Customer In CustomerValues

            If RecCount = 0 Then
                ReadingDBase.Close()
                Progress.PBar.Minimum = 0
                Progress.PBar.Maximum = CustomerValues.Count
                Progress.Show()
                Progress.Text = "Reading Member Custom Lists ..."
                ProgressShowing = True
            End If

            sX1 = ""
            sX2 = ""
            sX3 = ""
            sXA1 = ""
            sXA2 = ""
            sXA3 = ""

            ' A customer with no value or label set on a list fails these reads. The Try blocks
            ' leave the matching string empty instead, and empty values are skipped later.
            Try
                sX1 = Customer.CustomList1.Value.ToString
            Catch
            End Try

            Try
                sX2 = Customer.CustomList2.Value.ToString
            Catch
            End Try

            Try
                sX3 = Customer.CustomList3.Value.ToString
            Catch
            End Try

            Try
                sXA1 = Customer.CustomList1.Label.ToString
            Catch
            End Try

            Try
                sXA2 = Customer.CustomList2.Label.ToString
            Catch
            End Try

            Try
                sXA3 = Customer.CustomList3.Label.ToString
            Catch
            End Try

            ' Okay starts from the card's active flag and is then cleared by the exclusion check.
            ' An inactive card never reaches UpdateCustomerCustomlists, even when
            ' IncludeExcludedMembers is set.
            If Customer.IsActive Then
                Okay = True
            Else
                Okay = False
            End If
            ' Only the list selected by MemberBoxNbr is compared with the exclusion codes. For
            ' example, with MemberBoxNbr 2 and an exclusion "X", any card whose CustomList2 value
            ' is "X" is dropped.
            For ExcludeSub = 1 To MaxExcludeSub
                If Not IncludeExcludedMembers Then
                    If ExcludeMemberType(ExcludeSub) <> "" Then
                        If MemberBoxNbr = 1 And ExcludeMemberType(ExcludeSub) = sX1 Then
                            Okay = False
                        End If
                        If MemberBoxNbr = 2 And ExcludeMemberType(ExcludeSub) = sX2 Then
                            Okay = False
                        End If
                        If MemberBoxNbr = 3 And ExcludeMemberType(ExcludeSub) = sX3 Then
                            Okay = False
                        End If
                    End If
                End If
            Next ExcludeSub

            ' Values are merged only when the caller asked for customer lists ("C").
            If sListType = "C" And Okay Then
                UpdateCustomerCustomlists(sX1, sX2, sX3, sXA1, sXA2, sXA3, XList1ID, XList2ID, XList3ID)
            End If

            'Check if custom field names and case as defined in the company data file
            Try
                ' A label that differs from the default is stored as the field's name. Each later
                ' card with a non-default label overwrites the stored name, so the last such card
                ' decides it.
                sX = Customer.CustomField1.Label.ToString
                If sX <> "Custom Field 1" Then
                    CustomCustField1Name = sX
                End If
            Catch ex As Exception
            End Try
            Try
                sX = Customer.CustomField2.Label
                If sX <> "Custom Field 2" Then
                    CustomCustField2Name = sX
                End If
            Catch ex As Exception
            End Try
            Try
                sX = Customer.CustomField3.Label
                If sX <> "Custom Field 3" Then
                    CustomCustField3Name = sX
                End If
            Catch ex As Exception
            End Try
            RecCount = RecCount + 1
            Progress.PBar.Value = RecCount
            ' DoEvents lets a pending Escape key press set EscapeKeyPressed, which stops the scan
            ' early.
            Application.DoEvents()
            If EscapeKeyPressed Then
                Exit For
            End If
        Next

        ReadingDBase.Close()
        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If
        ' A cancelled scan leaves the loaded flag and the defined field names untouched. Callers
        ' therefore still see the values from before the scan.
        If EscapeKeyPressed Then Exit Sub
        CustomListsCustomerLoaded = True
        DefinedCustFld1Name = CustomCustField1Name
        DefinedCustFld2Name = CustomCustField2Name
        DefinedCustFld3Name = CustomCustField3Name
    End Sub

    ''' <summary>
    ''' Appends each non-empty customer list value to the shared arrays unless a "C" entry with the
    ''' same text already exists. It also increments DefineGroupODBC.CustomListsCustomer for each
    ''' value it adds.
    ''' </summary>
    Public Sub UpdateCustomerCustomlists(ByRef sX1 As String,
                                         sX2 As String,
                                         sX3 As String,
                                         sXA1 As String,
                                         sXA2 As String,
                                         sXA3 As String,
                                         XList1ID As Long,
                                         XList2ID As Long,
                                         XList3ID As Long)

        XList1ID = 0
        XList2ID = 0
        XList3ID = 0
        sX = ""
        For I = 1 To 3
            If I = 1 Then sX = sX1
            If I = 2 Then sX = sX2
            If I = 3 Then sX = sX3
            If sX <> "" Then
                N = 0
                ' The search compares text only, not list number. A value already stored under any
                ' customer list is therefore not added again for another list.
                For J = 1 To TotListSub
                    If CustomListType(J) = "C" And CustomListText(J) = sX Then
                        N = J
                        Exit For
                    End If
                Next

                ' A new entry is built in the shared CustList record and then copied into the
                ' arrays at the next index. That index also becomes its ID, and the entry is
                ' numbered by the position of its list, 1 to 3.
                If N = 0 Then
                    TotListSub = CShort(TotListSub + 1)
                    If TotListSub > MaxListSub Then
                        MaxListSub = CShort(MaxListSub + 50)
                        ReDim Preserve CustomListID(MaxListSub)
                        ReDim Preserve CustomListText(MaxListSub)
                        ReDim Preserve CustomListNbr(MaxListSub)
                        ReDim Preserve CustomListName(MaxListSub)
                        ReDim Preserve CustomListType(MaxListSub)
                    End If
                    ' The arrays store type "C", not the "Customer" value held in CustList.Type,
                    ' so that the search above and SetupCustomLists can match the entry.
                    CustList.Text = sX
                    CustList.Nbr = CShort(I)
                    If I = 1 Then
                        CustList.Name = sXA1
                        CustList.ID = TotListSub
                        CustomerCustomList1Name = sXA1
                    End If
                    If I = 2 Then
                        CustList.Name = sXA2
                        CustList.ID = TotListSub
                        CustomerCustomList2Name = sXA2
                    End If
                    If I = 3 Then
                        CustList.Name = sXA3
                        CustList.ID = TotListSub
                        CustomerCustomList3Name = sXA3
                    End If
                    CustList.Type = "Customer"

                    CustomListID(TotListSub) = CustList.ID
                    CustomListText(TotListSub) = CustList.Text
                    CustomListNbr(TotListSub) = CustList.Nbr
                    CustomListName(TotListSub) = CustList.Name
                    CustomListType(TotListSub) = "C"

                    DefineGroupODBC.CustomListsCustomer = CShort(DefineGroupODBC.CustomListsCustomer + 1)
                End If
            End If
        Next

    End Sub

End Module
