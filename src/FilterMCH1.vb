''' <summary>
''' Common print step of the Member Types (RPTMTP) and Member Charges (RPTMCH) reports
''' (ReportMTP). Chooses which extra columns the report shows (IncludeList1 to IncludeList3 for the
''' three Custom Lists and IncludeFld1 to IncludeFld3 for the three Custom Fields, -1 for shown
''' and 0 for not), then the output through PrintOptions, which sets PrintToFile and
''' OutputFileAction. The grouping was chosen in FilterCSL1, and new pages per group in
''' FilterTickBoxes or FilterMCH.
''' </summary>
Friend Class FilterMCH1

    Private Sub FilterMCH1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Closing by Cancel, Escape or the window's X leaves ExitOkay False.
        ExitOkay = False
        ' The column names are the ones the report heads its columns with.
        ChkList1.Text = CustomList1Name
        ChkList2.Text = CustomList2Name
        ChkList3.Text = CustomList3Name
        If CustomList1Name = "" Then ChkList1.Text = "Custom List 1"
        If CustomList2Name = "" Then ChkList2.Text = "Custom List 2"
        If CustomList3Name = "" Then ChkList3.Text = "Custom List 3"
        ChkFld1.Text = CustomCustField1Name
        ChkFld2.Text = CustomCustField2Name
        ChkFld3.Text = CustomCustField3Name
        If CustomCustField1Name = "" Then ChkFld1.Text = "Field 1"
        If CustomCustField2Name = "" Then ChkFld2.Text = "Field 2"
        If CustomCustField3Name = "" Then ChkFld3.Text = "Field 3"
        ' Any nonzero saved flag ticks its box.
        ChkList1.Checked = (IncludeList1 <> 0)
        ChkList2.Checked = (IncludeList2 <> 0)
        ChkList3.Checked = (IncludeList3 <> 0)
        ChkFld1.Checked = (IncludeFld1 <> 0)
        ChkFld2.Checked = (IncludeFld2 <> 0)
        ChkFld3.Checked = (IncludeFld3 <> 0)
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ' Flags are saved as -1 for on and 0 for off.
        If ChkList1.Checked = True Then
            IncludeList1 = -1
        Else
            IncludeList1 = 0
        End If
        If ChkList2.Checked = True Then
            IncludeList2 = -1
        Else
            IncludeList2 = 0
        End If
        If ChkList3.Checked = True Then
            IncludeList3 = -1
        Else
            IncludeList3 = 0
        End If
        If ChkFld1.Checked = True Then
            IncludeFld1 = -1
        Else
            IncludeFld1 = 0
        End If
        If ChkFld2.Checked = True Then
            IncludeFld2 = -1
        Else
            IncludeFld2 = 0
        End If
        If ChkFld3.Checked = True Then
            IncludeFld3 = -1
        Else
            IncludeFld3 = 0
        End If

        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        ' PrintOptions sets ExitOkay. If it is False, this dialog stays open for another try.
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Me.Close()
    End Sub

End Class
