' Edits the shared label-layout settings. On load, the stored values fill the text boxes and
' alignment buttons. Exit_Renamed parses them back and sets ExitOkay True, while Command1 closes
' with ExitOkay False. Escape closes the form without changing ExitOkay.
Option Strict Off
Option Explicit On

Friend Class PrefLabels
	Inherits System.Windows.Forms.Form
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		Me.Close()
		
	End Sub
	
    Private Sub PrefLabels_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Loads Default settings in most cases

        TxtLblRowHeight.Text = Str(LblRowHeight)
        TxtLblColWidth.Text = Str(LblColWidth)
        TxtNameFont.Text = Str(LblFontSize)

        'Radio Buttons
        If LblAlignment <> "L" And LblAlignment <> "C" And LblAlignment <> "R" Then LblAlignment = "L"
        If LblAlignment = "L" Then OptLeft.Checked = True
        If LblAlignment = "C" Then OptCentre.Checked = True
        If LblAlignment = "R" Then OptRight.Checked = True
        TxtNameFont.Text = Str(LblFontSize)
        TxtSpacerWidth.Text = LblSpacerWidth
        TxtLines.Text = LblLinesPerLabel
    End Sub
	
	Private Sub Exit_Renamed_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Renamed.Click
		
		If OptLeft.Checked = True Then LblAlignment = "L"
		If OptCentre.Checked = True Then LblAlignment = "C"
		If OptRight.Checked = True Then LblAlignment = "R"
		' Val reads leading digits and gives 0 for text with none, so "12mm" stores 12 and "abc"
		' stores 0.
		LblRowHeight = Val(TxtLblRowHeight.Text)
		LblColWidth = Val(TxtLblColWidth.Text)
		LblFontSize = Val(TxtNameFont.Text)
		LblSpacerWidth = Val(TxtSpacerWidth.Text)
		LblLinesPerLabel = Val(TxtLines.Text)
		ExitOkay = True
		Me.Close()
		
	End Sub
	
	Private Sub Command1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		
		ExitOkay = False
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' F1 calls MainF.AssignHelpID before HtmlHelp reads HelpContextID.
	''' </summary>
	Private Sub PrefLabels_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Escape
				Me.Close()
			Case System.Windows.Forms.Keys.F1
				MainF.AssignHelpID()
				HtmlHelp(0, HelpFileName, &HF, HelpContextID)
		End Select
		
	End Sub
	
	Private Sub CmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp.Click
		' With no help file name, a message is shown instead of calling HtmlHelp.
		If Len(HelpFileName) = 0 Then
			MsgBox("Unable to display Help Contents. There is no Help associated with this project.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
		Else
			' The handler is armed only on this branch. An HtmlHelp error shows its description,
			' then the method exits.
			On Error GoTo ErrorHandler
			HtmlHelp(0, HelpFileName, &HF, 1620)
		End If
ExitHere: 
		Exit Sub
ErrorHandler: 
		MsgBox(Err.Description)
		Resume ExitHere
	End Sub
End Class
