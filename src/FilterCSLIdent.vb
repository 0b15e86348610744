' Lets the user choose which identifiers and spaces to print, plus the entries for second-level
' output and exclusion. The public User fields keep those choices between showings: Load copies
' them into the text boxes, and the exit button copies the boxes back before opening PrintOptions.
' The shared ExitOkay flag is set false by Command1 and read after PrintOptions closes, and it
' decides whether this form closes as accepted.
Option Strict Off
Option Explicit On
Partial Friend Class FilterCSLIdent
	Inherits System.Windows.Forms.Form
	
	Public UserIdents As String
	Public UserSpaces As String
	Public UserNeed2nd As String
	Public UserSecondLevel As String
	Public UserExclude As String
	
	Private Sub CmdOpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		FilterCSL2.ShowDialog()
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ExitOkay = False
        Me.Close()
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		'----- collect the Identifiers user wishes to print
		UserIdents = UCase(TxtIdents.Text) '----convert to upper case
        UserSpaces = UCase(TxtSpaces.Text)
		UserNeed2nd = TxtForThese.Text
		UserSecondLevel = TxtSecond.Text
		UserExclude = TxtExclude.Text
        PrintOptions.ShowDialog()

        PrintOptions.Dispose()
        ' If ExitOkay is false once PrintOptions is gone, this dialog stays open so the user can
        ' revise the filters.
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Me.Close()
	End Sub
	
	Private Sub FilterCSLIdent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		TxtIdents.Text = UserIdents
        TxtSpaces.Text = UserSpaces
		TxtForThese.Text = UserNeed2nd
		TxtSecond.Text = UserSecondLevel
		TxtExclude.Text = UserExclude
		' The F1 handler passes this context 50 to HtmlHelp.
		HelpContextID = 50
	End Sub
	
	
	Private Sub OptIDAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptIDAll.CheckedChanged
		' CheckedChanged also fires when an option is cleared, so only the newly checked button
		' rewrites the box. All copies the LblList text in, and None empties it.
		If eventSender.Checked Then
			TxtIdents.Text = LblList.Text
		End If
	End Sub
	
	
	Private Sub OptIDNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptIDNone.CheckedChanged
		If eventSender.Checked Then
			TxtIdents.Text = ""
		End If
	End Sub
	
	Private Sub OptSPAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSPAll.CheckedChanged
		If eventSender.Checked Then
			TxtSpaces.Text = LblList.Text
		End If
	End Sub
	
	Private Sub OptSPNone_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSPNone.CheckedChanged
		If eventSender.Checked Then
			TxtSpaces.Text = ""
		End If
	End Sub
	
    Private Sub CmdOptions_Click(sender As System.Object, e As System.EventArgs) Handles CmdOptions.Click
        FilterCSL2.ShowDialog()
    End Sub

    Private Sub FilterCSLIdent_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without touching ExitOkay, so whatever value earlier steps left stands.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub
End Class
