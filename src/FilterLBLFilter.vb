''' <summary>
''' Lets the user choose which member cards go onto labels, using a checked list of card names
''' filtered by one of three custom lists, by associate status and by identifier letters. On load it
''' sets the associate option and fills the list through LoadMembers. It also builds the three
''' custom-list combos from the shared CustomList arrays. CmdFillList reapplies the filters through
''' RefreshTheMembersList, which reads the chosen combo entry. On OK, each listed card's checked
''' state is written into AryTBItemSelected, then PrintOptions is shown, and the shared ExitOkay
''' flag decides whether this form closes.
''' </summary>
Public Class FilterLBLFilter
    Inherits System.Windows.Forms.Form
    Dim cLstItem As New DataTransfer.CLstItem
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Leaves ExitOkay False so that closing here counts as not confirmed.
		ExitOkay = False
		Me.Close()
	End Sub

	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		' An empty list means no card passed the filters, so there is nothing to record.
		If List1.Items.Count = 0 Then
			iMsgR = MsgBox("Please select some Members", MsgBoxStyle.Information)
			Exit Sub
		End If

        ' Each item's ItemID is the card subscript, so checked states are stored by card position;
        ' cards not in the list keep whatever AryTBItemSelected already held for them.
        For I = 0 To List1.Items.Count - 1
            sItem = CType(List1.Items(I), DataTransfer.CLstItem)
            ' CShort overflows for a subscript above 32767.
            TBItemSub = CShort(sItem.ItemID)
            If List1.GetItemChecked(I) Then
                AryTBItemSelected(TBItemSub) = True
            Else
                AryTBItemSelected(TBItemSub) = False
            End If
        Next 

        PrintOptions.ShowDialog()
        PrintOptions.Dispose()

		' ExitOkay is read after PrintOptions returns; if it is False, this form stays open and
		' the user can try again.
		If ExitOkay = False Then Exit Sub

		ExitOkay = True
		Me.Close()

	End Sub

	Private Sub FilterMBLabels_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' When neither associate flag is set, associates are excluded by default; -1 is the VB
		' True value, and any nonzero value counts as set on the next test.
		If AssociatesInclude = 0 And AssociatesExclude = 0 Then
			AssociatesExclude = -1
		End If
		If AssociatesExclude Then
			' Changing an option's Checked state raises its CheckedChanged handler, which also
			' calls LoadMembers.
			OptExclAss.Checked = True
		Else
			OptInclAss.Checked = True
		End If
		' This first fill filters on SelectedListNbr/SelectedListID, not on the combos, which are
		' only built below.
		LoadMembers()

		NbrLst1 = 0
		NbrLst2 = 0
		NbrLst3 = 0
		sList1Hdg = ""
		sList2Hdg = ""
		sList3Hdg = ""
		CmbList1.Items.Clear()
		CmbList2.Items.Clear()
		CmbList3.Items.Clear()

		' Only entries of CardType are used; CustomListNbr routes each to combo 1, 2 or 3. The
		' first entry for a list supplies its heading and an " All entries" item with ID 0. For
		' example, entries 4 and 7 in list 2 give items (" All entries", 0), (text 4, 4), (text 7,
		' 7). ItemID holds the array subscript, not the list ID.
		For I = 1 To TotListSub
			If CustomListType(I) = CardType Then
				If CustomListNbr(I) = 1 Then
					If NbrLst1 = 0 Then
						sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
					End If
                    NbrLst1 += 1
                    CmbList1.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                Else
                    If CustomListNbr(I) = 2 Then
                        If NbrLst2 = 0 Then
                            sList2Hdg = CustomListName(I)
                            CmbList2.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                        End If
                        NbrLst2 += 1
                        CmbList2.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                    Else
                        If CustomListNbr(I) = 3 Then
                            If NbrLst3 = 0 Then
                                sList3Hdg = CustomListName(I)
                                CmbList3.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                            End If
                            NbrLst3 += 1
                            CmbList3.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                        End If
                    End If
                End If
			End If
        Next

        ' A list with no entries has no Items(0), so the indexer throws and the catch disables
        ' that combo and its option button.
        Try
            If CmbList1.Items(0).ToString <> "" Then CmbList1.Text = CmbList1.Items(0).ToString
        Catch ex As Exception
            CmbList1.Enabled = False
            Opt1.Enabled = False
        End Try
        Try
            If CmbList2.Items(0).ToString <> "" Then CmbList2.Text = CmbList2.Items(0).ToString
        Catch ex As Exception
            CmbList2.Enabled = False
            Opt2.Enabled = False
        End Try
        Try
            If CmbList3.Items(0).ToString <> "" Then CmbList3.Text = CmbList3.Items(0).ToString
        Catch ex As Exception
            CmbList3.Enabled = False
            Opt3.Enabled = False
        End Try

        ' Lists with no entries get generic labels.
        If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
		If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
		If sList3Hdg = "" Then sList3Hdg = "Custom List 3"
		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg

		' The field headings get the same kind of default, but this form sets no label from them.
		If sField1Hdg = "" Then sField1Hdg = "Custom Field 1"
		If sField2Hdg = "" Then sField2Hdg = "Custom Field 2"
		If sField3Hdg = "" Then sField3Hdg = "Custom Field 3"

	End Sub

	Private Sub LoadMembers()
		' Identifiers are matched case-insensitively, one letter per character of the text box.
		sSelectedIdents = UCase(TxtIdents.Text)
		If sSelectedIdents <> "" Then
			' Leaving here skips the List1.Clear below, so the list keeps its previous contents.
			If ChkOne.Checked = False And ChkAll.Checked = False Then
				iMsgR = MsgBox("Please select One or All Identifiers", MsgBoxStyle.Information)
				Exit Sub
			End If
			MustHaveAll = 0
			' MustHaveAll is -1 or 0 so it can be combined with And in the test below.
			If ChkAll.Checked = True Then MustHaveAll = -1

		End If
		List1.Items.Clear()

        For CardSub = 1 To TotCardSub
            Okay = True
            ' The list filter applies only when both a list number and a list ID are set.
            If SelectedListNbr > 0 And SelectedListID > 0 Then
                If SelectedListNbr = 1 And CrdList1(CardSub) <> SelectedListID Then Okay = False
                If SelectedListNbr = 2 And CrdList2(CardSub) <> SelectedListID Then Okay = False
                If SelectedListNbr = 3 And CrdList3(CardSub) <> SelectedListID Then Okay = False
            End If
            If AssociatesExclude And CrdIsAssociate(CardSub) Then Okay = False

            If sSelectedIdents <> "" Then
                N = 0
                ' N counts how many typed letters occur anywhere in the card's identifiers; a
                ' repeated letter counts again, so "AA" against a card holding "A" gives N = 2.
                For L = 1 To Len(sSelectedIdents)
                    sX = Mid(sSelectedIdents, L, 1)
                    If InStr(CrdIdentifiers(CardSub), sX) > 0 Then
                        N = N + 1
                    End If
                Next L
                ' For example, with "AB" typed and card identifiers "BCD", N = 1: the card is kept
                ' under One and dropped under All, since 1 < 2.
                If N = 0 Or (MustHaveAll And (N < Len(sSelectedIdents))) Then Okay = False
            End If

            If Okay Then
                List1.Items.Add(New DataTransfer.CLstItem(CrdName(CardSub), CardSub))
            End If

        Next

		' select them all
		For iSub = 0 To List1.Items.Count - 1
			List1.SetItemChecked(iSub, True)
		Next iSub

	End Sub

	Private Sub RefreshTheMembersList()

		' Both values are reset so that, if no option is chosen, no list filter applies.
		ReqdCategoryNo = 0
		ReqdCategoryID = 0
		If Opt1.Checked = True Then
			iListIndex = CShort(CmbList1.SelectedIndex)
			' With nothing picked in the combo, ReqdCategoryNo stays 0 and no list filter applies.
			If iListIndex < 0 Then
				iListIndex = 0
			Else
				ReqdCategoryNo = 1
				sItem = CType(CmbList1.Items(CmbList1.SelectedIndex), DataTransfer.CLstItem)
                ' ItemID is the CustomList subscript, so CustomListID maps it to the list ID. "
                ' All entries" has ItemID 0, and the filter below applies only when
                ' CustomListID(0) is above zero.
                J = CInt(sItem.ItemID)
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString

            End If
		ElseIf Opt2.Checked = True Then
			iListIndex = CShort(CmbList2.SelectedIndex)
			If iListIndex < 0 Then
				iListIndex = 0
			Else
				ReqdCategoryNo = 2
                sItem = CType(CmbList2.Items(CmbList2.SelectedIndex), DataTransfer.CLstItem)
                J = CInt(sItem.ItemID)
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
			End If
		ElseIf Opt3.Checked = True Then
			iListIndex = CShort(CmbList3.SelectedIndex)
			If iListIndex < 0 Then
				iListIndex = 0
			Else
				ReqdCategoryNo = 3
                sItem = CType(CmbList3.Items(CmbList3.SelectedIndex), DataTransfer.CLstItem)
                J = CInt(sItem.ItemID)
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
			End If
		End If

        ' Same filtering as LoadMembers, except the list test uses ReqdCategoryNo/ReqdCategoryID
        ' from the combo instead of SelectedListNbr/SelectedListID.
        List1.Items.Clear()

        For CardSub = 1 To TotCardSub
            Okay = True
            If ReqdCategoryNo > 0 And ReqdCategoryID > 0 Then
                If ReqdCategoryNo = 1 And CrdList1(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 2 And CrdList2(CardSub) <> ReqdCategoryID Then Okay = False
                If ReqdCategoryNo = 3 And CrdList3(CardSub) <> ReqdCategoryID Then Okay = False
            End If
            If AssociatesExclude And CrdIsAssociate(CardSub) Then Okay = False

            If sSelectedIdents <> "" Then
                N = 0
                For L = 1 To Len(sSelectedIdents)
                    sX = Mid(sSelectedIdents, L, 1)
                    If InStr(CrdIdentifiers(CardSub), sX) > 0 Then
                        N = N + 1
                    End If
                Next L
                If N = 0 Or (MustHaveAll And (N < Len(sSelectedIdents))) Then Okay = False
            End If

            If Okay Then
                List1.Items.Add(New DataTransfer.CLstItem(CrdName(CardSub), CardSub))
            End If

        Next

        ' select them all
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, True)
        Next I


    End Sub

    Private Sub CmdFillList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFillList.Click

        sSelectedIdents = UCase(TxtIdents.Text)
        If sSelectedIdents <> "" Then
            ' Returning here leaves the list unchanged.
            If ChkOne.Checked = False And ChkAll.Checked = False Then
                iMsgR = MsgBox("Please select One or All Identifiers", MsgBoxStyle.Information)
                Exit Sub
            End If
            MustHaveAll = 0
            If ChkAll.Checked = True Then MustHaveAll = -1

        End If

        RefreshTheMembersList()

    End Sub

	''' <summary>
	''' Checks every listed member.
	''' </summary>
	Private Sub CmdAll1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll1.Click
		For I = 0 To List1.Items.Count - 1
			List1.SetItemChecked(I, True)
		Next I
	End Sub

	''' <summary>
	''' Unchecks every listed member.
	''' </summary>
	Private Sub CmdNone1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNone1.Click
		For I = 0 To List1.Items.Count - 1
			List1.SetItemChecked(I, False)
		Next I
	End Sub

	Private Sub OptInclAss_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptInclAss.CheckedChanged

		' The option being unchecked also raises its handler, so switching options reloads the
		' list twice; only the handler of the newly checked option changes the flags.
		If OptInclAss.Checked = True Then
			AssociatesInclude = -1
			AssociatesExclude = 0
		End If
		LoadMembers()

	End Sub

	Private Sub OptExclAss_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptExclAss.CheckedChanged

		If OptExclAss.Checked = True Then
			AssociatesExclude = -1
			AssociatesInclude = 0
		End If
		LoadMembers()

	End Sub

	Private Sub ChkOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOne.CheckedChanged
		' Makes One and All mutually exclusive, though both can still be unchecked.
		If ChkOne.Checked = True Then ChkAll.Checked = False

	End Sub

	Private Sub ChkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAll.CheckedChanged
		' Mirror of ChkOne_CheckedChanged.
		If ChkAll.Checked = True Then ChkOne.Checked = False

	End Sub

	Private Sub FilterLBLFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' Escape closes without touching ExitOkay.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			Me.Close()
		End If
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ' F1 runs MainF.AssignHelpID, then opens the help file at HelpContextID.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If

    End Sub

End Class
