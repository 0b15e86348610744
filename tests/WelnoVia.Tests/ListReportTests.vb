Imports System.Windows.Forms
Imports WelnoVia

''' <summary>
''' The member list reports (jobs 35-45) run from MainF's menus on the sample company, each through
''' its own option forms, read back from what the Excel (or Outlook) stand-in wrote.
''' </summary>
Public Class ListReportTests

    ''' <summary>The one report printed to the print folder: a line a row, its cells trimmed and joined by "|".</summary>
    Private Shared Function Printed(folder As String) As List(Of String)
        ' Assert.Single fails the test when the job wrote no file or more than one, so each report
        ' must go to a folder holding nothing else; that is why the tests delete the print folder
        ' between two runs of a report.
        Dim files = Directory.GetFiles(folder)
        Assert.Single(files)
        ' Each line is split on tabs, each cell trimmed and the cells rejoined with "|", so a line
        ' of " Last Name " and "First Name" cells becomes "Last Name|First Name". A blank line
        ' stays an empty string, which is where the "" entries in the expected lists come from,
        ' and an empty cell between filled ones gives a doubled "||".
        Return File.ReadAllLines(files(0)).Select(Function(l) String.Join("|", l.Split(ControlChars.Tab).Select(Function(c) c.Trim()))).ToList()
    End Function

    ''' <summary>A fresh print folder under Fresh.Root, named for the stand-in.</summary>
    Private Shared Function PrintFolder() As String
        ' The path is only handed to the program through the WELNOVIA_PRINT_FOLDER process
        ' variable; nothing here creates the folder, and Printed later reads whatever single file
        ' the report put there.
        Dim folder = Path.Combine(Fresh.Root, "Print")
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", folder)
        Return folder
    End Function

    ''' <summary>FilterTickBoxes answered with the entries whose text is given ticked.</summary>
    Private Shared Function Tick(ParamArray texts() As String) As Ui.Answer
        ' The answer acts on the form named FilterTickBoxes: it ticks each entry whose text equals
        ' one of the given texts and leaves every other entry as it was, then presses Exit_Renamed
        ' to accept the choice.
        Return Ui.OnForm("FilterTickBoxes", Sub(f)
                                                Dim list = Ui.Find(Of CheckedListBox)(f, "LstGroup")
                                                For i = 0 To list.Items.Count - 1
                                                    ' Matching is whole-string and case-sensitive on the
                                                    ' item's ToString, so "Junior" would not tick
                                                    ' "Junior Member"; a given text with no matching
                                                    ' entry is simply ignored.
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
        ' Grouping by list is picked in FilterCSL1, and only two member types are ticked, so the
        ' expected body holds just those two groups; FilterMCH1 is accepted as it opens.
        Fresh.Menu("RptMBIDent",
                   Fresh.Pick("FilterCSL1", "OptList"),
                   Tick("Junior", "Life Member"),
                   Ui.OnForm("FilterMCH1", Sub(f) Ui.Press(f, "Exit_Renamed")),
                   Fresh.Output("OptPreview"))
        Dim rows = Printed(folder)
        Fresh.Quit()
        ' SkipWhile drops the heading lines above the column header so the compare starts at it;
        ' if the header never appears the body is empty and the Equal below fails.
        Dim body = rows.SkipWhile(Function(r) r <> "Last Name|First Name").ToList()
        ' The totals add up group by group: 2 in the first type plus 1 in the second gives the
        ' Grand Total of 3 Members.
        Assert.Equal({"Last Name|First Name", "", "Member Type:  Junior", "Nguyen|Linh", "Nguyen|Minh", "Total Junior = 2", "",
                      "Member Type:  Life Member", "O'Brien|Patrick", "Total Life Member = 1", "", "Grand Total = 3 Members"}, body)
    End Sub

    ''' <summary>Job 36: years and months since Date Joined, for the chosen branch; an empty date is refused first.</summary>
    <Fact>
    Public Sub DateQueryGivesTheTermSinceTheCustomFieldDate()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Dim refused As Boolean
        Fresh.Menu("RptMbDate",
                   Ui.OnForm("FilterDateQ", Sub(f)
                                                ' One answer drives the form twice: first with the
                                                ' date cleared, where pressing Exit_Renamed must
                                                ' leave the form showing, and f.Visible is recorded
                                                ' right after the press; then with proper choices,
                                                ' pressed again.
                                                Ui.Find(Of TextBox)(f, "TxtToDate").Text = ""
                                                Ui.Press(f, "Exit_Renamed")
                                                refused = f.Visible
                                                Ui.Find(Of TextBox)(f, "TxtToDate").Text = "15/12/2026"
                                                ' Opt3 with CmbList3 selects by the third custom
                                                ' list, which the report footer names Branch.
                                                Ui.Find(Of RadioButton)(f, "Opt3").Checked = True
                                                Dim branches = Ui.Find(Of ComboBox)(f, "CmbList3")
                                                ' FindStringExact returns -1 when the text is not in
                                                ' the list, and SelectedIndex -1 leaves nothing
                                                ' selected rather than throwing, so a missing branch
                                                ' shows up as a failed compare.
                                                branches.SelectedIndex = branches.FindStringExact("Central")
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub),
                   Fresh.Output("OptPreview"))
        ' The messages are copied with ToList before Quit, so the list the asserts read is fixed
        ' while the program is still open.
        Dim messages = Ui.Messages.ToList()
        Dim rows = Printed(folder)
        Fresh.Quit()
        Assert.True(refused)
        Assert.Equal({"WelnoVia: Please enter a date"}, messages)
        ' Patel has no Date Joined; O'Brien's 47 years 10th month is not complete on the 15th.
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("Card ID")).Take(3).ToList()
        ' A company card has no first name, hence the empty cell between name and date; dates are
        ' printed with a leading apostrophe and years and months with two digits.
        Assert.Equal({"Card ID|Last Name|First Name|Date Joined|Years|Months",
                      "BAK-01|BANKSIA BAKERY PTY LTD||'01/07/2019|07|05",
                      "OBR-01|O'BRIEN|Patrick|'20/02/1979|47|09"}, body)
        ' The footer counts the two selected members and names both the selection and the sort
        ' order.
        Assert.Contains("2 Members selected by Branch = Central, sorted by Member Name", rows)
    End Sub

    ''' <summary>Job 40 and FilterCSL1's identifier choice: Member List of the members holding identifier A.</summary>
    <Fact>
    Public Sub MemberListByIdentifierListsItsHolders()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        ' The helper builds a FilterCSLIdent answer from three texts, the identifiers to list,
        ' those among them that take a second level, and that second level, then presses
        ' Exit_Renamed.
        Dim idents = Function(primary As String, need2nd As String, second As String) _
                         Ui.OnForm("FilterCSLIdent", Sub(f)
                                                         Ui.Find(Of TextBox)(f, "TxtIdents").Text = primary
                                                         Ui.Find(Of TextBox)(f, "TxtForThese").Text = need2nd
                                                         Ui.Find(Of TextBox)(f, "TxtSecond").Text = second
                                                         Ui.Press(f, "Exit_Renamed")
                                                     End Sub)
        ' First run: identifier A alone, with both second-level boxes left empty.
        Fresh.Menu("RptMBList", Fresh.Pick("FilterCSL1", "OptIdent"), idents("A", "", ""), Fresh.Output("OptPreview"))
        Dim rows = Printed(folder)
        ' The first report is read and its folder removed before the second run, so Printed again
        ' finds exactly one file.
        Directory.Delete(folder, True)
        ' Identifiers A and D, each with B as its second level: B's heading stands in both groups.
        Fresh.Menu("RptMBList", Fresh.Pick("FilterCSL1", "OptIdent"), idents("AD", "AD", "B"), Fresh.Output("OptPreview"))
        ' Skip(5) steps past the title and the four lines after it, so twoLevels starts at the
        ' first group heading, the same place as body(5) in the first run.
        Dim twoLevels = Printed(folder).SkipWhile(Function(r) Not r.StartsWith("|Member List")).Skip(5).ToList()
        Fresh.Quit()
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("|Member List")).ToList()
        Assert.Equal("IDENTIFIER A", body(5))
        ' Each member line is the surname, the other names and the address parts joined by commas;
        ' the count line says 2 because both holders of A are printed.
        Assert.Equal({"O'BRIEN, Paddy Patrick, 7 Cabramatta Avenue, Liverpool, NSW, 2170",
                      "SMITH, John John, 14 Wattle Road, Wattle Grove, NSW, 2173", "", "2 Members printed"}, body.Skip(7))
        ' Traced: the holder of A without B sits straight under A's heading, the holder of A and B
        ' under the nested B heading, and D, held by no member, shows its heading and its B
        ' heading over blank lines only.
        Assert.Equal({"IDENTIFIER A", "", "O'BRIEN, Paddy Patrick, 7 Cabramatta Avenue, Liverpool, NSW, 2170", "IDENTIFIER B", "",
                      "SMITH, John John, 14 Wattle Road, Wattle Grove, NSW, 2173", "", "IDENTIFIER D", "", "IDENTIFIER B", ""}, twoLevels.Take(11))
    End Sub

    ''' <summary>Job 40 and FilterCSLList: Member List grouped by the Branch list (list 3), each member under its branch.</summary>
    <Fact>
    Public Sub MemberListByBranchPutsEachMemberUnderItsBranch()
        ' Ten member types; Kelly is of the tenth.
        Fresh.StartLinked(Sub(c)
                              ' The setup edits the company data before start: four values are
                              ' appended to the Values array of the first custom list.
                              For Each t In {"Honorary", "Family", "Student", "Senior"}
                                  CType(c("CustomLists")(0)("Values"), Newtonsoft.Json.Linq.JArray).Add(New Newtonsoft.Json.Linq.JObject(New Newtonsoft.Json.Linq.JProperty("Value", t)))
                              Next
                              ' The customer at index 7, the eighth, is given Senior, the last of
                              ' the values just appended.
                              c("Customers")(7)("CustomList1")("Value") = "Senior"
                          End Sub)
        Dim folder = PrintFolder()
        ' FilterCSL1 picks grouping by list, and ListLevel names Branch as the list to group by.
        Fresh.Menu("RptMBList",
                   Fresh.Pick("FilterCSL1", "OptList"),
                   Fresh.ListLevel("Branch"),
                   Fresh.Output("OptPreview"))
        Dim rows = Printed(folder)
        ' The member print sequence in list order: the types come out 1, 2, 3 ... 10, not 1, 10, 2.
        Directory.Delete(folder, True)
        ' The member print sequence is switched on through its own menu item: MnuMBSeq opens
        ' FilterSeq, found by name among the open forms, where ChkUseSeq is ticked and CmdOkay
        ' accepts.
        Ui.Run(Sub()
                   WelnoVia.My.MyProject.Forms.MainF.MnuMBSeq.PerformClick()
                   Dim f = Application.OpenForms("FilterSeq")
                   Ui.Find(Of CheckBox)(f, "ChkUseSeq").Checked = True
                   Ui.Press(f, "CmdOkay")
               End Sub)
        Fresh.Menu("RptMBList", Fresh.Pick("FilterCSL1", "OptList"), Fresh.ListLevel("Member Type"), Fresh.Output("OptPreview"))
        ' Only four type headings are kept from the second report, so the check looks at their
        ' order and nothing else.
        Dim types = Printed(folder).Where(Function(r) {"Full Member", "Associate", "Life Member", "Senior"}.Contains(r)).ToList()
        Fresh.Quit()
        ' Skip(2) passes the column header and the line after it; Take(9) spans both branch groups
        ' and the blank line between them.
        Dim body = rows.SkipWhile(Function(r) r <> "Last Name|First Name").Skip(2).Take(9).ToList()
        ' A company card prints as one name cell, a person as surname and other names in two
        ' cells.
        Assert.Equal({"Central", "BANKSIA BAKERY PTY LTD", "O'BRIEN|Paddy Patrick", "PATEL|Priya Priya", "",
                      "North", "HARBOUR REAL ESTATE PTY LTD", "KELLY|Siobhan Siobhan", "SMITH|John John"}, body)
        ' Only the first three kept headings are compared; they must come out in the order of the
        ' list's values.
        Assert.Equal({"Full Member", "Associate", "Life Member"}, types.Take(3))
    End Sub

    ''' <summary>Job 45: the chosen custom list and field values of each member.</summary>
    <Fact>
    Public Sub MemberSettingsListsTheChosenValuesOfEachMember()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        ' In this job the tick list comes after the output choice; it names the custom list and
        ' custom field wanted as columns.
        Fresh.Menu("RptMBSet",
                   Ui.OnForm("FilterCSHST", Sub(f) Ui.Press(f, "Exit_Renamed")),
                   Fresh.Output("OptPreview"),
                   Tick("Branch", "Custom Field 1"))
        Dim rows = Printed(folder)
        Dim messages = Ui.Messages.ToList()
        Fresh.Quit()
        ' No message may appear while the settings report is built.
        Assert.Empty(messages)
        Assert.Contains("Member ID|LastName|FirstName|Branch|Custom Field 1", rows)
        Assert.Contains("'NGU-02|NGUYEN|Linh|South|'01/08/2019", rows)
        ' A member with no value in Custom Field 1 ends with a cell holding only the apostrophe
        ' that prefixes values.
        Assert.Contains("'PAT-01|PATEL|Priya|Central|'", rows)
        Assert.Contains("10 Members sorted by Member Name", rows)
    End Sub

    ''' <summary>
    ''' Unregistered, Member Settings stops after 20 lines, for a company named Lorlaro (serial not
    ''' of the sample's kind) too: 20 more Smiths make the lines.
    ''' </summary>
    <Fact>
    Public Sub MemberSettingsStopsAfterTwentyLinesUnregisteredEvenForALorlaroCompany()
        ' The company is renamed and given a serial number, then twenty copies of the first
        ' customer are appended; each gets a new UID, so the copies are separate members, and a
        ' numbered first name.
        Fresh.StartLinked(Sub(c)
                              c("Company")("CompanyName") = "Lorlaro Sports Club"
                              c("Company")("SerialNumber") = "123456789012"
                              For i = 3 To 22
                                  ' DeepClone copies the whole JSON record, so changing the copy
                                  ' leaves the first customer as it was.
                                  Dim clone = c("Customers")(0).DeepClone()
                                  clone("UID") = Guid.NewGuid().ToString()
                                  ' The "00" format pads single digits, so 3 gives SMI-03 and 22
                                  ' gives SMI-22.
                                  clone("DisplayID") = "SMI-" & i.ToString("00")
                                  clone("FirstName") = "Member " & i
                                  CType(c("Customers"), Newtonsoft.Json.Linq.JArray).Add(clone)
                              Next
                          End Sub)
        Dim folder = PrintFolder()
        Fresh.Menu("RptMBSet", Ui.OnForm("FilterCSHST", Sub(f) Ui.Press(f, "Exit_Renamed")), Fresh.Output("OptPreview"), Tick("Branch"))
        ' The notice line is looked for among the printed rows, read straight from the single file
        ' the run wrote.
        Assert.Contains("Printing ceased for unregistered version", Printed(folder))
        Fresh.Quit()
    End Sub

    ''' <summary>Job 43: the full record of the chosen member: card details, custom lists and fields, groups.</summary>
    <Fact>
    Public Sub MemberRecordShowsTheChosenMembersDetails()
        Fresh.StartLinked(Sub(c)
                              ' Both of the first customer's addresses get a Phone3, so the
                              ' side-by-side layout has a value on each side.
                              c("Customers")(0)("Addresses")(0)("Phone3") = "02 9601 0003"
                              c("Customers")(0)("Addresses")(1)("Phone3") = "02 9601 0032"
                          End Sub)
        Dim folder = PrintFolder()
        ' This job asks for the output first, then the member is chosen in FilterTickBoxes.
        Fresh.Menu("MnuRptRec", Fresh.Output("OptPreview"), Tick("Smith, John"))
        Dim rows = Printed(folder)
        ' The layout with both addresses side by side also shows Phone 3 and the second email.
        Directory.Delete(folder, True)
        ' The flag is changed through Ui.Run, like the other steps here that touch the program's
        ' state; the first report, rows, was already printed without it.
        Ui.Run(Sub() AModule1.UserIsAlp = True)
        Fresh.Menu("MnuRptRec", Fresh.Output("OptPreview"), Tick("Smith, John"))
        Dim messages = Ui.Messages.ToList()
        Dim both = Printed(folder)
        Fresh.Quit()
        Assert.Empty(messages)
        ' Each address adds its own Phone 3 label and value, so the row holds four cells.
        Assert.Contains("Phone 3|'02 9601 0003|Phone 3|'02 9601 0032", both)
        ' The second email cell is checked alongside the first, on the same row.
        Assert.Contains("Email|john.smith@example.com.au|john.smith@example.com.au", both)
        Assert.Contains("|Member Record: Smith, John", rows)
        Assert.Contains("Card ID|'SMI-01", rows)
        Assert.Contains("Email|john.smith@example.com.au", rows)
        Assert.Contains("Member Type|Full Member", rows)
        Assert.Contains("Renewal Date|'01/07/2026", rows)
        ' The member has no participation events, so the record prints that line in their place.
        Assert.Contains("|No Participation events", rows)
    End Sub

    ''' <summary>Job 44: members by the renewal date custom field.</summary>
    <Fact>
    Public Sub MemberRenewalsListsMembersByTheirRenewalField()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("MnuRptRen",
                   Ui.OnForm("FilterRENEW", Sub(f)
                                                ' OptMYOB is set and CmbField gets index 1, its
                                                ' second entry; SelectedIndex throws when the box
                                                ' holds fewer than two items.
                                                Ui.Find(Of RadioButton)(f, "OptMYOB").Checked = True
                                                Dim fields = Ui.Find(Of ComboBox)(f, "CmbField")
                                                fields.SelectedIndex = 1
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub),
                   Fresh.Output("OptPreview"))
        Dim rows = Printed(folder)
        Fresh.Quit()
        ' The compare starts at the column header; Take(5) covers the header, the blank line and
        ' the first three members.
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("Member ID")).ToList()
        Assert.Equal({"Member ID|LastName|FirstName|Member Type|Month", "",
                      "BAK-01|BANKSIA BAKERY PTY LTD||Corporate|July",
                      "HRE-01|HARBOUR REAL ESTATE PTY LTD||Corporate|September",
                      "KEL-01|KELLY|Siobhan|Full Member|July"}, body.Take(5))
        ' A member with no renewal month is matched without a Month cell, so the row ends after
        ' Member Type.
        Assert.Contains("OBR-01|O'BRIEN|Patrick|Life Member", body)
        Assert.Contains("SMI-02|SMITH|Margaret|Associate|July", body)
    End Sub

    ''' <summary>Job 39: labels laid out three to a row, as Preferences and Label Details set them.</summary>
    <Fact>
    Public Sub MemberLabelsFollowTheLabelLayout()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Fresh.Menu("MnuPrefs",
                   Ui.OnForm("Preferences", Sub(f)
                                                ' TabPage4 is brought forward before TxtLblsRow is
                                                ' set to three labels a row; CmdLabel is pressed
                                                ' before Exit_Renamed, and PrefLabels is answered
                                                ' next with five lines a label.
                                                Ui.Find(Of TabControl)(f, "TabControl1").SelectedTab = Ui.Find(Of TabPage)(f, "TabPage4")
                                                Ui.Find(Of TextBox)(f, "TxtLblsRow").Text = "3"
                                                Ui.Press(f, "CmdLabel")
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub),
                   Ui.OnForm("PrefLabels", Sub(f)
                                               Ui.Find(Of TextBox)(f, "TxtLines").Text = "5"
                                               Ui.Press(f, "Exit_Renamed")
                                           End Sub))
        Fresh.Menu("RptMBLabels",
                   Ui.OnForm("FilterLBLFilter", Sub(f)
                                                    Dim list = Ui.Find(Of CheckedListBox)(f, "List1")
                                                    For i = 0 To list.Items.Count - 1
                                                        ' Every entry's tick is set outright, so only
                                                        ' entries starting with one of the two surnames stay
                                                        ' ticked; any that were ticked before are cleared.
                                                        list.SetItemChecked(i, list.Items(i).ToString().StartsWith("Nguyen") Or list.Items(i).ToString().StartsWith("Smith"))
                                                    Next
                                                    Ui.Press(f, "Exit_Renamed")
                                                End Sub),
                   Fresh.Output("OptPreview"),
                   Ui.OnForm("FilterLBLFields", Sub(f)
                                                    Ui.Find(Of CheckBox)(f, "ChkName").Checked = True
                                                    Ui.Find(Of CheckBox)(f, "ChkAddress").Checked = True
                                                    Ui.Press(f, "Exit_Renamed")
                                                End Sub))
        ' Five labels are chosen, so with three across the first row holds three and the second
        ' two; with five lines a label that row starts at index 5, and 8 lines means it ends after
        ' its third line.
        Dim rows = Printed(folder)
        Fresh.Quit()
        ' Three labels across, the next row of labels five lines down.
        Assert.Equal("Mr Smith John Smith||Thanh Nguyen||Margaret Smith", rows(0))
        Assert.Equal("14 Wattle Road||Unit 4||14 Wattle Road", rows(1))
        Assert.StartsWith("Linh Nguyen||Minh Nguyen", rows(5))
        Assert.Equal(8, rows.Count)
    End Sub

    ''' <summary>Member Quick Check opened from the menu: its rows, the cells of each joined by "|", then OK.</summary>
    Private Shared Function QuickCheck() As List(Of String)
        ' shown is captured by the answer below, so the rows it reads outlive the answer.
        Dim shown As New List(Of String)
        ' The grid reads the cards in its Load, which lets the timer look at the window early:
        ' until its rows are there, each look leaves it open for the next one.
        Dim look As Ui.Answer = Function(f)
                                    ' Any form other than MemberGrid is passed over with False.
                                    If f.Name <> "MemberGrid" Then Return False
                                    Dim grid = Ui.Find(Of DataGridView)(f, "DGV1")
                                    ' While the grid is still empty the answer returns True
                                    ' without pressing anything, leaving the window open for the
                                    ' next look.
                                    If grid.Rows.Count = 0 Then Return True
                                    For Each r As DataGridViewRow In grid.Rows
                                        ' Each row's cell values are joined with "|"; a cell with
                                        ' no value adds nothing between its separators, as in the
                                        ' applicant's row below.
                                        shown.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                                    Next
                                    ' Once the rows are read, CmdOkay closes the grid.
                                    Ui.Press(f, "CmdOkay")
                                    Return True
                                End Function
        ' The same answer is handed over a hundred times, enough looks for a grid that fills late;
        ' only the look that finds rows adds to shown.
        Fresh.Menu("MnuMbrQuik", Enumerable.Repeat(look, 100).ToArray())
        Return shown
    End Function

    ''' <summary>Job 42: the on-screen grid of members with their custom lists and fields.</summary>
    <Fact>
    Public Sub QuickCheckShowsEachMemberOnScreen()
        Fresh.StartLinked()
        Dim shown = QuickCheck()
        Fresh.Quit()
        ' The ten active cards (Williams is inactive), with their lists and fields.
        Assert.Equal(10, shown.Count)
        Assert.Contains("SMI-01|Smith|John|Full Member|Current|North|15/03/2012|01/07/2026|14/05/1961", shown)
        ' An applicant with no status and no dates gives empty cells in those places.
        Assert.Contains("PAT-01|Patel|Priya|Applicant||Central|||11/11/1990", shown)
    End Sub

    ''' <summary>Job 42 as the first job after a new start (no other job has read the custom lists), and opened again.</summary>
    <Fact>
    Public Sub QuickCheckFirstAfterStartShowsTheListsAndEachMemberOnceEachTime()
        Fresh.StartLinked()
        ' Restarting after the linked start makes Quick Check the first job of the new run.
        Fresh.Restart()
        Dim first = QuickCheck()
        Dim second = QuickCheck()
        Fresh.Quit()
        Assert.Contains("SMI-01|Smith|John|Full Member|Current|North|15/03/2012|01/07/2026|14/05/1961", first)
        ' The two openings must give the same rows in the same order, so a second opening may
        ' neither repeat members nor lose list values.
        Assert.Equal(first, second)
    End Sub

    ''' <summary>
    ''' Job 37: with no data field the program says so; a field made in DataSpecs and a value
    ''' given in DataValues then show in the Member Raw Data report.
    ''' </summary>
    <Fact>
    Public Sub RawDataShowsTheValuesOfTheDataFields()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        ' Run with no answers, the job is expected only to say that no data fields exist; Ui.Said
        ' records whether that message appeared.
        Fresh.Menu("MnuRAW")
        Dim noFields = Ui.Said("No Data fields exist yet")
        ' CmdAdd starts a new field, named Locker and typed Text by exact match, and CmdUpdate
        ' saves it before Exit_Renamed.
        Fresh.Menu("MnuSpecs", Ui.OnForm("DataSpecs", Sub(f)
                                                           Ui.Press(f, "CmdAdd")
                                                           Ui.Find(Of TextBox)(f, "TxtFld").Text = "Locker"
                                                           Dim types = Ui.Find(Of ComboBox)(f, "CmbTypes")
                                                           types.SelectedIndex = types.FindStringExact("Text")
                                                           Ui.Press(f, "CmdUpdate")
                                                           Ui.Press(f, "Exit_Renamed")
                                                       End Sub))
        Fresh.Menu("MnuDBValues", Ui.OnForm("DataValues", Sub(f)
                                                              Dim grid = Ui.Find(Of DataGridView)(f, "DG")
                                                              Dim column = grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.HeaderText = "Locker")
                                                              ' Single throws unless exactly one column has the
                                                              ' Locker header and exactly one row names the member
                                                              ' in column M, so a missing or doubled field or
                                                              ' member fails the test here.
                                                              Dim row = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("M").Value) = "Smith, John")
                                                              ' The value is written through the column's index,
                                                              ' as found from its header.
                                                              row.Cells(column.Index).Value = "L12"
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub))
        ' As in the date query, Opt3 and CmbList3 select by branch, here North.
        Fresh.Menu("MnuRAW", Ui.OnForm("FilterRAW", Sub(f)
                                                        Ui.Find(Of RadioButton)(f, "Opt3").Checked = True
                                                        Dim branches = Ui.Find(Of ComboBox)(f, "CmbList3")
                                                        branches.SelectedIndex = branches.FindStringExact("North")
                                                        Ui.Press(f, "Exit_Renamed")
                                                    End Sub), Fresh.Output("OptPreview"), Tick("Locker"))
        Dim rows = Printed(folder)
        Fresh.Quit()
        Assert.True(noFields)
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("Card ID")).Take(5).ToList()
        ' Only the member given a value has a fifth cell; the others end after Member Status.
        Assert.Equal({"Card ID|Last Name|First Name|Member Status|Locker",
                      "HRE-01|HARBOUR REAL ESTATE PTY LTD||Corporate",
                      "KEL-01|KELLY|Siobhan|Full Member",
                      "SMI-01|SMITH|John|Full Member|L12",
                      "SMI-02|SMITH|Margaret|Associate"}, body)
    End Sub

    ''' <summary>
    ''' Job 38 and FilterEmailTxt: one mail with the subject, text and attachment for each chosen
    ''' member with an address; the member without one gets the program's message.
    ''' </summary>
    <Fact>
    Public Sub MemberEmailsSendOneMailToEachChosenMember()
        Fresh.StartLinked()
        Dim outbox = Path.Combine(Fresh.Root, "Outbox")
        ' The outbox path is passed to the program through the WELNOVIA_OUTBOX_FOLDER process
        ' variable; the mails are read from it after Quit.
        Environment.SetEnvironmentVariable("WELNOVIA_OUTBOX_FOLDER", outbox)
        Dim notice = Path.Combine(Fresh.Root, "Notice.txt")
        ' The attachment is a real file so its name and full path can be checked in each mail.
        File.WriteAllText(notice, "AGM on 1 February")
        Dim chosen = {"Smith, John", "Kelly, Siobhan", "O'Brien, Patrick"}
        Fresh.Menu("ReportMBEmails",
                   Ui.OnForm("FilterEmail", Sub(f)
                                                Dim list = Ui.Find(Of CheckedListBox)(f, "List1")
                                                For i = 0 To list.Items.Count - 1
                                                    ' Ticks are set outright, so only the three chosen
                                                    ' members stay ticked.
                                                    list.SetItemChecked(i, chosen.Contains(list.Items(i).ToString()))
                                                Next
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub),
                   Ui.OnForm("FilterEmailTxt", Sub(f)
                                                   Ui.Find(Of TextBox)(f, "TxtSubject").Text = "Annual General Meeting"
                                                   Ui.Find(Of TextBox)(f, "TxtBody").Text = "Please come to the AGM."
                                                   Ui.Find(Of CheckBox)(f, "ChkAttach").Checked = True
                                                   Ui.Find(Of TextBox)(f, "TxtAttach").Text = notice
                                                   ' ChkAll is ticked along with the subject, body and
                                                   ' attachment.
                                                   Ui.Find(Of CheckBox)(f, "ChkAll").Checked = True
                                                   Ui.Press(f, "Exit_Renamed")
                                               End Sub))
        Dim messages = Ui.Messages.ToList()
        Fresh.Quit()
        ' Each mail file is read as lines: index 1 holds the recipient, index 2 the subject, index
        ' 4 the attachment and the last line the body.
        Dim mails = Directory.GetFiles(outbox).Select(Function(m) File.ReadAllLines(m)).ToList()
        ' The recipients are sorted before comparing, so the order the mail files come back in
        ' does not matter.
        Assert.Equal({"To: john.smith@example.com.au", "To: s.kelly@example.com.au"}, mails.Select(Function(m) m(1)).OrderBy(Function(t) t))
        For Each mail In mails
            Assert.Equal("Subject: Annual General Meeting", mail(2))
            Assert.Equal("Attachment: Notice.txt (" & notice & ")", mail(4))
            Assert.Equal("Please come to the AGM.", mail.Last())
        Next
        ' Three members are chosen and one has no address, so 3 - 1 = 2 mails go out, matching the
        ' count in the second message.
        Assert.Equal({"No Email Address: There is no Email Address for Member O'Brien, Patrick",
                      "Emails sent: Total Emails sent this time = 2"}, messages)
    End Sub

    ''' <summary>
    ''' Job 41 and FilterMBNoteFile: the notes of a notes workbook (written here by the Excel
    ''' stand-in itself) that fall in the chosen months, with each member's name.
    ''' </summary>
    <Fact>
    Public Sub MemberNotesListTheNotesOfTheWorkbookInTheDateRange()
        Fresh.StartLinked()
        Dim folder = PrintFolder()
        Dim notes = Path.Combine(Fresh.Root, "Notes.xlsx")
        ' The workbook is built with Excel through its interop library; cells are 1-based, hence r
        ' + 1 and c + 1 below.
        Dim excel As New Microsoft.Office.Interop.Excel.Application()
        Dim book = excel.Workbooks.Add()
        Dim sheet = book.Worksheets(1)
        ' A header row and three notes, one of them dated well before the chosen year.
        Dim lines = {({"Date", "Member ID", "Member Name", "Note Type", "Note"}),
                     ({"15/08/2026", "SMI-01", "Smith, John", "Phone", "Asked about renewal"}),
                     ({"20/11/2026", "KEL-01", "Kelly, Siobhan", "Visit", "Paid her fees"}),
                     ({"03/03/2020", "NGU-01", "Nguyen, Thanh", "Phone", "Too early"})}
        For r = 0 To lines.Length - 1
            For c = 0 To 4
                sheet.Cells(r + 1, c + 1).Value = lines(r)(c)
            Next
        Next
        ' The workbook is saved to the notes path and closed before the report opens it.
        book.SaveAs(notes)
        book.Close()
        ' Fresh.Months picks the year and its first and last month; the note file path is then
        ' given in FilterMBNoteFile and FilterMBNotes is accepted as it opens.
        Fresh.Menu("RptMBNotes",
                   Fresh.Months("Year ending June 2027", "July", "June"),
                   Ui.OnForm("FilterMBNoteFile", Sub(f)
                                                     Ui.Find(Of TextBox)(f, "TxtNoteFile").Text = notes
                                                     Ui.Press(f, "Exit_Renamed")
                                                 End Sub),
                   Ui.OnForm("FilterMBNotes", Sub(f) Ui.Press(f, "Exit_Renamed")),
                   Fresh.Output("OptPreview"))
        Dim rows = Printed(folder)
        Fresh.Quit()
        ' The 2020 note lies outside July 2026 - June 2027; the rows go by member ID.
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("Date|")).ToList()
        ' The Member Type column is not in the workbook; it comes from the member's card, while
        ' the footer names the note type filter and the sort order.
        Assert.Equal({"Date|MemberID|Member Name|Member Type|Note Type|Notes", "",
                      "'20/11/2026|'KEL-01|Kelly, Siobhan|Full Member|Visit|Paid her fees", "",
                      "'15/08/2026|'SMI-01|Smith, John|Full Member|Phone|Asked about renewal",
                      "Note Type:|All Note Types", "Sorted by:|Member ID"}, body)
    End Sub
End Class
