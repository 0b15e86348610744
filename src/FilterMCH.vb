''' <summary>
''' Lets the user tick member groups and items as a report filter, then writes those choices into
''' arrays and flags held outside this form. MemberList and ItemList each have buttons that tick or
''' clear every entry, and a label showing how many entries are ticked. The ItemCheck and
''' SelectedIndexChanged handlers keep those labels current. Exit_Renamed stores the ticks by each
''' entry's ItemID, sets NewPageFlag and closes with ExitOkay True, while Command1 closes with
''' ExitOkay False.
''' </summary>
Friend Class FilterMCH
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The label takes the item count directly rather than recounting, since every entry is now
	''' ticked; an empty list shows "0 selected".
	''' </summary>
	Private Sub CmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll.Click
		For iNbr = 0 To MemberList.Items.Count - 1
			MemberList.SetItemChecked(iNbr, True)
		Next iNbr
		
		LblSel.Text = MemberList.Items.Count & " selected"
	End Sub
	
	Private Sub CmdNone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNone.Click
		For iNbr = 0 To MemberList.Items.Count - 1
			MemberList.SetItemChecked(iNbr, False)
		Next iNbr
		LblSel.Text = "0 selected"
	End Sub
	
	''' <summary>
	''' Cancel path: ExitOkay False tells the code outside this form to ignore the choices.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ExitOkay = False
		Me.Close()
	End Sub
	
	''' <summary>
	''' Clears every ItemList tick, mirroring CmdNone for the member list.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		For iNbr = 0 To ItemList.Items.Count - 1
			ItemList.SetItemChecked(iNbr, False)
		Next iNbr
		ItemSel.Text = "0 selected"
	End Sub
	
	''' <summary>
	''' Ticks every ItemList entry, mirroring CmdAll for the member list.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		For iNbr = 0 To ItemList.Items.Count - 1
			ItemList.SetItemChecked(iNbr, True)
		Next iNbr
		ItemSel.Text = ItemList.Items.Count & " selected"
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		Dim iNbr As Short

        iNbr = 0
		For I = 0 To MemberList.Items.Count - 1
			' Every member group gets a value: -1, the VB True value, when ticked and 0 when not.
			If MemberList.GetItemChecked(I) Then
				sItem = MemberList.Items.Item(I)
				N = sItem.ItemID
                AryTBItemSelected(N) = -1
                iNbr = iNbr + 1
			Else
				sItem = MemberList.Items.Item(I)
				AryTBItemSelected(sItem.ItemID) = 0
			End If
		Next 

        ' Returning here keeps the form open, though AryTBItemSelected already holds the new
        ' ticks.
        If iNbr = 0 Then
            iMsgR = MsgBox("Please select a Member Group or Cancel", MsgBoxStyle.Information)
            Exit Sub
        End If

        iNbr = 0

        ' Only ticked items are written, each as -1 at its ItemID.
        For I = 0 To ItemList.Items.Count - 1
            If ItemList.GetItemChecked(I) Then
                sItem = ItemList.Items.Item(I)
                N = sItem.ItemID
                ReportMTP.AryItemCodeSelected(N) = -1
                iNbr = iNbr + 1
            End If
        Next

        If iNbr = 0 Then
            iMsgR = MsgBox("Please select an Item or Cancel", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' NewPageFlag is -1 when the checkbox is ticked, else 0.
        NewPageFlag = 0
        If ChkNewPage.CheckState = System.Windows.Forms.CheckState.Checked Then
            NewPageFlag = -1
        End If


        ' Reached only when both lists have at least one tick.
        ExitOkay = True
		Me.Close()
	End Sub

    Private Sub FilterMCH_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ItemList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ItemList.SelectedIndexChanged

        N = 0

        For I = 0 To ItemList.Items.Count - 1
            If ItemList.GetItemChecked(I) Then
                N = N + 1
            End If
        Next

        If N = 0 Then
            ItemSel.Text = "0 selected"
        Else
            ItemSel.Text = N & " selected"
        End If
    End Sub

    Private Sub Lists_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles ItemList.ItemCheck, MemberList.ItemCheck
        ' The tick has not changed yet, so the count is adjusted by the coming change.
        Dim TickedList As CheckedListBox = CType(eventSender, CheckedListBox)
        Dim iCount As Integer = TickedList.CheckedItems.Count
        ' With 3 ticked and an entry going from unticked to ticked, the label shows 4.
        If eventArgs.CurrentValue = System.Windows.Forms.CheckState.Unchecked AndAlso eventArgs.NewValue <> System.Windows.Forms.CheckState.Unchecked Then iCount = iCount + 1
        If eventArgs.CurrentValue <> System.Windows.Forms.CheckState.Unchecked AndAlso eventArgs.NewValue = System.Windows.Forms.CheckState.Unchecked Then iCount = iCount - 1
        If TickedList Is ItemList Then ItemSel.Text = iCount & " selected" Else LblSel.Text = iCount & " selected"
    End Sub

    Private Sub MemberList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MemberList.SelectedIndexChanged

        N = 0

        For I = 0 To MemberList.Items.Count - 1
            If MemberList.GetItemChecked(I) Then
                N = N + 1
            End If
        Next

        If N = 0 Then
            LblSel.Text = "0 selected"
        Else
            LblSel.Text = N & " selected"
        End If
    End Sub

    Private Sub FilterMCH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without setting ExitOkay.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            ' Sets the help context before HtmlHelp opens the help file.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
