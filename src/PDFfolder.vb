' Lets the user pick a PDF in a file dialog and open it in the program the shell associates with
' it. The chosen path is kept in the shared PDFPathFile. Load shows it in the text box, the browse
' button replaces it after a confirmed dialog, and the display button splits it into folder and
' name before passing them to ShellExecute. Escape closes the form and F1 opens help.
Imports VB = Microsoft.VisualBasic
Friend Class PDFfolder
	Inherits System.Windows.Forms.Form
	Private Declare Function ShellExecute Lib "shell32.dll"  Alias "ShellExecuteA"(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	Private Declare Function apiFindWindow Lib "user32"  Alias "FindWindowA"(ByVal lpclassname As Object, ByVal lpCaption As Object) As Integer

    Private Sub CmdBrsData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBrsData.Click

        Dim PDFFile As String
        Dim PDFPath As String

        On Error GoTo Error_Handler

        PDFFile = ""
        PDFPath = ""
        ' iRslt starts at -1. The error handler sets it to 0 and resumes at the next line, so
        ' after any runtime error the text box is left unchanged.
        iRslt = -1

        ExtractPathAndFile(PDFPathFile, PDFPath, PDFFile)
        ' When the stored folder does not exist, the initial directory is left empty.
        If PathExist(PDFPath, GotError) Then
            OpenFileDialog1.InitialDirectory = PDFPath
        Else
            OpenFileDialog1.InitialDirectory = ""
        End If

        ' The stored file is preselected only when it still exists on disk.
        If PDFFile <> "" And IO.File.Exists(PDFPathFile) Then
            OpenFileDialog1.FileName = PDFPathFile
        Else
            OpenFileDialog1.FileName = ""
        End If

        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Filter = "PDF files(*.PDF)|*.PDF"
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' This is skipped only if an earlier step raised an error, because the handler set iRslt
        ' to 0. PDFPathFile below is updated either way.
        If iRslt <> 0 Then
            txtPDFFile.Text = OpenFileDialog1.FileName
        End If

        ' On Cancel the sub exits above, so the stored path and the text box keep their
        ' earlier values.
        PDFPathFile = OpenFileDialog1.FileName

        Exit Sub

Error_Handler:
        iRslt = 0
        Resume Next

    End Sub

    Sub RunShell(ByRef OutputFilePath As Object, ByRef OutputFileName As Object)
        Dim hWnd As Object 'WINDOW
        Dim lngRetVal As Object '32 BIT RETURN CODE
        ' The window found by this class name and caption is used as the parent for ShellExecute.
        ' FindWindow returns zero when no window matches.
        hWnd = apiFindWindow("OPUSAPP", "0")
        ' This is the first three characters of the application folder, for example "C:\" from
        ' "C:\Apps\Tool", and it becomes the working directory.
        sX = VB.Left(My.Application.Info.DirectoryPath, 3)
        ' Folder and name are joined with no separator added.
        lngRetVal = ShellExecute(CInt(hWnd), "open", OutputFilePath + OutputFileName, "", sX, 1)
    End Sub
    Private Sub CmdDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDisplay.Click
        Dim PDFFile As String
        Dim PDFPath As String

        PDFFile = ""
        PDFPath = ""
        If PDFPathFile <> "" Then
            ExtractPathAndFile(PDFPathFile, PDFPath, PDFFile)
            ' Nothing is launched unless both a folder and a file name were extracted.
            If PDFPath <> "" And PDFFile <> "" Then
                RunShell(PDFPath, PDFFile)
            End If
        End If
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        Me.Close()
    End Sub
    Private Sub PDFfolder_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        txtPDFFile.Text = PDFPathFile
    End Sub
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub PDFfolder_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0&, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
