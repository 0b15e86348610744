' Lets the user choose which of three custom lists and three custom fields fill each defined slot,
' for customer cards and for items, and which value serves as the member ID, then saves those
' choices. On load it reads the data set, builds the custom list table if needed, and SetupLists
' fills every combo and text box from module-level settings such as DefinedCustBox1Nbr and
' DefinedItemFld1Nbr. CmdOkay_Click reads the controls back into those same settings. It rejects a
' missing member list or any two slots pointing at the same list or field. Only then does it write
' the INI and data set files and set ExitOkay to True. Two option buttons swap which of the member
' and item frames sits at the shared display position.
Option Strict Off
Option Explicit On
Friend Class LinkedItems
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Display names for customer lists 1 to 3 of the current CardType, taken from the custom list
    ''' table by SetupLists or set to "Custom List n" when none is found; they become the text of
    ''' the CmbDefine combo items.
    ''' </summary>
    Dim sCustList1Name,
        sCustList2Name,
        sCustList3Name As String

    ''' <summary>
    ''' Display names for item lists (table type "I") 1 to 3; SetupLists clears them before each
    ''' scan, so the first matching table entry wins.
    ''' </summary>
    Dim sItemList1Name,
        sItemList2Name,
        sItemList3Name As String
    ''' <summary>
    ''' Closes without saving; ExitOkay False lets the caller tell this apart from a successful OK,
    ''' which sets it True only after both files are written.
    ''' </summary>
    Private Sub Cancel_Click(
                        ByVal eventSender As System.Object,
                        ByVal eventArgs As System.EventArgs
                            ) Handles Cancel.Click
        ExitOkay = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Relabels the frame with the current value of the shared sX and rebuilds every combo from the
    ''' stored settings through SetupLists, which discards unsaved picks; the message then asks the
    ''' user to recheck the linkages.
    ''' </summary>
    Private Sub CmbCardType_SelectedIndexChanged(
                        ByVal eventSender As System.Object,
                        ByVal eventArgs As System.EventArgs)
        FixLabels(sX)
        SetupLists()
        N = MsgBox("Please ensure that all Custom List and Custom Field linkages are validated", MsgBoxStyle.Information, Nothing)
    End Sub
    ''' <summary>
    ''' Hides this form while ExcludeMbrs runs modally; ShowDialog blocks until that form closes, so
    ''' Me.Show runs only afterwards.
    ''' </summary>
    Private Sub CmdExcluse_Click(
                        ByVal eventSender As System.Object,
                        ByVal eventArgs As System.EventArgs
                                ) Handles CmdExcluse.Click
        Me.Hide()
        ExcludeMbrs.ShowDialog()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Copies the controls back into the shared settings in a fixed order and validates as it goes.
    ''' Each failed check shows a message and leaves through Exit Sub, so settings copied before
    ''' that point stay changed while the files are not written.
    ''' </summary>
    Private Sub CmdOkay_Click(
                        ByVal eventSender As System.Object,
                        ByVal eventArgs As System.EventArgs
                            ) Handles CmdOkay.Click
        ' The card type is fixed to customer cards here, whatever CardType held before, and the
        ' member type count below filters on it.
        CardType = "C"
        CardTypeTxt = "Customer Cards"

        ' A combo index of 0 to 2 becomes list number 1 to 3; with no selection (-1) the stored
        ' number is kept.
        If CmbDefine1.SelectedIndex >= 0 Then
            DefinedCustBox1Nbr = CmbDefine1.SelectedIndex + 1
        End If
        If CmbDefine2.SelectedIndex >= 0 Then
            DefinedCustBox2Nbr = CmbDefine2.SelectedIndex + 1
        End If
        If CmbDefine3.SelectedIndex >= 0 Then
            DefinedCustBox3Nbr = CmbDefine3.SelectedIndex + 1
        End If
        ' The member type list is always the one in the first customer slot; if nothing was
        ' selected or stored, this is 0 and the check below stops the save.
        MemberBoxNbr = DefinedCustBox1Nbr

        If CmbFld1.SelectedIndex >= 0 Then
            DefinedCustFld1Nbr = CmbFld1.SelectedIndex + 1
        Else
            ' With no item selected, the typed text is searched for the field labels instead. The
            ' last matching test wins, so "Custom Field 3" gives 3, and text with none of the
            ' labels keeps the stored number.
            If InStr(CmbFld1.Text, "Field 1") > 0 Then DefinedCustFld1Nbr = 1
            If InStr(CmbFld1.Text, "Field 2") > 0 Then DefinedCustFld1Nbr = 2
            If InStr(CmbFld1.Text, "Field 3") > 0 Then DefinedCustFld1Nbr = 3
        End If
        If CmbFld2.SelectedIndex >= 0 Then
            DefinedCustFld2Nbr = CmbFld2.SelectedIndex + 1
        End If
        If CmbFld3.SelectedIndex >= 0 Then
            DefinedCustFld3Nbr = CmbFld3.SelectedIndex + 1
        End If

        If MemberBoxNbr = 0 Then
            sTxt = "The Member Type box for Members must be selected before the software can be used " & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            Exit Sub
        End If

        If MemberBoxNbr > 0 Then
            TotMemberTypes = 0
            ' Counts table entries of this card type whose list number is the member list, and
            ' keeps the name of the last such entry; with TotListSub 0 the count stays 0 and
            ' MemberBoxName is unchanged.
            For I = 1 To TotListSub
                If CustomListType(I) = CardType And CustomListNbr(I) = MemberBoxNbr Then
                    TotMemberTypes = TotMemberTypes + 1
                    MemberBoxName = CustomListName(I)
                End If
            Next I
        End If

        ' These test the names as typed in the text boxes for this click. Field 3 wins over 1 and
        ' 2, and with no match HandicapFldNbr keeps its old value.
        If UCase(TxtDefinedFld1.Text) = "HANDICAP" Then HandicapFldNbr = 1
        If UCase(TxtDefinedFld2.Text) = "HANDICAP" Then HandicapFldNbr = 2
        If UCase(TxtDefinedFld3.Text) = "HANDICAP" Then HandicapFldNbr = 3
        ' Slot 1 is named Member Type whatever is typed; slots 2 and 3 take the typed names,
        ' falling back to Custom List 2 and 3 when blank, and these names serve both the messages
        ' below and the saved settings.
        DefinedCustBox1Name = "Member Type"
        DefinedCustBox2Name = TxtDefinedList2.Text
        DefinedCustBox3Name = TxtDefinedList3.Text
        If DefinedCustBox1Name = "" Then DefinedCustBox1Name = "Member Type"
        If DefinedCustBox2Name = "" Then DefinedCustBox2Name = "Custom List 2"
        If DefinedCustBox3Name = "" Then DefinedCustBox3Name = "Custom List 3"
        ' Each of the three blocks compares one slot with the other two; when both tests match,
        ' the second overwrites sX, so the message names the later slot. Example: numbers 2, 2, 3
        ' give sX = slot 2's name in this first block, and the save stops.
        sX = ""
        If DefinedCustBox1Nbr = DefinedCustBox2Nbr Then sX = DefinedCustBox2Name
        If DefinedCustBox1Nbr = DefinedCustBox3Nbr Then sX = DefinedCustBox3Name
        If sX <> "" Then
            sTxt = "The Custom List for " & DefinedCustBox1Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Lists must not be the same")
            Exit Sub
        End If
        If DefinedCustBox2Nbr = DefinedCustBox1Nbr Then sX = DefinedCustBox1Name
        If DefinedCustBox2Nbr = DefinedCustBox3Nbr Then sX = DefinedCustBox3Name
        If sX <> "" Then
            sTxt = "The Custom List for " & DefinedCustBox2Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Lists must not be the same")
            Exit Sub
        End If
        If DefinedCustBox3Nbr = DefinedCustBox1Nbr Then sX = DefinedCustBox1Name
        If DefinedCustBox3Nbr = DefinedCustBox2Nbr Then sX = DefinedCustBox2Name
        If sX <> "" Then
            sTxt = "The Custom List for " & DefinedCustBox3Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Lists must not be the same")
            Exit Sub
        End If

        ' sX is still empty here, because any earlier block that set it left the routine; the
        ' field checks below rely on that instead of clearing it.
        DefinedCustFld1Name = TxtDefinedFld1.Text
        DefinedCustFld2Name = TxtDefinedFld2.Text
        DefinedCustFld3Name = TxtDefinedFld3.Text
        If DefinedCustFld1Name = "" Then DefinedCustFld1Name = "Custom Field 1"
        If DefinedCustFld2Name = "" Then DefinedCustFld2Name = "Custom Field 2"
        If DefinedCustFld3Name = "" Then DefinedCustFld3Name = "Custom Field 3"
        If DefinedCustFld1Nbr = DefinedCustFld2Nbr Then sX = DefinedCustFld2Name
        If DefinedCustFld1Nbr = DefinedCustFld3Nbr Then sX = DefinedCustFld3Name
        If sX <> "" Then
            sTxt = "The Custom Field for " & DefinedCustFld1Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Fields must not be the same")
            Exit Sub
        End If
        If DefinedCustFld2Nbr = DefinedCustFld1Nbr Then sX = DefinedCustFld1Name
        If DefinedCustFld2Nbr = DefinedCustFld3Nbr Then sX = DefinedCustFld3Name
        If sX <> "" Then
            sTxt = "The Custom Field for " & DefinedCustFld2Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Fields must not be the same")
            Exit Sub
        End If
        If DefinedCustFld3Nbr = DefinedCustFld1Nbr Then sX = DefinedCustFld1Name
        If DefinedCustFld3Nbr = DefinedCustFld2Nbr Then sX = DefinedCustFld2Name
        If sX <> "" Then
            sTxt = "The Custom Field for " & DefinedCustFld3Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Fields must not be the same")
            Exit Sub
        End If

        ' Index 0 to 3 maps to the stored codes CardID and CustFld1 to CustFld3, the same codes
        ' SetupLists turns back into combo text; with no selection the stored code is kept.
        If CmbMemID.SelectedIndex < 0 Then
        Else
            N = CmbMemID.SelectedIndex
            If N = 0 Then DefinedMemberID = "CardID"
            If N = 1 Then DefinedMemberID = "CustFld1"
            If N = 2 Then DefinedMemberID = "CustFld2"
            If N = 3 Then DefinedMemberID = "CustFld3"
        End If

        ' The item member list and item slot 1 both come from the first item combo, so they agree
        ' after any selection.
        If CmbDefItem1.SelectedIndex >= 0 Then
            ItemMemberListBox = CmbDefItem1.SelectedIndex + 1
        End If
        If CmbDefItem1.SelectedIndex >= 0 Then
            DefinedItemBox1Nbr = CmbDefItem1.SelectedIndex + 1
        End If
        If CmbDefItem2.SelectedIndex >= 0 Then
            DefinedItemBox2Nbr = CmbDefItem2.SelectedIndex + 1
        End If
        If CmbDefItem3.SelectedIndex >= 0 Then
            DefinedItemBox3Nbr = CmbDefItem3.SelectedIndex + 1
        End If

        ' A value of 0 here means no item list was picked now or stored before.
        If ItemMemberListBox = 0 Then
            sTxt = "The Member Type box for Items must be selected before the software can be used " & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "No data for report")
            Exit Sub
        End If
        DefinedItemBox1Name = "Member Type"
        DefinedItemBox2Name = TxtDefItemList2.Text
        DefinedItemBox3Name = TxtDefItemList3.Text
        If DefinedItemBox1Name = "" Then DefinedItemBox1Name = "Member Type"
        If DefinedItemBox2Name = "" Then DefinedItemBox2Name = "Custom List 2"
        If DefinedItemBox3Name = "" Then DefinedItemBox3Name = "Custom List 3"
        ' Cleared so the item list checks start fresh; these blocks work like the customer list
        ' checks above.
        sX = ""
        If DefinedItemBox1Nbr = DefinedItemBox2Nbr Then sX = DefinedItemBox2Name
        If DefinedItemBox1Nbr = DefinedItemBox3Nbr Then sX = DefinedItemBox3Name
        If sX <> "" Then
            sTxt = "The Itemom List for " & DefinedItemBox1Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Itemom Lists must not be the same")
            Exit Sub
        End If
        If DefinedItemBox2Nbr = DefinedItemBox1Nbr Then sX = DefinedItemBox1Name
        If DefinedItemBox2Nbr = DefinedItemBox3Nbr Then sX = DefinedItemBox3Name
        If sX <> "" Then
            sTxt = "The Itemom List for " & DefinedItemBox2Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Itemom Lists must not be the same")
            Exit Sub
        End If
        If DefinedItemBox3Nbr = DefinedItemBox1Nbr Then sX = DefinedItemBox1Name
        If DefinedItemBox3Nbr = DefinedItemBox2Nbr Then sX = DefinedItemBox2Name
        If sX <> "" Then
            sTxt = "The Itemom List for " & DefinedItemBox3Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Itemom Lists must not be the same")
            Exit Sub
        End If

        ' Unlike CmbFld1, the item field combos have no typed-text fallback; with no selection
        ' they keep the stored number.
        If CmbDefItemFld1.SelectedIndex >= 0 Then
            DefinedItemFld1Nbr = CmbDefItemFld1.SelectedIndex + 1
        End If
        If CmbDefItemFld2.SelectedIndex >= 0 Then
            DefinedItemFld2Nbr = CmbDefItemFld2.SelectedIndex + 1
        End If
        If CmbDefItemFld3.SelectedIndex >= 0 Then
            DefinedItemFld3Nbr = CmbDefItemFld3.SelectedIndex + 1
        End If
        DefinedItemFld1Name = TxtDefItemFld1.Text
        DefinedItemFld2Name = TxtDefItemFld2.Text
        DefinedItemFld3Name = TxtDefItemFld3.Text
        If DefinedItemFld1Name = "" Then DefinedItemFld1Name = "Custom Field 1"
        If DefinedItemFld2Name = "" Then DefinedItemFld2Name = "Custom Field 2"
        If DefinedItemFld3Name = "" Then DefinedItemFld3Name = "Custom Field 3"
        ' Reached only with sX empty, since every item list block exits when sX is set.
        If DefinedItemFld1Nbr = DefinedItemFld2Nbr Then sX = DefinedItemFld2Name
        If DefinedItemFld1Nbr = DefinedItemFld3Nbr Then sX = DefinedItemFld3Name
        If sX <> "" Then
            sTxt = "The Custom Field for " & DefinedItemFld1Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Fields must not be the same")
            Exit Sub
        End If
        If DefinedItemFld2Nbr = DefinedItemFld1Nbr Then sX = DefinedItemFld1Name
        If DefinedItemFld2Nbr = DefinedItemFld3Nbr Then sX = DefinedItemFld3Name
        If sX <> "" Then
            sTxt = "The Custom Field for " & DefinedItemFld2Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Fields must not be the same")
            Exit Sub
        End If
        If DefinedItemFld3Nbr = DefinedItemFld1Nbr Then sX = DefinedItemFld1Name
        If DefinedItemFld3Nbr = DefinedItemFld2Nbr Then sX = DefinedItemFld2Name
        If sX <> "" Then
            sTxt = "The Custom Field for " & DefinedItemFld3Name & " is the same as for " & sX & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Custom Fields must not be the same")
            Exit Sub
        End If

        ' The files are written only after every check has passed, and ExitOkay is set after both
        ' writes, so the caller sees True only for a completed save.
        WriteINIFile()
        WriteDataSetFile()
        ExitOkay = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the data set, builds the custom list table when CustomListsRead is False, then shows
    ''' the member frame and fills the controls.
    ''' </summary>
    Private Sub LinkedItems_Load(
                        ByVal eventSender As System.Object,
                        ByVal eventArgs As System.EventArgs
                                ) Handles MyBase.Load
        Call MYOBODBC.ReadDataSet()
        If CustomListsRead = False Then Call SetupCustomLists()

        ' When this changes the button's state, OptMembers_CheckedChanged moves the member frame
        ' to the display position before the lists are filled.
        OptMembers.Checked = True
        CardType = "C"
        ' sX is the shared string that FixLabels puts into the labels, giving "(Customer Custom
        ' List)" and "(Customer Custom Field)".
        sX = "Customer"
        FixLabels(sX)
        SetupLists()

        LblMember.Text = "Member Type"
        ' These overwrite what SetupLists just placed in the list name boxes, using
        ' CustomList2Name and CustomList3Name when no defined name is stored.
        If DefinedCustBox2Name <> "" Then
            TxtDefinedList2.Text = DefinedCustBox2Name
        Else
            TxtDefinedList2.Text = CustomList2Name
        End If
        If DefinedCustBox3Name <> "" Then
            TxtDefinedList3.Text = DefinedCustBox3Name
        Else
            TxtDefinedList3.Text = CustomList3Name
        End If
        ' The field name boxes keep the saved DefinedCustFld names, and show the CustomCustField
        ' names only when no name is saved.
        TxtDefinedFld1.Text = If(DefinedCustFld1Name <> "", DefinedCustFld1Name, CustomCustField1Name)
        TxtDefinedFld2.Text = If(DefinedCustFld2Name <> "", DefinedCustFld2Name, CustomCustField2Name)
        TxtDefinedFld3.Text = If(DefinedCustFld3Name <> "", DefinedCustFld3Name, CustomCustField3Name)
        ' Value passed as the help context by the F1 handler in LinkedItems_KeyDown.
        HelpContextID = 1400
    End Sub
    ''' <summary>
    ''' Rebuilds every combo on the form and selects the entries that match the stored settings. It
    ''' also writes defaults back into those settings, so a stored 0 becomes the slot's own
    ''' position. Each stored number is used as a 1-based index into three items, so it has to be 0
    ''' to 3.
    ''' </summary>
    Private Sub SetupLists()
        For I = 1 To TotListSub
            ' Customer list names for the current CardType; when several table entries share a
            ' list number, the last one wins.
            If CustomListType(I) = CardType And CustomListNbr(I) = 1 Then sCustList1Name = CustomListName(I)
            If CustomListType(I) = CardType And CustomListNbr(I) = 2 Then sCustList2Name = CustomListName(I)
            If CustomListType(I) = CardType And CustomListNbr(I) = 3 Then sCustList3Name = CustomListName(I)
        Next I
        If sCustList1Name = "" Then sCustList1Name = "Custom List 1"
        If sCustList2Name = "" Then sCustList2Name = "Custom List 2"
        If sCustList3Name = "" Then sCustList3Name = "Custom List 3"
        ' Each CmbDefine combo offers the same three lists in the same order, so item index i
        ' always means list number i + 1, which CmdOkay_Click relies on.
        CmbDefine1.Items.Clear()
        CmbDefine1.Items.Add(New CLstItem(sCustList1Name, 1))
        CmbDefine1.Items.Add(New CLstItem(sCustList2Name, 2))
        CmbDefine1.Items.Add(New CLstItem(sCustList3Name, 3))
        CmbDefine1.Text = CmbDefine1.Items(0).ToString
        CmbDefine2.Items.Clear()
        CmbDefine2.Items.Add(New CLstItem(sCustList1Name, 1))
        CmbDefine2.Items.Add(New CLstItem(sCustList2Name, 2))
        CmbDefine2.Items.Add(New CLstItem(sCustList3Name, 3))
        CmbDefine2.Text = CmbDefine2.Items(0).ToString
        CmbDefine3.Items.Clear()
        CmbDefine3.Items.Add(New CLstItem(sCustList1Name, 1))
        CmbDefine3.Items.Add(New CLstItem(sCustList2Name, 2))
        CmbDefine3.Items.Add(New CLstItem(sCustList3Name, 3))
        CmbDefine3.Text = CmbDefine3.Items(0).ToString
        CmbFld1.Items.Clear()
        CmbFld1.Items.Add("Custom Field 1")
        CmbFld1.Items.Add("Custom Field 2")
        CmbFld1.Items.Add("Custom Field 3")
        CmbFld1.Text = CmbFld1.Items(0).ToString
        CmbFld2.Items.Clear()
        CmbFld2.Items.Add("Custom Field 1")
        CmbFld2.Items.Add("Custom Field 2")
        CmbFld2.Items.Add("Custom Field 3")
        CmbFld2.Text = CmbFld2.Items(0).ToString
        CmbFld3.Items.Clear()
        CmbFld3.Items.Add("Custom Field 1")
        CmbFld3.Items.Add("Custom Field 2")
        CmbFld3.Items.Add("Custom Field 3")
        CmbFld3.Text = CmbFld3.Items(0).ToString
        CmbMemID.Items.Clear()
        CmbMemID.Items.Add("CardID")
        CmbMemID.Items.Add("Custom Field 1")
        CmbMemID.Items.Add("Custom Field 2")
        CmbMemID.Items.Add("Custom Field 3")
        CmbMemID.Text = CmbMemID.Items(0).ToString

        ' A stored MemberBoxNbr selects its list in slot 1, and 0 selects the first list and
        ' stores 1. Slot 1 is set again from DefinedCustBox1Nbr below, and that later setting is
        ' what shows.
        If MemberBoxNbr > 0 Then
            CmbDefine1.Text = CmbDefine1.Items(MemberBoxNbr - 1).ToString
        Else
            CmbDefine1.Text = CmbDefine1.Items(0).ToString
            MemberBoxNbr = 1
        End If
        ' The text boxes show the stored names as they are, even when empty; LinkedItems_Load
        ' replaces these afterwards with fallbacks.
        TxtDefinedList2.Text = DefinedCustBox2Name
        TxtDefinedList3.Text = DefinedCustBox3Name
        TxtDefinedFld1.Text = DefinedCustFld1Name
        TxtDefinedFld2.Text = DefinedCustFld2Name
        TxtDefinedFld3.Text = DefinedCustFld3Name

        ' A stored 0 defaults each slot to its own position. Example: DefinedCustBox2Nbr 0 shows
        ' Items(1), the second list, and stores 2, so fresh settings get the distinct numbers 1,
        ' 2, 3 and pass the duplicate checks.
        If DefinedCustBox1Nbr > 0 Then
            CmbDefine1.Text = CmbDefine1.Items(DefinedCustBox1Nbr - 1).ToString
        Else
            CmbDefine1.Text = CmbDefine1.Items(0).ToString
            DefinedCustBox1Nbr = 1
        End If
        If DefinedCustBox2Nbr > 0 Then
            CmbDefine2.Text = CmbDefine2.Items(DefinedCustBox2Nbr - 1).ToString
        Else
            CmbDefine2.Text = CmbDefine2.Items(1).ToString
            DefinedCustBox2Nbr = 2
        End If
        If DefinedCustBox3Nbr > 0 Then
            CmbDefine3.Text = CmbDefine3.Items(DefinedCustBox3Nbr - 1).ToString
        Else
            CmbDefine3.Text = CmbDefine3.Items(2).ToString
            DefinedCustBox3Nbr = 3
        End If

        ' The field combos use the same defaulting; their items are plain strings assigned
        ' straight to Text, which Option Strict Off allows.
        If DefinedCustFld1Nbr > 0 Then
            CmbFld1.Text = CmbFld1.Items(DefinedCustFld1Nbr - 1)
        Else
            CmbFld1.Text = CmbFld1.Items(0)
            DefinedCustFld1Nbr = 1
        End If
        If DefinedCustFld2Nbr > 0 Then
            CmbFld2.Text = CmbFld2.Items(DefinedCustFld2Nbr - 1)
        Else
            CmbFld2.Text = CmbFld2.Items(1)
            DefinedCustFld2Nbr = 2
        End If
        If DefinedCustFld3Nbr > 0 Then
            CmbFld3.Text = CmbFld3.Items(DefinedCustFld3Nbr - 1)
        Else
            CmbFld3.Text = CmbFld3.Items(2)
            DefinedCustFld3Nbr = 3
        End If
        ' An empty member ID code defaults to CardID; a code other than the four listed leaves the
        ' combo on CardID as set above.
        If DefinedMemberID = "" Then DefinedMemberID = "CardID"
        If DefinedMemberID = "CardID" Then CmbMemID.Text = "CardID"
        If DefinedMemberID = "CustFld1" Then CmbMemID.Text = CmbMemID.Items(1)
        If DefinedMemberID = "CustFld2" Then CmbMemID.Text = CmbMemID.Items(2)
        If DefinedMemberID = "CustFld3" Then CmbMemID.Text = CmbMemID.Items(3)

        ' Cleared first, so within this scan the first item list entry for each number wins,
        ' unlike the customer loop above.
        sItemList1Name = ""
        sItemList2Name = ""
        sItemList3Name = ""
        For I = 1 To TotListSub
            If CustomListType(I) = "I" And CustomListNbr(I) = 1 Then
                If sItemList1Name = "" Then sItemList1Name = CustomListName(I)
            End If
            If CustomListType(I) = "I" And CustomListNbr(I) = 2 Then
                If sItemList2Name = "" Then sItemList2Name = CustomListName(I)
            End If
            If CustomListType(I) = "I" And CustomListNbr(I) = 3 Then
                If sItemList3Name = "" Then sItemList3Name = CustomListName(I)
            End If
        Next I
        If sItemList1Name = "" Then sItemList1Name = "Custom List 1"
        If sItemList2Name = "" Then sItemList2Name = "Custom List 2"
        If sItemList3Name = "" Then sItemList3Name = "Custom List 3"
        CmbDefItem1.Items.Clear()
        CmbDefItem1.Items.Add(New CLstItem(sItemList1Name, 1))
        CmbDefItem1.Items.Add(New CLstItem(sItemList2Name, 2))
        CmbDefItem1.Items.Add(New CLstItem(sItemList3Name, 3))
        ' ItemMemberListBox selects item slot 1 here, but DefinedItemBox1Nbr sets it again below,
        ' and that later value is what shows.
        If ItemMemberListBox > 0 Then
            CmbDefItem1.Text = CmbDefItem1.Items(ItemMemberListBox - 1).ToString
        Else
            CmbDefItem1.Text = CmbDefItem1.Items(0).ToString
        End If
        CmbDefItem2.Items.Clear()
        CmbDefItem2.Items.Add(New CLstItem(sItemList1Name, 1))
        CmbDefItem2.Items.Add(New CLstItem(sItemList2Name, 2))
        CmbDefItem2.Items.Add(New CLstItem(sItemList3Name, 3))
        CmbDefItem2.Text = CmbDefItem2.Items(0).ToString
        CmbDefItem3.Items.Clear()
        CmbDefItem3.Items.Add(New CLstItem(sItemList1Name, 1))
        CmbDefItem3.Items.Add(New CLstItem(sItemList2Name, 2))
        CmbDefItem3.Items.Add(New CLstItem(sItemList3Name, 3))
        CmbDefItem3.Text = CmbDefItem3.Items(0).ToString
        CmbDefItemFld1.Items.Clear()
        CmbDefItemFld1.Items.Add("Custom Field 1")
        CmbDefItemFld1.Items.Add("Custom Field 2")
        CmbDefItemFld1.Items.Add("Custom Field 3")
        CmbDefItemFld1.Text = CmbDefItemFld1.Items(0).ToString
        CmbDefItemFld2.Items.Clear()
        CmbDefItemFld2.Items.Add("Custom Field 1")
        CmbDefItemFld2.Items.Add("Custom Field 2")
        CmbDefItemFld2.Items.Add("Custom Field 3")
        CmbDefItemFld2.Text = CmbDefItemFld2.Items(0).ToString
        CmbDefItemFld3.Items.Clear()
        CmbDefItemFld3.Items.Add("Custom Field 1")
        CmbDefItemFld3.Items.Add("Custom Field 2")
        CmbDefItemFld3.Items.Add("Custom Field 3")
        CmbDefItemFld3.Text = CmbDefItemFld3.Items(0).ToString
        TxtDefItemList2.Text = DefinedItemBox2Name
        TxtDefItemList3.Text = DefinedItemBox3Name
        TxtDefItemFld1.Text = DefinedItemFld1Name
        TxtDefItemFld2.Text = DefinedItemFld2Name
        TxtDefItemFld3.Text = DefinedItemFld3Name

        ' Item slots default to positions 1, 2 and 3 like the customer slots, and a stored 0 is
        ' written back as that position.
        If DefinedItemBox1Nbr > 0 Then
            CmbDefItem1.Text = CmbDefItem1.Items(DefinedItemBox1Nbr - 1).ToString
        Else
            CmbDefItem1.Text = CmbDefItem1.Items(0).ToString
            DefinedItemBox1Nbr = 1
        End If
        If DefinedItemBox2Nbr > 0 Then
            CmbDefItem2.Text = CmbDefItem2.Items(DefinedItemBox2Nbr - 1).ToString
        Else
            CmbDefItem2.Text = CmbDefItem2.Items(1).ToString
            DefinedItemBox2Nbr = 2
        End If
        If DefinedItemBox3Nbr > 0 Then
            CmbDefItem3.Text = CmbDefItem3.Items(DefinedItemBox3Nbr - 1).ToString
        Else
            CmbDefItem3.Text = CmbDefItem3.Items(2).ToString
            DefinedItemBox3Nbr = 3
        End If
        If DefinedItemFld1Nbr > 0 Then
            CmbDefItemFld1.Text = CmbDefItemFld1.Items(DefinedItemFld1Nbr - 1)
        Else
            CmbDefItemFld1.Text = CmbDefItemFld1.Items(0)
            DefinedItemFld1Nbr = 1
        End If
        If DefinedItemFld2Nbr > 0 Then
            CmbDefItemFld2.Text = CmbDefItemFld2.Items(DefinedItemFld2Nbr - 1)
        Else
            CmbDefItemFld2.Text = CmbDefItemFld2.Items(1)
            DefinedItemFld2Nbr = 2
        End If
        If DefinedItemFld3Nbr > 0 Then
            CmbDefItemFld3.Text = CmbDefItemFld3.Items(DefinedItemFld3Nbr - 1)
        Else
            CmbDefItemFld3.Text = CmbDefItemFld3.Items(2)
            DefinedItemFld3Nbr = 3
        End If
    End Sub
    ''' <summary>
    ''' Writes the given word into all six labels; "Customer" gives "(Customer Custom List)" and
    ''' "(Customer Custom Field)". sX is passed ByRef but only read.
    ''' </summary>
    Private Sub FixLabels(ByRef sX As String)
        LblList1.Text = "(" & sX & " Custom List)"
        LblList2.Text = "(" & sX & " Custom List)"
        LblList3.Text = "(" & sX & " Custom List)"
        LblFld1.Text = "(" & sX & " Custom Field)"
        LblFld2.Text = "(" & sX & " Custom Field)"
        LblFld3.Text = "(" & sX & " Custom Field)"
    End Sub
    ''' <summary>
    ''' eventSender.Checked is late bound, which Option Strict Off allows. When Items is checked,
    ''' the member frame moves to x 3500 and the item frame takes the 35, 122 position;
    ''' OptMembers_CheckedChanged does the reverse.
    ''' </summary>
    Private Sub OptItems_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptItems.CheckedChanged
        If eventSender.Checked Then
            Me.FrameMemberDetails.Location = New System.Drawing.Point(3500, 122)
            Me.FrameItemDetails.Location = New System.Drawing.Point(35, 122)
        End If
    End Sub
    Private Sub OptMembers_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMembers.CheckedChanged
        If eventSender.Checked Then
            Me.FrameItemDetails.Location = New System.Drawing.Point(3500, 122)
            Me.FrameMemberDetails.Location = New System.Drawing.Point(35, 122)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes without going through Cancel_Click, so ExitOkay is not set on this path. F1
    ''' calls MainF.AssignHelpID and opens HelpFileName with this form's HelpContextID.
    ''' </summary>
    Private Sub LinkedItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub

End Class
