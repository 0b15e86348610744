' A dialog that collects a date-based report filter and sort options and passes them on through
' shared module-level variables rather than return values. Load fills three custom-list combos and
' a month combo, then restores earlier choices from those same globals. The OK handler
' (Exit_Renamed_Click) resets the globals, validates the date, and writes the new settings. It
' then shows PrintOptions modally, and the form closes only if ExitOkay is still True afterwards.
' Cancel and Escape close the form; Cancel also clears ExitOkay.
Partial Friend Class FilterDateQ
	Inherits System.Windows.Forms.Form
	Dim emptyListItem As New CLstItem
    ''' <summary>
    ''' Holds the validated date text from TxtToDate, set by OK only when CheckTheDate returns a
    ''' non-empty value.
    ''' </summary>
    Public BaseDate As String
    ''' <summary>
    ''' Set to "I" when OptIncr is checked, otherwise "D", but only for member-type or time sorts;
    ''' other sorts leave its earlier value.
    ''' </summary>
    Public DateSortSetting As String
    Public ListIndex As Short
    ''' <summary>
    ''' Assigning True to this Short stores -1, so callers see 0 or -1.
    ''' </summary>
    Public ResultSubSort As Short
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Tells the caller that no selection was accepted.
		ExitOkay = False
		Me.Close()
	End Sub

	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        Dim aSort As Short
        Dim Date1 As String = ""
        Dim ASelectDate As String = ""
        ' The filter globals are cleared before validation, so an early Exit Sub on a bad date
        ' leaves them reset rather than at their earlier values.
        ExitOkay = True
		CardSub = 0
		ReqdCategoryNo = 0
		ReqdCategoryID = 0
		SortGroup1 = 0
		SortGroup2 = 0
		SortGroup3 = 0
		SortByGroup = 0
        Date1 = TxtToDate.Text
        ' An empty date shows a prompt and keeps the form open.
        If Date1 = "" Then
            N = MsgBox("Please enter a date")
            Exit Sub
        Else
            FixdateNZ(Date1, BadDate)
            CheckTheDate(Date1, ASelectDate)
            If ASelectDate = "" Then Exit Sub
            BaseDate = ASelectDate
        End If
        ' Only the checked custom list is examined. Index 0 is " All entries", and -1 means
        ' nothing is selected; either case switches to grouping by that list instead of filtering.
        ' Any other item's ItemID is its array index, mapped through CustomListID. For example, an
        ' item added with I = 7 gives ReqdCategoryID = CustomListID(7).
        If Opt1.Checked = True Then
            aSort = CmbList1.SelectedIndex
            If aSort <= 0 Then
                aSort = 0
                OptSortGroup1.Checked = True
            Else
                ReqdCategoryNo = 1
                sItem = CmbList1.Items.Item(CmbList1.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList1.SelectedItem.ToString
            End If
        ElseIf Opt2.Checked = True Then
            aSort = CmbList2.SelectedIndex
            If aSort <= 0 Then
                aSort = 0
                OptSortGroup2.Checked = True
            Else
                ReqdCategoryNo = 2
                sItem = CmbList2.Items.Item(CmbList2.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList2.SelectedItem.ToString
            End If
        ElseIf Opt3.Checked = True Then
            aSort = CmbList3.SelectedIndex
            If aSort <= 0 Then
                aSort = 0
                OptSortGroup3.Checked = True
            Else
                ReqdCategoryNo = 3
                sItem = CmbList3.Items.Item(CmbList3.SelectedIndex)
                J = sItem.ItemID
                ReqdCategoryID = CustomListID(J)
                ReqdCategoryName = CmbList3.SelectedItem.ToString
            End If
        End If
        ' Any group option sets SortByGroup, which skips the name, number, type and time choice
        ' below.
        If OptSortGroup1.Checked = True Then SortGroup1 = True : SortByGroup = True
        If OptSortGroup2.Checked = True Then SortGroup2 = True : SortByGroup = True
        If OptSortGroup3.Checked = True Then SortGroup3 = True : SortByGroup = True
        If InclAddress.Checked = True Then IncludeAddress = True Else IncludeAddress = False
        If ChkContact.Checked = True Then IncludeContactName = True Else IncludeContactName = False
        If ChkEmail.Checked = True Then IncludeEmail = True Else IncludeEmail = False
        ' The suffix-or-numbers choice is read only when the split date is on; otherwise
        ' IncludeSuffix keeps its old value.
        If ChkSplitDate.Checked = True Then
            IncludeSplitDate = True
            If OptSuffix.Checked = True Then IncludeSuffix = True Else IncludeSuffix = False

        Else
            IncludeSplitDate = False
        End If
		' SelectedMonth is 0 for " All Months" or 1 to 12 for a month, taken from the item's
		' ItemID.
		sItem = CmbMonths.Items.Item(CmbMonths.SelectedIndex)
		SelectedMonth = sItem.ItemID
		SortbyCust = 0
		SortbyCustID = 0
		SortByMemberType = 0
		SortByPostCode = 0 'not used by dates
		SortbyDate = 0
        If Not SortByGroup Then
            If OptName.Checked = True Then
                SortbyCust = True
            ElseIf OptNbr.Checked = True Then
                SortbyCustID = True
            ElseIf OptType.Checked = True Then
                SortByMemberType = True
                ResultSubSort = 0
                ' CheckState 1 is Checked, which adds a date sub-sort under the member-type sort.
                If ChkSortDate.CheckState = 1 Then ResultSubSort = True
                If OptIncr.Checked Then
                    DateSortSetting = "I"
                Else
                    DateSortSetting = "D"
                End If
            ElseIf OptTime.Checked = True Then
                SortbyDate = True
                ResultSubSort = True
                If OptIncr.Checked Then DateSortSetting = "I" Else DateSortSetting = "D"
            End If
        End If
        ' Defaults to field 1; field 3 wins if both later tests were somehow true.
        UseFieldNbr = 1
        If OptFld2.Checked = True Then UseFieldNbr = 2
        If OptFld3.Checked = True Then UseFieldNbr = 3
        ' PrintOptions runs modally and is disposed. ExitOkay after it returns decides whether
        ' this form closes or stays open for changes.
        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        If ExitOkay = False Then Exit Sub
        ExitOkay = True
        Me.Close()
    End Sub
	
	Private Sub FilterDateQ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Counters and headings are rebuilt from scratch on every load.
		NbrLst1 = 0
		NbrLst2 = 0
		NbrLst3 = 0
		sList1Hdg = ""
		sList2Hdg = ""
		sList3Hdg = ""
        CmbList1.Items.Clear()
        CmbList2.Items.Clear()
        CmbList3.Items.Clear()
		For I = 1 To TotListSub
			If CustomListType(I) = CardType Then
				If CustomListNbr(I) = 1 Then
					If NbrLst1 = 0 Then
						sList1Hdg = CustomListName(I)
						CmbList1.Items.Add(New CLstItem(" All entries", 0))
					End If
					NbrLst1 = NbrLst1 + 1
                    CmbList1.Items.Add(New CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 2 Then
                    If NbrLst2 = 0 Then
						sList2Hdg = CustomListName(I)
                        CmbList2.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst2 = NbrLst2 + 1
                    CmbList2.Items.Add(New CLstItem(CustomListText(I), I))
                ElseIf CustomListNbr(I) = 3 Then
                    If NbrLst3 = 0 Then
                        sList3Hdg = CustomListName(I)
                        CmbList3.Items.Add(New CLstItem(" All entries", 0))
                    End If
                    NbrLst3 = NbrLst3 + 1
                    CmbList3.Items.Add(New CLstItem(CustomListText(I), I))
                End If
            End If
		Next I
		
		' Items(0) throws when a list got no entries. The catch then disables that combo, its
		' filter option and its group option, so only populated lists can be chosen.
		Try
			If CmbList1.Items(0).ToString <> "" Then CmbList1.Text = CmbList1.Items(0).ToString()
		Catch ex As Exception
            CmbList1.Enabled = False
            opt1.Enabled = False
            OptSortGroup1.Enabled = False
        End Try
		Try
            If CmbList2.Items(0).ToString <> "" Then CmbList2.Text = CmbList2.Items(0).ToString
		Catch ex As Exception
            CmbList2.Enabled = False
            Opt2.Enabled = False
            OptSortGroup2.Enabled = False
        End Try
		Try
			If CmbList3.Items(0).ToString <> "" Then CmbList3.Text = CmbList3.Items(0).ToString
		Catch ex As Exception
            CmbList3.Enabled = False
            Opt3.Enabled = False
            OptSortGroup3.Enabled = False
        End Try
		
		' Lists with no entries fall back to a numbered default heading.
		If sList1Hdg = "" Then
			sList1Hdg = "Custom List 1"
		End If
		
		If sList2Hdg = "" Then
			sList2Hdg = "Custom List 2"
		End If
		
		If sList3Hdg = "" Then
			sList3Hdg = "Custom List 3"
		End If		
		
		LblList1.Text = sList1Hdg
		LblList2.Text = sList2Hdg
		LblList3.Text = sList3Hdg
		
		OptFld1.Text = "Use " & DefinedCustFld1Name
		OptFld2.Text = "Use " & DefinedCustFld2Name
		OptFld3.Text = "Use " & DefinedCustFld3Name
		
		' Field headings are filled from the defined field names only when still empty, so
		' existing headings are kept.
		If sField1Hdg = "" Then
			sField1Hdg = DefinedCustFld1Name
		End If
		If sField2Hdg = "" Then
			sField2Hdg = DefinedCustFld2Name
		End If
		If sField3Hdg = "" Then
			sField3Hdg = DefinedCustFld3Name
		End If
		
		' Month items carry 1 to 12 as ItemID and 0 for all months, matching SelectedMonth in OK.
		CmbMonths.Items.Clear()
        CmbMonths.Items.Add(New CLstItem(" All Months", 0))
		For I = 1 To 12
            CmbMonths.Items.Add(New CLstItem(Months(I), I))
		Next I
        CmbMonths.Text = CmbMonths.Items(0).ToString
		' Today is converted to text in the current culture, and its first 10 characters are used
		' as the default date.
		TxtToDate.Text = Strings.Left(Today, 10)
		
		' The include checkboxes are restored from the globals that OK last wrote.
		If IncludeAddress = True Then
			InclAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            InclAddress.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
		If IncludeContactName = True Then
			ChkContact.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ChkContact.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
		If IncludeEmail = True Then
			ChkEmail.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ChkEmail.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
		' Suffix is the default; numbers are selected only when split date was on and suffix was
		' off.
		OptSuffix.Checked = True
		If IncludeSplitDate = True Then
			ChkSplitDate.CheckState = System.Windows.Forms.CheckState.Checked
			If IncludeSuffix = False Then OptNumbers.Checked = True
		Else
			ChkSplitDate.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If		
		' Name sort is the default; the first non-zero earlier sort flag overrides it.
		OptName.Checked = True
		If SortbyCust <> 0 Then
			OptName.Checked = True
        ElseIf SortbyCustID <> 0 Then
            OptNbr.Checked = True
        ElseIf SortByMemberType <> 0 Then
            OptType.Checked = True
        ElseIf SortbyDate <> 0 Then
            OptTime.Checked = True
        End If
		' Sort direction always starts as increasing, while the field choice is restored from
		' UseFieldNbr.
		OptIncr.Checked = True
		OptFld1.Checked = True
		If UseFieldNbr = 2 Then
			OptFld2.Checked = True
		End If
		If UseFieldNbr = 3 Then
			OptFld3.Checked = True
		End If
		' Filter and group-sort choices are not restored; OptNone and OptSortNone are selected on
		' every load.
		OptNone.Checked = True
        OptSortNone.Checked = True

        ' Read by the F1 handler below.
        HelpContextID = 3200
    End Sub

    ''' <summary>
    ''' Name and number sorts ignore direction, so the increasing and decreasing buttons are
    ''' disabled while either is chosen.
    ''' </summary>
    Private Sub OptName_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptName.CheckedChanged
        Dim cb As RadioButton = CType(eventSender, RadioButton)
        If cb.Checked Then
            OptIncr.Enabled = False
            OptDecr.Enabled = False
        End If
    End Sub

    Private Sub OptNbr_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptNbr.CheckedChanged
        Dim cb As RadioButton = CType(eventSender, RadioButton)
        If cb.Checked Then
            OptIncr.Enabled = False
            OptDecr.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Time and member-type sorts use DateSortSetting, so direction is enabled for them.
    ''' </summary>
    Private Sub OptTime_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptTime.CheckedChanged
        Dim cb As RadioButton = CType(eventSender, RadioButton)
        If cb.Checked Then
            OptIncr.Enabled = True
            OptDecr.Enabled = True
        End If
    End Sub

    Private Sub OptType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptType.CheckedChanged
        Dim cb As RadioButton = CType(eventSender, RadioButton)
        If cb.Checked Then
            OptIncr.Enabled = True
            OptDecr.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter (13) or Tab (9) runs the date check at once; the temporary CancelEventArgs result is
    ''' discarded.
    ''' </summary>
    Private Sub TxtToDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtToDate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Cancel As Boolean
        If KeyAscii = 13 Or KeyAscii = 9 Then
            TxtToDate_Validating(TxtToDate, New System.ComponentModel.CancelEventArgs(Cancel))
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An empty box is filled with today's date from DateString, which Visual Basic gives as
    ''' MM-dd-yyyy. For DMY, characters 4-5 (day) come before 1-2 (month), giving dd/mm/yyyy;
    ''' otherwise the order stays month/day/year.
    ''' </summary>
    Sub TxtToDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtToDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        sX = TxtToDate.Text
        If sX = "" Then
            If WinDateFormat = "DMY" Then
                sX = Mid(DateString, 4, 2) + "/" + Strings.Left(DateString, 2) + "/" + Mid(DateString, 7, 4)
            Else
                sX = Mid(DateString, 1, 2) + "/" + Mid(DateString, 4, 2) + "/" + Mid(DateString, 7, 4)
            End If
        End If
        ' AnyYearOkay is raised only around this check and cleared before returning.
        AnyYearOkay = True
        BadDate = False
        ' FixdateNZ runs only for DMY settings, and CheckDate runs only if it did not flag the
        ' date.
        If WinDateFormat = "DMY" Then FixdateNZ(sX, BadDate)
        If Not BadDate Then
            If Not CheckDate(sX) Then BadDate = True
        End If
        ' A bad date clears the text; Cancel is never set, so focus can still leave the box.
        If BadDate Then
            N = MsgBox("Please enter a date in the format dd/mm/yyyy", MsgBoxStyle.OkCancel, "Date error")
            sX = ""
        Else
            TxtToDate.Text = sX
        End If
        TxtToDate.Text = sX
        AnyYearOkay = False
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub FilterDateQ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes without changing ExitOkay.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            MainF.AssignHelpID()
            ' Command 15 is the HTML Help context command, opening the topic for HelpContextID.
            Call HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub
End Class
