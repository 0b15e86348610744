''' <summary>
''' Options for the Member Associates report (ReportASSOC). PrimaryAssoc is "P" for primary
''' members each followed by their associates, or "A" for associates each followed by their
''' primary members; the caller reads it before disposing the form. The output choice is then
''' made through PrintOptions, which sets PrintToFile and OutputFileAction.
''' </summary>
Friend Class FilterAssoc

    Public PrimaryAssoc As String

    Private Sub FilterAssoc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Closing by Cancel, Escape or the window's X leaves ExitOkay False.
        ExitOkay = False
        ' Primary to Associate is the default, as the report falls back to "P".
        OptPrimary.Checked = True
        If RptFormat = "A" Then OptAssoc.Checked = True
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        PrimaryAssoc = "P"
        If OptAssoc.Checked Then PrimaryAssoc = "A"

        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        ' PrintOptions sets ExitOkay. If it is False, this dialog stays open for another try.
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Me.Close()
    End Sub

End Class
