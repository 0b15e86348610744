Imports System.Windows.Forms
Imports WelnoVia

''' <summary>The group reports (jobs 24-28) from MainF's menu, on groups made through Maintain Groups.</summary>
Public Class GroupReportTests
    ''' <summary>The InputBox the program asks a new group's name with.</summary>
    Private Shared Function NamedInput(text As String) As Ui.Answer
        ' The answer is a function the Ui runner offers each form it meets. It returns False to
        ' leave a form for the other answers, and True once it has typed the name and pressed OK.
        Return Function(f As Form)
                   ' The program's own windows carry designer names such as EventsSetup, so an
                   ' unnamed form with exactly one text box is taken as the InputBox. Anything
                   ' else is left alone.
                   If f.Name <> "" OrElse f.Controls.OfType(Of TextBox)().Count <> 1 Then Return False
                   f.Controls.OfType(Of TextBox)().First().Text = text
                   ' First throws if the box has no button captioned OK, which fails the test
                   ' rather than leaving the box open.
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Groups › Maintain Groups: a new group with its date, members and calendar repeat, saved by OK.</summary>
    Friend Shared Sub AddGroup(name As String, dated As String, members As String(), every As String, period As String)
        ' CmdNew raises the InputBox for the group's name, so NamedInput(name) is passed with the
        ' EventsSetup answer to meet that box while this handler is still running.
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              ' CmdNew comes first so that the name is asked
                                                              ' before any member is moved. The ticks and fields
                                                              ' below then belong to the new group.
                                                              Ui.Press(f, "CmdNew")
                                                              Dim left = Ui.Find(Of CheckedListBox)(f, "List1")
                                                              ' Only cards whose shown text is in members are
                                                              ' ticked. A name missing from the list is skipped
                                                              ' silently, unlike GroupTests.Tick, which throws.
                                                              For i = 0 To left.Items.Count - 1
                                                                  If members.Contains(left.Items(i).ToString()) Then left.SetItemChecked(i, True)
                                                              Next
                                                              ' CmdRight moves the ticked cards from List1 into
                                                              ' the group's member list.
                                                              Ui.Press(f, "CmdRight")
                                                              Ui.Find(Of TextBox)(f, "TxtDate").Text = dated
                                                              Ui.Find(Of TextBox)(f, "TxtEventNote").Text = name & " note"
                                                              ' A calendar repeat needs both a count and a period.
                                                              ' For example "2" with "Weeks" gives a fortnightly
                                                              ' group; a calendar with no frequency is refused on
                                                              ' save, as GroupTests shows.
                                                              Ui.Find(Of CheckBox)(f, "ChkCalendar").Checked = True
                                                              Ui.Find(Of TextBox)(f, "TxtFreq").Text = every
                                                              Ui.Find(Of ComboBox)(f, "CmbDayMonths").Text = period
                                                              ' Exit_Renamed both saves the new group and closes
                                                              ' EventsSetup, so each AddGroup call is one full
                                                              ' visit to the screen.
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub), NamedInput(name))
    End Sub

    ''' <summary>Two groups: Choir (monthly from 5 Jan 2027) and Working Bee (fortnightly from 20 Dec 2026).</summary>
    Private Shared Function StartWithGroups() As String
        ' StartLinked leaves customer custom list 1 as the member type, which the group screens
        ' list cards by.
        Dim data = Fresh.StartLinked()
        ' One card (the Smith card) is in both groups, so the member reports below must show a
        ' card under two groups.
        AddGroup("Choir", "05/01/2027", {"Smith, John", "Nguyen, Thanh", "Kelly, Siobhan"}, "1", "Months")
        AddGroup("Working Bee", "20/12/2026", {"Smith, John", "O'Brien, Patrick"}, "2", "Weeks")
        ' The print folder is set only after the groups are saved. Printed reads from it and
        ' expects one file for each report run.
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", Path.Combine(Fresh.Root, "Print"))
        Return data
    End Function

    ''' <summary>The rows of the one file a report printed into the print folder.</summary>
    Friend Shared Function Printed() As String()
        ' Single throws when the folder holds no file or more than one. Each test therefore prints
        ' at most once into it, or deletes it between runs.
        Return File.ReadAllLines(Directory.GetFiles(Path.Combine(Fresh.Root, "Print")).Single())
    End Function

    <Fact>
    Public Sub GroupListPrintsEachGroupWithItsDateAndNote()
        StartWithGroups()
        ' With WELNOVIA_PRINT_FOLDER set, OptPrinter writes the report's rows as tab-separated
        ' lines into that folder, which Printed then reads.
        Fresh.Menu("RptEventList", Fresh.Output("OptPrinter"))
        Dim rows = Printed()
        ' The columns are date, group, type and note. AddGroup never picks a type, so each group
        ' shows "Not Allocated".
        Assert.Contains("05/01/2027" & vbTab & "Choir" & vbTab & "Not Allocated" & vbTab & "Choir note", rows)
        Assert.Contains("20/12/2026" & vbTab & "Working Bee" & vbTab & "Not Allocated" & vbTab & "Working Bee note", rows)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub GroupMembersListsTheChosenGroupsMembersInAnExcelFile()
        StartWithGroups()
        ' The file is read back under an upper-case extension. Windows file names ignore case, so
        ' that names the same file.
        Dim target = Path.Combine(Fresh.Root, "Choir.xlsx")
        Fresh.Menu("RptEventParts", Ui.OnForm("FilterEvents", Sub(f)
                                                                 Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Choir"
                                                                 ' ChkPhone adds the phone column, the third cell of
                                                                 ' each member row asserted below.
                                                                 Ui.Find(Of CheckBox)(f, "ChkPhone").Checked = True
                                                                 Ui.Press(f, "Exit_Renamed")
                                                             End Sub), Fresh.Output("OptExcel"), Fresh.SaveAs(target))
        Assert.True(Ui.Said("An Excel file has been created"), String.Join(" | ", Ui.Messages))
        Dim rows = File.ReadAllLines(Path.Combine(Fresh.Root, "Choir.XLSX"))
        ' Rows before the "Last Name" header and the header itself are skipped, and blank rows are
        ' dropped, so only member rows remain.
        Dim members = rows.SkipWhile(Function(r) Not r.StartsWith("Last Name")).Skip(1).Where(Function(r) r <> "").ToArray()
        ' The three Choir members come in last-name order, while the Working Bee-only card is
        ' absent.
        Assert.Equal({"Kelly" & vbTab & "Siobhan" & vbTab & "02 9607 4410", "Nguyen" & vbTab & "Thanh" & vbTab & "02 9822 7781", "Smith" & vbTab & "John" & vbTab & "02 9601 2345"}, members)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub GroupMembersByGroupPrintSequenceFollowTheNotesOfAGroupNotFirstInTheFile()
        ' Choir stands after Working Bee in the file; its sequence puts the Conductor (Smith, John) before the Secretary (Kelly, Siobhan).
        Dim data = GroupTests.StartWithGroups()
        ' DataFile matches "MBGroups-*" in the data folder, so the test needs no knowledge of the
        ' file's ID suffix.
        Dim groups = Fresh.DataFile(data, "MBGroups")
        ' The Choir S line ends in three tabs, so the appended text fills the sequence field. The
        ' added M line gives a second Choir member with the Secretary role, next to the existing
        ' Conductor.
        File.WriteAllLines(groups, File.ReadAllLines(groups).Select(Function(l) If(l.StartsWith("Choir" & vbTab & "S"), l & "Conductor,Secretary", l)).
                                   Concat({"Choir" & vbTab & "M" & vbTab & GroupTests.Siobhan & vbTab & "Kelly, Siobhan" & vbTab & "Secretary"}))
        ' GroupTests.StartWithGroups does not set the print folder, so it is set here before
        ' printing.
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", Path.Combine(Fresh.Root, "Print"))
        Fresh.Menu("RptEventParts", Ui.OnForm("FilterEvents", Sub(f)
                                                                 Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Choir"
                                                                 ' OptEventSeq orders members by the group's print
                                                                 ' sequence instead of by name.
                                                                 Ui.Find(Of RadioButton)(f, "OptEventSeq").Checked = True
                                                                 Ui.Press(f, "Exit_Renamed")
                                                             End Sub), Fresh.Output("OptPrinter"))
        ' Only the two members' rows are kept, by their first cell. By name, Kelly would come
        ' first, so the order Smith then Kelly shows that the sequence, Conductor before
        ' Secretary, is what orders them.
        Assert.Equal({"Smith", "Kelly"}, Printed().Where(Function(r) r.StartsWith("Smith" & vbTab) Or r.StartsWith("Kelly" & vbTab)).Select(Function(r) r.Split(vbTab(0))(0)).ToArray())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberGroupsGivesEachMembersGroupsInAPdfFile()
        Dim data = StartWithGroups()
        Ui.Run(Sub() AModule1.LeaveExcelClosed = True) ' Preferences' "leave Excel closed": no PDF viewer here (see report)
        Dim target = Path.Combine(Fresh.Root, "groups.pdf")
        ' After FilterMBEvents comes the output choice, then the save dialog for the PDF path, and
        ' then two FilterTickBoxes answers, each pressing OK.
        Fresh.Menu("RptMBEvents", Ui.OnForm("FilterMBEvents", Sub(f) Ui.Press(f, "Exit_Renamed")), Fresh.Output("OptPDF"), Fresh.SaveAs(target),
                   Ui.OnForm("FilterTickBoxes", Sub(f) Ui.Press(f, "Exit_Renamed")), Ui.OnForm("FilterTickBoxes", Sub(f) Ui.Press(f, "Exit_Renamed")))
        Assert.True(Ui.Said("A PDF file has been created"), String.Join(" | ", Ui.Messages))
        Dim rows = File.ReadAllLines(Path.Combine(Fresh.Root, "groups.PDF"))
        ' Rows up to and including the "Member" header are skipped, and blank rows are dropped.
        Dim body = rows.SkipWhile(Function(r) Not r.StartsWith("Member" & vbTab)).Skip(1).Where(Function(r) r <> "").ToArray()
        ' Names print as last name, comma and two spaces, then first name, and dates carry a
        ' leading apostrophe. A card in two groups gets its name on its first row only; its Choir
        ' row follows with an empty name cell.
        Assert.Equal({"Kelly,  Siobhan" & vbTab & "'05/01/2027" & vbTab & "Choir" & vbTab & "Choir note",
                      "Nguyen,  Thanh" & vbTab & "'05/01/2027" & vbTab & "Choir" & vbTab & "Choir note",
                      "O'Brien,  Patrick" & vbTab & "'20/12/2026" & vbTab & "Working Bee" & vbTab & "Working Bee note",
                      "Smith,  John" & vbTab & "'20/12/2026" & vbTab & "Working Bee" & vbTab & "Working Bee note",
                      vbTab & "'05/01/2027" & vbTab & "Choir" & vbTab & "Choir note"}, body)
        ' More membership records than cards: 200 more for Smith, then one for Banksia Bakery, printed first.
        Dim groups = Fresh.DataFile(data, "MBGroups")
        ' Each appended member line ends in a tab, leaving the role field empty as in lines the
        ' program writes.
        File.AppendAllLines(groups, Enumerable.Repeat("Choir" & vbTab & "M" & vbTab & "71440f9a-7249-505f-8d0a-86d390eacc3b" & vbTab & "Smith, John" & vbTab, 200).
                                    Concat({"Choir" & vbTab & "M" & vbTab & "89b6e8b0-ffa7-5cf3-ab8b-6995e434424f" & vbTab & "Banksia Bakery Pty Ltd" & vbTab}))
        ' This run prints into the print folder, which is still empty, because the PDF went to
        ' Root through the save dialog. Printed can therefore find its single file.
        Fresh.Menu("RptMBEvents", Ui.OnForm("FilterMBEvents", Sub(f) Ui.Press(f, "Exit_Renamed")), Fresh.Output("OptPrinter"),
                   Ui.OnForm("FilterTickBoxes", Sub(f) Ui.Press(f, "Exit_Renamed")), Ui.OnForm("FilterTickBoxes", Sub(f) Ui.Press(f, "Exit_Renamed")))
        ' The card with no first name still prints with the comma and two spaces, followed by an
        ' empty first name.
        Assert.Contains("Banksia Bakery Pty Ltd,  " & vbTab & "'05/01/2027" & vbTab & "Choir" & vbTab & "Choir note", Printed())
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub EventCalendarPreviewsEachRepeatWithinTheMonthsChosen()
        StartWithGroups()
        ' A monthly group on the 31st keeps its day, or the month's last day.
        AddGroup("AGM", "31/12/2026", {"Kelly, Siobhan"}, "1", "Months")
        ' TxtMonths sets how many months the calendar covers, starting from the groups' earliest
        ' dates.
        Fresh.Menu("RptCalendar", Ui.OnForm("FilterCalendar", Sub(f)
                                                                 Ui.Find(Of TextBox)(f, "TxtMonths").Text = "3"
                                                                 Ui.Press(f, "Exit_Renamed")
                                                             End Sub), Fresh.Output("OptPreview"))
        ' Rows are kept only when a group's name stands between tabs, and each kept row is reduced
        ' to "date group" from its first two cells.
        Dim events = Printed().Where(Function(r) {"Choir", "Working Bee", "AGM"}.Any(Function(g) r.Contains(vbTab & g & vbTab))).Select(Function(r) r.Split(vbTab(0))(0) & " " & r.Split(vbTab(0))(1)).ToArray()
        ' Working Bee repeats every 14 days: 20/12, 03/01, 17/01, 31/01, 14/02 and 28/02. Choir
        ' falls on the 5th of each month. AGM, started on the 31st, gives 31/12, 31/01, and then
        ' 28/02 because February has no 31st. No repeat after 05/03 is listed, so 14/03 and 31/03
        ' fall outside the months chosen.
        Assert.Equal({"'20/12/2026 Working Bee", "'31/12/2026 AGM", "'03/01/2027 Working Bee", "'05/01/2027 Choir", "'17/01/2027 Working Bee", "'31/01/2027 AGM", "'31/01/2027 Working Bee",
                      "'05/02/2027 Choir", "'14/02/2027 Working Bee", "'28/02/2027 AGM", "'28/02/2027 Working Bee", "'05/03/2027 Choir"}, events)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberParticipationIsRefusedByItsLicenceLetterEvenBehindTheMenusCheck()
        StartWithGroups()
        ' No answers are given, since the menu is expected to refuse with a message and open no
        ' form.
        Fresh.Menu("RptMBPartn")
        Assert.True(Ui.Said("does not include the Credentials option"), String.Join(" | ", Ui.Messages))
        ' Behind CallReport's check: what it calls next checks again and refuses, showing no form.
        Ui.Run(Sub() ReportGROUPS.PrintGroups("RPTMPT"))
        ' Ui.Messages holds only this run's messages. Exactly one refusal, and nothing else, shows
        ' that PrintGroups checks the licence itself.
        Assert.Equal({"Credentials Licence: Your current software registration does not include the Credentials option"}, Ui.Messages)
        ' StartWithGroups only names the print folder and never creates it, so its absence means
        ' nothing was printed.
        Assert.False(Directory.Exists(Path.Combine(Fresh.Root, "Print")))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MemberParticipationCountsEachMembersGroupsInTheMonthsChosen()
        Dim data = StartWithGroups()
        ' AGM on 10/03/2027 lies outside December to January and must not be counted.
        AddGroup("AGM", "10/03/2027", {"Kelly, Siobhan"}, "1", "Months")
        ' Behind the licence check, as the menu runs it once the check has passed: December to January.
        Dim run = Sub(format As String)
                      Ui.Run(Sub()
                                 AModule1.RptNo = "RPTMPT"
                                 ReportGROUPS.PrintGroupsReport(AModule1.RptNo)
                             End Sub,
                             formAnswers:={Fresh.Months("Year ending June 2027", "December", "January"),
                                           Fresh.Pick("FilterMBGroups", format),
                                           Ui.OnForm("FilterTickBoxes", Sub(f) Ui.Press(f, "Exit_Renamed")),
                                           Ui.OnForm("FilterTickBoxes", Sub(f) Ui.Press(f, "Exit_Renamed")),
                                           Fresh.Output("OptPreview")})
                  End Sub
        run("OptSummary")
        ' From the "Member ID" header on, each row's cells are trimmed and joined with "|" so that
        ' whole rows compare as plain strings.
        Dim rows = Printed().SkipWhile(Function(r) Not r.StartsWith("Member ID")).Select(Function(r) String.Join("|", r.Split(vbTab(0)).Select(Function(c) c.Trim()))).ToList()
        ' The summary run must show no message box at all.
        Assert.Empty(Ui.Messages)
        ' Twenty more groups in the months: the last of the 22 group columns goes past Z, to AA.
        Directory.Delete(Path.Combine(Fresh.Root, "Print"), True)
        ' Each of G01 to G20 gets a header dated 15/12/2026, inside the range, with type 0 and no
        ' note. It also gets an empty sequence line and one member line for the Kelly card. G20
        ' alone also gets the card that the detail run shows as inactive.
        File.AppendAllLines(Fresh.DataFile(data, "MBGroups"), Enumerable.Range(1, 20).SelectMany(Function(n) {
            "G" & n.ToString("00") & vbTab & "H" & vbTab & "15/12/2026" & vbTab & "0" & vbTab & "" & vbTab & "" & vbTab & "0" & vbTab & "Dont Show",
            "G" & n.ToString("00") & vbTab & "S" & vbTab & vbTab & vbTab,
            "G" & n.ToString("00") & vbTab & "M" & vbTab & GroupTests.Siobhan & vbTab & "Kelly, Siobhan" & vbTab}).
            Concat({"G20" & vbTab & "M" & vbTab & "82df840d-fc26-5044-977b-744cfcef3e6d" & vbTab & "Williams, Grace" & vbTab}))
        run("OptSummary")
        ' Only the header and the first member row are compared after the widening.
        Dim wide = Printed().SkipWhile(Function(r) Not r.StartsWith("Member ID")).Take(2).Select(Function(r) String.Join("|", r.Split(vbTab(0)).Select(Function(c) c.Trim()))).ToList()
        ' The detailed sheets, with the last group's last member an inactive card (Williams).
        Directory.Delete(Path.Combine(Fresh.Root, "Print"), True)
        ' The print folder was deleted before this run too, so Printed sees only the detail
        ' output.
        run("OptDetail")
        Dim detail = Printed()
        ' Quit runs before the assertions, so a failing assertion does not leave the program's
        ' forms open.
        Fresh.Quit()
        ' The AGM in March is out of the range; each member's count and a mark under each group attended.
        Assert.Equal({"Member ID|Last Name|First Name|Identifiers|Total Groups|Working Bee|Choir",
                      "KEL-01|Kelly|Siobhan|C|1||P", "NGU-01|Nguyen|Thanh|BD|1||P",
                      "OBR-01|O'Brien|Patrick|AC|1|P", "SMI-01|Smith|John|AB|2|P|P"}, rows)
        ' The detail sheets name each member first name first, unlike the summary's separate last
        ' and first name cells.
        Assert.Contains(detail, Function(r) r.Contains("Siobhan Kelly"))
        ' Five fixed columns come before the groups, so 22 group columns run from the 6th to the
        ' 27th. The 27th column is AA.
        Assert.EndsWith("|Total Groups|Working Bee|G20|G19|G18|G17|G16|G15|G14|G13|G12|G11|G10|G09|G08|G07|G06|G05|G04|G03|G02|G01|Choir", wide(0))
        ' The Kelly card is counted once for Choir and once for each of the 20 new groups, 21 in
        ' all. Its Working Bee cell stays empty.
        Assert.Equal("KEL-01|Kelly|Siobhan|C|21||" & String.Join("|", Enumerable.Repeat("P", 21)), wide(1))
    End Sub
End Class
