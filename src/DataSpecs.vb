' Maintains a list of custom data items (name, type code and accepted values) held in the parallel
' arrays DataFieldID, DataFieldName, DataFieldType and DataFieldValues, and shows the active ones
' in grid DG. On load it writes a marker file saying the database is in use, reads customer
' details if they are not yet in memory, and fills the grid. The Add, Change and Delete buttons
' only choose a mode. Update then applies that mode, checks values through CheckNumberRestriction
' and redraws the grid. A deleted item keeps its slot with ID 0, and the grid and lookups skip it.
' Exit saves through WriteDataBaseFile, and every close removes the marker.
Option Strict Off
Option Explicit On
Friend Class DataSpecs
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Mode flags set by the Add, Change and Delete buttons; CmdUpdate acts only when exactly one
	''' is True, then clears all three.
	''' </summary>
	Private AddFlag As Boolean
	Private ChangeFlag As Boolean
	Private DeleteFlag As Boolean
	''' <summary>
	''' Set to -1 once an add, change or delete has been applied; Cancel asks for confirmation only
	''' when this is nonzero.
	''' </summary>
	Private ChangesMade As Integer
	Private Loading As Integer


    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    Private Sub DataSpecs_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Loading = -1
        ExitOkay = False
        ' Marker file telling other code the database is open; Exit_Renamed_Click and Form_Unload
        ' delete it.
        FileOpen(9, SystemFilePath & "\DataBaseInUse.Txt", OpenMode.Output)
        PrintLine(9, "DataBase in Use")
        FileClose(9)


        CmbTypes.Items.Clear()
        ' The item IDs 1 to 4 are turned into the type codes D, N, T and Y in CmdUpdate_Click.
        CmbTypes.Items.Add(New DataTransfer.CLstItem("Date", 1))
        CmbTypes.Items.Add(New DataTransfer.CLstItem("Number", 2))
        CmbTypes.Items.Add(New DataTransfer.CLstItem("Text", 3))
        CmbTypes.Items.Add(New DataTransfer.CLstItem("Yes/No", 4))
        CmbTypes.Text = CmbTypes.Items.Item(0).ToString

        ' Customer details are read only once; if Escape was pressed during the read, the load
        ' stops before the grid is filled.
        If Not CustomersHaveBeenRead Then
            ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        End If
        If EscapeKeyPressed Then
            Exit Sub
        End If

        FillTheGrid()
        TxtFld.Text = ""
        TxtValues.Text = ""
        Loading = 0
        ChangesMade = 0
        Me.OptNone.Checked = True
        HelpContextID = 2560

    End Sub

    ''' <summary>
    ''' Works in two passes: the first counts slots with ID above 0 to size the grid, the second
    ''' writes name, type word and ID into consecutive rows. Column 2 keeps the ID, which the click
    ''' and update handlers use to find the slot. For IDs 3, 0, 5 the count is 2, so RowCount is 3
    ''' and rows 0 and 1 are filled.
    ''' </summary>
    Private Sub FillTheGrid()


        N = 0

        For I = 1 To TotDataFieldSub
            If DataFieldID(I) > 0 Then
                N = N + 1
            End If
        Next I
        DG.Rows.Clear()
        DG.RowCount = N + 1
        ' Starting at -1 puts the first active item on row 0.
        N = -1
        For DataFldSub = 1 To TotDataFieldSub
            If DataFieldID(DataFldSub) > 0 Then
                N = N + 1
                DG.Item(0, N).Value = DataFieldName(DataFldSub)
                ' Single-letter type codes are shown as words; any other code is shown as stored.
                sX = DataFieldType(DataFldSub)
                If sX = "N" Then
                    sX = "Number"
                End If
                If sX = "T" Then
                    sX = "Text"
                End If
                If sX = "Y" Then
                    sX = "Yes/No"
                End If
                If sX = "D" Then
                    sX = "Date"
                End If
                DG.Item(1, N).Value = sX
                DG.Item(2, N).Value = DataFieldID(DataFldSub)
            End If
        Next DataFldSub

    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ExitOkay = True
        If FileExist(SystemFilePath & "\DataBaseInUse.Txt", GotError) Then
            Kill(SystemFilePath & "\DataBaseInUse.Txt")
        End If
        ' Only Exit saves the arrays; Cancel and Escape close without calling WriteDataBaseFile,
        ' so edits stay unsaved.
        WriteDataBaseFile()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles every close path, so the marker file is removed even when the form is left by Cancel
    ''' or Escape.
    ''' </summary>
    Private Sub Form_Unload() Handles MyBase.FormClosed

        If FileExist(SystemFilePath & "\DataBaseInUse.Txt", GotError) Then
            Kill(SystemFilePath & "\DataBaseInUse.Txt")
        End If

    End Sub

    Private Sub CmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        TxtFld.Text = ""
        TxtValues.Text = ""
        TxtFld.Enabled = True
        TxtValues.Enabled = True
        CmbTypes.Enabled = True
        AddFlag = True
        ChangeFlag = False
        DeleteFlag = False
        OptAdd.Checked = True
    End Sub

    ''' <summary>
    ''' Change keeps the text boxes as filled by a grid click, and locks the type, because an item's
    ''' type is never changed.
    ''' </summary>
    Private Sub CmdChange_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChange.Click
        TxtFld.Enabled = True
        TxtValues.Enabled = True
        CmbTypes.Enabled = False
        AddFlag = False
        ChangeFlag = True
        DeleteFlag = False
        OptChange.Checked = True
    End Sub

    ''' <summary>
    ''' Nothing is enabled for Delete; the target is the grid's current row.
    ''' </summary>
    Private Sub CmdDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        AddFlag = False
        ChangeFlag = False
        DeleteFlag = True
        OptDelete.Checked = True

    End Sub


    Private Sub CmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdUpdate.Click
        Dim sFld, sType, sValues As String
        Okay = False
        If AddFlag = True And ChangeFlag = False And DeleteFlag = False Then Okay = True
        If ChangeFlag = True And AddFlag = False And DeleteFlag = False Then Okay = True
        If DeleteFlag = True And AddFlag = False And ChangeFlag = False Then Okay = True
        If Not Okay Then N = MsgBox("Please select 'Add' or 'Change' or 'Delete'")

        If AddFlag And Okay Then
            sFld = LTrim(TxtFld.Text)
            If sFld = "" Then
                N = MsgBox("Please enter an Item name", 0, "ADDING an Item")
                Exit Sub
            End If
            'look for this field name in the field list

            N = 0

            ' The same loop finds the highest ID and checks for a duplicate name. Deleted slots
            ' hold 0, so they never raise the maximum. With IDs 1, 0, 4 the maximum is 4 and the
            ' new item gets ID 5.
            For I = 1 To TotDataFieldSub
                If DataFieldID(I) > N Then N = DataFieldID(I)
                ' This compares against every active slot, skipping deleted ones. Trailing spaces count,
                ' because only LTrim was applied.
                If DataFieldID(I) > 0 And DataFieldName(I) = sFld Then
                    N = MsgBox("This Item already exists", 0, "ADDING a field")
                    Exit Sub
                End If

            Next I

            XDataFieldID = N + 1 'always find a number greater than all others


            DataTransfer.sItem = CmbTypes.Items(CmbTypes.SelectedIndex)
            K = DataTransfer.sItem.ItemID


            sType = "D"
            If K = 2 Then sType = "N"
            If K = 3 Then sType = "T"
            If K = 4 Then sType = "Y"

            ' CheckNumberRestriction reads the type code from sTxt and the values from sX1, may
            ' rewrite sX1, and reports through Okay.
            sTxt = sType
            sX1 = TxtValues.Text
            Call CheckNumberRestriction()
            If Okay = False Then Exit Sub
            sValues = sX1
            ' Arrays grow in steps of 20 with ReDim Preserve, all four together, so they stay
            ' parallel and keep their entries.
            TotDataFieldSub = TotDataFieldSub + 1
            If TotDataFieldSub > MaxDataFieldSub Then
                MaxDataFieldSub = MaxDataFieldSub + 20
                ReDim Preserve DataFieldID(MaxDataFieldSub)
                ReDim Preserve DataFieldName(MaxDataFieldSub)
                ReDim Preserve DataFieldType(MaxDataFieldSub)
                ReDim Preserve DataFieldValues(MaxDataFieldSub)
            End If

            DataFieldID(TotDataFieldSub) = XDataFieldID
            DataFieldName(TotDataFieldSub) = sFld
            DataFieldType(TotDataFieldSub) = sType
            DataFieldValues(TotDataFieldSub) = sValues

            FillTheGrid()
            ChangesMade = -1

        End If


        If ChangeFlag And Okay Then
            ' The slot is found by the ID in column 2, not by row index, because grid rows skip
            ' deleted slots.
            XFieldID = CInt(DG.CurrentRow.Cells(2).Value)
            J = 0
            For I = 1 To TotDataFieldSub
                If DataFieldID(I) = XFieldID Then
                    J = I
                    Exit For
                End If
            Next I

            If J > 0 Then
                sTxt = "Data Item: " & UCase(DataFieldName(J)) & vbNewLine & vbNewLine
                sTxt = sTxt & "CHANGING Accepted Values " & vbNewLine & vbNewLine
                sTxt = sTxt & "Are you sure you want to change it?"
                N = MsgBox(sTxt, vbYesNo, "Changing a field")

                If N = vbNo Then Exit Sub

                ' A blank name keeps the existing one; unlike Add, no LTrim is applied here.
                sFld = TxtFld.Text
                If sFld = "" Then
                    sFld = DataFieldName(J)
                End If

                ' Slot J is excluded, so keeping the item's own name passes the duplicate check.
                For I = 1 To TotDataFieldSub
                    If I <> J And DataFieldID(I) > 0 And DataFieldName(I) = sFld Then
                        N = MsgBox("This Item already exists", 0, "Changing a field")
                        Exit Sub
                    End If
                Next I

                ' The stored type is used, since only the name and values can change.
                sTxt = DataFieldType(J)
                sX1 = TxtValues.Text
                Call CheckNumberRestriction()
                If Okay = False Then Exit Sub
                sValues = sX1

                DataFieldName(J) = sFld
                DataFieldValues(J) = sValues

                FillTheGrid()
            End If
            ChangesMade = -1

        End If

        If DeleteFlag And Okay Then
            XFieldID = CInt(DG.CurrentRow.Cells(2).Value)
            J = 0
            For I = 1 To TotDataFieldSub
                If DataFieldID(I) = XFieldID Then
                    J = I
                    Exit For
                End If
            Next I

            If J > 0 Then
                sX = UCase(DataFieldName(J))
                sTxt = "DELETING data item " & sX & vbNewLine & vbNewLine
                sTxt = sTxt & "Warning: All data for this item will be deleted" & vbNewLine & vbNewLine
                sTxt = sTxt & "Are you sure you want to delete it?"
                N = MsgBox(sTxt, vbYesNo, "DELETING a field")

                If N = vbYes Then
                    sTxt = "Are you really sure?" & vbNewLine
                    N = MsgBox(sTxt, vbYesNo, "DELETING a field")
                    If N = vbYes Then
                        ' Only the ID is cleared; the name, type and values stay in the arrays and
                        ' TotDataFieldSub is unchanged.
                        DataFieldID(J) = 0 'deletes the data item
                        FillTheGrid()
                        ChangesMade = -1

                    End If

                End If
            End If
        End If


        ' Every path that does not exit early ends here, locking the inputs and returning to no
        ' mode.
        TxtFld.Text = ""
        TxtFld.Enabled = False
        CmbTypes.Enabled = False
        TxtValues.Text = ""
        TxtValues.Enabled = False
        AddFlag = False
        ChangeFlag = False
        DeleteFlag = False
        OptNone.Checked = True
    End Sub

    ''' <summary>
    ''' An empty value list is accepted for every type. For Date the values are dropped. For Number
    ''' they must contain a hyphen, so "1-10" passes and "10" sets Okay to False. For Yes/No they
    ''' are replaced by a fixed list, and Text values are kept as entered.
    ''' </summary>
    Private Sub CheckNumberRestriction()
        Okay = True
        If sX1 = "" Then Exit Sub
        If sTxt = "D" Then sX1 = ""


        If sTxt = "N" Then
            If InStr(sX1, "-") = 0 Then
                N = MsgBox("A Number restriction requires a hyphen")
                Okay = False
            End If
        End If


        If sTxt = "Y" Then sX1 = "Yes,No,Y,N"


    End Sub

    Private Sub CmdHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp.Click
        HelpContextID = 2200
        ' Opens the help file at the context held in HelpContextID.
        HtmlHelp(0, HelpFileName, 15, HelpContextID)
    End Sub

    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        If Not ChangesMade = 0 Then
            sTxt = "If you Cancel you will lose your changes" & vbNewLine & vbNewLine
            sTxt = sTxt & "Are you sure you want to Cancel?"
            N = MsgBox(sTxt, vbYesNo, "Cancelling updates")

            If N = vbNo Then Exit Sub
        End If
        ExitOkay = False
        Me.Close()
    End Sub


    ''' <summary>
    ''' Copies the clicked item's name and values into the text boxes for a later Change. A blank
    ''' row gives ID 0, which the XFieldID &gt; 0 test skips.
    ''' </summary>
    Private Sub DG_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DG.CellMouseUp
        N = DG.CurrentRow.Index
        XFieldID = CInt(DG.CurrentRow.Cells(2).Value)
        For I = 1 To TotDataFieldSub
            If XFieldID > 0 And DataFieldID(I) = XFieldID Then
                TxtFld.Text = DataFieldName(I)
                TxtValues.Text = DataFieldValues(I)
                Exit For
            End If
        Next I
    End Sub

    Private Sub DataSpecs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without saving; Form_Unload still removes the marker. For F1,
        ' MainF.AssignHelpID sets HelpContextID before help opens.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
