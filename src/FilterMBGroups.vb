' Collects filter, grouping, sort and custom-list choices for a group report, and writes them into
' shared module-level variables that the report code reads. On load, the combo boxes are filled
' from the shared group-type and custom-list arrays, and some earlier settings are restored. The
' OK handler validates the selections, stores them as it goes, then opens the PrintOptions dialog.
' The shared ExitOkay flag tells the caller the outcome: Command1 clears it and closes, while the
' OK path closes only when ExitOkay is still True after PrintOptions returns.
Option Strict Off
Option Explicit On
Friend Class FilterMBGroups
    Inherits System.Windows.Forms.Form
    Public CardBalance As Short

    Public CardName As String

    ''' <summary>
    ''' Holds CShort(True) = -1 when the zero checkbox is ticked, otherwise 0.
    ''' </summary>
    Public IncludeZero As Short

	''' <summary>
	''' Cancel path: clears ExitOkay so the caller knows no report settings were confirmed.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		ExitOkay = False
		Me.Close()
	End Sub
	
	''' <summary>
	''' OK path. Globals are written in the order they are read, so an Exit Sub after a validation
	''' message leaves every value set before it already changed.
	''' </summary>
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		
		ExitOkay = True
		CardSub = 0
		
		MBGFormat = "D"
		If OptSummary.Checked = True Then
			MBGFormat = "S"
		End If
		
		If ChkZero.CheckState = 1 Then
			IncludeZero = CShort(True)
		Else
			IncludeZero = CShort(False)
		End If
		
		' Category and sort-group globals are reset on each attempt; only the category values are
		' set again further down.
		ReqdCategoryNo = 0
		ReqdCategoryID = 0
		SortGroup1 = 0
		SortGroup2 = 0
		SortGroup3 = 0
		SortByGroup = 0
		
		' Item 0, " All Groups", carries ItemID 0, so picking it gives the same MBGGroupType as
		' having no selection.
		N = CmbTypes.SelectedIndex
		If N < 0 Then
			MBGGroupType = 0
		Else
			sItem = CmbTypes.Items(N)
			MBGGroupType = sItem.ItemID
		End If
		
		If ChkQualify.CheckState = 1 Then
			ReportCRED.QualifyingGroupOnly = True
		Else
			ReportCRED.QualifyingGroupOnly = False
		End If
		
		N = CmbRqdGroup.SelectedIndex
		If N < 0 Then
			MBGGroupReqdNbr = 0
		Else
			sItem = CmbTypes.Items(N)
			MBGGroupReqdNbr = sItem.ItemID
		End If
		
		If ChkRqd.CheckState = 1 Then
			MBGGroupIsReqd = CShort(True)
		Else
			MBGGroupIsReqd = CShort(False)
		End If
		
		' With CShort(True) = -1, this And is nonzero only when the box is ticked and the required
		' group ID is 0, as in -1 And True.
		If MBGGroupIsReqd And (MBGGroupReqdNbr = 0) Then
			N = MsgBox("Please select a Required Group", MsgBoxStyle.OKOnly, "Required Group")
			Exit Sub
		End If
		
		' When nothing is selected, ListCol1 keeps whatever value it held before; it is not reset
		' here.
		N = CmbCol1.SelectedIndex
		If N < 0 Then
		Else
			sItem = CmbCol1.Items(N)
			ListCol1 = sItem.ItemID
		End If
		
		N = CmbCol2.SelectedIndex
		If N < 0 Then
		Else
			sItem = CmbCol2.Items(N)
			ListCol2 = sItem.ItemID
		End If
		
		' Two empty columns (both 0, " Not required") are accepted; only the same real list chosen
		' for both columns is rejected.
		If ListCol1 = ListCol2 Then
			If ListCol1 = 0 Then
			Else
				sTxt = "Custom List columns can not be the same selection" & vbCrLf
				sTxt = sTxt & "Please change your selection and try again"
				N = MsgBox(sTxt, MsgBoxStyle.OKOnly, "Custom List columns")
				Exit Sub
			End If
		End If
		
		' Sort defaults to name, "N". The column sorts take priority over part sort, and column 2
		' over column 1 if both are checked, because later checks overwrite the value.
		MBGSortOption = "N"
		If OptSortPart.Checked = True Then
			MBGSortOption = "P"
		End If
		If OptSortCol1.Checked Then
			If ListCol1 = 0 Then
				sTxt = "Please make a selection for Custom List column 1" & vbCrLf
				N = MsgBox(sTxt, MsgBoxStyle.OKOnly, "Custom List columns")
				Exit Sub
			Else
				MBGSortOption = "1"
			End If
		End If
		If OptSortCol2.Checked Then
			If ListCol2 = 0 Then
				sTxt = "Please make a selection for Custom List column 2" & vbCrLf
				N = MsgBox(sTxt, MsgBoxStyle.OKOnly, "Custom List columns")
				Exit Sub
			Else
				MBGSortOption = "2"
			End If
		End If
		
		' Column 2 on its own is refused, for example ListCol1 = 0 with ListCol2 = 3.
		If (ListCol2 > 0) And (ListCol1 = 0) Then
			sTxt = "If you only want one Custom List column, please select Custom List column 1" & vbCrLf
			N = MsgBox(sTxt, MsgBoxStyle.OKOnly, "Custom List columns")
			Exit Sub
		End If
		
		N = CmbField.SelectedIndex
		If N < 0 Then
		Else
			sItem = CmbField.Items(N)
			FieldCol = sItem.ItemID
		End If
		
		Dim CatID As Short
		' A list filter is skipped when the report is RPTAPP and MemberBoxNbr matches this list's
		' number. The combo's ItemID is a subscript into the custom-list arrays, which
		' CustomListID turns into the stored category ID. If more than one of these options were
		' checked, the later block would win.
		If Opt1.Checked And (RptNo <> "RPTAPP" Or MemberBoxNbr <> 1) Then
			CatID = CmbList1.SelectedIndex
			If CatID < 0 Then
				CatID = 0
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
			CatID = CmbList2.SelectedIndex
			If CatID < 0 Then
				CatID = 0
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
			CatID = CmbList3.SelectedIndex
			If CatID < 0 Then
				CatID = 0
			Else
				sItem = CmbList3.Items(CmbList3.SelectedIndex)
				J = sItem.ItemID
				ReqdCategoryNo = 3
				ReqdCategoryID = CustomListID(J)
				ReqdCategoryName = CmbList3.SelectedItem.ToString
			End If
			SelectedListName = sList3Hdg
		End If
		
		' No filter overrides any category chosen above and sets the display defaults.
		If OptNone.Checked = True Then
			ReqdCategoryNo = 0
			ReqdCategoryID = 0
			SelectedListName = "Selection"
			ReqdCategoryName = "All Items"
		End If
		
		' A list number with a category ID of 0 means every item will be reported, so the user
		' must confirm before continuing.
		If (ReqdCategoryNo > 0) And (ReqdCategoryID = 0) Then
			sX = "As no Custom List setting has been selected, ALL Items will be included." & vbCrLf
			sX = sX & "     Do you wish to continue?"
			N = MsgBox(sX, MsgBoxStyle.YesNo, "Custom List required")
			If N = MsgBoxResult.No Then
				Exit Sub
			End If
		End If
		
		' PrintOptions is shown modally and ExitOkay is read once it is disposed; when the flag
		' comes back False, the filter form stays open so the user can adjust or cancel.
		PrintOptions.ShowDialog()
		PrintOptions.Dispose()
		If Not ExitOkay Then
			Exit Sub
		End If

		ExitOkay = True
		Me.Close()
	End Sub
	
	''' <summary>
	''' Fills every combo and selects its first entry, then restores the sort, format and
	''' custom-field choices from the current globals.
	''' </summary>
	Private Sub FilterMBGroups_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        
		Dim sSearch As String
		
		OptSortName.Checked = True
		If MBGFormat = "P" Then
			OptSortPart.Checked = True
		End If
		
		OptDetail.Checked = True
		If MBGFormat = "S" Then
			OptSummary.Checked = True
		End If
		
		' Group types are 1-based up to TotGroupTypeSub, and each entry's ItemID is its subscript,
		' after a 0 row for all groups.
		CmbTypes.Items.Clear()
		CmbTypes.Items.Add(New DataTransfer.CLstItem(" All Groups", 0))
		For GroupSub = 1 To TotGroupTypeSub
			CmbTypes.Items.Add(New DataTransfer.CLstItem(GroupTypeName(GroupSub), GroupSub))
		Next GroupSub
		' Selecting item 0 is wrapped in Try so a failure leaves the combo text unchanged instead
		' of stopping the load.
		Try 
			CmbTypes.Text = CmbTypes.Items.Item(0).ToString
		Catch excep As Exception
			
		End Try
		
		CmbRqdGroup.Items.Clear()
		CmbRqdGroup.Items.Add(New DataTransfer.CLstItem(" Select a Meeting Type", 0))
		For GroupSub = 1 To TotGroupTypeSub
			CmbRqdGroup.Items.Add(New DataTransfer.CLstItem(GroupTypeName(GroupSub), GroupSub))
		Next GroupSub
		Try 
			CmbRqdGroup.Text = CmbRqdGroup.Items.Item(0).ToString
		Catch excep As Exception
			
		End Try
		
		
		sSearch = ""
		
		' sSearch records which list numbers (1 to 3) have been added, so each number appears once
		' in the column combos. For example, entries numbered 1, 1, 2 yield " Not required", the
		' first list-1 name and the list-2 name. The ItemID is the list number, which the OK
		' handler stores in ListCol1 or ListCol2.
		CmbCol1.Items.Clear()
		CmbCol2.Items.Clear()
		CmbCol1.Items.Add(New DataTransfer.CLstItem(" Not required", 0))
		CmbCol2.Items.Add(New DataTransfer.CLstItem(" Not required", 0))
		For I = 1 To TotListSub
			If CustomListType(I) = CardType Then
				If CustomListNbr(I) = 1 And InStr(sSearch, "1") = 0 Then
					CmbCol1.Items.Add(New DataTransfer.CLstItem(CustomListName(I), 1))
					CmbCol2.Items.Add(New DataTransfer.CLstItem(CustomListName(I), 1))
					sSearch = sSearch & "1"
				ElseIf CustomListNbr(I) = 2 And InStr(sSearch, "2") = 0 Then 
					CmbCol1.Items.Add(New DataTransfer.CLstItem(CustomListName(I), 2))
					CmbCol2.Items.Add(New DataTransfer.CLstItem(CustomListName(I), 2))
					sSearch = sSearch & "2"
				ElseIf CustomListNbr(I) = 3 And InStr(sSearch, "3") = 0 Then 
					CmbCol1.Items.Add(New DataTransfer.CLstItem(CustomListName(I), 3))
					CmbCol2.Items.Add(New DataTransfer.CLstItem(CustomListName(I), 3))
					sSearch = sSearch & "3"
				End If
			End If
		Next I
		Try 
			CmbCol1.Text = CmbCol1.Items.Item(0).ToString
		Catch excep As Exception

		End Try
		Try 
			CmbCol2.Text = CmbCol2.Items.Item(0).ToString
		Catch excep As Exception

		End Try
		
		
		CmbField.Items.Clear()
		CmbField.Items.Add(New DataTransfer.CLstItem(" Not required", 0))
		CmbField.Items.Add(New DataTransfer.CLstItem("Custom Field 1", 1))
		CmbField.Items.Add(New DataTransfer.CLstItem("Custom Field 2", 2))
		CmbField.Items.Add(New DataTransfer.CLstItem("Custom Field 3", 3))
		CmbField.Text = CmbField.Items.Item(0).ToString
		' Items 0 to 3 carry IDs 0 to 3, so FieldCol doubles as the item index: FieldCol = 2
		' selects "Custom Field 2".
		If FieldCol > 0 Then
			CmbField.Text = CmbField.Items.Item(FieldCol).ToString
		End If


		NbrLst1 = 0
		NbrLst2 = 0
		NbrLst3 = 0
		CmbList1.Items.Clear()
		CmbList2.Items.Clear()
		CmbList3.Items.Clear()
		' Each list combo gets its leading " All entries" row only when its first matching entry
		' arrives, so a list with no entries leaves its combo empty and unselected. The NbrLst
		' counters exclude that header row.
		For I = 1 To TotListSub
			If CustomListType(I) = CardType Then
				If CustomListNbr(I) = 1 Then
					If NbrLst1 = 0 Then
						sList1Hdg = CustomListName(I)
						CmbList1.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
					End If
					CmbList1.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
					NbrLst1 = NbrLst1 + 1
				ElseIf CustomListNbr(I) = 2 Then 
					If NbrLst2 = 0 Then
						sList2Hdg = CustomListName(I)
						CmbList2.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
					End If
					CmbList2.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
					NbrLst2 = NbrLst2 + 1
				ElseIf CustomListNbr(I) = 3 Then 
					If NbrLst3 = 0 Then
						sList3Hdg = CustomListName(I)
						CmbList3.Items.Add(New DataTransfer.CLstItem(" All entries", 0))
					End If
					CmbList3.Items.Add(New DataTransfer.CLstItem(CustomListText(I), I))
					NbrLst3 = NbrLst3 + 1
				End If
			End If
		Next I
		If NbrLst1 > 0 Then
			CmbList1.Text = CmbList1.Items.Item(0).ToString
		End If
		If NbrLst2 > 0 Then
			CmbList2.Text = CmbList2.Items.Item(0).ToString
		End If
		If NbrLst3 > 0 Then
			CmbList3.Text = CmbList3.Items.Item(0).ToString
		End If
		' Headings still empty after the scan fall back to the general custom list names.
		If sList1Hdg = "" Then sList1Hdg = CustomList1Name
		If sList2Hdg = "" Then sList2Hdg = CustomList2Name
		If sList3Hdg = "" Then sList3Hdg = CustomList3Name
		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg

        ' Read by the F1 handler when opening help.
        HelpContextID = 3200
        
    End Sub
	
	Private Sub FilterMBGroups_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        
        ' Escape closes without changing ExitOkay, unlike the Command1 cancel path.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
		' MainF.AssignHelpID runs before the help file is opened with this form's context ID.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End If
	End Sub
	
	Private Sub OptDetail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptDetail.CheckedChanged
		
	End Sub

	Private Sub OptSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptSummary.CheckedChanged
		
	End Sub
End Class
