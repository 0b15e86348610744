' Collects a from date and a to date for a period, checks them and works out the financial year
' they fall in. DateRange_Load enables the two boxes according to the shared OnlyToNeeded and
' OnlyFromNeeded flags. Each box's Validating handler, also run when Enter is pressed, normalises
' its text into FromDateX or ToDateX through FixdateNZ and CheckDate. CmdOkay_Click checks both
' dates again, finds the financial year that holds the to date and sets SelectedYear,
' SelectedMonth, StartFinancialYear and EndFinancialYear. ExitOkay is False from load and is True
' after closing only when Okay itself closed the form.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.ComponentModel
Friend Class DateRange
	Inherits System.Windows.Forms.Form
	
	' Leaving the Date range form with date of period wanted
    Private Sub CmdOkay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdOkay.Click
		
        Dim M As Short
        Dim X As Short
        Dim Y As Short
        Dim T As String
        Dim sXX As String = ""
        Dim Tn As String = ""
        Dim sMonth As String
        Dim sYear As String
		
		' Assume success; any failed check below clears this, and the form then stays open because
		' the close at the end depends on it.
		ExitOkay = True
		
		' Confirm date asked for----------------------------------------------------------------------
        If OnlyToNeeded = 0 Then
            CheckTheDate((TxtFromDate.Text), sOutDate)
            If sOutDate <> "" Then FromDateX = sOutDate Else ExitOkay = False
        Else
            ' When only a to date is wanted, the from date is taken from the to box, so both ends
            ' of the range are the same day.
            FromDateX = TxtToDate.Text
        End If
		
		sX = FromDateX
        If WinDateFormat = "DMY" Then FlipDateNZ(sX)
		Dim sFromDateX As String : sFromDateX = sX
		
        If OnlyFromNeeded = 0 Then

            CheckTheDate((TxtToDate.Text), sOutDate)
            ' In this single-line If the Exit Sub belongs to the Else, so a bad to date leaves at
            ' once and no financial year is worked out, while a bad from date only clears
            ' ExitOkay.
            If sOutDate <> "" Then ToDateX = sOutDate Else ExitOkay = False : Exit Sub
        Else
            ToDateX = TxtFromDate.Text
        End If

        sX = ToDateX
        If WinDateFormat = "DMY" Then FlipDateNZ(sX)
        Dim sTODATEX As String : sTODATEX = sX
		
        ' Both dates are in the flipped form, whose leading two-digit year makes a numeric compare
        ' follow date order.
        If Val(sTODATEX) < Val(sFromDateX) Then ExitOkay = False
		
		' If both dates O.K - and range is checkbox -------------------------------------------------
        If 0 And OnlyToNeeded = 0 And OnlyFromNeeded = 0 Then
            ' ensure that range is not more than one year
            '
            Dim sFromMonth As String = Microsoft.VisualBasic.Left(sFromDateX, 4)
            Dim sToMonth As String = Microsoft.VisualBasic.Left(sTODATEX, 4)
            M = CShort(Val(Microsoft.VisualBasic.Left(sFromMonth, 2)))
            Y = CShort(Val(Mid(sFromMonth, 3, 2)))
            For I = 1 To 13
                sMonth = CStr(M)
                If Len(sMonth) = 1 Then sMonth = "0" & sMonth
                sYear = CStr(Y)
                If Len(sYear) = 1 Then sYear = "0" & sYear
                sX = sMonth & sYear
                If sX = sToMonth Then Exit For
                Y = Y + 1
                If Y = 13 Then M = M + 1 : Y = 1
                If I = 13 Then iMsgR = MsgBox("You have more than 12 months in the date range", MsgBoxStyle.Critical, "Error in dates") : ExitOkay = False
            Next
        End If
		
		' First compare the years ---------------------------------------------------------------
        X = CurrentYear - 5
		' M is the month before FirstMonth, the last month of a financial year, with January
		' wrapping to 12; the first four characters of a flipped date are compared with YYMM
		' strings built from it.
		M = FirstMonth - 1 : If M = 0 Then M = 12
        sMonth = CStr(M)
        If Len(sMonth) = 1 Then sMonth = "0" & sMonth
        N = 0
        Do
            sYear = Microsoft.VisualBasic.Right(CStr(X), 2)
            sXX = sYear & sMonth
            T = Microsoft.VisualBasic.Left(sFromDateX, 4)
            ' Scans forward a year at a time from CurrentYear-5 until the from date is at or
            ' before a year-end month. Example: FirstMonth 4 and from month "2106" fail "1903" to
            ' "2103" and stop at "2203"; stepping back a year and on a month gives Tn "2104".
            If T <= sXX Then
                X = X - 1
                ' With FirstMonth 1, M is 12 and becomes 13, so it wraps to 1 and X returns to the
                ' year of the end that matched.
                M = M + 1 : If M = 13 Then M = 1 : X = X + 1
                sYear = Microsoft.VisualBasic.Right(CStr(X), 2)
                sMonth = CStr(M)
                If Len(sMonth) = 1 Then sMonth = "0" & sMonth
                Tn = sYear & sMonth
                Exit Do
            Else
                X = X + 1
                ' Gives up after eleven tries, which bounds how far past CurrentYear-5 a from date
                ' may be.
                N = N + 1 : If N > 10 Then ExitOkay = False : Exit Do
            End If
        Loop
        X = CurrentYear
        M = FirstMonth - 1 : If M = 0 Then M = 12
        sMonth = CStr(M)
        If Len(sMonth) = 1 Then sMonth = "0" & sMonth
        N = 0
        Do
            sYear = Microsoft.VisualBasic.Right(CStr(X), 2)
            sXX = sYear & sMonth
            T = Microsoft.VisualBasic.Left(sTODATEX, 4)
            ' X is the financial year whose end is the first at or after the to date: it rises
            ' from CurrentYear when the to date is later and steps down when it is earlier; a to
            ' date before Tn fails at the 11-try limit.
            If T >= Tn And T <= sXX And T > Microsoft.VisualBasic.Right(CStr(X - 1), 2) & sMonth Then
                Exit Do
            Else
                If T > sXX Then X = X + 1 Else X = X - 1
                N = N + 1 : If N > 10 Then ExitOkay = False : Exit Do
            End If
        Loop
		
        ' X is the calendar year in which the chosen financial year ends.
        SelectedYear = X
        ' Characters 3-4 of the flipped to date are its month.
        SelectedMonth = CShort(Mid(sTODATEX, 3, 2))
		
		
        X = SelectedYear
        ' A year that does not start in January began in the calendar year before its end.
        ' Example: FirstMonth 4 and SelectedYear 2022 give "01/04/21" in DMY.
        If FirstMonth > 1 Then X = X - 1
        sYear = Microsoft.VisualBasic.Right(CStr(X), 2)
        sMonth = CStr(FirstMonth)
        If Len(sMonth) = 1 Then sMonth = "0" & sMonth
		Dim sDateX As String : sDateX = "01"
        If WinDateFormat = "DMY" Then StartFinancialYear = sDateX & "/" & sMonth & "/" & sYear _
            Else StartFinancialYear = sMonth & "/" & sDateX & "/" & sYear

        ' End of Financial Year-----------------------------------------------------------
        sYear = Microsoft.VisualBasic.Right(CStr(SelectedYear), 2)
        ' FirstMonth+11, wrapped, is the month before FirstMonth, so FirstMonth 4 ends in March
        ' and its last day comes from MthDays(3).
        N = FirstMonth + 11 : If N > 12 Then N = N - 12
        sMonth = CStr(N)
        If Len(sMonth) = 1 Then sMonth = "0" & sMonth
        sDateX = MthDays(N)
        If WinDateFormat = "DMY" Then EndFinancialYear = sDateX & "/" & sMonth & "/" & sYear _
        Else EndFinancialYear = sMonth & "/" & sDateX & "/" & sYear

        If ExitOkay Then Me.Close()

	End Sub
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub DateRange_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Stays False when the form is closed by Cancel, Escape or an empty answer to a date
		' correction.
		ExitOkay = False
		LblEnter.Visible = False
		
        If OnlyToNeeded <> 0 Then
			TxtFromDate.Enabled = False
			' Greyed and disabled because the from date is copied from the to box in this mode.
			TxtFromDate.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
			LblEnter.Visible = True
		Else
			TxtFromDate.Enabled = True
			TxtFromDate.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
			Label2.Text = "Enter the dates you require"
		End If
        If OnlyFromNeeded <> 0 Then
			TxtToDate.Enabled = False
			TxtToDate.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)

		Else
			TxtToDate.Enabled = True
			TxtToDate.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
			Label2.Text = "Enter the dates you require"
			
		End If
		
	End Sub

    Private Sub DateRange_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Close()

    End Sub

    ' Validating the From date

    Private Sub TxtFromDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtFromDate.Validating
        '...lettings to local variables
        Dim Cancel As Boolean = eventArgs.Cancel
         
        '...compose and instance of date valuse to check
        Dim XX As String = TxtFromDate.Text

        ' If it is an optional date and has all been deleted, then escape
        If XX = "" Then
        Else
            ' disgard all other characters
            sX = XX
            BadDate = 0
            If WinDateFormat = "DMY" Then FixdateNZ(sX, BadDate)
            ' BadDate is 0 or -1, so Not BadDate is True only while no error has been flagged;
            ' CheckDate runs only on dates FixdateNZ accepted.
            If Not BadDate Then If Not CheckDate(sX) Then BadDate = -1
            If BadDate Then

                XX = InputBox("Please enter the correct date", "Date error")
                ' An empty answer to the correction prompt abandons the whole form.
                If XX = "" Then
                    Me.Close()
                    Exit Sub
                End If
            Else
                XX = sX
                FromDateX = sX
            End If

            ' A corrected date is shown but not checked here; it is checked again on the next
            ' validation or by Okay.
            TxtFromDate.Text = XX


        End If

        '...assigning from the local variable back to its original place
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub TxtFromDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtFromDate.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 13 Then
            ' Enter runs validation directly, then moves focus on only when the to box is in use.
            TxtFromDate_Validating(TxtFromDate, New System.ComponentModel.CancelEventArgs(False))

            If OnlyFromNeeded = 0 Then TxtToDate.Focus()

        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True

        End If

    End Sub

    ' validating To date
    Private Sub TxtToDate_KeyPress(ByVal eventSender As Object, ByVal eventArgs As KeyPressEventArgs) Handles TxtToDate.KeyPress
        Dim Cancel As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            ' Cancel is 0 here, so validation starts with Cancel False.
            TxtToDate_Validating(TxtToDate, New System.ComponentModel.CancelEventArgs(Cancel))
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Public Sub TxtToDate_Validating(ByVal eventSender As Object, ByVal eventArgs As CancelEventArgs) Handles TxtToDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim XX As String = TxtToDate.Text
        If XX = "" Then
            If OnlyToNeeded <> 0 Then
                ' DateString gives today as month-day-year, so DMY reorders it; an empty to box
                ' then means today when only a to date is wanted, otherwise the from date.
                If WinDateFormat = "DMY" Then XX = Mid(DateString, 4, 2) & "/" & Microsoft.VisualBasic.Left(DateString, 2) & "/" & Mid(DateString, 7, 4) Else XX = Mid(DateString, 1, 2) & "/" & Mid(DateString, 4, 2) & "/" & Mid(DateString, 7, 4)

            Else
                XX = TxtFromDate.Text
            End If
        End If
        sX = XX
        ' One or two characters are read as a day, and the rest of the from date is appended.
        ' Example: from "15/06/21" and typed "7" give "07/06/21".
        If Len(sX) = 1 Then sX = "0" & sX & Mid(FromDateX, 3)
        If Len(sX) = 2 Then sX = sX & Mid(FromDateX, 3)

        BadDate = 0
        If WinDateFormat = "DMY" Then FixdateNZ(sX, BadDate)
        If Not BadDate Then If Not CheckDate(sX) Then BadDate = -1
        If BadDate Then
            sX = InputBox("Please enter the correct date", "Date error")
            If sX = "" Then
                Me.Close() : Exit Sub
            End If
        Else
            TxtToDate.Text = sX
            ToDateX = sX
        End If
        ' Shows either the accepted date or the unchecked answer from the prompt; ToDateX changes
        ' only for an accepted date.
        TxtToDate.Text = sX
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub DateRange_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Process keys to toggle windows
        If e.KeyCode = Keys.Escape Then Me.Close()

        ' ============================== Help key F1 processing code ==================================
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            ' Opens the help file at HelpContextID after MainF.AssignHelpID has run.
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
        ' ==============================================================================================
    End Sub
End Class
