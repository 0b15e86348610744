Imports System.Windows.Forms
Imports WelnoVia

''' <summary>Setup, housekeeping and help jobs from MainF's menus and panels on the sample company file.</summary>
Public Class SetupTests
    <Fact>
    Public Sub LinkedItemsSetsTheMemberTypeListInTheDataSet()
        ' StartLinked returns the data folder. The member-type number is checked once in memory
        ' and again in the data-set file after the program quits, which shows that quitting writes
        ' it.
        Dim data = Fresh.StartLinked()
        Assert.Equal(1, CInt(AModule1.MemberBoxNbr))
        Fresh.Quit()
        Assert.Contains("DS-MemberBoxNbr=1", File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")))
    End Sub

    ''' <summary>Jobs 1-2, harmless mistakes: Close in MYOB Connection with no file chosen, a report before the connection and before Linked Items.</summary>
    <Fact>
    Public Sub MistakesBeforeTheSetupIsDoneGetTheProgramsOwnMessages()
        ' The steps follow the order the setup needs: no company chosen, then a report with no
        ' connection, then a report after connecting but before Linked Items. Each stage gives its
        ' own refusal.
        Fresh.Folder()
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show(), msgAnswer:=DialogResult.Yes,
               formAnswers:={Ui.OnForm("DataSource", Sub(f)
                                                         ' Clearing the selection before leaving the form is
                                                         ' what leaves no company file chosen.
                                                         Ui.Find(Of ListBox)(f, "LstFiles").SelectedIndex = -1
                                                         Ui.Press(f, "Exit_Renamed")
                                                     End Sub)})
        Assert.True(Ui.Said("You have not selected a company file"), String.Join(" | ", Ui.Messages))
        Fresh.Menu("RptMBList")
        Assert.True(Ui.Said("Please use 'Setup / MYOB Connection' to connect your data file"))
        ' Connecting here takes the next report past the connection check, so its refusal can only
        ' come from the Linked Items check.
        Fresh.Menu("MnuData", Fresh.Connect())
        Fresh.Menu("RptMBList")
        Assert.True(Ui.Said("Please use 'Setup / Linked Items' to establish data file settings"), String.Join(" | ", Ui.Messages))
        Fresh.Quit()
    End Sub

    ''' <summary>Job 5: Setup › Company Information shows the company read from the file; OK keeps the contact details for report headings.</summary>
    <Fact>
    Public Sub CompanyInformationShowsTheSampleCompanyAndKeepsTheHeadingChoice()
        Fresh.StartConnected()
        Dim shown As String = ""
        ' Phone ticked and Fax cleared is what turns the kept heading choice into the single
        ' letter P checked below.
        Fresh.Menu("MnuCompany", Ui.OnForm("CompanyInfo", Sub(f)
                                                              shown = Ui.Find(Of TextBox)(f, "TxtCompany").Text
                                                              Ui.Find(Of CheckBox)(f, "ChkPhone").Checked = True
                                                              Ui.Find(Of CheckBox)(f, "ChkFax").Checked = False
                                                              Ui.Press(f, "CmdOkay")
                                                          End Sub))
        Assert.Contains("Wattle Grove Community Club", shown)
        ' ContactDetails is read on the form object after OK has closed it, so the choice outlives
        ' the dialog.
        Ui.Run(Sub() Assert.Equal("P", WelnoVia.My.MyProject.Forms.CompanyInfo.ContactDetails))
        Fresh.Quit()
    End Sub

    ''' <summary>Job 10: Help › About shows this build's version; Help › Diagnostics the paths and connection in use.</summary>
    <Fact>
    Public Sub AboutShowsTheVersionAndDiagnosticsThePathsInUse()
        Fresh.StartConnected()
        Dim version As String = ""
        Fresh.Menu("MnuAbout", Ui.OnForm("AboutForm", Sub(f)
                                                          version = Ui.Find(Of Label)(f, "LblVersion").Text
                                                          Ui.Press(f, "CmdOkay")
                                                      End Sub))
        ' Version.ToString gives all four parts of the assembly version, so the label must show
        ' the full number after the word Version.
        Assert.Equal("Version " & GetType(AModule1).Assembly.GetName().Version.ToString(), version)
        Dim diag As String = ""
        Ui.Run(Sub()
                   ' The click returns while Diagnostics is still open, so the form is found among
                   ' the open forms by name, read and closed in the same run.
                   WelnoVia.My.MyProject.Forms.MainF.MnuDiagnostics.PerformClick()
                   Dim f = Application.OpenForms("Diagnostics")
                   diag = Ui.Find(Of TextBox)(f, "TxtDiag").Text
                   Ui.Press(f, "CmdClose")
               End Sub)
        ' The path line must match the SystemFilePath value in use, and the company line must
        ' match the company read at the start.
        Assert.Contains("SystemFilePath = " & AModule1.SystemFilePath, diag)
        Assert.Contains("Company = Wattle Grove", diag)
        Fresh.Quit()
    End Sub

    ''' <summary>Job 7: Setup › Registration with a made-up key: the licence check refuses it and the program stays "Demo".</summary>
    <Fact>
    Public Sub RegistrationWithAnInventedKeyStaysUnregistered()
        Fresh.StartConnected()
        Dim status As String = ""
        Fresh.Menu("MnuReg", Ui.OnForm("RegOpts", Sub(f)
                                                      ' Register opens the key form, and its answer runs
                                                      ' before the status label is read, so the label
                                                      ' shows the result for that invented key.
                                                      Ui.Press(f, "CmdRegister")
                                                      status = Ui.Find(Of Label)(f, "LblStatus").Text
                                                      Ui.Press(f, "CmdClose")
                                                  End Sub),
                   Ui.OnForm("RegNbr", Sub(f)
                                           Ui.Find(Of TextBox)(f, "TxtKeyBox").Text = "ABCD-EFGH-1234"
                                           Ui.Press(f, "cmdValidateX")
                                           Ui.Press(f, "CmdOkay")
                                       End Sub))
        ' The refusal shows in three places: the status label, the run mode left at Demo and no
        ' user key kept.
        Assert.Equal("UNREGISTERED !", status)
        Assert.Equal("Demo", AModule1.sRunMode)
        Assert.Equal("", AModule1.UserKey)
        Fresh.Quit()
    End Sub

    ''' <summary>Job 8: File › Backup copies the data files, named -Backup-yyyyMMddHHmm, to the folder chosen in the save dialog.</summary>
    <Fact>
    Public Sub BackupCopiesTheDataFilesWithDatedNamesToTheChosenFolder()
        Dim data = Fresh.StartLinked()
        Dim target = Path.Combine(Fresh.Root, "Backups")
        ' The target folder must exist before the dialog points into it.
        Directory.CreateDirectory(target)
        ' Cancelled, the dialog copies nothing.
        Fresh.Menu("MnuBackup")
        Assert.False(Ui.Said("have been copied to"), String.Join(" | ", Ui.Messages))
        ' The path's last part is not a real file; the copies land in its folder, as the search
        ' below checks.
        Fresh.Menu("MnuBackup", Fresh.SaveAs(Path.Combine(target, "Please select a folder ... ")))
        Assert.True(Ui.Said("have been copied to"), String.Join(" | ", Ui.Messages))
        ' Single fails if the data set was copied twice or not at all.
        Dim copy = Directory.GetFiles(target, "MBDataSet-*-Backup-*.Txt").Single()
        ' The twelve digits are the yyyyMMddHHmm stamp: four for the year and two each for month,
        ' day, hour and minute.
        Assert.Matches("-Backup-\d{12}\.Txt$", copy)
        ' The copy must hold the same text as the live data-set file.
        Assert.Equal(File.ReadAllText(Fresh.DataFile(data, "MBDataSet")), File.ReadAllText(copy))
        Fresh.Quit()
    End Sub

    ''' <summary>Job 9: Esc on the main window closes it, writing WelnoVia.Ini, WelnoVia.MBX and MBDataSet.</summary>
    <Fact>
    Public Sub EscapeClosesTheProgramAndWritesTheSettingsFiles()
        Dim data = Fresh.StartLinked()
        ' The three files are deleted first, so finding them afterwards proves that closing wrote
        ' them.
        File.Delete(Path.Combine(data, "WelnoVia.Ini"))
        File.Delete(Path.Combine(data, "WelnoVia.MBX"))
        File.Delete(Fresh.DataFile(data, "MBDataSet"))
        Ui.Run(Sub()
                   Dim main = WelnoVia.My.MyProject.Forms.MainF
                   ' Escape goes straight to the form's key handling. The window being hidden
                   ' afterwards is the sign that it closed.
                   PressKey(main, Keys.Escape)
                   Assert.False(main.Visible)
               End Sub)
        ' The program has already closed through Escape, so the files are read directly with no
        ' further quit step.
        Assert.Contains("APIFileUID=" & AModule1.APIFileUID, File.ReadAllLines(Path.Combine(data, "WelnoVia.Ini")))
        Assert.Contains("SystemFileUsePath=ProgramData", File.ReadAllLines(Path.Combine(data, "WelnoVia.MBX")))
        Assert.Contains("DS-MemberBoxNbr=1", File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")))
    End Sub

    ''' <summary>Job 10: Help › Contents, F1, and the panels' Notes and Sample buttons go to the help viewer with no message; Sample leaves the help file as it was.</summary>
    <Fact>
    Public Sub HelpContentsF1AndTheNotesButtonsGoQuietlyToTheHelpViewer()
        Fresh.StartLinked()
        ' Help Contents is tried first and alone, so any message it raises fails the check before
        ' the panel buttons run.
        Fresh.Menu("MnuContents")
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub()
                   Dim main = WelnoVia.My.MyProject.Forms.MainF
                   PressKey(main, Keys.F1)
                   ' Each panel is opened, its notes or sample button is pressed, and the panel is
                   ' closed before the next one, so every button is clicked while its panel is
                   ' showing.
                   main.CmdReports.PerformClick()
                   main.Notes.PerformClick()
                   main.Sample.PerformClick()
                   main.CmdRptClose.PerformClick()
                   main.CmdEvents.PerformClick()
                   main.CmdGroupNotes.PerformClick()
                   main.CmdRptClose.PerformClick()
                   main.CmdData.PerformClick()
                   main.InvNotes.PerformClick()
                   main.CmdRptClose.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        ' The help file name must still end with the same file after Sample has been pressed.
        Assert.EndsWith("MBMHelp.chm", AModule1.HelpFileName)
        Fresh.Quit()
    End Sub

    ''' <summary>Reports/Groups/Invoices panels (issue 8, item 7): Select on the Groups and Invoices panels starts the option of the chosen row.</summary>
    <Fact>
    Public Sub TheGroupsAndInvoicesPanelsStartTheChosenRow()
        Fresh.StartLinked()
        Dim opened As String = ""
        Ui.Run(Sub()
                   Dim main = WelnoVia.My.MyProject.Forms.MainF
                   main.CmdEvents.PerformClick()
                   ' Row index 3 is the fourth option of each list. On a fresh sample with no
                   ' groups made, the Groups option gives the no-groups message checked below.
                   main.DGGroups.CurrentCell = main.DGGroups.Rows(3).Cells(0)
                   main.CmdSelectGroupOption.PerformClick()
                   main.CmdRptClose.PerformClick()
                   main.CmdData.PerformClick()
                   main.DGInvoices.CurrentCell = main.DGInvoices.Rows(3).Cells(0)
                   ' The Invoices option opens ItemListSetup. The report code is captured while
                   ' that form is open, as INVMIL, and then the form is closed.
                   main.InvSelect.PerformClick()
               End Sub, formAnswers:={Ui.OnForm("ItemListSetup", Sub(f)
                                                                   opened = AModule1.RptNo
                                                                   f.Close()
                                                               End Sub)})
        Assert.True(Ui.Said("There are no existing Groups"), String.Join(" | ", Ui.Messages))
        Assert.Equal("INVMIL", opened)
        Fresh.Quit()
    End Sub

    ''' <summary>Job 11: a report added to the favourites is shown alone, and Notes, Select and Remove act on it, not on the first report.</summary>
    <Fact>
    Public Sub AFavouriteReportIsShownAloneAndItsButtonsActOnIt()
        Fresh.StartLinked()
        Dim shown, rows As Integer
        Dim notesFor, selected, afterRemove As String
        Ui.Run(Sub()
                   Dim main = WelnoVia.My.MyProject.Forms.MainF
                   main.CmdReports.PerformClick()
                   ' Index 15 is the sixteenth report. CmdBtn2 adds it to the favourites, and
                   ' CmdBtn1 then shows only favourites, which leaves one row.
                   main.DGReports.CurrentCell = main.DGReports.Rows(15).Cells(0)
                   main.CmdBtn2.PerformClick()
                   main.CmdBtn1.PerformClick()
                   shown = main.DGReports.Rows.Count
                   ' With one row shown, row 0 is the favourite, so Notes and Select must report
                   ' its code RPTLST and not the code of the first report in the full list.
                   main.DGReports.CurrentCell = main.DGReports.Rows(0).Cells(0)
                   main.Notes.PerformClick()
                   notesFor = AModule1.RptNo
                   main.CmdSelect.PerformClick()
                   selected = AModule1.RptNo
                   ' Pressed again on the favourite, CmdBtn2 removes it: the grid goes back to all
                   ' TotalReports rows and CmdBtn1 reads Show again.
                   main.CmdBtn2.PerformClick()
                   rows = main.DGReports.Rows.Count
                   afterRemove = main.CmdBtn1.Text
               End Sub)
        Assert.Equal(1, shown)
        Assert.Equal("RPTLST", notesFor)
        Assert.Equal("RPTLST", selected)
        Assert.Equal(AModule1.TotalReports, rows)
        Assert.Equal("Show", afterRemove)
        Fresh.Quit()
    End Sub

    ''' <summary>Job 4: Preferences and Label Details values (and the remembered month) are written to WelnoVia.Ini at exit and read back at the next start.</summary>
    <Fact>
    Public Sub PreferencesAndLabelDetailsAreSavedAtExitAndReadBackAtTheNextStart()
        Dim data = Fresh.StartConnected()
        ' A subscription date written in words is refused at OK, and is not kept when the dialog is then cancelled.
        Fresh.Menu("MnuPrefs", Ui.OnForm("Preferences", Sub(f)
                                                            Ui.Find(Of TextBox)(f, "TxtSubDate").Text = "1 July 2026"
                                                            Ui.Press(f, "Exit_Renamed")
                                                            Ui.Press(f, "Command1")
                                                        End Sub))
        Assert.True(Ui.Said("Please enter a valid date"), String.Join(" | ", Ui.Messages))
        Assert.Equal("", AModule1.SubscriptionDate)
        Fresh.Menu("MnuPrefs", Ui.OnForm("Preferences", Sub(f)
                                                            Ui.Find(Of CheckBox)(f, "ChkBackup").Checked = True
                                                            Ui.Find(Of TextBox)(f, "TxtLblsRow").Text = "4"
                                                            ' Index 1 of the orientation list is the choice
                                                            ' saved as L below.
                                                            Ui.Find(Of ComboBox)(f, "CmbPO").SelectedIndex = 1
                                                            Ui.Find(Of TextBox)(f, "TxtServer").Text = "localhost"
                                                            Dim labels = Ui.Find(Of Button)(f, "CmdLabel")
                                                            ' The label button sits in a container on a tab
                                                            ' page. Its page is selected first because
                                                            ' PerformClick does nothing on a button that is not
                                                            ' visible.
                                                            Ui.Find(Of TabControl)(f, "TabControl1").SelectedTab = CType(labels.Parent.Parent, TabPage)
                                                            labels.PerformClick()
                                                            Ui.Press(f, "Exit_Renamed")
                                                        End Sub),
                   Ui.OnForm("PrefLabels", Sub(f)
                                               Ui.Find(Of RadioButton)(f, "OptCentre").Checked = True
                                               Ui.Find(Of TextBox)(f, "TxtLblColWidth").Text = "7.5"
                                               Ui.Press(f, "Exit_Renamed")
                                           End Sub))
        ' The remembered month is set directly, since no dialog here sets it, so its value 5 can
        ' be checked after the restart.
        AModule1.FirstMthIndex = 5
        Fresh.Quit()
        Dim ini = File.ReadAllLines(Path.Combine(data, "WelnoVia.Ini"))
        Assert.Contains("AskForBackup=True", ini)
        Assert.Contains("LblsPerRow=4", ini)
        Assert.Contains("LblOrientation=L", ini)
        Assert.Contains("LblAlignment=C", ini)
        Assert.Contains("APIServerName=localhost", ini)
        ' Every value is reset to something other than what was saved, so each match after the
        ' restart can only come from reading the Ini back.
        AModule1.AskForBackup = False : AModule1.LblsPerRow = 3 : AModule1.LblOrientation = "P"
        AModule1.LblAlignment = "L" : AModule1.LblColWidth = 0 : AModule1.APIServerName = "" : AModule1.FirstMthIndex = 0
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show())
        Assert.True(AModule1.AskForBackup)
        Assert.Equal(4, CInt(AModule1.LblsPerRow))
        Assert.Equal("L", AModule1.LblOrientation)
        Assert.Equal("C", AModule1.LblAlignment)
        ' The Ini text was never checked for 7.5, so this read-back alone shows that the column
        ' width survives.
        Assert.Equal(7.5, CDbl(AModule1.LblColWidth))
        Assert.Equal("localhost", AModule1.APIServerName)
        Assert.Equal(5, CInt(AModule1.FirstMthIndex))
        Fresh.Quit()
    End Sub

    ''' <summary>Job 4: a central system-file folder chosen in Preferences removes its group lock file and holds the data files read at the next start.</summary>
    <Fact>
    Public Sub ACentralSystemFolderHoldsTheDataFilesAndItsLockFileCanBeRemoved()
        Dim data = Fresh.StartLinked()
        Dim central = Path.Combine(Fresh.Root, "Central")
        Directory.CreateDirectory(central)
        ' An empty lock file is enough, because the test checks only that it exists before and is
        ' gone after.
        File.WriteAllText(Path.Combine(central, "GroupsInUse.Txt"), "")
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.MnuPrefs.PerformClick(), msgAnswer:=DialogResult.Yes,
               formAnswers:={Ui.OnForm("Preferences", Sub(f)
                                                          Ui.Find(Of RadioButton)(f, "OptCentral").Checked = True
                                                          ' The folder is written straight into the label text
                                                          ' rather than picked, and SystemFilePath must then
                                                          ' equal it.
                                                          Ui.Find(Of Label)(f, "LblCentral").Text = central
                                                          Ui.Find(Of CheckBox)(f, "ChkGroupLock").Checked = True
                                                          Ui.Press(f, "Exit_Renamed")
                                                      End Sub)})
        ' Ticking the group-lock box asks for confirmation; with Yes as the answer, the lock file
        ' is deleted.
        Assert.True(Ui.Said("Are you sure no-one is using the Groups feature"), String.Join(" | ", Ui.Messages))
        Assert.Equal(central, AModule1.SystemFilePath)
        Assert.False(File.Exists(Path.Combine(central, "GroupsInUse.Txt")))
        Fresh.Quit()
        Assert.Contains("SystemFileCentralPath=" & central, File.ReadAllLines(Path.Combine(data, "WelnoVia.MBX")))
        ' The data set in the data folder is removed and the two globals are reset, so the restart
        ' can only get member type 1 from the central folder.
        File.Delete(Fresh.DataFile(data, "MBDataSet"))
        AModule1.GotCompanyInfo = False
        AModule1.MemberBoxNbr = 0
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show())
        Assert.Equal(central, AModule1.SystemFilePath)
        Assert.Equal(1, CInt(AModule1.MemberBoxNbr))
        ' No data set appears in the data folder afterwards, which shows the start did not write
        ' one there.
        Assert.Empty(Directory.GetFiles(data, "MBDataSet-*"))
        Fresh.Quit()
    End Sub

    ''' <summary>Job 1: Network Library at the server name from Preferences (localhost here), remembered and reconnected at the next start.</summary>
    <Fact>
    Public Sub NetworkLibraryConnectsAtTheServerNameFromPreferencesAndAgainAtTheNextStart()
        Dim data = Fresh.StartConnected()
        Fresh.Menu("MnuPrefs", Ui.OnForm("Preferences", Sub(f)
                                                            Ui.Find(Of TextBox)(f, "TxtServer").Text = "localhost"
                                                            Ui.Press(f, "Exit_Renamed")
                                                        End Sub))
        ' GotCompanyInfo is cleared so that its being True after the connection test comes from
        ' that test alone.
        AModule1.GotCompanyInfo = False
        Fresh.Menu("MnuData", Ui.OnForm("DataSource", Sub(f)
                                                          Ui.Find(Of RadioButton)(f, "OptNetwork").Checked = True
                                                          Ui.Find(Of ListBox)(f, "LstFiles").SelectedIndex = 0
                                                          ' CmdTest connects to the first listed file over the
                                                          ' network at the server name just saved. The success
                                                          ' message and the host of APIDataFile confirm both.
                                                          Ui.Press(f, "CmdTest")
                                                          Ui.Press(f, "Exit_Renamed")
                                                      End Sub))
        Assert.True(Ui.Said("Successful connection to"), String.Join(" | ", Ui.Messages))
        Assert.True(AModule1.GotCompanyInfo)
        Assert.Equal("N", AModule1.APILocation)
        Assert.Equal("localhost", AModule1.APIDataFile.Uri.Host)
        Fresh.Quit()
        Assert.Contains("APILocation=N", File.ReadAllLines(Path.Combine(data, "WelnoVia.Ini")))
        ' The flag is cleared again, so the restart must reconnect by itself: no message, company
        ' info read, and the status bar's second panel naming a network file.
        AModule1.GotCompanyInfo = False
        Dim status As String = ""
        Ui.Run(Sub()
                   WelnoVia.My.MyProject.Forms.MainF.Show()
                   status = WelnoVia.My.MyProject.Forms.MainF.StatusBar1.Panels(1).Text
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.True(AModule1.GotCompanyInfo)
        Assert.Equal("Network file", status)
        Fresh.Quit()
    End Sub

    ''' <summary>Job 6: Setup › Member Print Sequence saves DS-MemberSequence, read back at the next start and shown in that order.</summary>
    <Fact>
    Public Sub MemberPrintSequenceIsSavedInTheDataSetAndShownInItsOrderAtTheNextStart()
        Dim data = Fresh.StartLinked()
        Ui.Run(Sub()
                   WelnoVia.My.MyProject.Forms.MainF.MnuMBSeq.PerformClick()
                   Dim f = Application.OpenForms("FilterSeq")
                   Dim list = Ui.Find(Of ListBox)(f, "LstSeq")
                   ' Life Member starts third in the list. Two Up presses bring it to the top,
                   ' giving 3,1,2,4,5,6 in member-type numbers.
                   list.SelectedIndex = list.FindStringExact("Life Member")
                   Ui.Press(f, "CmdUp")
                   Ui.Press(f, "CmdUp")
                   Ui.Find(Of CheckBox)(f, "ChkUseSeq").Checked = True
                   Ui.Press(f, "CmdOkay")
               End Sub)
        Assert.Contains("DS-MemberSequence=3,1,2,4,5,6", File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")))
        Fresh.Quit()
        ' The sequence is cleared in memory, so the value seen after the restart comes from the
        ' data-set file.
        AModule1.MemberSequence = ""
        AModule1.GotCompanyInfo = False
        Dim first As String = ""
        Ui.Run(Sub()
                   WelnoVia.My.MyProject.Forms.MainF.Show()
                   WelnoVia.My.MyProject.Forms.MainF.MnuMBSeq.PerformClick()
                   Dim f = Application.OpenForms("FilterSeq")
                   ' The first list item and the ticked Use box both show that the saved sequence
                   ' was applied when the form was filled.
                   first = Ui.Find(Of ListBox)(f, "LstSeq").Items(0).ToString()
                   Assert.True(Ui.Find(Of CheckBox)(f, "ChkUseSeq").Checked)
                   Ui.Press(f, "Cancel")
               End Sub)
        Assert.Equal("3,1,2,4,5,6", AModule1.MemberSequence)
        Assert.Equal("Life Member", first)
        ' The next member report, the Member List grouped by member type, follows the sequence.
        Dim folder = Path.Combine(Fresh.Root, "Print")
        ' The report written here must be the only file in this folder, so Single finds it.
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", folder)
        Fresh.Menu("RptMBList",
                   Fresh.Pick("FilterCSL1", "OptList"),
                   Fresh.ListLevel("Member Type"),
                   Fresh.Output("OptPreview"))
        Dim rows = File.ReadAllLines(Directory.GetFiles(folder).Single())
        ' Skipping the column-heading row and the line after it leaves the first member, who must
        ' be of the first type in the sequence.
        Assert.Equal("Life Member", rows.SkipWhile(Function(r) Not r.StartsWith("Last Name")).Skip(2).First())
        Fresh.Quit()
    End Sub

    ''' <summary>Jobs 4 and 1: with "Show login" set, the next start asks for the login (LoginDetails) and connects with it.</summary>
    <Fact>
    Public Sub WithShowLoginTheNextStartAsksForTheLoginAndConnectsWithIt()
        Dim data = Fresh.StartConnected()
        Fresh.Menu("MnuPrefs", Ui.OnForm("Preferences", Sub(f)
                                                            Ui.Find(Of CheckBox)(f, "ChkLogin").Checked = True
                                                            Ui.Press(f, "Exit_Renamed")
                                                        End Sub))
        Fresh.Quit()
        ' A ticked box is saved as -1, the value True takes as a number.
        Assert.Contains("ShowLogin=-1", File.ReadAllLines(Path.Combine(data, "WelnoVia.Ini")))
        AModule1.GotCompanyInfo = False
        ' With the user ID cleared, the login form still shows Administrator, and an empty
        ' password with OK connects without any message.
        AModule1.APIUserID = ""
        Dim user As String = ""
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show(),
               formAnswers:={Ui.OnForm("LoginDetails", Sub(f)
                                                           user = Ui.Find(Of TextBox)(f, "APIUser_ID").Text
                                                           Ui.Find(Of TextBox)(f, "APIUserPW").Text = ""
                                                           Ui.Press(f, "CmdOkay")
                                                       End Sub)})
        Assert.Empty(Ui.Messages)
        Assert.Equal("Administrator", user)
        Assert.True(AModule1.GotCompanyInfo)
        Fresh.Quit()
    End Sub

    ''' <summary>Job 3: Linked Items › Exclude writes the EX- line, and the next report (after one run before it) leaves that type out.</summary>
    <Fact>
    Public Sub AnExcludedMemberTypeIsSavedAndDropsOutOfTheNextReport()
        Dim data = Fresh.StartLinked()
        ' The first run, before the exclusion, counts 10 members; it is also the earlier run that
        ' the next report follows.
        Assert.Contains("10 Members sorted by Member Name", MemberSettingsReport("Before"))
        Fresh.Menu("MnuLinks", Ui.OnForm("LinkedItems", Sub(f)
                                                            Ui.Press(f, "CmdExcluse")
                                                            Ui.Press(f, "CmdOkay")
                                                        End Sub),
                   Ui.OnForm("ExcludeMbrs", Sub(f)
                                                Dim types = Ui.Find(Of CheckedListBox)(f, "LstMembers")
                                                ' FindStringExact returns -1 for an absent name, and
                                                ' SetItemChecked would then fail, so Junior must be
                                                ' listed.
                                                types.SetItemChecked(types.FindStringExact("Junior"), True)
                                                Ui.Press(f, "Exit_Renamed")
                                            End Sub))
        Assert.Contains("EX-Junior", File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")))
        Dim rows = MemberSettingsReport("After")
        Fresh.Quit()
        ' Excluding Junior takes two cards out, so 10 becomes 8, and neither of the two junior
        ' names appears in any line.
        Assert.Contains("8 Members sorted by Member Name", rows)
        Assert.DoesNotContain(rows, Function(r) r.Contains("Linh") Or r.Contains("Minh"))
    End Sub

    ''' <summary>Reports › Member Settings of the first list, printed to a print folder of that name; its lines, trimmed.</summary>
    Private Shared Function MemberSettingsReport(folder As String) As String()
        ' Each call prints into its own folder, so the single file found there is this run's
        ' report.
        Dim print = Path.Combine(Fresh.Root, folder)
        Environment.SetEnvironmentVariable("WELNOVIA_PRINT_FOLDER", print)
        Fresh.Menu("RptMBSet",
                   Ui.OnForm("FilterCSHST", Sub(f) Ui.Press(f, "Exit_Renamed")),
                   Fresh.Output("OptPreview"),
                   Ui.OnForm("FilterTickBoxes", Sub(f)
                                                    ' Only the first entry of the field list is ticked
                                                    ' before OK.
                                                    Ui.Find(Of CheckedListBox)(f, "LstGroup").SetItemChecked(0, True)
                                                    Ui.Press(f, "Exit_Renamed")
                                                End Sub))
        ' Lines are trimmed so the matches do not depend on leading or trailing spaces.
        Return File.ReadAllLines(Directory.GetFiles(print).Single()).Select(Function(r) r.Trim()).ToArray()
    End Function

    ''' <summary>A key pressed on a form: its KeyDown handlers run as for a key typed on it.</summary>
    Private Shared Sub PressKey(f As Form, key As Keys)
        ' OnKeyDown is protected on Control, so it is reached by reflection. Calling it on the
        ' form raises the form's KeyDown event, which runs its handlers as a typed key would.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub
End Class
