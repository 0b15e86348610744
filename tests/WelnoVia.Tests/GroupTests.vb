Imports System.Windows.Forms
Imports WelnoVia

''' <summary>Groups jobs: Maintain Groups, Edit Group Types, Allocate, Print Sequence, Copy/Rename/Delete, and their MBGroups file.</summary>
Public Class GroupTests
    ''' <summary>
    ''' Card IDs as written in member lines. Each is paired in those lines with the card name it is
    ''' asserted against.
    ''' </summary>
    Const John = "71440f9a-7249-505f-8d0a-86d390eacc3b"
    Const Priya = "e3182c49-9f00-58ef-b0e8-24e3b2c9047e"
    ''' <summary>
    ''' Friend so that GroupReportTests can write member lines for this card.
    ''' </summary>
    Friend Const Siobhan = "f947bc1d-46d6-55e6-b5dc-25f394e8f696"
    Const Patrick = "da1b3d04-91e2-5d53-b7a3-e0df716d353e"

    ''' <summary>Answers the program's InputBox (an unnamed form with one text box) with the text given.</summary>
    Private Shared Function Typed(text As String) As Ui.Answer
        ' This differs from NamedInput only in accepting a form with several text boxes, filling
        ' the first. Answering with "" lets the program treat the name as cancelled.
        Return Function(f As Form)
                   Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                   ' The form's Name is checked before its box is used, so named program forms are
                   ' never typed into.
                   If f.Name <> "" OrElse box Is Nothing Then Return False
                   box.Text = text
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Starts linked with two groups as Maintain Groups leaves them: the last saved (Working Bee) first; Choir is a qualifying meeting.</summary>
    Friend Shared Function StartWithGroups() As String
        Dim data = Fresh.StartLinked()
        ' Each group has three kinds of line. The H line holds date, type number, note, qualify
        ' flag ("Q" or empty), 0 and "Dont Show". The S line holds three empty fields and then the
        ' sequence. Each M line holds card ID, card name and role.
        File.WriteAllLines(Path.Combine(data, AModule1.GroupsFileName), {
            "Working Bee" & vbTab & "H" & vbTab & "01/05/2026" & vbTab & "0" & vbTab & "Garden" & vbTab & "" & vbTab & "0" & vbTab & "Dont Show",
            "Working Bee" & vbTab & "S" & vbTab & vbTab & vbTab,
            "Working Bee" & vbTab & "M" & vbTab & Priya & vbTab & "Patel, Priya" & vbTab,
            "Choir" & vbTab & "H" & vbTab & "14/03/2026" & vbTab & "0" & vbTab & "Sunday choir" & vbTab & "Q" & vbTab & "0" & vbTab & "Dont Show",
            "Choir" & vbTab & "S" & vbTab & vbTab & vbTab,
            "Choir" & vbTab & "M" & vbTab & John & vbTab & "Smith, John" & vbTab & "Conductor"})
        Return data
    End Function

    ''' <summary>
    ''' The tab after the kind keeps, for example, H from matching any other kind. The tab after the
    ''' group keeps a group from matching a longer name that begins with it.
    ''' </summary>
    Private Shared Function Lines(data As String, group As String, kind As String) As String()
        Return File.ReadAllLines(Fresh.DataFile(data, "MBGroups")).Where(Function(l) l.StartsWith(group & vbTab & kind & vbTab)).ToArray()
    End Function

    Private Shared Sub Tick(list As CheckedListBox, name As String)
        Dim names = list.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToList()
        ' The exception lists every item shown, so a wrong or missing card name gives a readable
        ' failure instead of an index error.
        If Not names.Contains(name) Then Throw New Exception(name & " not in " & list.Name & ": " & String.Join(" | ", names))
        list.SetItemChecked(names.IndexOf(name), True)
    End Sub

    <Fact>
    Public Sub MaintainGroupsSavesTwoNewGroupsAndShowsThemAgain()
        Dim data = Fresh.StartLinked()
        Dim locked As Boolean
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              ' GroupsInUse.Txt is checked while EventsSetup is
                                                              ' open; its presence marks the groups as in use.
                                                              locked = File.Exists(Path.Combine(data, "GroupsInUse.Txt"))
                                                              Dim left = Ui.Find(Of CheckedListBox)(f, "List1")
                                                              ' Each CmdNew raises the name InputBox. The two
                                                              ' Typed answers meet them in turn, Choir first and
                                                              ' then Working Bee.
                                                              Ui.Press(f, "CmdNew")
                                                              Tick(left, "Smith, John") : Tick(left, "Kelly, Siobhan")
                                                              Ui.Press(f, "CmdRight")
                                                              ' The date is typed short. The assertion below
                                                              ' expects it stored as "14/03/2026", with the day
                                                              ' and year padded.
                                                              Ui.Find(Of TextBox)(f, "TxtDate").Text = "14/3/26"
                                                              Ui.Find(Of TextBox)(f, "TxtEventNote").Text = "Sunday choir"
                                                              ' A checked ChkQualify becomes "Q" in the sixth
                                                              ' field of the header line.
                                                              Ui.Find(Of CheckBox)(f, "ChkQualify").CheckState = CheckState.Checked
                                                              ' CmdSave stores Choir and keeps the screen open for
                                                              ' the second group. The later Exit_Renamed stores
                                                              ' Working Bee and closes it.
                                                              Ui.Press(f, "CmdSave")
                                                              Ui.Press(f, "CmdNew")
                                                              Tick(left, "Patel, Priya")
                                                              Ui.Press(f, "CmdRight")
                                                              Ui.Find(Of TextBox)(f, "TxtDate").Text = "01/05/2026"
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub), Typed("Choir"), Typed("Working Bee"))
        Assert.True(locked)
        ' Once the screen is closed, the lock file must be gone, or the next visit would find the
        ' groups still in use.
        Assert.False(File.Exists(Path.Combine(data, "GroupsInUse.Txt")))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("failed") OrElse m.Contains("Please enter some Members"))
        Assert.Equal({"Choir" & vbTab & "H" & vbTab & "14/03/2026" & vbTab & "0" & vbTab & "Sunday choir" & vbTab & "Q" & vbTab & "0" & vbTab & "Dont Show"}, Lines(data, "Choir", "H"))
        Assert.Equal(2, Lines(data, "Choir", "M").Length)
        ' The member line ends in a tab because no role was given; the role field is empty, not
        ' missing.
        Assert.Equal({"Working Bee" & vbTab & "M" & vbTab & Priya & vbTab & "Patel, Priya" & vbTab}, Lines(data, "Working Bee", "M"))
        Dim shown As String() = Nothing, members As String() = Nothing
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              Dim groups = Ui.Find(Of ComboBox)(f, "CmbEvent")
                                                              shown = groups.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
                                                              groups.Text = "Choir"
                                                              members = Ui.Find(Of CheckedListBox)(f, "List2").Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
                                                              ' The second visit only reads the lists and leaves
                                                              ' by Command1 rather than by Exit_Renamed.
                                                              Ui.Press(f, "Command1")
                                                          End Sub))
        Assert.Equal({"Choir", "Working Bee"}, shown)
        ' The members are listed by name, not in the order they were ticked.
        Assert.Equal({"Kelly, Siobhan", "Smith, John"}, members)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub SaveGroupThenOkKeepsAMembersNote()
        Dim data = StartWithGroups()
        Dim kept As String() = Nothing
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              Dim members = Ui.Find(Of CheckedListBox)(f, "List2")
                                                              ' The screen opens on the first group in the file,
                                                              ' Working Bee, so this card joins that group.
                                                              Tick(Ui.Find(Of CheckedListBox)(f, "List1"), "Smith, John")
                                                              Ui.Press(f, "CmdRight")
                                                              ' The note is typed while the Patel card is
                                                              ' selected. Selecting another member afterwards
                                                              ' moves away from it before CmdSave.
                                                              members.SelectedIndex = members.FindStringExact("Patel, Priya")
                                                              Ui.Find(Of TextBox)(f, "TxtMemNote").Text = "Stroke"
                                                              members.SelectedIndex = members.FindStringExact("Smith, John")
                                                              ' CmdSave stores the note. The checked calendar
                                                              ' below, with no frequency, makes the switch to
                                                              ' Choir fail its save, so the member list still
                                                              ' shows Working Bee.
                                                              Ui.Press(f, "CmdSave")
                                                              ' A calendar with no frequency refuses the save, so picking Choir keeps Working Bee on screen.
                                                              Ui.Find(Of CheckBox)(f, "ChkCalendar").Checked = True
                                                              Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Choir"
                                                              kept = members.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
                                                              Ui.Find(Of CheckBox)(f, "ChkCalendar").Checked = False
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub))
        Assert.True(Ui.Said("Please indicate the Calendar frequency"), String.Join(" | ", Ui.Messages))
        ' The list read after picking Choir still holds Working Bee's two members.
        Assert.Equal({"Patel, Priya", "Smith, John"}, kept)
        ' The note lands in the role field of that member's line.
        Assert.Contains("Working Bee" & vbTab & "M" & vbTab & Priya & vbTab & "Patel, Priya" & vbTab & "Stroke", Lines(data, "Working Bee", "M"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MaintainGroupsKeepsAGroupsSequenceWhenANewGroupIsCancelled()
        Dim data = StartWithGroups()
        Dim groups = Fresh.DataFile(data, "MBGroups")
        ' Each group's sequence is its initial: "W" for Working Bee, "C" for Choir.
        File.WriteAllLines(groups, File.ReadAllLines(groups).Select(Function(l) If(l.EndsWith(vbTab & "S" & vbTab & vbTab & vbTab), l & l.Substring(0, 1), l)))
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Choir"
                                                              Tick(Ui.Find(Of CheckedListBox)(f, "List1"), "Kelly, Siobhan")
                                                              Ui.Press(f, "CmdRight")
                                                              ' Choir now has an unsaved new member when CmdNew is
                                                              ' pressed. The Typed("") answer then cancels the new
                                                              ' name.
                                                              Ui.Press(f, "CmdNew")
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub), Typed(""))
        Assert.True(Ui.Said("New Group cancelled"), String.Join(" | ", Ui.Messages))
        ' Each group's own sequence is still in place after the cancel, with neither overwritten
        ' by the other's.
        Assert.Equal({"Choir" & vbTab & "S" & vbTab & vbTab & vbTab & "C"}, Lines(data, "Choir", "S"))
        Assert.Equal({"Working Bee" & vbTab & "S" & vbTab & vbTab & vbTab & "W"}, Lines(data, "Working Bee", "S"))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub GroupOptionsWithNoGroupsSayThereAreNone()
        Fresh.StartLinked()
        ' Each of these six menus must refuse with the same message when the file has no groups.
        For Each menuName In {"MnuEditGroups", "MnuEventAlloc", "MnuEventSeq", "MnuEventCopy", "MnuEventRename", "MnuEventDelete"}
            Fresh.Menu(menuName)
            ' The menu's name is included in the failure message, so a failure shows which option
            ' spoke differently.
            Assert.True(Ui.Said("There are no existing Groups"), menuName & ": " & String.Join(" | ", Ui.Messages))
        Next
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub EditGroupTypesWritesTheTypesThatMaintainGroupsOffers()
        Dim data = StartWithGroups()
        Fresh.Menu("MnuEditGroups", Ui.OnForm("GroupTypes", Sub(f)
                                                                ' Each name typed and added becomes one type,
                                                                ' numbered in the order added.
                                                                For Each name In {"Music", "Outdoor"}
                                                                    Ui.Find(Of TextBox)(f, "TxtNew").Text = name
                                                                    Ui.Press(f, "CmdAdd")
                                                                Next
                                                                Ui.Press(f, "Exit_Renamed")
                                                            End Sub))
        ' Type lines use "GroupType" as the group name and kind T, then the number and name. Music
        ' is 1 and Outdoor is 2.
        Assert.Equal({"GroupType" & vbTab & "T" & vbTab & "1" & vbTab & "Music", "GroupType" & vbTab & "T" & vbTab & "2" & vbTab & "Outdoor"}, Lines(data, "GroupType", "T"))
        ' Writing types leaves exactly one header line for each group.
        Assert.Equal(2, Lines(data, "Choir", "H").Length + Lines(data, "Working Bee", "H").Length)
        Dim types As String() = Nothing
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              ' The types offered are read from the file just
                                                              ' written, in number order.
                                                              types = Ui.Find(Of ComboBox)(f, "CmbTypes").Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
                                                              Ui.Press(f, "Command1")
                                                          End Sub))
        Assert.Equal({"Music", "Outdoor"}, types)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub MaintainGroupsKeepsATypeWhoseNumberIsAboveTheCountOfTypes()
        ' Music (1) was deleted, so Outdoor keeps number 2 while only one type is left.
        Dim data = StartWithGroups()
        Dim groups = Fresh.DataFile(data, "MBGroups")
        ' Working Bee's type field goes from 0 to 2, and only type 2 is added. One type is left,
        ' and its number exceeds that count of 1.
        File.WriteAllLines(groups, File.ReadAllLines(groups).Select(Function(l) l.Replace("Working Bee" & vbTab & "H" & vbTab & "01/05/2026" & vbTab & "0", "Working Bee" & vbTab & "H" & vbTab & "01/05/2026" & vbTab & "2")).
                                   Concat({"GroupType" & vbTab & "T" & vbTab & "2" & vbTab & "Outdoor"}))
        Dim shown As String = Nothing
        Fresh.Menu("EventMaint", Ui.OnForm("EventsSetup", Sub(f)
                                                              ' The screen opens on Working Bee, so the combo's
                                                              ' text shows that group's type.
                                                              shown = Ui.Find(Of ComboBox)(f, "CmbTypes").Text
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub))
        Assert.Equal("Outdoor", shown)
        ' After Exit the stored type is still 2, not renumbered to 1, its position in the combo.
        Assert.Equal("2", Lines(data, "Working Bee", "H").Single().Split(vbTab(0))(3))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub AllocateTwiceAddsEachMemberToTheGroupTickedAndKeepsQualifying()
        ' The first pass rewrites the file in name order; the second must still find the groups ticked.
        Dim data = StartWithGroups()
        Fresh.Menu("MnuEventAlloc", Ui.OnForm("EventsAllocation", Sub(f)
                                                                      Dim cards = Ui.Find(Of CheckedListBox)(f, "List1")
                                                                      Dim groups = Ui.Find(Of CheckedListBox)(f, "List2")
                                                                      ' Ticking a card and a group and then pressing
                                                                      ' CmdRight adds that card to that group. The second
                                                                      ' pass repeats this after the file has been
                                                                      ' rewritten.
                                                                      Tick(cards, "Kelly, Siobhan") : Tick(groups, "Choir")
                                                                      Ui.Press(f, "CmdRight")
                                                                      Tick(cards, "O'Brien, Patrick") : Tick(groups, "Working Bee")
                                                                      Ui.Press(f, "CmdRight")
                                                                      Ui.Press(f, "Exit_Renamed")
                                                                  End Sub))
        ' The IDs are sorted before comparing, so the assertion ignores the order the program
        ' writes member lines in.
        Assert.Equal({John, Siobhan}, Lines(data, "Choir", "M").Select(Function(l) l.Split(vbTab(0))(2)).OrderBy(Function(x) x).ToArray())
        Assert.Equal({Patrick, Priya}, Lines(data, "Working Bee", "M").Select(Function(l) l.Split(vbTab(0))(2)).OrderBy(Function(x) x).ToArray())
        ' The qualify flag stays in the header's sixth field after both rewrites.
        Assert.Equal("Q", Lines(data, "Choir", "H").Single().Split(vbTab(0))(5))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub RemovingAGroupsLastMemberKeepsTheGroup()
        Dim data = StartWithGroups()
        Fresh.Menu("MnuEventAlloc", Ui.OnForm("EventsAllocation", Sub(f)
                                                                      Tick(Ui.Find(Of CheckedListBox)(f, "List1"), "Patel, Priya")
                                                                      Tick(Ui.Find(Of CheckedListBox)(f, "List2"), "Working Bee")
                                                                      ' CmdLeft removes the ticked card from the ticked
                                                                      ' group. That card was Working Bee's only member.
                                                                      Ui.Press(f, "CmdLeft")
                                                                      Ui.Press(f, "Exit_Renamed")
                                                                  End Sub))
        Assert.Empty(Lines(data, "Working Bee", "M"))
        ' The header survives with its note in the fifth field, so the empty group is kept.
        Assert.Equal("Garden", Lines(data, "Working Bee", "H").Single().Split(vbTab(0))(4))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub PrintSequenceIsSavedWithoutLosingTheGroupsDetails()
        Dim data = StartWithGroups()
        Dim shown As String = Nothing, picked As String = Nothing
        Fresh.Menu("MnuEventSeq", Ui.OnForm("EventsPrintSeq", Sub(f)
                                                                  Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Choir"
                                                                  ' Choir's S line has no sequence yet, so the box
                                                                  ' starts empty.
                                                                  shown = Ui.Find(Of TextBox)(f, "TxtEventSequence").Text
                                                                  ' A title picked from the list is added.
                                                                  GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ui.Find(Of ComboBox)(f, "CmbOptions"), {EventArgs.Empty})
                                                                  picked = Ui.Find(Of TextBox)(f, "TxtEventSequence").Text
                                                                  ' The box is overwritten so that the saved value is
                                                                  ' known exactly.
                                                                  Ui.Find(Of TextBox)(f, "TxtEventSequence").Text = "Conductor,Secretary"
                                                                  Ui.Press(f, "Exit_Renamed")
                                                              End Sub))
        Assert.Equal("", shown)
        Assert.Equal("Conductor", picked)
        Assert.Equal({"Choir" & vbTab & "S" & vbTab & vbTab & vbTab & "Conductor,Secretary"}, Lines(data, "Choir", "S"))
        Assert.Equal({"Choir" & vbTab & "H" & vbTab & "14/03/2026" & vbTab & "0" & vbTab & "Sunday choir" & vbTab & "Q" & vbTab & "0" & vbTab & "Dont Show"}, Lines(data, "Choir", "H"))
        ' Working Bee has no qualify flag, which shows as two tabs in a row. The assertion checks
        ' that the empty field survives the save.
        Assert.Equal({"Working Bee" & vbTab & "H" & vbTab & "01/05/2026" & vbTab & "0" & vbTab & "Garden" & vbTab & vbTab & "0" & vbTab & "Dont Show"}, Lines(data, "Working Bee", "H"))
        Assert.False(File.Exists(Path.Combine(data, "GroupsInUse.Txt")))
        ' With the groups file gone while the screen is open, Exit still closes it.
        Dim groups = Fresh.DataFile(data, "MBGroups")
        Fresh.Menu("MnuEventSeq", Ui.OnForm("EventsPrintSeq", Sub(f)
                                                                  ' The groups file is deleted while the screen is
                                                                  ' open. Exit must still close it, release the lock
                                                                  ' and report no failure.
                                                                  File.Delete(groups)
                                                                  Ui.Press(f, "Exit_Renamed")
                                                              End Sub))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("failed"))
        Assert.False(File.Exists(Path.Combine(data, "GroupsInUse.Txt")))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub CopyRenameAndDeleteChangeTheGroupsTheGroupListShows()
        Dim data = StartWithGroups()
        ' EventsCopy copies the chosen group's lines under the name typed in TxtNew.
        Fresh.Menu("MnuEventCopy", Ui.OnForm("EventsCopy", Sub(f)
                                                               Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Choir"
                                                               Ui.Find(Of TextBox)(f, "TxtNew").Text = "Youth Choir"
                                                               Ui.Press(f, "Exit_Renamed")
                                                           End Sub))
        Assert.True(Ui.Said("Group 'Choir' has been copied to 'Youth Choir'"), String.Join(" | ", Ui.Messages))
        Assert.Equal({John}, Lines(data, "Youth Choir", "M").Select(Function(l) l.Split(vbTab(0))(2)).ToArray())
        ' Rename uses the same EventsCopy screen. The old name's lines must go, and the members
        ' must move to the new name.
        Fresh.Menu("MnuEventRename", Ui.OnForm("EventsCopy", Sub(f)
                                                                 Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Working Bee"
                                                                 Ui.Find(Of TextBox)(f, "TxtNew").Text = "Garden Crew"
                                                                 Ui.Press(f, "Exit_Renamed")
                                                             End Sub))
        Assert.Empty(Lines(data, "Working Bee", "H"))
        Assert.Equal({Priya}, Lines(data, "Garden Crew", "M").Select(Function(l) l.Split(vbTab(0))(2)).ToArray())
        ' The menu item is clicked directly instead of through Fresh.Menu, because Delete asks for
        ' confirmation. msgAnswer answers that question with Yes.
        Ui.Run(Sub() CType(CallByName(WelnoVia.My.MyProject.Forms.MainF, "MnuEventDelete", CallType.Get), ToolStripMenuItem).PerformClick(),
               msgAnswer:=DialogResult.Yes,
               formAnswers:={Ui.OnForm("EventsCopy", Sub(f)
                                                         Ui.Find(Of ComboBox)(f, "CmbEvent").Text = "Choir"
                                                         Ui.Press(f, "Exit_Renamed")
                                                     End Sub)})
        Assert.Empty(Lines(data, "Choir", "M"))
        Dim print = Path.Combine(Fresh.Root, "Print")
        ' This test creates the print folder itself and reads every file in it, so it does not
        ' depend on a single output file.
        Directory.CreateDirectory(print)
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", print)
        Fresh.Menu("RptEventList", Fresh.Output("OptPrinter"))
        Dim report = String.Join(vbLf, Directory.GetFiles(print).Select(Function(p) File.ReadAllText(p)))
        Assert.Contains("Garden Crew", report)
        Assert.Contains("Youth Choir", report)
        Assert.DoesNotContain("Working Bee", report)
        ' "Youth Choir" is removed from the text first. Any "Choir" followed by a tab that remains
        ' could only be the deleted group.
        Assert.DoesNotContain("Choir" & vbTab, report.Replace("Youth Choir", ""))
        Fresh.Quit()
    End Sub
End Class
