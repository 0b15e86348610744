' Shows a settings dialog. On load it copies shared program settings into its controls, and when
' the exit button is clicked it checks the entries and writes them back before closing. The load
' handler and the exit handler match each other setting by setting, so a new setting needs a line
' in both. Three option buttons choose where system files live: the application folder, the
' program data folder or a chosen central folder. ExitOkay tells the caller the outcome: only a
' save that gets through every check sets it True, Command1 sets it False, and Escape leaves it
' unchanged.
Option Strict Off
Option Explicit On
Friend Class Preferences
	Inherits System.Windows.Forms.Form
	
	Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		ExitOkay = False
		Me.Close()
		
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
		
		
	End Sub
	
	Private Sub Preferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
		
	End Sub
	
	Private Sub CmdLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		PrefLabels.ShowDialog()
		
	End Sub
	
	''' <summary>
	''' An empty SelectedPath, as after cancelling the dialog, changes nothing. Otherwise the folder
	''' becomes the central path, and checking OptCentral runs its handler to recolour the labels.
	''' The folder is saved for good only when the exit handler finds that it exists.
	''' </summary>
	Private Sub CmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBrowse.Click
		
		FolderBrowserDialog1.ShowDialog()
		If FolderBrowserDialog1.SelectedPath <> "" Then
			sPath = FolderBrowserDialog1.SelectedPath
			If sPath <> "" Then
				SystemFileCentralPath = sPath
				OptCentral.Checked = True
				LblCentral.Text = sPath
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' The outer test lets only the button that became checked act, since CheckedChanged also fires
	''' on the button being unchecked. Choosing this location drops any central folder.
	''' </summary>
	Private Sub OptApp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptApp.CheckedChanged
		
		If eventSender.Checked Then
			If OptApp.Checked Then
				LblApp.ForeColor = System.Drawing.ColorTranslator.FromOle(128)
				LblProgData.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
				LblCentral.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
				SystemFileCentral = False
				SystemFileCentralPath = ""
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Works like the application-folder handler: the chosen label gets one colour, the other two
	''' get another, and the central folder is cleared.
	''' </summary>
	Private Sub OptProgData_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptProgData.CheckedChanged
		
		If eventSender.Checked Then
			If OptProgData.Checked Then
				LblProgData.ForeColor = System.Drawing.ColorTranslator.FromOle(128)
				LblApp.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
				LblCentral.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
				SystemFileCentral = False
				SystemFileCentralPath = ""
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Unlike the other two handlers, this keeps the central path, which is set by the browse
	''' button or reloaded on load.
	''' </summary>
	Private Sub OptCentral_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptCentral.CheckedChanged
		
		If eventSender.Checked Then
			If OptCentral.Checked Then
				LblCentral.ForeColor = System.Drawing.ColorTranslator.FromOle(128)
				LblProgData.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
				LblApp.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Fills each control from its shared setting. Most numeric flags count any non-zero value as
	''' on, but RetainPW, ShowFiles and ShowLogin count only -1, so a stored 1 shows those three as
	''' off.
	''' </summary>
	Private Sub Preferences_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		If DatefromKeys <> 0 Then
			ChkDate.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ChkDate.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If LeaveExcelClosed Then
			ChkExcelClosed.Checked = True
		Else
			ChkExcelClosed.Checked = False
		End If
		
		If SpacesforZeroes <> 0 Then
			ChkSpaceZero.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ChkSpaceZero.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If AskForBackup Then
			ChkBackup.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ChkBackup.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If RetainPW = -1 Then
			ChkRetainPW.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ChkRetainPW.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If ShowFiles = -1 Then
			ChkConnection.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ChkConnection.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If ShowLogin = -1 Then
			ChkLogin.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ChkLogin.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If SuppressNoMember <> 0 Then
			ChkSuppNoMbr.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ChkSuppNoMbr.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		OptCard.Checked = True
		' An empty delivery code becomes P, and that default is written to the shared setting even
		' if the dialog is later cancelled.
		If InvoiceDelivery = "" Then
			InvoiceDelivery = "P"
		End If
		If InvoiceDelivery = "P" Then OptPrint.Checked = True
		If InvoiceDelivery = "E" Then OptEmail.Checked = True
		If InvoiceDelivery = "N" Then OptNothing.Checked = True
		
		' Str puts a leading space before non-negative numbers, so 3 shows as " 3". Val in the
		' exit handler ignores the space.
		TxtLblsRow.Text = Str(LblsPerRow)
		TxtLblsCol.Text = Str(LblsPerCol)
		TxtTopMgn.Text = Str(LblTopMargin)
		TxtLeftMgn.Text = Str(LblLeftMargin)
		TxtBottomMgn.Text = Str(LblBottomMargin)
		
		CmbPO.Items.Clear()
		CmbPO.Items.Add("Portrait")
		CmbPO.Items.Add("Landscape")
		' Portrait is the default. Only an orientation of L selects Landscape.
		CmbPO.Text = CStr(CmbPO.Items(0))
		If LblOrientation = "L" Then CmbPO.Text = CStr(CmbPO.Items(1))
		
		TxtPT.Text = CStr(PTLines)
		TxtLS.Text = CStr(LSLines)
		TxtQD.Text = CStr(QtyDecimals)
		' An underline value outside 1 to 9 leaves the box as designed.
		If (Underline > 0) And (Underline < 10) Then
			TxtUT.Text = CStr(Underline)
		End If
		
		' A central folder is used only if it is flagged, non-empty and still exists. Otherwise
		' the setting is cleared and falls back to the program data folder, so a folder that has
		' gone missing is forgotten on load.
		If SystemFileCentral And SystemFileCentralPath <> "" Then
			sPath = SystemFileCentralPath
			If PathExist(sPath, GotError) Then
				OptCentral.Checked = True
				SystemFilePath = SystemFileCentralPath
				LblCentral.Text = SystemFileCentralPath
				LblApp.Text = ""
				LblProgData.Text = ""
				SystemFileUsePath = "UseCentralPath"
			Else
				SystemFileCentral = False
				SystemFileCentralPath = ""
				SystemFilePath = ProgramDataFolder
				SystemFileUsePath = "ProgramData"
				OptProgData.Checked = True
				LblProgData.Text = ProgramDataFolder
				LblApp.Text = ""
				LblCentral.Text = ""
			End If
		Else
			SystemFileCentral = False
			SystemFileCentralPath = ""
			' Any stored value other than ProgramData, including Application, selects the
			' application folder.
			If SystemFileUsePath = "ProgramData" Then
				SystemFilePath = ProgramDataFolder
				OptProgData.Checked = True
				LblProgData.Text = ProgramDataFolder
				LblApp.Text = ""
				LblCentral.Text = ""
			Else
				OptApp.Checked = True
				SystemFilePath = My.Application.Info.DirectoryPath
				LblApp.Text = My.Application.Info.DirectoryPath
				LblCentral.Text = ""
				LblProgData.Text = ""
			End If
		End If
		
		TxtSubDate.Text = SubscriptionDate
		TxtSubTerm.Text = CStr(SubscriptionTerm)
		TxtSplit.Text = SplitGroup
		TxtJob.Text = DefaultJob
		
		ChkMyDot.Checked = False
		
		' An empty choice defaults to E, shown as OptAlways; only O selects OptOnce. With the
		' feature off, both options are disabled, as ChkMyDot's handler also does.
		If MyDot <> 0 Then
			ChkMyDot.Checked = True
			OptAlways.Checked = True
			If MyDotChoice = "" Then MyDotChoice = "E"
			If MyDotChoice = "O" Then OptOnce.Checked = True
		Else
			OptAlways.Enabled = False
			OptOnce.Enabled = False
		End If
		
		If IncludeSamples <> 0 Then
			ChkSamples.Checked = True
		Else
			ChkSamples.Checked = False
		End If
		
		If APIServerName <> "" Then
			TxtServer.Text = APIServerName
		Else
			TxtServer.Text = ""
		End If
		
		Me.FrameGen.Location = New System.Drawing.Point(50, 35)
		
		' Only a stored tab value of 4 changes the starting tab, to index 3.
		If PreferenceTab = 4 Then TabControl1.SelectedIndex = 3
		
		' The F1 handler uses this value to open the help topic.
		HelpContextID = 1600
	End Sub
	
	''' <summary>
	''' Writes settings back in the same order that load reads them. Numeric flags become -1 or 0,
	''' and Boolean flags become True or False. Every early Exit Sub leaves the form open with
	''' ExitOkay unchanged, but any settings copied before that point are already saved.
	''' </summary>
	Private Sub Exit_Renamed_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Renamed.Click
		
		If ChkDate.CheckState = System.Windows.Forms.CheckState.Checked Then
			DatefromKeys = -1
		Else
			DatefromKeys = 0
		End If
		
		If ChkExcelClosed.Checked Then
			LeaveExcelClosed = True
		Else
			LeaveExcelClosed = False
		End If
		
		If ChkSpaceZero.CheckState = System.Windows.Forms.CheckState.Checked Then
			SpacesforZeroes = -1
		Else
			SpacesforZeroes = 0
		End If
		
		If ChkBackup.CheckState = System.Windows.Forms.CheckState.Checked Then
			AskForBackup = True
		Else
			AskForBackup = False
		End If
		
		If ChkConnection.CheckState = System.Windows.Forms.CheckState.Checked Then
			ShowFiles = -1
		Else
			ShowFiles = 0
		End If
		
		If ChkSuppNoMbr.CheckState = System.Windows.Forms.CheckState.Checked Then
			SuppressNoMember = -1
		Else
			SuppressNoMember = 0
		End If
		
		If ChkLogin.CheckState = System.Windows.Forms.CheckState.Checked Then
			ShowLogin = -1
		Else
			ShowLogin = 0
		End If
		
		If ChkRetainPW.CheckState = System.Windows.Forms.CheckState.Checked Then
			RetainPW = -1
		Else
			RetainPW = 0
		End If
		
		' C stays only when none of print, email or nothing is checked.
		InvoiceDelivery = "C"
		If OptPrint.Checked Then InvoiceDelivery = "P"
		If OptEmail.Checked Then InvoiceDelivery = "E"
		If OptNothing.Checked Then InvoiceDelivery = "N"
		
		' A row count above 5 shows a message, puts 3 in the box and skips the rest of the save,
		' so the form stays open. A column count above 15 is clamped to 15, and saving continues.
		If Val(TxtLblsRow.Text) > 5 Then
			sX = "Maximum labels per row is 5"
			iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Too many labels")
			TxtLblsRow.Text = " 3"
		Else
			If Val(TxtLblsCol.Text) > 15 Then
				sX = "Maximum labels per column is 15"
				iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Too many labels")
				TxtLblsCol.Text = " 15"
			End If
			LblsPerRow = CShort(Val(TxtLblsRow.Text))
			LblsPerCol = CShort(Val(TxtLblsCol.Text))
			LblTopMargin = CSng(Val(TxtTopMgn.Text))
			LblLeftMargin = CSng(Val(TxtLeftMgn.Text))
			LblBottomMargin = CSng(Val(TxtBottomMgn.Text))
			If CmbPO.SelectedIndex > -1 Then
				If (CmbPO.SelectedIndex = 0) Then
					LblOrientation = "P"
				Else 
					LblOrientation = "L"
				End If
			End If
			' Out-of-range numbers keep the previous value. Page lines must be 36 to 119, so
			' typing 30 leaves PTLines unchanged. Landscape lines must be 26 to 79, and underline
			' 1 to 9.
			L = CInt(Val(TxtPT.Text))
			If (L > 35) And (L < 120) Then PTLines = CShort(L)
			L = CInt(Val(TxtLS.Text))
			If (L > 25) And (L < 80) Then LSLines = CShort(L)
			L = CInt(Val(TxtQD.Text))
			' Quantity decimals accept 0 to 4. Non-numeric text gives Val 0, which sets 0.
			If (L > 0) And (L <= 4) Then QtyDecimals = CShort(L)
			If L = 0 Then QtyDecimals = 0
			L = CInt(Val(TxtUT.Text))
			If (L > 0) And (L < 10) Then Underline = CShort(L)
			' The central folder must still exist at save time. If it is missing or blank, the
			' program data folder is chosen and the handler returns early with the form still
			' open.
			If OptCentral.Checked Then
				If LblCentral.Text <> "" Then
					sPath = LblCentral.Text
					If PathExist(sPath, GotError) Then
						SystemFileCentral = True
						SystemFileCentralPath = sPath
						SystemFilePath = sPath
						SystemFileUsePath = "UseCentralPath"
					Else
						N = MsgBox("Please select a valid drive and folder", MsgBoxStyle.Critical, "File Location")
						SystemFileCentral = False
						SystemFileCentralPath = ""
						OptProgData.Checked = True
						SystemFilePath = ProgramDataFolder
						SystemFileUsePath = "ProgramData"
						Exit Sub
					End If
				Else
					SystemFileCentral = False
					SystemFileCentralPath = ""
					OptProgData.Checked = True
					SystemFilePath = ProgramDataFolder
					SystemFileUsePath = "ProgramData"
					Exit Sub
				End If
			Else
				SystemFileCentral = False
				SystemFileCentralPath = ""
				' If neither of these two options is checked, the file path keeps its previous
				' value.
				If OptProgData.Checked Then
					SystemFilePath = ProgramDataFolder
					SystemFileUsePath = "ProgramData"
				ElseIf OptApp.Checked Then 
					SystemFilePath = My.Application.Info.DirectoryPath
					SystemFileUsePath = "Application"
				End If
			End If
			' Lock files are deleted only after a Yes answer, and only from the folder just
			' chosen. The location block above must therefore run first.
			If ChkDBLock.CheckState = System.Windows.Forms.CheckState.Checked Then
				N = MsgBox("Are you sure no-one is using the DataBase feature", MsgBoxStyle.YesNo, "DataBase Lock File")
				Dim ReturnValue As Boolean = N = CInt(MsgBoxResult.Yes)
				If ReturnValue And FileExist(SystemFilePath & "\DataBaseInUse.Txt", GotError) Then Kill(SystemFilePath & "\DataBaseInUse.Txt")
			End If
			If ChkGroupLock.CheckState = System.Windows.Forms.CheckState.Checked Then
				N = MsgBox("Are you sure no-one is using the Groups feature", MsgBoxStyle.YesNo, "Group Lock File")
				Dim ReturnValue As Boolean = N = CInt(MsgBoxResult.Yes)
				If ReturnValue And FileExist(SystemFilePath & "\GroupsInUse.Txt", GotError) Then Kill(SystemFilePath & "\GroupsInUse.Txt")
			End If
			' The raw text is stored once the date is checked.
			sX = TxtSubDate.Text
			' An empty date skips the check and is saved as empty. A date that fails the check
			' stops the save with the form still open.
			If sX <> "" Then
				FixdateNZ(sX, BadDate)
				If BadDate Then
					sX = "Please enter a valid date" & vbCrLf
					N = MsgBox(sX, MsgBoxStyle.OkOnly, "Invalid Date")
					Exit Sub
				End If
			End If
			SubscriptionDate = TxtSubDate.Text
			' Non-numeric text gives Val 0, so the term becomes 0.
			SubscriptionTerm = CShort(Val(TxtSubTerm.Text))
			If TxtSplit.Text <> "" Then
				SplitGroup = TxtSplit.Text
			Else
				SplitGroup = ""
			End If
			' The job code is stored in upper case and compared case-blind against the job list.
			' That list is fetched through the API only if it has not been read already, with 100
			' passed as MaxJobSub.
			DefaultJob = UCase(TxtJob.Text)
			If DefaultJob <> "" Then
				MaxJobSub = 100
				If Not JobsHaveBeenRead Then
					ReadJobsAPI(AryJobUID, AryJobCode, AryJobName, AryJobDescr, AryJobHeader, AryJobInactive, AryJobContact, AryJobManager, AryJobStart, AryJobFinish, AryJobCustomerUID, TotJobSub, MaxJobSub)
				End If
				Okay = False
				' Entries from index 1 to TotJobSub are compared. With no jobs the loop never
				' runs, and the code is rejected.
				For I = 1 To TotJobSub
					If DefaultJob = UCase(AryJobCode(I)) Then
						Okay = True
						Exit For
					End If
				Next I
				If Okay = False Then
					sX = DefaultJob & " is not a valid Job" & vbCrLf
					sX = sX & "Please use a valid Job code for the Default Job" & vbCrLf
					N = MsgBox(sX, MsgBoxStyle.OkOnly, "Invalid Job Code")
					Exit Sub
				End If
			End If
			
			' OptAlways stores E, and anything else stores O. When the feature is off, the stored
			' choice is left as it was.
			If ChkMyDot.Checked Then
				MyDot = -1
				If OptAlways.Checked Then
					MyDotChoice = "E"
				Else
					MyDotChoice = "O"
				End If
			Else
				MyDot = 0
			End If
			
			If ChkSamples.Checked Then
				IncludeSamples = -1
			Else
				IncludeSamples = 0
			End If
			
			If TxtServer.Text <> "" Then
				APIServerName = TxtServer.Text
			Else
				APIServerName = ""
			End If
			
			' Reaching this line is the only way a save marks the settings as accepted.
			ExitOkay = True
			Me.Close()
		End If
		
	End Sub
	
	Private Sub ChkLogin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLogin.CheckedChanged
		
	End Sub
	
	''' <summary>
	''' Keeps the two choice options usable only while the feature is checked.
	''' </summary>
	Private Sub ChkMyDot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMyDot.CheckedChanged
		
		If ChkMyDot.Checked Then
			OptAlways.Enabled = True
			OptOnce.Enabled = True
		Else
			OptAlways.Enabled = False
			OptOnce.Enabled = False
		End If
		
	End Sub
	
	''' <summary>
	''' Opens the label settings as a modal dialog.
	''' </summary>
	Private Sub CmdLabel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLabel.Click
		
		PrefLabels.ShowDialog()
		
	End Sub
	
	''' <summary>
	''' Escape closes the form without changing ExitOkay. F1 calls MainF.AssignHelpID and then opens
	''' the help file at HelpContextID.
	''' </summary>
	Private Sub Preferences_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Escape Then
			Me.Close()
		End If

		If e.KeyCode = Keys.F1 Then
			MainF.AssignHelpID()
			HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
		End If
	End Sub
	
	''' <summary>
	''' Closes without saving and marks the dialog as not accepted. Settings already written by an
	''' earlier, interrupted exit attempt remain.
	''' </summary>
	Private Sub Command1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		ExitOkay = False
		Me.Close()
	End Sub
End Class
