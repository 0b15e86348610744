Imports System.Windows.Forms
Imports WelnoVia

''' <summary>Tools (custom list change, mail-merge formats and files) and Credentials, from MainF on the sample company.</summary>
Public Class ToolsTests
    ''' <summary>The sample file as saved in the test's library: the card's list-1 value, by Card ID.</summary>
    Private Shared Function MemberType(cardId As String) As String
        ' The saved company is read from the library file on disk rather than through the program,
        ' so it shows what the change actually wrote.
        Dim json = File.ReadAllText(Path.Combine(Fresh.Root, "Library", "Wattle Grove Community Club.json"))
        Dim company = Newtonsoft.Json.Linq.JObject.Parse(json)
        ' Single fails unless exactly one customer has that DisplayID.
        Dim card = company("Customers").Where(Function(c) CStr(c("DisplayID")) = cardId).Single()
        ' The list-1 value holds the member type, such as Full Member.
        Return CStr(card("CustomList1")("Value"))
    End Function

    ''' <summary>
    ''' Selects the item whose text equals the given text exactly. FindIndex gives -1 when none
    ''' does, which leaves the box with no selection.
    ''' </summary>
    Private Shared Sub Choose(box As ComboBox, text As String)
        box.SelectedIndex = box.Items.Cast(Of Object)().ToList().FindIndex(Function(x) x.ToString() = text)
    End Sub

    ''' <summary>The ChangeLists answer: list 1, from one value to another, with or without "zero balance only".</summary>
    Private Shared Function ChangeFromTo(fromValue As String, toValue As String, zeroOnly As Boolean) As Ui.Answer
        Return Ui.OnForm("ChangeLists", Sub(f)
                                            Choose(Ui.Find(Of ComboBox)(f, "CmbFrom"), fromValue)
                                            Choose(Ui.Find(Of ComboBox)(f, "CmbTo"), toValue)
                                            ' The box is always set, ticked or cleared, rather
                                            ' than left as the form shows it.
                                            Ui.Find(Of CheckBox)(f, "ChkZeroBal").Checked = zeroOnly
                                            Ui.Press(f, "Exit_Renamed")
                                        End Sub)
    End Function

    ''' <summary>
    ''' ChangeLists_Load reads the further member details, pumping messages while the form already
    ''' shows, so the harness could answer the form before its lists are filled: they are read first.
    ''' </summary>
    Private Shared Sub ReadMoreDetailsFirst()
        Ui.Run(Sub()
                   CommonRoutines.ReadMainCustDetailsByID(AModule1.MaxCardSub, AModule1.TotCardSub)
                   CommonRoutines.ReadMoreCustomerDetails(AModule1.MaxCardSub, AModule1.TotCardSub)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangeCustomListWritesZeroBalanceFullMembersBackToTheFile()
        Fresh.StartLinked()
        ReadMoreDetailsFirst()
        Dim offered As New List(Of String)
        Fresh.Menu("MnuChangeLists", ChangeFromTo("Full Member", "Life Member", True),
                   Ui.OnForm("FilterTickBoxes", Sub(f)
                                                    ' The names are kept as offered, before OK, to check
                                                    ' that only zero-balance cards were put forward.
                                                    offered.AddRange(Ui.Find(Of CheckedListBox)(f, "LstGroup").Items.Cast(Of Object)().Select(Function(x) x.ToString()))
                                                    Ui.Press(f, "Exit_Renamed")
                                                End Sub))
        Assert.True(Ui.Said("1 successfully updated"), String.Join(" | ", Ui.Messages))
        ' With zero balance only, one Full Member card is offered, NGU-01, and only it moves;
        ' SMI-01 keeps its type in the file.
        Assert.Equal({"Nguyen, Thanh"}, offered.Select(Function(x) x.Trim()))
        Assert.Equal("Life Member", MemberType("NGU-01"))
        Assert.Equal("Full Member", MemberType("SMI-01"))
        ' The next read through the program sees the change.
        Dim seen As String = ""
        Ui.Run(Sub()
                   ' Member details are read again through the program, and the card's 1-based
                   ' index is found by its identifier, so the new value is seen as the program
                   ' sees it.
                   CommonRoutines.ReadMainCustDetailsByID(AModule1.MaxCardSub, AModule1.TotCardSub)
                   Dim sub1 = Enumerable.Range(1, AModule1.TotCardSub).First(Function(i) DataTransfer.CrdIdent(i) = "NGU-01")
                   seen = DataTransfer.CustomListText(DataTransfer.CrdList1(sub1))
               End Sub)
        Assert.Equal("Life Member", seen)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub ChangeCustomListLeavesAMemberUntickedInTheListAlone()
        Fresh.StartLinked()
        ReadMoreDetailsFirst()
        Fresh.Menu("MnuChangeLists", ChangeFromTo("Full Member", "Associate", False),
                   Ui.OnForm("FilterTickBoxes", Sub(f)
                                                    Dim list = Ui.Find(Of CheckedListBox)(f, "LstGroup")
                                                    ' Without zero balance, three Full Member cards are
                                                    ' offered. Unticking NGU-01's entry leaves two
                                                    ' updated, and that card keeps its type.
                                                    list.SetItemChecked(list.Items.Cast(Of Object)().ToList().FindIndex(Function(x) x.ToString().Trim() = "Nguyen, Thanh"), False)
                                                    Ui.Press(f, "Exit_Renamed")
                                                End Sub))
        Assert.True(Ui.Said("2 successfully updated"), String.Join(" | ", Ui.Messages))
        Assert.Equal("Full Member", MemberType("NGU-01"))
        Assert.Equal("Associate", MemberType("SMI-01"))
        Assert.Equal("Associate", MemberType("KEL-01"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub ClosingChangeCustomListsEndsTheJob()
        Fresh.StartLinked()
        ReadMoreDetailsFirst()
        ' The window closed as with its close box (or Escape): no answer, no Cancel button.
        Fresh.Menu("MnuChangeLists", Function(f As Form)
                                         If f.Name <> "ChangeLists" Then Return False
                                         f.Close()
                                         Return True
                                     End Function)
        ' No message at all shows that closing the form ended the job without an update.
        Assert.Empty(Ui.Messages)
        Fresh.Quit()
    End Sub

    ''' <summary>The run-time library's InputBox (a plain form titled as asked): the text typed and OK pressed.</summary>
    Private Shared Function TypeIn(title As String, text As String) As Ui.Answer
        ' Matches the box by its title, types into its first text box, then presses the form's
        ' accept button.
        Return Function(f As Form)
                   If f.Text <> title Then Return False
                   f.Controls.OfType(Of TextBox)().First().Text = text
                   CType(f.AcceptButton, Button).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>The field list of FilterTickBoxes: just the fields named ticked, then OK.</summary>
    Private Shared Function TickOnly(ParamArray fields() As String) As Ui.Answer
        Return Ui.OnForm("FilterTickBoxes", Sub(f)
                                                Dim list = Ui.Find(Of CheckedListBox)(f, "LstGroup")
                                                For i = 0 To list.Items.Count - 1
                                                    ' Each field is set either way, so a field ticked by
                                                    ' default but not named is cleared. Names must match
                                                    ' the list text exactly, without trimming.
                                                    list.SetItemChecked(i, fields.Contains(list.Items(i).ToString()))
                                                Next
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub)
    End Function

    <Fact>
    Public Sub MailMergeFormatIsAddedChangedAndDeletedInTheFormatFile()
        Dim data = Fresh.StartLinked()
        Dim wtx = Path.Combine(data, "WelnoVia.WTX")
        Dim added, changed, deleted As String()
        ' The answers follow the order in which the forms appear: the name box when Add is
        ' pressed, the field list for Add, then the field list for Change.
        Fresh.Menu("MnuSetFormat",
                   Ui.OnForm("FilterTextFile", Sub(f)
                                                   Ui.Find(Of RadioButton)(f, "OptTab").Checked = True
                                                   Ui.Press(f, "CmdAdd")
                                                   ' The format file is read right after each button,
                                                   ' so each action changes the file at once, not only
                                                   ' at close.
                                                   added = File.ReadAllLines(wtx)
                                                   Ui.Find(Of RadioButton)(f, "OptComma").Checked = True
                                                   Ui.Press(f, "CmdChange")
                                                   changed = File.ReadAllLines(wtx)
                                                   Ui.Press(f, "CmdDelete")
                                                   deleted = File.ReadAllLines(wtx)
                                                   Ui.Press(f, "Command1")
                                               End Sub),
                   TypeIn("Text file name", "Newsletter"),
                   TickOnly("First Name", "Last Name", "Email Address"),
                   TickOnly("First Name", "Last Name", "Email Address", "PostCode"))
        Assert.True(Ui.Said("The file format Newsletter has been added"), String.Join(" | ", Ui.Messages))
        ' Add writes one line per field as name~delimiter~field~Y or N. T stands for tab, Y marks
        ' ticked fields such as First Name, and N the rest, such as Card ID.
        Assert.Contains("Newsletter~T~First Name~Y", added)
        Assert.Contains("Newsletter~T~Card ID~N", added)
        ' Change to comma rewrites every line with C, and PostCode, ticked only in the second
        ' list, now reads Y.
        Assert.Contains("Newsletter~C~PostCode~Y", changed)
        Assert.Contains("Newsletter~C~Email Address~Y", changed)
        ' Deleting the only format leaves the file empty.
        Assert.Empty(deleted)
        Fresh.Quit()
    End Sub

    ''' <summary>A format file as the program writes it: one line a field, the fields named chosen.</summary>
    Private Shared Sub WriteFormat(data As String, title As String, delimiter As String, ParamArray chosen() As String)
        Dim fields = {"Card ID", "Salutation", "First Name", "Last Name", "Address 1", "Address 2", "Address 3", "Address 4",
                      "City", "State", "PostCode", "Phone 1", "Email Address", "Contact", "Country"}
        ' Every field gets a line, Y if named in chosen and N otherwise. AppendAllLines creates
        ' the file when it is missing and adds after any format already there.
        File.AppendAllLines(Path.Combine(data, "WelnoVia.WTX"),
                            fields.Select(Function(x) title & "~" & delimiter & "~" & x & "~" & If(chosen.Contains(x), "Y", "N")))
    End Sub

    <Fact>
    Public Sub ChangingTheFieldsOfATabFormatKeepsItTabDelimited()
        Dim data = Fresh.StartLinked()
        ' Only first and last name are ticked at the start; the change adds City.
        WriteFormat(data, "Newsletter", "T", "First Name", "Last Name")
        Fresh.Menu("MnuSetFormat",
                   Ui.OnForm("FilterTextFile", Sub(f)
                                                   Ui.Press(f, "CmdChange")
                                                   Ui.Press(f, "Command1")
                                               End Sub),
                   TickOnly("First Name", "Last Name", "City"))
        ' The City line keeps T, so changing the fields does not switch the format to another
        ' delimiter.
        Assert.Contains("Newsletter~T~City~Y", File.ReadAllLines(Path.Combine(data, "WelnoVia.WTX")))
        Fresh.Quit()
    End Sub

    ''' <summary>FilterTXT2 answered for members: list 1 set to the value given (if any), identifiers typed (if any).</summary>
    Private Shared Function MembersOf(listValue As String, Optional identifiers As String = "") As Ui.Answer
        Return Ui.OnForm("FilterTXT2", Sub(f)
                                           ' An empty listValue leaves the list-1 filter
                                           ' untouched, while the identifier box is set every
                                           ' time, even to empty.
                                           If listValue <> "" Then
                                               Ui.Find(Of CheckBox)(f, "Chk1").Checked = True
                                               Choose(Ui.Find(Of ComboBox)(f, "CmbList1"), listValue)
                                           End If
                                           Ui.Find(Of TextBox)(f, "TxtIdents").Text = identifiers
                                           Ui.Press(f, "Exit_Renamed")
                                       End Sub)
    End Function

    ''' <summary>The members offered, all ticked, OK; the names offered are kept in offered.</summary>
    Private Shared Function AllMembers(offered As List(Of String)) As Ui.Answer
        Return Ui.OnForm("FilterTickBoxes", Sub(f)
                                                ' The names offered are kept, trimmed, before All
                                                ' ticks every one.
                                                offered.AddRange(Ui.Find(Of CheckedListBox)(f, "LstGroup").Items.Cast(Of Object)().Select(Function(x) x.ToString().Trim()))
                                                Ui.Press(f, "CmdAll")
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub)
    End Function

    ''' <summary>
    ''' Confirms the format form as it opens, taking the format it shows first; each test writes
    ''' only one format, so that is the one taken.
    ''' </summary>
    Private Shared ReadOnly FirstFormat As Ui.Answer = Ui.OnForm("FilterTXT1", Sub(f) Ui.Press(f, "Exit_Renamed"))

    <Fact>
    Public Sub MailMergeFileHoldsTheFormatsFieldsForAMemberTypeCommaDelimited()
        Dim data = Fresh.StartLinked()
        WriteFormat(data, "Members", "C", "Card ID", "First Name", "Last Name", "Email Address")
        Dim offered As New List(Of String)
        Fresh.Menu("MnuCreateFile",
                   MembersOf("Full Member"), AllMembers(offered), FirstFormat, Fresh.SaveAs(Path.Combine(Fresh.Root, "Members.txt")))
        ' Saved as .txt, the file is read back under the upper-case .TXT name.
        Dim lines = File.ReadAllLines(Path.Combine(Fresh.Root, "Members.TXT"))
        ' The first line holds the chosen field names, comma-joined in format order; the rows for
        ' the Full Member cards follow.
        Assert.Equal("Card ID,First Name,Last Name,Email Address", lines(0))
        Assert.Equal({"KEL-01,Siobhan,Kelly,s.kelly@example.com.au", "NGU-01,Thanh,Nguyen,thanh.nguyen@example.com.au", "SMI-01,John,Smith,john.smith@example.com.au"},
                     lines.Skip(1).OrderBy(Function(x) x))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MailMergeFileForAnIdentifierWithAllEntriesOfAListTakesEveryType()
        Dim data = Fresh.StartLinked()
        WriteFormat(data, "Committee", "T", "Card ID", "Last Name")
        Dim offered As New List(Of String)
        Fresh.Menu("MnuCreateFile",
                   MembersOf(" All entries", "A"), AllMembers(offered), FirstFormat, Fresh.SaveAs(Path.Combine(Fresh.Root, "Committee.txt")))
        ' Identifier A with every list entry offers two cards, OBR-01 and SMI-01, of different
        ' types.
        Assert.Equal({"O'Brien, Patrick", "Smith, John"}, offered.OrderBy(Function(x) x))
        Dim lines = File.ReadAllLines(Path.Combine(Fresh.Root, "Committee.TXT"))
        ' The header is sorted together with the rows. "Card ID" sorts before both card lines,
        ' which are tab-delimited from the T format.
        Assert.Equal({"Card ID" & vbTab & "Last Name", "OBR-01" & vbTab & "O'Brien", "SMI-01" & vbTab & "Smith"}, lines.OrderBy(Function(x) x))
        Fresh.Quit()
    End Sub

    ''' <summary>Groups › Maintain Groups as a user does it: a new group of that date, the members named moved in, saved.</summary>
    Private Shared Sub MakeGroup(name As String, dated As String, ParamArray members() As String)
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              ' New starts a group. The named members, matched
                                                              ' after trimming, are ticked in the left list and
                                                              ' moved over with CmdRight before the date is set
                                                              ' and OK pressed.
                                                              Ui.Press(f, "CmdNew")
                                                              Dim list = Ui.Find(Of CheckedListBox)(f, "List1")
                                                              For i = 0 To list.Items.Count - 1
                                                                  list.SetItemChecked(i, members.Contains(list.Items(i).ToString().Trim()))
                                                              Next
                                                              Ui.Press(f, "CmdRight")
                                                              Ui.Find(Of TextBox)(f, "TxtDate").Text = dated
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub),
                   TypeIn("Group Name", name))
        ' The save message names the group that was typed into the Group Name box brought up by
        ' OK.
        Assert.True(Ui.Said("The " & name & " Group has been saved"), String.Join(" | ", Ui.Messages))
    End Sub

    <Fact>
    Public Sub MailMergeFileForAGroupGoesToExcel()
        Dim data = Fresh.StartLinked()
        ' The two members named here appear in the file as BAK-01 and KEL-01.
        MakeGroup("Working Bee", "14/11/2026", "Kelly, Siobhan", "Banksia Bakery Pty Ltd")
        WriteFormat(data, "Helpers", "E", "Card ID", "First Name", "Last Name", "PostCode")
        Dim offered As New List(Of String)
        Dim workbook = Path.Combine(Fresh.Root, "Helpers.xlsx")
        Fresh.Menu("MnuCreateFile",
                   Ui.OnForm("FilterTXT2", Sub(f)
                                               ' Ticking Groups and the first group, the only one
                                               ' made, picks members by group instead of by list.
                                               Ui.Find(Of CheckBox)(f, "ChkGroups").Checked = True
                                               Ui.Find(Of CheckedListBox)(f, "LstGroups").SetItemChecked(0, True)
                                               Ui.Press(f, "Exit_Renamed")
                                           End Sub),
                   AllMembers(offered), FirstFormat, Fresh.SaveAs(workbook))
        Assert.False(Ui.Said("error"), String.Join(" | ", Ui.Messages))
        Dim lines = File.ReadAllLines(Path.Combine(Fresh.Root, "Helpers.XLSX"))
        ' The workbook heading reads CardID and Post Code, not the format's Card ID and PostCode.
        Assert.Equal("CardID" & vbTab & "First Name" & vbTab & "Last Name" & vbTab & "Post Code", lines(0))
        ' BAK-01 has no first name, so two tabs meet in its row.
        Assert.Equal({"BAK-01" & vbTab & vbTab & "Banksia Bakery Pty Ltd" & vbTab & "2170", "KEL-01" & vbTab & "Siobhan" & vbTab & "Kelly" & vbTab & "2171"},
                     lines.Skip(1).OrderBy(Function(x) x))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub CredentialsMenusRefuseAnUnregisteredCopy()
        Fresh.StartLinked()
        For Each menuName As String In {"MnuCredRpt", "MnuCredSet", "MnuCredStat"}
            Fresh.Menu(menuName)
            ' The equality is checked in each pass, so it holds only if the refusal is the one
            ' message recorded for that menu.
            Assert.Equal({"Registration details: Your current software registration does not include the Credentials option." & vbCrLf}, Ui.Messages)
        Next
        ' RptNo never becoming RPTCRED shows that no credentials report was started.
        Assert.NotEqual("RPTCRED", AModule1.RptNo)
        Fresh.Quit()
    End Sub

    ''' <summary>Credentials › Settings behind the licence check: the form the menu shows, filled in, OK.</summary>
    Private Shared Sub CredentialSettings(voteDate As String, vote12 As Integer, vote24 As Integer, stand12 As Integer, stand24 As Integer)
        Ui.Run(Sub()
                   AModule1.RptNo = "CRSET"
                   Dim f = WelnoVia.My.MyProject.Forms.FilterCRSET
                   ' The form is shown without blocking, so its controls are filled in directly
                   ' and OK is pressed in the same run.
                   f.Show()
                   ' Status and term are cleared and meetings ticked on every call, so the
                   ' credentials tests differ only in date and month counts.
                   f.ChkStatus.Checked = False
                   f.ChkTerm.Checked = False
                   f.ChkMeetings.Checked = True
                   f.Option1.Checked = True
                   f.TxtVoteDate.Text = voteDate
                   ' The same date serves for voting and for standing.
                   f.TxtStandDate.Text = voteDate
                   f.TxtVoteMths12.Text = CStr(vote12)
                   f.TxtVoteMths24.Text = CStr(vote24)
                   f.TxtStandMths12.Text = CStr(stand12)
                   f.TxtStandMths24.Text = CStr(stand24)
                   f.TxtMax.Text = "4"
                   Ui.Press(f, "Exit_Renamed")
               End Sub)
    End Sub

    <Fact>
    Public Sub CredentialSettingsAreWrittenToTheDataSetAndReadBack()
        Dim data = Fresh.StartLinked()
        ' Vote 2 and 3 and stand 3 and 4 are distinct values, so each value read back can be told
        ' apart.
        CredentialSettings("15/12/2026", 2, 3, 3, 4)
        ' The setting is in the data set as soon as OK is pressed, before any quit.
        Assert.Contains("CS-VoteMths12~2", File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")))
        Dim shown As String = ""
        Ui.Run(Sub()
                   Dim f = WelnoVia.My.MyProject.Forms.FilterCRSET
                   f.Show()
                   shown = f.TxtVoteDate.Text & " " & f.TxtVoteMths12.Text & " " & f.TxtStandMths24.Text
                   Ui.Press(f, "Command1")
               End Sub)
        Assert.Equal("15/12/2026 2 4", shown)
        Fresh.Quit()
        ' The saved lines are still there after that close and the quit.
        Dim lines = File.ReadAllLines(Fresh.DataFile(data, "MBDataSet"))
        Assert.Contains("CS-DateVote~15/12/2026", lines)
        Assert.Contains("CS-StandMths24~4", lines)
    End Sub

    ''' <summary>Credentials › Status behind the licence check: the member types named moved to the credential list, OK.</summary>
    Private Shared Sub CredentialTypes(ParamArray types() As String)
        Ui.Run(Sub()
                   AModule1.RptNo = "CRSTAT"
                   ' ShowDialog blocks until the answer below has ticked the named types in List1,
                   ' moved them over and pressed OK.
                   WelnoVia.My.MyProject.Forms.FilterCRSTAT.ShowDialog()
               End Sub, formAnswers:={Ui.OnForm("FilterCRSTAT", Sub(f)
                                                                    Dim list = Ui.Find(Of CheckedListBox)(f, "List1")
                                                                    For i = 0 To list.Items.Count - 1
                                                                        list.SetItemChecked(i, types.Contains(list.Items(i).ToString()))
                                                                    Next
                                                                    Ui.Press(f, "CmdRight")
                                                                    Ui.Press(f, "Exit_Renamed")
                                                                End Sub)})
    End Sub

    <Fact>
    Public Sub CredentialStatusTypesAreWrittenToTheDataSetAndReadBack()
        Dim data = Fresh.StartLinked()
        CredentialTypes("Full Member", "Life Member")
        Dim lines = File.ReadAllLines(Fresh.DataFile(data, "MBDataSet"))
        ' Types are stored by number, Full Member as 1 and Life Member as 3, one CR- line each, in
        ' that order.
        Assert.Equal({"CR-Credential Type~1", "CR-Credential Type~3"}, lines.Where(Function(x) x.StartsWith("CR-")))
        Dim held As New List(Of String)
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.FilterCRSTAT.ShowDialog(),
               formAnswers:={Ui.OnForm("FilterCRSTAT", Sub(f)
                                                          ' List2 holds the chosen types, and reopening shows
                                                          ' both read back from the data set; Command1 then
                                                          ' leaves the form.
                                                          held.AddRange(Ui.Find(Of CheckedListBox)(f, "List2").Items.Cast(Of Object)().Select(Function(x) x.ToString()))
                                                          Ui.Press(f, "Command1")
                                                      End Sub)})
        Assert.Equal({"Full Member", "Life Member"}, held.OrderBy(Function(x) x))
        Fresh.Quit()
    End Sub

    ''' <summary>
    ''' The Credentials report behind its licence check, as the menu would run it after the check:
    ''' to 15/12/2026, in the format chosen (OptSummary or OptDetail) to an Excel file, every group and
    ''' member taken. Returns the file's lines.
    ''' </summary>
    Private Shared Function CredentialsFile(format As String) As String()
        Dim members As New List(Of String)
        ' The report is called directly, with no menu involved, and each form gets an answer in
        ' the order in which it opens.
        Ui.Run(Sub() ReportCRED.CredentialsReport("RPTCRED"),
               formAnswers:={Ui.OnForm("DateRange", Sub(f)
                                                        Ui.Find(Of TextBox)(f, "TxtToDate").Text = "15/12/2026"
                                                        Ui.Press(f, "CmdOkay")
                                                    End Sub),
                             Fresh.Pick("FilterMBGroups", format),
                             Fresh.Output("OptExcel"),
                             Ui.OnForm("FilterTickBoxes", Sub(f) Ui.Press(f, "Exit_Renamed")),
                             Ui.OnForm("FilterCRSET", Sub(f) Ui.Press(f, "Exit_Renamed")),
                             AllMembers(members),
                             Fresh.SaveAs(Path.Combine(Fresh.Root, "Credentials.xlsx"))})
        ' "rror" catches both Error and error in any message.
        Assert.False(Ui.Said("rror"), String.Join(" | ", Ui.Messages))
        Return File.ReadAllLines(Path.Combine(Fresh.Root, "Credentials.XLSX"))
    End Function

    ''' <summary>The summary's vote and stand results by Card ID.</summary>
    Private Shared Function CredentialsReport() As Dictionary(Of String, String)
        ' After the header, each row with more than two columns and a card ID in the first maps
        ' that ID to its last two columns joined by a space, such as "Eligible Not Eligible"; a
        ' repeated card ID would make ToDictionary throw.
        Return CredentialsFile("OptSummary").Skip(1).Select(Function(x) x.Split(ControlChars.Tab)).
            Where(Function(r) r.Length > 2 AndAlso r(0) <> "").ToDictionary(Function(r) r(0), Function(r) r(r.Length - 2) & " " & r(r.Length - 1))
    End Function

    <Fact>
    Public Sub CredentialsDetailWithNoListColumnsShowsNoListValueAfterTheSummary()
        Fresh.StartLinked()
        MakeGroup("June Meeting", "09/06/2026", "Nguyen, Linh", "Smith, Margaret")
        CredentialSettings("15/12/2026", 1, 1, 1, 1)
        ' The summary ends with Margaret Smith, an Associate; the detail of Linh Nguyen, a Junior, follows.
        CredentialsReport()
        Dim details = CredentialsFile("OptDetail").SkipWhile(Function(x) x <> "Membership Details").Skip(1).Take(2)
        ' Two leading tabs indent the detail lines, and the Identifiers line ends with no value.
        Assert.Equal({vbTab & vbTab & "Date Joined" & vbTab & "01/08/2019", vbTab & vbTab & "Identifiers"}, details)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub CredentialsReportListsWhoMayVoteAndStandFromTheMeetingsAttended()
        Fresh.StartLinked()
        MakeGroup("March Meeting", "10/03/2026", "Smith, John", "Nguyen, Thanh", "Kelly, Siobhan")
        MakeGroup("June Meeting", "09/06/2026", "Smith, John", "Nguyen, Thanh")
        MakeGroup("September Meeting", "08/09/2026", "Smith, John")
        ' Two meetings in the last 12 (or 24) months to vote, three to stand.
        CredentialSettings("15/12/2026", 2, 2, 3, 3)
        ' SMI-01 attended three meetings, NGU-01 two and KEL-01 one, all within 12 months of the
        ' vote date. So SMI-01 may vote and stand, NGU-01 may only vote, and KEL-01 may do
        ' neither.
        Dim result = CredentialsReport()
        Assert.Equal("Eligible Eligible", result("SMI-01"))
        Assert.Equal("Eligible Not Eligible", result("NGU-01"))
        Assert.Equal("Not Eligible Not Eligible", result("KEL-01"))
        ' Only the three attendees appear as card rows.
        Assert.Equal(3, result.Count)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub CredentialsReportCountsAMeetingOfLastYearTowardsStandingAsTowardsVoting()
        Fresh.StartLinked()
        MakeGroup("Last AGM", "10/03/2025", "Nguyen, Thanh")
        MakeGroup("June Meeting", "09/06/2026", "Nguyen, Thanh")
        ' The same rule to vote and to stand: three meetings in 12 months or two in 24.
        CredentialSettings("15/12/2026", 3, 2, 3, 2)
        ' NGU-01 has one meeting within 12 months, too few for three. The earlier meeting lies
        ' about 21 months back, which makes two in 24 months, so both results come out Eligible.
        Assert.Equal("Eligible Eligible", CredentialsReport()("NGU-01"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub CredentialsReportRunsCleanAfterAnotherJobHasGoneThroughTheCards()
        Fresh.StartLinked()
        MakeGroup("June Meeting", "09/06/2026", "Nguyen, Thanh")
        CredentialSettings("15/12/2026", 1, 1, 1, 1)
        ' Change Custom List Settings goes through every card, then is cancelled at its member list.
        ReadMoreDetailsFirst()
        ' The change form is answered but its member list is not, and the credentials result that
        ' follows must still find NGU-01 eligible.
        Fresh.Menu("MnuChangeLists", ChangeFromTo("Full Member", "Life Member", False))
        Assert.Equal("Eligible Eligible", CredentialsReport()("NGU-01"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub CancellingCredentialStatusKeepsTheSavedTypes()
        Dim data = Fresh.StartLinked()
        CredentialTypes("Full Member")
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.FilterCRSTAT.ShowDialog(),
               msgAnswer:=DialogResult.Yes,
               formAnswers:={Ui.OnForm("FilterCRSTAT", Sub(f)
                                                          ' Another type is moved over and then Command1 is
                                                          ' pressed; the warning about losing changes is
                                                          ' answered Yes.
                                                          Ui.Find(Of CheckedListBox)(f, "List1").SetItemChecked(0, True)
                                                          Ui.Press(f, "CmdRight")
                                                          Ui.Press(f, "Command1")
                                                      End Sub)})
        Assert.True(Ui.Said("they will be lost if you cancel"), String.Join(" | ", Ui.Messages))
        Fresh.Quit()
        ' Only the type saved before remains, so the cancelled move was not written.
        Assert.Equal({"CR-Credential Type~1"}, File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")).Where(Function(x) x.StartsWith("CR-")))
    End Sub
End Class
