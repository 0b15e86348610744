' Loads suppliers and inventory items from an AccountRight company file through the AccountRight
' SDK. It gathers the distinct values of their three custom lists into shared parallel arrays:
' CustomListID, CustomListText, CustomListNbr, CustomListName and CustomListType. Each Build
' routine first pages through the whole record set into a Collection, then walks it under the
' Progress form, passing each record's list values and labels to its matching Update routine. The
' Update routine appends only texts not already held for that type. The item builder also picks up
' renamed custom field labels, and both rely on module state set elsewhere: APIConfig, APITokens,
' APIDataFile and APICredentials. A separate helper fills a 26-slot identifier name array.
Imports System
Imports System.Net.Http
Imports System.Web
Imports System.Windows.Forms

Imports Newtonsoft.Json.Linq

Imports MessagingToolkit.QRCode.Codec                       ' QR Code Library 
Imports MessagingToolkit.QRCode.ErrorCorrect

Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.Inventory
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Services.Inventory

Partial Module CommonRoutines

    ''' <summary>
    ''' If any page fails to load, this returns early with Okay set to False, so no list entries are
    ''' added from a partial fetch. Supplier values reach the Update routine only when sListType is
    ''' "S".
    ''' </summary>
    Public Sub BuildAPISupplierCustomLists(ByRef sListType As String, ByRef TotListSub As Short, ByRef MaxListSub As Short)
        Dim iSupplier As PagedCollection(Of Supplier)
        MaxSupplListSub1 = 0
        MaxSupplListSub2 = 0
        MaxSupplListSub3 = 0
        RecCount = 0

        Dim SupplierService = New SupplierService(APIConfig, Nothing, APITokens)
        Dim AllSuppliers As New Collection
        Dim Supplier As Supplier

        Try
            ' An empty query string fetches the first page. Each later page is requested with the
            ' query part of NextPageLink, and the loop stops when the service returns no next
            ' link.
            iSupplier = SupplierService.GetRange(APIDataFile, "", APICredentials)
            For Each Supplier In iSupplier.Items
                AllSuppliers.Add(Supplier)
            Next Supplier
            While iSupplier.NextPageLink IsNot Nothing
                iSupplier = SupplierService.GetRange(APIDataFile, iSupplier.NextPageLink.Query, APICredentials)
                For Each Supplier In iSupplier.Items
                    AllSuppliers.Add(Supplier)
                Next Supplier
            End While
        Catch ex As System.Exception
            ' The message and Okay = False tell the caller nothing was loaded; the exception
            ' detail itself is discarded.
            If sListType = "S" Then sX = "No Suppliers found"
            iMsgR = MsgBox(sX)
            Okay = False
            Exit Sub
        End Try

        For Each Supplier In AllSuppliers
            ' The progress form is set up only on the first record, so with no suppliers it is
            ' never shown, yet CustomListsSupplierLoaded is still set to True.
            If RecCount = 0 Then
                Progress.PBar.Maximum = AllSuppliers.Count
                Progress.Show()
                Progress.Text = "Reading Supplier Custom Lists ..."
                ProgressShowing = True
            End If
            sX1 = ""
            sX2 = ""
            sX3 = ""
            sXA1 = ""
            sXA2 = ""
            sXA3 = ""
            ' Each value and label is read in its own Try, so a supplier whose custom list is
            ' Nothing leaves just that string empty while the others are still read.
            Try
                sX1 = Supplier.CustomList1.Value.ToString
            Catch
            End Try
            Try
                sX2 = Supplier.CustomList2.Value.ToString
            Catch
            End Try
            Try
                sX3 = Supplier.CustomList3.Value.ToString
            Catch
            End Try
            Try
                sXA1 = Supplier.CustomList1.Label.ToString
            Catch
            End Try
            Try
                sXA2 = Supplier.CustomList2.Label.ToString
            Catch
            End Try
            Try
                sXA3 = Supplier.CustomList3.Label.ToString
            Catch
            End Try

            If sListType = "S" Then Call UpdateSupplierCustomlists(sX1, sX2, sX3, sXA1, sXA2, sXA3, XList1ID, XList2ID, XList3ID)

            RecCount = RecCount + 1
            Progress.PBar.Value = RecCount
            ' DoEvents lets the progress bar repaint and the form respond during the loop.
            Application.DoEvents()
        Next Supplier

        CustomListsSupplierLoaded = True
        If ProgressShowing = True Then
            Progress.Hide() : Progress.Close()
            ProgressShowing = False
        End If
    End Sub

    ''' <summary>
    ''' For each of the three slots with non-empty text, this searches existing supplier entries
    ''' ("S") for the same text and appends a new entry only if none matches. Matching ignores the
    ''' slot number, so "Bulk" in list 1 and list 3 yields one entry with Nbr 1. TotListSub,
    ''' MaxListSub and the arrays are not parameters here, so the names visible outside this method
    ''' are used.
    ''' </summary>
    Sub UpdateSupplierCustomlists(ByRef sX1 As String, sX2 As String, sX3 As String,
                                  sXA1 As String, sXA2 As String, sXA3 As String,
                                  XList1ID As Long, XList2ID As Long, XList3ID As Long)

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
                ' This is a linear scan up to TotListSub; with TotListSub at 0 the loop doesn't
                ' run, N stays 0, and the value is added.
                For J = 1 To TotListSub
                    If CustomListType(J) = "S" And CustomListText(J) = sX Then
                        N = J
                        Exit For
                    End If
                Next J

                If N = 0 Then
                    TotListSub = TotListSub + 1
                    ' Arrays grow in steps of 50: with TotListSub 51 and MaxListSub 50, MaxListSub
                    ' becomes 100 and each array is resized to upper bound 100, keeping its
                    ' contents. All five are resized together because they are indexed in
                    ' parallel.
                    If TotListSub > MaxListSub Then
                        MaxListSub = MaxListSub + 50
                        ReDim Preserve CustomListID(MaxListSub)
                        ReDim Preserve CustomListText(MaxListSub)
                        ReDim Preserve CustomListNbr(MaxListSub)
                        ReDim Preserve CustomListName(MaxListSub)
                        ReDim Preserve CustomListType(MaxListSub)
                    End If
                    CustList.Text = sX
                    CustList.Nbr = CShort(I)

                    ' Each is a single-line If, so both assignments after Then apply only for the
                    ' matching slot. ID equals the new array index.
                    If I = 1 Then CustList.Name = sXA1 : CustList.ID = TotListSub
                    If I = 2 Then CustList.Name = sXA2 : CustList.ID = TotListSub
                    If I = 3 Then CustList.Name = sXA3 : CustList.ID = TotListSub

                    CustList.Type = "Supplier"
                    CustomListID(TotListSub) = CustList.ID
                    CustomListText(TotListSub) = CustList.Text
                    CustomListNbr(TotListSub) = CustList.Nbr
                    CustomListName(TotListSub) = CustList.Name
                    CustomListType(TotListSub) = "S"

                    ' This counts newly added supplier entries, not suppliers read.
                    DefineGroupODBC.CustomListsSupplier = DefineGroupODBC.CustomListsSupplier + 1
                End If
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Same paging, early exit and progress flow as the supplier builder, but for inventory items
    ''' and type "I". It also collects custom field labels.
    ''' </summary>
    Sub BuildAPIItemCustomLists(ByRef sListType As String, ByRef TotListSub As Short, ByRef MaxListSub As Short)
        Dim iItem As PagedCollection(Of Item)
        MaxItemListSub1 = 0
        MaxItemListSub2 = 0
        MaxItemListSub3 = 0
        RecCount = 0

        Dim ItemService = New ItemService(APIConfig, Nothing, APITokens)
        Dim AllItems As New Collection
        Dim Item As Item

        Try
            iItem = ItemService.GetRange(APIDataFile, "", APICredentials)
            For Each Item In iItem.Items
                AllItems.Add(Item)
            Next Item
            While iItem.NextPageLink IsNot Nothing
                iItem = ItemService.GetRange(APIDataFile, iItem.NextPageLink.Query, APICredentials)
                For Each Item In iItem.Items
                    AllItems.Add(Item)
                Next Item
            End While
        Catch ex As System.Exception
            If sListType = "I" Then sX = "No Items found"
            iMsgR = MsgBox(sX)
            Okay = False
            Exit Sub
        End Try

        For Each Item In AllItems
            If RecCount = 0 Then
                Progress.PBar.Maximum = AllItems.Count
                Progress.Show()
                Progress.Text = "Reading Item Custom Lists ..."
                ProgressShowing = True
            End If

            sX1 = "" : sX2 = "" : sX3 = "" : sXA1 = "" : sXA2 = "" : sXA3 = ""
            Try
                sX1 = Item.CustomList1.Value.ToString
            Catch
            End Try
            Try
                sX2 = Item.CustomList2.Value.ToString
            Catch
            End Try
            Try
                sX3 = Item.CustomList3.Value.ToString
            Catch
            End Try
            Try
                sXA1 = Item.CustomList1.Label.ToString
            Catch
            End Try
            Try
                sXA2 = Item.CustomList2.Label.ToString
            Catch
            End Try
            Try
                sXA3 = Item.CustomList3.Label.ToString
            Catch
            End Try

            If sListType = "I" Then Call UpdateItemCustomlists(sX1, sX2, sX3, sXA1, sXA2, sXA3, XList1ID, XList2ID, XList3ID)

            ' A label that still equals its default text, such as "Custom Field 1", is ignored;
            ' otherwise it overwrites the stored name. The last item with a renamed label
            ' therefore decides, and a field whose read throws keeps the earlier name.
            Try
                sX = Item.CustomField1.Label.ToString
                If sX <> "Custom Field 1" Then CustomItemField1Name = sX
            Catch ex As System.Exception
            End Try
            Try
                sX = Item.CustomField2.Label
                If sX <> "Custom Field 2" Then CustomItemField2Name = sX
            Catch ex As Exception
            End Try
            Try
                sX = Item.CustomField3.Label
                If sX <> "Custom Field 3" Then CustomItemField3Name = sX
            Catch ex As Exception
            End Try

            RecCount = RecCount + 1
            Progress.PBar.Value = RecCount
            Application.DoEvents()
        Next Item

        CustomListsItemLoaded = True
        If ProgressShowing = True Then
            Progress.Hide() : Progress.Close()
            ProgressShowing = False
        End If

        ' These are copied after the loop; with no items they take whatever CustomItemField names
        ' were held before.
        DefinedItemFld1Name = CustomItemField1Name
        DefinedItemFld2Name = CustomItemField2Name
        DefinedItemFld3Name = CustomItemField3Name

    End Sub

    ''' <summary>
    ''' This is the item counterpart of UpdateSupplierCustomlists. Entries are matched only against
    ''' type "I", so the same text can be stored once as a supplier entry and once as an item entry.
    ''' </summary>
    Sub UpdateItemCustomlists(ByRef sX1 As String, sX2 As String, sX3 As String,
                              sXA1 As String, sXA2 As String, sXA3 As String,
                              XList1ID As Long, XList2ID As Long, XList3ID As Long)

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
                For J = 1 To TotListSub
                    If CustomListType(J) = "I" And CustomListText(J) = sX Then
                        N = J
                        Exit For
                    End If
                Next J

                If N = 0 Then
                    TotListSub = TotListSub + 1
                    If TotListSub > MaxListSub Then
                        MaxListSub = MaxListSub + 50
                        ReDim Preserve CustomListID(MaxListSub)
                        ReDim Preserve CustomListText(MaxListSub)
                        ReDim Preserve CustomListNbr(MaxListSub)
                        ReDim Preserve CustomListName(MaxListSub)
                        ReDim Preserve CustomListType(MaxListSub)
                    End If
                    CustList.Text = sX
                    CustList.Nbr = CShort(I)

                    If I = 1 Then CustList.Name = sXA1 : CustList.ID = TotListSub
                    If I = 2 Then CustList.Name = sXA2 : CustList.ID = TotListSub
                    If I = 3 Then CustList.Name = sXA3 : CustList.ID = TotListSub

                    CustList.Type = "Item"
                    CustomListID(TotListSub) = CustList.ID
                    CustomListText(TotListSub) = CustList.Text
                    CustomListNbr(TotListSub) = CustList.Nbr
                    CustomListName(TotListSub) = CustList.Name
                    CustomListType(TotListSub) = "I"

                    DefineGroupODBC.CustomListsItem = DefineGroupODBC.CustomListsItem + 1
                End If
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Fills slots 1 to 26 with "Identifier A" through "Identifier Z"; Chr(64 + N) gives A for N =
    ''' 1 and Z for N = 26. IDFValue needs an upper bound of at least 26, and slot 0 is left
    ''' unchanged.
    ''' </summary>
    Public Sub SetupIdentifiers(ByRef IDFValue() As String)

        For N = 1 To 26
            IDFValue(N) = "Identifier " & Chr(64 + N)
        Next N
    End Sub

End Module
