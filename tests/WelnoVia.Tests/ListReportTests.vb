Imports System.Windows.Forms
Imports WelnoVia

''' <summary>
''' The member list reports (jobs 35-45) run from MainF's menus on the sample company, each through
''' its own option forms, read back from what the Excel (or Outlook) stand-in wrote.
''' </summary>
Public Class ListReportTests

    ''' <summary>The one report printed to the print folder: a line a row, its cells trimmed and joined by "|".</summary>
    Private Shared Function Printed(folder As String) As List(Of String)
        Dim files = Directory.GetFiles(folder)
        Assert.Single(files)
        Return File.ReadAllLines(files(0)).Select(Function(l) String.Join("|", l.Split(ControlChars.Tab).Select(Function(c) c.Trim()))).ToList()
    End Function

    ''' <summary>
    ''' Clicks a Reports menu item that MainF holds as a Friend field (Fresh.Menu finds Public ones
    ''' only), found by its name in MainF's menu strip.
    ''' </summary>
    Private Shared Sub FriendMenu(name As String, ParamArray answers() As Ui.Answer)
        Ui.Run(Sub() CType(WelnoVia.My.MyProject.Forms.MainF.MainMenu1.Items.Find(name, True).Single(), ToolStripMenuItem).PerformClick(),
               formAnswers:=answers)
    End Sub

    ''' <summary>A fresh print folder under Fresh.Root, named for the stand-in.</summary>
    Private Shared Function PrintFolder() As String
        Dim folder = Path.Combine(Fresh.Root, "Print")
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", folder)
        Return folder
    End Function

    ''' <summary>PrintOptions answered with Print Preview.</summary>
    Private Shared Function Preview() As Ui.Answer
        Return Ui.OnForm("PrintOptions", Sub(f)
                                             Ui.Find(Of RadioButton)(f, "OptPreview").Checked = True
                                             Ui.Press(f, "Exit_Renamed")
                                         End Sub)
    End Function

    ''' <summary>FilterTickBoxes answered with the entries whose text is given ticked.</summary>
    Private Shared Function Tick(ParamArray texts() As String) As Ui.Answer
        Return Ui.OnForm("FilterTickBoxes", Sub(f)
                                                Dim list = Ui.Find(Of CheckedListBox)(f, "LstGroup")
                                                For i = 0 To list.Items.Count - 1
                                                    If texts.Contains(list.Items(i).ToString()) Then list.SetItemChecked(i, True)
                                                Next
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub)
    End Function

    ''' <summary>Job 35 and FilterCSL1: Member Types grouped by the chosen member types.</summary>
    <Fact>
    Public Sub MemberTypesListsTheMembersOfEachChosenType()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("RptMBIDent",
                   Ui.OnForm("FilterCSL1", Sub(f)
                                               Ui.Find(Of RadioButton)(f, "OptList").Checked = True
                                               Ui.Press(f, "Exit_Renamed")
                                           End Sub),
                   Tick("Junior", "Life Member"),
                   Ui.OnForm("FilterMCH1", Sub(f) Ui.Press(f, "Exit_Renamed")),
                   Preview())
        Dim rows = Printed(folder)
        Fresh.Quit()
        Dim body = rows.SkipWhile(Function(r) r <> "Last Name|First Name").ToList()
        Assert.Equal({"Last Name|First Name", "", "Member Type:  Junior", "Nguyen|Linh", "Nguyen|Minh", "Total Junior = 2", "",
                      "Member Type:  Life Member", "O'Brien|Patrick", "Total Life Member = 1", "", "Grand Total = 3 Members"}, body)
    End Sub

    ''' <summary>Job 36: years and months since Date Joined, for the chosen member type; an empty date is refused first.</summary>
    <Fact>
    Public Sub DateQueryGivesTheTermSinceTheCustomFieldDate()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Dim refused As Boolean
        Fresh.Menu("RptMbDate",
                   Ui.OnForm("FilterDateQ", Sub(f)
                                                Ui.Find(Of TextBox)(f, "TxtToDate").Text = ""
                                                Ui.Press(f, "Exit_Renamed")
                                                refused = f.Visible
                                                Ui.Find(Of TextBox)(f, "TxtToDate").Text = "15/12/2026"
                                                Ui.Find(Of RadioButton)(f, "Opt3").Checked = True
                                                Dim branches = Ui.Find(Of ComboBox)(f, "CmbList3")
                                                branches.SelectedIndex = branches.FindStringExact("Central")
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub),
                   Preview())
        Assert.True(refused)
        Assert.True(Ui.Said("Please enter a date"))
        Dim rows = Printed(folder)
        Fresh.Quit()
        ' Patel has no Date Joined; O'Brien's 47 years 10th month is not complete on the 15th.
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("Card ID")).Take(3).ToList()
        Assert.Equal({"Card ID|Last Name|First Name|Date Joined|Years|Months",
                      "BAK-01|BANKSIA BAKERY PTY LTD||'01/07/2019|07|05",
                      "OBR-01|O'BRIEN|Patrick|'20/02/1979|47|09"}, body)
        Assert.Contains("2 Members selected by Branch = Central, sorted by Member Name", rows)
    End Sub

    ''' <summary>Job 40 and FilterCSL1's identifier choice: Member List of the members holding identifier A.</summary>
    <Fact>
    Public Sub MemberListByIdentifierListsItsHolders()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("RptMBList",
                   Ui.OnForm("FilterCSL1", Sub(f)
                                               Ui.Find(Of RadioButton)(f, "OptIdent").Checked = True
                                               Ui.Press(f, "Exit_Renamed")
                                           End Sub),
                   Ui.OnForm("FilterCSLIdent", Sub(f)
                                                   Ui.Find(Of TextBox)(f, "TxtIdents").Text = "A"
                                                   Ui.Press(f, "Exit_Renamed")
                                               End Sub),
                   Preview())
        Dim rows = Printed(folder)
        Fresh.Quit()
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("|Member List")).ToList()
        Assert.Equal("IDENTIFIER A", body(5))
        Assert.Equal({"O'BRIEN, Paddy Patrick, 7 Cabramatta Avenue, Liverpool, NSW, 2170",
                      "SMITH, John John, 14 Wattle Road, Wattle Grove, NSW, 2173", "", "2 Members printed"}, body.Skip(7))
    End Sub

    ''' <summary>Job 45: the chosen custom list and field values of each member.</summary>
    <Fact>
    Public Sub MemberSettingsListsTheChosenValuesOfEachMember()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("RptMBSet",
                   Ui.OnForm("FilterCSHST", Sub(f) Ui.Press(f, "Exit_Renamed")),
                   Preview(),
                   Tick("Branch", "Custom Field 1"))
        Dim rows = Printed(folder)
        Dim messages = Ui.Messages.ToList()
        Fresh.Quit()
        Assert.Empty(messages)
        Assert.Contains("Member ID|LastName|FirstName|Branch|Custom Field 1", rows)
        Assert.Contains("'NGU-02|NGUYEN|Linh|South|'01/08/2019", rows)
        Assert.Contains("'PAT-01|PATEL|Priya|Central|'", rows)
        Assert.Contains("10 Members sorted by Member Name", rows)
    End Sub

    ''' <summary>Job 43: the full record of the chosen member, with the invoices of the sample file.</summary>
    <Fact>
    Public Sub MemberRecordShowsTheChosenMembersDetailsAndInvoices()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("MnuRptRec", Preview(), Tick("Smith, John"))
        Dim rows = Printed(folder)
        Dim text = String.Join(" / ", rows)
        Dim msgs = String.Join(" | ", Ui.Messages)
        Fresh.Quit()
        Assert.True(False, text & " msgs: " & msgs)
    End Sub

    ''' <summary>Job 44: members by the renewal date custom field.</summary>
    <Fact>
    Public Sub MemberRenewalsListsMembersByTheirRenewalField()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("MnuRptRen",
                   Ui.OnForm("FilterRENEW", Sub(f)
                                                Ui.Find(Of RadioButton)(f, "OptMYOB").Checked = True
                                                Dim fields = Ui.Find(Of ComboBox)(f, "CmbField")
                                                fields.SelectedIndex = 1
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub),
                   Preview())
        Dim rows = Printed(folder)
        Dim text = String.Join(" / ", rows)
        Dim msgs = String.Join(" | ", Ui.Messages)
        Fresh.Quit()
        Assert.True(False, text & " msgs: " & msgs)
    End Sub

    ''' <summary>Job 39: labels laid out three to a row, as Preferences and Label Details set them.</summary>
    <Fact>
    Public Sub MemberLabelsFollowTheLabelLayout()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("MnuPrefs",
                   Ui.OnForm("Preferences", Sub(f)
                                                Ui.Find(Of TextBox)(f, "TxtLblsRow").Text = "3"
                                                Ui.Press(f, "CmdLabel")
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub),
                   Ui.OnForm("PrefLabels", Sub(f)
                                               Ui.Find(Of TextBox)(f, "TxtLines").Text = "5"
                                               Ui.Press(f, "Exit_Renamed")
                                           End Sub))
        Dim prefMsgs = String.Join(" | ", Ui.Messages)
        FriendMenu("RptMBLabels",
                   Ui.OnForm("FilterLBLFilter", Sub(f)
                                                    Dim list = Ui.Find(Of CheckedListBox)(f, "List1")
                                                    For i = 0 To list.Items.Count - 1
                                                        list.SetItemChecked(i, list.Items(i).ToString().StartsWith("Nguyen") Or list.Items(i).ToString().StartsWith("Smith"))
                                                    Next
                                                    Ui.Press(f, "Exit_Renamed")
                                                End Sub),
                   Preview(),
                   Ui.OnForm("FilterLBLFields", Sub(f)
                                                    Ui.Find(Of CheckBox)(f, "ChkName").Checked = True
                                                    Ui.Find(Of CheckBox)(f, "ChkAddress").Checked = True
                                                    Ui.Press(f, "Exit_Renamed")
                                                End Sub))
        Dim rows = Printed(folder)
        Dim text = String.Join(" / ", rows)
        Dim msgs = String.Join(" | ", Ui.Messages)
        Fresh.Quit()
        Assert.True(False, prefMsgs & " // " & text & " msgs: " & msgs)
    End Sub

    ''' <summary>Job 42: the on-screen grid of members with their custom lists and fields.</summary>
    <Fact>
    Public Sub QuickCheckShowsEachMemberOnScreen()
        Fresh.StartLinked()
        Dim shown As New List(Of String)
        Fresh.Menu("MnuMbrQuik",
                   Ui.OnForm("MemberGrid", Sub(f)
                                               For Each r As DataGridViewRow In Ui.Find(Of DataGridView)(f, "DGV1").Rows
                                                   shown.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                                               Next
                                               Ui.Press(f, "CmdOkay")
                                           End Sub))
        Dim msgs = String.Join(" | ", Ui.Messages)
        Fresh.Quit()
        Assert.True(False, String.Join(" / ", shown) & " msgs: " & msgs)
    End Sub
End Class
