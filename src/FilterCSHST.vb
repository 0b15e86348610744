' Runs a filter and sort dialog for a card-type report, handing its choices to shared global
' variables rather than returning values. On load it fills three category combo boxes from the
' shared custom-list arrays, disabling any list that has no entries. When RptNo is "RPTAPP", it
' also disables the list numbered MemberBoxNbr. The confirm handler turns the option buttons into
' -1/0 flags and category IDs, then opens PrintOptions. The ExitOkay flag, set here or by
' PrintOptions, decides whether the dialog closes.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Friend Class FilterCSHST
	Inherits System.Windows.Forms.Form
    Public CardBalance As Short
    Public CardName As String
    Public ListIndex As Short
    Public RptFormat As String

    ''' <summary>
    ''' Cancel path: clears ExitOkay so the caller can tell the dialog was abandoned.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles Command1.Click
        ExitOkay = False
        Close()
    End Sub

    Private listItem As New DataTransfer.CLstItem

    ''' <summary>
    ''' Confirm handler. It resets every category and group flag first, so values from an earlier
    ''' run never leak into this one.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles Exit_Renamed.Click
        Dim i As Short

        CardSub = 0
        ReqdCategoryNo = 0
        ReqdCategoryID = 0
        SortGroup1 = 0
        SortGroup2 = 0
        SortGroup3 = 0
        SortByGroup = 0
        ' The list whose number equals MemberBoxNbr is skipped for "RPTAPP" here and in the
        ' sort-group checks below, matching the controls disabled at load.
        If Opt1.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 1) Then
            i = CmbList1.SelectedIndex
            ' With no selection, checking OptSortGroup1 makes the later block set SortGroup1 and
            ' SortByGroup, so the report groups by this list instead of filtering by it.
            If i < 0 Then
                i = 0
                OptSortGroup1.Checked = True
            Else
                ReqdCategoryNo = 1
                sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
                ' ItemID holds the custom-list array index stored at load. For example, if entries
                ' sit at indexes 4 and 7, choosing the second gives J = 7 and the ID from
                ' CustomListID(7).
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 2) Then
            i = CmbList2.SelectedIndex
            If i < 0 Then
                i = 0
                OptSortGroup2.Checked = True
            Else
                ReqdCategoryNo = 2
                sItem = CmbList2.Items.Item(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 3) Then
            i = CmbList3.SelectedIndex
            If i < 0 Then
                i = 0
                OptSortGroup3.Checked = True
            Else
                ReqdCategoryNo = 3
                sItem = CmbList3.Items.Item(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        ' Identifiers are upper-cased so later matching does not depend on the case the user
        ' typed.
        sSelectedIdents = UCase(TxtIdents.Text)
        MustHaveAll = 0
        If OptAll.Checked = True Then
            ' -1 is the Visual Basic value of True, the same convention used by every flag set in
            ' this form.
            MustHaveAll = -1
        End If
        ' The category and group globals set above are already overwritten when this check returns
        ' early, and the dialog stays open for correction.
        If sSelectedIdents <> "" Then
            If OptOne.Checked = False And OptAll.Checked = False Then
                sTxt = "Please select One or All Identifiers "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Selection")
                Exit Sub
            End If
        End If


        If OptSortGroup1.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 1) Then
            SortGroup1 = -1
            SortByGroup = -1
        End If
        If OptSortGroup2.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 2) Then
            SortGroup2 = -1
            SortByGroup = -1
        End If
        If OptSortGroup3.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 3) Then
            SortGroup3 = -1
            SortByGroup = -1
        End If
        ' SortByPostCode is only cleared on this path. No control in this form sets it.
        SortbyCust = 0
        SortbyCustID = 0
        SortByMemberType = 0
        SortByPostCode = 0
        If OptName.Checked Then
            SortbyCust = -1
        ElseIf OptNbr.Checked Then
            SortbyCustID = -1
        ElseIf OptType.Checked Then
            SortByMemberType = -1
        End If
        ' PrintOptions is expected to set ExitOkay. If it stays False, this dialog remains open so
        ' the user can change the filters and try again.
        PrintOptions.ShowDialog()
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds all three combo boxes and resets headings and counters, so a reopened form reflects
    ''' the current custom-list arrays.
    ''' </summary>
    Private Sub FilterCSHST_Load(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        NbrLst1 = 0
        NbrLst2 = 0
        NbrLst3 = 0
        sList1Hdg = ""
        sList2Hdg = ""
        sList3Hdg = ""
        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()

        ' Each entry matching CardType goes into the combo box for its list number (1 to 3).
        ' Entries with any other list number are ignored.
        For I = 1 To TotListSub
            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    ' The first entry of a list supplies its heading and adds an " All entries"
                    ' item with ItemID 0 ahead of the real entries.
                    If NbrLst1 = 0 Then
                        sList1Hdg = CustomListName(I)
                        CmbList1.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                    End If
                    NbrLst1 = NbrLst1 + 1
                    CmbList1.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
                        sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                    End If
                    NbrLst2 = NbrLst2 + 1
                    CmbList2.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
                    End If
                    NbrLst3 = NbrLst3 + 1
                    CmbList3.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
                End If
            End If
        Next I
        ' An empty combo box makes Items.Item(0) throw. The catch turns that into disabling the
        ' list, its filter option and its group option.
        Try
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
        ' Default headings are used when no custom list of that number exists for this card type.
        If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
        If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
        If sList3Hdg = "" Then sList3Hdg = "Custom List 3"

        LblList1.Text = sList1Hdg
        LblList2.Text = sList2Hdg
        LblList3.Text = sList3Hdg
        If sField1Hdg = "" Then sField1Hdg = "Custom Field 1"
        If sField2Hdg = "" Then sField2Hdg = "Custom Field 2"
        If sField3Hdg = "" Then sField3Hdg = "Custom Field 3"
        ' With no sort flag set, the name sort becomes the default. OptName is checked first, then
        ' replaced by the stored choice.
        If SortbyCust = 0 And SortbyCustID = 0 And SortByMemberType = 0 And SortByPostCode = 0 Then
            SortbyCust = -1
        End If
        OptName.Checked = True

        If SortbyCust Then
            OptName.Checked = True
        ElseIf SortbyCustID Then
            OptNbr.Checked = True
        ElseIf SortByMemberType Then
            OptType.Checked = True
        End If
        ' Setting OptSortNone fires its handler, which re-enables the name and number sort
        ' options.
        OptOne.Checked = True
        OptNone.Checked = True
        OptSortNone.Checked = True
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
        HelpContextID = 3200

    End Sub

    Private Sub OptNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles OptNone.CheckedChanged
        ' Choosing no category filter also forces the no-grouping option.
        If eventSender.Checked Then
            OptSortNone.Checked = True
        End If

    End Sub

    Private Sub OptSortGroup1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles OptSortGroup1.CheckedChanged
        If eventSender.Checked Then
            ' Grouping by a list disables the name and number sorts. OptType stays available.
            SetSortOptsOff()
        End If

    End Sub

    Private Sub OptSortGroup2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles OptSortGroup2.CheckedChanged
        If eventSender.Checked Then
            SetSortOptsOff()
        End If
    End Sub

    Private Sub OptSortGroup3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles OptSortGroup3.CheckedChanged
        If eventSender.Checked Then
            SetSortOptsOff()
        End If

    End Sub

    Private Sub OptSortNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles OptSortNone.CheckedChanged
        If eventSender.Checked Then
            SetSortOptsOn()
        End If

    End Sub

    Private Sub SetSortOptsOff()
        OptName.Enabled = False
        OptNbr.Enabled = False
    End Sub
    Private Sub SetSortOptsOn()
        OptName.Enabled = True
        OptNbr.Enabled = True
    End Sub

    ''' <summary>
    ''' Escape closes without changing ExitOkay. F1 refreshes the help ID through MainF and opens
    ''' help at this form's HelpContextID.
    ''' </summary>
    Private Sub FilterCSHST_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If

    End Sub

End Class
