' A dialog for choosing which members get cards and what details the cards show. On load it copies
' the shared card settings (-1 for on, 0 for off) into the check boxes and option buttons, and
' fills the three custom-list combos from the global custom list arrays. It then fills List1 with
' every member that passes the filters. Changing the identifier letters, One/All, or the chosen
' list option rebuilds List1 through RefreshTheMembersList. OK stores the checked members in
' AryTBItemSelected, validates the detail choices and writes them back to the shared flags,
' leaving ExitOkay True. Command1 closes with ExitOkay False.
Option Explicit On

Imports System.Windows.Forms
Imports MYOB.AccountRight.SDK.Services
Imports System.Net.Http
Imports MYOB.AccountRight.SDK.Contracts.Version2.Report

Public Class FilterMBCards
    Private Sub FilterMBCards_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Sizing to TotCardSub lets each card index 1..TotCardSub have a slot, and every entry
        ' starts at 0 (not selected).
        ReDim AryTBItemSelected(TotCardSub)

        ' When neither output was chosen before, default to printing so that one of the two option
        ' buttons starts selected.
        If CardsPrint = 0 And CardsSavetoFile = 0 Then
            CardsPrint = -1
        End If

        If Not CardsPrint = 0 Then
            OptPrint.Checked = True
        Else
            OptPrint.Checked = False
        End If
        If Not CardsSavetoFile = 0 Then
            OptSave.Checked = True
        Else
            OptSave.Checked = False
        End If

        If Not CardsIncludeType = 0 Then
            ChkMemberType.Checked = True
        Else
            ChkMemberType.Checked = False
        End If
        If Not CardsIncludeMemberNumber = 0 Then
            ChkMemberNo.Checked = True
        Else
            ChkMemberNo.Checked = False
        End If
        If Not CardsIncludePhone = 0 Then
            ChkMemberPhone.Checked = True
        Else
            ChkMemberPhone.Checked = False
        End If
        If Not CardsIncludeOrganisation = 0 Then
            ChkMemberOrg.Checked = True
        Else
            ChkMemberOrg.Checked = False
        End If
        If Not CardsIncludeText = 0 Then
            ChkTxt.Checked = True
        Else
            ChkTxt.Checked = False
        End If
        If Not CardsIncludeQR = 0 Then
            ChkInclQR.Checked = True
        Else
            ChkInclQR.Checked = False
        End If
        ' A missing QR choice defaults to name only when member numbers are off. If numbers are on
        ' and name-only is 0, OptQRNameNumber is preselected instead.
        If CardsQRIncludeNameOnly = 0 And CardsIncludeMemberNumber = 0 Then
            CardsQRIncludeNameOnly = -1
        End If
        If Not CardsQRIncludeNameOnly = 0 Then
            OptQRNameOnly.Checked = True
        Else
            OptQRNameNumber.Checked = True
        End If
        ' This first fill uses the globals SelectedListNbr and SelectedListID, not the combos,
        ' which are only populated below.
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

        For I = 1 To TotListSub
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    If NbrLst1 = 0 Then
                        sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst1 = NbrLst1 + 1
                    CmbList1.Items.Add(New CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst2 = NbrLst2 + 1
                    CmbList2.Items.Add(New CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst3 = NbrLst3 + 1
                    CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
                End If
            End If
        Next I
        ' Items(0) throws when the combo got no entries, and the Catch then disables the combo and
        ' its option button. Otherwise the combo shows " All entries".
        Try
            If Not CmbList1.Items(0).ToString = "" Then
                CmbList1.Text = CmbList1.Items(0).ToString
            End If
        Catch ex As Exception
            CmbList1.Enabled = False
            Opt1.Enabled = False
        End Try
        Try
            If Not CmbList2.Items(0).ToString = "" Then
                CmbList2.Text = CmbList2.Items(0).ToString
            End If
        Catch ex As Exception
            CmbList2.Enabled = False
            Opt2.Enabled = False
        End Try

        Try
            If Not CmbList3.Items(0).ToString = "" Then
                CmbList3.Text = CmbList3.Items(0).ToString
            End If
        Catch ex As Exception
            CmbList3.Enabled = False
            Opt3.Enabled = False
        End Try
        ' Lists with no entries keep a generic heading for their label.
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

        ' Blank custom field headings get generic names here.
        If sField1Hdg = "" Then
            sField1Hdg = "Custom Field 1"
        End If
        If sField2Hdg = "" Then
            sField2Hdg = "Custom Field 2"
        End If
        If sField3Hdg = "" Then
            sField3Hdg = "Custom Field 3"
        End If

    End Sub
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command1.Click
        ' Cancel path: ExitOkay False marks the dialog as abandoned.
        ExitOkay = False
        Me.Close()
    End Sub
    Private Sub Exit_Renamed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Exit_Renamed.Click
        ' OK handler, which needs at least one member shown in List1.
        If List1.Items.Count = 0 Then
            iMsgR = MsgBox("Please select some Members", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Only members shown in List1 are written. Members filtered out keep the 0 set by the
        ' ReDim just below.
        ReDim AryTBItemSelected(TotCardSub)
        ' Each list item's ItemID is the card index stored when List1 was filled, so it addresses
        ' AryTBItemSelected directly.
        For I = 0 To List1.Items.Count - 1
            sItem = List1.Items(I)
            TBItemSub = CShort(sItem.ItemID)
            If List1.GetItemChecked(I) Then
                AryTBItemSelected(TBItemSub) = -1
            Else
                AryTBItemSelected(TBItemSub) = 0
            End If
        Next I

        If Not TxtIdents.Text = "" Then
            sTxt = TxtIdents.Text

            For CardSub = 1 To TotCardSub
                If Not AryTBItemSelected(CardSub) = 0 Then
                    sX = CrdIdentifiers(CardSub)
                End If
            Next CardSub
        End If
        ' Check the options for what to include
        N = 0
        ' N counts every detail ticked, including free text, and is used for the limit of four
        ' below.
        If ChkMemberType.Checked Then
            CardsIncludeType = -1
            N = N + 1
        Else
            CardsIncludeType = 0
        End If
        If ChkMemberOrg.Checked Then
            CardsIncludeOrganisation = -1
            N = N + 1
        Else
            CardsIncludeOrganisation = 0
        End If
        If ChkMemberPhone.Checked Then
            CardsIncludePhone = -1
            N = N + 1
        Else
            CardsIncludePhone = 0
        End If
        If ChkMemberNo.Checked Then
            CardsIncludeMemberNumber = -1
            N = N + 1
        Else
            CardsIncludeMemberNumber = 0
        End If
        If ChkTxt.Checked Then
            CardsIncludeText = -1
            N = N + 1
        Else
            CardsIncludeText = 0
        End If
        ' Free text alone is not enough; at least one of type, organisation, phone or member
        ' number must be ticked.
        If CardsIncludeType = 0 And CardsIncludeOrganisation = 0 And CardsIncludePhone = 0 And CardsIncludeMemberNumber = 0 Then
            sTxt = "Please select up to four details for the Cards"
            iMsgR = MsgBox(sTxt, MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Card Detail")
            Exit Sub
        End If
        ' Example: all four details plus text gives N = 5, which is rejected.
        If N > 4 Then
            sTxt = "Please select only four details for the Cards"
            iMsgR = MsgBox(sTxt, MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Card Detail")
            Exit Sub
        End If
        ' Including text requires both a title and the text itself; only then are CardsTitle and
        ' CardsText overwritten.
        If Not CardsIncludeText = 0 Then
            If TxtTitle.Text = "" Or TxtText.Text = "" Then
                sTxt = "Please enter a Title and relevant Text"
                iMsgR = MsgBox(sTxt, MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Card Detail")
                Exit Sub
            End If
            CardsTitle = TxtTitle.Text
            CardsText = TxtText.Text
        End If

        If OptPrint.Checked Then
            CardsPrint = -1
        Else
            CardsPrint = 0
        End If
        If OptSave.Checked Then
            CardsSavetoFile = -1
        Else
            CardsSavetoFile = 0
        End If
        ' The name-only flag is written only when QR is included. Otherwise it keeps its previous
        ' value for the next time the dialog opens.
        If ChkInclQR.Checked Then
            CardsIncludeQR = -1
            If OptQRNameOnly.Checked Then
                CardsQRIncludeNameOnly = -1
            Else
                CardsQRIncludeNameOnly = 0
            End If
        Else
            CardsIncludeQR = 0
        End If
        ' For printing, PrintOptions is shown modally. If ExitOkay is False after it closes, this
        ' dialog stays open with the settings already saved above.
        If Not CardsPrint = 0 Then
            PrintOptions.ShowDialog()
            PrintOptions.Dispose()
            If ExitOkay = False Then
                Exit Sub
            End If
        End If
        CardTestFlag = 0
        ' Reached only after every validation passed.
        ExitOkay = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the initial member list from the card arrays, applying the global list filter,
    ''' associate exclusion and identifier letters. If letters are entered but neither One nor All
    ''' is ticked, it warns and returns with List1 untouched.
    ''' </summary>
    Private Sub LoadMembers()
        sSelectedIdents = UCase(TxtIdents.Text)
        If Not sSelectedIdents = "" Then
            If ChkOne.Checked = False And ChkAll.Checked = False Then
                iMsgR = MsgBox("Please select One or All Identifiers", MsgBoxStyle.Information)
                Exit Sub
            Else
                MustHaveAll = 0
                If ChkAll.Checked Then
                    MustHaveAll = -1
                End If
            End If
        End If

        List1.Items.Clear()
        For CardSub = 1 To TotCardSub
            Okay = True
            ' The list filter applies only when both a list number and a list ID are positive. A
            ' card passes when its entry for that list equals the ID.
            If SelectedListNbr > 0 And SelectedListID > 0 Then
                If SelectedListNbr = 1 And Not CrdList1(CardSub) = SelectedListID Then
                    Okay = False
                End If
                If SelectedListNbr = 2 And Not CrdList2(CardSub) = SelectedListID Then
                    Okay = False
                End If
                If SelectedListNbr = 3 And Not CrdList3(CardSub) = SelectedListID Then
                    Okay = False
                End If
            End If
            If Not AssociatesExclude = 0 Then
                If CrdIsAssociate(CardSub) Then
                    Okay = False
                End If
            End If
            If Not sSelectedIdents = "" Then
                ' check if this account is to be included--must have one or all of the identifers
                N = 0
                ' Every character typed counts once per occurrence. Example: letters "AB" against
                ' identifiers "BX" give N = 1, which passes with One but fails with All because 1
                ' < 2. Letters "AA" against "A" give N = 2.
                For L = 1 To Len(sSelectedIdents)
                    sX = Mid$(sSelectedIdents, L, 1)
                    If InStr(CrdIdentifiers(CardSub), sX) > 0 Then
                        N = N + 1
                    End If
                Next L
                ' MustHaveAll is -1 or 0, so And with the Boolean yields true only when All is
                ' ticked and some letter is missing.
                If N = 0 Or (MustHaveAll And N < Len(sSelectedIdents)) Then
                    Okay = False
                End If
            End If

            If Okay Then
                List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
            End If
        Next CardSub
        ' Every listed member starts checked, so any earlier unchecking is lost whenever the list
        ' is rebuilt.
        For iSub = 0 To List1.Items.Count - 1
            List1.SetItemChecked(iSub, True)
        Next iSub

    End Sub
    ''' <summary>
    ''' Rebuilds List1 like LoadMembers, but takes the list filter from the combo whose option
    ''' button is checked. ItemID J indexes CustomListID. The filter applies only when the resulting
    ''' ReqdCategoryID is positive.
    ''' </summary>
    Private Sub RefreshTheMembersList()
        ReqdCategoryNo = 0
        ReqdCategoryID = 0
        If Opt1.Checked Then
            iListIndex = CmbList1.SelectedIndex
            ' With nothing selected in the combo, ReqdCategoryNo stays 0 and no list filter is
            ' applied.
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 1
                sItem = CmbList1.Items(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked Then
            iListIndex = CmbList2.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 2
                sItem = CmbList2.Items(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked Then
            iListIndex = CmbList3.SelectedIndex
            If iListIndex < 0 Then
                iListIndex = 0
            Else
                ReqdCategoryNo = 3
                sItem = CmbList3.Items(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        ' Repeats the One/All check because this routine is also reached directly from the check
        ' box, text and option events.
        sSelectedIdents = UCase(TxtIdents.Text)
        If Not sSelectedIdents = "" Then
            If ChkOne.Checked = False And ChkAll.Checked = False Then
                iMsgR = MsgBox("Please select One or All Identifiers", MsgBoxStyle.Information)
                Exit Sub
            Else
                MustHaveAll = 0
                If ChkAll.Checked Then
                    MustHaveAll = -1
                End If
            End If
        End If
        List1.Items.Clear()

        For CardSub = 1 To TotCardSub
            Okay = True
            If ReqdCategoryNo > 0 And ReqdCategoryID > 0 Then
                If ReqdCategoryNo = 1 And Not CrdList1(CardSub) = ReqdCategoryID Then
                    Okay = False
                End If
                If ReqdCategoryNo = 2 And Not CrdList2(CardSub) = ReqdCategoryID Then
                    Okay = False
                End If
                If ReqdCategoryNo = 3 And Not CrdList3(CardSub) = ReqdCategoryID Then
                    Okay = False
                End If
            End If
            ' Unlike LoadMembers, this tests AssociatesExclude and CrdIsAssociate together in one
            ' And.
            If AssociatesExclude And CrdIsAssociate(CardSub) Then
                Okay = False
            End If
            If Not sSelectedIdents = "" Then
                ' check if this account is to be included--must have one or all of the identifers
                N = 0
                For L = 1 To Len(sSelectedIdents)
                    sX = Mid$(sSelectedIdents, L, 1)
                    If InStr(CrdIdentifiers(CardSub), sX) > 0 Then
                        N = N + 1
                    End If
                Next L
                If N = 0 Or (MustHaveAll And N < Len(sSelectedIdents)) Then
                    Okay = False
                End If
            End If

            If Okay Then
                List1.Items.Add(New CLstItem(CrdName(CardSub), CardSub))
            End If
        Next CardSub
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, True)
        Next I
    End Sub

    ''' <summary>
    ''' Validates One/All before refreshing; RefreshTheMembersList then validates again itself.
    ''' </summary>
    Private Sub CmdFillList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdFillList.Click
        sSelectedIdents = UCase(TxtIdents.Text)
        If Not sSelectedIdents = "" Then
            If ChkOne.Checked = False And ChkAll.Checked = False Then
                iMsgR = MsgBox("Please select One or All Identifiers", MsgBoxStyle.Information)
                Exit Sub
            Else
                MustHaveAll = 0
                If ChkAll.Checked Then
                    MustHaveAll = -1
                End If
            End If
        End If
        RefreshTheMembersList()
    End Sub

    ''' <summary>
    ''' Check all visible members.
    ''' </summary>
    Private Sub CmdAll1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdAll1.Click
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, True)
        Next I
    End Sub

    ''' <summary>
    ''' Uncheck all visible members; OK still writes them as 0.
    ''' </summary>
    Private Sub CmdNone1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNone1.Click
        For I = 0 To List1.Items.Count - 1
            List1.SetItemChecked(I, False)
        Next I
    End Sub

    ''' <summary>
    ''' Clearing ChkAll here raises ChkAll_CheckedChanged when it was ticked, so the list may be
    ''' rebuilt twice.
    ''' </summary>
    Private Sub ChkOne_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkOne.CheckedChanged
        If ChkOne.Checked = True Then
            ChkAll.Checked = False
        End If
        RefreshTheMembersList()
    End Sub

    ''' <summary>
    ''' Mirror of ChkOne: the two boxes act as exclusive choices, though both may be left clear.
    ''' </summary>
    Private Sub ChkAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkAll.CheckedChanged
        If ChkAll.Checked = True Then
            ChkOne.Checked = False
        End If
        RefreshTheMembersList()
    End Sub

    ''' <summary>
    ''' Every keystroke rebuilds List1 and re-checks all members. Letters entered without One or All
    ''' ticked produce the warning message.
    ''' </summary>
    Private Sub TxtIdents_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtIdents.TextChanged
        RefreshTheMembersList()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both on the button being cleared and on the one being set, so switching
    ''' lists triggers two rebuilds.
    ''' </summary>
    Private Sub Opt1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Opt1.CheckedChanged
        RefreshTheMembersList()
    End Sub

    Private Sub Opt2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Opt2.CheckedChanged
        RefreshTheMembersList()
    End Sub

    Private Sub Opt3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Opt3.CheckedChanged
        RefreshTheMembersList()
    End Sub

    ''' <summary>
    ''' Escape closes without touching ExitOkay. F1 refreshes the help context through MainF before
    ''' opening the help file.
    ''' </summary>
    Private Sub FilterMBCards_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
