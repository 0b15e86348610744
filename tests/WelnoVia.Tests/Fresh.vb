Imports System.Windows.Forms
Imports Newtonsoft.Json.Linq

''' <summary>
''' A fresh working folder for a test: the program's "C:\ProgramData\MembershipManager2" lies below it,
''' and the stand-ins' company library is a copy of the sample inside it.
''' </summary>
Public Module Fresh
    Public Root As String

    ''' <summary>Makes the folder, changes into it and returns the program's data folder inside it.</summary>
    Public Function Folder() As String
        Quit()
        NewProcessState()
        Root = Path.Combine(Path.GetTempPath(), "welnovia-test-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim library = Path.Combine(Root, "Library")
        Directory.CreateDirectory(library)
        Dim sample = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Library")
        For Each f In Directory.GetFiles(sample)
            File.Copy(f, Path.Combine(library, Path.GetFileName(f)))
        Next
        Environment.SetEnvironmentVariable("MYOB_LIBRARY_PATH", library)
        Environment.CurrentDirectory = Root
        WelnoVia.AModule1.GotCompanyInfo = False
        Return Path.Combine(Root, "C:", "ProgramData", "MembershipManager2")
    End Function

    ''' <summary>The MYOB Connection window answered: the sample file chosen, tested with the password, closed.</summary>
    Public Function Connect(Optional password As String = "") As Ui.Answer
        Return Ui.OnForm("DataSource", Sub(f)
                                           Dim files = Ui.Find(Of ListBox)(f, "LstFiles")
                                           files.SelectedIndex = 0
                                           Ui.Find(Of TextBox)(f, "APIUserPW").Text = password
                                           Ui.Press(f, "CmdTest")
                                           Ui.Press(f, "Exit_Renamed")
                                       End Sub)
    End Function

    ''' <summary>
    ''' The program's modules hold its state; they are set as a new process would have them: their
    ''' fields cleared and their initialisers run again.
    ''' </summary>
    Private Sub NewProcessState()
        Dim modules = GetType(WelnoVia.MainF).Assembly.GetTypes().Where(Function(t) t.Namespace = "WelnoVia" AndAlso t.IsDefined(GetType(Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute), False))
        For Each t In modules
            For Each f In t.GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Where(Function(x) Not x.IsLiteral AndAlso Not x.IsInitOnly)
                f.SetValue(Nothing, Nothing)
            Next
            If t.TypeInitializer IsNot Nothing Then t.TypeInitializer.Invoke(Nothing, Nothing)
        Next
    End Sub

    ''' <summary>Starts the program on a fresh folder and connects the sample company file, first changed by company if given.</summary>
    Public Function StartConnected(Optional company As Action(Of JObject) = Nothing) As String
        Dim data = Folder()
        If company IsNot Nothing Then ChangeCompany(company)
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show(), formAnswers:={Connect()})
        Return data
    End Function

    ''' <summary>Closes the program and starts it again on the same folder, as a new process: it connects the file it saved.</summary>
    Public Sub Restart()
        Quit()
        NewProcessState()
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show())
    End Sub

    ''' <summary>Changes the test's copy of the company file, as a user would in AccountRight; its date texts are kept as they stand.</summary>
    Public Sub ChangeCompany(change As Action(Of JObject))
        Dim file = Directory.GetFiles(Path.Combine(Root, "Library"), "*.json").First()
        Dim company As JObject
        Using reader As New Newtonsoft.Json.JsonTextReader(New StreamReader(file)) With {.DateParseHandling = Newtonsoft.Json.DateParseHandling.None}
            company = JObject.Load(reader)
        End Using
        change(company)
        IO.File.WriteAllText(file, company.ToString())
    End Sub

    ''' <summary>
    ''' Starts the program connected to the sample file and sets Setup › Linked Items as a user does:
    ''' the member type is the customer custom list 1 ("Member Type"). Returns the data folder.
    ''' </summary>
    Public Function StartLinked(Optional company As Action(Of JObject) = Nothing) As String
        Dim data = StartConnected(company)
        Menu("MnuLinks", Ui.OnForm("LinkedItems", Sub(f)
                                                        Ui.Find(Of ComboBox)(f, "CmbDefine1").SelectedIndex = 0
                                                        Ui.Press(f, "CmdOkay")
                                                    End Sub))
        Return data
    End Function

    ''' <summary>Clicks a menu item of MainF (by its name) with the answers given for the windows it opens.</summary>
    Public Sub Menu(name As String, ParamArray answers() As Ui.Answer)
        Ui.Run(Sub()
                   Dim main = WelnoVia.My.MyProject.Forms.MainF
                   Dim item = main.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                   CType(item.GetValue(main), ToolStripMenuItem).PerformClick()
               End Sub, formAnswers:=answers)
    End Sub

    ''' <summary>A data file of the program's own, in its data folder (e.g. "MBGroups" gives MBGroups-&lt;ID&gt;.Txt).</summary>
    Public Function DataFile(data As String, prefix As String) As String
        Return Directory.GetFiles(data, prefix & "-*").First()
    End Function

    ''' <summary>Answers a file dialog as a user does, on the program's own thread: the path typed as the file name, then Save pressed.</summary>
    Public Function SaveAs(fileName As String) As Ui.Answer
        Return Function(f As Form)
                   If f.GetType().FullName <> "System.Windows.Forms.CommonDialog+DialogForm" Then Return False
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   CType(f.AcceptButton, Button).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>PrintOptions answered with the output choice named (OptPrinter, OptPreview, OptExcel, OptPDF).</summary>
    Public Function Output(choice As String) As Ui.Answer
        Return Pick("PrintOptions", choice)
    End Function

    ''' <summary>The form of that name answered with the option button named checked, then OK (Exit_Renamed).</summary>
    Public Function Pick(name As String, choice As String) As Ui.Answer
        Return Ui.OnForm(name, Sub(f)
                                   Ui.Find(Of RadioButton)(f, choice).Checked = True
                                   Ui.Press(f, "Exit_Renamed")
                               End Sub)
    End Function

    ''' <summary>FilterCSLList answered with the custom list of that name as the first level.</summary>
    Public Function ListLevel(list As String) As Ui.Answer
        Return Ui.OnForm("FilterCSLList", Sub(f)
                                              Dim lists = Ui.Find(Of ComboBox)(f, "CmbList1")
                                              lists.SelectedIndex = lists.FindStringExact(list)
                                              Ui.Press(f, "Exit_Renamed")
                                          End Sub)
    End Function

    ''' <summary>DateRangeMth answered with a financial year (e.g. "Year ending June 2027") and its months.</summary>
    Public Function Months(year As String, fromMonth As String, toMonth As String) As Ui.Answer
        Return Ui.OnForm("DateRangeMth", Sub(f)
                                             Dim years = Ui.Find(Of ComboBox)(f, "CmbFinYear")
                                             years.SelectedIndex = years.FindStringExact(year)
                                             Ui.Find(Of ComboBox)(f, "FromMth").Text = fromMonth
                                             Ui.Find(Of ComboBox)(f, "ToMth").Text = toMonth
                                             Ui.Press(f, "CmdOkay")
                                         End Sub)
    End Function

    ''' <summary>Closes the program as File › Exit does (the settings files are written).</summary>
    Public Sub Quit()
        Ui.Run(Sub()
                   ' What a test left open (after a failure) is closed too, so the next test starts anew.
                   For Each f In Application.OpenForms.Cast(Of Form)().Reverse().Where(Function(x) Not x.InvokeRequired).ToList()
                       f.DialogResult = DialogResult.Cancel
                       f.Close()
                   Next
                   ' As at a new start of the program, every form's default instance is made anew.
                   Dim forms = WelnoVia.My.MyProject.Forms
                   For Each p In forms.GetType().GetProperties().Where(Function(x) GetType(Form).IsAssignableFrom(x.PropertyType))
                       Dim f = forms.GetType().GetField("m_" & p.Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                       If f IsNot Nothing AndAlso f.GetValue(forms) IsNot Nothing Then p.SetValue(forms, Nothing)
                   Next
               End Sub)
    End Sub
End Module
