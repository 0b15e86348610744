Option Strict Off
Option Explicit On

Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Services.Sale
Imports MYOB.AccountRight.SDK
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq


Partial Module CommonRoutines

    '=================================================
    'Split the Invoice or Quote xml Notes, if present,
    'into the Name and Group
    Private Sub GetSplitDetails(ByRef sXNotes As String, ByRef sXMbrName As String,
                                ByRef sXMbrGroup As String, ByRef GroupID As Integer, ByRef MemberNbr As Short)

        sXMbrName = ""
        sXMbrGroup = ""

        ' Clearing the notes when no MemberName is present tells a repeating caller there are no
        ' more members. The caller's GroupID is left as it was.
        M = InStr(sXNotes, "MemberName")
        If M = 0 Then
            sXNotes = ""
            Exit Sub
        End If

        ' Skips the 10-character label plus one separator, so "MemberName:Fred" leaves "Fred...".
        sXNotes = Mid(sXNotes, M + 11)
        ' Without a line end the name is not taken and MemberNbr is not incremented.
        N = InStr(sXNotes, vbCr)
        If N > 0 Then
            sXMbrName = Mid(sXNotes, 1, N - 1)

            ' Only continue when text remains after the line break.
            If N + 2 < Len(sXNotes) Then
                ' Skips the carriage return and the one character after it.
                sXNotes = Mid(sXNotes, N + 2)
                M = InStr(sXNotes, "MemberGroup")
                If M > 0 Then
                    ' Skips the 11-character label plus one separator.
                    sXNotes = Mid(sXNotes, M + 12)
                    N = InStr(sXNotes, vbCr)
                    If N > 0 Then
                        'see if we can find the Group
                        sX = UCase(Mid(sXNotes, 1, N - 1))
                        ' GroupID is reset only when a group line is found.
                        GroupID = 0
                        For J = 1 To TotListSub
                            ' Only custom list entries of type "C" for the member box are
                            ' considered. The match ignores case.
                            If CustomListType(J) = "C" And
                                CustomListNbr(J) = MemberBoxNbr Then
                                If UCase(CustomListText(J)) = sX Then
                                    GroupID = CustomListID(J)
                                    Exit For
                                End If
                            End If
                        Next J
                        ' The group text keeps the case used in the notes, and only when a
                        ' matching list entry exists.
                        If GroupID > 0 Then sXMbrGroup = Mid(sXNotes, 1, N - 1)

                        ' The notes are consumed, so the next call starts at the following member.
                        sXNotes = Mid(sXNotes, N + 2)
                        'Member details end with the MemberGroup line
                        'relagating any further details to the Comments details
                    End If
                Else
                End If
            End If

            'There can be a number of Members in the Invoice Comments
            'Increment the Member Number for subsequent member details
            MemberNbr += 1
        Else
            Exit Sub
        End If

    End Sub

    Public Sub ConvertAssociates(ByRef CustAssocFieldBox As Short,
                                 ByRef CrdCardStrUID() As String, ByRef CrdIdent() As String,
                                 ByRef CrdField1() As String, ByRef CrdField2() As String,
                                 ByRef CrdField3() As String, ByRef TotCardSub As Short)

        ' Index 0 is unused, because the loops below start at 1.
        ReDim MemPrimaryUID(TotCardSub)
        ReDim MemAssocUID(TotCardSub, MaxAssocSub)

        N = 0
        'use this routine to convert Associates in the Custom Field Box specified
        'scan each CardFile Contact using the API

        Dim sCustUID As String
        Dim ApiCustomer As CustomerService
        Dim allCustomers As PagedCollection(Of Customer)
        ApiCustomer = New CustomerService(APIConfig, Nothing, APITokens)

        Dim myneCustomer As Customer
        Dim myList As New List(Of Customer)
        Dim customers As Customer()
        Dim CustIdx As Integer
        Dim miscontacts As Customer()
        Dim K As Integer

        RecCount = 0
        Try
            ' Every page is collected before sorting, so the list holds all customers.
            allCustomers = ApiCustomer.GetRange(APIDataFile, "", APICredentials)

            customers = allCustomers.Items
            For CustIdx = 0 To customers.Length - 1
                myneCustomer = customers(CustIdx)
                myList.Add(myneCustomer)
            Next
            While Not allCustomers.NextPageLink Is Nothing
                allCustomers = ApiCustomer.GetRange(APIDataFile, allCustomers.NextPageLink.Query, APICredentials)
                miscontacts = allCustomers.Items
                For K = 0 To miscontacts.Length - 1
                    myneCustomer = miscontacts(K)
                    myList.Add(myneCustomer)
                Next
            End While
            myList.Sort(New CustomerSorter())
        Catch miaex As Exception
            sX = "No Customers found"
            iMsgR = MsgBox(sX)

            Okay = False
            Exit Sub
        End Try

        For Each myneCustomer In myList
            If RecCount = 0 Then
                Progress.PBar.Minimum = 1
                Progress.PBar.Maximum = allCustomers.Count.Value
                Progress.Text = "Reading Member details"
                Progress.Show()
                ProgressShowing = True
            End If
            ' This loop runs once, as a block that Exit Do can leave early. The progress update
            ' below still runs for every customer.
            Do While True
                If Not myneCustomer.IsActive Then Exit Do

                sCustUID = myneCustomer.UID.ToString()
                CardSub = BinarySearch(CrdCardStrUID, sCustUID, TotCardSub)
                'assuming we are using custom list
                If CustAssocFieldBox = 1 Then sX = myneCustomer.CustomField1.Value
                If CustAssocFieldBox = 2 Then sX = myneCustomer.CustomField2.Value
                If CustAssocFieldBox = 3 Then sX = myneCustomer.CustomField3.Value
                'but could be configured  to use member-nbr-in-comments option.
                'For simplicity only handle custom list option

                sTxt = myneCustomer.LastName
                If sX = "" Then Exit Do    ' no member nbr here

                'test to see if Member Nbr exists in CARDFILE
                CardSub = 0
                ' The custom field value is matched against the member identifiers, taking the
                ' first match.
                For I = 1 To TotCardSub
                    If CrdIdent(I) = sX Then
                        CardSub = I
                        Exit For
                    End If
                Next I
                If CardSub <= 0 Then Exit Do    'probably just a contact and not a member

                'We have a record to be written to the Associates keep file.
                XCardUID = CrdCardStrUID(CardSub)
                MemPrimaryUID(CardSub) = XCardUID
                ' Each associate goes into the first empty slot. If all TotAssocSub slots are
                ' full, it is not recorded.
                For J = 1 To TotAssocSub
                    If MemAssocUID(CardSub, J) = "" Then
                        MemAssocUID(CardSub, J) = sCustUID
                        Exit For
                    End If
                Next J

                Exit Do    'Get out
            Loop

            RecCount = RecCount + 1
            Progress.PBar.Value = RecCount    'do progress thing.
            System.Windows.Forms.Application.DoEvents()
            If EscapeKeyPressed = True Then Exit For    'user pressed Escape

        Next myneCustomer
        ' Escape skips writing the file, and CustAssocFieldBox keeps its value.
        If EscapeKeyPressed = True Then GoTo AssocGone  'If user pressing Escape key, then finished.

        WriteAssocFile(MemPrimaryUID, MemAssocUID)

        If CustAssocFieldBox = 1 Then sX = 1
        If CustAssocFieldBox = 2 Then sX = 2
        If CustAssocFieldBox = 3 Then sX = 3

        sTxt = "Membership Manager now keeps Associate records outside the MYOB file." & vbCrLf & vbCrLf
        sTxt += "This will free up CustomField" & sX & " for you to use." & vbCrLf & vbCrLf
        sTxt += "Associate records are now kept in the Associate text file." & vbCrLf & vbCrLf
        I = MsgBox(sTxt, , "Associate records")
        ' Zero tells the caller the custom field no longer holds associates.
        CustAssocFieldBox = 0

AssocGone:
        Exit Sub

    End Sub


End Module
