''' <summary>
''' Setup / Company Information. Shows the company read from the data file by
''' GetCompanyInformation and chooses which contact details print in report headings.
''' The linked account codes are filled in by GetCompanyInformation on the default instance.
''' </summary>
Public Class CompanyInfo

    ''' <summary>
    ''' Letter flags read by ReportHeadingPrinter: "P" prints the phone and "F" the fax in the
    ''' first report heading. No settings key holds it, so it lasts for this session only.
    ''' </summary>
    Public ContactDetails As String = ""

    ' Account display IDs set from the data file's linked accounts.
    Public LinkedReceivablesAcCode As String = ""
    Public LinkedPayablesAcCode As String = ""
    Public LinkedReceivablesDepositsAcCode As String = ""
    Public LinkedReceivablesDiscountsAcCode As String = ""
    Public LinkedReceivablesFreightAcCode As String = ""
    Public LinkedPayablesDepositsAcCode As String = ""
    Public LinkedPayablesDiscountsAcCode As String = ""
    Public LinkedCurrentEarningsAcCode As String = ""
    Public LinkedRetainedEarningsAcCode As String = ""

    Private Sub CompanyInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sInfo As String
        Dim AddrSub As Short
        sInfo = "Company:  " & ReportCompany & vbCrLf
        For AddrSub = 1 To 6
            If Address(AddrSub) <> "" Then
                sInfo = sInfo & "          " & Address(AddrSub) & vbCrLf
            End If
        Next AddrSub
        sInfo = sInfo & "Phone:  " & DBasePhone & vbCrLf
        sInfo = sInfo & "Fax:  " & DBaseFax & vbCrLf
        sInfo = sInfo & "Serial number:  " & CompanySerialNumber & vbCrLf
        sInfo = sInfo & "Country:  " & UserCountry & vbCrLf
        sInfo = sInfo & "Data file:  " & CompanyFileName & vbCrLf
        sInfo = sInfo & "Product:  " & CompanyFileProduct & "  " & CompanyFileVersion & vbCrLf
        sInfo = sInfo & vbCrLf & "Linked accounts" & vbCrLf
        sInfo = sInfo & "Receivables:  " & LinkedReceivablesAcCode & vbCrLf
        sInfo = sInfo & "Customer deposits:  " & LinkedReceivablesDepositsAcCode & vbCrLf
        sInfo = sInfo & "Sales discounts:  " & LinkedReceivablesDiscountsAcCode & vbCrLf
        sInfo = sInfo & "Sales freight:  " & LinkedReceivablesFreightAcCode & vbCrLf
        sInfo = sInfo & "Payables:  " & LinkedPayablesAcCode & vbCrLf
        sInfo = sInfo & "Supplier deposits:  " & LinkedPayablesDepositsAcCode & vbCrLf
        sInfo = sInfo & "Purchase discounts:  " & LinkedPayablesDiscountsAcCode & vbCrLf
        sInfo = sInfo & "Current earnings:  " & LinkedCurrentEarningsAcCode & vbCrLf
        sInfo = sInfo & "Retained earnings:  " & LinkedRetainedEarningsAcCode
        TxtCompany.Text = sInfo
        TxtCompany.SelectionLength = 0

        ChkPhone.Checked = (InStr(ContactDetails, "P") > 0)
        ChkFax.Checked = (InStr(ContactDetails, "F") > 0)
        ExitOkay = False
    End Sub

    Private Sub CmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkay.Click
        ContactDetails = ""
        If ChkPhone.Checked Then ContactDetails = ContactDetails & "P"
        If ChkFax.Checked Then ContactDetails = ContactDetails & "F"
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        ExitOkay = False
        Me.Close()
    End Sub

End Class
