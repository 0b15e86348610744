' Collects filter and sort choices for an address report and passes them on through shared
' variables that other code reads after the form closes. On load it fills three combo boxes from
' the custom-list arrays whose type matches CardType, putting an " All entries" item with ID 0 at
' the top of each. It disables any list's controls when that list has no entries, and it restores
' the previous sort and address choices from the shared variables. The Exit_Renamed button writes
' the chosen category, identifiers and sort flags back, then shows PrintOptions modally. The form
' closes only if ExitOkay is true once that dialog returns.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FilterADDR
    Inherits System.Windows.Forms.Form
    Private listItem As New CLstItem()
    Public CardBalance As Short
    Public CardName As String
	Public ListIndex As Short

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Clears ExitOkay before closing, so code that reads it after this form sees a cancel.
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        Dim I As Short
		
		' All category and group-sort outputs are reset first, so values from an earlier run
		' cannot survive when no option is chosen now.
		CardSub = 0
		ReqdCategoryNo = 0 : ReqdCategoryID = 0 : SortGroup1 = 0 : SortGroup2 = 0 : SortGroup3 = 0 : SortByGroup = 0
		If Opt1.Checked Then
			I = CmbList1.SelectedIndex
			' With nothing selected, no category filter is set; checking the matching group sort
			' instead fires its CheckedChanged handler, which disables the field sort options.
			If I < 0 Then
				I = 0
				OptSortGroup1.Checked = True
			Else
				ReqdCategoryNo = 1
                sItem = CType(CmbList1.Items(CmbList1.SelectedIndex), CLstItem)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked Then 
			I = CmbList2.SelectedIndex
			If I < 0 Then 
				I = 0
				OptSortGroup2.Checked = True
			Else
				ReqdCategoryNo = 2
                sItem = CType(CmbList2.Items(CmbList2.SelectedIndex), CLstItem)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked Then 
			I = CmbList3.SelectedIndex
			If I < 0 Then 
				I = 0
				OptSortGroup3.Checked = True
			Else
				ReqdCategoryNo = 3
                sItem = CType(CmbList3.Items(CmbList3.SelectedIndex), CLstItem)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        
        ' MustHaveAll starts at 0 and becomes True only when OptAll is checked.
        sSelectedIdents = UCase(TxtIdents.Text) : MustHaveAll = 0
        If OptAll.Checked Then MustHaveAll = True

        ' Non-empty identifiers require One or All; otherwise the method returns with the form
        ' still open, though the category values above are already written.
        If sSelectedIdents <> "" Then
            If Not OptOne.Checked And Not OptAll.Checked Then
                sTxt = "Please select One or All " & "Identifiers "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Selection")
                Exit Sub
            End If
        End If

        ' Any group sort sets SortByGroup, which makes the field sorts below stay off.
        If OptSortGroup1.Checked Then SortGroup1 = True : SortByGroup = True
		If OptSortGroup2.Checked Then SortGroup2 = True : SortByGroup = True
		If OptSortGroup3.Checked Then SortGroup3 = True : SortByGroup = True
		
		SortbyCust = 0 : SortbyCustID = 0 : SortByMemberType = 0 : SortByPostCode = 0
		If Not SortByGroup Then 
			If OptName.Checked Then
				SortbyCust = True
			ElseIf OptNbr.Checked Then 
				SortbyCustID = True
			ElseIf OptType.Checked Then 
				SortByMemberType = True
			ElseIf OptPost.Checked Then 
				SortByPostCode = True
			End If
		End If
		
		' Address 1 is the default; only OptAddr2 selects 2.
		UseAddress = 1
		If OptAddr2.Checked Then UseAddress = 2
		
		If ChKSplitAddress.CheckState = System.Windows.Forms.CheckState.Checked Then SplitAddress = True Else SplitAddress = 0
		If OptSelect.Checked Then SelectColumns = True Else SelectColumns = False
		
		' ExitOkay is checked only after PrintOptions has closed; when it is false this form stays
		' open so the user can change the options.
		PrintOptions.ShowDialog()
		PrintOptions.Dispose()
        If Not ExitOkay Then Exit Sub
		ExitOkay = True
		Me.Close()
	End Sub
	
	Private Sub FilterADDR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		NbrLst1 = 0 : NbrLst2 = 0 : NbrLst3 = 0
		sList1Hdg = "" : sList2Hdg = "" : sList3Hdg = ""
		CmbList1.Items.Clear()
		CmbList2.Items.Clear()
		CmbList3.Items.Clear()
		
		' Each matching entry goes to combo 1, 2 or 3 by CustomListNbr; for example, entries 4 and
		' 7 with number 2 give CmbList2 " All entries"(0), text 4 (4) and text 7 (7), and NbrLst2
		' = 2.
		For I = 1 To TotListSub
			If CustomListType(I) = CardType Then
				If CustomListNbr(I) = 1 Then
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
        ' An empty combo makes Items(0) throw, and the catch disables that combo, its option and
        ' its group sort; a filled combo shows " All entries".
        Try
            If CmbList1.Items(0).ToString <> "" Then
                CmbList1.Text = CmbList1.Items(0).ToString()
            End If
        Catch ex As Exception
            CmbList1.Enabled = False
            Opt1.Enabled = False
            OptSortGroup1.Enabled = False
        End Try

        Try
            If CmbList2.Items(0).ToString <> "" Then
                CmbList2.Text = CmbList2.Items(0).ToString()
            End If
        Catch ex As Exception
            CmbList2.Enabled = False
            Opt2.Enabled = False
            OptSortGroup2.Enabled = False
        End Try

        Try
            If CmbList3.Items(0).ToString <> "" Then
                CmbList3.Text = CmbList3.Items(0).ToString()
            End If
        Catch ex As Exception
            CmbList3.Enabled = False
            Opt3.Enabled = False
            OptSortGroup3.Enabled = False
        End Try

        ' A heading falls back to the general custom-list name when no matching entry supplied
        ' one.
        If sList1Hdg = "" Then sList1Hdg = CustomList1Name
        If sList2Hdg = "" Then sList2Hdg = CustomList2Name
        If sList3Hdg = "" Then sList3Hdg = CustomList3Name
		LblList1.Text = sList1Hdg : LblList2.Text = sList2Hdg : LblList3.Text = sList3Hdg
		
		If sField1Hdg = "" Then sField1Hdg = CustomCustField1Name
		If sField2Hdg = "" Then sField2Hdg = CustomCustField2Name
		If sField3Hdg = "" Then sField3Hdg = CustomCustField3Name
		
		' Sorting by name is the default when no sort flag is set; the previously chosen sort is
		' then restored.
		If SortbyCust = 0 And SortbyCustID = 0 And SortByMemberType = 0 And SortByPostCode = 0 Then SortbyCust = True
		OptOne.Checked = True
		OptName.Checked = True
		If SortbyCust Then 
			OptName.Checked = True
        ElseIf SortbyCustID Then
            OptNbr.Checked = True
        ElseIf SortByMemberType Then
            OptType.Checked = True
        ElseIf SortByPostCode Then
            OptPost.Checked = True
        End If

        If SelectColumns = True Then OptSelect.Checked = True Else OptStandard.Checked = True
		OptAddr1.Checked = True
		If UseAddress = 2 Then OptAddr2.Checked = True
		If SplitAddress Then ChKSplitAddress.CheckState = System.Windows.Forms.CheckState.Checked Else ChKSplitAddress.CheckState = System.Windows.Forms.CheckState.Unchecked
		
		' Category filter and group sort always start at none, so only the field sort, column and
		' address choices carry over between runs; OptSortNone's handler re-enables the field
		' sorts.
		OptNone.Checked = True
		OptSortNone.Checked = True
		' For RPTAPP, the list numbered MemberBoxNbr is fully disabled and cannot be used as a
		' filter or grouping.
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
        ' The F1 handler reads this value.
        HelpContextID = 3200
    End Sub

    Private Sub OptNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptNone.CheckedChanged
        ' Choosing no category also clears any group sort.
        If eventSender.Checked Then OptSortNone.Checked = True
    End Sub

    Private Sub OptSortGroup1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortGroup1.CheckedChanged
        If eventSender.Checked Then
            SetSortOptsOff()
        End If
    End Sub

    Private Sub OptSortGroup2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortGroup2.CheckedChanged
        If eventSender.Checked Then
            SetSortOptsOff()
        End If
    End Sub

    Private Sub OptSortGroup3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortGroup3.CheckedChanged
        If eventSender.Checked Then
            SetSortOptsOff()
        End If
    End Sub

    Private Sub OptSortNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortNone.CheckedChanged
        If eventSender.Checked Then
            SetSortOptsOn()
        End If
    End Sub

    ''' <summary>
    ''' Field sorts are greyed out while a group sort is chosen, matching Exit_Renamed, which
    ''' ignores them when SortByGroup is set.
    ''' </summary>
    Private Sub SetSortOptsOff()
        OptName.Enabled = False
        OptNbr.Enabled = False
        OptType.Enabled = False
        OptPost.Enabled = False
    End Sub

    Private Sub SetSortOptsOn()
        OptName.Enabled = True
        OptNbr.Enabled = True
        OptType.Enabled = True
        OptPost.Enabled = True
    End Sub

    Private Sub FilterADDR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes without touching ExitOkay, unlike Command1.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            ' AssignHelpID is called before HtmlHelp opens the help file at HelpContextID.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
