' Lets the user restrict a report to one entry of up to three custom lists and pick a sort order,
' passing the choices out through shared variables. Load fills three combo boxes from the
' custom-list arrays for the current CardType, each headed by an " All entries" item, and disables
' any list that gets no entries. The OK handler turns the radio buttons and combo selections into
' ReqdCategory and sort flags, then shows PrintOptions modally. ExitOkay, left by that dialog,
' decides whether this form closes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Friend Class FilterRAW
	Inherits System.Windows.Forms.Form
	Public CardBalance As Short
	Public CardName As String
	Public ListIndex As Short
	Public UseAddress As Short
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		'Cancel
		ExitOkay = False
		
		Me.Close()
		
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		
		Dim LstIndex As Short
		
		' Every output flag is reset first, so values from an earlier run cannot leak into this
		' one.
		ExitOkay = True
		CardSub = 0
		ReqdCategoryNo = 0
		ReqdCategoryID = 0
		SortGroup1 = 0
		SortGroup2 = 0
		SortGroup3 = 0
		SortByGroup = 0
		
		'determine restrict to and check which list chosen
		If Opt1.Checked = True And MemberBoxNbr <> 1 Then
			LstIndex = CShort(CmbList1.SelectedIndex)
			' SelectedIndex is -1 when nothing is chosen. In that case the restriction falls back
			' to grouping by that list instead.
			If LstIndex < 0 Then
				LstIndex = 0
				OptSortGroup1.Checked = True
			Else
				sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
				' ItemID is the custom-list array index stored with the item during load. For
				' example, an entry added at I = 5 gives ReqdCategoryID = CustomListID(5).
				J = sItem.ItemID
				ReqdCategoryNo = 1
				ReqdCategoryID = CustomListID(J)
				ReqdCategoryName = CmbList1.SelectedItem.ToString
			End If
		ElseIf Opt2.Checked = True And MemberBoxNbr <> 2 Then 
			LstIndex = CShort(CmbList2.SelectedIndex)
			If LstIndex < 0 Then
				LstIndex = 0
				OptSortGroup2.Checked = True
			Else
				sItem = CmbList2.Items.Item(CmbList2.SelectedIndex)
				J = sItem.ItemID
				ReqdCategoryNo = 2
				ReqdCategoryID = CustomListID(J)
				ReqdCategoryName = CmbList2.SelectedItem.ToString
			End If
		ElseIf Opt3.Checked = True And MemberBoxNbr <> 3 Then 
			LstIndex = CShort(CmbList3.SelectedIndex)
			If LstIndex < 0 Then
				LstIndex = 0
				OptSortGroup3.Checked = True
			Else
				sItem = CmbList3.Items.Item(CmbList3.SelectedIndex)
				J = sItem.ItemID
				ReqdCategoryNo = 3
				ReqdCategoryID = CustomListID(J)
				ReqdCategoryName = CmbList3.SelectedItem.ToString
			End If
		End If
		
		'determine sort by
		If OptSortGroup1.Checked = True Then
			' -1 is VB's True. SortByGroup records that some group sort was chosen.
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
		SortByPostCode = 0
		' Name, number or type sorting is applied only when no group sort was set.
		If SortByGroup <> True Then
			If OptName.Checked = True Then
				SortbyCust = True
			ElseIf OptNbr.Checked = True Then 
				SortbyCustID = True
			ElseIf OptType.Checked = True Then 
				SortByMemberType = True
			End If
		End If
		
		PrintOptions.ShowDialog()
		PrintOptions.Dispose()
		
		' If PrintOptions leaves ExitOkay False, this form stays open so the choices can be
		' changed.
		If ExitOkay = False Then
			Exit Sub
		End If
		
		ExitOkay = True
		'unload
		Me.Close()
		
	End Sub
	
	Private Sub FilterRAW_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim LstCount As Integer
		NbrLst1 = 0
		NbrLst2 = 0
		NbrLst3 = 0
		sList1Hdg = ""
		sList2Hdg = ""
		sList3Hdg = ""
		CmbList1.Items.Clear()
		CmbList2.Items.Clear()
		CmbList3.Items.Clear()
		
		LstCount = TotListSub
		' The custom-list arrays are walked from index 1 up to TotListSub, keeping only entries
		' whose type matches CardType.
		For I = 1 To LstCount
			If CustomListType(I) = CardType Then
				If CustomListNbr(I) = 1 Then
					' The heading comes from the first matching entry. " All entries" (ItemID 0)
					' is inserted once before it, so each combo holds one more item than its
					' NbrLst count.
					If NbrLst1 = 0 Then
						sList1Hdg = CustomListName(I)
						'add new to the 1 list
						CmbList1.Items.Add(New CLstItem(" All entries", 0))
					End If
					'get values into list 1
					CmbList1.Items.Add(New CLstItem(CustomListText(I), I))
					NbrLst1 = NbrLst1 + 1
				ElseIf CustomListNbr(I) = 2 Then 
					If NbrLst2 = 0 Then
						sList2Hdg = CustomListName(I)
						'add new to 2 list
						CmbList2.Items.Add(New CLstItem(" All entries", 0))
					End If
					'get values into list 2
					CmbList2.Items.Add(New CLstItem(CustomListText(I), I))
					NbrLst2 = NbrLst2 + 1
				ElseIf CustomListNbr(I) = 3 Then 
					If NbrLst3 = 0 Then
						sList3Hdg = CustomListName(I)
						'add new to 3 list
						CmbList3.Items.Add(New CLstItem(" All entries", 0))
					End If
					'get values into list 3
					CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
					NbrLst3 = NbrLst3 + 1
				End If
			End If
		Next 
		
		Try 
			' Items.Item(0) throws on an empty combo. The Catch then disables that list's combo,
			' restrict option and group-sort option.
			If CmbList1.Items.Item(0).ToString <> "" Then
				CmbList1.Text = CmbList1.Items.Item(0).ToString
			End If
		Catch ex As System.Exception
			CmbList1.Enabled = False
			Opt1.Enabled = False
			OptSortGroup1.Enabled = False
		End Try
		Try 
			If CmbList2.Items.Item(0).ToString <> "" Then
				CmbList2.Text = CmbList2.Items.Item(0).ToString
			End If
		Catch ex As System.Exception
			CmbList2.Enabled = False
			Opt2.Enabled = False
			OptSortGroup2.Enabled = False
		End Try
		Try 
			If CmbList3.Items.Item(0).ToString <> "" Then
				CmbList3.Text = CmbList3.Items.Item(0).ToString
			End If
		Catch ex As System.Exception
			CmbList3.Enabled = False
			Opt3.Enabled = False
			OptSortGroup3.Enabled = False
		End Try
		
		'default headings
		If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
		If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
		If sList3Hdg = "" Then sList3Hdg = "Custom List 3"
		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg
		
		'custom fields
		If sField1Hdg = "" Then sField1Hdg = "Custom Field 1"
		If sField2Hdg = "" Then sField2Hdg = "Custom Field 2"
		If sField3Hdg = "" Then sField3Hdg = "Custom Field 3"
		
		
		'sort default
		If SortbyCust = 0 And SortbyCustID = 0 And SortByMemberType = 0 Then SortbyCust = True
		
        'default button - Sort by name
        OptName.Checked = True
        If SortbyCust Then
            OptName.Checked = True
        ElseIf SortbyCustID Then 
            OptNbr.Checked = True
        ElseIf SortByMemberType Then 
            OptType.Checked = True
        End If
		'restrict to default
		OptNone.Checked = True
		' Checking OptSortNone fires its handler, which re-enables the name, number and type
		' buttons.
		OptSortNone.Checked = True
		
		'custom for appreciation 2008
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
		
		' The F1 handler passes this context ID to HtmlHelp.
		HelpContextID = 3200
	End Sub
	
	Private Sub OptNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptNone.CheckedChanged
        ' eventSender is late-bound here, which Option Strict Off allows.
        If eventSender.Checked Then
            OptSortNone.Checked = True
        End If
	End Sub
	Private Sub OptSortGroup1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSortGroup1.CheckedChanged
        If eventSender.Checked Then
            ' The name, number and type buttons are disabled because the OK handler ignores them
            ' whenever a group sort is chosen.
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
	Private Sub SetSortOptsOff()
		
		OptName.Enabled = False
		OptNbr.Enabled = False
		OptType.Enabled = False
		
	End Sub
	Private Sub SetSortOptsOn()
		
		OptName.Enabled = True
		OptNbr.Enabled = True
		OptType.Enabled = True
		
	End Sub
	
	Private Sub FilterRAW_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form without setting ExitOkay, so that flag keeps whatever value it
        ' already had.
        If e.KeyCode = Keys.Escape Then
            'Cancel
            Me.Close()
        End If
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call MainF.AssignHelpID()
			HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End If
	End Sub
End Class
