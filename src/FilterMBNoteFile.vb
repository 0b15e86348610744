''' <summary>
''' Member Notes report (ReportNOTES): picks the Excel workbook that holds the notes. Sets
''' ExcelNotePath (the folder, without a closing separator, since the report joins it with "\")
''' and ExcelNoteFile (the file name), and ExitOkay. The sort, list and output choices come next
''' in FilterMBNotes.
''' </summary>
Friend Class FilterMBNoteFile

    Private Sub FilterMBNoteFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Closing by Cancel, Escape or the window's X leaves ExitOkay False.
        ExitOkay = False
        ' Shows the note file used last time, as saved in the settings.
        If ExcelNotePath <> "" And ExcelNoteFile <> "" Then
            TxtNoteFile.Text = System.IO.Path.Combine(ExcelNotePath, ExcelNoteFile)
        Else
            TxtNoteFile.Text = ""
        End If
    End Sub

    Private Sub CmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBrowse.Click
        OpenFileDialog1.Filter = "Excel files (*.xlsx;*.xls)|*.xlsx;*.xls|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If ExcelNotePath <> "" Then
            If System.IO.Directory.Exists(ExcelNotePath) Then OpenFileDialog1.InitialDirectory = ExcelNotePath
        End If
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtNoteFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        sX = Trim(TxtNoteFile.Text)
        If sX = "" Then
            sTxt = "Please select a Note file to use"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Note file required")
            Exit Sub
        End If
        ' The report ends without a word when the file is missing, so it is checked here.
        If Not My.Computer.FileSystem.FileExists(sX) Then
            sTxt = "The Excel Note file " & sX & " does not exist." & vbCrLf
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "File not found")
            Exit Sub
        End If
        sX = System.IO.Path.GetFullPath(sX)
        ExcelNotePath = System.IO.Path.GetDirectoryName(sX)
        ExcelNoteFile = System.IO.Path.GetFileName(sX)
        ExitOkay = True
        Me.Close()
    End Sub

End Class
