''' <summary>
''' Member Emails (ReportEMAIL), the step after FilterEmail: the text of the email and an optional
''' file to attach. Sets EmailSubjectText, EmailBodyText, EmailAll (-1 to send to every selected
''' member without asking for each one, 0 to confirm each), EmailAttachFile (-1 to attach a file,
''' 0 for none) and, with an attachment, EmailPathName (the folder, ending with its separator,
''' since the report joins it straight to the name) and EmailFileName; and ExitOkay.
''' </summary>
Friend Class FilterEmailTxt

    Private Sub FilterEmailTxt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Closing by Cancel, Escape or the window's X leaves ExitOkay False.
        ExitOkay = False
        ' The text of the last email in this session shows again.
        TxtSubject.Text = EmailSubjectText
        TxtBody.Text = EmailBodyText
        ChkAll.Checked = (EmailAll <> 0)
        ChkAttach.Checked = (EmailAttachFile <> 0)
        If EmailFileName <> "" Then
            TxtAttach.Text = EmailPathName & EmailFileName
        Else
            TxtAttach.Text = ""
        End If
        TxtAttach.Enabled = ChkAttach.Checked
        CmdBrowse.Enabled = ChkAttach.Checked
    End Sub

    Private Sub ChkAttach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAttach.CheckedChanged
        TxtAttach.Enabled = ChkAttach.Checked
        CmdBrowse.Enabled = ChkAttach.Checked
    End Sub

    Private Sub CmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBrowse.Click
        OpenFileDialog1.Filter = "All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If EmailPathName <> "" Then
            If System.IO.Directory.Exists(EmailPathName) Then OpenFileDialog1.InitialDirectory = EmailPathName
        End If
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtAttach.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        If Trim(TxtSubject.Text) = "" Then
            sTxt = "Please enter the Subject of the Email"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Email Subject required")
            Exit Sub
        End If
        If Trim(TxtBody.Text) = "" Then
            sTxt = "Please enter the text of the Email"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Email text required")
            Exit Sub
        End If
        If ChkAttach.Checked Then
            sX = Trim(TxtAttach.Text)
            If sX = "" Then
                sTxt = "Please select the file to attach"
                N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Email file required")
                Exit Sub
            End If
            If Not My.Computer.FileSystem.FileExists(sX) Then
                N = MsgBox("Your file " & sX & " does not exist", MsgBoxStyle.OkOnly, "Email file")
                Exit Sub
            End If
            ' The folder keeps its closing separator, so EmailPathName & EmailFileName is the
            ' whole path again.
            sX = System.IO.Path.GetFullPath(sX)
            EmailFileName = System.IO.Path.GetFileName(sX)
            EmailPathName = Strings.Left(sX, Len(sX) - Len(EmailFileName))
            EmailAttachFile = -1
        Else
            EmailAttachFile = 0
        End If
        EmailSubjectText = TxtSubject.Text
        EmailBodyText = TxtBody.Text
        If ChkAll.Checked Then
            EmailAll = -1
        Else
            EmailAll = 0
        End If
        ExitOkay = True
        Me.Close()
    End Sub

End Class
