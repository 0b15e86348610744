' Lets the user pick a group, edit its date and note, and build a comma-separated sequence of
' titles taken from the group's member notes, then writes these back into the groups file. Loading
' fills the group list and the boxes for the first group. Choosing another group first saves the
' current one through SaveThisEvent, then loads the new group's fields, members and titles through
' GetTitles. SaveThisEvent rewrites the groups file through a temporary copy and sets the shared
' ExitOkay flag, which the group change checks before switching. A marker file of groups in use
' exists from load until the form closes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Friend Class EventsPrintSeq
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Number of titles GetTitles put into CmbOptions for the current group.
    ''' </summary>
    Public Titles As Short

    Private Sub CmbEvent_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbEvent.SelectedIndexChanged
        'Save off notes etc
        SaveThisEvent()
        ' SaveThisEvent sets ExitOkay to True only when it completes, so a False left by a
        ' rejected date in TxtDate stops the switch here and the old group's boxes stay.
        If ExitOkay = False Then Exit Sub

        ReadGroups(TotGroups, MaxGroups)
        CurrentGroup = CmbEvent.Text
        EventSub = 0
        ' Looks up the selected name in the 1-based group arrays; EventSub stays 0 when no name
        ' matches, and the boxes then keep their old contents.
        For I = 1 To TotGroups
            If EventName(I) = CurrentGroup Then
                EventSub = I
                Exit For
            End If
        Next I
        If EventSub <= 0 Then Exit Sub
        TxtEventNote.Text = EventNotes(EventSub)

        TxtDate.Text = EventDates(EventSub)
        TxtEventSequence.Text = EventSequence(EventSub)

        'Read all event members
        ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)

        Call GetTitles()

        Exit Sub 'CmbEvent_SelectedIndexChanged
    End Sub


    ''' <summary>
    ''' Copies the groups file line by line into MBGroups1.Txt, passing other groups' lines through
    ''' unchanged. For the current group, the header is rewritten with the date and note from the
    ''' boxes, keeping fields 4, 6, 7 and 8 of the old header. At the next line of that group one S
    ''' line carrying the sequence text is written, M lines are kept and its other lines are
    ''' dropped. The copy then replaces the original.
    ''' </summary>
    Private Sub SaveThisEvent()

        Dim BeginSeq, ItemCount, ListBreak As Short

        ReDim DataItems(NbrGroupItems)
        sx = SystemFilePath & "\MBGroups1.Txt"
        TotGroups = 0
        TotEventMembers = 0
        'First we read all existing groups then copy them over until
        'we come to the group we are working with
        ' Without a groups file there is no group to write the sequence to, and nothing is changed.
        If GroupsFileName <> "" Then
            If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
                FileOpen(1, SystemFilePath & "\" & GroupsFileName, OpenMode.Input)
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        FileOpen(2, SystemFilePath & "\MBGroups1.Txt", OpenMode.Output)

        ' ParseTabs fills DataItems from each tab-separated line; field 1 holds the group name and
        ' field 2 the record type.
        ItemCount = NbrGroupItems
        Do Until EOF(1)

            sTxt = LineInput(1)
            Call ParseTabs(sTxt, DataItems, ItemCount, sFileAbbr)
            If DataItems(1) <> CurrentGroup Then
                PrintLine(2, sTxt)
            ElseIf DataItems(2) = "H" Then
                'Save off the header
                sGrpRecName = CurrentGroup
                sGrpRecType = "H"
                sGrpDate = TxtDate.Text
                sGrpTypeID = DataItems(4)
                sGrpTypeName = ""
                sGrpMemberUID = ""
                sGrpMemberName = ""
                sGrpNotes = TxtEventNote.Text
                sCardUID = CStr(0)
                sQualify = DataItems(6)
                CalendarFrequency = CShort(DataItems(7))
                CalendarPeriod = DataItems(8)
                Call WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
                ' BeginSeq is a Short used as a flag: -1 is True, so the first following line of
                ' this group triggers writing the S line.
                BeginSeq = -1
            Else
                If BeginSeq Then
                    sGrpRecName = CurrentGroup
                    sGrpRecType = "S"
                    sGrpDate = ""
                    sGrpTypeID = ""
                    sGrpTypeName = ""
                    sGrpMemberUID = ""
                    sGrpMemberName = ""
                    sGrpNotes = TxtEventSequence.Text
                    sCardUID = ""
                    sQualify = ""
                    Call WriteGroupLine(sGrpRecName, sGrpRecType, sGrpTypeID, sGrpTypeName, sGrpMemberUID, sGrpMemberName, sGrpDate, sGrpNotes, sQualify)
                    BeginSeq = 0
                    ListBreak = True
                End If
                ' ListBreak drops the old S line that directly follows; later S lines fall through
                ' both tests and are dropped as well, so only the new sequence line remains.
                If DataItems(2) = "S" And ListBreak Then

                    ListBreak = False
                ElseIf DataItems(2) = "M" Then

                    PrintLine(2, sTxt)
                End If
            End If
        Loop
        ' FileClose with no argument closes both files, so the temporary copy is complete before
        ' the original is deleted and the copy renamed in its place.
        FileClose()
        Kill(SystemFilePath & "\" & GroupsFileName)
        'Rename
        Rename(SystemFilePath & "\MBGroups1.Txt", SystemFilePath & "\" & GroupsFileName)
        ExitOkay = True
    End Sub

    ' Only a title the user picks is added; GetTitles showing the first title commits nothing.
    Private Sub CmbOptions_SelectionChangeCommitted(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbOptions.SelectionChangeCommitted
        sx = CmbOptions.Items(CmbOptions.SelectedIndex).ToString
        sTxt = TxtEventSequence.Text
        ' InStr treats the sequence as plain text, so a title found anywhere in it is not added
        ' again. For example, with 'Chairman,Secretary' in the box, picking 'Treasurer' gives
        ' 'Chairman,Secretary,Treasurer', while picking 'Secretary' leaves it unchanged.
        If InStr(sTxt, sx) = 0 Then
            If Len(sTxt) = 0 Then
                sTxt = sx
            Else
                sTxt = sTxt & "," & sx
            End If
        End If
        TxtEventSequence.Text = sTxt
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves before closing; Command1 closes without saving.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        'First save off the sequence

        SaveThisEvent()

        Me.Close()
    End Sub

    Private Sub EventsPrintSeq_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim CL As DataTransfer.CLstItem

        ' GroupsInUse.Txt is created with a single header line while the form is open; FormClosed
        ' deletes it.
        FileOpen(9, SystemFilePath & "\GroupsInUse.Txt", OpenMode.Output)
        PrintLine(9, "Groups in Use")
        FileClose(9)

        ReDim DataTransfer.CrdEventNote(TotCardSub)
        ReadGroups(TotGroups, MaxGroups)
        CmbEvent.Items.Clear()
        For I = 1 To TotGroups
            ' Each list item pairs the group name with its 1-based index.
            CL = New DataTransfer.CLstItem(EventName(I), I)
            CmbEvent.Items.Add(CL)
        Next I
        ' When the first group name is empty no group is loaded, and members are read for whatever
        ' CurrentGroup already holds.
        If EventName(1) <> "" Then
            CurrentGroup = EventName(1)
            TxtEventNote.Text = EventNotes(1)

            TxtDate.Text = EventDates(1)
            TxtEventSequence.Text = EventSequence(1)
            ' The selection change saves the boxes to this group, so they are filled first.
            CmbEvent.Text = CurrentGroup
        End If
        ReadThisGroupMembers(CurrentGroup, TotEventMembers, MaxEventMembers)

        Call GetTitles()
        HelpContextID = 2660

    End Sub

    ''' <summary>
    ''' Builds the title list from member notes. Each non-empty note contributes the text before its
    ''' first comma, or the whole note when it has none, tagged with the member's index; a note
    ''' 'Treasurer,since spring' lists 'Treasurer'. Titles counts the entries, and with none a
    ''' message asks the user to add member notes.
    ''' </summary>
    Private Sub GetTitles()
        CmbOptions.Items.Clear()
        Titles = 0
        For I = 1 To TotEventMembers
            sx = EventMemberNote(I)
            If sx <> "" Then
                N = VB.InStr(sx, ",")
                If N > 0 Then
                    sTxt = VB.Left(sx, N - 1)
                End If
                If N = 0 Then
                    sTxt = sx
                End If
                Dim CL As New DataTransfer.CLstItem(sTxt, I)
                CmbOptions.Items.Add(CL)
                Titles = Titles + 1
            End If
        Next I
        If Titles > 0 Then
            CmbOptions.Text = CmbOptions.Items.Item(0).ToString

        Else
            sx = "There are no entries to use from Member notes in the current Group " & vbCrLf & vbCrLf
            sx = sx & "Please add entries such as 'Chairman' 'Secretary' 'Treasurer' to the " & vbCrLf
            sx = sx & "Member notes in the Group - use 'Add or Maintain an Group' " & vbCrLf
            N = MsgBox(sx, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub TxtDate_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only Enter triggers the check. An empty sOutDate is taken as a rejected date, and
        ' ExitOkay is then cleared so a group change is refused.
        If KeyAscii = 13 Then
            If TxtDate.Text <> "" Then
                'Check date is valid - then format it
                sx = TxtDate.Text
                CheckTheDate(sx, sOutDate)
                If sOutDate <> "" Then
                    TxtDate.Text = sOutDate
                Else
                    'Stay in box
                    ExitOkay = False
                End If
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub EventsPrintSeq_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The check keeps Kill from raising an error when the marker file is already gone.
        If FileExist(SystemFilePath & "\GroupsInUse.Txt", GotError) Then
            Kill(SystemFilePath & "\GroupsInUse.Txt")
        End If
    End Sub

    Private Sub EventsPrintSeq_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
        ' F1 refreshes the help ID through the main form and then opens the help file at
        ' HelpContextID.
        If e.KeyCode = Keys.F1 Then
            My.Forms.MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID) 'Help Contents file
        End If
    End Sub
End Class
