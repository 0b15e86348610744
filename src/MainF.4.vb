' Handles the main window's menu commands. Most report items store a report code in the shared
' RptNo, often set HelpContextID too, and then call CallReport. CallReport takes no arguments, so
' RptNo is always assigned before the call. AssignHelpID maps the same codes to help topic
' numbers. Other items open settings or maintenance dialogs, and the credentials items first check
' the registration key. The backup item copies the data files to a chosen folder under
' time-stamped names, and exit writes three settings files before the window closes.
Option Strict Off
Option Explicit On
Partial Friend Class MainF
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Sets HelpContextID from the current RptNo by testing it against a fixed list of report
    ''' codes. Every test runs, but the listed codes are distinct, so at most one assignment takes
    ''' effect. Several codes share a topic: DBSPEC, DBDATA and RPTSTG all give 3340, RPTEML and
    ''' RPTEXP give 3220, and TXTCRT and TXTSET give 3600.
    ''' </summary>
    Public Sub AssignHelpID()
        Dim mID As Short
        ' Starts at 0, so a code that is not in the list leaves HelpContextID at 0. ASSOC, INVMIL,
        ' SETMPS and RPTCRED, which handlers below use, are such codes.
        mID = 0
        If RptNo = "CHLIST" Then mID = 3700
        If RptNo = "CRSET" Then mID = 4020
        If RptNo = "CRSTAT" Then mID = 4030
        If RptNo = "EVTALLOC" Then mID = 2520
        If RptNo = "EVTPRT" Then mID = 2660
        If RptNo = "EVTMNT" Then mID = 2500
        If RptNo = "EVTCOPY" Then mID = 2510
        If RptNo = "EVTREN" Then mID = 2540
        If RptNo = "EVTDEL" Then mID = 2550
        If RptNo = "EVTTYPES" Then mID = 2560
        If RptNo = "DBSPEC" Then mID = 3340
        If RptNo = "DBDATA" Then mID = 3340
        If RptNo = "INV" Then mID = 2000
        If RptNo = "INVREN" Then mID = 2030
        If RptNo = "INVRIL" Then mID = 2040
        If RptNo = "RPTADD" Then mID = 3100
        If RptNo = "RPTANN" Then mID = 3110
        If RptNo = "RPTAPP" Then mID = 3400
        If RptNo = "RPTASS" Then mID = 3520
        If RptNo = "RPTCAL" Then mID = 2580
        If RptNo = "RPTCRD" Then mID = 3120
        If RptNo = "RPTDAT" Then mID = 3180
        If RptNo = "RPTDBD" Then mID = 3320
        If RptNo = "RPTDTL" Then mID = 3200
        If RptNo = "RPTEML" Then mID = 3220
        If RptNo = "RPTEXP" Then mID = 3220
        If RptNo = "RPTGPL" Then mID = 2600
        If RptNo = "RPTGPM" Then mID = 2650
        If RptNo = "RPTLBL" Then mID = 3270
        If RptNo = "RPTLST" Then mID = 3300
        If RptNo = "RPTMCH" Then mID = 3160
        If RptNo = "RPTMGP" Then mID = 3250
        If RptNo = "RPTMPT" Then mID = 3310
        If RptNo = "RPTNOTE" Then mID = 3260
        If RptNo = "RPTREC" Then mID = 3370
        If RptNo = "RPTREN" Then mID = 3350
        If RptNo = "RPTSTG" Then mID = 3340
        If RptNo = "RPTMTP" Then mID = 3500
        If RptNo = "TXTCRT" Then mID = 3600
        If RptNo = "TXTSET" Then mID = 3600
        HelpContextID = mID
    End Sub
	
	Public Sub MnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuAbout.Click
		AboutForm.ShowDialog()
	End Sub
	
	Public Sub MnuAssoc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuAssoc.Click
		HelpContextID = 2000
		' ASSOC is not in AssignHelpID's list, so the topic set on the line above is the only one
		' this report gets from this file.
		RptNo = "ASSOC"
        CallReport()
	End Sub
	
	''' <summary>
	''' Copies each of five data files that exists in SystemFilePath into a folder the user picks,
	''' then lists the copied files in a message. The five are the data set, database, groups,
	''' renewals and associates files. Each copy is named after its source's base name plus
	''' "-Backup-", a timestamp and a .Txt extension. A runtime error at any step jumps to Err11, so
	''' files copied before the failure stay in place and the rest are skipped.
	''' </summary>
	Public Sub MnuBackup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuBackup.Click
		Dim sDir As String
		Dim sFile As String
		Dim sFN As String
		Dim sFX As String
		
		'Set the dialog box properties.

        On Error GoTo Err11

        sFile = ""
        sFX = ""
        iRslt = 0
        sX = "Text files (*.TXT)|*.TXT"
        CdlSave.Filter = ""
        CdlSave.FilterIndex = 1
        ' The dialog is only used to browse to a folder. If it is cancelled nothing is copied, and
        ' the name shown here is discarded below.
        CdlSave.FileName = "Please select a folder ... "
        If CdlSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' Only the folder part of the chosen name is used. The loop scans back to the last
        ' backslash (or, under Mono, slash) and keeps everything up to and including it, so any file name left in the box
        ' is dropped. If the name holds no backslash, sFile stays empty and each copy target is a
        ' bare file name.
        sX = CdlSave.FileName
        I = Len(sX)
        Do While I >= 1
            sDir = Mid(sX, I, 1)
            If sDir = "\" Or sDir = "/" Then
                sFile = Microsoft.VisualBasic.Left(sX, I)
                Exit Do
            End If
            I = I - 1
        Loop

        sTxt = ""

        ' Builds a twelve-digit stamp in year, month, day, hour, minute order from DateString
        ' (month-day-year) and TimeString (hours:minutes:seconds). The last four characters of
        ' DateString give the year, its first two give the month and characters 4 and 5 give the
        ' day. Seconds are dropped, so two backups taken in the same minute produce identical
        ' names.
        sX1 = Microsoft.VisualBasic.Right(DateString, 4) & Microsoft.VisualBasic.Left(DateString, 2) & Mid(DateString, 4, 2)
        sX1 = sX1 & Microsoft.VisualBasic.Left(TimeString, 2) & Mid(TimeString, 4, 2)
        sX2 = "-Backup-" & sX1

        ' Each of the five blocks below repeats the same steps for one file name. A file that does
        ' not exist is skipped without a message and is left out of the summary.
        If FileExist(SystemFilePath & "\" & DataSetFileName, GotError) Then
            sX = DataSetFileName
            J = 0
            ' Scans from the end so only the last dot counts. For example, "Members.v2.dat"
            ' becomes "Members.v2-Backup-" plus the stamp plus ".Txt", and the original extension
            ' is not kept.
            For I = Len(sX) To 1 Step -1
                If Mid(sX, I, 1) = "." Then
                    J = I
                    Exit For
                End If
            Next I
            ' With no dot in the name, the timestamp and ".Txt" are appended to the whole name.
            If J > 0 Then
                sFX = Microsoft.VisualBasic.Left(sX, J - 1) & sX2 & ".Txt"
            Else
                sFX = sX & sX2 & ".Txt"
            End If
            If FileExist(SystemFilePath & "\" & sFX, GotError) Then Kill(SystemFilePath & "\" & sFX)
            ' The source is left where it is. The copy goes to the chosen folder under the new
            ' name.
            FileCopy(SystemFilePath & "\" & DataSetFileName, sFile & sFX)
            ' The first entry has no leading line break. If this file is absent, the summary list
            ' opens with the line break added by the next block that copies a file.
            sTxt = "   DataSet details"
            N = 1
        End If

        If FileExist(SystemFilePath & "\" & DataBaseFileName, GotError) Then
            sX = DataBaseFileName
            J = 0
            For I = Len(sX) To 1 Step -1
                If Mid(sX, I, 1) = "." Then
                    J = I
                    Exit For
                End If
            Next I
            If J > 0 Then
                sFX = Microsoft.VisualBasic.Left(sX, J - 1) & sX2 & ".Txt"
            Else
                sFX = sX & sX2 & ".Txt"
            End If
            If FileExist(SystemFilePath & "\" & sFX, GotError) Then Kill(SystemFilePath & "\" & sFX)
            FileCopy(SystemFilePath & "\" & DataBaseFileName, sFile & sFX)
            sTxt = sTxt & vbCrLf & "   DataBase details"
            N = 1
        End If

        If FileExist(SystemFilePath & "\" & GroupsFileName, GotError) Then
            sX = GroupsFileName
            J = 0
            For I = Len(sX) To 1 Step -1
                If Mid(sX, I, 1) = "." Then
                    J = I
                    Exit For
                End If
            Next I
            If J > 0 Then
                sFX = Microsoft.VisualBasic.Left(sX, J - 1) & sX2 & ".Txt"
            Else
                sFX = sX & sX2 & ".Txt"
            End If
            If FileExist(SystemFilePath & "\" & sFX, GotError) Then Kill(SystemFilePath & "\" & sFX)
            FileCopy(SystemFilePath & "\" & GroupsFileName, sFile & sFX)
            sTxt = sTxt & vbCrLf & "   Group details"
            N = N + 1
        End If

        If FileExist(SystemFilePath & "\" & RenewalsFileName, GotError) Then
            sX = RenewalsFileName
            J = 0
            For I = Len(sX) To 1 Step -1
                If Mid(sX, I, 1) = "." Then
                    J = I
                    Exit For
                End If
            Next I
            If J > 0 Then
                sFX = Microsoft.VisualBasic.Left(sX, J - 1) & sX2 & ".Txt"
            Else
                sFX = sX & sX2 & ".Txt"
            End If
            If FileExist(SystemFilePath & "\" & sFX, GotError) Then Kill(SystemFilePath & "\" & sFX)
            FileCopy(SystemFilePath & "\" & RenewalsFileName, sFile & sFX)
            sTxt = sTxt & vbCrLf & "   Renewal details"
            N = N + 1
        End If

        If FileExist(SystemFilePath & "\" & AssociatesFileName, GotError) Then
            sX = AssociatesFileName
            J = 0
            For I = Len(sX) To 1 Step -1
                If Mid(sX, I, 1) = "." Then
                    J = I
                    Exit For
                End If
            Next I
            If J > 0 Then
                sFX = Microsoft.VisualBasic.Left(sX, J - 1) & sX2 & ".Txt"
            Else
                sFX = sX & sX2 & ".Txt"
            End If
            If FileExist(SystemFilePath & "\" & sFX, GotError) Then Kill(SystemFilePath & "\" & sFX)
            FileCopy(SystemFilePath & "\" & AssociatesFileName, sFile & sFX)
            sTxt = sTxt & vbCrLf & "   Associate details"
            N = N + 1
        End If

        ' The summary is shown even when none of the five files existed. In that case the list is
        ' empty and only the target folder is named.
        sX = "Backup files for: " & vbCrLf & vbCrLf
        sX = sX & sTxt & vbCrLf & vbCrLf
        sX = sX & "have been copied to: " & vbCrLf & vbCrLf & sFile
        I = MsgBox(sX, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Backup files copied")

        Exit Sub

' Reached from any runtime error after the On Error GoTo above. The message includes
' Err.Description so the cause of the failure is visible.
Err11:
        sTxt = "Membership Manager data files NOT copied" & vbCrLf & vbCrLf
        sTxt = sTxt & Err.Description & vbCrLf
        I = MsgBox(sTxt, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "File not copied")

    End Sub
	
	Public Sub MnuCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCompany.Click
		CompanyInfo.ShowDialog()
	End Sub
	
	''' <summary>
	''' Opens the help file through HtmlHelp when a help file name is set, and reports a missing
	''' name instead of calling it.
	''' </summary>
	Public Sub MnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuContents.Click

        ' Display the contents page for the Help File
        If Len(HelpFileName) = 0 Then
            MsgBox("Unable to display Help Contents. There is no Help associated with this project.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, Text)
        Else
            ' With Resume Next, a failure inside the help call does not propagate. The Err.Number
            ' test that follows shows its description instead.
            On Error Resume Next
            HtmlHelp(0, HelpFileName, 15, 1000)
            If Err.Number Then
                MsgBox(Err.Description)
            End If
        End If
		
	End Sub
	
	''' <summary>
	''' Only a UserKey whose first two characters are "MC" unlocks the credentials items. Left
	''' returns the whole string when it is shorter than two characters, so an empty or
	''' one-character key fails the test. The same check is repeated in the two handlers that
	''' follow.
	''' </summary>
	Public Sub MnuCredRpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCredRpt.Click
        If Microsoft.VisualBasic.Left(UserKey, 2) <> "MC" Then
            sTxt = "Your current software registration does not include the Credentials option." & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Registration details")
            Exit Sub
        End If
        HelpContextID = 3340
        RptNo = "RPTCRED"
        CallReport()
	End Sub
	
	Public Sub MnuCredSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCredSet.Click
        If Microsoft.VisualBasic.Left(UserKey, 2) <> "MC" Then
            sTxt = "Your current software registration does not include the Credentials option." & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Registration details")
            Exit Sub
        End If

        RptNo = "CRSET"
		' Show opens the filter form modelessly, so this handler returns while the form is still
		' open. The CRSTAT handler below uses ShowDialog and waits until its form closes.
		FilterCRSET.Show()
	End Sub

	Public Sub MnuCredStat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCredStat.Click
        If Microsoft.VisualBasic.Left(UserKey, 2) <> "MC" Then
            sTxt = "Your current software registration does not include the Credentials option." & vbCrLf
            iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Registration details")
            Exit Sub
        End If
		
		RptNo = "CRSTAT"
		FilterCRSTAT.ShowDialog()
	End Sub
	
	Public Sub MnuCRInv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCRInv.Click
		HelpContextID = 2000
		RptNo = "INV"
        CallReport()
	End Sub
	
	Private Sub MnuChangeLists_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuChangeLists.Click
		' No help topic is set here, so HelpContextID keeps whatever value an earlier command
		' left. AssignHelpID would give CHLIST the topic 3700.
		RptNo = "CHLIST"
		CallReport()
	End Sub
	
	Private Sub MnuCreateFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuCreateFile.Click
		HelpContextID = 3600
		RptNo = "TXTCRT"
        CallReport()
	End Sub
	
	Private Sub MnuSetFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSetFormat.Click
		HelpContextID = 3600
		RptNo = "TXTSET"
        CallReport()
	End Sub
	
	Public Sub MnuData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuData.Click
        ' These lines run only after the modal dialog closes, so the label shows whatever
        ' ReportCompany holds at that point, centred and in purple.
        DataSource.ShowDialog()
        UserCompany.TextAlign = ContentAlignment.TopCenter
        UserCompany.ForeColor = Drawing.Color.Purple
        UserCompany.Text = ReportCompany
	End Sub
	
	Public Sub MnuDBValues_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuDBValues.Click
		HelpContextID = 3340
		RptNo = "DBDATA"
        CallReport()
	End Sub
	
	Public Sub MnuDiagnostics_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuDiagnostics.Click
		Diagnostics.Show()
	End Sub
	
	Public Sub MnuEditGroups_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEditGroups.Click
		'MODIFY GROUPS FILE
		RptNo = "EVTTYPES"
        CallReport()
	End Sub
	
	Public Sub MnuEventAlloc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEventAlloc.Click
		RptNo = "EVTALLOC"
        CallReport()
	End Sub
	
	Public Sub MnuEventCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEventCopy.Click
		RptNo = "EVTCOPY"
        CallReport()
	End Sub
	
	Public Sub MnuEventDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEventDelete.Click
		'DELETE A GROUP CODE, AND ALL WHICH USE IT?
		RptNo = "EVTDEL"
        CallReport()
	End Sub
	
	Public Sub MnuEventRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEventRename.Click
		RptNo = "EVTREN"
        CallReport()
	End Sub
	
	Public Sub MnuEventSeq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEventSeq.Click
		RptNo = "EVTPRT"
        CallReport()
	End Sub
	
	Public Sub MnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExit.Click
        ' The three files are written before Close. End then stops the whole program at once, even
        ' if other forms are still open.
        WriteMBXFile()
        WriteINIFile()
        WriteDataSetFile()
		Me.Close()
		End
	End Sub
	
	Private Sub MnuInfo_Click()
        CompanyInfo.ShowDialog()
    End Sub
	
	''' <summary>
	''' Returns the text after the first "=". For example, "Name=Club" gives "Club". With no "=",
	''' InStr returns 0 and Mid from position 1 returns the whole input. It also overwrites the
	''' shared N as a side effect.
	''' </summary>
	Private Function GetValue(ByRef x As String) As String
		N = InStr(x, "=")
		GetValue = Mid(x, N + 1)
	End Function
	
	Private Sub MnuIdentGroups_Click()
		' Maintain the Identifier Groups
		If APIFileUID = "" Then
            N = MsgBox("Please connect to a data file using Setup / MYOB Data Source")
            Exit Sub
        End If
        IdentifierGroups.ShowDialog()
	End Sub
	
	Public Sub MnuInvRen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuInvRen.Click
		HelpContextID = 2000
		RptNo = "INVREN"
        CallReport()
	End Sub
	
	Public Sub MnuLinks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuLinks.Click
		' Maintain the Linked Items
        If APIFileUID = "" Then
            N = MsgBox("Please connect to a data file using Setup / MYOB Data Source")
            Exit Sub
        End If
        LinkedItems.ShowDialog()
	End Sub
	
	Public Sub EventMaint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EventMaint.Click
		RptNo = "EVTMNT"
        CallReport()
	End Sub
	
	Public Sub MnuMBList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuMBList.Click
		HelpContextID = 2000
		RptNo = "INVMIL"
        CallReport()
	End Sub
	
	Public Sub MnuMbrQuik_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuMbrQuik.Click
		' Disposing the default instance after the modal dialog closes makes the next click build
		' a fresh form rather than reuse the old one's state.
		MemberGrid.ShowDialog()
		MemberGrid.Dispose()
	End Sub
	
	Public Sub MnuMBSeq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuMBSeq.Click
		' SETMPS is not in AssignHelpID's list, and this handler sets no help topic of its own.
		RptNo = "SETMPS"
        CallReport()
	End Sub
	
	Public Sub MnuPrefs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuPrefs.Click
		Preferences.ShowDialog()
	End Sub
	
	Private Sub ReportMBEmails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMBEmails.Click
		HelpContextID = 3320
		RptNo = "RPTEML"
        CallReport()
	End Sub
	
	Private Sub RptMBAnnouncements_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RptMBAnnouncements.Click
		HelpContextID = 3310
		RptNo = "RPTANN"
        CallReport()
	End Sub
	
	Private Sub RptMBCards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RptMBCards.Click
		HelpContextID = 3310
		RptNo = "RPTCRD"
        CallReport()
	End Sub
	
	Public Sub MnuRAW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuRAW.Click
		HelpContextID = 3320
		RptNo = "RPTDBD"
        CallReport()
	End Sub
	
	Public Sub MnuReg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuReg.Click
		' 5100 is not one of the topics AssignHelpID produces. The registration dialog opens
		' modally with this topic already set.
		HelpContextID = 5100
		RegOpts.ShowDialog()
	End Sub
	
	Public Sub MnuRenLst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuRenLst.Click
		HelpContextID = 3340
		RptNo = "INVRIL"
        CallReport()
	End Sub
	
	Public Sub MnuRptRec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuRptRec.Click
		HelpContextID = 3370
		RptNo = "RPTREC"
        CallReport()
	End Sub
	
	Public Sub MnuRptRen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuRptRen.Click
		HelpContextID = 3340
		RptNo = "RPTREN"
        CallReport()
	End Sub
	
	Public Sub MnuShowPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		PDFfolder.ShowDialog()
	End Sub
	
	Public Sub MnuSpecs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuSpecs.Click
		HelpContextID = 3340
		RptNo = "DBSPEC"
        CallReport()
	End Sub
	
	Public Sub RptEventList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptEventList.Click
		HelpContextID = 3340
		RptNo = "RPTGPL"
        CallReport()
	End Sub
	
	Public Sub RptEventParts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptEventParts.Click
		HelpContextID = 3340
        RptNo = "RPTGPM"
        CallReport()
	End Sub
	
	Public Sub RptMBAddr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBAddr.Click
		' 3100 matches what AssignHelpID gives RPTADD, so this report gets the same topic
		' whichever of the two sets it.
		HelpContextID = 3100
		RptNo = "RPTADD"
        CallReport()
	End Sub
	
	Public Sub RptMBAppl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBAppl.Click
		' 3400 matches AssignHelpID's value for RPTAPP.
		HelpContextID = 3400
		RptNo = "RPTAPP"
        CallReport()
	End Sub
	
	Private Sub RptCalendar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RptCalendar.Click
		HelpContextID = 3150
		RptNo = "RPTCAL"
        CallReport()
	End Sub
	
	Public Sub RptMBCard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		HelpContextID = 3150
		RptNo = "RPTCRD"
        CallReport()
    End Sub
	
	Public Sub RptMBCharges_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBCharges.Click
		' 3160 matches AssignHelpID's value for RPTMCH.
		HelpContextID = 3160
		RptNo = "RPTMCH"
        CallReport()
	End Sub
	
	Public Sub RptMbDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMbDate.Click
		' 3180 matches AssignHelpID's value for RPTDAT.
		HelpContextID = 3180
		RptNo = "RPTDAT"
        CallReport()
    End Sub
	
	Public Sub RptMBDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBDetails.Click
        ' 3200 matches AssignHelpID's value for RPTDTL.
        HelpContextID = 3200
		RptNo = "RPTDTL"
        CallReport()
	End Sub
	
	Private Sub RptMBLabels_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RptMBLabels.Click
		HelpContextID = 3340
		RptNo = "RPTLBL"
        CallReport()
	End Sub
	
	Public Sub RptMBEvents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBEvents.Click
		HelpContextID = 3340
		RptNo = "RPTMGP"
        CallReport()
	End Sub

	Public Sub RptMBFam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBFam.Click
		' 3520 matches AssignHelpID's value for RPTASS.
		HelpContextID = 3520
		RptNo = "RPTASS"
        CallReport()
	End Sub
	
	Public Sub RptMBIDent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBIDent.Click
		' 3500 matches AssignHelpID's value for RPTMTP.
		HelpContextID = 3500
		RptNo = "RPTMTP"
        CallReport()
	End Sub
	
	Public Sub RptMBList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBList.Click
		' 3300 matches AssignHelpID's value for RPTLST.
		HelpContextID = 3300
		RptNo = "RPTLST"
        CallReport()
	End Sub
	
	Public Sub RptMBNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RptMBNotes.Click
		HelpContextID = 3300
		RptNo = "RPTNOTE"
        CallReport()
	End Sub
	
	Public Sub RptMBPartn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBPartn.Click
		HelpContextID = 3340
		RptNo = "RPTMPT"
        CallReport()
	End Sub
	
	Public Sub RptMBSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RptMBSet.Click
		' 3340 matches AssignHelpID's value for RPTSTG, the same topic it gives DBSPEC and DBDATA.
		HelpContextID = 3340
		RptNo = "RPTSTG"
        CallReport()
	End Sub
End Class
