' Prepares the program's shared state at launch and then opens the main form. Startup picks a data
' folder from the Windows version, fills the fixed menu tables and calendar arrays, and reads two
' settings files line by line through AssignValue. When either file is absent, it first writes a
' default copy. The values read are then checked, defaulted or overridden, the AccountRight SDK
' configuration and credentials are built from them, and Excel is started through COM only to
' learn its version. Order matters: the data folder must be known before either file is opened,
' the MBX file settles SystemFilePath before the INI is read, and every global must be set before
' MainF is shown.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices

Partial Module AModule1

    ''' <summary>
    ''' Takes no arguments and returns nothing; every step leaves its result in a module-level
    ''' variable, which later steps and the forms read, so moving a step can leave a later one
    ''' working with an unset value.
    ''' </summary>
    Sub Startup()
        ' WinVer's text is reduced to a short name. Any text containing XP or Vista becomes just
        ' that word, and other text loses a leading nine-character Microsoft prefix. Mid starts at
        ' the tenth character, so Microsoft Windows 7 becomes a string that still begins with a
        ' space.
        WindowsVersion = WinVer()
        If InStr(WindowsVersion, "XP") > 0 Then
            WindowsVersion = "XP"
        End If
        If InStr(WindowsVersion, "Vista") > 0 Then
            WindowsVersion = "Vista"
        End If
        If Left(WindowsVersion, 9) = "Microsoft" Then
            WindowsVersion = Mid(WindowsVersion, 10)
        End If
        ' Only XP and Vista keep data beside the executable. Any other result, including an empty
        ' one from WinVer, uses the fixed ProgramData folder. UsingProgramDataFolder records the
        ' choice so that the folder is created only in that case.
        If WindowsVersion = "XP" Or WindowsVersion = "Vista" Then
            ProgramDataFolder = My.Application.Info.DirectoryPath
            UsingProgramDataFolder = False
        Else
            ProgramDataFolder = "C:\ProgramData\MembershipManager2"
            UsingProgramDataFolder = True
        End If
        If UsingProgramDataFolder Then
            ' The folder has to exist before the MBX and INI files below are opened or created in
            ' it, because opening a file for output in a missing directory raises an error.
            If Not DirExists(ProgramDataFolder) Then
                'Not Exist?
                MkDir(ProgramDataFolder)
            End If
        End If

        ' Called before the tables and settings below, so any value assigned later in Startup,
        ' whether read from a file or set by the checks after reading, takes precedence over what
        ' it sets.
        InitialisePublicVariables()

        ' Each entry is fixed-width: an eight-character code, a two-digit number in columns 9 and
        ' 10, then a title. Entries are ordered by title, not by number. The bound of 22 gives
        ' slots 0 to 22, and 22 entries fill slots 0 to 21. Adding a report past slot 22 needs the
        ' ReDim bound raised first, or the store goes out of range.
        ReDim RptNames(22)
        TotalReports = 0
        ' N starts at -1 and is incremented before each store, so the first entry lands in slot 0
        ' and the count is N + 1.
        N = -1
        N = N + 1 : RptNames(N) = "RPTCAL  22  Event Calendar     "
        N = N + 1 : RptNames(N) = "RPTGPL  08  Group List         "
        N = N + 1 : RptNames(N) = "RPTGPM  09  Group Members      "
        N = N + 1 : RptNames(N) = "RPTADD  01  Member Addresses   "
        N = N + 1 : RptNames(N) = "RPTANN  20  Member Anniversaries"
        N = N + 1 : RptNames(N) = "RPTAPP  07  Member Applicants  "
        N = N + 1 : RptNames(N) = "RPTASS  05  Member Associates  "
        N = N + 1 : RptNames(N) = "RPTCRD  21  Member Cards       "
        N = N + 1 : RptNames(N) = "RPTMCH  12  Member Charges     "
        N = N + 1 : RptNames(N) = "RPTDAT  15  Member Date Query  "
        N = N + 1 : RptNames(N) = "RPTDBD  13  Member DataBase Details"
        N = N + 1 : RptNames(N) = "RPTDTL  02  Member Details     "
        N = N + 1 : RptNames(N) = "RPTEML  19  Member Emails      "
        N = N + 1 : RptNames(N) = "RPTMGP  11  Member Groups      "
        N = N + 1 : RptNames(N) = "RPTLBL  18  Member Labels      "
        N = N + 1 : RptNames(N) = "RPTLST  03  Member List        "
        ' RPTNOTE is seven characters, so a single pad space keeps its number in columns 9 and 10
        ' like the six-character codes with two spaces.
        N = N + 1 : RptNames(N) = "RPTNOTE 10  Member Notes       "
        N = N + 1 : RptNames(N) = "RPTMPT  14  Member Participation"
        N = N + 1 : RptNames(N) = "RPTREC  17  Member Record      "
        N = N + 1 : RptNames(N) = "RPTREN  16  Member Renewals    "
        N = N + 1 : RptNames(N) = "RPTSTG  04  Member Settings    "
        N = N + 1 : RptNames(N) = "RPTMTP  06  Member Types       "
        ' TotalReports is derived from N rather than typed in, so it always matches the number of
        ' entries written above: 22 here.
        TotalReports = N + 1

        ' A bound of 6 gives seven slots for five entries, so TotalInvoiceOptions becomes 5. The
        ' numbers in columns 9 and 10 run 01, 02, 05, 04, 06, which is neither consecutive nor in
        ' list order.
        ReDim InvoiceOptions(6)
        N = -1
        N = N + 1 : InvoiceOptions(N) = "INV     01  Create Invoices"
        N = N + 1 : InvoiceOptions(N) = "INVREN  02  Create Renewal Invoices"
        N = N + 1 : InvoiceOptions(N) = "ASSOC   05  Manage Associates"
        N = N + 1 : InvoiceOptions(N) = "INVMIL  04  Members Item List"
        N = N + 1 : InvoiceOptions(N) = "INVRIL  06  Renewal Item List"
        TotalInvoiceOptions = N + 1

        ' Same layout and counting: a bound of 7 holds the seven entries with one spare slot, and
        ' TotalGroupOptions becomes 7.
        ReDim GroupOptions(7)
        N = -1
        N = N + 1 : GroupOptions(N) = "EVTMNT  01  Maintain Groups"
        ' EVTTYPES and EVTALLOC fill all eight code columns, so the number follows with no space
        ' and still starts at column 9.
        N = N + 1 : GroupOptions(N) = "EVTTYPES07  Edit Group Types"
        N = N + 1 : GroupOptions(N) = "EVTALLOC02  Allocate Multiple Groups"
        N = N + 1 : GroupOptions(N) = "EVTPRT  03  Group Print Sequence"
        N = N + 1 : GroupOptions(N) = "EVTCOPY 04  Copy a Group"
        N = N + 1 : GroupOptions(N) = "EVTREN  05  Rename a Group"
        N = N + 1 : GroupOptions(N) = "EVTDEL  06  Delete a Group"
        TotalGroupOptions = N + 1

        ' The three month tables are indexed 1 to 12. Slot 0 is not set here.
        Mths(1) = "Jan" : Mths(2) = "Feb" : Mths(3) = "Mar"
        Mths(4) = "Apr" : Mths(5) = "May" : Mths(6) = "Jun"
        Mths(7) = "Jul" : Mths(8) = "Aug" : Mths(9) = "Sep"
        Mths(10) = "Oct" : Mths(11) = "Nov" : Mths(12) = "Dec"
        Months(1) = "January" : Months(2) = "February" : Months(3) = "March"
        Months(4) = "April" : Months(5) = "May" : Months(6) = "June"
        Months(7) = "July" : Months(8) = "August" : Months(9) = "September"
        Months(10) = "October" : Months(11) = "November" : Months(12) = "December"
        MthDays(1) = 31 : MthDays(2) = 28 : MthDays(3) = 31
        MthDays(4) = 30 : MthDays(5) = 31 : MthDays(6) = 30
        MthDays(7) = 31 : MthDays(8) = 31 : MthDays(9) = 30
        MthDays(10) = 31 : MthDays(11) = 30 : MthDays(12) = 31
        ' February's length follows the year current at startup. For a whole run, MthDays(2) is 29
        ' in a leap year and 28 otherwise, whatever year a later date falls in.
        YY = Date.Now.Year
        If Date.IsLeapYear(YY) Then
            MthDays(2) = 29
        End If

        ' The four preset arrays share one bound, MaxPresetSub, which gives slots 0 to 10, and
        ' TotPresetSub starts at zero. They are sized here, before the INI with its Preset lines
        ' is read.
        MaxPresetSub = 10
        TotPresetSub = 0
        ReDim PresetFormatName(MaxPresetSub)
        ReDim PresetFormatField(MaxPresetSub)
        ReDim PresetFormatYPos(MaxPresetSub)
        ReDim PresetFormatXPos(MaxPresetSub)

        ' LastProcess names the step in progress in a shared variable. It is changed again just
        ' before the INI is read.
        LastProcess = "Reading MBX file"
        ' When WelnoVia.MBX is missing, the defaults are written and the matching globals are set
        ' directly, because the file is not read back in this case.
        If Not FileExist(ProgramDataFolder & "\WelnoVia.MBX", GotError) Then
            ' File number 1 is used for every file in Startup, so each file must be closed before
            ' the next FileOpen on that number. The default file holds four key=value lines.
            FileOpen(1, ProgramDataFolder & "\WelnoVia.MBX", OpenMode.Output)
            PrintLine(1, "SystemFileCentral=False")
            PrintLine(1, "SystemFileCentralPath=")
            PrintLine(1, "SystemFileUsePath=ProgramData")
            PrintLine(1, "UserName=")
            SystemFileCentral = False
            SystemFileCentralPath = ""
            SystemFilePath = ProgramDataFolder
            SystemFileUsePath = "ProgramData"
            FileClose(1)
        Else
            ' Up to four lines are read, each passed whole to AssignValue. The EOF test before
            ' each read lets a shorter or empty file end early without an error, and any fifth
            ' line is ignored.
            FileOpen(1, ProgramDataFolder & "\WelnoVia.MBX", OpenMode.Input)
            If EOF(1) = False Then
                sX = LineInput(1)
                AssignValue(sX)
            End If
            If EOF(1) = False Then
                sX = LineInput(1)
                AssignValue(sX)
            End If
            If EOF(1) = False Then
                sX = LineInput(1)
                AssignValue(sX)
            End If
            If EOF(1) = False Then
                sX = LineInput(1)
                AssignValue(sX)
            End If

            ' A central path is kept only when it is non-empty and still reachable. Otherwise the
            ' program falls back to the ProgramData folder for this run. The fallback is not
            ' written back to WelnoVia.MBX, so the central path is checked again at the next
            ' start.
            If SystemFileCentral Then
                If SystemFileCentralPath <> "" Then
                    sPath = SystemFileCentralPath
                    ' On success the stored central path becomes SystemFilePath. An unreachable
                    ' path is treated the same as an empty one.
                    If PathExist(sPath, GotError) Then
                        SystemFileCentral = True
                        SystemFileCentralPath = sPath
                        SystemFilePath = sPath
                    Else
                        SystemFileCentral = False
                        SystemFileCentralPath = ""
                        SystemFilePath = ProgramDataFolder
                    End If
                Else
                    SystemFileCentral = False
                    SystemFileCentralPath = ""
                    SystemFilePath = ProgramDataFolder
                End If
            Else
                SystemFileCentral = False
                SystemFileCentralPath = ""
                ' Without a central path, only the exact value Application selects the program
                ' directory. ProgramData, an empty value or anything else selects
                ' ProgramDataFolder.
                If SystemFileUsePath = "Application" Then
                    SystemFilePath = My.Application.Info.DirectoryPath
                Else
                    SystemFilePath = ProgramDataFolder
                End If
            End If

            ' FileClose with no argument closes every file opened with FileOpen, which includes
            ' file 1.
            FileClose()
        End If

        ' The INI is written only when missing, so an existing file keeps its own values even if
        ' these defaults are later changed. Keys are written one key=value per line in a fixed
        ' order: the general settings, then the label settings, then PresetLines followed by its
        ' Preset lines, and FinancialMemberTypes last.
        If Not FileExist(ProgramDataFolder & "\WelnoVia.Ini", GotError) Then
            FileOpen(1, ProgramDataFolder & "\WelnoVia.Ini", OpenMode.Output)
            PrintLine(1, "APIFileUID=")
            PrintLine(1, "APILocation=")
            PrintLine(1, "APIUserName=")
            PrintLine(1, "APIUserID=")
            PrintLine(1, "APIPassword=")
            PrintLine(1, "APIRemote=")
            PrintLine(1, "APIServerName=")
            PrintLine(1, "AskForBackup=True")
            PrintLine(1, "BodyFont=9")
            PrintLine(1, "CardsIncludeType=-1")
            PrintLine(1, "CardsIncludeMemberNumber=-1")
            PrintLine(1, "CardsIncludePhone=-1")
            PrintLine(1, "CardsIncludeOrganisation=-1")
            PrintLine(1, "CardsPrint=0")
            PrintLine(1, "CardsSavetoFile=-1")
            PrintLine(1, "CardsIncludeQR=-1")
            PrintLine(1, "CardsIncludeText=0")
            PrintLine(1, "CardsQRIncludeNameOnly=-1")
            PrintLine(1, "CheckRecentlyInvoiced=0")
            PrintLine(1, "CompanyAbbrev=")
            PrintLine(1, "CredentialOption=")
            PrintLine(1, "CurrentYear=")
            PrintLine(1, "DataLocnBirth=")
            PrintLine(1, "DataLocnMarriage=")
            PrintLine(1, "DataLocnDeath=")
            PrintLine(1, "DateFromKeys=")
            PrintLine(1, "DebugMode=")
            PrintLine(1, "DefaultJob=")
            PrintLine(1, "DSName=")
            PrintLine(1, "ExcelFile=")
            PrintLine(1, "ExcelNotePath=")
            PrintLine(1, "ExcelNoteFile=")
            PrintLine(1, "FieldCol=0")
            PrintLine(1, "FirstMonth=4")
            PrintLine(1, "FirstMthIndex=")
            PrintLine(1, "HeadingFont=11")
            PrintLine(1, "IncludeAddress=False")
            PrintLine(1, "IncludeAssociates=False")
            PrintLine(1, "IncludeContactName=False")
            PrintLine(1, "IncludeEmail=False")
            PrintLine(1, "IncludeList1=")
            PrintLine(1, "IncludeList2=")
            PrintLine(1, "IncludeList3=")
            PrintLine(1, "IncludeFld1=")
            PrintLine(1, "IncludeFld2=")
            PrintLine(1, "IncludeFld3=")
            PrintLine(1, "IncludeSamples=0")
            PrintLine(1, "IncludeSuffix=False")
            PrintLine(1, "InvoiceDelivery=C")
            PrintLine(1, "InvoiceODBC=False")
            PrintLine(1, "InvoiceRecipient=")
            PrintLine(1, "InvoiceType=")
            PrintLine(1, "InvoiceMethod=")
            PrintLine(1, "InvoiceRepeat=")
            PrintLine(1, "ItemListFlag=")
            PrintLine(1, "LastFromDate=")
            PrintLine(1, "LastToDate=")
            PrintLine(1, "ListCol1=")
            PrintLine(1, "ListCol2=")
            PrintLine(1, "ListCol3=")
            PrintLine(1, "LogoFile=")
            PrintLine(1, "LogoHPercent=")
            PrintLine(1, "LogoWPercent=")
            PrintLine(1, "LogoPosn=")
            PrintLine(1, "LSLines=58")
            PrintLine(1, "MaxMeetings=")
            PrintLine(1, "MBGFormat=S")
            PrintLine(1, "MemberLimit=")
            PrintLine(1, "MemberStatus=True")
            PrintLine(1, "MemberTerm=True")
            PrintLine(1, "MemberMeetings=True")
            PrintLine(1, "MYDotChoice=")
            PrintLine(1, "NewpageFlag=")
            PrintLine(1, "MYOBInterface=API")
            PrintLine(1, "OutputPath=")
            PrintLine(1, "PDFPathFile=")
            PrintLine(1, "POrderSource=")
            PrintLine(1, "PrintAddress=")
            PrintLine(1, "PrintLogo=")
            PrintLine(1, "PrintToPrinter=-1")
            PrintLine(1, "PrintToFile=0")
            PrintLine(1, "PTLines=72")
            PrintLine(1, "QtyDecimals=0")
            PrintLine(1, "RenewFieldNbr=0")
            PrintLine(1, "RenewalDaysPrior=")
            PrintLine(1, "ReportPrefix=")
            PrintLine(1, "RetainPW=")
            PrintLine(1, "Runmode=")
            PrintLine(1, "SelectGroups=False")
            PrintLine(1, "SelectMembers=False")
            PrintLine(1, "SeparateSalutation=False")
            PrintLine(1, "ShowFiles=0")
            PrintLine(1, "ShowLogin=")
            PrintLine(1, "SortByDate=")
            PrintLine(1, "SortByExpiry=")
            PrintLine(1, "SortByJob=-1")
            PrintLine(1, "SortByName=0")
            PrintLine(1, "SortByGroupSequence=0")
            PrintLine(1, "SortByMemberSequence=0")
            PrintLine(1, "SortByMemberType=0")
            PrintLine(1, "SortByPostCode=0")
            PrintLine(1, "SortByNoteType=0")
            PrintLine(1, "SpacesForZeroes=0")
            PrintLine(1, "SplitNameAndAddress=")
            PrintLine(1, "SplitAddress=")
            PrintLine(1, "SplitGroup=")
            PrintLine(1, "SubscrCodes=")
            PrintLine(1, "SubscriptionDate=")
            PrintLine(1, "SubscriptionTerm=")
            PrintLine(1, "SuppressColumnHdgs=")
            PrintLine(1, "SuppressNoMember=")
            PrintLine(1, "Underline=2")
            PrintLine(1, "UseAddress=1")
            PrintLine(1, "UseColumns=0")
            PrintLine(1, "UseCustomlists=False")
            PrintLine(1, "UseDescription=0")
            PrintLine(1, "UseFieldNbr=1")
            PrintLine(1, "UserKey=")
            PrintLine(1, "UserName=")
            PrintLine(1, "YearEndText=")
            PrintLine(1, "LblsPerRow=2")
            PrintLine(1, "LblsPerCol=8")
            PrintLine(1, "LblFontSize=20")
            PrintLine(1, "LblFontBold=")
            PrintLine(1, "LblNameTab=")
            PrintLine(1, "LblCodeGap=")
            PrintLine(1, "LblNameGap=")
            PrintLine(1, "LblTopMargin=1.6")
            PrintLine(1, "LblLeftMargin=2.0")
            PrintLine(1, "LblBottomMargin=0.5")
            PrintLine(1, "LblRowHeight=21.75")
            PrintLine(1, "LblColWidth=75")
            PrintLine(1, "LblSpacerWidth=10")
            PrintLine(1, "LblAlignment=L")
            PrintLine(1, "LblOrientation=P")
            PrintLine(1, "LblLinesPerLabel=8    ")
            PrintLine(1, "LblPrintOnePage=")
            PrintLine(1, "LblSurnameFirst=")
            PrintLine(1, "LblPrintTextFlag=")
            PrintLine(1, "LblPrintHeading=")
            ' PresetLines tells the reader below how many Preset lines follow, and its value of 12
            ' matches the twelve written next. Each Preset line holds a layout name, a field name
            ' and two numbers joined by a comma.
            PrintLine(1, "PresetLines=12")
            PrintLine(1, "Preset=ScoreCard1 MemberID 2200,14300")
            PrintLine(1, "Preset=ScoreCard1 MemberName 2950,13000")
            PrintLine(1, "Preset=ScoreCard1 Handicap 2950,15700")
            PrintLine(1, "Preset=ScoreCard1 Group 3900,13400")
            PrintLine(1, "Preset=ScoreCard1 Date 4350,13400")
            PrintLine(1, "Preset=ScoreCard1 Handicap 5500,14700")
            PrintLine(1, "Preset=ScoreCard2 Group 2400,13000")
            PrintLine(1, "Preset=ScoreCard2 Date 2400,15400")
            PrintLine(1, "Preset=ScoreCard2 MemberName 2900,13300")
            PrintLine(1, "Preset=ScoreCard2 MemberID 3200,13300")
            PrintLine(1, "Preset=ScoreCard2 Handicap 3400,15700")
            PrintLine(1, "Preset=ScoreCard2 Handicap 6750,15700")
            ' A count of 0 makes the final counted loop in the reader run no times.
            PrintLine(1, "FinancialMemberTypes=0")
            FileClose(1)
        End If

        LastProcess = "Reading INI"

        ' The INI is read by position, one guarded LineInput per expected line: 144 fixed reads, a
        ' loop counted by PresetLines, one more fixed read, then a loop counted by
        ' FinancialMemberTypes. Every read checks EOF first, so a short file stops early without
        ' an error, and lines past that total are never read. Each line is passed whole, key and
        ' value together, to AssignValue.
        FileOpen(1, ProgramDataFolder & "\WelnoVia.Ini", OpenMode.Input)
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        ' The loop bound is evaluated once, when the loop starts, so PresetLines must already hold
        ' the intended count from a line read earlier. A zero or negative count reads nothing
        ' here.
        For Lines = 1 To PresetLines
            If EOF(1) = False Then
                sX = LineInput(1)
                AssignValue(sX)
            End If
        Next
        ' One fixed read sits between the two counted loops.
        If EOF(1) = False Then
            sX = LineInput(1)
            AssignValue(sX)
        End If
        ' The same rule applies: FinancialMemberTypes is taken once at loop start, and a zero
        ' default skips the loop entirely.
        For Lines = 1 To FinancialMemberTypes
            If EOF(1) = False Then
                sX = LineInput(1)
                AssignValue(sX)
            End If
        Next
        FileClose(1)

        N = MyDot
        sX = MyDotChoice
        ' When DebugMode is exactly ON, a message box shows the two folders chosen above. MsgBox
        ' is modal, so startup waits until the box is dismissed.
        If DebugMode = "ON" Then
            sX = "Finished reading INI file" & vbCrLf & vbCrLf
            sX = sX & "SystemFilePath = " & SystemFilePath & vbCrLf
            sX = sX & "ProgramDataFolder = " & ProgramDataFolder & vbCrLf
            N = MsgBox(sX)
        End If
        sX = UserKey
        sX = UserName
        sX = APIFileUID.ToString()
        N = MemberBoxNbr
        NbrGroupItems = 8
        ' The checks below replace values read from the files that are out of range or zero.
        ' Underline outside 1 to 5 becomes 2, and FirstMonth outside 1 to 12 becomes 4. For the
        ' two fonts only zero is replaced, so a negative size is kept.
        If Underline < 1 Or Underline > 5 Then
            Underline = 2
        End If
        If FirstMonth < 1 Or FirstMonth > 12 Then
            FirstMonth = 4
        End If
        If HeadingFont = 0 Then
            HeadingFont = 11
        End If
        If BodyFont = 0 Then
            BodyFont = 9
        End If
        ' CardTypeTxt is set from the code read for CardType, with an empty code treated as C. An
        ' unknown code leaves CardTypeTxt as it was. CardType is then set to C in every case, so a
        ' file value of S leaves CardTypeTxt as Supplier Cards while CardType is C.
        If CardType = "" Then
            CardType = "C"
        End If
        If CardType = "C" Then
            CardTypeTxt = "Customer Cards"
        End If
        If CardType = "S" Then
            CardTypeTxt = "Supplier Cards"
        End If
        If CardType = "E" Then
            CardTypeTxt = "Employee Cards"
        End If
        If CardType = "P" Then
            CardTypeTxt = "Personal Cards"
        End If
        CardType = "C"
        If InvoiceDelivery = "" Then
            InvoiceDelivery = "C"
        End If
        ' A zero line count falls back to 70 for PTLines and 58 for LSLines. The default INI
        ' writes 72 for PTLines, so 70 applies only when the value read is zero.
        If PTLines = 0 Then
            PTLines = 70
        End If
        If LSLines = 0 Then
            LSLines = 58
        End If
        ' These two are assigned after the files are read, so whatever the INI held for them is
        ' overwritten on every start.
        AllowAPI = True
        MYOBInterface = "API"
        ' An empty location means local. A network library needs the server name from Preferences.
        ' Any other value is treated as cloud and normalised to "C".
        If APILocation = "" Then
            APILocation = "L"
        End If
        ' Only the exact codes L and N are recognised. L uses the local endpoint, and N uses the
        ' same port and path with APIServerName as the host. N with an empty server name falls
        ' through to the last branch, so APILocation is rewritten to C and
        ' DataSource.DS_SetupCloudAPIConfig builds the configuration instead.
        If APILocation = "L" Then
            APIConfig = New MYOB.AccountRight.SDK.ApiConfiguration("http://localhost:8080/accountright")
        ElseIf APILocation = "N" And APIServerName <> "" Then
            APIConfigText = "http://" + APIServerName + ":8080/accountright"
            APIConfig = New MYOB.AccountRight.SDK.ApiConfiguration(APIConfigText)
        Else
            APILocation = "C"
            DataSource.DS_SetupCloudAPIConfig()
        End If
        ' An empty user ID becomes Administrator. The credentials object is built once here from
        ' that ID and the password as read.
        If APIUserID = "" Then
            APIUserID = "Administrator"
        End If
        APIUserID = APIUserID
        APIPassword = APIPassword
        APICredentials = New MYOB.AccountRight.SDK.CompanyFileCredentials(APIUserID, APIPassword)
        APIKey = "YOUR_API_KEY"
        APISecret = "YOUR_API_SECRET"
        APIRedirectURL = "http://desktop"
        ' OutputPath always ends with a backslash after these steps: a value such as Reports
        ' becomes Reports\, and the empty-value default already has one.
        If OutputPath = "" Then
            OutputPath = "C:\Documents and Settings\All Users\DeskTop\"
        End If
        If Right(OutputPath, 1) <> "\" Then
            OutputPath = OutputPath & "\"
        End If
        ' These limits, the message text and the custom field labels are assigned after the files
        ' are read, so each start sets them to these fixed values after any file value.
        MaxAssocSub = 100
        MaxItemsPerMB = 30
        MaxCardFormatRec = 100
        sX = MBVersionType
        EventItems = 10
        sCeasePrinting = "Printing ceased for unregistered version"
        NbrUpdated = 0
        CustomCustField1Name = "Custom Field 1"
        CustomCustField2Name = "Custom Field 2"
        CustomCustField3Name = "Custom Field 3"
        CustomItemField1Name = "Custom Field 1"
        CustomItemField2Name = "Custom Field 2"
        CustomItemField3Name = "Custom Field 3"

        RegNbr.LockTest = 0

        Try
            N = 12345
            LeaveExcelClosed = False
            ' Excel2003 is set True before Excel is created, so it stays True whenever the
            ' creation or the version read fails.
            Excel2003 = True
            XLAPP = New Excel.Application
            sX = XLAPP.Version
            ' Val of the first two characters of the version gives the major number. 16.0 gives 16
            ' and clears the flag, 11.0 gives 11 and keeps it, and 9.0 gives Val of 9., which is
            ' 9.
            If Val(Left(sX, 2)) >= 12 Then
                Excel2003 = False
            End If
            ' Quit and ReleaseComObject end the instance and drop the runtime's reference so the
            ' Excel process is not left running. XLAPP is then cleared so the released object is
            ' not used again.
            XLAPP.Quit()
            If Marshal.IsComObject(XLAPP) Then Marshal.ReleaseComObject(XLAPP)
            XLAPP = Nothing
        Catch ex As Exception
            N = MsgBox("An error has occcurred: Microsoft Excel is not available")
        End Try

        ' MainF is shown last, after every shared setting has been assigned. Show does not wait
        ' for the form to close, so Startup returns once the form is displayed.
        MainF.Show()

    End Sub
End Module
