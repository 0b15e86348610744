''' <summary>
''' First step of the Member List (ReportCSTLST) and Member Types/Charges (ReportMTP) reports:
''' group the report by Identifiers or by Custom List. Sets GroupByIdent and GroupByList (-1 for
''' the one chosen, 0 for the other) and ExitOkay. The later steps (FilterCSLIdent, FilterCSLList,
''' FilterTickBoxes, FilterMCH1) ask for the rest and for the output.
''' </summary>
Friend Class FilterCSL1

    Private Sub FilterCSL1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Closing by Cancel, Escape or the window's X leaves ExitOkay False.
        ExitOkay = False
        ' The earlier choice shows again; Custom List is the default.
        OptList.Checked = True
        If GroupByIdent <> 0 Then OptIdent.Checked = True
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        If OptIdent.Checked Then
            ' The callers have loaded IDFValue through SetupIdentifiers before showing this form.
            Okay = False
            For I = 1 To 26
                If IDFValue(I) <> "" Then Okay = True
            Next I
            If Not Okay Then
                sTxt = "There are no Identifiers in your MYOB data file "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No Identifiers")
                Exit Sub
            End If
            GroupByIdent = -1
            GroupByList = 0
        Else
            If TotListSub = 0 Then
                sTxt = "There are no Custom Lists in your MYOB data file "
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No Custom Lists")
                Exit Sub
            End If
            GroupByIdent = 0
            GroupByList = -1
        End If
        ExitOkay = True
        Me.Close()
    End Sub

End Class
