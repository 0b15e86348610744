Imports System.Windows.Forms
Imports Newtonsoft.Json.Linq
Imports WelnoVia

''' <summary>
''' Invoices jobs (jobs 19-23): Create Invoices with its option forms (FilterINV, FilterTickBoxes,
''' FilterTickBoxSmall, FilterINV2, the date prompt, FormFileOpen) posting to the company file in
''' Fresh.Root/Library, the Invoice Summary, Create Renewal Invoices, Members Item Lists, Renewal
''' Item Lists and Manage Associates.
''' </summary>
Public Class InvoiceTests

    ''' <summary>The company file the stand-in keeps in Fresh.Root/Library, as it is now.</summary>
    Private Shared Function Company() As JObject
        Return JObject.Parse(File.ReadAllText(Directory.GetFiles(Path.Combine(Fresh.Root, "Library"), "*.json").First()))
    End Function

    ''' <summary>The sales of the kind ("ItemInvoices"/"ItemOrders") dated 10/12/2026, by customer Card ID.</summary>
    Private Shared Function Posted(kind As String) As Dictionary(Of String, JObject)
        Dim c = Company()
        Dim ids = c("Customers").Cast(Of JToken)().ToDictionary(Function(x) CStr(x("UID")), Function(x) CStr(x("DisplayID")))
        Return c(kind).Cast(Of JObject).Where(Function(s) CDate(s("Date")) = New Date(2026, 12, 10)).ToDictionary(Function(s) ids(CStr(s("Customer")("UID"))), Function(s) s)
    End Function

    Private Shared Function ItemNumber(line As JToken) As String
        Dim uid = line.SelectToken("Item.UID").ToString()
        Return Company().SelectToken("Items[?(@.UID == '" & uid & "')].Number").ToString()
    End Function

    ''' <summary>FilterINV answered: Invoices or Orders, a method, member types ticked, item quantities.</summary>
    Private Shared Function Options(orders As Boolean, method As String, types As String(), Optional quantities As Dictionary(Of String, String) = Nothing, Optional more As Action(Of Form) = Nothing) As Ui.Answer
        Return Ui.OnForm("FilterINV", Sub(f)
                                          Ui.Find(Of RadioButton)(f, If(orders, "OptORD", "OptINV")).Checked = True
                                          Ui.Find(Of RadioButton)(f, "OptSelectMem").Checked = True
                                          Ui.Find(Of RadioButton)(f, method).Checked = True
                                          Dim lst = Ui.Find(Of CheckedListBox)(f, "LstMembers")
                                          For i = 0 To lst.Items.Count - 1
                                              lst.SetItemChecked(i, types.Contains(lst.Items(i).ToString()))
                                          Next
                                          If quantities IsNot Nothing Then
                                              For Each r As DataGridViewRow In Ui.Find(Of DataGridView)(f, "DG").Rows
                                                  If quantities.ContainsKey(r.Cells(1).Value.ToString()) Then r.Cells(0).Value = quantities(r.Cells(1).Value.ToString())
                                              Next
                                          End If
                                          If more IsNot Nothing Then more(f)
                                          Ui.Press(f, "Exit_Renamed")
                                      End Sub)
    End Function

    ''' <summary>FilterTickBoxes answered with every member listed ticked.</summary>
    Private Shared Function AllMembers() As Ui.Answer
        Return Ui.OnForm("FilterTickBoxes", Sub(f)
                                                Dim lst = Ui.Find(Of CheckedListBox)(f, "LstGroup")
                                                For i = 0 To lst.Items.Count - 1 : lst.SetItemChecked(i, True) : Next
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub)
    End Function

    ''' <summary>The "Invoice Date" prompt answered with 10/12/2026 (day/month/year).</summary>
    Private Shared Function InvoiceDate() As Ui.Answer
        Return Function(f As Form)
                   If f.Name <> "" OrElse Not f.Controls.Cast(Of Control).Any(Function(c) c.Text.StartsWith("Please enter a date for the invoices")) Then Return False
                   f.Controls.OfType(Of TextBox).First().Text = "10/12/2026"
                   f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Runs Invoices › Create Invoices with the answers; message boxes are answered Yes.</summary>
    Private Shared Sub CreateInvoices(ParamArray answers() As Ui.Answer)
        Ui.Run(Sub() CType(CallByName(WelnoVia.My.MyProject.Forms.MainF, "MnuCRInv", CallType.Get), ToolStripMenuItem).PerformClick(), msgAnswer:=DialogResult.Yes, formAnswers:=answers)
    End Sub

    <Fact>
    Public Sub SelectedItemsAreInvoicedWithTheOtherSettingsAndSummarised()
        Fresh.StartLinked()
        CreateInvoices(Options(False, "OptItem", {"Full Member"}, New Dictionary(Of String, String) From {{"DON", "2"}}),
                       AllMembers(),
                       Ui.OnForm("FilterINV2", Sub(f)
                                                   Ui.Find(Of RadioButton)(f, "OptPOText").Checked = True
                                                   Ui.Find(Of TextBox)(f, "TxtPO").Text = "PO-77"
                                                   Ui.Find(Of RadioButton)(f, "OptReplaceMemo").Checked = True
                                                   Ui.Find(Of TextBox)(f, "TxtMemo").Text = "Winter appeal"
                                                   Ui.Find(Of RadioButton)(f, "OptJobUse").Checked = True
                                                   Dim jobs = Ui.Find(Of ComboBox)(f, "CmbJob")
                                                   jobs.SelectedIndex = Enumerable.Range(0, jobs.Items.Count).First(Function(i) jobs.Items(i).ToString() = "200")
                                                   Ui.Find(Of TextBox)(f, "TxtComment").Text = "Thank you"
                                                   Dim delivery = Ui.Find(Of ComboBox)(f, "CmbDelivery")
                                                   delivery.SelectedIndex = Enumerable.Range(0, delivery.Items.Count).First(Function(i) delivery.Items(i).ToString() = "To Be Printed")
                                                   Ui.Press(f, "Exit_Renamed")
                                               End Sub),
                       InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")),
                       Fresh.SaveAs(Path.Combine(Fresh.Root, "Summary.xlsx")))
        Assert.True(Ui.Said("3 invoices created"), String.Join(" | ", Ui.Messages))

        ' The three Full Members, each with 2 Donations at 50 (GST free), PO, memo, comment and job.
        Dim sales = Posted("ItemInvoices")
        Assert.Equal({"KEL-01", "NGU-01", "SMI-01"}, sales.Keys.OrderBy(Function(k) k).ToArray())
        For Each sale In sales.Values
            Assert.Equal("PO-77", CStr(sale("CustomerPurchaseOrderNumber")))
            Assert.Equal("Winter appeal", CStr(sale("JournalMemo")))
            Assert.Equal("Thank you", CStr(sale("Comment")))
            Assert.Equal("Print", CStr(sale("InvoiceDeliveryStatus")))
            Dim line = sale("Lines").Single()
            Assert.Equal("DON", ItemNumber(line))
            Assert.Equal(2D, CDec(line("ShipQuantity")))
            Assert.Equal(50D, CDec(line("UnitPrice")))
            Assert.Equal(100D, CDec(line("Total")))
            Assert.Equal("FRE", CStr(line("TaxCode")("Code")))
            Assert.Equal(Company().SelectToken("Jobs[?(@.Number == '200')].UID").ToString(), line.SelectToken("Job.UID").ToString())
        Next

        ' The Invoice Summary the run offered (answered Yes), written through Excel to the file the user chose.
        Dim rows = File.ReadAllLines(Directory.GetFiles(Fresh.Root, "Summary.*").Single())
        Assert.Contains(rows, Function(r) r.Contains("Invoices created" & vbTab & "3"))
        Assert.Contains(vbTab & "Smith, John" & vbTab & "100" & vbTab & "0" & vbTab & "100", rows)
        Assert.Contains(vbTab & "Donation" & vbTab & "300" & vbTab & "0" & vbTab & "300", rows)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberTypeItemsBecomeOrdersAfterAnInvoiceRun()
        Fresh.StartLinked()
        ' An invoice run first (the two Juniors), then orders in the same session.
        CreateInvoices(Options(False, "OptItem", {"Junior"}, New Dictionary(Of String, String) From {{"BADGE", "1"}}),
                       AllMembers(), Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
        Assert.Equal(2, Posted("ItemInvoices").Count)

        ' Match Item to Member Type: FilterTickBoxSmall offers the Corporate items; one is chosen.
        Dim offered As New List(Of String)
        CreateInvoices(Options(True, "OptStatus", {"Corporate"}), AllMembers(),
                       Ui.OnForm("FilterTickBoxSmall", Sub(f)
                                                           Assert.Equal("Corporate", Ui.Find(Of Label)(f, "LblHeading").Text)
                                                           Dim lst = Ui.Find(Of CheckedListBox)(f, "LstGroup")
                                                           For i = 0 To lst.Items.Count - 1
                                                               offered.Add(lst.Items(i).ToString())
                                                               lst.SetItemChecked(i, lst.Items(i).ToString().StartsWith("SUB-CORP"))
                                                           Next
                                                           Ui.Press(f, "Exit_Renamed")
                                                       End Sub),
                       Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
        Assert.Equal({"SUB-CORP  Corporate Membership"}, offered.ToArray())
        Assert.True(Ui.Said("2 invoices created"), String.Join(" | ", Ui.Messages))
        Dim orders = Posted("ItemOrders")
        Assert.Equal({"BAK-01", "HRE-01"}, orders.Keys.OrderBy(Function(k) k).ToArray())
        For Each order In orders
            Dim line = order.Value("Lines").Single()
            Assert.Equal("SUB-CORP", ItemNumber(line))
            ' Banksia Bakery is on price level B (315), Harbour Real Estate on the base price.
            Assert.Equal(If(order.Key = "BAK-01", 315D, 350D), CDec(line("Total")))
            Assert.Equal("GST", CStr(line("TaxCode")("Code")))
        Next
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub EachMemberIsChargedTheItemPriceOfItsPriceLevel()
        Fresh.StartLinked()
        ' Of the Full Members, Thanh Nguyen is on price level A (Full Membership 110), the others on the base price.
        CreateInvoices(Options(False, "OptItem", {"Full Member"}, New Dictionary(Of String, String) From {{"SUB-FULL", "1"}}),
                       AllMembers(), Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
        Dim prices = Posted("ItemInvoices").OrderBy(Function(s) s.Key).Select(Function(s) s.Key & " " & CDec(s.Value("Lines").Single()("UnitPrice")))
        Assert.Equal({"KEL-01 120", "NGU-01 110", "SMI-01 120"}, prices)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub CancellingTheLastConfirmationPostsNothing()
        Fresh.StartLinked()
        Dim shown As String = ""
        CreateInvoices(Options(False, "OptItem", {"Full Member"}, New Dictionary(Of String, String) From {{"DON", "1"}}),
                       AllMembers(), Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f)
                                                     shown = Ui.Find(Of Label)(f, "LblCompany").Text
                                                     Ui.Press(f, "Command1")
                                                 End Sub))
        Assert.Contains("Wattle Grove", shown)
        Assert.False(Ui.Said("Your data file has been updated"), String.Join(" | ", Ui.Messages))
        Assert.Empty(Posted("ItemInvoices"))
        Fresh.Quit()
    End Sub

    ''' <summary>Create Invoices: one Donation to each member whose card custom list listNbr holds entry.</summary>
    Private Shared Sub DonateToMembersOf(listNbr As Integer, entry As String)
        CreateInvoices(Options(False, "OptItem", {}, New Dictionary(Of String, String) From {{"DON", "1"}},
                               Sub(f)
                                   Ui.Find(Of RadioButton)(f, "OptSelectLists").Checked = True
                                   Ui.Find(Of CheckBox)(f, "Chk" & listNbr).Checked = True
                                   Dim list = Ui.Find(Of ComboBox)(f, "CmbList" & listNbr)
                                   list.SelectedIndex = Enumerable.Range(0, list.Items.Count).First(Function(i) list.Items(i).ToString() = entry)
                               End Sub),
                       AllMembers(), Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
    End Sub

    <Fact>
    Public Sub TheUnregisteredVersionStopsAfterFiveInvoices()
        Fresh.StartLinked()
        ' Custom list 2 "Current" selects eight active members.
        DonateToMembersOf(2, "Current")
        Assert.True(Ui.Said("The trial version can create five sample invoices"), String.Join(" | ", Ui.Messages))
        Assert.True(5 = Posted("ItemInvoices").Count, String.Join(" | ", Ui.Messages))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub AGroupIsInvoicedOnceForEachMemberWithTheAssociatesOnThePrimarysSale()
        Dim data = Fresh.StartLinked()
        Dim card = Function(id As String) Uid("Customers", "DisplayID", id)
        File.WriteAllText(Path.Combine(data, AModule1.AssociatesFileName), card("SMI-01") & "~" & card("SMI-02") & vbCrLf)
        File.WriteAllLines(Path.Combine(data, AModule1.GroupsFileName), {
            "Empty" & vbTab & "H" & vbTab & "01/05/2026" & vbTab & "0" & vbTab & "" & vbTab & "" & vbTab & "0" & vbTab & "Dont Show",
            "Empty" & vbTab & "S" & vbTab & vbTab & vbTab,
            "Smiths" & vbTab & "H" & vbTab & "01/05/2026" & vbTab & "0" & vbTab & "" & vbTab & "" & vbTab & "0" & vbTab & "Dont Show",
            "Smiths" & vbTab & "S" & vbTab & vbTab & vbTab,
            "Smiths" & vbTab & "M" & vbTab & card("SMI-01") & vbTab & "Smith, John" & vbTab,
            "Smiths" & vbTab & "M" & vbTab & card("SMI-02") & vbTab & "Smith, Margaret" & vbTab})
        Dim byGroup = Function(group As String) Options(False, "OptItem", {}, New Dictionary(Of String, String) From {{"DON", "1"}},
                                                        Sub(f)
                                                            Ui.Find(Of RadioButton)(f, "OptSelectGroup").Checked = True
                                                            Ui.Find(Of RadioButton)(f, "OptMemAss").Checked = True
                                                            Dim groups = Ui.Find(Of ComboBox)(f, "CmbGroups")
                                                            groups.SelectedIndex = Enumerable.Range(0, groups.Items.Count).First(Function(i) groups.Items(i).ToString() = group)
                                                        End Sub)
        Dim rest = {AllMembers(), Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(), Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed"))}
        ' A group with no members ends the run with the program's message.
        CreateInvoices({byGroup("Empty")}.Concat(rest).ToArray())
        Assert.True(Ui.Said("No Members found matching chosen criteria"), String.Join(" | ", Ui.Messages))
        Assert.Empty(Posted("ItemInvoices"))
        ' Margaret Smith, John Smith's associate, is ticked too: her line goes on his sale, and she gets none of her own.
        CreateInvoices({byGroup("Smiths")}.Concat(rest).ToArray())
        Dim sales = Posted("ItemInvoices")
        Assert.True({"SMI-01"}.SequenceEqual(sales.Keys), String.Join(" | ", Ui.Messages))
        Assert.Equal(2, sales("SMI-01")("Lines").Count())
        Fresh.Quit()
    End Sub

    ''' <summary>FilterTickBoxes answered with only the members named ticked.</summary>
    Private Shared Function OnlyMembers(ParamArray names() As String) As Ui.Answer
        Return Ui.OnForm("FilterTickBoxes", Sub(f)
                                                Dim lst = Ui.Find(Of CheckedListBox)(f, "LstGroup")
                                                For i = 0 To lst.Items.Count - 1 : lst.SetItemChecked(i, names.Contains(lst.Items(i).ToString())) : Next
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub)
    End Function

    Private Shared Function Uid(list As String, field As String, value As String) As String
        Return Company().SelectToken(list & "[?(@." & field & " == '" & value & "')].UID").ToString()
    End Function

    ''' <summary>Ticks the entry shown as text in a checked list (and selects it, as a click does).</summary>
    Private Shared Sub Tick(list As CheckedListBox, text As String)
        Dim i = Enumerable.Range(0, list.Items.Count).First(Function(x) list.Items(x).ToString() = text)
        list.SetItemChecked(i, True)
        list.SelectedIndex = i
    End Sub

    Private Shared Function Shown(list As CheckedListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(x) x.ToString()).OrderBy(Function(x) x).ToArray()
    End Function

    ''' <summary>
    ''' Answers for Members/Renewal Item Lists, whose Load reads the company file showing progress, so
    ''' the form can be seen before its Load ends: until Load has set LblType (designer text "1"), each
    ''' look leaves it open for the next one; then it acts.
    ''' </summary>
    Private Shared Function WhenLoaded(name As String, act As Action(Of Form)) As Ui.Answer()
        Dim acted = False
        Dim look As Ui.Answer = Function(f As Form)
                                    If f.Name <> name OrElse acted Then Return False
                                    If Ui.Find(Of Label)(f, "LblType").Text = "1" Then Return True
                                    acted = True
                                    act(f)
                                    Return True
                                End Function
        Return Enumerable.Repeat(look, 100).ToArray()
    End Function

    ''' <summary>Clicks a menu item of MainF; message boxes are answered with the answer given.</summary>
    Private Shared Sub Menu(name As String, msgAnswer As DialogResult, ParamArray answers() As Ui.Answer)
        Ui.Run(Sub() CType(CallByName(WelnoVia.My.MyProject.Forms.MainF, name, CallType.Get), ToolStripMenuItem).PerformClick(), msgAnswer:=msgAnswer, formAnswers:=answers)
    End Sub

    <Fact>
    Public Sub MemberItemListsAreSavedAndShownAgain()
        Dim data = Fresh.StartLinked()
        Menu("MnuMBList", DialogResult.OK,
             WhenLoaded("ItemListSetup", Sub(f)
                                                      Tick(Ui.Find(Of CheckedListBox)(f, "LstMembers"), "Smith, John")
                                                      Tick(Ui.Find(Of CheckedListBox)(f, "List1"), "Club Polo Shirt")
                                                      Tick(Ui.Find(Of CheckedListBox)(f, "List1"), "Donation")
                                                      Ui.Press(f, "CmdLeft")
                                                      Ui.Press(f, "Exit_Renamed")
                                                  End Sub))
        Assert.Empty(Ui.Messages)
        Dim line = File.ReadAllLines(Fresh.DataFile(data, "MBItems")).Single().Split(ControlChars.Tab)
        Assert.Equal(Uid("Customers", "DisplayID", "SMI-01"), line(0))
        Assert.Equal({Uid("Items", "Number", "DON"), Uid("Items", "Number", "POLO")}.OrderBy(Function(x) x), line.Skip(1).OrderBy(Function(x) x))

        ' Reopened, the member's list is read back from MBItems.
        Dim again As String() = Nothing
        Menu("MnuMBList", DialogResult.OK,
             WhenLoaded("ItemListSetup", Sub(f)
                                                      Tick(Ui.Find(Of CheckedListBox)(f, "LstMembers"), "Smith, John")
                                                      again = Shown(Ui.Find(Of CheckedListBox)(f, "List2"))
                                                      Ui.Press(f, "Exit_Renamed")
                                                  End Sub))
        Assert.True(again IsNot Nothing, String.Join(" | ", Ui.Messages))
        Assert.Equal({"Club Polo Shirt", "Donation"}, again)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberItemListIsInvoiced()
        Dim data = Fresh.StartLinked()
        ' John Smith's list as Members Item Lists saves it: card UID, then item UIDs, tab separated.
        File.WriteAllText(Fresh.DataFile(data, "MBDataSet").Replace("MBDataSet-", "MBItems-"),
                          String.Join(vbTab, Uid("Customers", "DisplayID", "SMI-01"), Uid("Items", "Number", "POLO"), Uid("Items", "Number", "DON")) & vbCrLf)
        CreateInvoices(Options(False, "OptMBList", {"Full Member"}), OnlyMembers("Smith, John"),
                       Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
        Assert.True(Ui.Said("1 invoices created"), String.Join(" | ", Ui.Messages))
        Dim sale = Posted("ItemInvoices").Single()
        Assert.Equal("SMI-01", sale.Key)
        Dim lines = sale.Value("Lines").Select(Function(l) ItemNumber(l) & " " & CDec(l("ShipQuantity")) & " " & CDec(l("Total")) & " " & CStr(l("TaxCode")("Code"))).OrderBy(Function(x) x)
        Assert.Equal({"DON 1 50 FRE", "POLO 1 45 GST"}, lines)
        Fresh.Quit()
    End Sub

    ''' <summary>
    ''' Match Item to Member Type and Use Member Item List take their item after FilterINV: John
    ''' Smith's Full Membership (120 with GST in it) is posted tax inclusive, not charged 132.
    ''' </summary>
    <Theory>
    <InlineData("OptStatus")>
    <InlineData("OptMBList")>
    Public Sub MemberTypeAndMemberListSalesTakeTheItemsTaxInclusivePrice(method As String)
        Dim data = Fresh.StartLinked()
        File.WriteAllText(Fresh.DataFile(data, "MBDataSet").Replace("MBDataSet-", "MBItems-"),
                          Uid("Customers", "DisplayID", "SMI-01") & vbTab & Uid("Items", "Number", "SUB-FULL") & vbCrLf)
        CreateInvoices(Options(False, method, {"Full Member"}), OnlyMembers("Smith, John"),
                       Ui.OnForm("FilterTickBoxSmall", Sub(f)
                                                           Tick(Ui.Find(Of CheckedListBox)(f, "LstGroup"), "SUB-FULL  Full Membership")
                                                           Ui.Press(f, "Exit_Renamed")
                                                       End Sub),
                       Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
        Dim sale = Posted("ItemInvoices")("SMI-01")
        Assert.True(CBool(sale("IsTaxInclusive")))
        Assert.Equal(120D, CDec(sale("TotalAmount")))
        Assert.Equal(10.91D, CDec(sale("TotalTax")))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub AssociateLinksAreBuiltFromTheCardIdPrefix()
        Dim data = Fresh.StartLinked()
        Dim done As String = ""
        Menu("MnuAssoc", DialogResult.Yes,
             Ui.OnForm("AssociateSetup", Sub(f)
                                             Ui.Press(f, "CmdBuild")
                                             done = Ui.Find(Of Label)(f, "LblDone").Text
                                             Ui.Press(f, "Exit_Renamed")
                                         End Sub))
        Assert.Equal("Done!  2 Groups of Associates found.", done)
        ' SMI-01 with SMI-02, NGU-01 with NGU-02 and NGU-03 (the inactive WIL-01 is not read).
        Dim card = Function(id As String) Uid("Customers", "DisplayID", id)
        Assert.Equal({card("NGU-01") & "~" & card("NGU-02") & "~" & card("NGU-03"), card("SMI-01") & "~" & card("SMI-02")}.OrderBy(Function(x) x).ToArray(),
                     File.ReadAllLines(Fresh.DataFile(data, "MBAssociates")).OrderBy(Function(x) x).ToArray())

        ' Reopened, John Smith's associate is shown.
        Dim associates As String() = Nothing
        Menu("MnuAssoc", DialogResult.OK,
             Ui.OnForm("AssociateSetup", Sub(f)
                                             Dim members = Ui.Find(Of ComboBox)(f, "CmbMember")
                                             members.SelectedIndex = Enumerable.Range(0, members.Items.Count).First(Function(i) members.Items(i).ToString() = "Smith, John")
                                             associates = Shown(Ui.Find(Of CheckedListBox)(f, "List2"))
                                             Ui.Press(f, "Exit_Renamed")
                                         End Sub))
        Assert.Equal({"Smith, Margaret"}, associates)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub RenewalInvoicesWithNoDateFieldChosenGetTheProgramsMessage()
        Fresh.StartLinked()
        Ui.Run(Sub() AModule1.RenewalFieldNbr = 0)
        Menu("MnuInvRen", DialogResult.OK, Ui.OnForm("DateRangeMth", Sub(f) Ui.Press(f, "CmdOkay")))
        Assert.True(Ui.Said("Please indicate the related Date Field for Members"), String.Join(" | ", Ui.Messages))
        Fresh.Quit()
    End Sub

    ''' <summary>
    ''' Renewal Item Lists filled in as a user does: item list 3 and date field 2, then John Smith's Full
    ''' Membership from 01/07/2025, or, with memberType, that member type's, set for each of its members
    ''' by "Set Member Type" (answered Yes). look, if given, sees the form once the lists are chosen.
    ''' </summary>
    Private Shared Sub AllocateFullMembership(Optional look As Action(Of Form) = Nothing, Optional memberType As String = Nothing)
        Menu("MnuRenLst", DialogResult.Yes,
             WhenLoaded("RenewalSetup", Sub(f)
                                            Ui.Find(Of ComboBox)(f, "CmbList").SelectedIndex = 2
                                            Ui.Find(Of ComboBox)(f, "CmbField").SelectedIndex = 1
                                            If look IsNot Nothing Then look(f)
                                            If memberType IsNot Nothing Then Ui.Find(Of RadioButton)(f, "OptTypes").Checked = True
                                            Tick(Ui.Find(Of CheckedListBox)(f, "LstMembers"), If(memberType, "Smith, John"))
                                            Ui.Find(Of TextBox)(f, "TxtToDate").Text = "01/07/2025"
                                            Tick(Ui.Find(Of CheckedListBox)(f, "List1"), "Full Membership")
                                            Ui.Press(f, "CmdLeft")
                                            If memberType IsNot Nothing Then Ui.Press(f, "CmdSetType")
                                            Ui.Press(f, "Exit_Renamed")
                                        End Sub))
    End Sub

    <Fact>
    Public Sub RenewalItemListsAreSavedAndShownAgain()
        Dim data = Fresh.StartLinked()
        Dim offered As String() = Nothing
        AllocateFullMembership(Sub(f) offered = Shown(Ui.Find(Of CheckedListBox)(f, "List1")))
        Assert.Empty(Ui.Messages)
        ' Only renewal items are offered: the annual memberships, not the event, stock or donation items.
        Assert.Contains("Full Membership", offered)
        Assert.DoesNotContain("Donation", offered)
        Assert.DoesNotContain("Club Polo Shirt", offered)
        Assert.Equal({Uid("Customers", "DisplayID", "SMI-01"), "12", Uid("Items", "Number", "SUB-FULL"), "01/07/2025"},
                     File.ReadAllLines(Fresh.DataFile(data, "MBRenewals")).Single().Split(ControlChars.Tab))

        ' Reopened, the member's renewal item is read back from MBRenewals.
        Dim again As String() = Nothing
        Menu("MnuRenLst", DialogResult.OK,
             WhenLoaded("RenewalSetup", Sub(f)
                                                          Tick(Ui.Find(Of CheckedListBox)(f, "LstMembers"), "Smith, John")
                                                          again = Shown(Ui.Find(Of CheckedListBox)(f, "List2"))
                                                          Ui.Press(f, "Exit_Renamed")
                                                      End Sub))
        Assert.Equal({"Full Membership"}, again)
        Fresh.Quit()
        Assert.Contains("DS-RenewalFieldNbr=2", File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")))
    End Sub

    <Fact>
    Public Sub AMemberTypesRenewalItemsAreSetForEachMemberOfThatType()
        Dim data = Fresh.StartLinked()
        AllocateFullMembership(memberType:="Full Member")
        Assert.True(Ui.Said("This will reset ALL Full Members."), String.Join(" | ", Ui.Messages))
        ' A renewal row for each Full Member: John Smith, Thanh Nguyen and Siobhan Kelly.
        Dim row = Function(id As String) String.Join(vbTab, Uid("Customers", "DisplayID", id), "12", Uid("Items", "Number", "SUB-FULL"), "01/07/2025")
        Assert.Equal({row("KEL-01"), row("NGU-01"), row("SMI-01")}.OrderBy(Function(x) x).ToArray(),
                     File.ReadAllLines(Fresh.DataFile(data, "MBRenewals")).OrderBy(Function(x) x).ToArray())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub AMemberTypesRowsAreShownRemovedAndDatedAgainstTheTypeTicked()
        Dim data = Fresh.StartLinked()
        Dim juniorsFirst As String() = Nothing, juniorsLeft As String() = Nothing, dateShown = ""
        Menu("MnuRenLst", DialogResult.Yes,
             WhenLoaded("RenewalSetup", Sub(f)
                                            Dim types = Ui.Find(Of CheckedListBox)(f, "LstMembers"), items = Ui.Find(Of CheckedListBox)(f, "List1"), rows = Ui.Find(Of CheckedListBox)(f, "List2")
                                            Ui.Find(Of ComboBox)(f, "CmbList").SelectedIndex = 2
                                            Ui.Find(Of ComboBox)(f, "CmbField").SelectedIndex = 1
                                            Ui.Find(Of RadioButton)(f, "OptTypes").Checked = True
                                            Tick(types, "Full Member")
                                            Ui.Find(Of TextBox)(f, "TxtToDate").Text = "01/07/2025"
                                            Tick(items, "Full Membership")
                                            Ui.Press(f, "CmdLeft")
                                            Tick(types, "Junior")
                                            juniorsFirst = Shown(rows)
                                            Ui.Find(Of TextBox)(f, "TxtToDate").Text = "01/01/2026"
                                            Tick(items, "Junior Membership")
                                            Tick(items, "Full Membership Half-year")
                                            Ui.Press(f, "CmdLeft")
                                            Tick(rows, "Full Membership Half-year")
                                            Ui.Press(f, "CmdRight")
                                            juniorsLeft = Shown(rows)
                                            Ui.Find(Of TextBox)(f, "TxtToDate").Text = ""
                                            Tick(rows, "Junior Membership")
                                            dateShown = Ui.Find(Of TextBox)(f, "TxtToDate").Text
                                            Ui.Press(f, "CmdSetType")
                                            Ui.Press(f, "Exit_Renamed")
                                        End Sub))
        ' Junior's rows only: none at first, then Junior Membership once the Half-year is removed.
        Assert.Empty(juniorsFirst)
        Assert.Equal({"Junior Membership"}, juniorsLeft)
        Assert.Equal("01/01/2026", dateShown)
        Assert.True(Ui.Said("This will reset ALL Juniors."), String.Join(" | ", Ui.Messages))
        Dim row = Function(id As String) String.Join(vbTab, Uid("Customers", "DisplayID", id), "12", Uid("Items", "Number", "SUB-JUN"), "01/01/2026")
        Assert.Equal({row("NGU-02"), row("NGU-03")}.OrderBy(Function(x) x).ToArray(),
                     File.ReadAllLines(Fresh.DataFile(data, "MBRenewals")).OrderBy(Function(x) x).ToArray())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub SwitchingListsWithAnEntryTickedAndSetTypeWithNoTypeTickedAreAnswered()
        Fresh.StartLinked()
        Menu("MnuRenLst", DialogResult.OK,
             WhenLoaded("RenewalSetup", Sub(f)
                                            Tick(Ui.Find(Of CheckedListBox)(f, "LstMembers"), "Smith, John")
                                            Ui.Find(Of RadioButton)(f, "OptTypes").Checked = True
                                            Ui.Press(f, "CmdSetType")
                                            Tick(Ui.Find(Of CheckedListBox)(f, "LstMembers"), "Junior")
                                            Ui.Find(Of RadioButton)(f, "OptMembers").Checked = True
                                            Ui.Press(f, "Exit_Renamed")
                                        End Sub))
        Assert.Contains("No Member selected: Please select a Member Type", Ui.Messages)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("answer failed"))
        Fresh.Quit()
    End Sub

    ''' <summary>
    ''' Reports › Member Renewals from the allocated item lists, July to December 2026, previewed to a
    ''' file; returns its rows with the cells joined by "|".
    ''' </summary>
    Private Shared Function MemberRenewalRows(reportOption As String) As List(Of String)
        Dim folder = Path.Combine(Fresh.Root, "Print")
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", folder)
        Menu("MnuRptRen", DialogResult.OK,
             Ui.OnForm("FilterRENEW", Sub(f)
                                          Ui.Find(Of RadioButton)(f, "OptList").Checked = True
                                          Ui.Find(Of RadioButton)(f, reportOption).Checked = True
                                          Ui.Press(f, "Exit_Renamed")
                                      End Sub),
             Fresh.Months("Year ending June 2027", "July", "December"),
             Fresh.Output("OptPreview"))
        Return File.ReadAllLines(Directory.GetFiles(folder).Single()).Select(Function(r) String.Join("|", r.Split(ControlChars.Tab).Select(Function(c) c.Trim()))).ToList()
    End Function

    ''' <summary>
    ''' Job 44 with "Use Allocated Item Lists", both reports: the member details from MBRenewals and the
    ''' invoices, and the accrued balances, each month after the range holding a twelfth of the last
    ''' invoices of the renewal item (three Full Memberships at 109.09 without GST: $27 a month).
    ''' </summary>
    <Theory>
    <InlineData("OptDetail", "SMI-01|SMITH|John|01/07/2026|$120|'01/07/2026|Full Membership|Annual|'01/07/2025")>
    <InlineData("OptBalances", "Jan|2027|$27|$19")>
    Public Sub MemberRenewalsFromTheItemLists(reportOption As String, expectedRow As String)
        Fresh.StartLinked()
        AllocateFullMembership()
        Dim rows = MemberRenewalRows(reportOption)
        Assert.Empty(Ui.Messages)
        Fresh.Quit()
        Assert.Contains(expectedRow, rows)
    End Sub

    <Fact>
    Public Sub MemberRenewalsAfterARenewalRunShowTheRenewalLineOfAnInvoiceAndAnExpiryInFebruary()
        Dim data = StartWithJohnSmithsRenewalDue()
        ' Harbour Real Estate's Corporate Membership was invoiced on 01/09/2026 with Polo Shirts ($530 in all);
        ' Linh Nguyen's half-year membership from 31/08/2025 expires on the last day of February.
        File.AppendAllLines(Fresh.DataFile(data, "MBRenewals"), {String.Join(vbTab, Uid("Customers", "DisplayID", "HRE-01"), "12", Uid("Items", "Number", "SUB-CORP"), "01/09/2025"),
                                                                String.Join(vbTab, Uid("Customers", "DisplayID", "NGU-02"), "6", Uid("Items", "Number", "SUB-HALF"), "31/08/2025")})
        ' The renewal run posts John Smith's invoice, so the report reads the invoices again.
        CreateRenewalInvoices(Fresh.Months("Year ending June 2027", "July", "December"), Fresh.SaveAs(Path.Combine(Fresh.Root, "Summary.xlsx")))
        Dim rows = MemberRenewalRows("OptDetail")
        Fresh.Quit()
        Assert.Contains("HRE-01|HARBOUR REAL ESTATE PTY LTD||01/09/2026|$350|'01/09/2026|Corporate Membership|Annual|'01/09/2025", rows)
        Assert.Contains("NGU-02|NGUYEN|Linh||$65|'28/02/2026|Full Membership Half-year|6 Monthly|'31/08/2025", rows)
    End Sub

    ''' <summary>
    ''' As Renewal Item Lists leaves them: John Smith's annual Full Membership from 01/07/2025, the
    ''' date field "Renewal Date" and the item list 3. Returns his MBRenewals row.
    ''' </summary>
    Private Shared Function JohnSmithsRenewal(data As String) As String
        Dim row = String.Join(vbTab, Uid("Customers", "DisplayID", "SMI-01"), "12", Uid("Items", "Number", "SUB-FULL"), "01/07/2025")
        File.WriteAllText(Fresh.DataFile(data, "MBDataSet").Replace("MBDataSet-", "MBRenewals-"), row & vbCrLf)
        Ui.Run(Sub()
                   AModule1.RenewalFieldNbr = 2
                   AModule1.RenewalItemListNbr = 3
               End Sub)
        Return row
    End Function

    ''' <summary>
    ''' Starts as a user would leave AccountRight: John Smith's Full Membership due 01/07/2026 is not yet
    ''' invoiced. His renewal is set as JohnSmithsRenewal sets it. Returns the data folder.
    ''' </summary>
    Private Shared Function StartWithJohnSmithsRenewalDue() As String
        Dim data = Fresh.StartLinked(Sub(c) c.SelectToken("ItemInvoices[?(@.Date == '2026-07-01T00:00:00' && @.Customer.UID == '" &
                                                           c.SelectToken("Customers[?(@.DisplayID == 'SMI-01')].UID").ToString() & "')]").Remove())
        JohnSmithsRenewal(data)
        Return data
    End Function

    ''' <summary>Runs Invoices › Create Renewal Invoices for the Full Members to the dates answered; message boxes are answered Yes.</summary>
    Private Shared Sub CreateRenewalInvoices(dates As Ui.Answer, ParamArray more() As Ui.Answer)
        Menu("MnuInvRen", DialogResult.Yes,
             {dates,
              Ui.OnForm("FilterINVR", Sub(f)
                                          Tick(Ui.Find(Of CheckedListBox)(f, "LstMembers"), "Full Member")
                                          Ui.Press(f, "Exit_Renamed")
                                      End Sub),
              Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")),
              Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed"))}.Concat(more).ToArray())
    End Sub

    <Fact>
    Public Sub RenewalInvoicesArePostedForTheMembersDueAndSummarised()
        Dim data = Fresh.StartLinked()
        Dim row = JohnSmithsRenewal(data)
        CreateRenewalInvoices(Ui.OnForm("DateRangeMth", Sub(f) Ui.Press(f, "CmdOkay")), Fresh.SaveAs(Path.Combine(Fresh.Root, "Summary.xlsx")))
        Assert.True(Ui.Said("1 invoices created"), String.Join(" | ", Ui.Messages))
        Dim sale = Company()("ItemInvoices").Cast(Of JObject).Last()
        Assert.Equal(Uid("Customers", "DisplayID", "SMI-01"), sale.SelectToken("Customer.UID").ToString())
        Assert.Equal(Date.Today, CDate(sale("Date")))
        Dim line = sale("Lines").Single()
        Assert.Equal("SUB-FULL", ItemNumber(line))
        ' The item's price is tax inclusive, so the member is charged 120 with 10.91 GST in it.
        Assert.Equal(120D, CDec(sale("TotalAmount")))
        Assert.Equal(10.91D, CDec(sale("TotalTax")))
        Assert.Equal(row, File.ReadAllLines(Fresh.DataFile(data, "MBRenewals")).Single())
        ' The Invoice Summary the run offered (answered Yes), written through Excel to the file the user chose.
        Dim rows = File.ReadAllLines(Directory.GetFiles(Fresh.Root, "Summary.*").Single())
        Assert.Contains(rows, Function(r) r.Contains("Invoices created" & vbTab & "1"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub RenewalsAlreadyInvoicedAreNotInvoicedAgain()
        Dim data = Fresh.StartLinked()
        JohnSmithsRenewal(data)
        ' His renewal due 01/07/2026 was invoiced that day (in the sample company); none is due by June 2027.
        CreateRenewalInvoices(Fresh.Months("Year ending June 2027", "July", "June"))
        Assert.True(Ui.Said("No new Renewal invoices required"), String.Join(" | ", Ui.Messages))
        Assert.Equal(14, Company()("ItemInvoices").Count())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub ASecondRenewalRunInTheSameSessionInvoicesNothingAgain()
        Dim data = StartWithJohnSmithsRenewalDue()
        ' Siobhan Kelly's Full Membership, invoiced on 01/07/2026, is not due again by June 2027, nor is the Donation that goes with it.
        File.AppendAllLines(Fresh.DataFile(data, "MBRenewals"), {"SUB-FULL", "DON"}.Select(Function(i) String.Join(vbTab, Uid("Customers", "DisplayID", "KEL-01"), "12", Uid("Items", "Number", i), "01/07/2025")))
        Dim invoices = Company()("ItemInvoices").Count()
        Dim toJune = Fresh.Months("Year ending June 2027", "July", "June")
        CreateRenewalInvoices(toJune, Fresh.SaveAs(Path.Combine(Fresh.Root, "Summary.xlsx")))
        Assert.True(Ui.Said("1 invoices created"), String.Join(" | ", Ui.Messages))
        CreateRenewalInvoices(toJune)
        Assert.True(Ui.Said("No new Renewal invoices required"), String.Join(" | ", Ui.Messages))
        Assert.Equal(invoices + 1, Company()("ItemInvoices").Count())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub AHalfYearRenewalLastInvoicedOnThe31stFallsDueOnTheLastDayOfFebruary()
        ' As a user would in AccountRight: John Smith's half-year membership invoice is dated 31/08/2026.
        Dim data = Fresh.StartLinked(Sub(c) c.SelectToken("ItemInvoices[?(@.Date == '2026-01-12T00:00:00')]")("Date") = "2026-08-31T00:00:00")
        JohnSmithsRenewal(data)
        File.AppendAllLines(Fresh.DataFile(data, "MBRenewals"), {String.Join(vbTab, Uid("Customers", "DisplayID", "SMI-01"), "6", Uid("Items", "Number", "SUB-HALF"), "31/08/2025")})
        CreateRenewalInvoices(Fresh.Months("Year ending June 2027", "July", "February"), Fresh.SaveAs(Path.Combine(Fresh.Root, "Summary.xlsx")))
        Assert.True(Ui.Said("1 invoices created"), String.Join(" | ", Ui.Messages))
        Assert.Equal("SUB-HALF", ItemNumber(Company()("ItemInvoices").Last()("Lines").Single()))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub ACardWithNoMemberTypeIsLeftOutWithTheProgramsMessage()
        Fresh.StartLinked()
        ' As a user would in AccountRight: Priya Patel's Member Type is cleared.
        Fresh.ChangeCompany(Sub(c) c.SelectToken("Customers[?(@.DisplayID == 'PAT-01')]")("CustomList1").Parent.Remove())
        ' Custom list 3 "Central": Patrick O'Brien, Priya Patel and Banksia Bakery.
        DonateToMembersOf(3, "Central")
        ' When the cards are read, one with no Member Type is left out, with the program's message.
        Assert.True(Ui.Said("Some Card entries do not have a Member Type specified"), String.Join(" | ", Ui.Messages))
        Assert.Equal({"BAK-01", "OBR-01"}, Posted("ItemInvoices").Keys.OrderBy(Function(k) k).ToArray())
        Fresh.Quit()
    End Sub
End Class
