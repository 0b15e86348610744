' Lets the user maintain the group types held in the shared arrays GroupTypeID, GroupTypeName and
' GroupTypeUsed, counted by TotGroupTypeSub, and writes them into the groups file on exit. Load
' writes the GroupsInUse.Txt file, calls ReadGroups and fills CmbTypes from slot 0 through
' TotGroupTypeSub. Add, Change and Delete edit only the arrays in memory and then rebuild the
' combo. The Exit button saves by copying the H, S and M lines of the groups file to a temporary
' file, appending one T line per type, and replacing the original. ExitOkay tells the caller which
' button closed the form, and FormClosed removes GroupsInUse.Txt.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class GroupTypes
	Inherits System.Windows.Forms.Form
    Dim cLstItem As DataTransfer.CLstItem = New DataTransfer.CLstItem
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Closes without writing the file, although any array edits already made stay in the
		' shared arrays.
		ExitOkay = False
		Me.Close()
	End Sub
	
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
       
        ' Recounted from the H lines copied below.
        TotGroups = 0
        If GroupsFileName <> "" Then
            ' The temporary file is written in full before the original is deleted and the
            ' temporary file is renamed over it; if the groups file is missing, the result holds
            ' only T lines.
            FileOpen(1, SystemFilePath & "\" & "MBGroups1.Txt", OpenMode.Output)
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                FileOpen(2, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
                ' Only three tab fields are parsed; field 2 gives the record kind, and lines of
                ' any other kind, old T lines included, are dropped so the loop below can rewrite
                ' them.
                NbrFormatItems = 3
                Do Until EOF(2)
                    sTxt = LineInput(2)
                    ParseTabs(sTxt, DataItems, NbrFormatItems, sFileAbbr)

                    If (DataItems(2) = "H") Or (DataItems(2) = "S") Or (DataItems(2) = "M") Then
                        PrintLine(1, sTxt)
                        If DataItems(2) = "H" Then TotGroups = CShort(TotGroups + 1)
                    End If
                Loop 
                FileClose(2)
                Kill(SystemFilePath & "\" & GroupsFileName)
            End If
            ' Starts at slot 1, so slot 0, the first combo entry, is never written; with
            ' TotGroupTypeSub = 3, three T lines are appended.
            For i = 1 To TotGroupTypeSub
                Call PrintLine(1, "GroupType" & vbTab & "T" & vbTab & GroupTypeID(i) & vbTab & GroupTypeName(i))
            Next i
            FileClose(1)
            Rename(SystemFilePath & "\" & "MBGroups1.Txt", SystemFilePath & "\" & GroupsFileName)
        End If
		ExitOkay = True
		Me.Close()
	End Sub


    Private Sub GroupTypes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' This file exists only while the form is open; FormClosed deletes it.
        Call FileOpen(9, SystemFilePath & "\GroupsInUse.Txt", OpenMode.Output)
        Call PrintLine(9, "Groups in Use")
        Call FileClose(9)
        ReadGroups(TotGroups, MaxGroups)

        CmbTypes.Items.Clear()
        ' Slot 0 is included, and each item carries its array slot as its value.
        For I = 0 To TotGroupTypeSub
            Call CmbTypes.Items.Add(New DataTransfer.CLstItem(GroupTypeName(I), I))
        Next

        If TotGroupTypeSub > -1 Then
            sCrtGroupType = GroupTypeName(0)
            CmbTypes.Text = sCrtGroupType
        End If

        ' This overrides the text set just above, so the combo always shows item 0.
        CmbTypes.Text = CmbTypes.Items.Item(0).ToString

        TxtNew.Text = ""
        HelpContextID = 2560

    End Sub

    Private Sub GroupTypes_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If FileExist(SystemFilePath & "\GroupsInUse.Txt", GotError) Then Call Kill(SystemFilePath & "\GroupsInUse.Txt")

    End Sub

    Private Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAdd.Click
        If RTrim(TxtNew.Text) = "" Then
            N = MsgBox("Please enter a new Type name")
            Exit Sub
        End If
        sX = RTrim(CmbTypes.Text)

        ' The arrays grow in steps of 10, and ReDim Preserve keeps their contents; for example,
        ' Max 10 and a new count of 11 give Max 20.
        TotGroupTypeSub = CShort(TotGroupTypeSub + 1)
        If TotGroupTypeSub > MaxGroupTypeSub Then
            MaxGroupTypeSub = CShort(MaxGroupTypeSub + 10)
            ReDim Preserve GroupTypeID(MaxGroupTypeSub)
            ReDim Preserve GroupTypeName(MaxGroupTypeSub)
            ReDim Preserve GroupTypeUsed(MaxGroupTypeSub)
        End If

        ' New IDs come from a running highest number, so the ID of a deleted type is not handed
        ' out again.
        HighestGroupTypeNbr = CShort(HighestGroupTypeNbr + 1)
        GroupTypeID(TotGroupTypeSub) = HighestGroupTypeNbr
        GroupTypeName(TotGroupTypeSub) = TxtNew.Text

        ' The new item's value is 0 rather than its slot; the next rebuild assigns slot values.
        CmbTypes.Items.Add(New DataTransfer.CLstItem(TxtNew.Text, 0))
        CmbTypes.Text = TxtNew.Text
        TxtNew.Text = ""
    End Sub

    Private Sub CmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdChange.Click

        If RTrim(TxtNew.Text) = "" Then
            N = MsgBox("Please enter a new Type name")
            Exit Sub
        End If
        sX = RTrim(CmbTypes.Text)

        ' "Not Allocated" is protected by its displayed name only.
        If sX = "Not Allocated" Then
            N = MsgBox("This Group Type can not be changed")
            Exit Sub
        End If

        'find the selected group
        For I = 1 To TotGroupTypeSub
            ' Only the first trimmed match from slot 1 upward is renamed.
            If RTrim(GroupTypeName(I)) = sX Then
                GroupTypeName(I) = TxtNew.Text
                Exit For
            End If
        Next
        ' repopulate the combobox after changing the selected group name 
        CmbTypes.Items.Clear()
        For I = 0 To TotGroupTypeSub
            Call CmbTypes.Items.Add(New DataTransfer.CLstItem(GroupTypeName(I), I))
        Next

        If TotGroupTypeSub > 0 Then
            sCrtGroupType = GroupTypeName(1)
            CmbTypes.Text = sCrtGroupType
        End If

        CmbTypes.Text = CmbTypes.Items.Item(0).ToString

        TxtNew.Text = ""
    End Sub

    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        Dim TGroupTypeID() As Integer
        Dim TGroupTypeName() As String
        Dim TGroupTypeUsed() As Short

        sX = CmbTypes.Text
        If sX = "Not Allocated" Then
            N = MsgBox("This Group Type can not be deleted")
            Exit Sub
        End If

        ' The used check compares untrimmed names and blocks deletion if any slot with that name
        ' is in use.
        For I = 1 To TotGroupTypeSub
            If (GroupTypeName(I) = sX) Then
                If GroupTypeUsed(I) Then
                    N = MsgBox("This Group Type is in used and can not be deleted")
                    Exit Sub
                End If
            End If
        Next

        ReDim TGroupTypeID(MaxGroupTypeSub)
        ReDim TGroupTypeName(MaxGroupTypeSub)
        ReDim TGroupTypeUsed(MaxGroupTypeSub)
        N = 0
        ' Compacts slots 1 upward and skips every slot with the selected name; deleting slot 2 of
        ' 4 leaves N = 3, with the old slots 3 and 4 moved down to 2 and 3. Slot 0 is never
        ' touched.
        For I = 1 To TotGroupTypeSub
            'keep every group except the selected one
            If GroupTypeName(I) <> sX Then
                N = N + 1
                TGroupTypeID(N) = GroupTypeID(I)
                TGroupTypeName(N) = GroupTypeName(I)
                TGroupTypeUsed(N) = GroupTypeUsed(I)
            End If
        Next
        TotGroupTypeSub = N
        ' Resizing to the same bound keeps the contents; slots above the new count keep stale
        ' values but lie outside TotGroupTypeSub.
        ReDim Preserve GroupTypeID(MaxGroupTypeSub)
        ReDim Preserve GroupTypeName(MaxGroupTypeSub)
        ReDim Preserve GroupTypeUsed(MaxGroupTypeSub)
        For I = 1 To TotGroupTypeSub
            GroupTypeID(I) = TGroupTypeID(I)
            GroupTypeName(I) = TGroupTypeName(I)
            GroupTypeUsed(I) = TGroupTypeUsed(I)
        Next

        ' repopulate the combobox after deleting the selected group name 
        CmbTypes.Items.Clear()
        For I = 0 To TotGroupTypeSub
            Call CmbTypes.Items.Add(New DataTransfer.CLstItem(GroupTypeName(I), I))
        Next

        If TotGroupTypeSub > 0 Then
            sCrtGroupType = GroupTypeName(1)
            CmbTypes.Text = sCrtGroupType
        End If

        CmbTypes.Text = CmbTypes.Items.Item(0).ToString

    End Sub

    Private Sub GroupTypes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()
        ' F1 opens the help file at HelpContextID after MainF.AssignHelpID runs.
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            Call HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If

    End Sub

End Class
