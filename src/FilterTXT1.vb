' Lets the user pick a text-output format loaded from WelnoVia.WTX and hands back its number and
' delimiter. Loading the form calls LoadTextFiles, which fills the shared TxtFileName,
' TxtFileDlmtr, TxtFieldName and TxtFieldChosen arrays and the combo box. The OK handler then
' resolves the combo text against those arrays. ExitOkay tells the caller whether OK or Cancel
' closed the form.
Option Strict Off
Option Explicit On
Public Class FilterTXT1
    Inherits System.Windows.Forms.Form
    Public SelectedFileNbr As Short
    Public SelectedDelimiter As String = ""
    Dim sCrtTitle As String = ""
    Dim sDelimiter As String
    Dim sFileTitle As String
    Dim sField As String
    Dim emptyLstItem As CLstItem = New CLstItem

    Private Sub FilterTXT1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadTextFiles()
    End Sub

    ''' <summary>
    ''' Reads WelnoVia.WTX, one field per line as title~delimiter~field~ with a one-character
    ''' chosen flag at the end. Consecutive lines with the same title form one format; formats are
    ''' numbered from 1.
    ''' </summary>
    Public Sub LoadTextFiles()

        'Exit when there is no txt format file
        TotTextFiles = 0
        ' Each array keeps only index 0, so format numbers start at 1. The first dimension allows
        ' field indices 0 to 100.
        ReDim TxtFileName(TotTextFiles)
        ReDim TxtFileDlmtr(TotTextFiles)
        ReDim TxtFieldName(100, TotTextFiles)
        ReDim TxtFieldChosen(100, TotTextFiles)
        sCrtTitle = ""
        CmbTxtFile.Items.Clear()

        ' When the file is missing, the arrays and the combo box are left empty.
        If Not FileExist(SystemFilePath & "\WelnoVia.WTX", GotError) Then
            sTxt = "Please set up a format for text file output "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No text format file")
            Exit Sub
        End If

        ' Mailmerge file name set up
        FileOpen(9, SystemFilePath & "\WelnoVia.WTX", OpenMode.Input)

        Do Until EOF(9)    'Read all the records stored in the file
            sX = LineInput(9)
            N = InStr(sX, "~")
            ' If a tilde is missing or comes first, the value from the previous line is kept,
            ' because these are form fields that are not reset per line.
            If N > 1 Then
                sFileTitle = Microsoft.VisualBasic.Left(sX, CInt(N - 1))
                sX = Mid(sX, N + 1)
            End If
            N = InStr(sX, "~")
            If N > 1 Then
                sDelimiter = Microsoft.VisualBasic.Left(sX, CInt(N - 1))
                sX = Mid(sX, N + 1)
            End If
            N = InStr(sX, "~")
            If N > 1 Then
                sField = Microsoft.VisualBasic.Left(sX, CInt(N - 1))
            End If
            ' The chosen flag is the last character of what is left. For example,
            ' "Orders~,~Name~Y" gives title "Orders", delimiter ",", field "Name" and flag "Y".
            sX = Microsoft.VisualBasic.Right(sX, 1)

            ' A title is compared only with the line before it, so a title that comes back after
            ' another title becomes a second format with the same name.
            If sFileTitle <> sCrtTitle Then
                TotTextFiles = CShort(TotTextFiles + 1)
                ReDim Preserve TxtFileName(TotTextFiles)
                ReDim Preserve TxtFileDlmtr(TotTextFiles)
                ' ReDim Preserve may only resize the last dimension, which is why the format index
                ' comes second.
                ReDim Preserve TxtFieldName(100, TotTextFiles)
                ReDim Preserve TxtFieldChosen(100, TotTextFiles)
                TxtFileName(TotTextFiles) = sFileTitle
                TxtFileDlmtr(TotTextFiles) = sDelimiter
                sCrtTitle = sFileTitle
                CmbTxtFile.Items.Add(New CLstItem(sCrtTitle, TotTextFiles))
                FldNbr = 0
            End If

            ' Field numbers start at 1 in each format. The array bounds hold at most 100 fields
            ' per format.
            FldNbr = CShort(FldNbr + 1)
            TxtFieldName(FldNbr, TotTextFiles) = sField
            TxtFieldChosen(FldNbr, TotTextFiles) = sX
        Loop
        FileClose(9)
        If CmbTxtFile.Items.Count > 0 Then
            CmbTxtFile.Text = CmbTxtFile.Items.Item(0).ToString
            sItem = CType(Me.CmbTxtFile.Items.Item(0), CLstItem)
            I = sItem.ItemID
        End If
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        sFileTitle = CmbTxtFile.Text
        SelectedFileNbr = 0
        ' The selected entry gives its own format number. Otherwise the first title match wins,
        ' and with no match SelectedFileNbr stays 0.
        If CmbTxtFile.SelectedIndex >= 0 AndAlso CmbTxtFile.SelectedItem.ToString = sFileTitle Then
            SelectedFileNbr = CShort(CType(CmbTxtFile.SelectedItem, CLstItem).ItemID)
        Else
            For N = 1 To TotTextFiles
                If TxtFileName(N) = sFileTitle Then
                    SelectedFileNbr = CShort(N)
                    Exit For
                End If
            Next
        End If
        ' When SelectedFileNbr is 0, this reads index 0, which LoadTextFiles never assigns.
        SelectedDelimiter = TxtFileDlmtr(SelectedFileNbr)
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Escape closes the form without changing ExitOkay. F1 calls AssignHelpID before opening help
    ''' with HelpContextID.
    ''' </summary>
    Private Sub FilterTXT1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub

End Class
