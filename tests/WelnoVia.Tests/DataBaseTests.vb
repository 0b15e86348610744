Imports System.Windows.Forms
Imports WelnoVia

''' <summary>DataBase jobs: Data Dictionary (DataSpecs) and Data Values, the MBDataBase file and the DataBaseInUse lock.</summary>
Public Class DataBaseTests
    ''' <summary>Adds a field in the open Data Dictionary: type 0 Date, 1 Number, 2 Text, 3 Yes/No.</summary>
    Private Shared Sub AddField(f As Form, name As String, type As Integer, values As String)
        ' Add starts a new field, the three inputs fill it in, and Update saves it. The type index
        ' follows the combo's order given in the summary.
        Ui.Press(f, "CmdAdd")
        Ui.Find(Of TextBox)(f, "TxtFld").Text = name
        Ui.Find(Of ComboBox)(f, "CmbTypes").SelectedIndex = type
        Ui.Find(Of TextBox)(f, "TxtValues").Text = values
        Ui.Press(f, "CmdUpdate")
    End Sub

    ''' <summary>
    ''' Row is zero-based. In the tests below, row n holds the field with the n-th lowest number
    ''' still present.
    ''' </summary>
    Private Shared Sub PickRow(f As Form, row As Integer)
        Dim grid = Ui.Find(Of DataGridView)(f, "DG")
        ' Setting CurrentCell is what makes the row the one that Change and Delete act on.
        grid.CurrentCell = grid.Rows(row).Cells(0)
    End Sub

    ''' <summary>Clicks a MainF menu item with every Yes/No question answered Yes.</summary>
    Private Shared Sub MenuYes(name As String, ParamArray answers() As Ui.Answer)
        ' CallByName reads the MainF property of that name, so the menu is picked by its control
        ' name.
        Ui.Run(Sub() CType(CallByName(WelnoVia.My.MyProject.Forms.MainF, name, CallType.Get), ToolStripMenuItem).PerformClick(), msgAnswer:=DialogResult.Yes, formAnswers:=answers)
    End Sub

    ''' <summary>Defines Colour (text, field 1) and Locker (number 1-100, field 2), then enters Locker 5 on the first member and Colour Red on the second; returns their UIDs.</summary>
    Private Shared Function ColourAndLocker() As String()
        Fresh.Menu("MnuSpecs", Ui.OnForm("DataSpecs", Sub(f)
                                                          AddField(f, "Colour", 2, "")
                                                          AddField(f, "Locker", 1, "1-100")
                                                          Ui.Press(f, "Exit_Renamed")
                                                      End Sub))
        Dim uids(1) As String
        Fresh.Menu("MnuDBValues", Ui.OnForm("DataValues", Sub(f)
                                                              Dim grid = Ui.Find(Of DataGridView)(f, "DG")
                                                              ' Cell columns follow the field numbers, so Cells(1)
                                                              ' is Colour (field 1) and Cells(2) is Locker (field
                                                              ' 2). Row 0 and row 1 are the first two members.
                                                              grid.Rows(0).Cells(2).Value = "5"
                                                              grid.Rows(1).Cells(1).Value = "Red"
                                                              ' The member UID is read from the column named
                                                              ' "UID", so the expected DV lines can be built
                                                              ' without knowing the member data.
                                                              uids(0) = CStr(grid.Rows(0).Cells("UID").Value)
                                                              uids(1) = CStr(grid.Rows(1).Cells("UID").Value)
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub))
        Return uids
    End Function

    <Fact>
    Public Sub DataDictionaryAddsChangesAndDeletesFields()
        Dim data = Fresh.StartLinked()
        Dim locked As Boolean
        MenuYes("MnuSpecs", Ui.OnForm("DataSpecs", Sub(f)
                                                       ' Checked from inside the open form, so this proves
                                                       ' the lock exists while the Data Dictionary is open.
                                                       ' The later assertion proves it is gone after Exit.
                                                       locked = File.Exists(Path.Combine(data, "DataBaseInUse.Txt"))
                                                       AddField(f, "Joined", 0, "")
                                                       AddField(f, "Locker", 1, "1-100")
                                                       AddField(f, "Colour", 2, "Red,Green")
                                                       ' Row 2 is Colour, the third field added; Change
                                                       ' plus new values replaces its list.
                                                       PickRow(f, 2)
                                                       Ui.Press(f, "CmdChange")
                                                       Ui.Find(Of TextBox)(f, "TxtValues").Text = "Red,Green,Blue"
                                                       Ui.Press(f, "CmdUpdate")
                                                       ' Row 1 is Locker. Delete is then confirmed by
                                                       ' Update, with the Yes/No question answered Yes by
                                                       ' MenuYes.
                                                       PickRow(f, 1)
                                                       Ui.Press(f, "CmdDelete")
                                                       Ui.Press(f, "CmdUpdate")
                                                       Ui.Press(f, "Exit_Renamed")
                                                   End Sub))
        Assert.True(locked)
        Assert.False(File.Exists(Path.Combine(data, "DataBaseInUse.Txt")))
        ' Fields are not renumbered after a delete: Joined keeps 1 and Colour keeps 3. Each line
        ' is DD=number~name~type letter (D date, N number, T text), plus ~values only when a list
        ' or range was given.
        Assert.Equal({"DD=1~Joined~D", "DD=3~Colour~T~Red,Green,Blue"}, File.ReadAllLines(Fresh.DataFile(data, "MBDataBase")))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub DataDictionaryLockIsMadeInTheSharedFolderAndGoesOnCancel()
        Fresh.StartLinked()
        Dim central = Path.Combine(Fresh.Root, "Central")
        Directory.CreateDirectory(central)
        ' With SystemFileCentral set, the lock is expected in SystemFilePath instead of the data
        ' folder.
        Ui.Run(Sub()
                   AModule1.SystemFileCentral = True
                   AModule1.SystemFilePath = central
               End Sub)
        Dim locked As Boolean
        Fresh.Menu("MnuSpecs", Ui.OnForm("DataSpecs", Sub(f)
                                                          locked = File.Exists(Path.Combine(central, "DataBaseInUse.Txt"))
                                                          ' Cancel, not Exit, must still remove the lock.
                                                          Ui.Press(f, "CmdCancel")
                                                      End Sub))
        Assert.True(locked)
        Assert.False(File.Exists(Path.Combine(central, "DataBaseInUse.Txt")))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub DataValuesAreSavedAndShownAgain()
        Dim data = Fresh.StartLinked()
        Dim uids = ColourAndLocker()
        ' DD lines come first, then DV=member UID~field number~value. A field left empty for a
        ' member writes no DV line.
        Assert.Equal({"DD=1~Colour~T", "DD=2~Locker~N~1-100", "DV=" & uids(0) & "~2~5", "DV=" & uids(1) & "~1~Red"},
                     File.ReadAllLines(Fresh.DataFile(data, "MBDataBase")))
        Dim shown As New List(Of String)
        Dim uid As String = Nothing
        Fresh.Menu("MnuDBValues", Ui.OnForm("DataValues", Sub(f)
                                                              Dim grid = Ui.Find(Of DataGridView)(f, "DG")
                                                              shown.Add(CStr(grid.Rows(0).Cells(2).Value))
                                                              shown.Add(CStr(grid.Rows(1).Cells(1).Value))
                                                              ' The last grid row gets a Colour value, and its UID
                                                              ' is kept so the saved line can be checked.
                                                              grid.Rows(grid.Rows.Count - 1).Cells(1).Value = "Blue"
                                                              uid = CStr(grid.Rows(grid.Rows.Count - 1).Cells("UID").Value)
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub))
        ' The last member's stored value is shown, and kept when OK is pressed again.
        Fresh.Menu("MnuDBValues", Ui.OnForm("DataValues", Sub(f)
                                                              Dim grid = Ui.Find(Of DataGridView)(f, "DG")
                                                              shown.Add(CStr(grid.Rows(grid.Rows.Count - 1).Cells(1).Value))
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub))
        ' Shown are the two values from the first session and the last member's Blue.
        Assert.Equal({"5", "Red", "Blue"}, shown)
        Assert.Contains("DV=" & uid & "~1~Blue", File.ReadAllLines(Fresh.DataFile(data, "MBDataBase")))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub DataValuesTakesAListedTextAndADateWithoutEndlessWriteBacks()
        ' Without the mend each value written back raised the change again until the stack overflowed.
        Dim data = Fresh.StartLinked()
        Fresh.Menu("MnuSpecs", Ui.OnForm("DataSpecs", Sub(f)
                                                          AddField(f, "Style", 2, "Stroke,Bow")
                                                          AddField(f, "Joined", 0, "")
                                                          Ui.Press(f, "Exit_Renamed")
                                                      End Sub))
        Dim uid As String = Nothing
        Fresh.Menu("MnuDBValues", Ui.OnForm("DataValues", Sub(f)
                                                              Dim grid = Ui.Find(Of DataGridView)(f, "DG")
                                                              grid.Rows(0).Cells(1).Value = "Stroke"
                                                              ' The date typed as 1/3/27 is expected on file as
                                                              ' 01032027: each part widened to two digits and the
                                                              ' year to four, in the order typed.
                                                              grid.Rows(0).Cells(2).Value = "1/3/27"
                                                              uid = CStr(grid.Rows(0).Cells("UID").Value)
                                                              Ui.Press(f, "Exit_Renamed")
                                                          End Sub))
        ' The lock being gone shows that Exit completed and released the DataBaseInUse file.
        Assert.False(File.Exists(Path.Combine(data, "DataBaseInUse.Txt")))
        Assert.Equal({"DD=1~Style~T~Stroke,Bow", "DD=2~Joined~D", "DV=" & uid & "~1~Stroke", "DV=" & uid & "~2~01032027"},
                     File.ReadAllLines(Fresh.DataFile(data, "MBDataBase")))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub DataValuesWithNoFieldsSaysSo()
        Fresh.StartLinked()
        ' With no DD lines the form is not expected to open, only this message.
        Fresh.Menu("MnuDBValues")
        Assert.True(Ui.Said("No Data fields exist yet - please add fields to the Data Dictionary"), String.Join(" | ", Ui.Messages))
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub DeletingAFieldDeletesItsValues()
        Dim data = Fresh.StartLinked()
        Dim uids = ColourAndLocker()
        ' The Yes/No question raised by deleting a field that holds values is answered Yes.
        MenuYes("MnuSpecs", Ui.OnForm("DataSpecs", Sub(f)
                                                       ' Row 1 is Locker (field 2). Its DV line for the
                                                       ' first member must go with it, while Colour keeps
                                                       ' number 1 and the second member's Red.
                                                       PickRow(f, 1)
                                                       Ui.Press(f, "CmdDelete")
                                                       Ui.Press(f, "CmdUpdate")
                                                       Ui.Press(f, "Exit_Renamed")
                                                   End Sub))
        Assert.Equal({"DD=1~Colour~T", "DV=" & uids(1) & "~1~Red"}, File.ReadAllLines(Fresh.DataFile(data, "MBDataBase")))
        Fresh.Quit()
    End Sub
End Class
