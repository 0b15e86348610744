Imports System.Windows.Forms
Public Class ZzH11Try
    <Fact>
    Public Sub Charges()
        Fresh.StartLinked()
        Dim log As New List(Of String)
        Dim target = Path.Combine(Fresh.Root, "mch.xlsx")
        Dim tick = Sub(l As CheckedListBox, names As String())
                       For i = 0 To l.Items.Count - 1
                           log.Add("item " & l.Items(i).ToString())
                           If names.Contains(l.Items(i).ToString()) Then l.SetItemChecked(i, True)
                       Next
                   End Sub
        Fresh.Menu("RptMBCharges", Ui.OnForm("DateRangeMth", Sub(f)
                                                                For Each c In {"CmbFinYear", "FromMth", "ToMth"}
                                                                    Dim cb = Ui.Find(Of ComboBox)(f, c)
                                                                    log.Add(c & ": " & String.Join(",", cb.Items.Cast(Of Object)()) & " sel=" & cb.SelectedIndex)
                                                                Next
                                                                Ui.Find(Of ComboBox)(f, "CmbFinYear").SelectedIndex = 1
                                                                Ui.Find(Of ComboBox)(f, "FromMth").SelectedIndex = 0
                                                                Ui.Find(Of ComboBox)(f, "ToMth").SelectedIndex = 5
                                                                Ui.Press(f, "CmdOkay")
                                                            End Sub),
                   Ui.OnForm("FilterCSL1", Sub(f)
                                               Ui.Find(Of RadioButton)(f, "OptList").Checked = True
                                               Ui.Press(f, "Exit_Renamed")
                                           End Sub),
                   Ui.OnForm("FilterMCH", Sub(f)
                                              tick(Ui.Find(Of CheckedListBox)(f, "MemberList"), {"Full Member", "Junior"})
                                              tick(Ui.Find(Of CheckedListBox)(f, "ItemList"), {"Full Membership", "Junior Membership", "Club Polo Shirt"})
                                              Ui.Press(f, "Exit_Renamed")
                                          End Sub),
                   Ui.OnForm("FilterMCH1", Sub(f) Ui.Press(f, "Exit_Renamed")), GroupReportTests.Output("OptExcel"), Fresh.SaveAs(target))
        log.AddRange(Ui.Messages)
        log.Add("from " & WelnoVia.AModule1.FromDateX & " to " & WelnoVia.AModule1.ToDateX)
        For Each fl In Directory.GetFiles(Fresh.Root)
            log.Add(fl) : log.AddRange(File.ReadAllLines(fl))
        Next
        IO.File.WriteAllLines("/tmp/h11-try.txt", log)
        Fresh.Quit()
    End Sub
End Class
