''' <summary>
''' A small tick-box list. The caller fills LstGroup with CLstItem entries (ItemID is the array
''' subscript), sets CallSetting, LblHeading and LblMessage, then shows the form. On OK each listed
''' entry of the array named by CallSetting is set (-1 ticked, 0 not ticked), NbrSelected counts
''' the ticks and ExitOkay is set. "RPTINV-TYPES" (Create Invoices, the Item for one Member Type)
''' fills AryTBItemTypeSelected.
''' </summary>
Friend Class FilterTickBoxSmall

    ''' <summary>
    ''' Set this before showing the form. It must match one of the codes tested on OK.
    ''' </summary>
    Public CallSetting As String

    Private Sub FilterTickBoxSmall_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Closing by Cancel, Escape or the window's X leaves ExitOkay False.
        ExitOkay = False
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        NbrSelected = 0
        With LstGroup
            For I = 0 To .Items.Count - 1
                ' ItemID is the subscript in the caller's array, since the list is sorted.
                DataTransfer.sItem = .Items(I)
                TBItemSub = DataTransfer.sItem.ItemID
                ' Unticked entries are cleared too, so a tick left from an earlier showing of the
                ' same list does not stay set.
                If .GetItemChecked(I) Then
                    If CallSetting = "RPTINV-TYPES" Then AryTBItemTypeSelected(TBItemSub) = -1
                    NbrSelected = NbrSelected + 1
                Else
                    If CallSetting = "RPTINV-TYPES" Then AryTBItemTypeSelected(TBItemSub) = 0
                End If
            Next I
        End With
        ' The form stays open until an entry is ticked or Cancel is pressed.
        If NbrSelected = 0 Then
            iMsgR = MsgBox("Please select an entry or Cancel", MsgBoxStyle.Information)
            Exit Sub
        End If
        ExitOkay = True
        Me.Close()
    End Sub

End Class
