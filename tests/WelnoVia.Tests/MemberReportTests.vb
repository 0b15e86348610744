Imports System.Drawing
Imports System.Windows.Forms
Imports WelnoVia

''' <summary>The member reports (jobs 29-34) from MainF's menu on the sample company.</summary>
Public Class MemberReportTests
    ''' <summary>
    ''' Builds an answer for the form of that name that only presses one button, Exit_Renamed unless
    ''' another is given, so the form's settings stay at their defaults.
    ''' </summary>
    Private Shared Function Ok(name As String, Optional button As String = "Exit_Renamed") As Ui.Answer
        Return Ui.OnForm(name, Sub(f) Ui.Press(f, button))
    End Function

    ''' <summary>
    ''' Reads a saved report as text lines with tab-separated cells. It skips everything up to and
    ''' including the first line that starts with the heading, and drops blank lines. If no line
    ''' starts with the heading, the result is empty.
    ''' </summary>
    Private Shared Function Body(file As String, heading As String) As String()
        Return IO.File.ReadAllLines(Path.Combine(Fresh.Root, file)).SkipWhile(Function(r) Not r.StartsWith(heading)).Skip(1).Where(Function(r) r <> "").ToArray()
    End Function

    ''' <summary>Ticks the entries of that text in a CheckedListBox, as a user does.</summary>
    Private Shared Sub Tick(list As CheckedListBox, ParamArray texts() As String)
        ' Matching is on each item's ToString text. Texts with no matching item are ignored, and
        ' ticked items are never unticked, so a caller that wants only its own entries must clear
        ' the list first.
        For i = 0 To list.Items.Count - 1
            If texts.Contains(list.Items(i).ToString()) Then list.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>Answers a FolderBrowserDialog (the program's own local one) with the folder given.</summary>
    Private Shared Function ChooseFolder(folder As String) As Ui.Answer
        Return Function(f As Form)
                   ' Any other form gets False, so this answer does not take it.
                   If f.GetType().FullName <> "System.Windows.Forms.CommonDialog+DialogForm" Then Return False
                   ' The dialog form has no public link to its FolderBrowserDialog, so the private
                   ' owner field is read by reflection. If that field were absent, GetField would
                   ' return Nothing and GetValue would throw.
                   Dim owner = f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                   ' The folder tree fills in the background; it is let finish before the dialog closes.
                   For i = 1 To 10
                       Application.DoEvents()
                       Threading.Thread.Sleep(50)
                   Next
                   ' The path is set on the dialog object itself, and OK followed by Close ends
                   ' the modal loop, so the program reads SelectedPath as if a user had chosen it.
                   CType(owner, FolderBrowserDialog).SelectedPath = folder
                   f.DialogResult = DialogResult.OK
                   f.Close()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub MemberAddressesListsTheActiveMembersWithTheirAddresses()
        Fresh.StartLinked()
        ' The answers follow the order the forms appear: the address filter, the Excel output
        ' choice, the second address filter, then the save path.
        Fresh.Menu("RptMBAddr", Ok("FilterADDR"), Fresh.Output("OptExcel"), Ok("FilterAddr2"), Fresh.SaveAs(Path.Combine(Fresh.Root, "add.xlsx")))
        Assert.True(Ui.Said("An Excel file has been created"), String.Join(" | ", Ui.Messages))
        Dim rows = Body("add.XLSX", "Last Name")
        Assert.Equal(11, rows.Length) ' 10 active members (WIL-01 is inactive) and the count line
        ' Text cells carry a leading apostrophe, as the ID and phone show. The second address cell
        ' joins suburb, state and post code with commas.
        Assert.Contains("Kelly" & vbTab & "'KEL-01" & vbTab & "Siobhan" & vbTab & "5 Hoxton Park Road" & vbTab & "Hoxton Park, NSW, 2171" & vbTab & "Full Member" & vbTab & "'02 9607 4410" & vbTab & "s.kelly@example.com.au", rows)
        Assert.Equal("10 Members sorted by Member Name", rows.Last())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberApplicantsGivesTheApplicantAndWhoReferredThem()
        Fresh.StartLinked()
        Fresh.Menu("RptMBAppl", Ok("FilterCSHST"), Fresh.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "app.xlsx")))
        Dim rows = Body("app.XLSX", "Member ID")
        ' The first row holds the applicant's ID, names and status, followed by the name of the
        ' member who referred them.
        Assert.StartsWith("'PAT-01" & vbTab & "Priya" & vbTab & "Patel" & vbTab & "Applicant" & vbTab & "Patrick O'Brien", rows(0))
        ' SMI-01 is not an applicant, so no row may mention it.
        Assert.DoesNotContain(rows, Function(r) r.Contains("SMI-01"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberDetailsGivesEachMembersBalanceAndSalesHistory()
        Fresh.StartLinked()
        Fresh.Menu("RptMBDetails", Ok("FilterCSHST"), Fresh.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "dtl.xlsx")))
        Dim rows = Body("dtl.XLSX", "Member ID")
        ' Balance and all sales from the sample's invoices: SMI-01 65+120+90 with 90 unpaid; BAK-01 930+350 paid.
        Dim smith = rows.Single(Function(r) r.StartsWith("'SMI-01")).Split(vbTab(0))
        Assert.Equal({"$90.00", "$275.00"}, {smith(22).Trim(), smith(24).Trim()})
        Dim bakery = rows.Single(Function(r) r.StartsWith("'BAK-01")).Split(vbTab(0))
        Assert.Equal({"$0.00", "$1,280.00"}, {bakery(22).Trim(), bakery(24).Trim()})
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberDetailsByCardNameStaysInNameOrderAfterAddressesByPostCode()
        Fresh.StartLinked()
        ' The address report runs first sorted by post code, so the check below shows that choice
        ' does not carry over into the details report's order.
        Fresh.Menu("RptMBAddr", Fresh.Pick("FilterADDR", "OptPost"), Fresh.Output("OptExcel"), Ok("FilterAddr2"), Fresh.SaveAs(Path.Combine(Fresh.Root, "add.xlsx")))
        Fresh.Menu("RptMBDetails", Ok("FilterCSHST"), Fresh.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "dtl.xlsx")))
        ' Only member rows begin with an apostrophe-prefixed ID, and the first cell of each is
        ' kept and compared in order.
        Dim ids = Body("dtl.XLSX", "Member ID").Where(Function(r) r.StartsWith("'")).Select(Function(r) r.Split(vbTab(0))(0))
        Assert.Equal({"'BAK-01", "'HRE-01", "'KEL-01", "'NGU-01", "'NGU-02", "'NGU-03", "'OBR-01", "'PAT-01", "'SMI-01", "'SMI-02"}, ids)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberAnniversariesGivesTheNextBirthdayAndMarriageWithTheirNumbers()
        Fresh.StartLinked()
        Fresh.Menu("RptMBAnnouncements", Ok("FilterAnnounce"), Fresh.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "ann.xlsx")))
        Dim rows = Body("ann.XLSX", "DisplayID")
        ' IndexOf finds the member's header row by its exact text, and gives -1 if the row is
        ' absent or any cell differs.
        Dim i = Array.IndexOf(rows, "OBR-01" & vbTab & "O'Brien" & vbTab & "Patrick" & vbTab & "Life Member")
        Assert.True(i >= 0, String.Join(vbLf, rows))
        ' The two rows below the header give each anniversary's kind, its next date and the
        ' ordinal of that occasion.
        Assert.Equal("  Anniversaries" & vbTab & "Birthday" & vbTab & "'30/12/2026" & vbTab & "82nd", rows(i + 1))
        Assert.Equal(vbTab & "Marriage" & vbTab & "'12/06/2027" & vbTab & "59th", rows(i + 2))
        Assert.Equal("Note: There are 2 Members with no Anniversary settings in their Card", rows.Last())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberAssociatesListsTheLinksBuiltFromTheCardIdsEachWayRound()
        Fresh.StartLinked()
        ' The links are built from the card IDs first, so both report runs below read them.
        Fresh.Menu("MnuAssoc", Ui.OnForm("AssociateSetup", Sub(f)
                                                               Ui.Press(f, "CmdBuild")
                                                               Ui.Press(f, "Exit_Renamed")
                                                           End Sub))
        ' The family report runs once per radio option, and each file is saved under the option's
        ' name so both can be checked afterwards.
        For Each way In {"OptPrimary", "OptAssoc"}
            Fresh.Menu("RptMBFam", Ui.OnForm("FilterAssoc", Sub(f)
                                                               Ui.Find(Of RadioButton)(f, way).Checked = True
                                                               Ui.Press(f, "Exit_Renamed")
                                                           End Sub), Fresh.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, way & ".xlsx")))
        Next
        ' SMI-02 goes with SMI-01, NGU-02 and NGU-03 with NGU-01; each family once.
        Assert.Equal({"NGU-01" & vbTab & "Nguyen" & vbTab & vbTab & "Thanh" & vbTab & "Full Member",
                      "NGU-02" & vbTab & vbTab & "Nguyen" & vbTab & "Linh" & vbTab & "Junior",
                      "NGU-03" & vbTab & vbTab & "Nguyen" & vbTab & "Minh" & vbTab & "Junior",
                      "SMI-01" & vbTab & "Smith" & vbTab & vbTab & "John" & vbTab & "Full Member",
                      "SMI-02" & vbTab & vbTab & "Smith" & vbTab & "Margaret" & vbTab & "Associate"}, Body("OptPrimary.XLSX", "DisplayID"))
        ' In both files, a leading row has the surname in the second cell, and the rows tied to it
        ' have an empty second cell with the surname in the third. By associate, each associate
        ' leads and its primary follows, so NGU-01, with two associates, appears twice.
        Assert.Equal({"NGU-02" & vbTab & "Nguyen" & vbTab & vbTab & "Linh" & vbTab & "Junior",
                      "NGU-01" & vbTab & vbTab & "Nguyen" & vbTab & "Thanh" & vbTab & "Full Member",
                      "NGU-03" & vbTab & "Nguyen" & vbTab & vbTab & "Minh" & vbTab & "Junior",
                      "NGU-01" & vbTab & vbTab & "Nguyen" & vbTab & "Thanh" & vbTab & "Full Member",
                      "SMI-02" & vbTab & "Smith" & vbTab & vbTab & "Margaret" & vbTab & "Associate",
                      "SMI-01" & vbTab & vbTab & "Smith" & vbTab & "John" & vbTab & "Full Member"}, Body("OptAssoc.XLSX", "DisplayID"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberCardsSavesEachChosenCardAsAJpegWithTheQrCodeOfIdAndName()
        Fresh.StartLinked()
        Dim folder = Directory.CreateDirectory(Path.Combine(Fresh.Root, "Cards")).FullName
        ' The FormMBCards answer fills these in, so the QR code can be checked after that form has
        ' gone.
        Dim encoded As String = Nothing, qr As Bitmap = Nothing
        Fresh.Menu("RptMBCards", Ui.OnForm("FilterMBCards", Sub(f)
                                                               ' This is pressed before the ticks, and the saved
                                                               ' files show that only the two ticked members get
                                                               ' cards.
                                                               Ui.Press(f, "CmdNone1")
                                                               Tick(Ui.Find(Of CheckedListBox)(f, "List1"), "Smith, John", "Kelly, Siobhan")
                                                               Ui.Find(Of RadioButton)(f, "OptSave").Checked = True
                                                               Ui.Find(Of CheckBox)(f, "ChkMemberNo").Checked = True
                                                               Ui.Find(Of CheckBox)(f, "ChkInclQR").Checked = True
                                                               Ui.Find(Of RadioButton)(f, "OptQRNameNumber").Checked = True
                                                               Ui.Press(f, "Exit_Renamed")
                                                           End Sub), ChooseFolder(folder),
                   Ui.OnForm("FormMBCards", Sub(f)
                                                ' Under Mono the form stays open after its Load has saved the cards; it holds the last card.
                                                encoded = Ui.Find(Of TextBox)(f, "TxtInput").Text
                                                ' New Bitmap copies the image, so it stays usable
                                                ' after the form and its PictureBox are disposed.
                                                qr = New Bitmap(Ui.Find(Of PictureBox)(f, "PictureBox2").Image)
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub))
        Assert.True(Ui.Said("Cards are successfully saved in the folder " & folder & "/"), String.Join(" | ", Ui.Messages))
        ' SMI-01's postal salutation is "Mr Smith", which the card puts before the name.
        Dim cards = Directory.GetFiles(folder).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x).ToArray()
        ' Each file is named with the ID, a hyphen, then the name as printed on the card,
        ' including any salutation.
        Assert.Equal({"KEL-01-Siobhan Kelly.jpeg", "SMI-01-Mr Smith John Smith.jpeg"}, cards)
        Using card As New Bitmap(Path.Combine(folder, cards(0)))
            Assert.Equal(New Size(397, 224), card.Size)
            ' The QR code stands at the card's top right: a row through it crosses dark modules.
            Assert.True(Enumerable.Range(300, 75).Count(Function(x) card.GetPixel(x, 50).GetBrightness() < 0.3F) > 10)
        End Using
        Assert.Equal("KEL-01Siobhan Kelly", encoded)
        ' The same library's encoder, with default settings, draws the reference image. The sizes
        ' must match before every pixel is compared.
        Dim expected = New MessagingToolkit.QRCode.Codec.QRCodeEncoder().Encode(encoded)
        Assert.Equal(expected.Size, qr.Size)
        Assert.True(Enumerable.Range(0, qr.Width).All(Function(x) Enumerable.Range(0, qr.Height).All(Function(y) qr.GetPixel(x, y) = expected.GetPixel(x, y))))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberChargesTotalsTheChosenItemsSoldInTheMonthsByMemberType()
        Fresh.StartLinked()
        ' The answers in order are: the financial year with its first and last months, the list
        ' layout, the member types and items, FilterMCH1 accepted as it stands, then the output.
        Fresh.Menu("RptMBCharges", Fresh.Months("Year ending June 2027", "July", "December"),
                   Fresh.Pick("FilterCSL1", "OptList"),
                   Ui.OnForm("FilterMCH", Sub(f)
                                              ' GST of one eleventh is taken out, so 120 becomes
                                              ' 109.09, 110 becomes 100.00, SMI-01's 120 + 90 =
                                              ' 210 becomes 190.91 and 24 becomes 21.82. These
                                              ' amounts give the totals 400.00, 43.64 and 443.64.
                                              Tick(Ui.Find(Of CheckedListBox)(f, "MemberList"), "Full Member", "Junior")
                                              Tick(Ui.Find(Of CheckedListBox)(f, "ItemList"), "Full Membership", "Junior Membership", "Club Polo Shirt")
                                              Ui.Press(f, "Exit_Renamed")
                                          End Sub),
                   Ui.OnForm("FilterMCH1", Sub(f) Ui.Press(f, "Exit_Renamed")), Fresh.Output("OptExcel"), Fresh.SaveAs(Path.Combine(Fresh.Root, "mch.xlsx")))
        ' July-December 2026, amounts without GST: SMI-01 SUB-FULL 120 + POLO 90; NGU-01 110; KEL-01 120; NGU-02/03 24 each.
        ' Not counted: Corporate and Life members, SMI-01's January half-year, other items.
        Assert.Equal({"Member Type:  Full Member",
                      "Kelly" & vbTab & "Siobhan" & vbTab & "        $109.09",
                      "Nguyen" & vbTab & "Thanh" & vbTab & "        $100.00",
                      "Smith" & vbTab & "John" & vbTab & "        $190.91",
                      "     Total Full Member = 3" & vbTab & vbTab & "        $400.00",
                      "Member Type:  Junior",
                      "Nguyen" & vbTab & "Linh" & vbTab & "          $21.82",
                      "Nguyen" & vbTab & "Minh" & vbTab & "          $21.82",
                      "     Total Junior = 2" & vbTab & vbTab & "          $43.64",
                      "     Grand Total = 5 Members" & vbTab & vbTab & "        $443.64"}, Body("mch.XLSX", "Last Name"))
        ' The chosen months come back as a period line in the file, which is checked apart from
        ' the body rows.
        Assert.Contains(vbTab & "01/07/2026 to 31/12/2026", File.ReadAllLines(Path.Combine(Fresh.Root, "mch.XLSX")))
        Fresh.Quit()
    End Sub
End Class
