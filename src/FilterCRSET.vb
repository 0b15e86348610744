' Edits credential-report settings. Load calls ReadCredentialSettings and copies the shared flags,
' dates, month counts, meeting limit, prefix and CredentialOption into the controls. The exit
' button validates the controls, copies them back and saves with WriteDataSetFile. ExitOkay
' becomes True only after a successful save; Command1 sets it False. The two option buttons switch
' panels by moving one frame to x 7800 and the other back to x 78.
Option Strict Off
Option Explicit On


Friend Class FilterCRSET
    Inherits System.Windows.Forms.Form
	Public TermVoteMths As Short
	Public TermStandMths As Short
	Public DateVote As String
	Public DateStand As String
	Public VoteMths12 As Short
	Public VoteMths24 As Short
	Public StandMths12 As Short
	Public StandMths24 As Short
	Public MT1VMths12 As Short
	Public MT1SMths12 As Short
	Public MT1VMths24 As Short
	Public MT1SMths24 As Short
	Public MT2VMths12 As Short
	Public MT2SMths12 As Short
	Public MT2VMths24 As Short
	Public MT2SMths24 As Short
	Public MT3VMths12 As Short
	Public MT3SMths12 As Short
	Public MT3VMths24 As Short
	Public MT3SMths24 As Short
	Private Sub CmdStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStatus.Click
		FilterCRSTAT.ShowDialog()
	End Sub
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Closes without copying or saving any control values; the caller sees ExitOkay False.
		ExitOkay = False
		Me.Close()
	End Sub
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		
		If ChkStatus.CheckState = System.Windows.Forms.CheckState.Checked Then
			MemberStatus = True
		Else
			MemberStatus = False
		End If
		
		If ChkTerm.CheckState = System.Windows.Forms.CheckState.Checked Then
			MemberTerm = True
		Else
			MemberTerm = False
		End If
		
		If ChkMeetings.CheckState = System.Windows.Forms.CheckState.Checked Then
			MemberMeetings = True
		Else
			MemberMeetings = False
		End If
		
		' An empty date skips validation and is stored as an empty string.
		sX = TxtVoteDate.Text
		If sX <> "" Then
			FixdateNZ(sX, BadDate)
			If BadDate Then
				N = MsgBox("The Term Date is invalid", MsgBoxStyle.OkOnly, "Invalid Date")
				Exit Sub
			End If
		End If
		DateVote = sX
		' Val never throws; it reads leading digits, so "12x" gives 12 and "abc" or an empty box
		' gives 0.
		TermVoteMths = Val(TxtTermVoteMths.Text)
		
		sX = TxtStandDate.Text
		If sX <> "" Then
			FixdateNZ(sX, BadDate)
			If BadDate Then
				N = MsgBox("The Term Date is invalid", MsgBoxStyle.OkOnly, "Invalid Date")
				Exit Sub
			End If
		End If
		DateStand = sX
		TermStandMths = Val(TxtTermStandMths.Text)
		
		VoteMths12 = Val(TxtVoteMths12.Text)
		VoteMths24 = Val(TxtVoteMths24.Text)
		StandMths12 = Val(TxtStandMths12.Text)
		StandMths24 = Val(TxtStandMths24.Text)
		
		' Unlike the Val fields above, CShort rejects empty or non-numeric text, so every meeting
		' box must hold a number. Fields assigned before the failing box keep their new values.
		Try
			MT1VMths12 = CShort(Mt1VoteMths12.Text)
			MT1SMths12 = CShort(Mt1StandMths12.Text)
			MT1VMths24 = CShort(Mt1VoteMths24.Text)
			MT1SMths24 = CShort(Mt1StandMths24.Text)
			MT2VMths12 = CShort(Mt2VoteMths12.Text)
			MT2SMths12 = CShort(Mt2StandMths12.Text)
			MT2VMths24 = CShort(Mt2VoteMths24.Text)
			MT2SMths24 = CShort(Mt2StandMths24.Text)
			MT3VMths12 = CShort(Mt3VoteMths12.Text)
			MT3SMths12 = CShort(Mt3StandMths12.Text)
			MT3VMths24 = CShort(Mt3VoteMths24.Text)
			MT3SMths24 = CShort(Mt3StandMths24.Text)
		Catch ex As System.InvalidCastException
			N = MsgBox("Please enter a number in each meeting month box", MsgBoxStyle.OkOnly, "Invalid Number")
			Exit Sub
		End Try
		
		' An empty or non-numeric box gives 0, which fails the 1 to 20 check; MaxMeetings is then
		' reset to 0 and nothing is saved.
		MaxMeetings = CInt(Val(TxtMax.Text))
		If MaxMeetings < 1 Or MaxMeetings > 20 Then
			N = MsgBox("Please enter the maximum meetings per month", MsgBoxStyle.OkOnly, "Invalid Meetings")
			MaxMeetings = 0
			Exit Sub
		End If
		
		ReportPrefix = TxtPrefix.Text
		
		' Runs only after every check above has passed, so an invalid entry leaves the saved
		' settings unchanged.
		WriteDataSetFile()
		
		ExitOkay = True
		Me.Close()
    End Sub

    Private Sub FilterCRSET_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Must run before the controls are filled, because every assignment below reads the
        ' variables it loads.
        ReadCredentialSettings()

        If MemberStatus = True Then
            ChkStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ChkStatus.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If MemberTerm = True Then
            ChkTerm.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ChkTerm.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If MemberMeetings = True Then
            ChkMeetings.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ChkMeetings.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        TxtVoteDate.Text = DateVote
        TxtTermVoteMths.Text = CStr(TermVoteMths)
        TxtStandDate.Text = DateStand
        TxtTermStandMths.Text = CStr(TermStandMths)
        TxtVoteMths12.Text = CStr(VoteMths12)
        TxtVoteMths24.Text = CStr(VoteMths24)
        TxtStandMths12.Text = CStr(StandMths12)
        TxtStandMths24.Text = CStr(StandMths24)
        Mt1VoteMths12.Text = CStr(MT1VMths12)
        Mt1StandMths12.Text = CStr(MT1SMths12)
        Mt1VoteMths24.Text = CStr(MT1VMths24)
        Mt1StandMths24.Text = CStr(MT1SMths24)
        Mt2VoteMths12.Text = CStr(MT2VMths12)
        Mt2StandMths12.Text = CStr(MT2SMths12)
        Mt2VoteMths24.Text = CStr(MT2VMths24)
        Mt2StandMths24.Text = CStr(MT2SMths24)
        Mt3VoteMths12.Text = CStr(MT3VMths12)
        Mt3StandMths12.Text = CStr(MT3SMths12)
        Mt3VoteMths24.Text = CStr(MT3VMths24)
        Mt3StandMths24.Text = CStr(MT3SMths24)
        ' Str puts a leading space before non-negative numbers, so 5 shows as " 5"; Val ignores
        ' that space on save.
        TxtMax.Text = Str(MaxMeetings)
        TxtPrefix.Text = ReportPrefix

        ' Any value below 2 becomes 1 and any other value becomes 2, so only the two states chosen
        ' by Option1 and Option2 remain.
        If CredentialOption < 2 Then
            Option1.Checked = True
            CredentialOption = 1
            Frame4.Location = New System.Drawing.Point(7800, 259)
        Else
            Option2.Checked = True
            CredentialOption = 2
            Frame4.Location = New System.Drawing.Point(78, 259)
            Frame3.Location = New System.Drawing.Point(7800, 259)
        End If

        sX = RptNo
        ' The F1 handler below passes this ID to HtmlHelp.
        HelpContextID = 1420
    End Sub
		
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		' eventSender is an Object, so this Checked lookup is late-bound and depends on Option
		' Strict Off. CheckedChanged fires on both the cleared and the newly checked button, and
		' only the checked one acts.
		If eventSender.Checked Then
			Frame3.Location = New System.Drawing.Point(78, 259)
			Frame4.Location = New System.Drawing.Point(7800, 259)
			CredentialOption = 1
		End If
	End Sub
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		If eventSender.Checked Then
			Frame4.Location = New System.Drawing.Point(78, 259)
			Frame3.Location = New System.Drawing.Point(7800, 259)
			CredentialOption = 2
		End If
	End Sub
	
	''' <summary>
	''' Escape closes without changing ExitOkay.
	''' </summary>
	Private Sub FilterCRSET_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Escape
				Me.Close()
			Case System.Windows.Forms.Keys.F1
				' MainF.AssignHelpID is called before HtmlHelp opens the help file at
				' HelpContextID.
				MainF.AssignHelpID()
				HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End Select
    End Sub
End Class
