''' <summary>
''' Keeps a list of named text-output layouts in WelnoVia.WTX under SystemFilePath, one line per
''' field written as title~delimiter~field~flag, where the delimiter is E, T or C and the flag is Y
''' or N. LoadTextFiles reads that file into parallel arrays indexed from 1 (TxtFileName,
''' TxtFileDlmtr, TxtFieldName, TxtFieldChosen) and fills the combo box. Add and Change fill the
''' FilterTickBoxes dialog through LoadTickBoxes, read the ticks back from AryTBItemSelected and
''' update the arrays. WriteTextFile then rewrites the whole file and LoadTextFiles reloads it;
''' Delete leaves one layout out of that rewrite. Counters, loop indexes and ExitOkay are shared
''' with code outside the class, and closing through Exit_Renamed sets TxtFileNbr to the chosen
''' layout.
''' </summary>
Friend Class FilterTextFile
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Mode letter passed to LoadTickBoxes and WriteTextFile: "A" ticks every field, "C" ticks the
	''' stored choices, and "D" makes WriteTextFile drop layout CrtFileNbr.
	''' </summary>
	Dim ACDMode As String
	''' <summary>
	''' Index of the layout being worked on in the Txt arrays; 0 means the name was not found.
	''' </summary>
	Dim CrtFileNbr As Short
	''' <summary>
	''' Title of the layout currently being read in LoadTextFiles; a line with a different title
	''' starts a new layout.
	''' </summary>
	Dim sCrtTitle As String = ""
	Dim sDelimiter As String = ""
    Dim sFileTitle As String
	Dim sField As String
	Dim oLstItem As New CLstItem

	''' <summary>
	''' The name prompt repeats until it matches no existing layout name; an empty reply, which is
	''' also what InputBox returns on Cancel, abandons the add with nothing changed.
	''' </summary>
	Private Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAdd.Click
        Dim iAnswer As Short
        Do
            sFileTitle = InputBox("Please enter a name for the new text file", "Text file name", "")
            If sFileTitle = "" Then Exit Sub
            Okay = True
            For N = 1 To TotTextFiles
                If sFileTitle = TxtFileName(N) Then
                    sX = "That file name already exists" & vbNewLine
                    sX = sX & "Please enter a new name for the text file" & vbNewLine
                    iAnswer = MsgBox(sX, MsgBoxStyle.OkOnly, "Text file name")
                    Okay = False
                    Exit For
                End If
            Next 
        Loop Until Okay = True
        ' In mode "A" LoadTickBoxes never reads stored flags, so file number 0 is enough and every
        ' field starts ticked.
        ACDMode = "A"
        CrtFileNbr = 0
        LoadTickBoxes(ACDMode, CrtFileNbr)
        FilterTickBoxes.ShowDialog()
        ' If the dialog leaves ExitOkay False, nothing is added.
        If ExitOkay = False Then Exit Sub
        Okay = False
        For I = 1 To TotFldNbr
            If AryTBItemSelected(I) Then Okay = True
        Next 
        If Okay = False Then
            sX = "Please select at least one field" & vbNewLine
            iAnswer = MsgBox(sX, MsgBoxStyle.OkOnly, "Field selection")
            Exit Sub
        End If
        ' Excel is the default; the Tab or Comma button replaces it when checked.
        sDelimiter = "E"
        If OptTab.Checked = True Then sDelimiter = "T"
        If OptComma.Checked = True Then sDelimiter = "C"
        ' ReDim Preserve can only resize the last dimension, which is why the layout index is the
        ' second dimension of the two field arrays.
        TotTextFiles = TotTextFiles + 1
        ReDim Preserve TxtFileName(TotTextFiles)
        ReDim Preserve TxtFileDlmtr(TotTextFiles)
        ReDim Preserve TxtFieldName(100, TotTextFiles)
        ReDim Preserve TxtFieldChosen(100, TotTextFiles)
        TxtFileName(TotTextFiles) = sFileTitle
        TxtFileDlmtr(TotTextFiles) = sDelimiter
        FldNbr = 0
        ' Every field from 1 to TotFldNbr gets a Y or N flag, so WriteTextFile writes them all,
        ' since it stops only at an empty flag.
        For FldNbr = 1 To TotFldNbr
            sField = FldName(FldNbr)
            TxtFieldName(FldNbr, TotTextFiles) = sField
            If AryTBItemSelected(FldNbr) Then
                sX = "Y"
            Else
                sX = "N"
            End If
            TxtFieldChosen(FldNbr, TotTextFiles) = sX
        Next 
        ACDMode = "A"
        CrtFileNbr = 0
        ' Mode "A" leaves no layout out, so the file is rewritten with the new layout last, and
        ' LoadTextFiles then rebuilds the arrays and combo from it.
        WriteTextFile(ACDMode, CrtFileNbr)
        If sDelimiter = "C" Then sTxt = "Comma delimited"
        If sDelimiter = "E" Then sTxt = "Excel"
        If sDelimiter = "T" Then sTxt = "Tab delimited"
        sX = "The file format " & sFileTitle & " has been added" & vbNewLine
        sX = sX & "   The file format is " & sTxt
        iAnswer = MsgBox(sX, MsgBoxStyle.OkOnly, "File Added")
        LoadTextFiles()
    End Sub

    ''' <summary>
    ''' Edits the layout named in the combo: it re-ticks that layout's stored fields, then replaces
    ''' its delimiter and every field flag.
    ''' </summary>
    Private Sub CmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdChange.Click
        sFileTitle = CmbTxtFile.Text
        CrtFileNbr = 0
        Dim iAnswer As Short
		For N = 1 To TotTextFiles
            If TxtFileName(N) = sFileTitle Then
                CrtFileNbr = N
                Exit For
            End If
        Next 
        If CrtFileNbr = 0 Then
            sX = "Unable to find that text file name" & vbNewLine
            iAnswer = MsgBox(sX, MsgBoxStyle.OkOnly, "Text file name")
            Exit Sub
        End If
        ACDMode = "C"
        LoadTickBoxes(ACDMode, CrtFileNbr)
        FilterTickBoxes.ShowDialog()
        If ExitOkay = False Then Exit Sub
        FldNbr = 0
        Okay = False
        For FldNbr = 1 To TotFldNbr
            If AryTBItemSelected(FldNbr) Then Okay = True
        Next 
        If Okay = False Then
            sX = "Please select at least one field" & vbNewLine
            iAnswer = MsgBox(sX, MsgBoxStyle.OkOnly, "Field selection")
            Exit Sub
        End If
        sDelimiter = "E"
        If OptTab.Checked = True Then sDelimiter = "T"
        If OptComma.Checked = True Then sDelimiter = "C"
        TxtFileDlmtr(CrtFileNbr) = sDelimiter
        For FldNbr = 1 To TotFldNbr
            sField = FldName(FldNbr)
            TxtFieldName(FldNbr, CrtFileNbr) = sField
            If AryTBItemSelected(FldNbr) Then
                sX = "Y"
            Else
                sX = "N"
            End If
            TxtFieldChosen(FldNbr, CrtFileNbr) = sX
        Next 
        ACDMode = "C"
        ' In mode "C" WriteTextFile skips no layout, so resetting the number here changes nothing
        ' in the output.
        CrtFileNbr = 0
        WriteTextFile(ACDMode, CrtFileNbr)
        sX = "The selected details for " & sFileTitle & " have been changed " & vbNewLine
        iAnswer = MsgBox(sX, MsgBoxStyle.OkOnly, "File Changed")
        LoadTextFiles()
        If sDelimiter = "C" Then sTxt = "Comma delimited"
        If sDelimiter = "E" Then sTxt = "Excel"
        If sDelimiter = "T" Then sTxt = "Tab delimited"
    End Sub

    ''' <summary>
    ''' Deletion happens without a confirmation prompt.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        sFileTitle = CmbTxtFile.Text
        CrtFileNbr = 0
        Dim iAnswer As Short
		For N = 1 To TotTextFiles
            If TxtFileName(N) = sFileTitle Then
                CrtFileNbr = N
                Exit For
            End If
        Next 
        If CrtFileNbr = 0 Then
            sX = "Unable to find that text file name" & vbNewLine
            iAnswer = MsgBox(sX, MsgBoxStyle.OkOnly, "Text file name")
            Exit Sub
        End If
        ACDMode = "D"
        ' Mode "D" with this number makes WriteTextFile skip the layout, and the reload below
        ' removes it from the arrays and combo.
        WriteTextFile(ACDMode, CrtFileNbr)
        sX = "The file format " & sFileTitle & " has been deleted " & vbNewLine
        N = MsgBox(sX, MsgBoxStyle.OkOnly, "File Deleted")
        LoadTextFiles()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Cancel: ExitOkay reads False once the form has closed.
        ExitOkay = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts the combo's layout: TxtFileNbr becomes its index and ExitOkay True.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        If CmbTxtFile.Items.Count = 0 Then
            sTxt = "Please set up a format for text file output "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No text format file")
            Exit Sub
        End If
        sFileTitle = CmbTxtFile.Text
        ' The combo holds one item per loaded layout, so its count matches TotTextFiles; if no
        ' name matches, TxtFileNbr keeps whatever value it had before.
        For I = 1 To CmbTxtFile.Items.Count
            If TxtFileName(I) = sFileTitle Then
                TxtFileNbr = I
                Exit For
            End If
        Next 
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub FilterTextFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadTextFiles()
        ReDim AryTBItemSelected(TotFldNbr)
        ' LoadTextFiles sets an option button, which fires a CheckedChanged handler that enables
        ' CmdFormat, so it has to be disabled after that call.
        CmdFormat.Enabled = False
    End Sub

    Public Sub LoadTextFiles()
        ' The arrays are cut back to slot 0 only; that slot stays empty, so a lookup that finds
        ' nothing and uses index 0 reads an empty delimiter.
        TotTextFiles = 0
        ReDim TxtFileName(TotTextFiles)
        ReDim TxtFileDlmtr(TotTextFiles)
        ReDim TxtFieldName(100, TotTextFiles)
        ReDim TxtFieldChosen(100, TotTextFiles)
        sCrtTitle = ""
        CmbTxtFile.Items.Clear()
        ' With no layout file the arrays stay empty and the user is told to create a format.
        If Not FileExist(SystemFilePath & "\WelnoVia.WTX", GotError) Then
            sTxt = "Please set up a format for text file output "
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No text format file")
        Else
            ' File number 9 is also used by WriteTextFile, so the two must never have the file
            ' open at the same time.
            FileOpen(9, SystemFilePath & "\WelnoVia.WTX", OpenMode.Input)
            Do Until EOF(9)
                sX = LineInput(9)
                N = InStr(sX, "~")
                ' Each part is taken only when "~" comes after position 1, so an empty part keeps
                ' the value from the previous line. Example: "Sales~C~Name~Y" gives title Sales,
                ' delimiter C, field Name and, from the last character, flag Y.
                If N > 1 Then
                    sFileTitle = Strings.Left(sX, N - 1)
                    sX = Mid(sX, N + 1)
                End If
                N = InStr(sX, "~")
                If N > 1 Then
                    sDelimiter = Strings.Left(sX, N - 1)
                    sX = Mid(sX, N + 1)
                End If
                N = InStr(sX, "~")
                If N > 1 Then
                    sField = Strings.Left(sX, N - 1)
                End If
                sX = Strings.Right(sX, 1)
                ' Lines of one layout must be consecutive; a title that reappears after another
                ' title creates a second layout with the same name.
                If sFileTitle <> sCrtTitle Then
                    TotTextFiles = TotTextFiles + 1
                    ReDim Preserve TxtFileName(TotTextFiles)
                    ReDim Preserve TxtFileDlmtr(TotTextFiles)
                    ReDim Preserve TxtFieldName(100, TotTextFiles)
                    ReDim Preserve TxtFieldChosen(100, TotTextFiles)
                    TxtFileName(TotTextFiles) = sFileTitle
                    TxtFileDlmtr(TotTextFiles) = sDelimiter
                    sCrtTitle = sFileTitle
                    CmbTxtFile.Items.Add(New CLstItem(sCrtTitle, TotTextFiles))
                    FldNbr = 0
                End If
                ' Fields are stored by their order within the layout, from 1 up; TxtFieldName is
                ' sized to 100, so a layout with more than 100 lines would overflow it.
                FldNbr = FldNbr + 1
                TxtFieldName(FldNbr, TotTextFiles) = sField
                TxtFieldChosen(FldNbr, TotTextFiles) = sX
            Loop 
            FileClose(9)
        End If
        ' The first layout becomes the selection and its delimiter picks the option button, with
        ' anything other than C or T shown as Excel.
        If CmbTxtFile.Items.Count > 0 Then
            CmbTxtFile.Text = CmbTxtFile.Items.Item(0).ToString
            sItem = CmbTxtFile.Items.Item(0)
            I = sItem.ItemID
            If TxtFileDlmtr(I) = "C" Then
                OptComma.Checked = True
            ElseIf TxtFileDlmtr(I) = "T" Then
                OptTab.Checked = True
            Else
                OptExcel.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the dialog's list with each field that has a name, tagging every item with its field
    ''' number as ItemID; AryTBArySub maps list position to field number.
    ''' </summary>
    Public Sub LoadTickBoxes(ByRef ACDMode As String, ByRef CrtFileNbr As Short)
        ReDim AryTBItemUID(MaxTBItems)
        ReDim AryTBArySub(MaxTBItems)
        ReDim AryTBoxName(MaxTBItems)
        TotTBItems = 0
        FilterTickBoxes.LstGroup.Items.Clear()
        For FldNbr = 1 To TotFldNbr
            If FldName(FldNbr) <> "" Then
                TotTBItems = TotTBItems + 1
                AryTBArySub(TotTBItems) = FldNbr
                AryTBoxName(TotTBItems) = FldName(FldNbr)
                FilterTickBoxes.LstGroup.Items.Add(New CLstItem(FldName(FldNbr), FldNbr))
            End If
        Next 
        ' The selection array is cleared and sized to TotFldNbr on every call.
        ReDim AryTBItemSelected(TotFldNbr)
        FilterTickBoxes.CurrentArray = "TXTFILE"
        FilterTickBoxes.Text = "Fields"
        FilterTickBoxes.LblHeading.Text = "Select the Fields you want for your " & sFileTitle & " file."
        ' FldNbr is reused here as a 0-based list position. In other modes the item's field number
        ' J selects the stored flag, which works because WriteTextFile writes fields 1, 2, 3 and
        ' so on in order, so file position equals field number.
        For FldNbr = 0 To FilterTickBoxes.LstGroup.Items.Count - 1
            If ACDMode = "A" Then
                FilterTickBoxes.LstGroup.SetItemChecked(FldNbr, True)
            Else
                sItem = FilterTickBoxes.LstGroup.Items.Item(FldNbr)
                J = sItem.ItemID
                If TxtFieldChosen(J, CrtFileNbr) = "Y" Then FilterTickBoxes.LstGroup.SetItemChecked(FldNbr, True)
                sX = TxtFieldName(J, CrtFileNbr)
            End If
        Next 
    End Sub

    ''' <summary>
    ''' Output mode empties the file and rewrites every layout from the arrays, so any layout not in
    ''' the arrays is lost.
    ''' </summary>
    Public Sub WriteTextFile(ByRef ACDMode As String, ByRef CrtFileNbr As Short)
        Dim sTitle As String = ""
        FileOpen(9, SystemFilePath & "\WelnoVia.WTX", OpenMode.Output)
        For N = 1 To TotTextFiles
            sTitle = TxtFileName(N)
            sDelimiter = TxtFileDlmtr(N)
            ' Only mode "D" skips a layout, and only the one at CrtFileNbr.
            If ACDMode = "D" And N = CrtFileNbr Then Continue For
            For I = 1 To TotFldNbr
                sField = TxtFieldName(I, N)
                ' A layout's fields end at its first field with no Y or N flag. Fields with empty
                ' names are still written so that field positions are kept.
                If TxtFieldChosen(I, N) = "" Then Exit For
                sX = TxtFieldChosen(I, N)
                ' The current name FldName(I) is written rather than the stored TxtFieldName, so
                ' field names on file follow the present field list.
                PrintLine(9, sTitle & "~" & sDelimiter & "~" & FldName(I) & "~" & sX)
            Next 
        Next 
        ' FileClose with no argument closes every file opened with FileOpen, not only number 9.
        FileClose()
    End Sub

    ''' <summary>
    ''' Shows the selected layout's delimiter; if no name matches, slot 0 holds an empty delimiter
    ''' and Excel stays checked.
    ''' </summary>
    Private Sub CmbTxtFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTxtFile.SelectedIndexChanged
        sFileTitle = CmbTxtFile.Text
        CrtFileNbr = 0
        For N = 1 To TotTextFiles
            If TxtFileName(N) = sFileTitle Then
                CrtFileNbr = N
                Exit For
            End If
        Next
        sDelimiter = TxtFileDlmtr(CrtFileNbr)
        ' Excel is checked first and C or T then replaces it; these changes can fire the
        ' CheckedChanged handlers, which enable CmdFormat.
        OptExcel.Checked = True
        If sDelimiter = "C" Then OptComma.Checked = True
        If sDelimiter = "T" Then OptTab.Checked = True
    End Sub

    ''' <summary>
    ''' Any change of delimiter button enables CmdFormat so that the new choice can be saved.
    ''' </summary>
    Private Sub OptComma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptComma.CheckedChanged
        CmdFormat.Enabled = True
    End Sub

    Private Sub OptExcel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptExcel.CheckedChanged
        CmdFormat.Enabled = True
    End Sub

    Private Sub OptTab_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptTab.CheckedChanged
        CmdFormat.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves only a delimiter change for the selected layout, without the field dialog. If the name
    ''' is not found, the value goes into slot 0, which WriteTextFile never writes.
    ''' </summary>
    Private Sub CmdFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdFormat.Click
        sX2 = CmbTxtFile.Text
        CrtFileNbr = 0
        For N = 1 To TotTextFiles
            If TxtFileName(N) = sX2 Then
                CrtFileNbr = N
                Exit For
            End If
        Next
        sDelimiter = TxtFileDlmtr(CrtFileNbr)
        If OptComma.Checked = True Then
            sDelimiter = "C"
            sTxt = "Comma delimited"
        End If
        If OptExcel.Checked = True Then
            sDelimiter = "E"
            sTxt = "Excel"
        End If
        If OptTab.Checked = True Then
            sDelimiter = "T"
            sTxt = "Tab delimited"
        End If
        TxtFileDlmtr(CrtFileNbr) = sDelimiter
        ACDMode = "C"
        WriteTextFile(ACDMode, CrtFileNbr)
        sX = "The file format of " & sX2 & " has been changed" & vbNewLine
        sX = sX & "   The file format is now " & sTxt
        N = MsgBox(sX, MsgBoxStyle.OkOnly, "File Changed")
        ' The button stays disabled until another delimiter button changes state.
        CmdFormat.Enabled = False
    End Sub

    Private Sub FilterTextFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape acts like Command1: ExitOkay is False and the form closes.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ExitOkay = False
            Me.Close()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ' AssignHelpID runs before HelpContextID is passed to HtmlHelp.
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
