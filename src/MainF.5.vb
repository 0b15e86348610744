' Manages the main window's report picker, group and invoice option grids, favourites, and help or
' sample lookups. Favourites persist as three 25-character strings, RptA25, RptB25 and RptC25,
' where a "1" at a position marks that report. The flag is mirrored into character 11 of each
' RptNames entry as "F". Switching views or changing favourites calls CountReports before
' LoadReportOptions, so ActiveReports sizes the grid. RptSub maps each one-based grid row back to
' its index in RptNames, and the Sample and Notes handlers use it to find the selected report.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Printing
Imports Microsoft

Partial Friend Class MainF
	Inherits System.Windows.Forms.Form
	
    Private Sub LoadReports()
        StatusBar1.Panels(0).Text = "Reports available"

		' Each string must be at least 25 characters, because Mid assignment cannot write past its
		' end.
		If Len(RptA25) < 25 Then RptA25 = Space(25)
		If Len(RptB25) < 25 Then RptB25 = Space(25)
        If Len(RptC25) < 25 Then RptC25 = Space(25)

		' Report numbers are one-based and split across the three strings. For example, report 30
		' is checked at position 5 of RptB25. Reports beyond 75 are never flagged.
		For I = 0 To TotalReports - 1
			iRptNbr = I + 1
			If iRptNbr <= 25 Then
				N = iRptNbr
				If Mid(RptA25, N, 1) = "1" Then Mid(RptNames(I), 11, 1) = "F"
			ElseIf iRptNbr > 25 And iRptNbr <= 50 Then
                N = iRptNbr - 25
                If Mid(RptB25, N, 1) = "1" Then Mid(RptNames(I), 11, 1) = "F"
			ElseIf iRptNbr > 50 And iRptNbr <= 75 Then
                N = iRptNbr - 50
                If Mid(RptC25, N, 1) = "1" Then Mid(RptNames(I), 11, 1) = "F"
			End If
		Next I
		If ShowFavourites Then
			CmdBtn1.Text = "All"
            CmdBtn2.Text = "Remove"
		Else
			CmdBtn1.Text = "Show"
			CmdBtn2.Text = "Add"
		End If
		' CountReports may turn favourites off and reset the button captions if nothing is
		' flagged, so it must run before the grid is sized and filled.
		CountReports()
		ReDim RptSub(ActiveReports + 1)
		LoadReportOptions(ActiveReports)
    End Sub
    Private Sub LoadGroups()
        StatusBar1.Panels(0).Text = "Group Options"
        ReDim RptSub(TotalGroupOptions + 1)
        LoadGroupOptions(TotalGroupOptions)

    End Sub
    Private Sub LoadInvoices()
        StatusBar1.Panels(0).Text = "Invoice Options"
        ReDim RptSub(TotalInvoiceOptions + 1)
        LoadInvoiceOptions(TotalInvoiceOptions)

    End Sub

    ''' <summary>
    ''' Toggles between the favourites view and the full list, then recounts and refills the grid.
    ''' </summary>
    Public Sub CmdBtn1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBtn1.Click
        If Not ShowFavourites Then
			ShowFavourites = True
			CmdBtn1.Text = "All"
            CmdBtn2.Text = "Remove"
        Else
			ShowFavourites = False
			CmdBtn1.Text = "Show"
            CmdBtn2.Text = "Add"
        End If
        CountReports()
		LoadReportOptions(ActiveReports)
    End Sub

    Private Sub CmdBtn2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBtn2.Click
        ' In the full list, every report is shown in order, so the grid row index equals the
        ' report's index in RptNames.
        If Not ShowFavourites Then
			iRow = DGReports.CurrentRow.Index

			iRptNbr = iRow + 1
			If iRptNbr <= 25 Then
					N = iRptNbr
                    Mid(RptA25, N, 1) = "1"
            End If
			If iRptNbr > 25 And iRptNbr <= 50 Then
					N = iRptNbr - 25
                    Mid(RptB25, N, 1) = "1"
            End If
            If iRptNbr > 50 And iRptNbr <= 75 Then
                N = iRptNbr - 50
                Mid(RptC25, N, 1) = "1"
            End If
			Mid(RptNames(iRow), 11, 1) = "F"
			CountReports()
			LoadReportOptions(ActiveReports)

        Else

			' In the favourites view, rows are a filtered subset, so RptSub converts the one-based
			' row into the report index. Adding 1 gives the report number used for the string
			' positions.
			iRptNbr = RptSub(DGReports.CurrentRow.Index + 1) + 1

			If iRptNbr <= 25 Then
					N = iRptNbr
                    Mid(RptA25, N, 1) = " "
            End If
			If iRptNbr > 25 And iRptNbr <= 50 Then
					N = iRptNbr - 25
                    Mid(RptB25, N, 1) = " "
            End If
            If iRptNbr > 50 And iRptNbr <= 75 Then
                N = iRptNbr - 50
                Mid(RptC25, N, 1) = " "
            End If
			' Clearing the "F" removes the report from the favourites view on the refill below. If
			' it was the last favourite, CountReports switches back to the full list.
			Mid(RptNames(iRptNbr - 1), 11, 1) = " "
			CountReports()
			LoadReportOptions(ActiveReports)
		End If
	End Sub
	
	''' <summary>
	''' Rebuilds DGReports from RptNames. When favourites are shown, only entries flagged "F" are
	''' included. The displayed text is up to 30 characters from position 13 onward. RptSub(N) holds
	''' the RptNames index for grid row N-1.
	''' </summary>
	Public Sub LoadReportOptions(ByRef ActiveReports As Short)
		
		ReDim RptSub(ActiveReports + 1)
        DGReports.Height = 200
        DGReports.Width = 310
		
		N = 0
        DGReports.Rows.Clear()

        For iRow = 0 To TotalReports - 1
            Okay = True
            If ShowFavourites Then
                If Mid(RptNames(iRow), 11, 1) <> "F" Then Okay = False
            End If

            If Okay Then
                N = N + 1
                If N <= ActiveReports + 1 Then
                    DGReports.Rows.Add(Mid(RptNames(iRow), 13, 30))
                    RptSub(N) = iRow
                End If
            End If
        Next iRow


	End Sub

    ''' <summary>
    ''' Fills DGGroups with every group option, using text from position 13 onward. RptSub is
    ''' rebuilt with a one-based row-to-index mapping.
    ''' </summary>
    Public Sub LoadGroupOptions(ByRef TotalGroupOptions As Short)

        ReDim RptSub(TotalGroupOptions + 1)
        DGGroups.Height = 180
        N = 0
        DGGroups.Rows.Clear()

        N = 0
        For iRow = 0 To TotalGroupOptions - 1
            N = N + 1
            If N <= TotalGroupOptions + 1 Then
                DGGroups.Rows.Add(Mid(GroupOptions(iRow), 13))
                RptSub(N) = iRow
            End If
        Next iRow

    End Sub
    Public Sub LoadInvoiceOptions(ByRef TotalInvoiceOptions As Short)

        ReDim RptSub(TotalInvoiceOptions + 1)
		DGInvoices.Height = 158
		N = 0
        DGInvoices.Rows.Clear()

        For iRow = 0 To TotalInvoiceOptions - 1
			N = N + 1
            If N <= TotalInvoiceOptions + 1 Then
                DGInvoices.Rows.Add(Mid(InvoiceOptions(iRow), 13))
                RptSub(N) = iRow
            End If
		Next iRow
    End Sub
    ''' <summary>
    ''' Sets ActiveReports to the number of rows the report grid will show. That is either the count
    ''' of "F" flags or TotalReports.
    ''' </summary>
    Public Sub CountReports()

		iRptNbr = 0
		If ShowFavourites Then
			For I = 0 To TotalReports - 1
				If Mid(RptNames(I), 11, 1) = "F" Then iRptNbr = iRptNbr + 1
			Next I
		Else
			iRptNbr = TotalReports
		End If

		' Favourites mode with no flagged reports would give an empty grid, so the count falls
		' back to the whole list.
		If iRptNbr < 1 Then 'switch to all if no favourites found
			ShowFavourites = False
			iRptNbr = TotalReports
            CmdBtn1.Text = "Show"
            CmdBtn2.Text = "Add"
        End If
        ActiveReports = iRptNbr
    End Sub

	
	Private Sub Sample_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sample.Click
        Dim SampleContextID As Short
		
		' The report code is the first 7 characters of the name entry, trimmed.
		N = RptSub(DGReports.CurrentRow.Index + 1)
        RptNo = RTrim(Strings.Left(RptNames(N), 7))
		
        ' A result of 0 means no sample is mapped for this report code.
        AssignSampleID(SampleContextID)
		If SampleContextID = 0 Then
			iMsgR = MsgBox("A sample is not available for this report")
		Else
			' Any failure while opening the reports manual jumps to L0 and shows a message.
			On Error GoTo L0
			' The reports manual is opened without changing HelpFileName, which the other help calls use.
			HtmlHelp(0, FixPath((My.Application.Info.DirectoryPath)) & "MBMReports.CHM", 15, SampleContextID)
		End If
		Exit Sub
		
L0: 
		N = MsgBox("No Sample file found.")
		Exit Sub
		
	End Sub
	
	
	''' <summary>
	''' Every test runs in turn. An unmatched code leaves the value at 0, which the caller treats as
	''' no sample.
	''' </summary>
	Public Sub AssignSampleID(ByRef SampleContextID As Integer)
		
		'Find the appropriate sample in the Reports Manual
		
		SampleContextID = 0
		
		If RptNo = "RPTADD" Then SampleContextID = 3100
		If RptNo = "RPTANN" Then SampleContextID = 3110
		If RptNo = "RPTAPP" Then SampleContextID = 3120
		If RptNo = "RPTASS" Then SampleContextID = 3140
		If RptNo = "RPTCAL" Then SampleContextID = 2100
		If RptNo = "RPTCRD" Then SampleContextID = 3150
		If RptNo = "RPTDAT" Then SampleContextID = 3180
		If RptNo = "RPTDBD" Then SampleContextID = 3360
		If RptNo = "RPTDTL" Then SampleContextID = 3400
		If RptNo = "RPTEML" Then SampleContextID = 3500
		If RptNo = "RPTEXP" Then SampleContextID = 3600
		If RptNo = "RPTGPL" Then SampleContextID = 2200
		If RptNo = "RPTGPM" Then SampleContextID = 2300
		If RptNo = "RPTLBL" Then SampleContextID = 3670
		If RptNo = "RPTLST" Then SampleContextID = 3660
		If RptNo = "RPTMCH" Then SampleContextID = 3680
		If RptNo = "RPTMGP" Then SampleContextID = 3700
		If RptNo = "RPTMPT" Then SampleContextID = 3720
		If RptNo = "RPTMTP" Then SampleContextID = 3800
		If RptNo = "RPTNOTE" Then SampleContextID = 3710
		If RptNo = "RPTREC" Then SampleContextID = 3740
		If RptNo = "RPTREN" Then SampleContextID = 3760
		If RptNo = "RPTSTG" Then SampleContextID = 3780
		If RptNo = "" Then SampleContextID = 0
		
	End Sub

	
	Public Sub Notes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Notes.Click
        N = RptSub(DGReports.CurrentRow.Index + 1)

        ' This lookup uses the first 8 characters, trimmed, while Sample_Click uses 7.
        RptNo = RTrim(Strings.Left(RptNames(N), 8))
		AssignHelpID()
		HelpContextID = HelpContextID

		If HelpContextID = 0 Then
			iMsgR = MsgBox("Help is not available for this report")
		Else
			' A failure opening help exits silently through L0.
			On Error GoTo L0
			HtmlHelp(0, HelpFileName, 15, HelpContextID)
		End If
		Exit Sub
L0: 
	End Sub
	
	''' <summary>
	''' Resets the print settings to their defaults before a report runs: output to the printer, not
	''' to a file, with body font size 9. ReportIsValid is always set to True here.
	''' </summary>
	Public Sub InitialiseReport(ByRef RptNo As String, ByRef ReportIsValid As Boolean)
		
		OnlyToNeeded = 0
		OnlyFromNeeded = 0
		
		ReportIsValid = True
        PrintToPrinter = True
		PrintToFile = 0
		BodyFont = 9
		
	End Sub

	Private Sub DGReports_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGReports.CellContentClick
		SelectedRow = DGReports.CurrentRow.Index
	End Sub

	Private Sub InvSelect_Click(sender As Object, e As EventArgs) Handles InvSelect.Click

        ' Invoice entries are fixed-layout. Characters 1 to 8 hold the code, 9 to 10 the number,
        ' and 13 onward the display name.
        N = DGInvoices.CurrentRow.Index
		RptNo = RTrim(Strings.Left(InvoiceOptions(N), 8))
		RptNbr = Mid(InvoiceOptions(N), 9, 2)
        RptName = RTrim(Mid(InvoiceOptions(N), 13))
        InitialiseReport(RptNo, ReportIsValid)
        If Not ReportIsValid Then Exit Sub

        AssignHelpID()
        ' A report can run only once a member type is linked and either the API driver or an ODBC
        ' connection is available.
        If MemberBoxNbr = 0 Then
                N = MsgBox("Please use Setup / Linked Items and select the Member Type")
            Exit Sub
        End If


        If APIDriver Or ODBCConnected Then
            CallReport()
        Else

            sX = "Use Setup / MYOB Data File to connect to your data file" & vbCr & vbLf
            iMsgR = MsgBox(sX, vbInformation, "Data File")

        End If

    End Sub

	Private Sub InvNotes_Click(sender As Object, e As EventArgs) Handles InvNotes.Click
        N = DGInvoices.CurrentRow.Index

		RptNo = RTrim(Strings.Left(InvoiceOptions(N), 8))

        AssignHelpID()
        HelpContextID = HelpContextID

        If HelpContextID = 0 Then
            iMsgR = MsgBox("Help is not available for this report")
        Else
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If

    End Sub

	Private Sub Main_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

		' Key code 27 is Escape, which closes the window. F1 opens the general help topic 1000.
		If e.KeyCode = 27 Then Me.Close()
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            HelpContextID = 1000
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If

    End Sub
End Class
