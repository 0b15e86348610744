''' <summary>
''' A dialog for editing six identifier group headings and their texts, kept in the shared arrays
''' IdentGroupHdg and IdentGroupTxt at slots 1 to 6. Load copies the arrays into the controls. OK
''' copies the controls back and sets ExitOkay to True. Cancel closes with ExitOkay False.
''' </summary>
Friend Class IdentifierGroups

	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		ExitOkay = False
		Me.Close()
	End Sub

    Private Sub CmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkay.Click

        ' Headings are read back from the label controls in the same slot order that Load filled
        ' them.
        IdentGroupHdg(1) = Txt1Lbl.Text
        IdentGroupHdg(2) = Txt2Lbl.Text
        IdentGroupHdg(3) = Txt3Lbl.Text
        IdentGroupHdg(4) = Txt4Lbl.Text
        IdentGroupHdg(5) = Txt5Lbl.Text
        IdentGroupHdg(6) = Txt6Lbl.Text

        IdentGroupTxt(1) = Txt1.Text
        IdentGroupTxt(2) = Txt2.Text
        IdentGroupTxt(3) = Txt3.Text
        IdentGroupTxt(4) = Txt4.Text
        IdentGroupTxt(5) = Txt5.Text
        IdentGroupTxt(6) = Txt6.Text

        ' ExitOkay is set only after all twelve values are stored.
        ExitOkay = True
		Me.Close()
	End Sub

	Private Sub IdentifierGroups_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' When no data file is connected, Load stops here and the form still opens with empty
		' boxes. OK is disabled so those blanks are not stored, and enabled again once a file is
		' connected.
		CmdOkay.Enabled = APIFileUID <> ""
		If APIFileUID = "" Then
			N = MsgBox("Please connect to a data file using Setup / MYOB Data Source",MsgBoxStyle.OkOnly)
			Exit Sub
		End If

        ' Slot 0 of each array is never touched; slots 1 to 6 map to controls 1 to 6.
        Txt1Lbl.Text = IdentGroupHdg(1)
        Txt2Lbl.Text = IdentGroupHdg(2)
        Txt3Lbl.Text = IdentGroupHdg(3)
        Txt4Lbl.Text = IdentGroupHdg(4)
        Txt5Lbl.Text = IdentGroupHdg(5)
        Txt6Lbl.Text = IdentGroupHdg(6)

        Txt1.Text = IdentGroupTxt(1)
        Txt2.Text = IdentGroupTxt(2)
        Txt3.Text = IdentGroupTxt(3)
        Txt4.Text = IdentGroupTxt(4)
        Txt5.Text = IdentGroupTxt(5)
        Txt6.Text = IdentGroupTxt(6)

	End Sub
	
	Private Sub IdentifierGroups_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' Esc closes without storing entries or setting ExitOkay.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then 'Esc key
			Me.Close()
		End If
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then 'F1 key
            ' AssignHelpID runs before HtmlHelp is handed HelpContextID.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End If
	End Sub
	
End Class
