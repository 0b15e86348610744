' Main form logic that connects to an MYOB AccountRight company file at load time and routes menu
' and group selections to report and setup routines. Startup builds a CompanyFileService for the
' local or cloud configuration, lists the company files, and reconnects to the one whose Id
' matches the stored APIFileUID. Otherwise it falls back to the DataSource dialog. Selections put
' a code in the shared RptNo field, and CallReport checks preconditions before dispatching on that
' code. Many shared fields such as sX, sTxt and N are reused as scratch values between steps.
' Closing the form always rewrites the settings files.
Option Strict Off
Option Explicit On

Imports WelnoVia.CommonRoutines
Imports WelnoVia.TextAndPrint
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services
Imports System.IO
Partial Friend Class MainF
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Every check below exits before any dispatch, so a report only runs with a connected file,
	''' linked items set up and, for its code family, no lock file present.
	''' </summary>
	Sub CallReport()
		
		' Or does not short-circuit, so both conditions are always evaluated; either a missing
		' company read or an empty file Id blocks every option.
		If Not GotCompanyInfo Or APIFileUID = "" Then
			NoMore = MsgBox("Please use 'Setup / MYOB Connection' to connect your data file")
            Exit Sub
		End If
		
		If MemberBoxNbr = 0 Then
			sX = "Please use 'Setup / Linked Items' to establish data file settings" & vbCrLf
			iMsgR = MsgBox(sX, 64, "Set up Linked Items")
			Exit Sub
		End If
		
		If RptNo = "RPTMPT" Then
            ' The licence flag is the second character of UserKey; for example a key whose second
            ' character is "C" allows RPTMPT, and any other character stops it here.
            If Mid(UserKey, 2, 1) <> "C" Then
                iMsgR = MsgBox("Your current software registration does not include the Credentials option", 0, "Credentials Licence")
                Exit Sub
            End If
        End If
		
		EscapeKeyPressed = False
		
		ReportHeadingPrinted = False
		' Only these three codes skip loading custom lists and customer cards; every other code
		' loads them once, guarded by the two flags, before its handler runs.
		If RptNo <> "DBSPEC" And RptNo <> "DBDATA" And RptNo <> "TXTSET" Then
			If Not CustomListsRead Then
                SetupCustomLists()
            End If
			If CustomersHaveBeenRead = False Then
				ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
				If EscapeKeyPressed = True Then Exit Sub
			End If
		End If
		
		' EVTMNT is excluded so that groups can be created when none exist yet, but it still goes
		' through the GroupsInUse lock check below.
		If Strings.Left(RptNo, 3) = "EVT" And RptNo <> "EVTMNT" Then
            ReadGroups(TotGroups, MaxGroups)
            If TotGroups = 0 Then
                sX = "There are no existing Groups" & vbCrLf
                sX = sX & "Please set up a Group" & vbCrLf
                iMsgR = MsgBox(sX, 64, "No Groups")
                Exit Sub
            End If
		End If
		
		If RptNo = "ASSOC" Then AssociateSetup.ShowDialog()
		
		If RptNo = "DBDATA" Then
			If TotDataFieldSub = 0 Then
				sTxt = "No Data fields exist yet - please add fields to the Data Dictionary"
				N = MsgBox(sTxt, 0, "No Data Fields")
                Exit Sub
            End If
        End If
		
		If Strings.Left(RptNo, 3) = "EVT" Then
			' The lock file is only consulted when system files are held centrally; with local
			' system files the check is skipped entirely.
			If SystemFileCentral And FileExist(SystemFilePath & "\GroupsInUse.Txt", GotError) Then
				sTxt = "Someone else is changing Group Members in the software" & vbCrLf
				sTxt = sTxt & "Please wait until that person has finished" & vbCrLf
				iMsgR = MsgBox(sTxt, 0, "Group function in use")
                Exit Sub
            End If
			
			If RptNo = "EVTALLOC" Then EventsAllocation.ShowDialog()
			If RptNo = "EVTPRT" Then EventsPrintSeq.ShowDialog()
			If RptNo = "EVTMNT" Then EventsSetup.ShowDialog()
			If RptNo = "EVTCOPY" Then EventsCopy.ShowDialog()
			If RptNo = "EVTREN" Then EventsCopy.ShowDialog()
			If RptNo = "EVTDEL" Then EventsCopy.ShowDialog()
			If RptNo = "EVTTYPES" Then GroupTypes.ShowDialog()
        End If
		
		' This prefix covers DBSPEC and DBDATA, so both data dictionary screens share one
		' DataBaseInUse lock.
		If Strings.Left(RptNo, 2) = "DB" Then
			If SystemFileCentral And FileExist(SystemFilePath & "\DataBaseInUse.Txt", GotError) Then
				sTxt = "Someone else is using the DataBase feature in the software" & vbCrLf
				sTxt = sTxt & "Please wait until that person has finished" & vbCrLf
				iMsgR = MsgBox(sTxt, 0, "DataBase function in use")
                Exit Sub
            End If
		End If
		
		' Help context is assigned before any handler opens, so dialogs launched below pick up the
		' option's help topic.
		AssignHelpID()
		
		If RptNo = "DBSPEC" Then DataSpecs.ShowDialog()
		If RptNo = "DBDATA" Then DataValues.ShowDialog()
		' Several codes share one handler and pass RptNo through so the handler can tell them
		' apart; a code with no matching line does nothing.
		If RptNo = "INV" Then CreateINV(RptNo)
		If RptNo = "INVREN" Then CreateINV(RptNo)
		If RptNo = "INVMIL" Then ItemListSetup.ShowDialog()
		If RptNo = "INVRIL" Then RenewalSetup.ShowDialog()
		
		If RptNo = "RPTADD" Then ReportDetails(RptNo)
		If RptNo = "RPTANN" Then Announcements(RptNo)
		If RptNo = "RPTAPP" Then ReportDetails(RptNo)
		If RptNo = "RPTCAL" Then ReportCalendar(RptNo)
		If RptNo = "RPTCRD" Then ReportMemberCards(RptNo)
		If RptNo = "RPTDAT" Then ReportDateQuery(RptNo)
		If RptNo = "RPTDBD" Then ReportDBDDetails(RptNo)
		If RptNo = "RPTDTL" Then ReportDetails(RptNo)
        If RptNo = "RPTEML" Then
            SendEmails(RptNo)
        End If
		If RptNo = "RPTGPL" Then PrintGroups(RptNo)
		If RptNo = "RPTGPM" Then PrintGroups(RptNo)
		If RptNo = "RPTASS" Then Families(RptNo)
		If RptNo = "RPTMTP" Then ReportMTPModule(RptNo)
		If RptNo = "RPTLST" Then CUSTLSTReport(RptNo)
		If RptNo = "RPTLBL" Then PrintLabels(RptNo)
		If RptNo = "RPTMCH" Then ReportMTPModule(RptNo)
        If RptNo = "RPTMGP" Then PrintGroups(RptNo)
        If RptNo = "RPTMPT" Then PrintGroups(RptNo)
		If RptNo = "RPTNOTE" Then ReportNotesModule(RptNo)
		If RptNo = "RPTREC" Then MemberRecord(RptNo)
		If RptNo = "RPTREN" Then MemberRenewals(RptNo)
		If RptNo = "RPTSTG" Then MemberSettings(RptNo)
		If RptNo = "RPTCRED" Then Credentials(RptNo)

        ' Unlike the other screens this one is shown modelessly, so CallReport returns while it is
        ' still open.
        If RptNo = "SETMPS" Then FilterSeq.Show()
		If RptNo = "CHLIST" Then ChangeCustomLists()
		If RptNo = "TXTCRT" Then TextFile(RptNo)
		If RptNo = "TXTSET" Then TextFile(RptNo)

    End Sub
	
	''' <summary>
	''' Runs the text file option directly with help topic 3600, without any of the connection, lock
	''' or licence checks in CallReport.
	''' </summary>
	Private Sub CmdTextFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		HelpContextID = 3600
        RptNo = "TXTCRT"
        TextFile(RptNo)
    End Sub
	
	Private Sub CmdSelectGroupOption_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSelectGroupOption.Click
        ' GroupOptions entries are fixed-width: characters 1 to 8 are the code, 9 to 10 the number
        ' and 13 onward the name; for example "RPTLBL  05  Labels" gives RptNo "RPTLBL", RptNbr
        ' "05" and RptName "Labels".
        N = DGGroups.CurrentRow.Index
        RptNo = RTrim(Strings.Left(GroupOptions(N), 8))
        RptNbr = Mid(GroupOptions(N), 9, 2)
        RptName = RTrim(Mid(GroupOptions(N), 13))
        CallReport()
    End Sub
	
	
	''' <summary>
	''' Uses the same fixed-width parsing as CmdSelectGroupOption but only opens the help topic for
	''' the selected option instead of running it.
	''' </summary>
	Private Sub CmdGroupNotes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGroupNotes.Click
        N = DGGroups.CurrentRow.Index
        RptNo = RTrim(Strings.Left(GroupOptions(N), 8))
        RptNbr = Mid(GroupOptions(N), 9, 2)
        AssignHelpID()
        HelpContextID = HelpContextID
        If HelpContextID = 0 Then
            iMsgR = MsgBox("Help is not available for this option")
        Else
            ' Any error from the help call jumps to NoHelpThen, so a missing or broken help file
            ' ends the handler silently.
            On Error GoTo NoHelpThen
            HTMLHelp(0, HelpFileName, &HF, HelpContextID)
        End If
        Exit Sub
NoHelpThen:
    End Sub
	
	
	'UPGRADE_WARNING: Event MainF.Load may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Public Sub MainF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Visible = True
		StartingUp = True
        If DebugMode = "ON" Then N = MsgBox("Before Startup Module")
		Startup()
        If DebugMode = "ON" Then N = MsgBox("Loading Main Module")
        N = MyDot 'Select users default choice
        sX = MyDotChoice
        LastProcess = "Loading Main"
	    HelpFileName = My.Application.Info.DirectoryPath & "\MBMHelp.chm"
	    HelpContextID = 1000
	    APIDriver = True
	    NewDataSource = False
	    ReportCompany = "Select a data file ..."
        If DebugMode = "ON" Then N = MsgBox("Location= " & APILocation)
        ' For a cloud location the cloud configuration is prepared before deciding whether to
        ' reconnect or show the file picker.
        If APILocation = "C" Then DataSource.DS_SetupCloudAPIConfig()

        If DebugMode = "ON" Then N = MsgBox("Step 1 ")
        ' With no remembered file, or when the user asked to see the file list, the picker dialog
        ' handles the connection and no automatic reconnect is tried.
        If ShowFiles Or APIFileUID = "" Then
            DataSource.ShowDialog()
        Else
            NbrARFiles = 0
            APIDataFile = New CompanyFile()
            If DebugMode = "ON" Then N = MsgBox("Step 2 ")

            ' Local files, or any location without OAuth tokens, use this path; a failure building
            ' the service aborts the load before the status bar is updated.
            If APILocation = "L" Or APITokens Is Nothing Then 'SET LOCAL API CONFIG COMPONENTS
                Try
                    APICompanyFileService = New CompanyFileService(CType(APIConfig, IApiConfiguration), Nothing, CType(APITokens, IOAuthKeyService))

                Catch ex As Exception
                    MsgBox(sTxt & " " & SelreliaExceptionInterpreter.InterpretMYOBException(ex), MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End Try
            Else  'SET CLOUD API CONFIG COMPONENTS
                ' Any location other than "L" with tokens present ends up here and is recorded as
                ' "C" afterwards.
                DataSource.DS_SetupCloudAPIConfig()
                If APITokens Is Nothing Then
                    MsgBox("Unable to connect to cloud file", MsgBoxStyle.Critical, "MYOB Connection")
                    Exit Sub
                End If
                APICompanyFileService = New CompanyFileService(CType(APIConfig, IApiConfiguration), Nothing, CType(APITokens, IOAuthKeyService))
                APILocation = "C"
            End If

            sX2 = ""

            If DebugMode = "ON" Then N = MsgBox("Step 3 ")
            Try
                ' After the loop APIDataFile holds the matching file, or the last file listed if
                ' none matched; sX2 is non-empty only on a match, and NbrARFiles counts files up
                ' to and including the match. An empty list skips the loop.
                Dim MyAPIFileInfo() As CompanyFile = APICompanyFileService.GetRange()
                Dim MyAPIFileInfoSub As Integer
                For MyAPIFileInfoSub = LBound(MyAPIFileInfo) To UBound(MyAPIFileInfo)
                    APIFile = MyAPIFileInfo(MyAPIFileInfoSub)
                    sX = APIFile.Id.ToString
                    sX1 = APIFile.Name
                    APIDataFile = APIFile
                    NbrARFiles = NbrARFiles + 1
                    If sX = APIFileUID Then
                        sX2 = sX
                        Exit For
                    End If
                Next
            Catch ex As Exception
                sX = "File access error: "
                If APILocation = "L" Then sX1 = "Local"
                If APILocation = "N" Then sX1 = "Network"
                If APILocation = "C" Then sX1 = "Online"
                sTxt = sX & "Unable to read any " & sX1 & " data files."
                If APILocation = "C" Then sTxt = sTxt & vbCrLf & "Please check your internet connection and try again later"
                MsgBox(sTxt & " " & SelreliaExceptionInterpreter.InterpretMYOBException(ex), MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try
            If DebugMode = "ON" Then N = MsgBox("Step 4 ")
            ' Only a match reconnects automatically; otherwise the picker is shown with the stored
            ' Id left in sX1.
            If sX2 <> "" Then
                '' connection of Cloud& Network files
                If ShowLogin Then
                    LoginDetails.ShowDialog()
                    ' Cancelling the login opens the picker and then jumps to CloseMainForm, so
                    ' the status bar is still refreshed.
                    If Not ExitOkay Then
                        DataSource.ShowDialog()
                        GoTo CloseMainForm
                    End If
                End If
                APICredentials = New CompanyFileCredentials(APIUserID, APIPassword)
                If APILocation = "N" Then
                    Try
                        ' Network files are listed with a localhost address, so the host is
                        ' swapped for the server name; if that fails the original Uri is kept.
                        APIDataFile.Uri = New Uri(APIDataFile.Uri.AbsoluteUri.Replace("localhost", APIServerName))
                    Catch ex As Exception
                    End Try
                End If
                Try
                    DataSource.MakeAPIConnection(GotCompanyInfo)
                Catch ex As Exception
                    MsgBox("Connecting to previous file: " & SelreliaExceptionInterpreter.InterpretMYOBException(ex), MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End Try
                ' GotCompanyInfo is checked after MakeAPIConnection returns; when it is false the
                ' heading shows that no file is selected.
                If Not GotCompanyInfo Then
                    sX = "Please use Setup / MYOB Connection to connect your data file" & vbCrLf
                    iMsgR = MsgBox(sX, 64, "Data File")
                    ReportCompany = "No data file selected"
                End If
            Else
                sX1 = APIFileUID
                DataSource.ShowDialog()
            End If
        End If

CloseMainForm:
		
		If DebugMode = "ON" Then N = MsgBox("Step 5 ")
		MainFormPanelUpdate()

	End Sub
	
	Sub MainFormPanelUpdate()
		Call ShowCompany(ReportCompany)
		
		sX = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build
		sX = sX & My.Application.Info.Version.Revision
		
		StatusBar1.Panels(0).Text = "Membership Manager" & " v" & sX
		StatusBar1.Panels(2).Text = Today
		' Any location other than "L" or "N", including an empty one, is shown as an online file.
		If APILocation = "L" Then
			StatusBar1.Panels(1).Text = "Local file"
        ElseIf APILocation = "N" Then
            StatusBar1.Panels(1).Text = "Network file"
        Else
            StatusBar1.Panels(1).Text = "Online file"
        End If

        StatusBar1.Panels(2).Text = Today
		StatusBar1.Panels(3).Text = Now.ToShortTimeString
	End Sub
	
	Private Sub ShowCompany(ByVal ReportCompany As String)
        ' The parameter shadows the shared ReportCompany field, so replacing an empty name here
        ' only changes what is displayed.
        If ReportCompany = "" Then ReportCompany = "No data file selected"
        UserCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
        UserCompany.ForeColor = System.Drawing.Color.Purple
        UserCompany.Text = ReportCompany
	End Sub
	
	Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
		
		If AskForBackup = True Then
			
			sTxt = "Membership Manager stores important information which should be backed up" & vbCrLf & vbCrLf
			sTxt = sTxt & "Do you wish to back up now ?" & vbCrLf
			' Style 3 gives Yes/No/Cancel buttons. Cancel (2) keeps the program open, Yes (6)
			' backs up first, and No closes without a backup.
			I = MsgBox(sTxt, 3, "Backing up")
			If I = 2 Then Exit Sub
			If I = 6 Then
                ' YES Response, so Backup 
                MnuBackup_Click(MnuBackup, New System.EventArgs())
			End If
			
			' Close raises FormClosed, which writes the settings files, before End stops the whole
			' process.
			Close()
			End
			End If
		
		Close()
		End
	End Sub
	
	
	Private Sub MainF_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' Runs on every close, so the MBX, INI and data set files are rewritten each time the
		' program exits through this form.
		WriteMBXFile()
		WriteINIFile()
		WriteDataSetFile()
	End Sub
End Class
