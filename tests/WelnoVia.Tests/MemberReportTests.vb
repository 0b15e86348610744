Imports System.Windows.Forms
Imports WelnoVia

''' <summary>The member reports (jobs 29-34) from MainF's menu on the sample company.</summary>
Public Class MemberReportTests
    Private Shared Function Ok(name As String, Optional button As String = "Exit_Renamed") As Ui.Answer
        Return Ui.OnForm(name, Sub(f) Ui.Press(f, button))
    End Function

    Private Shared Function Body(file As String, heading As String) As String()
        Return IO.File.ReadAllLines(Path.Combine(Fresh.Root, file)).SkipWhile(Function(r) Not r.StartsWith(heading)).Skip(1).Where(Function(r) r <> "").ToArray()
    End Function

    <Fact>
    Public Sub MemberAddressesListsTheActiveMembersWithTheirAddresses()
        Fresh.StartLinked()
        Fresh.Menu("RptMBAddr", Ok("FilterADDR"), GroupReportTests.Output("OptExcel"), Ok("FilterAddr2"), Fresh.SaveAs(Path.Combine(Fresh.Root, "add.xlsx")))
        Assert.True(Ui.Said("An Excel file has been created"), String.Join(" | ", Ui.Messages))
        Dim rows = Body("add.XLSX", "Last Name")
        Assert.Equal(11, rows.Length) ' 10 active members (WIL-01 is inactive) and the count line
        Assert.Contains("Kelly" & vbTab & "'KEL-01" & vbTab & "Siobhan" & vbTab & "5 Hoxton Park Road" & vbTab & "Hoxton Park, NSW, 2171" & vbTab & "Full Member" & vbTab & "'02 9607 4410" & vbTab & "s.kelly@example.com.au", rows)
        Assert.Equal("10 Members sorted by Member Name", rows.Last())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberApplicantsGivesTheApplicantAndWhoReferredThem()
        Fresh.StartLinked()
        Fresh.Menu("RptMBAppl", Ok("FilterCSHST"), GroupReportTests.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "app.xlsx")))
        Dim rows = Body("app.XLSX", "Member ID")
        Assert.StartsWith("'PAT-01" & vbTab & "Priya" & vbTab & "Patel" & vbTab & "Applicant" & vbTab & "Patrick O'Brien", rows(0))
        Assert.DoesNotContain(rows, Function(r) r.Contains("SMI-01"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberDetailsGivesEachMembersBalanceAndSalesHistory()
        Fresh.StartLinked()
        Fresh.Menu("RptMBDetails", Ok("FilterCSHST"), GroupReportTests.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "dtl.xlsx")))
        Dim rows = Body("dtl.XLSX", "Member ID")
        ' Balance and all sales from the sample's invoices: SMI-01 65+120+90 with 90 unpaid; BAK-01 930+350 paid.
        Dim smith = rows.Single(Function(r) r.StartsWith("'SMI-01")).Split(vbTab(0))
        Assert.Equal({"$90.00", "$275.00"}, {smith(22).Trim(), smith(24).Trim()})
        Dim bakery = rows.Single(Function(r) r.StartsWith("'BAK-01")).Split(vbTab(0))
        Assert.Equal({"$0.00", "$1,280.00"}, {bakery(22).Trim(), bakery(24).Trim()})
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberAnniversariesGivesTheNextBirthdayAndMarriageWithTheirNumbers()
        Fresh.StartLinked()
        Fresh.Menu("RptMBAnnouncements", Ok("FilterAnnounce"), GroupReportTests.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "ann.xlsx")))
        Dim rows = Body("ann.XLSX", "DisplayID")
        Dim i = Array.IndexOf(rows, "OBR-01" & vbTab & "O'Brien" & vbTab & "Patrick" & vbTab & "Life Member")
        Assert.True(i >= 0, String.Join(vbLf, rows))
        Assert.Equal("  Anniversaries" & vbTab & "Birthday" & vbTab & "'30/12/2026" & vbTab & "82nd", rows(i + 1))
        Assert.Equal(vbTab & "Marriage" & vbTab & "'12/06/2027" & vbTab & "59th", rows(i + 2))
        Assert.Equal("Note: There are 2 Members with no Anniversary settings in their Card", rows.Last())
        Fresh.Quit()
    End Sub
End Class
