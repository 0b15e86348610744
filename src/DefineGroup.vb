' Edits a group name for the mode in GroupType, which must be set before the form loads;
' Exit_Renamed saves the box to the matching shared value, while Command1 closes without saving.
Option Strict Off
Option Explicit On
Friend Class DefineGroup
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Any value other than "C1", "C2" or "I" leaves the box unfilled on load and saves nothing.
	''' </summary>
	Public GroupType As String
	
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		If GroupType = "C1" Then DefinedCustBox1Name = TxtGroup.Text
		If GroupType = "C2" Then DefinedCustBox2Name = TxtGroup.Text
		If GroupType = "I" Then GroupDefinitionItem = TxtGroup.Text
		Me.Close()
	End Sub
	
	Private Sub DefineGroup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		If GroupType = "C1" Or GroupType = "C2" Then
			LblCLType.Text = "Customers"
			TxtGroup.Text = GroupDefinitionCustomer
			' A nonempty per-box name overrides the general customer group.
			If GroupType = "C1" And DefinedCustBox1Name <> "" Then TxtGroup.Text = DefinedCustBox1Name
			If GroupType = "C2" And DefinedCustBox2Name <> "" Then TxtGroup.Text = DefinedCustBox2Name
		ElseIf GroupType = "I" Then 
			LblCLType.Text = "Items"
			TxtGroup.Text = GroupDefinitionItem
		End If
	End Sub
End Class
