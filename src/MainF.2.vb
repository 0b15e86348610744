' Handles the main form's buttons for reports, invoices and groups. Report buttons set a help
' context and a report code in RptNo, then hand over to CallReport. View buttons first check that
' APIFileUID is set, then swap panels by moving FrameMain to x 5300 and the chosen frame to
' 53,106, hide CmdExit and show CmdRptClose; CmdRptClose_Click swaps them back. CmdSelect_Click
' turns the selected grid row into a report code, number and name, and runs the report only after
' validation and a member-type check.
Partial Friend Class MainF
	Inherits System.Windows.Forms.Form

    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents InvSelect As System.Windows.Forms.Button
    Public WithEvents InvNotes As System.Windows.Forms.Button


    ''' <summary>
    ''' HelpContextID is set before CallReport so the report runs with help context 2000; RptNo is
    ''' the only value that tells CallReport which report to produce.
    ''' </summary>
    Private Sub CmdAssoc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HelpContextID = 2000
        RptNo = "ASSOC"
        CallReport()

    End Sub

    Private Sub CmdData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdData.Click
        ' An empty APIFileUID means no data file is connected, so the handler shows the message
        ' and returns before any frame moves, leaving the main view in place.
        If APIFileUID = "" Then
            NoMore = MsgBox("Please use Setup / MYOB Connection to connect your data file")
            Exit Sub
        End If
        ' Position 53,106 is the spot CmdRptClose_Click returns FrameMain to, so the invoices
        ' frame takes its place while FrameMain sits at x 5300.
        FrameMain.Location = New System.Drawing.Point(5300, 106)
        FrameInvoices.Location = New System.Drawing.Point(53, 106)
        CmdExit.Visible = False 'Exit button for main form.
        CmdRptClose.Visible = True 'Close button for report forms.
        CmdRptClose.Location = New System.Drawing.Point(285, 30)
        LoadInvoices()

    End Sub

    Private Sub CmdEvents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEvents.Click
        If APIFileUID = "" Then
            NoMore = MsgBox("Please use Setup / MYOB Connection to connect your data file")
            Exit Sub
        End If
        FrameMain.Location = New System.Drawing.Point(5300, 106)
        FrameGroups.Location = New System.Drawing.Point(53, 106)

        CmdExit.Visible = False
        CmdRptClose.Visible = True
        CmdRptClose.Location = New System.Drawing.Point(285, 30)
        LoadGroups()

    End Sub

    Private Sub CmdItemList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HelpContextID = 2000
        RptNo = "INVMIL"
        CallReport()

    End Sub

    ''' <summary>
    ''' This handler runs the same data-file check as the view buttons before it starts the report.
    ''' </summary>
    Private Sub CmdMultiple_Click()
        If APIFileUID = "" Then
            NoMore = MsgBox("Please use Setup / MYOB Connection to connect your data file")
            Exit Sub
        End If
        RptNo = "EVTALLOC"
        CallReport()
    End Sub

    Private Sub CmdRenInv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HelpContextID = 2000
        RptNo = "INVREN"
        CallReport()

    End Sub

    Private Sub CmdRenList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HelpContextID = 2000
        RptNo = "INVRIL"
        CallReport()

    End Sub

    Private Sub CmdReports_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReports.Click


        If APIFileUID = "" Then
            NoMore = MsgBox("Please use Setup / MYOB Connection to connect your data file")
            Exit Sub
        End If

        FrameMain.Location = New System.Drawing.Point(5300, 106)
        FrameReports.Location = New System.Drawing.Point(53, 106)
        CmdExit.Visible = False
        CmdRptClose.Location = New System.Drawing.Point(285, 30)
        CmdRptClose.Visible = True
        LoadReports()
    End Sub

    Private Sub CmdPrintEvents_Click()
        HelpContextID = 2000
        RptNo = "RPTGPM"
        CallReport()

    End Sub

    ''' <summary>
    ''' All three sub-frames are moved to x 5300 whichever one was open, so this single close button
    ''' works from the invoices, reports or groups view.
    ''' </summary>
    Private Sub CmdRptClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRptClose.Click
        FrameMain.Location = New System.Drawing.Point(53, 106)
        FrameInvoices.Location = New System.Drawing.Point(5300, 106)
        FrameReports.Location = New System.Drawing.Point(5300, 106)
        FrameGroups.Location = New System.Drawing.Point(5300, 106)

        CmdExit.Visible = True
        CmdRptClose.Visible = False
    End Sub
    Private Sub CmdInvoices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HelpContextID = 2000
        RptNo = "INV"
        CallReport()

    End Sub

    Private Sub CmdInvoicing_Click()

        FrameMain.Location = New System.Drawing.Point(5300, 106)
        FrameInvoices.Location = New System.Drawing.Point(53, 106)

        CmdExit.Visible = False
        CmdRptClose.Visible = True
    End Sub


    Private Sub CmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSelect.Click
        Dim X As Short
        ' RptSub maps the grid row (1-based) to its RptNames index, so the favourites view picks
        ' the report shown on the row.
        X = RptSub(DGReports.CurrentRow.Index + 1)

        ' Each RptNames entry is fixed-width: characters 1 to 8 hold the code, 9 to 10 the number,
        ' and 13 onward the name. For example, "ABC     01  Sales" gives RptNo "ABC", RptNbr "01"
        ' and RptName "Sales".
        RptNo = RTrim(Strings.Left(RptNames(X), 8))
        RptNbr = Mid(RptNames(X), 9, 2)
        RptName = RTrim(Mid(RptNames(X), 13))

        ' ReportIsValid is checked straight after this call; when it is false, the handler stops
        ' before the help ID is assigned or the report runs.
        Call InitialiseReport(RptNo, ReportIsValid)
        If Not ReportIsValid Then Exit Sub
        Call AssignHelpID()

        ' A MemberBoxNbr of zero means no member type has been linked, so the report is not
        ' started.
        If MemberBoxNbr = 0 Then
            N = MsgBox("Please use Setup / Linked Items and select the Member Type")

            Exit Sub
        End If
        CallReport()

    End Sub

End Class
