' Lets the user view and edit each customer's values for user-defined data fields in a grid, then
' saves the grid back to the database file. On load it writes a marker file to show the database
' is in use and reads customers if needed. It then reads the database file, builds one column per
' field plus a Member column and a hidden UID column, adds one row per customer and drops the
' stored member values into matching cells. AryDataValues keeps the last accepted value of each
' cell so DG_CellValueChanged can revert an invalid entry. Exit rebuilds the shared DataMember
' arrays from the grid, writes the file and removes the marker; Cancel only removes the marker.
Imports System.Data.Odbc
Imports System.ComponentModel

Class DataValues
    ''' <summary>
    ''' Cancel asks for confirmation only when this is set, and it is set at the end of
    ''' DG_CellValueChanged for edits made outside grid filling.
    ''' </summary>
    Private ChangesMade As Boolean
    ''' <summary>
    ''' SetupTheGrid and FillTheGrid raise this around their cell writes so their values skip
    ''' validation.
    ''' </summary>
    Private FillingTheGrid As Boolean     ' true if data grid filling is in progress
    ''' <summary>
    ''' Indexed from 1 by customer row (same order as grid rows) and field position; column
    ''' TotDataFieldSub + 1 holds the customer UID, used to find a customer's row.
    ''' </summary>
    Private AryDataValues As String(,)
    ''' <summary>
    ''' Row and column of the cell in the current change event.
    ''' </summary>
    Private iCol As Integer
    Private iRow As Integer
    Private sCrtData As String
    Private sCrtType As String
    Private sCrtValues As String
    Private sSplitValues() As String

    Private Sub Exit_Renamed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Exit_Renamed.Click
        ExitOkay = True

        ' The member arrays are rebuilt from scratch out of the grid, so a value no longer in a
        ' cell is dropped; entries start at index 1.
        TotDataMemberSub = 0
        MaxDataMemberSub = 0
        ReDim DataMemberCardUID(MaxDataMemberSub)
        ReDim DataMemberFieldID(MaxDataMemberSub)
        ReDim DataMemberData(MaxDataMemberSub)

        Dim sMaxCrdSub = TotCardSub
        CardSub = 1
        Do While CardSub <= sMaxCrdSub
            Dim sMaxFldSub = TotDataFieldSub
            ' Grid rows are 0-based and added in CardSub order, so row CardSub - 1 is customer
            ' CardSub; the UID sits in the last column, index TotDataFieldSub + 1.
            sCardUID = DG.Rows(CardSub - 1).Cells(TotDataFieldSub + 1).Value

            For J = 1 To sMaxFldSub
                sCrtMemberData = DG.Rows(CardSub - 1).Cells(J).Value

                XDataFieldID = DG.Columns(J).Name

                If sCrtMemberData IsNot Nothing Then  ' new section to update members list
                    TotDataMemberSub += 1
                    ' Grows in steps of 500 with Preserve, so the first entry takes the size from
                    ' 0 to 500.
                    If TotDataMemberSub > MaxDataMemberSub Then
                        ' need to increase the size of the array
                        MaxDataMemberSub += 500
                        ReDim Preserve DataMemberCardUID(MaxDataMemberSub)
                        ReDim Preserve DataMemberFieldID(MaxDataMemberSub)
                        ReDim Preserve DataMemberData(MaxDataMemberSub)
                    End If
                    DataMemberCardUID(TotDataMemberSub) = sCardUID
                    DataMemberFieldID(TotDataMemberSub) = XDataFieldID
                    sX = DataFieldType(J)
                    ' Keeps characters 1-2, 4-5 and 7-10, so a cell shaped ab/cd/efgh is stored as
                    ' abcdefgh without its separators.
                    If sX = "D" Then
                        sCrtMemberData = Mid(sCrtMemberData, 1, 2) & Mid(sCrtMemberData, 4, 2) & Mid(sCrtMemberData, 7, 4)
                    End If     ' fix dates to store in binary file
                    DataMemberData(TotDataMemberSub) = sCrtMemberData
                End If
            Next J
            CardSub += 1
        Loop

        ' Runs only after every row has been copied into the member arrays.
        WriteDataBaseFile()

        ' Deleting the marker written in DataValues_Load releases the database.
        If FileExist(SystemFilePath & "\DataBaseInUse.Txt", GotError) Then
            Kill(SystemFilePath & "\DataBaseInUse.Txt")
        End If

        Me.Close()
    End Sub

    Private Sub Command1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command1.Click
        ' With no edits the form closes without asking.
        If ChangesMade = True Then
            sTxt = "If you Cancel you will lose your changes" & vbCrLf & vbCrLf
            sTxt = sTxt & "Are you sure you want to Cancel?"
            N = MsgBox(sTxt, MsgBoxStyle.YesNo, "Cancelling updates")
            If N = vbNo Then Exit Sub
        End If

        If FileExist(SystemFilePath & "\DataBaseInUse.Txt", GotError) Then
            Kill(SystemFilePath & "\DataBaseInUse.Txt")
        End If

        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub DataValues_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ExitOkay = False

        ' Marker file that Exit and Cancel both delete.
        FileOpen(9, SystemFilePath & "\DataBaseInUse.Txt", OpenMode.Output)
        PrintLine(9, "DataBase in Use")
        FileClose(9)

        ' Customer details are read once; the counts are copied into Short locals for the call and
        ' copied back after it.
        If CustomersHaveBeenRead = False Then
            Dim RMaxCardSub As Short = MaxCardSub
            Dim RTotCardSub As Short = TotCardSub
            ReadMainCustDetailsByID(RMaxCardSub, RTotCardSub)
            TotCardSub = RTotCardSub     ' might not need to pass back but pass back as is safer
            MaxCardSub = RMaxCardSub
        End If

        If EscapeKeyPressed = True Then
            Me.Close()
        End If

        ' The column build and FillTheGrid below rely on TotDataFieldSub, DataFieldID,
        ' DataFieldName and the DataMember arrays.
        ReadTheDataBaseFile()
        With DG
            .Rows.Clear()
            .Columns.Clear()
            ' Column 0 is Member, columns 1 to TotDataFieldSub are the fields named by their IDs,
            ' and the last is UID; other methods index cells by these positions.
            .Columns.Add("M", "Member")
            For I = 1 To TotDataFieldSub
                .Columns.Add(DataFieldID(I), DataFieldName(I))
            Next I
            .Columns.Add("UID", "UID")
        End With

        ReDim AryDataValues(TotCardSub, TotDataFieldSub + 1)
        For CardSub = 1 To TotCardSub
            ' put the customer's UID in the last column (which is now hidden)
            AryDataValues(CardSub, TotDataFieldSub + 1) = CrdCardStrUID(CardSub)
        Next CardSub

        DG.ReadOnly = False
        ' Rows must exist before FillTheGrid searches them by UID.
        SetupTheGrid()
        FillTheGrid()

        ' Both branches make the column editable, so every column ends up editable until Member
        ' and UID are locked just after.
        N = -1
        Dim column As DataGridViewTextBoxColumn
        For Each column In DG.Columns
            N += 1
            If N > 0 Then
                column.ReadOnly = False
            Else
                column.ReadOnly = False
            End If
        Next column

        DG.Columns.Item("M").ReadOnly = True
        DG.Columns.Item("UID").ReadOnly = True
        DG.Columns.Item("UID").Visible = False

        DG.Enabled = True
        ' Typing into a cell starts editing at once.
        DG.EditMode = DataGridViewEditMode.EditOnEnter
    End Sub

    Private Sub SetupTheGrid()
        FillingTheGrid = True

        With DG
            ' One row per customer in CardSub order, matching the row order Exit_Renamed_Click
            ' assumes.
            For CardSub = 1 To TotCardSub

                .Rows.Add()

                With .Rows(.Rows.Count - 1)
                    .Cells("M").Value = CrdName(CardSub)
                    .Cells("UID").Value = CrdCardStrUID(CardSub)
                End With
            Next
            .Columns("M").Width = 120
        End With

        FillingTheGrid = False
    End Sub

    Private Sub FillTheGrid()
        FillingTheGrid = True

        Dim sMaxSub = TotDataMemberSub     ' save total before any more added.
        For J = 1 To sMaxSub
            sCrtUID = DataMemberCardUID(J)
            XFieldID = DataMemberFieldID(J)
            sCrtMemberData = DataMemberData(J)
            ' A result above 0 means the UID was found; member entries whose UID is not among the
            ' customers are skipped.
            CardSub = BinarySearch(CrdCardStrUID, sCrtUID, TotCardSub)

            sX = CrdName(CardSub)
            If CardSub > 0 Then
                With DG
                    Dim sMaxRow = .Rows.Count
                    For I = 1 To sMaxRow
                        If .Rows(I - 1).Cells(TotDataFieldSub + 1).Value = sCrtUID Then
                            ' fill in table cell with the current member data
                            .Rows(I - 1).Cells(CStr(XFieldID)).Value = sCrtMemberData
                            Dim sMaxFldSub = TotDataFieldSub
                            For K = 1 To sMaxFldSub
                                ' K is the field's position, the column index used in
                                ' AryDataValues.
                                If DataFieldID(K) = XFieldID Then AryDataValues(I, K) = sCrtMemberData
                            Next K
                        End If
                    Next I
                End With
            End If
        Next J

        FillingTheGrid = False
    End Sub

    Private Sub DG_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DG.CellValueChanged
        ' Values written by SetupTheGrid and FillTheGrid are not validated or counted as changes.
        If FillingTheGrid = True Then Exit Sub

        iCol = e.ColumnIndex
        iRow = e.RowIndex
        sCrtData = DG.Rows(iRow).Cells(iCol).Value
        sCrtFieldName = DataFieldName(iCol)    ' had to define these three new variables because these were changing when sent by ref
        sCrtType = DataFieldType(iCol)    '        now make sure the changed value is valid for the data type
        sCrtValues = DataFieldValues(iCol)

        sCrtUID = DG.Rows(iRow).Cells(TotDataFieldSub + 1).Value       ' get the customer UID
        ' Val turns the column name into a number so it can be compared with DataFieldID.
        XFieldID = Val(DG.Columns(iCol).Name)    ' get the original ID for the current column as this is where updated data must be saved

        ' need to get the array entry for this customer
        Dim sMaxSub As Integer = TotCardSub
        ' Finds the AryDataValues row for this customer by the UID stored in its last column.
        For I = 1 To sMaxSub
            If AryDataValues(I, TotDataFieldSub + 1) = sCrtUID Then
                ArySub = I
                Exit For
            End If
        Next I

        ' J becomes the field's position, or stays 0 if no DataFieldID matches.
        J = 0
        sMaxSub = TotDataFieldSub
        For K = 1 To sMaxSub
            If DataFieldID(K) = XFieldID Then
                J = K : Exit For
            End If
        Next K

        If sCrtType = "D" And LTrim(sCrtData) <> "" Then
            ' FixdateNZ works on a copy so the typed text stays in sCrtData for comparison.
            sX = sCrtData
            FixdateNZ(sX, BadDate)
            If Not BadDate Then
                ' Writing the normalised date back raises this event again with the fixed value,
                ' so it is written only when it differs from the cell's.
                If sX <> sCrtData Then Me.DG.Rows.Item(iRow).Cells(iCol).Value = sX
                AryDataValues(ArySub, J) = sCrtData
            Else
                sTxt = sCrtData & " is an invalid entry for " & sCrtFieldName & vbCrLf & vbCrLf
                sTxt = sTxt & "Dates can include '.' and '/' "
                N = MsgBox(sTxt)
                ' The last accepted value is put back; that write raises this event again for the
                ' restored value.
                Me.DG.Rows.Item(iRow).Cells(iCol).Value = AryDataValues(ArySub, J)
            End If
        End If

        ' Values hold a low-high range: for "1-10", N is 2, N1 is 1 and N2 is 10, so "7" is
        ' accepted and "12" is refused. With no dash any entry is accepted.
        If (sCrtType = "N") And (LTrim(sCrtData) <> "") And (sCrtValues <> "") Then
            N = InStr(sCrtValues, "-")
            sTxt = ""
            If N > 0 Then
                sX1 = Mid(sCrtValues, 1, N - 1)
                N1 = CInt(Val(sX1))
                sX2 = Mid(sCrtValues, N + 1)
                N2 = CInt(Val(sX2))
                If Val(sCrtData) >= N1 And Val(sCrtData) <= N2 Then
                    AryDataValues(ArySub, J) = sCrtData
                Else
                    sTxt = sCrtData & " is an invalid entry for " & sCrtFieldName & vbCrLf & vbCrLf
                    sTxt = sTxt & "Your values are restricted to " & sCrtValues
                    N = MsgBox(sTxt)
                    Me.DG.Rows.Item(iRow).Cells(iCol).Value = AryDataValues(ArySub, iCol)
                End If
            End If

            If sTxt = "" Then
                AryDataValues(ArySub, iCol) = sCrtData
            End If
        End If
        ' Values hold a comma-separated list matched case-insensitively: with "Red,Blue", "blue"
        ' matches index 1 and the cell is rewritten as "Blue". J is reused here as the list index.
        If (sCrtType = "T") And (LTrim(sCrtData) <> "") And (sCrtValues <> "") Then
            sSplitValues = Split(sCrtValues, ",")
            N = UBound(sSplitValues)
            J = -1
            For I = 0 To N
                If UCase(sCrtData) = UCase(sSplitValues(I)) Then
                    J = I : Exit For
                End If
            Next I
            If J >= 0 Then
                If sCrtData <> sSplitValues(J) Then
                    Me.DG.Rows.Item(iRow).Cells(iCol).Value = sSplitValues(J)
                End If
                AryDataValues(ArySub, iCol) = sCrtData
            Else
                sTxt = sCrtData & " is an invalid entry for " & sCrtFieldName & vbCrLf & vbCrLf
                sTxt = sTxt & "Your values are restricted to " & sCrtValues
                N = MsgBox(sTxt)
                Me.DG.Rows.Item(iRow).Cells(iCol).Value = AryDataValues(ArySub, iCol)
            End If
            If sTxt = "" Then AryDataValues(ArySub, iCol) = sCrtData
        End If
        ' Only Y, y, YES, yes, N, n, NO and no are rewritten to Yes or No; other spellings such as
        ' "YeS" are refused.
        If sCrtType = "Y" And LTrim(sCrtData) <> "" Then
            If sCrtData = "Y" Or sCrtData = "y" Or sCrtData = "YES" Or sCrtData = "yes" Then
                sCrtData = "Yes"
                Me.DG.Rows.Item(iRow).Cells(iCol).Value = "Yes"
            End If
            If sCrtData = "N" Or sCrtData = "n" Or sCrtData = "NO" Or sCrtData = "no" Then
                sCrtData = "No"
                Me.DG.Rows.Item(iRow).Cells(iCol).Value = "No"
            End If
            If sCrtData = "Yes" Or sCrtData = "No" Then
                AryDataValues(ArySub, J) = sCrtData
            Else
                sTxt = sCrtData & " is an invalid entry for " & sCrtFieldName & vbCrLf & vbCrLf
                sTxt = sTxt & "Your values are restricted to Y or Yes or N or No"
                N = MsgBox(sTxt)
                Me.DG.Rows.Item(iRow).Cells(iCol).Value = AryDataValues(ArySub, iCol)
            End If
            If sTxt = "" Then AryDataValues(ArySub, iCol) = sCrtData
        End If

        ' Set for every user edit that reaches this point.
        ChangesMade = True
    End Sub

    Private Sub DataValues_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()   ' close this form if the Escape key is pressed
        ' F1 opens the help file through HtmlHelp using HelpContextID.
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, &HF, HelpContextID)
        End If
    End Sub
End Class
