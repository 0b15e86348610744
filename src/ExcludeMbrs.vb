' Lets the user tick member card types to exclude. On load, it rebuilds the custom lists with
' IncludeExcludedMembers at -1, lists each member-box card entry and ticks those already stored in
' ExcludeMemberType. The exit button stores the ticked names, sets the flag to 0, rebuilds the
' lists and clears the read flags. ExitOkay tells the caller whether the choice was saved.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports DataTransfer
Friend Class ExcludeMbrs
	Inherits System.Windows.Forms.Form
	Private lstItem As New DataTransfer.CLstItem()
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ExitOkay = False
		Me.Close()
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		Dim V As Integer
		Dim W As Integer
		V = MaxExcludeSub
		' Blank every slot first so types unticked since the last save are dropped.
		N = 1
		Do While N <= V
			ExcludeMemberType(N) = ""
			N = N + 1
		Loop 
		J = 0
		W = LstMembers.Items.Count - 1
		I = 0
		Do While I <= W
			If LstMembers.GetItemChecked(I) Then
				sX = LstMembers.Items.Item(I).ToString
				J = J + 1
				' Ticks beyond MaxExcludeSub are counted but not stored.
				If J <= MaxExcludeSub Then
					ExcludeMemberType(J) = sX
				End If
			End If 
			I = I + 1
		Loop 
		IncludeExcludedMembers = 0
		ResetCustomLists()
		SetupCustomLists()
		' The members are read again by the next report, without the excluded types.
		CustomersHaveBeenRead = False
		CustomersExtraRead = False
		ExitOkay = True
		Me.Close()
	End Sub
	
	Private Sub ExcludeMbrs_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim V As Integer
		Dim W As Integer
		ExitOkay = False
		IncludeExcludedMembers = -1
		ResetCustomLists()
		SetupCustomLists()
		LstMembers.Items.Clear()
		V = TotListSub
		I = 1
		Do While I <= V
			' Only entries of CardType in the member box are offered, and each item keeps its list
			' index I.
			If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr Then
				LstMembers.Items.Add(New CLstItem((CustomListText(I)), I))
			End If 
			I = I + 1
		Loop 
		W = LstMembers.Items.Count - 1
		I = 0
		Do While I <= W
			V = MaxExcludeSub
			N = 1
			Do While N <= V
				If ExcludeMemberType(N) = LstMembers.Items.Item(I).ToString Then
					LstMembers.SetItemChecked(I, True)
				End If 
				N = N + 1
			Loop 
			I = I + 1
		Loop 
	End Sub
	
	Private Sub ExcludeMbrs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' Escape closes like Command1 and leaves ExitOkay False, as set on load.
		If (e.KeyCode = System.Windows.Forms.Keys.Escape) Then Me.Close()
		If (e.KeyCode = System.Windows.Forms.Keys.F1) Then
			My.Forms.MainF.AssignHelpID()
			HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End If
	End Sub
End Class
