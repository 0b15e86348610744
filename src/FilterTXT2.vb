' Modal filter dialog in which the user picks either members (by identifier text and up to three
' custom-list settings) or groups, and the choice is written into shared variables for the caller.
' On load it fills three combo boxes from the custom-list arrays, each led by an " All entries"
' item with ID 0, and fills the group list after ReadGroups. The ChkMembers and ChkGroups handlers
' keep the two modes mutually exclusive by toggling each other. The OK handler validates the
' selection, fills the ReqdList arrays or AryTBGroupSelected and sets ExitOkay True; Cancel and
' Escape leave it False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Partial Class FilterTXT2
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Short used as a Boolean flag: True is stored as -1 and Not -1 is 0, so the Not AlreadyAdded
	''' tests work under Option Strict Off.
	''' </summary>
	Private AlreadyAdded As Short
	''' <summary>
	''' Copied from DefinedCustBox1Nbr only when that box gets its first entry, so it stays 0 for a
	''' box with no entries.
	''' </summary>
	Private Box1ListNbr As Short
	Private Box2ListNbr As Short
	Private Box3ListNbr As Short
	''' <summary>
	''' Counts the distinct texts added to CmbList1, not counting the leading " All entries" item,
	''' so the combo holds NbrLst1 + 1 items when this is above zero.
	''' </summary>
	Private NbrLst1 As Short
	Private NbrLst2 As Short
	Private NbrLst3 As Short
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' ExitOkay False tells the caller the dialog was cancelled.
		ExitOkay = False
		Me.Close()
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		
		SelectMembers = True
		SelectGroups = False
		If ChkGroups.Checked Then
			SelectGroups = True
			SelectMembers = False
		End If
		NbrSelected = 0
		' ReDim clears slots 1 to 3, so a slot stays 0 or empty unless its box is checked with a
		' selection; slot 0 is not used.
		ReDim ReqdListNo(3)
		ReDim ReqdListID(3)
		ReDim ReqdListSettingName(3)
		ReDim ReqdListName(3)
		If SelectMembers Then
			sSelectedIdents = UCase(TxtIdents.Text)
			MustHaveAll = 0
			If OptAll.Checked Then
				MustHaveAll = -1
			End If
			If Chk1.Checked Then
				'if custom list 1
				iListIndex = CmbList1.SelectedIndex
				If iListIndex < 0 Then
					iListIndex = 0
				Else
					sItem = CmbList1.Items(CmbList1.SelectedIndex) 
					J = sItem.ItemID
					ReqdListNo(1) = Box1ListNbr
					' Picking " All entries" stores ID 0 but still counts in NbrSelected. For
					' example, Chk1 with index 0 and no identifiers gives NbrSelected 1, so it
					' passes the next check and then reaches the confirmation below.
					ReqdListID(1) = sItem.ItemID
					ReqdListSettingName(1) = sItem.Text
					ReqdListName(1) = CustomerCustomList1Name
					NbrSelected = NbrSelected + 1
				End If
			End If
			If Chk2.Checked Then
				iListIndex = CmbList2.SelectedIndex
				If iListIndex < 0 Then
					iListIndex = 0
				Else
					sItem = CmbList2.Items(CmbList2.SelectedIndex) 
					J = sItem.ItemID
					ReqdListNo(2) = Box2ListNbr
					ReqdListID(2) = sItem.ItemID
					ReqdListSettingName(2) = sItem.Text
					ReqdListName(2) = CustomerCustomList2Name
					
					NbrSelected = NbrSelected + 1
				End If
			End If
			If Chk3.Checked Then
				iListIndex = CmbList3.SelectedIndex
				If iListIndex < 0 Then
					iListIndex = 0
				Else
					sItem = CmbList3.Items(CmbList3.SelectedIndex) 
					J = sItem.ItemID
					ReqdListNo(3) = Box3ListNbr
					ReqdListID(3) = sItem.ItemID
					ReqdListSettingName(3) = sItem.Text
					ReqdListName(3) = CustomerCustomList3Name
					NbrSelected = NbrSelected + 1
				End If
			End If
			If sSelectedIdents = "" And NbrSelected = 0 Then 'no values selected on any custom list
				iMsgR = MsgBox("Please select a Custom List Setting, or an Identifier or Cancel", MsgBoxStyle.Information)
				Exit Sub
			End If
			' All three IDs being zero means no specific setting was picked, so the user must
			' confirm that every setting is included.
			If ReqdListID(1) = 0 And ReqdListID(2) = 0 And ReqdListID(3) = 0 Then 
				sX = "Custom List Settings"
				sTxt = "As no Custom List setting has been selected, ALL " & sX & " will be included." & vbCrLf
				sTxt = sTxt & "     Do you wish to continue?"
				N = MsgBox(sTxt, MsgBoxStyle.YesNo, "Custom List required")
				If N = vbNo Then Exit Sub
			End If
			
		End If
		If SelectGroups Then
			For I = 0 To LstGroups.Items.Count - 1
				If LstGroups.GetItemChecked(I) Then
					sItem = LstGroups.Items(I) 
					' ItemID is the 1-based group number given at load, so it indexes
					' AryTBGroupSelected directly.
					N = sItem.ItemID
					AryTBGroupSelected(N) = True
					NbrSelected = NbrSelected + 1
				End If
			Next I
		End If
		IncludeAssociates = True
		ExitOkay = True
		Me.Close()
	End Sub
	
	Private Sub FilterTXT2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Members mode is set first and then overridden for groups; each Checked change fires the
		' CheckedChanged handlers, which also set the frames.
		ChkMembers.Checked = True
		ChkGroups.CheckState = System.Windows.Forms.CheckState.Unchecked
		
		If SelectGroups Then
			ChkGroups.Checked = True
			ChkMembers.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		
		OptOne.Checked = True
		' MustHaveAll holds -1 for "all", and any nonzero value counts as True here.
		If MustHaveAll Then OptAll.Checked = True
		NbrLst1 = 0
		NbrLst2 = 0
		NbrLst3 = 0
		
		CmbList1.Items.Clear()
		CmbList2.Items.Clear()
		CmbList3.Items.Clear()
		For ListSub = 1 To TotListSub
			If CustomListType(ListSub) = CardType Then
				If CustomListNbr(ListSub) = DefinedCustBox1Nbr Then
					' The first entry for a box adds the " All entries" item and takes that
					' entry's list name as the heading.
					If NbrLst1 = 0 Then
						sList1Hdg = CustomListName(ListSub)
						CmbList1.Items.Add(New CLstItem(" All entries", 0))
						Box1ListNbr = DefinedCustBox1Nbr
					End If
					AlreadyAdded = 0
					' Scans from index 1 to skip the " All entries" item. For example, texts Red,
					' Blue, Red give items " All entries", Red, Blue and NbrLst1 2.
					For I = 1 To NbrLst1
						If CmbList1.Items(I).ToString = CustomListText(ListSub) Then
							AlreadyAdded = True
							Exit For
						End If
					Next I
					If Not AlreadyAdded Then
						' ItemID is ListSub, the index into the custom-list arrays.
						CmbList1.Items.Add(New CLstItem(CustomListText(ListSub), ListSub))
						NbrLst1 = NbrLst1 + 1
					End If
				ElseIf CustomListNbr(ListSub) = DefinedCustBox2Nbr Then
					If NbrLst2 = 0 Then
						sList2Hdg = CustomListName(ListSub)
						CmbList2.Items.Add(New CLstItem(" All entries", 0))
						Box2ListNbr = DefinedCustBox2Nbr
					End If
					AlreadyAdded = 0
					For I = 1 To NbrLst2
						If CmbList2.Items(I).ToString = CustomListText(ListSub) Then
							AlreadyAdded = True
							Exit For
						End If
					Next I
					If Not AlreadyAdded Then
						CmbList2.Items.Add(New CLstItem(CustomListText(ListSub), ListSub))
						NbrLst2 = NbrLst2 + 1
					End If
				ElseIf CustomListNbr(ListSub) = DefinedCustBox3Nbr Then
					If NbrLst3 = 0 Then
						sList3Hdg = CustomListName(ListSub)
						CmbList3.Items.Add(New CLstItem(" All entries", 0))
						Box3ListNbr = DefinedCustBox3Nbr
					End If

					AlreadyAdded = 0
					For I = 1 To NbrLst3
						If CmbList3.Items(I).ToString = CustomListText(ListSub) Then
							AlreadyAdded = True
							Exit For
						End If
					Next I
					If Not AlreadyAdded Then
						CmbList3.Items.Add(New CLstItem(CustomListText(ListSub), ListSub))
						NbrLst3 = NbrLst3 + 1
					End If
				End If
			End If
		Next ListSub
		' Shows the " All entries" text and enables the box only in members mode.
		If NbrLst1 > 0 Then
			CmbList1.Text = CmbList1.Items(0).ToString
			CmbList1.Enabled = ChkMembers.Checked
			Chk1.Enabled = ChkMembers.Checked
		Else
			CmbList1.Enabled = False
			Chk1.Enabled = False
		End If
		If NbrLst2 > 0 Then
			CmbList2.Text = CmbList2.Items(0).ToString
			CmbList2.Enabled = ChkMembers.Checked
			Chk2.Enabled = ChkMembers.Checked
		Else
			CmbList2.Enabled = False
			Chk2.Enabled = False
		End If
		If NbrLst3 > 0 Then
			CmbList3.Text = CmbList3.Items(0).ToString
			CmbList3.Enabled = ChkMembers.Checked
			Chk3.Enabled = ChkMembers.Checked
		Else
			CmbList3.Enabled = False
			Chk3.Enabled = False
		End If
		' Falls back to a generic heading when no entry supplied a list name.
		If sList1Hdg = "" Then sList1Hdg = "Custom List 1"
		If sList2Hdg = "" Then sList2Hdg = "Custom List 2"
		If sList3Hdg = "" Then sList3Hdg = "Custom List 3"
		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg

		'call the routine to read the Group info formerly GetGroupInfo
		ReadGroups(TotGroups, MaxGroups)
		LstGroups.Items.Clear()
		If TotGroups > 0 Then
			LstGroups.Items.Clear()
			For I = 1 To TotGroups
				LstGroups.Items.Add(New CLstItem(EventName(I), I))
			Next I
			' The shared CurrentGroup is set to the first group.
			CurrentGroup = EventName(1)
			LstGroups.Text = CurrentGroup
		Else
			LstGroups.Text = "No Groups exist"
			LstGroups.Enabled = False
			ChkGroups.Enabled = False
		End If
		' ExitOkay starts False, so closing the form any way other than OK reads as a cancel.
		ExitOkay = False
		
    End Sub
	
	''' <summary>
	''' Setting ChkGroups.Checked here fires ChkGroups_CheckedChanged. That handler sets this box to
	''' the value it already has, so no further event fires and the pair does not loop.
	''' </summary>
	Private Sub ChkMembers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMembers.CheckedChanged
		If ChkMembers.Checked Then
			IdentFrame.Enabled = True
			CustListFrame.Enabled = True
			Chk1.Enabled = NbrLst1 > 0
			Chk2.Enabled = NbrLst2 > 0
			Chk3.Enabled = NbrLst3 > 0
			CmbList1.Enabled = NbrLst1 > 0
			CmbList2.Enabled = NbrLst2 > 0
			CmbList3.Enabled = NbrLst3 > 0
			GroupFrame.Enabled = False
            LstGroups.Enabled = False
            ChkGroups.Checked = False
        Else
            GroupFrame.Enabled = True
            LstGroups.Enabled = True
			ChkGroups.Checked = True
			IdentFrame.Enabled = False
			CustListFrame.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Mirror of ChkMembers_CheckedChanged. It disables every member control and enables the group
	''' list, or restores the member controls, re-enabling each custom list only when it has
	''' entries.
	''' </summary>
	Private Sub ChkGroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkGroups.CheckedChanged
		
		If ChkGroups.Checked = True Then
			GroupFrame.Enabled = True 
            LstGroups.Enabled = True
            IdentFrame.Enabled = False
			CustListFrame.Enabled = False
			Chk1.Enabled = False
			Chk2.Enabled = False
			Chk3.Enabled = False
			CmbList1.Enabled = False
			CmbList2.Enabled = False
			CmbList3.Enabled = False
			ChkMembers.Checked = False
			IdentFrame.Enabled = False
			CustListFrame.Enabled = False
		Else
			IdentFrame.Enabled = True
			CustListFrame.Enabled = True
			Chk1.Enabled = NbrLst1 > 0
			Chk2.Enabled = NbrLst2 > 0
			Chk3.Enabled = NbrLst3 > 0
			CmbList1.Enabled = NbrLst1 > 0
			CmbList2.Enabled = NbrLst2 > 0
			CmbList3.Enabled = NbrLst3 > 0
			ChkMembers.Checked = True
		End If
	End Sub
	
	Private Sub FilterTXT2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			ExitOkay = False
			Me.Close()
		End If
		
		' F1 has MainF assign the context ID and then opens that topic in the help file.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			MainF.AssignHelpID()
			HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
		End If
		
	End Sub
End Class
