''' <summary>
''' Lets the user pick a financial year and a From and/or To month, then turns that choice into
''' shared date strings. Load fills both month lists starting at FirstMonth, so list index 0 is the
''' first month of the financial year. It also offers five years ending in LastMth, centred on
''' CurrentYear. The Okay handler maps list indexes back to calendar months and years, rejects
''' ranges that run backwards, and sets FromDateX, ToDateX, StartFinancialYear and EndFinancialYear.
''' ExitOkay is cleared on load, and the form closes from Okay only when it is still True.
''' </summary>
Friend Class DateRangeMth
    Inherits System.Windows.Forms.Form

    Private Sub CmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkay.Click
        Dim SYear As Short
        ExitOkay = True
        ' Index 0 is the latest year, matching the order in which Load adds the five entries.
        If CmbFinYear.SelectedIndex = 0 Then
            SYear = CurrentYear + 2
        ElseIf CmbFinYear.SelectedIndex = 1 Then
            SYear = CurrentYear + 1
        ElseIf CmbFinYear.SelectedIndex = 2 Then
            SYear = CurrentYear
        ElseIf CmbFinYear.SelectedIndex = 3 Then
            SYear = CurrentYear - 1
        ElseIf CmbFinYear.SelectedIndex = 4 Then
            SYear = CurrentYear - 2
        End If
        SelectedYear = SYear
        sX = FromMth.ValueMember
        Dim fromMonth As Short
        Dim fromYear As Short
        Dim Mth As Short
        Dim toMonth As Short
        Dim toYear As Short
        If Not OnlyToNeeded Then
            ' The list index counts months from FirstMonth, so the value wraps past December: with
            ' FirstMonth 4, index 9 gives 13, which becomes 1 (January).
            If FromMth.SelectedIndex + FirstMonth > 12 Then
                Mth = FromMth.SelectedIndex + FirstMonth - 12
            Else
                Mth = FromMth.SelectedIndex + FirstMonth
            End If
            fromMonth = Mth
            ' Months 1 to LastMth fall in the calendar year the financial year ends in, and later
            ' months fall in the year before. With FirstMonth 4, January belongs to SYear and
            ' April to SYear - 1.
            If Mth >= 1 And Mth <= LastMth Then
                fromYear = SYear
            Else
                fromYear = SYear - 1
            End If
            Dim aDate As String
            ' Builds the first of the month in the Windows date order and lets CheckTheDate
            ' validate it into sOutDate; an empty result leaves FromDateX unchanged.
            If WinDateFormat = "DMY" Then
                aDate = "01/" & CStr(Mth) & "/" & CStr(fromYear)
            Else
                aDate = CStr(Mth) & "/01/" & CStr(fromYear)
            End If
            CheckTheDate(aDate, sOutDate)
            If sOutDate <> "" Then FromDateX = sOutDate
            FirstMthIndex = FromMth.SelectedIndex
        End If

        If Not OnlyFromNeeded Then
            ' With no From month, the range is taken to start at the first month of the financial
            ' year, so the checks below compare against that month.
            If OnlyToNeeded Then
                fromMonth = FirstMonth
            End If
            If ToMth.SelectedIndex + FirstMonth > 12 Then
                Mth = ToMth.SelectedIndex + FirstMonth - 12
            Else
                Mth = ToMth.SelectedIndex + FirstMonth
            End If
            toMonth = Mth
            toYear = SYear

            ' toYear stays SYear unless the month comes after LastMth and is not before the From
            ' month; only then does it move to the year before.
            If Mth >= 1 And Mth <= LastMth Then
                toYear = SYear
            ElseIf toMonth >= fromMonth Then
                toYear = SYear - 1
            End If

            ' Rejects backward ranges. For a January start, any To month before the From month is
            ' backward. With FirstMonth 4, a From month in January to March is rejected when
            ' paired with an earlier To month, or with a To month in April to December.
            If toMonth < fromMonth And toMonth > LastMth Then ExitOkay = False
            If FirstMonth = 1 Then
                If toMonth < fromMonth Then ExitOkay = False 'Jan-Dec year
            Else
                If fromMonth >= 1 And fromMonth <= LastMth And toMonth < fromMonth Then ExitOkay = False
                If fromMonth >= 1 And fromMonth <= LastMth And toMonth >= FirstMonth And toMonth <= 12 Then ExitOkay = False
            End If
        End If
        If ExitOkay Then
            ' The last day of the To month comes from MthDays, with February raised to 29 when
            ' toYear divides by 4.
            If toYear Mod 4 = 0 Then MthDays(2) = 29
            Dim aDate As String
            If WinDateFormat = "DMY" Then
                aDate = CStr(MthDays(Mth)) & "/" & CStr(Mth) & "/" & CStr(toYear)
            Else
                aDate = CStr(Mth) & "/" & CStr(MthDays(Mth)) & "/" & CStr(toYear)
            End If
            CheckTheDate(aDate, sOutDate)
            If sOutDate <> "" Then
                ToDateX = sOutDate
                SelectedMonth = toMonth
            End If
        End If
        ' The financial year starts in the year before SYear unless it starts in January. The
        ' string uses a two-digit year, so FirstMonth 4 gives 01/04/YY in DMY order.
        N = SYear
        If FirstMonth > 1 Then
            N = N - 1
        End If
        Dim sDay As String
        Dim sMth As String
        Dim sYr As String = Microsoft.VisualBasic.Right(CStr(N), 2)
        sMth = CStr(FirstMonth)
        If Len(sMth) = 1 Then sMth = "0" & sMth
        sDay = "01"
        If WinDateFormat = "DMY" Then
            StartFinancialYear = sDay & "/" & sMth & "/" & sYr
        Else
            StartFinancialYear = sMth & "/" & sDay & "/" & sYr
        End If
        sYr = CStr(Microsoft.VisualBasic.Right(CStr(SYear), 2))
        ' FirstMonth + 11, wrapped, is the month before FirstMonth: 4 gives 15, which becomes 3.
        N = FirstMonth + 11
        If N > 12 Then
            N = N - 12
        End If
        sMth = CStr(N)
        If Len(sMth) = 1 Then sMth = "0" & sMth
        sDay = CStr(MthDays(N))
        If WinDateFormat = "DMY" Then
            EndFinancialYear = sDay & "/" & sMth & "/" & sYr
        Else
            EndFinancialYear = sMth & "/" & sDay & "/" & sYr
        End If
        If ExitOkay Then
            ' A range that crosses calendar years must end in the later year, so a To month after
            ' LastMth is refused.
            If Not OnlyToNeeded And toYear <> fromYear Then
                If toMonth > LastMth Then ExitOkay = False
            End If
        End If
        ' An invalid range leaves the form open so the user can change the selection.
        If ExitOkay Then Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub DateRangeMth_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' LastMth is the month before FirstMonth, or 12 for a January start.
        If FirstMonth > 1 Then
            LastMth = FirstMonth - 1
        Else
            LastMth = FirstMonth + 11
        End If
        L = LastMth
        FromMth.Items.Clear()
        ToMth.Items.Clear()

        ' L starts at LastMth, so the first item added is FirstMonth, and the list wraps from 12
        ' back to 1.
        For I = 1 To 12
            L = L + 1
            If L = 13 Then L = 1
            FromMth.Items.Add(Months(L))
            If OnlyFromNeeded = 0 Then ToMth.Items.Add(Months(L))
        Next I
        ' Reopens on the From month chosen last time, which Okay stores in FirstMthIndex.
        If FirstMthIndex > 0 Then
            FromMth.Text = FromMth.Items.Item(FirstMthIndex).ToString
        Else
            FromMth.Text = FromMth.Items.Item(0).ToString
        End If
        If OnlyFromNeeded = 0 Then ToMth.Text = ToMth.Items.Item(0).ToString
        CmbFinYear.Items.Clear()
        sX = "Year ending " & Months(LastMth) & " " & CStr(CurrentYear + 2)
        CmbFinYear.Items.Add(sX)
        sX = "Year ending " & Months(LastMth) & " " & CStr(CurrentYear + 1)
        CmbFinYear.Items.Add(sX)
        sX = "Year ending " & Months(LastMth) & " " & CStr(CurrentYear)
        CmbFinYear.Items.Add(sX)
        sX = "Year ending " & Months(LastMth) & " " & CStr(CurrentYear - 1)
        CmbFinYear.Items.Add(sX)
        sX = "Year ending " & Months(LastMth) & " " & CStr(CurrentYear - 2)
        CmbFinYear.Items.Add(sX)
        ' The latest year is preselected only if it was the last choice; any other previous choice
        ' shows index 1.
        If SelectedYear = CurrentYear + 2 Then
            CmbFinYear.Text = CmbFinYear.Items.Item(0).ToString
        Else
            CmbFinYear.Text = CmbFinYear.Items.Item(1).ToString
        End If

        ' Cleared here so that closing by Cancel or Escape leaves ExitOkay False.
        ExitOkay = False
        ' The disabled list is shaded grey while the active list stays white.
        If OnlyFromNeeded Then
            FromMth.Enabled = True
            FromMth.BackColor = ColorTranslator.FromOle(&HFFFFFF)
            ToMth.BackColor = ColorTranslator.FromOle(&HE0E0E0)
            ToMth.Enabled = False
        ElseIf OnlyToNeeded Then
            ToMth.Enabled = True
            ToMth.BackColor = ColorTranslator.FromOle(&HFFFFFF)
            FromMth.BackColor = ColorTranslator.FromOle(&HE0E0E0)
            FromMth.Enabled = False
        Else
            FromMth.Enabled = True
            FromMth.BackColor = ColorTranslator.FromOle(&HFFFFFF)
            ToMth.Enabled = True
            ToMth.BackColor = ColorTranslator.FromOle(&HFFFFFF)
            Label2.Text = "Select the dates you require"
        End If
    End Sub

    Private Sub DateRangeMth_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close() 'Escape key pressed - assume its a cancel
        ' F1 sets the help context through MainF.AssignHelpID before opening HelpFileName at
        ' HelpContextID.
        If e.KeyCode = Keys.F1 Then ' F1
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub

End Class
