' Lets the user choose how an announcement listing is filtered and where its birth, marriage and
' death data is read from. The form works through shared program state: on load it reads that
' state and fills its controls, and on confirmation it writes the choices back. The Exit_Renamed
' button stores the settings, shows the PrintOptions dialog, and closes this form only if ExitOkay
' is True after that dialog. Command1 and Escape close the form without storing anything.
Option Strict Off
Option Explicit On
Partial Public Class FilterAnnounce
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Cancels by forcing ExitOkay to False before closing, so callers that read ExitOkay see the
	''' filter as abandoned.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ExitOkay = False
		Me.Close()
	End Sub

	Private Sub FilterAnnounce_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		OptMember.Checked = True
		If ListByEvent Then
			OptEvent.Checked = True
		End If
		CmbBirth.Items.Add(New CLstItem("Member Notes", 0))
		CmbBirth.Items.Add(New CLstItem("Custom Field #1", 1))
		CmbBirth.Items.Add(New CLstItem("Custom Field #2", 2))
		CmbBirth.Items.Add(New CLstItem("Custom Field #3", 3))
		' Stored codes map to list positions: "" or "MN" selects Member Notes, and "F1" to "F3"
		' select Custom Field #1 to #3. Any other code leaves the box text unset. The marriage and
		' death boxes below use the same mapping.
		If DataLocnBirth = "" Or DataLocnBirth = "MN" Then
			CmbBirth.Text = CmbBirth.Items(0).ToString
		End If
		If DataLocnBirth = "F1" Then
			CmbBirth.Text = CmbBirth.Items(1).ToString
		End If
		If DataLocnBirth = "F2" Then
			CmbBirth.Text = CmbBirth.Items(2).ToString
		End If
		If DataLocnBirth = "F3" Then
			CmbBirth.Text = CmbBirth.Items(3).ToString
		End If
		CmbMarriage.Items.Add(New CLstItem("Member Notes", 0))
		CmbMarriage.Items.Add(New CLstItem("Custom Field #1", 1))
		CmbMarriage.Items.Add(New CLstItem("Custom Field #2", 2))
		CmbMarriage.Items.Add(New CLstItem("Custom Field #3", 3))
		If DataLocnMarriage = "" Or DataLocnMarriage = "MN" Then
			CmbMarriage.Text = CmbMarriage.Items(0).ToString
		End If
		If DataLocnMarriage = "F1" Then
			CmbMarriage.Text = CmbMarriage.Items(1).ToString
		End If
		If DataLocnMarriage = "F2" Then
			CmbMarriage.Text = CmbMarriage.Items(2).ToString
		End If
		If DataLocnMarriage = "F3" Then
			CmbMarriage.Text = CmbMarriage.Items(3).ToString
		End If
		CmbDeath.Items.Add(New CLstItem("Member Notes", 0))
		CmbDeath.Items.Add(New CLstItem("Custom Field #1", 1))
		CmbDeath.Items.Add(New CLstItem("Custom Field #2", 2))
		CmbDeath.Items.Add(New CLstItem("Custom Field #3", 3))
		If DataLocnDeath = "" Or DataLocnDeath = "MN" Then
			CmbDeath.Text = CmbDeath.Items(0).ToString
		End If
		If DataLocnDeath = "F1" Then
			CmbDeath.Text = CmbDeath.Items(1).ToString
		End If
		If DataLocnDeath = "F2" Then
			CmbDeath.Text = CmbDeath.Items(2).ToString
		End If
		If DataLocnDeath = "F3" Then
			CmbDeath.Text = CmbDeath.Items(3).ToString
		End If
				
		NbrLst1 = 0
		NbrLst2 = 0
		NbrLst3 = 0
		sList1Hdg = ""
		sList2Hdg = ""
		sList3Hdg = ""
		CmbList1.Items.Clear()
		CmbList2.Items.Clear()
		CmbList3.Items.Clear()
		' Only custom list entries whose type equals CardType are used, and each goes to the combo
		' matching its list number (1 to 3). The first entry of a list also sets that list's
		' heading and adds an " All entries" item with ItemID 0. Every other item's ItemID is the
		' array index I. For example, entry 7 in list 2 is added to CmbList2 with ItemID 7.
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
		' A list with no matching entries has no item 0, so reading Items(0) throws. The handler
		' then disables that combo and its option button.
		Try
			If CmbList1.Items(0).ToString <> "" Then CmbList1.Text = CmbList1.Items(0).ToString
		Catch Ex As Exception
			CmbList1.Enabled = False
			Opt1.Enabled = False
		End Try
		Try
			If CmbList2.Items(0).ToString <> "" Then CmbList2.Text = CmbList2.Items(0).ToString
		Catch Ex As Exception
			CmbList2.Enabled = False
			Opt2.Enabled = False
		End Try
		Try
			If CmbList3.Items(0).ToString <> "" Then CmbList3.Text = CmbList3.Items(0).ToString
		Catch Ex As Exception
			CmbList3.Enabled = False
			Opt3.Enabled = False
		End Try
		' Lists with no entries keep a generic label.
		If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
		If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
		If sList3Hdg = "" Then sList3Hdg = "Custom List 3"
		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg
				
	End Sub
	
	''' <summary>
	''' Each stored code is the reverse of the load mapping: ItemID 0 becomes "MN", and 1 to 3
	''' become "F1" to "F3". A box with no selection leaves its stored code unchanged.
	''' </summary>
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		If OptMember.Checked Then 
			ListByMember = True
			ListByEvent = False
		End If
		If OptEvent.Checked Then 
			ListByEvent = True
			ListByMember = False
		End If
		iListIndex = CmbBirth.SelectedIndex
		If iListIndex < 0 Then
		Else
			sItem = CmbBirth.Items(CmbBirth.SelectedIndex)
			J = sItem.ItemID
			If J = 0 Then DataLocnBirth = "MN"
			If J = 1 Then DataLocnBirth = "F1"
			If J = 2 Then DataLocnBirth = "F2"
			If J = 3 Then DataLocnBirth = "F3"
		End If

		iListIndex = CmbMarriage.SelectedIndex
		If iListIndex < 0 Then
		Else
			sItem = CmbMarriage.Items(CmbMarriage.SelectedIndex)
			J = sItem.ItemID
			If J = 0 Then DataLocnMarriage = "MN"
			If J = 1 Then DataLocnMarriage = "F1"
			If J = 2 Then DataLocnMarriage = "F2"
			If J = 3 Then DataLocnMarriage = "F3"
		End If

		iListIndex = CmbDeath.SelectedIndex
		If iListIndex < 0 Then
		Else
			sItem = CmbDeath.Items(CmbDeath.SelectedIndex)
			J = sItem.ItemID
			If J = 0 Then DataLocnDeath = "MN"
			If J = 1 Then DataLocnDeath = "F1"
			If J = 2 Then DataLocnDeath = "F2"
			If J = 3 Then DataLocnDeath = "F3"
		End If

		' The category filter is cleared first, so it stays empty when no list option is checked
		' or the checked list has no selection.
		ReqdCategoryNo = Nothing
		ReqdCategoryID = Nothing
		If Opt1.Checked = True
			iListIndex = CmbList1.SelectedIndex
			If iListIndex < 0 Then
				iListIndex = 0
			Else
				sItem = CmbList1.Items(CmbList1.SelectedIndex)
				J = sItem.ItemID
				ReqdCategoryNo = 1
				' ItemID is an index into the custom list arrays. Picking entry 7 in list 1 sets
				' ReqdCategoryNo to 1 and ReqdCategoryID to CustomListID(7). Picking " All
				' entries" looks up CustomListID(0).
				ReqdCategoryID = CustomListID(J)
				ReqdCategoryName = CmbList1.SelectedItem.ToString
			End If
		ElseIf Opt2.Checked = True
			iListIndex = CmbList2.SelectedIndex
			If iListIndex < 0 Then
				iListIndex = 0
			Else
				sItem = CmbList2.Items(CmbList2.SelectedIndex)
				J = sItem.ItemID
				ReqdCategoryNo = 2
				ReqdCategoryID = CustomListID(J)
				ReqdCategoryName = CmbList2.SelectedItem.ToString
			End If
		ElseIf Opt3.Checked = True
			iListIndex = CmbList3.SelectedIndex
			If iListIndex < 0 Then
				iListIndex = 0
			Else
				sItem = CmbList3.Items(CmbList3.SelectedIndex)
				J = sItem.ItemID
				ReqdCategoryNo = 3
				ReqdCategoryID = CustomListID(J)
				ReqdCategoryName = CmbList3.SelectedItem.ToString
			End If
		End If
		' The settings above are already stored before PrintOptions opens. This form stays open
		' unless ExitOkay is True after that dialog closes.
		PrintOptions.ShowDialog()
		PrintOptions.Dispose()
		If ExitOkay = False Then Exit Sub
		ExitOkay = True
		Me.Close()
		
	End Sub

	Private Sub FilterAnnounce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Escape Then
			Me.Close()
		End If
		' F1 updates the help context through MainF.AssignHelpID before opening the help file at
		' HelpContextID.
		If e.KeyCode = Keys.F1 Then
			MainF.AssignHelpID()
			HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End If
		
	End Sub
End Class
