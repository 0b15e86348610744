' Pulls every item price matrix from the AccountRight API, following next-page links until none
' remain, then copies the six price levels of each matched item's QuantityOver-zero selling price
' into the caller's ItemPrices table, using the row that BinarySearch returns for the item's UID
' in AryItemStrUID. FetchPOrder picks a purchase-order reference from card data according to
' POrderSource, including a scan of the card notes.
Option Explicit On

Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services.Inventory

Partial Module ReportINV

    Private Sub ReadItemPrices(ByRef ItemUID() As String, ByRef ItemPrices(,) As Decimal, ByRef TotItemSub As Short)
        Dim I As Short
        Dim service As New ItemPriceMatrixService(APIConfig, Nothing, APITokens)
        Dim read As Version2.PagedCollection(Of Version2.Inventory.ItemPriceMatrix)
        Dim fItemPrices As New Collection
        Dim ItemPrice As Version2.Inventory.ItemPriceMatrix = Nothing
        Dim sPrice As Version2.Inventory.SellingPrice

        RecCount = 0
        Try
            sX = ""
            ' An empty query fetches the first page, and each later page uses the previous page's
            ' NextPageLink query.
            read = service.GetRange(APIDataFile, sX, APICredentials)

            For Each ItemPrice In read.Items
                ' Add item Price to the list
                fItemPrices.Add(ItemPrice)
            Next

            Do Until read.NextPageLink Is Nothing
                read = service.GetRange(APIDataFile, read.NextPageLink.Query, APICredentials)

                For Each ItemPrice In read.Items
                    fItemPrices.Add(ItemPrice)
                Next
            Loop
        Catch ex As Exception
            ' Any API failure stops the routine with Okay cleared and sX holding the message, and
            ' the pages already collected are discarded.
            sX = "No Item Prices found"
            Okay = False
            Exit Sub
        End Try

        For Each ItemPrice In fItemPrices
            If RecCount = 0 Then
                Progress.PBar.Minimum = 1
                ' The maximum comes from the Count reported on the last page read.
                Progress.PBar.Maximum = read.Count.Value
                Progress.Text = "Reading Item Prices"
                Progress.Show()
                ProgressShowing = True
            End If

            sCrtUID = ItemPrice.UID.ToString

            ' See if this one is saved in DataTransfer
            ItemSub = BinarySearch(AryItemStrUID, sCrtUID, TotItemSub)

            ' Only a positive BinarySearch result counts as a match, so items missing from
            ' AryItemStrUID are skipped.
            If ItemSub > 0 Then
                ' Save it locally
                For Each sPrice In ItemPrice.SellingPrices
                    ' Only the selling price whose QuantityOver is 0 is stored, with columns 1 to
                    ' 6 of the item's row holding levels A to F.
                    If sPrice.QuantityOver = 0 Then
                        For I = 1 To 6
                            ' If a level can't be assigned, that column keeps its previous value.
                            Try
                                If I = 1 Then ItemPrices(ItemSub, I) = sPrice.Levels.LevelA
                                If I = 2 Then ItemPrices(ItemSub, I) = sPrice.Levels.LevelB
                                If I = 3 Then ItemPrices(ItemSub, I) = sPrice.Levels.LevelC
                                If I = 4 Then ItemPrices(ItemSub, I) = sPrice.Levels.LevelD
                                If I = 5 Then ItemPrices(ItemSub, I) = sPrice.Levels.LevelE
                                If I = 6 Then ItemPrices(ItemSub, I) = sPrice.Levels.LevelF
                            Catch ex As Exception
                            End Try
                        Next I
                    End If
                Next
            End If
        Next

        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If
    End Sub

    Private Sub FetchPOrder(ByRef CrtSub As Short, ByRef sCrtPO As Object)
        ' Sources are compared as exact strings, so an unrecognised source leaves sCrtPO
        ' unchanged.
        If POrderSource = "" Then sCrtPO = ""
        If POrderSource = "Text" Then sCrtPO = POrderText
        If POrderSource = "F1" Then sCrtPO = CrdField1(CrtSub)
        If POrderSource = "F2" Then sCrtPO = CrdField2(CrtSub)
        If POrderSource = "F3" Then sCrtPO = CrdField3(CrtSub)
        If POrderSource = "Card ID" Then sCrtPO = CrdIdent(CrtSub)
        If POrderSource = "Contact" Then sCrtPO = CrdContact(CrtSub)
        If POrderSource = "Notes" Then
            ' Search in Notes for "Customer PO" text
            sX = CrdNotes(CrtSub)
            N = InStr(UCase(sX), "CUSTOMER PO")
            ' If the phrase is absent, sCrtPO keeps its earlier value.
            If N > 0 Then
                sTxt = ""
                ' Offset 12 skips the 11-character phrase and one separator, so "Customer PO 4512
                ' due" gives N=1 and I=13, and the loop reads "4512" up to the next space.
                I = N + 12
                Do
                    If I > Len(sX) Then Exit Do
                    sChr = Mid(sX, I, 1)
                    If sChr = " " Then Exit Do
                    sTxt = sTxt & sChr
                    I = I + 1
                Loop
                sCrtPO = sTxt

            End If
        End If
    End Sub

End Module
