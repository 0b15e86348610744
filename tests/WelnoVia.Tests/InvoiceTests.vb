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
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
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

        ' The Invoice Summary the run offered, written through Excel to the file the user chose.
        Dim summary = Path.Combine(Fresh.Root, "Summary.xlsx")
        Ui.Run(Sub() GetType(AModule1).Assembly.GetType("WelnoVia.ReportINV").GetMethod("PrintSummary", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing),
               formAnswers:={Fresh.SaveAs(summary)})
        Dim rows = File.ReadAllLines(summary)
        Assert.Contains(rows, Function(r) r.Contains("Invoices created" & vbTab & "3"))
        Assert.Contains(rows, Function(r) r.Contains("Smith, John") And r.Contains("100"))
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
        For Each order In orders.Values
            Dim line = order("Lines").Single()
            Assert.Equal("SUB-CORP", ItemNumber(line))
            Assert.Equal(350D, CDec(line("Total")))
            Assert.Equal("GST", CStr(line("TaxCode")("Code")))
        Next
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
        Assert.True(Ui.Said("Invoice update process abandoned"), String.Join(" | ", Ui.Messages))
        Assert.Empty(Posted("ItemInvoices"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub TheUnregisteredVersionStopsAfterFiveInvoices()
        Fresh.StartLinked()
        ' Custom list 2 "Current" selects eight active members.
        CreateInvoices(Options(False, "OptItem", {}, New Dictionary(Of String, String) From {{"DON", "1"}},
                               Sub(f)
                                   Ui.Find(Of RadioButton)(f, "OptSelectLists").Checked = True
                                   Ui.Find(Of CheckBox)(f, "Chk2").Checked = True
                                   Dim list = Ui.Find(Of ComboBox)(f, "CmbList2")
                                   list.SelectedIndex = Enumerable.Range(0, list.Items.Count).First(Function(i) list.Items(i).ToString() = "Current")
                               End Sub),
                       AllMembers(), Ui.OnForm("FilterINV2", Sub(f) Ui.Press(f, "Exit_Renamed")), InvoiceDate(),
                       Ui.OnForm("FormFileOpen", Sub(f) Ui.Press(f, "Exit_Renamed")))
        Assert.True(Ui.Said("The trial version can create five sample invoices"), String.Join(" | ", Ui.Messages))
        Assert.True(5 = Posted("ItemInvoices").Count, String.Join(" | ", Ui.Messages))
        Fresh.Quit()
    End Sub
End Class
