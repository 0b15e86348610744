' Lets the user pick which fields and layout options a report prints: on load the check boxes
' mirror shared flags, and the confirming button writes them back. Most flags are stored as -1 for
' checked and 0 for unchecked, while SeparateSalutation is a Boolean. ExitOkay tells the caller
' whether to send the report (True) or not (False).
Option Strict Off
Option Explicit On
Friend Class FilterCSL2
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Cancel path: the shared print flags stay as they were.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ExitOkay = False
		Me.Close()
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		
		' Each option is written as -1 or 0, and Load treats any nonzero value as checked.
		If ChkAddress.Checked = True Then
			PrintAddress = -1
		Else
			PrintAddress = 0
		End If
		
		If ChkPhone1.Checked = True Then
			PrintPhone1 = -1
		Else
			PrintPhone1 = 0
		End If
		
		If ChkPhone2.Checked = True Then
			PrintPhone2 = -1
		Else
			PrintPhone2 = 0
		End If
		
		If ChkCardID.Checked = True Then
			PrintCardID = -1
		Else
			PrintCardID = 0
		End If
		
		If ChkNewPage.Checked = True Then
			PrintNewPage = -1
		Else
			PrintNewPage = 0
		End If
		
		If ChkColumns.Checked = True Then
			UseColumns = -1
		Else
			UseColumns = 0
		End If
		If ChkSalutation.Checked = True Then
			SeparateSalutation = True
		Else
			SeparateSalutation = False
		End If
		
		' Only a fully checked state counts, so an indeterminate box stores 0.
		If ChkHdgs.CheckState = System.Windows.Forms.CheckState.Checked Then
			SuppressColumnHdgs = -1
		Else
			SuppressColumnHdgs = 0
		End If
		' Set last, after every flag has been saved.
		ExitOkay = True ' Allow the report to be sent
		Me.Close()
	End Sub
	
	Private Sub FilterCSL2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		If PrintAddress <> 0 Then
			ChkAddress.Checked = True
		Else
			ChkAddress.Checked = False
		End If
		
		If PrintPhone1 <> 0 Then
			ChkPhone1.Checked = True
		Else
			ChkPhone1.Checked = False
		End If
		
		' With no Else here or for CardID, a zero flag leaves the box at its designer state rather
		' than clearing it.
		If PrintPhone2 <> 0 Then
			ChkPhone2.Checked = True
		End If
		
		If PrintCardID <> 0 Then
			ChkCardID.Checked = True
		End If
		
		If PrintNewPage <> 0 Then
			ChkNewPage.Checked = True
		Else
			ChkNewPage.Checked = False
		End If
		
		If UseColumns <> 0 Then
			ChkColumns.Checked = True
		Else
			ChkColumns.Checked = False
		End If
		If SeparateSalutation = True Then
			ChkSalutation.Checked = True
		Else
			ChkSalutation.Checked = False
		End If
		
		If SuppressColumnHdgs <> 0 Then
			ChkHdgs.Checked = True
		Else
			ChkHdgs.Checked = False
		End If
		
	End Sub

    Private Sub ChkPhone2_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPhone2.CheckedChanged

    End Sub

    Private Sub ChkPhone1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPhone1.CheckedChanged

    End Sub

    Private Sub FilterCSL2_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes without touching ExitOkay, so it keeps any earlier value.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            ' Runs before HtmlHelp, which takes HelpContextID as its last argument.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
