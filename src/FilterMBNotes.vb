''' <summary>
''' The form lets the user narrow a notes report by note type and by one of up to three custom
''' lists, and choose a sort order. On load it fills the type combo with the distinct types found in
''' ReportNOTES, fills each list combo with the custom-list entries matching CardType, and restores
''' the sort options from the shared Sort flags. The OK handler writes the choices back into shared
''' globals (SelectionBasis, ReqdCategory values, Sort flags), then shows PrintOptions modally. It
''' closes only if ExitOkay is True when that dialog returns. Cancel clears ExitOkay, Escape simply
''' closes, and F1 opens context help.
''' </summary>
Public Class FilterMBNotes
    ''' <summary>
    ''' Distinct note types are held at indices 1 to TotalTypes, with index 0 unused and a ceiling
    ''' of 100 types.
    ''' </summary>
    Dim NoteType(100) As String
    Dim TotalTypes As Short

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ReDim NoteType(100)
        TotalTypes = 0
        ' Duplicates are filtered by a linear search. For example, types A, B, A give the items "
        ' All Types" (ID 0), A (ID 1) and B (ID 2). Once 100 distinct types exist, any new type is
        ' dropped silently.
        For I = 1 To TotNoteSub
            sX = ReportNOTES.NoteType(I)
            If I = 1 Then
                ' The " All Types" item is added only on the first pass, so when TotNoteSub is 0
                ' the combo stays empty.
                CmbType.Items.Add(New DataTransfer.cLstItem(" All Types", 0))
            End If
            K = 0
            For J = 1 To TotalTypes
                If NoteType(J) = sX Then
                    K = J
                    Exit For
                End If
            Next
            If K = 0 Then
                If TotalTypes < 100 Then
                    TotalTypes = TotalTypes + 1
                    NoteType(TotalTypes) = sX
                    CmbType.Items.Add(New DataTransfer.cLstItem(sX, TotalTypes))
                End If
            End If
        Next
        CmbType.Text = " All Types"
        'Now setup 3 Custom lists.
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        sList1Hdg = ""
        sList2Hdg = ""
        sList3Hdg = ""
        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()
        ' An entry's CustomListNbr decides which combo receives it. The first entry of each list
        ' supplies that list's heading and inserts " All entries" with ID 0. Every other item
        ' carries I, its index into the custom-list arrays, which OK later passes to CustomListID.
        For I = 1 To TotListSub
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    If NbrLst1 = 0 Then
                        sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New DataTransfer.cLstItem(" All entries", 0))
                    End If
                    CmbList1.Items.Add(New DataTransfer.cLstItem(CustomListText(I), I))
                    NbrLst1 = NbrLst1 + 1
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New DataTransfer.cLstItem(" All entries", 0))
                    End If
                    CmbList2.Items.Add(New DataTransfer.cLstItem(CustomListText(I), I))
                    NbrLst2 = NbrLst2 + 1
                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New DataTransfer.cLstItem(" All entries", 0))
                    End If
                    CmbList3.Items.Add(New DataTransfer.cLstItem(CustomListText(I), I))
                    NbrLst3 = NbrLst3 + 1
                End If
            End If
        Next
        ' Items(0) throws when a list got no entries. The catch disables that combo and its option
        ' so the empty list cannot be chosen.
        Try
            If CmbList1.Items(0).ToString <> "" Then
                CmbList1.Text = CmbList1.Items(0).ToString
            End If
        Catch ex As Exception
            CmbList1.Enabled = False
            Opt1.Enabled = False
        End Try
        Try
            If CmbList2.Items(0).ToString <> "" Then
                CmbList2.Text = CmbList2.Items(0).ToString
            End If
        Catch ex As Exception
            CmbList2.Enabled = False
            Opt2.Enabled = False
        End Try
        Try
            If CmbList3.Items(0).ToString <> "" Then
                CmbList3.Text = CmbList3.Items(0).ToString
            End If
        Catch ex As Exception
            CmbList3.Enabled = False
            Opt3.Enabled = False
        End Try
        ' Lists with no entries fall back to generic headings.
        If sList1Hdg = "" Then
            sList1Hdg = "Custom List 1"
        End If
        If sList2Hdg = "" Then
            sList2Hdg = "Custom List 2"
        End If
        If sList3Hdg = "" Then
            sList3Hdg = "Custom List 3"
        End If
        LblList1.Text = sList1Hdg
        LblList2.Text = sList2Hdg
        LblList3.Text = sList3Hdg
        ' The field headings get defaults here but are not displayed on this form.
        If sField1Hdg = "" Then
            sField1Hdg = "Custom Field 1"
        End If
        If sField2Hdg = "" Then
            sField2Hdg = "Custom Field 2"
        End If
        If sField3Hdg = "" Then
            sField3Hdg = "Custom Field 3"
        End If
        'Update Sort options
        OptNbr.Checked = True
        If SortByName Then
            OptName.Checked = True
        End If
        If SortByMemberType Then
            OptMemberType.Checked = True
        End If
        If SortbyDate Then
            OptDate.Checked = True
        End If
        If SortByNoteType Then
            OptNoteType.Checked = True
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' ExitOkay False tells the caller the filter was cancelled.
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click

        ' When no type was picked this is the " All Types" text.
        SelectionBasis = CmbType.Text
        ' The filter cannot proceed without a note file, so the form stays open.
        If ExcelNotePath = "" Or ExcelNoteFile = "" Then
            sTxt = "Please select a Note file to use"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Note filerequired")
            Exit Sub
        End If
        ' With no list item selected, iListIndex is reset to 0 and ReqdCategoryID keeps its
        ' previous value. Choosing " All entries" gives ItemID 0, so CustomListID(0) is read.
        If Opt1.Checked Then
            ReqdCategoryNo = 1
            ReqdCategoryListName = CustomerCustomList1Name
            iListIndex = CmbList1.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked Then
            ReqdCategoryNo = 2
            ReqdCategoryListName = CustomerCustomList2Name
            iListIndex = CmbList2.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                sItem = CmbList2.Items.Item(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked Then
            ReqdCategoryNo = 3
            ReqdCategoryListName = CustomerCustomList3Name
            iListIndex = CmbList3.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                sItem = CmbList3.Items.Item(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        ' A chosen list with category ID 0 means no narrowing. Answering No returns to the form so
        ' a selection can be made.
        If ReqdCategoryNo > 0 And ReqdCategoryID = 0 Then
            sX = ReqdCategoryListName & "s"
            sTxt = "As no Custom List setting has been selected, ALL " & sX & " will be included." & vbCrLf
            sTxt = sTxt & "     Do you wish to continue?"
            N = MsgBox(sTxt, MsgBoxStyle.YesNo, "Custom List required")
            If N = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' All flags are cleared before one is set from the checked option, so stale choices from
        ' an earlier run cannot survive.
        SortbyCustID = False
        SortByName = False
        SortByMemberType = False
        SortbyDate = False
        SortByNoteType = False
        If OptNbr.Checked Then
            SortbyCustID = True
        End If
        If OptName.Checked Then
            SortByName = True
        End If
        If OptMemberType.Checked Then
            SortByMemberType = True
        End If
        If OptDate.Checked Then
            SortbyDate = True
        End If
        If OptNoteType.Checked Then
            SortByNoteType = True
        End If

        ' Disposing after the modal dialog means the next use of the default PrintOptions instance
        ' builds a new form.
        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        ' If PrintOptions returns with ExitOkay False, this form stays open for further changes.
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub FilterMBNotes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            ' The help context is assigned before HtmlHelp opens the topic for HelpContextID.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub

End Class
