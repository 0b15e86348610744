''' <summary>
''' Setup / Member Print Sequence. Puts the member types (the entries of the member-type custom
''' list, MemberBoxNbr) in the order members are printed. OK stores the order in MemberSequence
''' as comma-separated list IDs, e.g. "3,1,2", and writes the data set file (DS-MemberSequence).
''' With the tick box cleared MemberSequence is emptied and reports use their usual order.
''' </summary>
Public Class FilterSeq

    Private Sub FilterSeq_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim CL As DataTransfer.CLstItem
        Dim sSeq As String
        Dim sID As String
        Dim SeqPosn As Integer
        Dim ListSub As Short

        LstSeq.Items.Clear()
        ' The IDs already in the saved sequence come first, in their saved order.
        sSeq = MemberSequence
        Do While sSeq <> ""
            SeqPosn = InStr(sSeq, ",")
            If SeqPosn > 0 Then
                sID = Trim(Strings.Left(sSeq, SeqPosn - 1))
                sSeq = Mid(sSeq, SeqPosn + 1)
            Else
                sID = Trim(sSeq)
                sSeq = ""
            End If
            For ListSub = 1 To TotListSub
                If CustomListType(ListSub) = CardType And CustomListNbr(ListSub) = MemberBoxNbr Then
                    If CStr(CustomListID(ListSub)) = sID And Not InSeqList(CustomListID(ListSub)) Then
                        CL = New DataTransfer.CLstItem(CustomListText(ListSub), CustomListID(ListSub))
                        LstSeq.Items.Add(CL)
                    End If
                End If
            Next ListSub
        Loop
        ' Member types not in the saved sequence follow in list order.
        For ListSub = 1 To TotListSub
            If CustomListType(ListSub) = CardType And CustomListNbr(ListSub) = MemberBoxNbr Then
                If Not InSeqList(CustomListID(ListSub)) Then
                    CL = New DataTransfer.CLstItem(CustomListText(ListSub), CustomListID(ListSub))
                    LstSeq.Items.Add(CL)
                End If
            End If
        Next ListSub
        If LstSeq.Items.Count > 0 Then LstSeq.SelectedIndex = 0
        LblHeading.Text = MemberBoxName
        ChkUseSeq.Checked = (MemberSequence <> "")
        ExitOkay = False
    End Sub

    Private Function InSeqList(ByVal ListID As Integer) As Boolean
        Dim ItemSub As Integer
        For ItemSub = 0 To LstSeq.Items.Count - 1
            If CType(LstSeq.Items(ItemSub), DataTransfer.CLstItem).ItemData = ListID Then Return True
        Next ItemSub
        Return False
    End Function

    Private Sub CmdUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUp.Click
        Dim ItemSub As Integer = LstSeq.SelectedIndex
        If ItemSub < 1 Then Exit Sub
        Dim CL As Object = LstSeq.Items(ItemSub)
        LstSeq.Items.RemoveAt(ItemSub)
        LstSeq.Items.Insert(ItemSub - 1, CL)
        LstSeq.SelectedIndex = ItemSub - 1
    End Sub

    Private Sub CmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDown.Click
        Dim ItemSub As Integer = LstSeq.SelectedIndex
        If ItemSub < 0 Or ItemSub >= LstSeq.Items.Count - 1 Then Exit Sub
        Dim CL As Object = LstSeq.Items(ItemSub)
        LstSeq.Items.RemoveAt(ItemSub)
        LstSeq.Items.Insert(ItemSub + 1, CL)
        LstSeq.SelectedIndex = ItemSub + 1
    End Sub

    Private Sub CmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkay.Click
        Dim sSeq As String = ""
        Dim ItemSub As Integer
        If ChkUseSeq.Checked Then
            For ItemSub = 0 To LstSeq.Items.Count - 1
                If sSeq <> "" Then sSeq = sSeq & ","
                sSeq = sSeq & CStr(CType(LstSeq.Items(ItemSub), DataTransfer.CLstItem).ItemData)
            Next ItemSub
        End If
        MemberSequence = sSeq
        WriteDataSetFile()
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        ExitOkay = False
        Me.Close()
    End Sub

End Class
