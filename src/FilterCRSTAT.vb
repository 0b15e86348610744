' Lets the user split the member types of one custom list between an unselected box (List1) and a
' selected box (List2), keeping the chosen type IDs in the shared CredentialTypeID array. On load
' it reads the saved credential types and builds three parallel arrays of name, side and ID from
' the custom list entries that match CardType and MemberBoxNbr. It then fills each box from the
' side flags. The move buttons flip the side flags of checked items and rebuild both boxes and
' CredentialTypeID from the arrays. Exit writes the data set file, while Cancel rereads the saved
' types to discard the moves made in memory.
Option Strict Off
Option Explicit On
Friend Class FilterCRSTAT
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Short used as a flag; assigning True stores -1, so any completed move leaves it nonzero.
	''' </summary>
	Dim ChangesMade As Short
	''' <summary>
	''' Parallel arrays indexed from 1 to TotTypeSub with slot 0 unused; a side value of "L" means
	''' List1 and "R" means List2.
	''' </summary>
	Dim MemberTypeName() As String
	Dim MemberTypeSide() As String
	Dim MemberTypeID() As Integer
	Dim CrtTypeSub As Short
	Dim TotTypeSub As Short
	''' <summary>
	''' Current upper bound of the parallel arrays, grown in steps of 20.
	''' </summary>
	Dim MaxTypeSub As Short
	
    Private lstItem As New CLstItem
	Private Sub CmdLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeft.Click

        ' Moves the items checked in List2 back to List1.
        Direction = "L"
        AllocateMembers(Direction)

    End Sub
	
	Private Sub CmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRight.Click

        Direction = "R"
        AllocateMembers(Direction)

    End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        If ChangesMade Then
            sX = "As changes have been made they will be lost if you cancel" & vbCrLf & vbCrLf
            sX = sX & "Do you really want to cancel?"
            N = MsgBox(sX, MsgBoxStyle.YesNo, "Warning")
            ' Answering No keeps the dialog open.
            If N = vbNo Then Exit Sub
        End If

        ' The moves have changed the credential types in memory; the saved ones are read back.
        ReadCredentialMbrTypes(CredentialTypeID, TotCredTypeSub, MaxCredTypeSub)
        ' Set False here and True in Exit_Renamed_Click, recording which way the form was left.
        ExitOkay = False
        Me.Close()

    End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click

        ' CredentialTypeID already holds the selection as rebuilt by AllocateMembers, so it is
        ' written before closing.
        WriteDataSetFile()
        ExitOkay = True
        Me.Close()

    End Sub
	
    Private Sub FilterCRSTAT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Fills CredentialTypeID from 1 to TotCredTypeSub with the saved selection before the
        ' boxes are built.
        ReadCredentialMbrTypes(CredentialTypeID, TotCredTypeSub, MaxCredTypeSub)

        TotTypeSub = 0
        MaxTypeSub = 0
        ReDim MemberTypeSide(MaxTypeSub)
        ReDim MemberTypeName(MaxTypeSub)

        If Not CustomListsRead Then SetupCustomLists()

        For I = 1 To TotListSub
            If (CustomListType(I) = CardType) And (CustomListNbr(I) = MemberBoxNbr) Then
                TotTypeSub = TotTypeSub + 1
                ' The first match gives 1 > 0 and grows the bound to 20, and the 21st match grows
                ' it to 40; MemberTypeID is first allocated by this ReDim Preserve.
                If TotTypeSub > MaxTypeSub Then
                    'obtain new set of entries for arrays
                    MaxTypeSub = MaxTypeSub + 20
                    ReDim Preserve MemberTypeName(MaxTypeSub)
                    ReDim Preserve MemberTypeSide(MaxTypeSub)
                    ReDim Preserve MemberTypeID(MaxTypeSub)
                End If
                MemberTypeName(TotTypeSub) = CustomListText(I)
                MemberTypeSide(TotTypeSub) = "L"
                MemberTypeID(TotTypeSub) = CustomListID(I)
            End If
        Next I

        If TotCredTypeSub > 0 Then
            List2.Items.Clear()
            'put UID numbers back into an array to be used in building screens
            For N = 1 To TotCredTypeSub
                J = CredentialTypeID(N)
                ' Linear search by ID; a saved ID matching no member type is dropped, and List2
                ' follows the order of the saved IDs.
                iSub = 0
                For CrtTypeSub = 1 To TotTypeSub
                    If MemberTypeID(CrtTypeSub) = J Then
                        iSub = CrtTypeSub
                        Exit For
                    End If
                Next CrtTypeSub

                If iSub > 0 Then
                    List2.Items.Add(New CLstItem(MemberTypeName(iSub), J))
                    MemberTypeSide(iSub) = "R"
                End If
            Next N

            If List2.Items.Count > 0 Then List2.Text = List2.Items(0).ToString
        End If

        If TotTypeSub > 0 Then
            List1.Items.Clear()

            ' Every type not claimed by the saved selection goes to List1.
            For CrtTypeSub = 1 To TotTypeSub
                If MemberTypeSide(CrtTypeSub) <> "R" Then
                    MemberTypeSide(CrtTypeSub) = "L"
                    J = MemberTypeID(CrtTypeSub)
                    List1.Items.Add(New CLstItem(MemberTypeName(CrtTypeSub), J))
                End If
            Next CrtTypeSub

            If List1.Items.Count > 0 Then List1.Text = List1.Items(0).ToString
        End If

        ChangesMade = 0
        ' The F1 handler passes this value as the help context.
        HelpContextID = 1010 + 420

    End Sub
    Private Sub List1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List1.MouseUp
        ' The flag values are divided down to small numbers: Left (&H100000) becomes 1 and Shift
        ' (&H10000) becomes 1, while Shift with Control gives 3, so the range check runs only with
        ' Shift held alone.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        ' With item 1 already checked, a shift-click on item 4 gives FirstCheck 1 and checks items
        ' 2, 3 and 4.
        If Shift = 1 Then
            FirstCheck = -1
            LastCheck = List1.SelectedIndex
            For I = 0 To List1.Items.Count - 1
                If List1.GetItemChecked(I) And FirstCheck = -1 Then FirstCheck = I
                If FirstCheck > -1 And (I > FirstCheck And I <= LastCheck) Then List1.SetItemChecked(I, True)
            Next I
            List1.SetItemChecked(LastCheck, True)
        End If

    End Sub

    Private Sub AllocateMembers(ByRef Direction As Object)
        Dim CIndex, LIndex As Short
        Dim iCount As Short

        iCount = 0
        ' Only the source box is counted: List1 for "R" and List2 for "L".
        If Direction = "R" Then
            For I = 0 To List1.Items.Count - 1
                If List1.GetItemChecked(I) Then
                    iCount = iCount + 1
                End If
            Next
        End If

        If Direction = "L" Then
            For I = 0 To List2.Items.Count - 1
                If List2.GetItemChecked(I) Then
                    iCount = iCount + 1
                End If
            Next I
        End If

        If iCount = 0 Then N = MsgBox("Please select one or more Member Types", vbOKOnly, "No Member Types selected")
        If iCount = 0 Then Exit Sub
        ' Set after the empty-selection check, so a click with nothing checked leaves no pending
        ' change.
        ChangesMade = True

        If Direction = "R" Then
            For CIndex = 0 To List1.Items.Count - 1

                If List1.GetItemChecked(CIndex) Then
                    sItem = CType(List1.Items(CIndex), CLstItem)
                    XListID = sItem.ItemID
                    J = 0
                    ' Matched by ID rather than by box position, because the box index and the
                    ' array index differ.
                    For I = 1 To TotTypeSub
                        If MemberTypeID(I) = XListID Then
                            J = I
                            Exit For
                        End If
                    Next I
                    If J > 0 Then
                        MemberTypeSide(J) = "R"
                    End If
                End If

            Next CIndex
        End If

        If Direction = "L" Then
            For LIndex = 0 To List2.Items.Count - 1
                If List2.GetItemChecked(LIndex) Then
                    sItem = CType(List2.Items(LIndex), CLstItem)
                    XListID = sItem.ItemID
                    J = 0
                    For I = 1 To TotTypeSub
                        If MemberTypeID(I) = XListID Then
                            J = I
                            Exit For
                        End If
                    Next I
                    If J > 0 Then
                        MemberTypeSide(J) = "L"
                    End If
                End If
            Next LIndex
        End If

        ' Both boxes are rebuilt from the arrays, so their order always follows the custom list
        ' and not the order of the moves.
        List1.Items.Clear()

        For I = 1 To TotTypeSub
            If MemberTypeSide(I) = "L" Then
                List1.Items.Add(New CLstItem(MemberTypeName(I), MemberTypeID(I)))
            End If
        Next I

        ' CredentialTypeID is rebuilt from scratch on every move and holds the selection in custom
        ' list order.
        TotCredTypeSub = 0
        MaxCredTypeSub = 0
        ReDim CredentialTypeID(0)
        List2.Items.Clear()

        For I = 1 To TotTypeSub
            If MemberTypeSide(I) = "R" Then
                List2.Items.Add(New CLstItem(MemberTypeName(I), MemberTypeID(I)))

                TotCredTypeSub = TotCredTypeSub + 1
                ' The >= test grows early: the first entry raises the bound to 20, and the 20th
                ' entry raises it to 40.
                If TotCredTypeSub >= MaxCredTypeSub Then
                    MaxCredTypeSub = MaxCredTypeSub + 20
                    ReDim Preserve CredentialTypeID(MaxCredTypeSub)
                End If

                CredentialTypeID(TotCredTypeSub) = MemberTypeID(I)

            End If
        Next I

        ' Checks are cleared so the next move starts with nothing selected.
        For LIndex = 0 To List1.Items.Count - 1
            List1.SetItemChecked(LIndex, False)
        Next LIndex

        For CIndex = 0 To List2.Items.Count - 1
            List2.SetItemChecked(CIndex, False)
        Next CIndex

    End Sub

    Private Sub FilterCRSTAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes without the confirmation prompt, the ExitOkay assignment or the reread
        ' done by Command1_Click.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Close()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, HH_HELP_CONTEXT, HelpContextID)
        End If
    End Sub
End Class
