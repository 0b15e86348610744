' A modal filter dialog for the current card type. The user picks up to two custom-list groups and
' a spaces option. The choices go into shared variables, and then the print options dialog opens.
' Load fills both combo boxes with a " None Required" entry at index 0, and the OK handler turns
' the selections back into group numbers, where 0 means no group. ExitOkay tells the caller how
' the dialog ended: Command1 clears it, and this form closes on OK only when PrintOptions leaves
' it True.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FilterCSLList
    Inherits System.Windows.Forms.Form
    Dim lstItem As New CLstItem
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Cancel path: the caller sees ExitOkay False.
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ' Index 0 is " None Required" and -1 is no selection, so both give group 0.
        N = CmbList1.SelectedIndex
        If N < 1 Then
            Level1GroupNbr = 0
        Else
            sItem = CmbList1.Items.Item(N)
            Level1GroupNbr = sItem.ItemID
        End If
        N = CmbList2.SelectedIndex
        If N < 1 Then
            Level2GroupNbr = 0
        Else
            sItem = CmbList2.Items.Item(N)
            Level2GroupNbr = sItem.ItemID
        End If
        ' Choosing the same group at both levels is rejected, but two 0s (no groups) pass.
        ' Example: both lists on group 5 shows the message and keeps the form open.
        If Level1GroupNbr = Level2GroupNbr And Level1GroupNbr > 0 Then
            iMsgR = VB.MsgBox("Please select different Groups")
            Exit Sub
        End If
        ' CheckState 1 is Checked.
        If ChkSpaces.CheckState = 1 Then
            UserSpaces = "Y"
        Else
            UserSpaces = ""
        End If
        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        ' PrintOptions sets ExitOkay; if it comes back False, this form stays open so the user can
        ' change the filter.
        If ExitOkay = False Then Exit Sub
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub FilterCSLList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Item, L As Short
        Dim sEntry As String
        L = 0
        CmbList1.Items.Clear()
        For I = 1 To TotListSub
            sEntry = CustomListName(I)
            If CustomListType(I) = CardType Then
                Item = 0
                ' A name already listed is skipped, so a name found twice in the arrays gives one
                ' entry with the first number. Item is a Short, so Not 0 is True and Not -1 is
                ' False.
                For K = 1 To CmbList1.Items.Count
                    If CmbList1.Items.Item(K - 1).ToString = sEntry Then
                        Item = -1
                        Exit For
                    End If
                Next K
                If Not Item Then
                    ' The " None Required" entry goes in once, just before the first matching
                    ' list, so with no matches the combo box stays empty.
                    If L = 0 Then CmbList1.Items.Add(New CLstItem(" None Required", 0))
                    CmbList1.Items.Add(New CLstItem(CustomListName(I), CustomListNbr(I)))
                    L = L + 1
                End If
            End If
        Next I
        If CmbList1.Items.Count > 0 Then CmbList1.Text = CmbList1.Items.Item(0).ToString
        L = 0
        CmbList2.Items.Clear()
        For I = 1 To TotListSub
            sEntry = CustomListName(I)
            If CustomListType(I) = CardType Then
                Item = 0
                For K = 1 To CmbList2.Items.Count
                    If CmbList2.Items.Item(K - 1).ToString = sEntry Then
                        Item = -1
                        Exit For
                    End If
                Next K
                If Not Item Then
                    If L = 0 Then CmbList2.Items.Add(New CLstItem(" None Required", 0))
                    CmbList2.Items.Add(New CLstItem(CustomListName(I), CustomListNbr(I)))
                    L = L + 1
                End If
            End If
        Next I
        ' If CmbList2 is empty, reading item 0 throws, and the error is ignored.
        Try
            CmbList2.Text = CmbList2.Items.Item(0).ToString
        Catch ex As Exception
        End Try
        ' Restores the last spaces choice.
        If UserSpaces = "Y" Then
            ChkSpaces.CheckState = 1
        Else
            ChkSpaces.CheckState = 0
        End If
    End Sub

    Private Sub CmdOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOptions.Click
        FilterCSL2.ShowDialog()
    End Sub

    Private Sub FilterCSLList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes without changing ExitOkay.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub

End Class
