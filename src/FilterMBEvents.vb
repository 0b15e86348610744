' Dialog that lets the user limit a card report to one entry of a custom list (1, 2 or 3), or to
' all items, and optionally group by one of those lists, storing the choices in shared report
' settings. Load fills the three combo boxes from the global custom-list arrays for the current
' CardType. The OK handler resets the shared settings and copies the chosen option and entry into
' them. It then shows PrintOptions modally. ExitOkay tells the caller whether to go on: Command1
' sets it False, and the OK handler closes the form only if it is still True after PrintOptions
' returns.
Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version2
Friend Class FilterMBEvents
    Inherits System.Windows.Forms.Form
    Public CardBalance As Short
    Public CardName As String
    Public ListIndex As Short
    Public RptFormat As String

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Tells the caller the dialog was abandoned.
        ExitOkay = False
        Me.Close()

    End Sub
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        Dim Indx As Short
        ' Every shared report setting is reset first so values from an earlier run cannot carry
        ' into this one; -1 is the VB value of True.
        ExitOkay = True
        PrintToPrinter = -1
        PrintToFile = 0
        CardSub = 0
        ReqdCategoryNo = 0
        ReqdCategoryID = 0
        SortGroup1 = 0
        SortGroup2 = 0
        SortGroup3 = 0
        SortByGroup = 0
        ' For report RPTAPP the list numbered MemberBoxNbr is ignored, matching the controls
        ' disabled on load.
        If Opt1.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 1) Then
            Indx = CmbList1.SelectedIndex
            ' With no entry picked no filter is applied (ReqdCategoryNo stays 0), and grouping by
            ' this list is switched on instead, which the sort checks below then act on.
            If Indx < 0 Then
                Indx = 0
                OptSortGroup1.Checked = True
            Else
                sItem = CmbList1.Items(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 1
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
            SelectedListName = sList1Hdg
        End If
        If Opt2.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 2) Then
            Indx = CmbList2.SelectedIndex
            If Indx < 0 Then
                Indx = 0
                OptSortGroup2.Checked = True
            Else
                sItem = CmbList2.Items(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 2
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
            SelectedListName = sList2Hdg
        End If
        If Opt3.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 3) Then
            Indx = CmbList3.SelectedIndex
            If Indx < 0 Then
                Indx = 0
                OptSortGroup3.Checked = True
            Else
                sItem = CmbList3.Items(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 3
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
            SelectedListName = sList3Hdg
        End If
        ' Choosing no filter overrides anything set above.
        If OptNone.Checked Then
            ReqdCategoryNo = 0
            ReqdCategoryID = 0
            SelectedListName = "Selection"
            ReqdCategoryName = "All Items"
        End If
        ' A list was chosen but its ID is 0. If the user answers No, the form stays open with the
        ' settings already reset.
        If ReqdCategoryNo > 0 And ReqdCategoryID = 0 Then
            sX = "As no Custom List setting has been selected, ALL Items will be included." & vbCrLf
            sX = sX & "     Do you wish to continue?"
            N = MsgBox(sX, MsgBoxStyle.YesNo, "Custom List required")
            If N = MsgBoxResult.No Then Exit Sub
        End If

        ' Sort flags get True (-1) only for a checked grouping option whose list is not the one
        ' excluded for RPTAPP.
        If OptSortGroup1.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 1) Then
            SortGroup1 = True
            SortByGroup = True
        End If
        If OptSortGroup2.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 2) Then
            SortGroup2 = True
            SortByGroup = True
        End If
        If OptSortGroup3.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 3) Then
            SortGroup3 = True
            SortByGroup = True
        End If

        ' PrintOptions is shown modally and disposed, and this form closes only if ExitOkay is
        ' still True afterwards.
        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        If Not ExitOkay Then Exit Sub

        ExitOkay = True
        Me.Close()

    End Sub
    Private Sub FilterMBEvents_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()
        ' Only custom-list entries of the current CardType are loaded, and each goes to the combo
        ' box named by its CustomListNbr.
        For I = 1 To TotListSub
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    ' The first entry of a list supplies its heading and puts " All entries" (ID
                    ' 0) at index 0. For example, entries I=4 and I=7 with number 2 give CmbList2
                    ' = [" All entries"(0), text4(4), text7(7)] and NbrLst2 = 2.
                    If NbrLst1 = 0 Then
                        sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    CmbList1.Items.Add(New CLstItem(CustomListText(I), I))
                    NbrLst1 = NbrLst1 + 1
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    CmbList2.Items.Add(New CLstItem(CustomListText(I), I))
                    NbrLst2 = NbrLst2 + 1
                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
                    NbrLst3 = NbrLst3 + 1
                End If
            End If
        Next I
        If NbrLst1 > 0 Then CmbList1.Text = CmbList1.Items(0).ToString
        If NbrLst2 > 0 Then CmbList2.Text = CmbList2.Items(0).ToString
        If NbrLst3 > 0 Then CmbList3.Text = CmbList3.Items(0).ToString
        ' If no entry exists for a list number, a default heading is used for its label and for
        ' SelectedListName.
        If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
        If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
        If sList3Hdg = "" Then sList3Hdg = "Custom List 3"
        LblList1.Text = sList1Hdg
        LblList2.Text = sList2Hdg
        LblList3.Text = sList3Hdg
        OptNone.Checked = True
        OptSortNone.Checked = True
        ' For report RPTAPP the option, combo and grouping controls of list MemberBoxNbr are
        ' disabled, so that list can be neither filtered nor grouped.
        If RptNo = "RPTAPP" Then
            If MemberBoxNbr = 1 Then
                Opt1.Enabled = False
                CmbList1.Enabled = False
                OptSortGroup1.Enabled = False
            ElseIf MemberBoxNbr = 2 Then
                Opt2.Enabled = False
                CmbList2.Enabled = False
                OptSortGroup2.Enabled = False
            ElseIf MemberBoxNbr = 3 Then
                Opt3.Enabled = False
                CmbList3.Enabled = False
                OptSortGroup3.Enabled = False
            End If
        End If

        ' Used by the F1 handler below.
        HelpContextID = 3200

    End Sub
    Private Sub OptNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptNone.CheckedChanged
        ' Selecting no filter also resets grouping to none.
        If eventSender.Checked Then OptSortNone.Checked = True
    End Sub
    Private Sub FilterMBEvents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without setting ExitOkay.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Close()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ' F1 opens the help file at this form's HelpContextID.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
            Exit Sub
        End If

    End Sub
End Class
