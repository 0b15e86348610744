Option Strict Off
Option Explicit On
Friend Class FilterINVR
	Inherits System.Windows.Forms.Form
    Public StopDate As String
    Dim cLstItem As DataTransfer.CLstItem = New DataTransfer.CLstItem
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Cancel path: a caller that checks ExitOkay after the form closes sees False and does not
        ' go on.
        ExitOkay = False
        Me.Close()
    End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		Dim CURRFEE As Boolean

        ' Counts the checked member types so the form stays open with a prompt when none are
        ' checked.
        N = LstMembers.Items.Count - 1
		J = 0
		For I = 0 To N
			If LstMembers.GetItemChecked(I) = True Then
				J = J + 1
			End If
		Next 
        If J = 0 Then
            N = MsgBox("Please select a Member Type", MsgBoxStyle.Information, "Member selection")
            Exit Sub
        End If
		
		' The chosen option sets the shared InvoiceType, and InvoiceRepeat is always reset to "L".
		If OptINV.Checked = True Then
			InvoiceType = "I"
		Else
			InvoiceType = "O"
		End If
		InvoiceRepeat = "L"
		
		CURRFEE = False
		RenewalDaysPrior = CStr(0)
		
		NbrSelected = 0
		
		For I = 0 To LstMembers.Items.Count - 1
			
			If LstMembers.GetItemChecked(I) = True Then
				sItem = LstMembers.Items(I)
				N = sItem.ItemID
				AryTBMemberTypeSelected(N) = CShort(True)
				NbrSelected = NbrSelected + 1
			End If
		Next 
		
		If NbrSelected = 0 Then
			iMsgR = MsgBox("Please select a Member Type or Cancel", MsgBoxStyle.Information)
			Exit Sub
		End If
		
		' Only reached with at least one type flagged.
		ExitOkay = True
		
		Me.Close()
	End Sub
	
	Private Sub FilterINVR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        OptINV.Checked = True
		
        ' Restores the previous choice when the shared InvoiceType was left at "O".
        If InvoiceType = "O" Then OptORD.Checked = True
		
		
		InvoiceRepeat = "L"
		
		
		LblStopDate.text = StopDate
		LstMembers.Items.Clear()
		
		For I = 1 To TotListSub
			' Only entries matching CardType and MemberBoxNbr are listed.
			If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr Then
                LstMembers.Items.Add(New DataTransfer.CLstItem(CustomListText(I), CInt(I)))
            End If
        Next
        HelpContextID = 2030
    End Sub

    Private Sub FilterINVR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without setting ExitOkay.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
