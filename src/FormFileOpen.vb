''' <summary>
''' Create Invoices (ReportINV): the last confirmation before the invoices (or orders) are posted.
''' Shows the company and data file they go to; OK sets ExitOkay True, Cancel, Escape or the
''' window's X leave it False and nothing is posted.
''' </summary>
Friend Class FormFileOpen

    Private Sub FormFileOpen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ExitOkay = False
        ' InvoiceType "I" posts invoices; any other value posts orders.
        If InvoiceType = "I" Then
            sX = "invoices"
        Else
            sX = "orders"
        End If
        LblMessage.Text = "The " & sX & " will now be written to this data file:"
        sTxt = ReportCompany
        If CompanyFileName <> "" Then sTxt = sTxt & vbCrLf & "(" & CompanyFileName & ")"
        LblCompany.Text = sTxt
        LblWarning.Text = "Please make sure the data file has been backed up before you continue."
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ExitOkay = True
        Me.Close()
    End Sub

End Class
