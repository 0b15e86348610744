''' <summary>
''' Dialog that lets the user choose a "from" entry and a "to" entry within one of three custom
''' lists for the current card type, and leaves the choice in shared variables. On load it reads the
''' extra customer details if that has not been done, fills both combo boxes for list 1, captions
''' the option buttons from the list headings and copies CheckZeroBalance into the checkbox. The
''' option buttons set SelectedList and rebuild both combos through LoadLists. The OK handler checks
''' the two choices, stores their IDs and text, and writes CheckZeroBalance back before setting
''' ExitOkay True; Command1 sets it False.
''' </summary>
Public Class ChangeLists
    ''' <summary>
    ''' Filled by the OK handler from CustomListID, indexed by the array position carried in the
    ''' chosen combo item.
    ''' </summary>
    Dim FromListID As Short
    Dim ToListID As Short
    Private Sub ChangeLists_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CustomersExtraRead = False Then
            ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        End If
        ' LoadLists must run before the captions below, because it fills sList1Hdg to sList3Hdg
        ' from the matching entries of all three lists, not just the selected one.
        SelectedList = 1
        LoadLists()
        sX = "Use Custom List 1"
        If sList1Hdg <> "" Then
            sX = "Use " & sList1Hdg
        End If
        Opt1.Text = sX
        sX = "Use Custom List 2"
        If sList2Hdg <> "" Then
            sX = "Use " & sList2Hdg
        End If
        Opt2.Text = sX
        sX = "Use Custom List 3"
        If sList3Hdg <> "" Then
            sX = "Use " & sList3Hdg
        End If
        Opt3.Text = sX
        ' If Opt1 was not already checked, this raises Opt1_CheckedChanged, which rebuilds list 1
        ' again.
        Opt1.Checked = True
        ' Any nonzero value ticks the box; the OK handler writes it back as -1 or 0.
        If CheckZeroBalance = 0 Then
            ChkZeroBal.Checked = False
        Else
            ChkZeroBal.Checked = True
        End If
    End Sub
    Private Sub Exit_Renamed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Exit_Renamed.Click
        iListIndex = CmbFrom.SelectedIndex
        If iListIndex < 0 Then
            sTxt = "Please select a Custom List entry"
            N = MsgBox(sTxt, MsgBoxStyle.OkCancel)
            Exit Sub
        End If
        sItem = CmbFrom.Items.Item(CmbFrom.SelectedIndex)
        J = sItem.ItemID
        FromListID = CustomListID(J)
        FromListValue = CmbFrom.SelectedItem.ToString
        ' The leading space matches the placeholder text added by LoadLists; an empty value means
        ' the entry is cleared.
        If FromListValue = " No Setting" Then
            FromListValue = ""
        End If
        iListIndex = CmbTo.SelectedIndex
        If iListIndex < 0 Then
            sTxt = "Please select a Custom List entry"
            N = MsgBox(sTxt, MsgBoxStyle.OkCancel)
            Exit Sub
        End If
        sItem = CmbTo.Items.Item(CmbTo.SelectedIndex)
        J = sItem.ItemID
        ToListID = CustomListID(J)
        ToListValue = CmbTo.SelectedItem.ToString
        If ToListValue = " No Setting" Then
            ToListValue = ""
        End If
        ' Only the displayed text is compared, so two entries with the same text also count as the
        ' same choice.
        If FromListValue = ToListValue Then
            sTxt = "Please select different Custom List entries"
            N = MsgBox(sTxt, MsgBoxStyle.OkCancel)
            Exit Sub
        End If
        sTxt = ""
        N = 0
        ' N is reused here as a flag. For example, MemberBoxNbr = 2, SelectedList = 2 and "to" set
        ' to " No Setting" give N = 1 and show the warning.
        If MemberBoxNbr = 1 And SelectedList = 1 And ToListValue = "" Then
            N = 1
        End If
        If MemberBoxNbr = 2 And SelectedList = 2 And ToListValue = "" Then
            N = 1
        End If
        If MemberBoxNbr = 3 And SelectedList = 3 And ToListValue = "" Then
            N = 1
        End If
        If N = 1 Then
            sTxt = "WARNING: If you remove the Member Type, that Member will no longer be included as a 'Member'"
            N = MsgBox(sTxt, MsgBoxStyle.OkCancel)
            If N = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        If ChkZeroBal.Checked = True Then
            CheckZeroBalance = -1
        Else
            CheckZeroBalance = 0
        End If
        ' Escape and Command1 both close the form without reaching this line.
        ExitOkay = True
        Close()
    End Sub
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command1.Click
        ExitOkay = False
        Close()
    End Sub
    Private Sub Opt1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Opt1.CheckedChanged
        SelectedList = 1
        LoadLists()
    End Sub
    Private Sub Opt2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Opt2.CheckedChanged
        SelectedList = 2
        LoadLists()
    End Sub
    Private Sub Opt3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Opt3.CheckedChanged
        SelectedList = 3
        LoadLists()
    End Sub
    ''' <summary>
    ''' Entries 1 to TotListSub count only when their type equals CardType. Each list's heading
    ''' comes from its last matching entry. The placeholder row goes in just before the first entry
    ''' of the selected list, so an empty list leaves both combos empty.
    ''' </summary>
    Private Sub LoadLists()
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        CmbFrom.Items.Clear()
        CmbTo.Items.Clear()
        For I = 1 To TotListSub
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    sList1Hdg = CustomListName(I)
                    NbrLst1 = NbrLst1 + 1
                    If SelectedList = 1 Then
                        If NbrLst1 = 1 Then
                            CmbFrom.Items.Add(New DataTransfer.CLstItem(" No Setting", 0))
                            CmbTo.Items.Add(New DataTransfer.CLstItem(" No Setting", 0))
                        End If
                        CmbFrom.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                        CmbTo.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                    End If
                ElseIf CustomListNbr(I) = 2 Then
                    sList2Hdg = CustomListName(I)
                    NbrLst2 = NbrLst2 + 1
                    If SelectedList = 2 Then
                        If NbrLst2 = 1 Then
                            CmbFrom.Items.Add(New DataTransfer.CLstItem(" No Setting", 0))
                            CmbTo.Items.Add(New DataTransfer.CLstItem(" No Setting", 0))
                        End If
                        CmbFrom.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                        CmbTo.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                    End If
                ElseIf CustomListNbr(I) = 3 Then
                    NbrLst3 = NbrLst3 + 1
                    sList3Hdg = CustomListName(I)
                    If SelectedList = 3 Then
                        If NbrLst3 = 1 Then
                            CmbFrom.Items.Add(New DataTransfer.CLstItem(" No Setting", 0))
                            CmbTo.Items.Add(New DataTransfer.CLstItem(" No Setting", 0))
                        End If
                        CmbFrom.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                        CmbTo.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                    End If
                End If
            End If
        Next I
        ' Shows the placeholder row as the starting text, but no SelectedIndex is set, so the OK
        ' handler still asks for a choice.
        If NbrLst1 > 0 And SelectedList = 1 Then
            CmbFrom.Text = CmbFrom.Items(0).ToString
            CmbTo.Text = CmbTo.Items(0).ToString
        End If
        If NbrLst2 > 0 And SelectedList = 2 Then
            CmbFrom.Text = CmbFrom.Items(0).ToString
            CmbTo.Text = CmbTo.Items(0).ToString
        End If
        If NbrLst3 > 0 And SelectedList = 3 Then
            CmbFrom.Text = CmbFrom.Items(0).ToString
            CmbTo.Text = CmbTo.Items(0).ToString
        End If
        ' Falls back to the default names when a list has no entries for this card type.
        If sList1Hdg = "" Then
            sList1Hdg = CustomList1Name
        End If
        If sList2Hdg = "" Then
            sList2Hdg = CustomList2Name
        End If
        If sList3Hdg = "" Then
            sList3Hdg = CustomList3Name
        End If
    End Sub
    Private Sub ChangeLists_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Closes without setting ExitOkay, so it keeps whatever value it already had.
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
        If e.KeyCode = Keys.F1 Then
            ' AssignHelpID runs first so that HelpContextID is set before HtmlHelp is called.
            MainF.AssignHelpID()
            Call HtmlHelp(0, HelpFileName, &HF, HelpContextID)
        End If
    End Sub
End Class
