' Lets the user pick an event and set up a report: up to three custom list columns, one custom
' field, whether to include phone, notes and email, double spacing, and the sort order. On load it
' reads the groups, fills the combos and restores earlier choices from the shared ListCol,
' FieldCol and Sort variables. The Exit_Renamed button checks the choices, writes them back to
' those shared variables and opens PrintOptions as a dialog. ExitOkay tells the rest of the
' program whether the user went ahead; Command1 sets it False and closes the form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class FilterEvents
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These flags hold -1 for checked and 0 for unchecked, the Short form of VB True and False, so
    ''' a test like If MemberNotes treats any nonzero value as true.
    ''' </summary>
    Public MemberPhone As Short
    Public MemberNotes As Short
    Public MemberEmail As Short
    Public DoubleSpacing As Short
    Dim listItem As New CLstItem
    Private Sub CmbEvent_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbEvent.SelectedIndexChanged
        ' CurrentGroup follows the combo text each time the selection changes.
        CurrentGroup = CmbEvent.Text
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        If ChkPhone.CheckState = CheckState.Checked Then
            MemberPhone = -1
        Else
            MemberPhone = 0
        End If
        If ChkNotes.CheckState = CheckState.Checked Then
            MemberNotes = -1
        Else
            MemberNotes = 0
        End If
        If ChkEmail.CheckState = CheckState.Checked Then
            MemberEmail = -1
        Else
            MemberEmail = 0
        End If
        If ChkDouble.CheckState = CheckState.Checked Then
            DoubleSpacing = -1
        Else
            DoubleSpacing = 0
        End If
        ' If a combo has no selection, its ListCol variable keeps its earlier value.
        N = CmbCol1.SelectedIndex
        If N >= 0 Then
            sItem = CmbCol1.Items(N)
            ListCol1 = sItem.ItemID
        End If

        N = CmbCol2.SelectedIndex
        If N >= 0 Then
            sItem = CmbCol2.Items(N)
            ListCol2 = sItem.ItemID
        End If

        N = CmbCol3.SelectedIndex
        If N >= 0 Then
            sItem = CmbCol3.Items(N)
            ListCol3 = sItem.ItemID
        End If

        ' An ID of 0 means Not required, so two columns may both be 0, but two real picks may not
        ' match. For example, ListCol1 = 2 and ListCol2 = 2 shows the message and leaves the form
        ' open.
        If ListCol1 = ListCol2 Then
            If ListCol2 <> 0 Then
                sTxt = "Custom List columns can not be the same selection" & vbNewLine
                sTxt += "Please change your selection and try again"
                N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom List columns")
                Exit Sub
            End If
        End If
        ' Column 3 is checked only when it holds a real pick. For example, ListCol1 = 3 and
        ' ListCol3 = 3 is rejected.
        If ListCol2 = ListCol3 Or ListCol1 = ListCol3 Then
            If ListCol3 <> 0 Then
                sTxt = "Custom List columns can not be the same selection" & vbNewLine
                sTxt += "Please change your selection and try again"
                N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom List columns")
                Exit Sub
            End If
        End If
        ' Columns must be filled starting from column 1. For example, column 1 set to 0 with
        ' column 2 set to 3 is rejected.
        If (ListCol2 > 0 Or ListCol3 > 0) And ListCol1 = 0 Then
            sTxt = "If you only want one Custom List column, please select Custom List column 1" & vbNewLine
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom List columns")
            Exit Sub
        End If
        ' FieldCol stores the combo index directly: 0 means Not required and 1 to 3 mean custom
        ' fields 1 to 3.
        N = CmbField.SelectedIndex
        If N >= 0 Then
            FieldCol = N
        End If

        ' When printing to the printer, notes or two list columns are refused and the form stays
        ' open.
        If PrintToPrinter Then
            If MemberNotes Or (ListCol1 > 0 And ListCol2 > 0) Then
                sTxt = "The Print to Screen option is unable to include your selection" & vbNewLine
                N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Output format")
                Exit Sub
            End If
        End If

        ' All three sort flags are cleared first, so only the checked option button ends up at -1.
        SortByName = 0
        SortByGroupSequence = 0
        SortByMemberSequence = 0
        If OptName.Checked Then SortByName = -1
        If OptPrtSeq.Checked Then SortByMemberSequence = -1
        If OptEventSeq.Checked Then SortByGroupSequence = -1
        ' After PrintOptions closes, this form closes only if ExitOkay is True; otherwise it stays
        ' open so the user can change the choices.
        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Me.Close()
    End Sub
    Private Sub FilterEvents_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' ReadGroups sets TotGroups and fills EventName from index 1 up. Index 1 becomes the
        ' default event.
        CommonRoutines.ReadGroups(TotGroups, MaxGroups)
        CmbEvent.Items.Clear()
        For I = 1 To TotGroups
            CmbEvent.Items.Add(EventName(I))
        Next I
        CurrentGroup = EventName(1)
        CmbEvent.Text = CurrentGroup

        CmbCol1.Items.Clear()
        CmbCol2.Items.Clear()
        CmbCol3.Items.Clear()

        ' Index 0 holds ID 0 and indexes 1 to 3 hold IDs 1 to 3, so each item's index equals its
        ' ItemID. This is why a stored ListCol value can be used directly as an index below.
        CmbCol1.Items.Add(New CLstItem(" Not required", 0))
        CmbCol2.Items.Add(New CLstItem(" Not required", 0))
        CmbCol3.Items.Add(New CLstItem(" Not required", 0))

        CmbCol1.Items.Add(New CLstItem(CustomList1Name, 1))
        CmbCol1.Items.Add(New CLstItem(CustomList2Name, 2))
        CmbCol1.Items.Add(New CLstItem(CustomList3Name, 3))

        CmbCol2.Items.Add(New CLstItem(CustomList1Name, 1))
        CmbCol2.Items.Add(New CLstItem(CustomList2Name, 2))
        CmbCol2.Items.Add(New CLstItem(CustomList3Name, 3))

        CmbCol3.Items.Add(New CLstItem(CustomList1Name, 1))
        CmbCol3.Items.Add(New CLstItem(CustomList2Name, 2))
        CmbCol3.Items.Add(New CLstItem(CustomList3Name, 3))

        ' The combo is first set to Not required, and any error is ignored, so a bad stored value
        ' leaves that default in place.
        Try
            CmbCol1.Text = CmbCol1.Items(0).ToString()
            If ListCol1 > 0 And ListCol1 <= 3 Then
                CmbCol1.Text = CmbCol1.Items(ListCol1).ToString()
            End If
        Catch enthu As Exception
        End Try

        Try
            CmbCol2.Text = CmbCol2.Items(0).ToString()
            If ListCol2 > 0 And ListCol2 <= 3 Then
                CmbCol2.Text = CmbCol2.Items(ListCol2).ToString()
            End If
        Catch enthu As Exception
        End Try

        Try
            CmbCol3.Text = CmbCol3.Items(0).ToString()
            If ListCol3 > 0 And ListCol3 <= 3 Then
                CmbCol3.Text = CmbCol3.Items(ListCol3).ToString()
            End If
        Catch enthu As Exception
        End Try

        CmbField.Items.Clear()
        CmbField.Items.Add(" Not required")
        CmbField.Items.Add("Custom Field 1")
        CmbField.Items.Add("Custom Field 2")
        CmbField.Items.Add("Custom Field 3")

        ' FieldCol values 1 to 3 select the same combo index; any other value keeps Not required.
        CmbField.Text = CmbField.Items(0).ToString()
        If FieldCol > 0 Then
            If FieldCol = 1 Then CmbField.Text = CmbField.Items(1)
            If FieldCol = 2 Then CmbField.Text = CmbField.Items(2)
            If FieldCol = 3 Then CmbField.Text = CmbField.Items(3)
        End If
        ' Name is checked first as the default, then any stored sort flag checks its own button.
        OptName.Checked = True
        If SortByName Then OptName.Checked = True
        If SortByMemberSequence Then OptPrtSeq.Checked = True
        If SortByGroupSequence Then OptEventSeq.Checked = True
    End Sub
    Private Sub FilterEvents_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form without touching ExitOkay.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            ' AssignHelpID runs before HelpContextID is passed to HtmlHelp.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
