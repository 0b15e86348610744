' Lets the user copy, rename or delete a Group, with the mode taken from RptNo ("EVTCOPY",
' "EVTREN" or "EVTDEL"). On load the form fills the combo from ReadGroups and adapts its captions
' to the mode, and the combo keeps the chosen group in CurrentGroup. The OK handler works on the
' tab-separated groups file, whose first field is the group name. It writes a new version to
' MBGroups1.Txt, deletes the original and renames the new file into its place. ExitOkay is set
' True at the end of the OK handler and False on cancel, and a GroupsInUse.Txt file is created on
' load and removed when the form closes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class EventsCopy
	Inherits System.Windows.Forms.Form
	
	Private Sub CmbEvent_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbEvent.SelectedIndexChanged
		
		' Keeps the group that every later step acts on in step with the combo selection.
		CurrentGroup = CmbEvent.Text
		
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		' Cancel leaves ExitOkay False, marking that no action was completed.
		ExitOkay = False
		Me.Close()
		
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		
		NbrFormatItems = 6
		' Delete mode needs no new name, so it skips the name checks and the file rewrite below.
		If RptNo = "EVTDEL" Then
			CurrentGroup = CmbEvent.Text
			DeleteThisEvent()
			ExitOkay = True
            Me.Close()
            Exit Sub
        End If

        If TxtNew.Text = "" Then
            N = MsgBox("Please enter a name for the new Group")
            Exit Sub
        End If

        Dim MyText As String = TxtNew.Text
        Okay = True

        ' Rejects a new name already used in the first field of any line of the groups file; the
        ' scan stops at the first match and clears the text box.
        If TotGroups > 0 And GroupsFileName <> "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                NbrFormatItems = 8
                Do Until EOF(1)
                    sTxt = LineInput(1)
                    ParseTabs(sTxt, DataItems, NbrFormatItems, sFileAbbr)
                    If DataItems(1) = MyText Then
                        sX = "There is already a Group called '" & MyText & "'"
                        N = MsgBox(sX, , "Duplicate Group")
                        TxtNew.Text = ""
                        Okay = False
                        Exit Do
                    End If
                Loop
                FileClose(1)
            End If
        End If

        If Not Okay Then Exit Sub

        ' Builds the replacement file on channel 2 from the original on channel 1; each line is
        ' rebuilt from its first eight tab fields, and the name is swapped only in rename mode
        ' when it equals CurrentGroup.
        If TotGroups > 0 Then
            If GroupsFileName <> "" Then
                If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                    FileOpen(2, SystemFilePath & "\MBGroups1.Txt", OpenMode.Output)
                    FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                    Do Until EOF(1)
                        sTxt = LineInput(1)
                        ParseTabs(sTxt, DataItems, NbrFormatItems, sFileAbbr)
                        sX = DataItems(1)
                        If (RptNo = "EVTREN") Then
                            If DataItems(1) = CurrentGroup Then sX = MyText
                        End If
                        sTxt = sX & vbTab & DataItems(2) & vbTab & DataItems(3) & vbTab & DataItems(4) & vbTab & DataItems(5) & vbTab & DataItems(6) & vbTab & DataItems(7) & vbTab & DataItems(8)
                        PrintLine(2, sTxt)
                    Loop
                    FileClose(1)
                    ' Copy mode reads the original a second time so the copies go after every
                    ' existing line; for example, lines A, C, A copied to B give A, C, A, B, B,
                    ' and each B keeps the other fields of its source line.
                    If (RptNo = "EVTCOPY") Then
                        FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                        NbrFormatItems = 8
                        Do Until EOF(1)
                            sTxt = LineInput(1)
                            ParseTabs(sTxt, DataItems, NbrFormatItems, sFileAbbr)
                            If DataItems(1) = CurrentGroup Then
                                sTxt = MyText & vbTab & DataItems(2) & vbTab & DataItems(3) & vbTab & DataItems(4) & vbTab & DataItems(5) & vbTab & DataItems(6) & vbTab & DataItems(7) & vbTab & DataItems(8)
                                PrintLine(2, sTxt)
                            End If
                        Loop
                        FileClose(1)
                    End If
                    FileClose(2)
                End If
            End If
        End If

        ' The original is deleted before the rename because Rename fails when the target name
        ' already exists.
        If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then Kill((SystemFilePath & "\" & GroupsFileName))
        If FileExist(SystemFilePath & "\MBGroups1.Txt", GotError) Then Rename((SystemFilePath & "\MBGroups1.Txt"), (SystemFilePath & "\" & GroupsFileName))
        If (RptNo = "EVTCOPY") Then
            sX = "Group '" & CurrentGroup & "' has been copied to '" & MyText & "'"
        ElseIf (RptNo = "EVTREN") Then
            sX = "Group '" & CurrentGroup & "' has been renamed to '" & MyText & "'"
        End If
        N = MsgBox(sX, , "Group copied")
        ExitOkay = True
        Me.Close()
		

	End Sub
	Private Sub EventsCopy_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' A GroupsInUse.Txt file with one header line exists only while this form is open;
		' FormClosed deletes it.
		FileOpen(9, SystemFilePath & "\GroupsInUse.Txt", OpenMode.Output)
		PrintLine(9, "Groups in Use")
		FileClose(9)
        ReadGroups(TotGroups, MaxGroups)
        CmbEvent.Items.Clear()
        For I = 1 To TotGroups
            CmbEvent.Items.Add(New DataTransfer.CLstItem(EventName(I), I))
        Next I
		
		' Preselects the first group read, so CurrentGroup is set even if the user never touches
		' the combo.
		CurrentGroup = EventName(1)
		CmbEvent.Text = CurrentGroup
		
		If RptNo = "EVTREN" Then
			Me.Text = "Rename a Group"
			Label3.Text = "Select a Group to rename"
			sX = "rename"
		ElseIf RptNo = "EVTDEL" Then 
			Me.Text = "Delete a Group"
			Label3.Text = "Select a Group to delete"
			sX = "delete"
			Label1.Visible = False
			TxtNew.Visible = False
		Else
			sX = "copy"
		End If
		
		' sX holds the mode verb so that this message can name the action.
		If TotGroups = 0 Then
			N = MsgBox("There are no Groups to " & sX)
		End If
		
		TxtNew.Text = ""
		HelpContextID = 2510
		
	End Sub
	
	''' <summary>
	''' Asks for confirmation, then copies every line whose first field differs from CurrentGroup
	''' into MBGroups1.Txt. It recounts TotGroups from the kept lines and swaps the new file in
	''' place of the old one. Kept lines are written unchanged, so only the first field needs
	''' parsing.
	''' </summary>
	Private Sub DeleteThisEvent()
		
		TotGroups = 0
		
		sTxt = CurrentGroup
		' The 'Blank Group' text is used only in messages; matching still uses CurrentGroup, so an
		' empty name matches lines with an empty first field.
		If sTxt = "" Then sTxt = "Blank Group"

        Dim FileError As Short
        Dim sCurrentGroup As String = sTxt

        sX = "Deleting Group: " & sTxt & vbCrLf & vbCrLf

        sX = sX & "Do you wish to delete this Group" & vbCrLf

        N = MsgBox(sX, MsgBoxStyle.YesNo, "Deleting Group")

        If N = MsgBoxResult.No Then Exit Sub

        FileOpen(2, SystemFilePath & "\MBGroups1.Txt", OpenMode.Output)
        If GroupsFileName <> "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, FileError) Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                ' Three fields are enough here because only field 1 is compared.
                NbrFormatItems = 3
                Do Until EOF(1)
                    sTxt = LineInput(1)
                    ParseTabs(sTxt, DataItems, NbrFormatItems, sFileAbbr)
                    If DataItems(1) <> CurrentGroup Then
                        PrintLine(2, sTxt)
                        TotGroups = TotGroups + 1S
                    End If
                Loop
                FileClose(1)
                Kill((SystemFilePath & "\" & GroupsFileName))
            End If
        End If
        FileClose(2)
        Rename((SystemFilePath & "\MBGroups1.Txt"), (SystemFilePath & "\" & GroupsFileName))
        N = MsgBox("Group '" & sCurrentGroup & "' has been deleted", , "Group deleted")
		
	End Sub
	
	Private Sub EventsCopy_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		
		If FileExist(SystemFilePath & "\GroupsInUse.Txt", GotError) Then
			Kill((SystemFilePath & "\GroupsInUse.Txt"))
		End If
		
	End Sub
End Class
