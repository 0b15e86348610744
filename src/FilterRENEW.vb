' Collects the choices for a membership renewal run into shared global settings and then hands
' over to the PrintOptions dialog. Load fills the field, month and three custom-list combos,
' restoring some earlier choices from those same globals. The CheckedChanged handlers enable or
' disable dependent controls as options change. Exit_Renamed_Click turns the controls into method,
' month, category, grouping and sort globals, shows PrintOptions modally, and closes only if
' ExitOkay is still True afterwards. ExitOkay is the form's result flag, which Command1 sets False
' before closing.
Option Strict Off
Option Explicit On

Friend Class FilterRENEW
    Inherits System.Windows.Forms.Form

    Public ListIndex As Short
    ''' <summary>
    ''' Entry counts per custom list. Load uses them to add the " All entries" row only before each
    ''' list's first entry. In VB.NET all three are Short.
    ''' </summary>
    Dim NbrLst1, NbrLst2, NbrLst3 As Short
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Cancel path: ExitOkay is False, and none of the renewal globals are touched here.
        ExitOkay = False
        Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        CardSub = 0 ' only renew members
        If OptMYOB.Checked = True Then
            RenewalMethod = "FIELD"
            ' The three checks run in order, so a later match would override an earlier one. Each
            ' item text ("Field #1" to "Field #3") holds only one digit. If none matches,
            ' RenewalFieldNbr keeps its previous value.
            If CmbField.Text.Contains("1") = True Then
                RenewalFieldNbr = 1
            End If
            If CmbField.Text.Contains("2") = True Then
                RenewalFieldNbr = 2
            End If
            If CmbField.Text.Contains("3") = True Then
                RenewalFieldNbr = 3
            End If
        Else
            RenewalMethod = "LISTS"
            If OptDetail.Checked = True Then
                ReportOption = "D"
            Else
                ReportOption = "B"
            End If
        End If
        ' The month comes from ItemID, not the position: 0 for " All Months" and 1 to 12 for the
        ' months, so " March" gives RenewalMonthNbr 3. Items(-1) would throw if nothing were
        ' selected.
        sItem = CmbMonth.Items(CmbMonth.SelectedIndex)
        J = sItem.ItemID
        RenewalMonthNbr = J
        ' Selecetd Custom List Item
        ReqdCategoryNo = 0
        ' Category and grouping globals are cleared first so that an earlier run's values don't
        ' carry over. Only the chosen list below sets them again.
        ReqdCategoryID = 0
        SortGroup1 = 0
        SortGroup2 = 0
        SortGroup3 = 0
        SortByGroup = 0
        Dim I As Short
        If Opt1.Checked = True Then
            I = CmbList1.SelectedIndex
            ' With no entry picked in the chosen list, the category stays 0 and grouping by that
            ' list is switched on instead. That also disables the name, number and type sort
            ' buttons through the OptSortGroup handler.
            If I < 0 Then
                I = 0
                OptSortGroup1.Checked = True
            Else
                ' ItemID is the CustomList array index stored by Load, so CustomListID(J) gives
                ' the category ID. The " All entries" row carries ItemID 0.
                sItem = CmbList1.Items(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 1
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked = True Then
            I = CmbList2.SelectedIndex
            If I < 0 Then
                I = 0
                OptSortGroup2.Checked = True
            Else
                sItem = CmbList2.Items(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 2
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked = True Then
            I = CmbList3.SelectedIndex
            If I < 0 Then
                I = 0
                OptSortGroup3.Checked = True
            Else
                sItem = CmbList3.Items(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryNo = 3
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        ' These checks are independent of each other, and -1 is the numeric value of True.
        If OptSortGroup1.Checked = True Then
            SortGroup1 = -1
            SortByGroup = -1
        End If
        If OptSortGroup2.Checked = True Then
            SortGroup2 = -1
            SortByGroup = -1
        End If
        If OptSortGroup3.Checked = True Then
            SortGroup3 = -1
            SortByGroup = -1
        End If
        SortbyCust = 0
        SortbyCustID = 0
        SortByMemberType = 0
        SortByFrequency = 0
        SortByMonth = 0
        ' At most one sort flag is set here, and SortByFrequency is always left 0 by this form.
        If OptName.Checked = True Then
            SortbyCust = True
        ElseIf OptNbr.Checked = True Then
            SortbyCustID = True
        ElseIf OptType.Checked = True Then
            SortByMemberType = True
        ElseIf OptMonth.Checked = True Then
            SortByMonth = True
        End If
        ' Stored as -1/0, the numeric forms of True/False.
        If ChkInComplete.CheckState = CheckState.Checked Then
            Incomplete = -1
        Else
            Incomplete = 0
        End If
        ' ExitOkay is set True before PrintOptions opens and read again after it returns. If it is
        ' False on return, this form stays open so the user can change the options.
        ExitOkay = True
        PrintOptions.ShowDialog()
        ' ShowDialog hides a form on close rather than disposing it, so it is disposed here. The
        ' default instance is then created afresh next time.
        PrintOptions.Dispose()
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Close()
    End Sub

    Private Sub FilterREN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        CmbField.Items.Clear()
        CmbField.Items.Add(New DataTransfer.CLstItem("Field #1", 0))
        CmbField.Items.Add(New DataTransfer.CLstItem("Field #2", 0))
        CmbField.Items.Add(New DataTransfer.CLstItem("Field #3", 0))
        If RenewalFieldNbr > 0 Then
            ' A saved RenewalFieldNbr of 1 to 3 maps to item index 0 to 2, so 2 selects "Field
            ' #2". A value above 3 would throw.
            CmbField.Text = CmbField.Items(RenewalFieldNbr - 1).ToString
        Else
            CmbField.Text = CmbField.Items(0).ToString
        End If


        CmbMonth.Items.Clear()
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" All Months", 0))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" January", 1))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" February", 2))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" March", 3))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" April", 4))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" May", 5))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" June", 6))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" July", 7))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" August", 8))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" September", 9))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" October", 10))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" November", 11))
        CmbMonth.Items.Add(New DataTransfer.CLstItem(" December", 12))

        ' Gives the combo an initial selection of " All Months" (ItemID 0), which
        ' Exit_Renamed_Click reads through SelectedIndex.
        CmbMonth.Text = CmbMonth.Items(0).ToString

        ' set Methods
        OptMYOB.Checked = True
        ' OptMYOB is the default method, and checking it disables the balances and incomplete
        ' controls. When no field number has been saved, OptList is checked as well.
        If RenewalFieldNbr = 0 Then OptList.Checked = True

        ' set Options
        OptDetail.Checked = True
        ' Counters and headings are reset because every list is rebuilt each time the form loads.
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        sList1Hdg = "" : sList2Hdg = "" : sList3Hdg = ""

        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()

        ' load combo boxes here
        For I = 1 To TotListSub
            ' Only entries whose type equals CardType are used, and CustomListNbr routes each one
            ' to combo 1, 2 or 3; other numbers are skipped. For example, entries at I=4 and I=9
            ' with number 2 give CmbList2 the rows " All entries"(0), text(4) and text(9), with
            ' its heading taken from I=4.
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    If NbrLst1 = 0 Then
                        sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                    End If
                    CmbList1.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                    NbrLst1 += 1
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                    End If
                    CmbList2.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                    NbrLst2 += 1
                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                    End If
                    CmbList3.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                    NbrLst3 += 1
                End If
            End If
        Next I

        Try
            ' On an empty combo, Items.Item(0) throws. The Catch then disables that list's combo
            ' and both of its option buttons, so a list with no entries can't be chosen.
            If CmbList1.Items.Item(0).ToString <> "" Then
                CmbList1.Text = CmbList1.Items.Item(0).ToString
            End If
        Catch ex As Exception
            CmbList1.Enabled = False
            Opt1.Enabled = False
            OptSortGroup1.Enabled = False
        End Try
        Try
            If CmbList2.Items.Item(0).ToString <> "" Then
                CmbList2.Text = CmbList2.Items.Item(0).ToString
            End If
        Catch ex As Exception
            CmbList2.Enabled = False
            Opt2.Enabled = False
            OptSortGroup2.Enabled = False
        End Try
        Try
            If CmbList3.Items.Item(0).ToString <> "" Then
                CmbList3.Text = CmbList3.Items.Item(0).ToString
            End If
        Catch ex As Exception
            CmbList3.Enabled = False
            Opt3.Enabled = False
            OptSortGroup3.Enabled = False
        End Try
        ' Lists with no matching entries fall back to the general custom list names for their
        ' labels.
        If sList1Hdg = "" Then sList1Hdg = CustomList1Name
        If sList2Hdg = "" Then sList2Hdg = CustomList2Name
        If sList3Hdg = "" Then sList3Hdg = CustomList3Name
        LblList1.Text = sList1Hdg : LblList2.Text = sList2Hdg : LblList3.Text = sList3Hdg
        ' Field headings get the same fallback, but nothing else in this form reads them.
        If sField1Hdg = "" Then sField1Hdg = CustomCustField1Name
        If sField2Hdg = "" Then sField2Hdg = CustomCustField2Name
        If sField3Hdg = "" Then sField3Hdg = CustomCustField3Name
        ' sort options Name, Nbr, Type
        OptName.Checked = True
        If SortbyCust Then
            OptName.Checked = True
        ElseIf SortbyCustID Then
            OptNbr.Checked = True
        ElseIf SortByMemberType Then
            OptType.Checked = True
        End If
        ' These two are always reset, so a list filter and grouping are never restored from an
        ' earlier run. OptSortNone also re-enables the sort buttons.
        OptNone.Checked = True
        OptSortNone.Checked = True
        ' Read by the F1 handler in FilterREN_KeyDown.
        HelpContextID = 3350
    End Sub

    Private Sub OptBalances_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptBalances.CheckedChanged
        ' eventSender is late-bound under Option Strict Off. The balances report has no sort or
        ' detail options, so both frames are disabled until OptDetail is checked again.
        If eventSender.Checked Then
            SortFrame.Enabled = False
            OptionsFrame.Enabled = False
        End If
    End Sub

    Private Sub OptDetail_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptDetail.CheckedChanged
        If eventSender.Checked Then
            SortFrame.Enabled = True
            OptionsFrame.Enabled = True
        End If
    End Sub

    Private Sub OptNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptNone.CheckedChanged
        ' Choosing no list filter also resets grouping to none.
        If eventSender.Checked Then OptSortNone.Checked = True
    End Sub

    Private Sub OptSortGroup1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortGroup1.CheckedChanged
        ' Grouping by a list replaces the plain sort order.
        If eventSender.Checked Then SetSortOptsOff()
    End Sub

    Private Sub OptSortGroup2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortGroup2.CheckedChanged
        If eventSender.Checked Then SetSortOptsOff()
    End Sub

    Private Sub OptSortGroup3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortGroup3.CheckedChanged
        If eventSender.Checked Then SetSortOptsOff()
    End Sub

    Private Sub OptSortNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortNone.CheckedChanged
        If eventSender.Checked Then SetSortOptsOn()
    End Sub

    ''' <summary>
    ''' OptSortNone_CheckedChanged, through SetSortOptsOn, is the only place in this form that turns
    ''' these back on.
    ''' </summary>
    Private Sub SetSortOptsOff()
        OptName.Enabled = False : OptNbr.Enabled = False : OptType.Enabled = False
    End Sub

    Private Sub SetSortOptsOn()
        OptName.Enabled = True : OptNbr.Enabled = True : OptType.Enabled = True
    End Sub

    Private Sub OptMYOB_CheckedChanged(sender As Object, e As EventArgs) Handles OptMYOB.CheckedChanged

        ' On the field method, Exit_Renamed_Click ignores ReportOption and the incomplete flag, so
        ' those controls are disabled.
        If OptMYOB.Checked = True Then
            OptBalances.Enabled = False
            ChkInComplete.Enabled = False

        Else
            OptBalances.Enabled = True
            ChkInComplete.Enabled = True
        End If
    End Sub
    Private Sub FilterREN_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Unlike Command1, Escape closes the form without changing ExitOkay.
        If e.KeyCode = Keys.Escape Then
            ' Close form
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            ' Opens the HTML Help topic for the context ID set in Load (3350).
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub

End Class
