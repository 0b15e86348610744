''' <summary>
''' Help / Diagnostics: the settings and paths this run uses, the same ones Startup shows when
''' DebugMode is "ON" (SystemFilePath, ProgramDataFolder) together with the files and data file
''' connection that follow from them. Shown modeless and read-only.
''' </summary>
Public Class Diagnostics

    ''' <summary>
    ''' Builds one "name = value" line per setting, with blank lines between the groups (program,
    ''' folders and files, data file connection, run state), and puts the whole text into TxtDiag;
    ''' the globals are only read, never changed.
    ''' </summary>
    Private Sub Diagnostics_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sInfo As String
        sInfo = "Membership Manager  Version " & My.Application.Info.Version.ToString & vbCrLf
        sInfo = sInfo & "Program folder = " & My.Application.Info.DirectoryPath & vbCrLf
        sInfo = sInfo & "Windows version = " & WindowsVersion & vbCrLf
        sInfo = sInfo & vbCrLf
        sInfo = sInfo & "ProgramDataFolder = " & ProgramDataFolder & vbCrLf
        sInfo = sInfo & "SystemFilePath = " & SystemFilePath & vbCrLf
        sInfo = sInfo & "SystemFileUsePath = " & SystemFileUsePath & vbCrLf
        ' CStr shows the flag as text, so a Boolean reads "True" or "False".
        sInfo = sInfo & "SystemFileCentral = " & CStr(SystemFileCentral) & vbCrLf
        sInfo = sInfo & "SystemFileCentralPath = " & SystemFileCentralPath & vbCrLf
        ' These two names are joined onto ProgramDataFolder here rather than read from a global,
        ' so they show where those files are looked for under that folder.
        sInfo = sInfo & "Settings file = " & ProgramDataFolder & "\WelnoVia.Ini" & vbCrLf
        sInfo = sInfo & "System file = " & ProgramDataFolder & "\WelnoVia.MBX" & vbCrLf
        sInfo = sInfo & "Data set file = " & DataSetFileName & vbCrLf
        sInfo = sInfo & "Data base file = " & DataBaseFileName & vbCrLf
        sInfo = sInfo & "Groups file = " & GroupsFileName & vbCrLf
        sInfo = sInfo & "Associates file = " & AssociatesFileName & vbCrLf
        sInfo = sInfo & "Items file = " & ItemsFileName & vbCrLf
        sInfo = sInfo & "Renewals file = " & RenewalsFileName & vbCrLf
        sInfo = sInfo & "Output path = " & OutputPath & vbCrLf
        sInfo = sInfo & "Help file = " & HelpFileName & vbCrLf
        sInfo = sInfo & vbCrLf
        ' The & operator turns a value that is Nothing into empty text, so a setting not yet
        ' filled shows as a blank after "=".
        sInfo = sInfo & "Location = " & APILocation & vbCrLf
        sInfo = sInfo & "API address = " & APIConfigText & vbCrLf
        sInfo = sInfo & "Server name = " & APIServerName & vbCrLf
        sInfo = sInfo & "Data file UID = " & APIFileUID & vbCrLf
        sInfo = sInfo & "Data file = " & CompanyFileName & "  " & CompanyFileProduct & "  " & CompanyFileVersion & vbCrLf
        sInfo = sInfo & "Company = " & ReportCompany & vbCrLf
        sInfo = sInfo & "Unique file ID = " & UniqueFileID & vbCrLf
        sInfo = sInfo & vbCrLf
        sInfo = sInfo & "Run mode = " & sRunMode & vbCrLf
        ' The last line has no vbCrLf, so the text ends without an empty line.
        sInfo = sInfo & "DebugMode = " & DebugMode
        TxtDiag.Text = sInfo
        ' Sets the selection length to zero so the box does not open with its contents
        ' highlighted.
        TxtDiag.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' A form shown modeless is disposed when closed.
    ''' </summary>
    Private Sub CmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

End Class
