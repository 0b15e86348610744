Option Strict Off
Option Explicit On
''' <summary>
''' Loads a MYOB AccountRight company file's details through the AccountRight SDK and turns them
''' into the module-wide settings the rest of the program reads: company name and address, country
''' and tax label, linked account codes, tax codes, per-company data file names and the Windows
''' short date format. GetCompanyInformation is the main path: it reads accounting properties, finds
''' the company file entry, reads company and linked-account data, checks the date format, then
''' calls ReadDataSet and ReadTheDataBaseFile. Those two need the file names it builds from
''' UniqueFileID, so they must run after it. ReadTaxCodes fills the tax arrays one code at a time by
''' setting module fields that API_LoadTaxCodes then copies. Small helpers wrap Win32 calls for
''' locale, computer name and WOW64 detection, and a reversible character scrambler is provided by
''' Encrypt and Decrypt.
''' </summary>
Module MYOBODBC

    ''' <summary>
    ''' Rate of the tax code being read; ReadTaxCodes sets it for each code and API_LoadTaxCodes
    ''' copies it into GSTRate, falling back to 0 when the rate cannot be read.
    ''' </summary>
    Private XDouble As Double
    Public Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer
    Private Declare Function GetProcAddress Lib "kernel32" (ByVal hModule As Integer, ByVal lpProcName As String) As Integer
    Private Declare Function GetModuleHandle Lib "kernel32" Alias "GetModuleHandleA" (ByVal lpModuleName As String) As Integer
    Private Declare Function GetCurrentProcess Lib "kernel32" () As Integer
    Private Declare Function IsWow64Process Lib "kernel32" (ByVal hProc As Integer, ByRef bWow64Process As Boolean) As Integer
    Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
    Public Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String) As Integer
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Declare Function GetComputerName Lib "kernel32" Alias "GetComputerNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer
    ''' <summary>
    ''' Win32 locale item for the short date pattern, as passed to GetLocaleInfo and SetLocaleInfo.
    ''' </summary>
    Public Const LOCALE_SSHORTDATE = 31
    Public Const LOCALE_SYSTEM_DEFAULT As Integer = &H400
    Public CheckingOldINI As Boolean

    ''' <summary>
    ''' Win32 message sent, along with HWND_BROADCAST, to every top-level window so they pick up the
    ''' changed regional setting.
    ''' </summary>
    Private Const WM_SETTINGCHANGE = 26
    Private Const HWND_BROADCAST = 65535

    ''' <summary>
    ''' Set in GetCompanyInformation from UniqueFileID and used only there, to carry an existing
    ''' events file over to the groups file name.
    ''' </summary>
    Private EventsFileName As String 'Events
    Private GSTName As String
    ''' <summary>
    ''' This field and the four below carry one tax code's values from the ReadTaxCodes loop into
    ''' API_LoadTaxCodes, so they must be set before each call.
    ''' </summary>
    Dim sTaxCode As String = Nothing
    Private sComputerName As String
    Private sCollUID As String
    Private sPaidUID As String
    Private lCollID As Integer
    Private lPaidID As Integer
    ''' <summary>
    ''' GUID of the tax code being read, stored into GSTCodeObjUID by API_LoadTaxCodes.
    ''' </summary>
    Dim CrtObjUID As System.Guid

    Public Sub CheckRegistration()
        sX = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build & My.Application.Info.Version.Revision
        MBVersionNbr = Val(sX)
        MBVersionType = ""
        ' Cleared first, so it is nonzero afterwards only if the key validation sets it; with an
        ' empty UserKey no check runs and the program falls into demo mode.
        RegOkay = 0
        If UserKey <> "" Then
            RegNbr.TestKey = UserKey
            RegNbr.ValidateKey()
        End If
        If RegOkay Then
            sRunMode = "Reg"
        Else
            sRunMode = "Demo"
            UserName = "Unregistered"
        End If

    End Sub

    ''' <summary>
    ''' GotCompanyInfo is set False at the start and True only on the last line, so any early Exit
    ''' Sub leaves it False for the caller.
    ''' </summary>
    Public Sub GetCompanyInformation(ByRef GotCompanyInfo As Boolean)
        Dim X As String
        Dim Y As String
        Dim lPrev As Integer
        GotCompanyInfo = False
        If NewDataSource Then
            ' The bar runs 0 to 5 because five stages below each add one to RecCount and move the
            ' bar.
            Progress.PBar.Minimum = 0
            Progress.PBar.Maximum = 5
            Progress.PBar.Value = 0
            Progress.Text = "Reading Company details ..."
            Progress.Show()
            ProgressShowing = True
        End If
        RecCount = 0
        '==================================================================================================
        Dim APIAccountingPropertiesService As New MYOB.AccountRight.SDK.Services.GeneralLedger.AccountingPropertiesService(APIConfig, Nothing, APITokens)
        Dim AccountingProperties As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.AccountingProperties)
        Dim AccountingProperty As MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.AccountingProperties = Nothing
        Try
            ' Any failure here, whatever its cause, is reported to the user as a bad username or
            ' password and ends the routine with Okay False.
            AccountingProperties = APIAccountingPropertiesService.GetRange(APIDataFile, "", APICredentials)
            ' This UID is kept so the company file list read later can be matched back to this
            ' data file.
            APIFileUID = APIDataFile.Id.ToString
            N = AccountingProperties.Count
        Catch ex As Exception
            sX = "Invalid Username or Password." & vbCrLf & vbCrLf
            iMsgR = MsgBox(sX)
            Okay = False
            Exit Sub
        End Try

        For Each AccountingProperty In AccountingProperties.Items
            CurrentYear = AccountingProperty.CurrentFinancialYear
            N = AccountingProperty.LastMonthFinancialYear
            ' First month of the financial year is the month after the last one, wrapping past
            ' December: a last month of 6 gives 7, and 12 gives 13, which becomes 1.
            FirstMonth = N + 1
            If FirstMonth = 13 Then FirstMonth = 1
        Next
        RecCount = RecCount + 1
        If NewDataSource Then
            Progress.PBar.Value = RecCount
            System.Windows.Forms.Application.DoEvents()
        End If

        '==================================================================================================
        If APILocation = "L" Then
            APIConfig = New MYOB.AccountRight.SDK.ApiConfiguration("http://localhost:8080/accountright")
            APICompanyFileService = New MYOB.AccountRight.SDK.Services.CompanyFileService(APIConfig, Nothing, APITokens)
        End If
        If APILocation = "N" Then
            APIConfig = New MYOB.AccountRight.SDK.ApiConfiguration(APIConfigText)
            ' The data file URI is rewritten so the host name "localhost" becomes APIServerName,
            ' leaving the rest of the address unchanged.
            APIDataFile.Uri = New System.Uri(APIDataFile.Uri.AbsoluteUri.Replace("localhost", APIServerName))
            APICompanyFileService = New MYOB.AccountRight.SDK.Services.CompanyFileService(APIConfig, Nothing, APITokens)
        End If

        If APILocation = "C" Then
            'Launch the authenticator to obtain the OAuth tokens and set up our configuration
            Call My.Forms.DataSource.DS_SetupCloudAPIConfig()
            ' If the cloud sign-in produced no tokens the routine stops here; Okay is not changed
            ' on this path, only GotCompanyInfo stays False.
            If APITokens Is Nothing Then
                MsgBox("Unable to connect to cloud file", vbCritical, "MYOB Connection")
                Exit Sub
            Else
                APICompanyFileService = New MYOB.AccountRight.SDK.Services.CompanyFileService(APIConfig, Nothing, APITokens)
            End If
        End If
        '==================================================================================================
        APICompanyFileService = New MYOB.AccountRight.SDK.Services.CompanyFileService(APIConfig, Nothing, APITokens)
        Dim APICompanyFiles() As MYOB.AccountRight.SDK.Contracts.CompanyFile
        Try
            ' Every company file the service lists is scanned and only the one whose Id matches
            ' APIFileUID supplies name, product level and version; if none matches those values
            ' keep what they held before.
            APICompanyFiles = APICompanyFileService.GetRange()
            For Each APIFile In APICompanyFiles
                sX2 = APIFile.Id.ToString
                If sX2 = APIFileUID Then
                    CompanyFileName = APIFile.Name
                    CompanyFileProduct = APIFile.ProductLevel.Name.ToString
                    CompanyFileVersion = APIFile.ProductVersion
                    sX = APIFile.ProductLevel.Name.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' The exception is passed through SelreliaExceptionInterpreter and its text shown,
            ' then the routine ends with Okay False.
            MessageBox.Show(SelreliaExceptionInterpreter.InterpretMYOBException(ex), "Error")
            Okay = False
            Exit Sub
        End Try
        RecCount = RecCount + 1
        If NewDataSource Then
            Progress.PBar.Value = RecCount
            System.Windows.Forms.Application.DoEvents()
        End If

        '==================================================================================================

        Dim APICompanyService As New MYOB.AccountRight.SDK.Services.CompanyService(APIConfig, Nothing, APITokens)
        ' Credentials are rebuilt from the stored user ID and password before the company record
        ' is requested.
        APICredentials = New MYOB.AccountRight.SDK.CompanyFileCredentials(APIUserID, APIPassword)
        Dim APICompany As MYOB.AccountRight.SDK.Contracts.Company
        Try
            APICompany = APICompanyService.Get(APIDataFile, APICredentials, Nothing)
            ReportCompany = (APICompanyService.Get(APIDataFile, APICredentials, Nothing)).CompanyName
        Catch ex As Exception
            MessageBox.Show(SelreliaExceptionInterpreter.InterpretMYOBException(ex), "Error")
            Okay = False
            Exit Sub
        End Try
        sX = (APICompanyService.Get(APIDataFile, APICredentials, Nothing)).Address
        ' Address(1) to Address(6) are cleared so lines from a previous company file do not
        ' remain.
        For I = 1 To 6
            Address(I) = ""
        Next
        L = 1
        ' The address is split at CR or LF characters; a break only moves to the next slot if the
        ' current one has text, so the CR LF pair and blank lines do not leave empty slots. For "1
        ' High St" CR LF "Town", Address(1) gets "1 High St", the CR moves to slot 2, the LF is
        ' ignored, and "Town" lands in Address(2). Reaching a break while on slot 6 ends the
        ' split, so any further lines are dropped.
        For I = 1 To Len(sX)
            If Mid(sX, I, 1) = vbCr Or Mid(sX, I, 1) = vbLf Then
                If L = 6 Then Exit For
                If Address(L) <> "" Then L = L + 1
            Else
                Address(L) = Address(L) & Mid(sX, I, 1)
            End If
        Next I
        DBasePhone = (APICompanyService.Get(APIDataFile, APICredentials, Nothing)).PhoneNumber
        DBaseFax = (APICompanyService.Get(APIDataFile, APICredentials, Nothing)).FaxNumber
        UsingForeignCurrency = False

        Try
            ' A missing serial number is treated as an empty string, which then gives no country
            ' from the prefix test below.
            CompanySerialNumber = (APICompanyService.Get(APIDataFile, APICredentials, Nothing)).SerialNumber
        Catch ex As Exception
            CompanySerialNumber = ""
        End Try
        sX = Replace(ReportCompany, " ", "") : sX = Replace(sX, ".", "")
        ' Spaces and dots are removed from the company name and the first eight serial characters
        ' appended, so "Best Club Inc." with serial 612345678901 gives "BestClubInc61234567".
        UniqueFileID = sX & Left(CompanySerialNumber, 8)
        UserCountry = ""
        ' The first two serial digits pick the country: 64 gives NZ and 61 gives AU.
        If Left(CompanySerialNumber, 2) = "64" Then UserCountry = "NZ"
        If Left(CompanySerialNumber, 2) = "61" Then UserCountry = "AU"
        ' With no country from the serial, the e-mail address is searched for "au" and then "nz",
        ' so an address holding both ends as NZ; an address containing "Wellington" then forces
        ' NZ.
        If UserCountry = "" Then
            sX = (APICompanyService.Get(APIDataFile, APICredentials, Nothing)).EmailAddress
            If InStr(sX, "au") > 0 Then UserCountry = "AU"
            If InStr(sX, "nz") > 0 Then UserCountry = "NZ"
            sX = (APICompanyService.Get(APIDataFile, APICredentials, Nothing)).Address
            If InStr(sX, "Wellington") > 0 Then UserCountry = "NZ"
        End If
        DBaseCountry = UserCountry

        RecCount = RecCount + 1
        If NewDataSource Then
            Progress.PBar.Value = RecCount
            System.Windows.Forms.Application.DoEvents()
        End If

        ' Only the countries listed here set the tax label; for any other value, including an
        ' empty country, GSTName keeps whatever it held before.
        If UserCountry = "NZ" Then GSTName = "GST"
        If UserCountry = "AU" Then GSTName = "GST"
        If UserCountry = "HK" Then GSTName = "TAX"
        If UserCountry = "MY" Then GSTName = "TAX"
        If UserCountry = "SG" Then GSTName = "GST"
        If UserCountry = "UK" Then GSTName = "VAT"
        If UserCountry = "USA" Then GSTName = "TAX"

        '==================================================================================================

        Dim ReadServices As MYOB.AccountRight.SDK.Services.GeneralLedger.LinkedAccountService _
            = New MYOB.AccountRight.SDK.Services.GeneralLedger.LinkedAccountService(APIConfig, _
                                                           Nothing, _
                                                           APITokens)

        Dim APILinkedAccounts As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.LinkedAccount)
        Dim LinkedAccount As MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.LinkedAccount
        Try
            ' A failure to read linked accounts ends the routine with Okay False, before any
            ' linked account codes are set.
            APILinkedAccounts = ReadServices.GetRange(APIDataFile, "", APICredentials)
        Catch ex As Exception
            sX = "No Linked Accounts found"
            iMsgR = MsgBox(sX)
            Okay = False
            Exit Sub
        End Try
        For Each LinkedAccount In APILinkedAccounts.Items
            sX = LinkedAccount.Description
            ' Each linked account is handled in its own Try so one with no account attached is
            ' skipped without stopping the loop.
            Try
                sX1 = LinkedAccount.Account.UID.ToString
                ' The account's role is recognised by a substring of its description; when several
                ' descriptions match the same test, the last one read wins.
                If InStr(sX, "TrackingRec") > 0 Then CompanyInfo.LinkedReceivablesAcCode = LinkedAccount.Account.DisplayID
                If InStr(sX, "TrackingPay") > 0 Then CompanyInfo.LinkedPayablesAcCode = LinkedAccount.Account.DisplayID
                If InStr(sX, "CustomerDeposits") > 0 Then CompanyInfo.LinkedReceivablesDepositsAcCode = LinkedAccount.Account.DisplayID
                If InStr(sX, "SalesAccountDiscounts") > 0 Then CompanyInfo.LinkedReceivablesDiscountsAcCode = LinkedAccount.Account.DisplayID
                If InStr(sX, "SalesAccountFreight") > 0 Then CompanyInfo.LinkedReceivablesFreightAcCode = LinkedAccount.Account.DisplayID
                If InStr(sX, "SupplierDeposits") > 0 Then CompanyInfo.LinkedPayablesDepositsAcCode = LinkedAccount.Account.DisplayID
                ' Any description containing "Discounts" is taken as the payables discount account
                ' unless it is the sales discounts one, which was handled on the line above.
                If InStr(sX, "Discounts") > 0 And InStr(sX, "SalesAccountDiscounts") = 0 Then CompanyInfo.LinkedPayablesDiscountsAcCode = LinkedAccount.Account.DisplayID
                If InStr(sX, "Current") > 0 Then CompanyInfo.LinkedCurrentEarningsAcCode = LinkedAccount.Account.DisplayID
                If InStr(sX, "Retained") > 0 Then CompanyInfo.LinkedRetainedEarningsAcCode = LinkedAccount.Account.DisplayID
            Catch ex As Exception
            End Try
        Next LinkedAccount
        RecCount = RecCount + 1
        If NewDataSource Then
            Progress.PBar.Value = RecCount
            System.Windows.Forms.Application.DoEvents()
        End If

        '==================================================================================================
        LinkedAccountsRead = True

        If UsingForeignCurrency Then

            If APIDriver Then

            Else

            End If

        End If

        'Get date format from Regional & Language option in user's system.
        'Save the current system default locale ID to this routine
        lPrev = GetSystemDefaultLCID()
        'Now get the locale info for short date
        Y = UCase(GetLocaleString(LOCALE_SSHORTDATE))
        ' Only patterns starting with D are checked: "D/MM/YYYY" prompts the user, "DD/MM/YYYY"
        ' passes, and month-first patterns such as "M/D/YYYY" are not prompted here.
        If Left(Y, 1) = "D" And Y <> "DD/MM/YYYY" Then
            sX = "This software requires your Windows Date format To be 'dd/MM/yyyy' " & vbCr
            sX = sX & "Currently set to " & Y & "    If you want to change it yourself ... " & vbCr & vbCr
            sX = sX & "   use Settings / Control Panel / Regional Settings / Customise / Date " & vbCr
            sX = sX & "   and change the short date format to 'dd/MM/yyyy'  (ie two 'd's)" & vbCr & vbCr
            sX = sX & "Would you like this software to change it now ? " & vbCr
            iMsgR = MsgBox(sX, MsgBoxStyle.YesNo, "Date Format Error")
            If iMsgR = MsgBoxResult.Yes Then
                ' Writes the day-first pattern and then broadcasts a setting change so open
                ' windows read the new value.
                SetLocaleInfo(lPrev, LOCALE_SSHORTDATE, "dd/MM/yyyy")
                PostMessage(HWND_BROADCAST, WM_SETTINGCHANGE, 0, 0)
            Else
            End If
        End If

        RecCount = RecCount + 1
        If NewDataSource Then
            Progress.PBar.Value = RecCount
            System.Windows.Forms.Application.DoEvents()
        End If

        ' Lorlaro is a flag where -1 is on and 0 is off; when it is on, UniqueFileID is replaced
        ' below by a fixed value so every data file name uses that value.
        If APIDriver Then
            Lorlaro = 0
            If InStr(UCase(ReportCompany), "LORLARO") > 0 Then Lorlaro = -1
            ' Compares against a serial made of twelve zero characters.
            If CompanySerialNumber = New String("0", 12) Then Lorlaro = -1
            sX = CompanySerialNumber
            ' A serial starting with 61 turns the flag back off even if the company name matched
            ' above.
            If Left(sX, 2) = "61" Or Left(sX, 2) = "61" Then Lorlaro = 0
        Else
            If UCase(CompanySerialNumber) = "QAZWSXEDCRFV" Then Lorlaro = -1 Else Lorlaro = 0
        End If

        If Lorlaro Then UniqueFileID = "HXCW1234"
        ' Each data file name embeds UniqueFileID, for example
        ' "MBDataSet-BestClubInc61234567.Txt", so each company file gets its own set of text files
        ' in SystemFilePath.
        AssociatesFileName = "MBAssociates-" & UniqueFileID & ".Txt"
        DataSetFileName = "MBDataSet-" & UniqueFileID & ".Txt"
        DataBaseFileName = "MBDataBase-" & UniqueFileID & ".Txt"
        GroupsFileName = "MBGroups-" & UniqueFileID & ".Txt"
        ItemsFileName = "MBItems-" & UniqueFileID & ".Txt"
        RenewalsFileName = "MBRenewals-" & UniqueFileID & ".Txt"
        EventsFileName = "MBEvents-" & UniqueFileID & ".Txt"

        ' If an events file exists and no groups file does, the events file is renamed to the
        ' groups name; an existing groups file is never overwritten.
        X = SystemFilePath & "\" & EventsFileName
        If FileExist(X, GotError) Then
            X = SystemFilePath & "\" & GroupsFileName
            If Not FileExist(X, GotError) Then
                Rename(SystemFilePath & "\" & EventsFileName, SystemFilePath & "\" & GroupsFileName)
            End If
        End If
        '===========================================================================================
        MaxExcludeSub = 20
        TotExcludeSub = 0
        ' ExcludeMemberType is sized to 21 entries (0 to 20) with none in use yet.
        ReDim ExcludeMemberType(MaxExcludeSub)
        ' Both reads depend on DataSetFileName and DataBaseFileName set above, so they cannot move
        ' before the file names are built.
        Call ReadDataSet()
        Call ReadTheDataBaseFile()

        lPrev = GetSystemDefaultLCID()
        'Now get the locale info for short date
        Y = UCase(GetLocaleString(LOCALE_SSHORTDATE))
        ' Any pattern starting with M counts as month-first; everything else, including year-first
        ' patterns such as "YYYY-MM-DD", is treated as DMY.
        If Left(Y, 1) = "M" Then
            WinDateFormat = "MDY"
        Else
            WinDateFormat = "DMY"
        End If
        ' The cached-data flags are cleared so lists from a previous company file are reread from
        ' the new one.
        CategoriesHaveBeenRead = False
        CustomersHaveBeenRead = False
        CustomersExtraRead = False
        CredentialsinMemory = False
        InvoiceListHasBeenRead = False
        ItemshaveBeenRead = False
        JobsHaveBeenRead = False
        IncludeExcludedMembers = False
        ResetCustomLists()
        TotListSub = 0
        MaxListSub = 0
        ReDim CustomListID(MaxListSub)
        ReDim CustomListText(MaxListSub)
        ReDim CustomListNbr(MaxListSub)
        ReDim CustomListName(MaxListSub)
        ReDim CustomListType(MaxListSub)
        GotCompanyInfo = True
    End Sub

    ''' <summary>
    ''' Marks all custom lists as unread and shrinks their five parallel arrays to one unused
    ''' element at index 0, so they can be refilled from scratch.
    ''' </summary>
    Public Sub ResetCustomLists()
        CustomListsRead = False
        CustomListsCustomerLoaded = False
        CustomListsSupplierLoaded = False
        CustomListsItemLoaded = False
        MaxListSub = 0
        TotListSub = 0
        ReDim CustomListID(MaxListSub)
        ReDim CustomListText(MaxListSub)
        ReDim CustomListNbr(MaxListSub)
        ReDim CustomListName(MaxListSub)
        ReDim CustomListType(MaxListSub)
    End Sub

    ''' <summary>
    ''' Entries are stored from index TotLinkedTaxSub + 1 onward, so the count the caller passes in
    ''' decides where the first code lands; slot 0 of each array is not filled here. On return both
    ''' ByRef arguments hold the final count and capacity.
    ''' </summary>
    Public Sub ReadTaxCodes(ByRef TotLinkedTaxSub As Short, ByRef MaxLinkedTaxSub As Short)
        ' The parallel arrays start with 21 slots (0 to 20) and are cleared by ReDim, so earlier
        ' tax data is discarded before reading.
        MaxLinkedTaxSub = 20
        ReDim GSTCodeObjUID(MaxLinkedTaxSub)
        ReDim GSTCodeUID(MaxLinkedTaxSub)
        ReDim GSTCode(MaxLinkedTaxSub)
        ReDim GSTCollectedID(MaxLinkedTaxSub)
        ReDim GSTCollectedAcCode(MaxLinkedTaxSub)
        ReDim GSTPaidID(MaxLinkedTaxSub)
        ReDim GSTPaidAcCode(MaxLinkedTaxSub)
        ReDim GSTRate(MaxLinkedTaxSub)
        '==================================================================================================


        Dim APITaxService As New MYOB.AccountRight.SDK.Services.GeneralLedger.TaxCodeService(APIConfig, Nothing, APITokens)
        Dim APITaxes As MYOB.AccountRight.SDK.Contracts.Version2.PagedCollection(Of MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.TaxCode)
        Dim APITax As MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger.TaxCode

        Try
            ' On failure the routine ends with Okay False and leaves TaxCodesRead and GSTCodes as
            ' they were.
            APITaxes = APITaxService.GetRange(APIDataFile, "", APICredentials)
        Catch ex As Exception
            sX = "No Linked Accounts found"
            Okay = False
            Exit Sub
        End Try

        For Each APITax In APITaxes.Items
            XLong = 0
            CrtObjUID = APITax.UID 'Update tax code object UID from API.
            sCrtUID = APITax.UID.ToString
            sTaxCode = APITax.Code 'Update tax code string from API.
            sTaxDescr = APITax.Description

            sX = APITax.Type.ToString
            ' A tax code with no collected account makes DisplayID fail on a missing object, so
            ' the code is recorded with an empty account.
            Try
                sCollUID = APITax.TaxCollectedAccount.DisplayID
            Catch ex As Exception
                sCollUID = ""
            End Try
            Try
                sPaidUID = APITax.TaxPaidAccount.DisplayID 'Update tax code liability accounts from API.
            Catch ex As Exception
                sPaidUID = ""
            End Try
            Try
                XDouble = APITax.Rate
            Catch ex As Exception
                XDouble = 0.0#
            End Try
            ' Copies the module fields just set into the next array slot, growing the arrays when
            ' needed.
            API_LoadTaxCodes(TotLinkedTaxSub, MaxLinkedTaxSub)
        Next
        ' GSTCodes ends up as the highest index filled, which equals the number of codes read when
        ' the count started at 0.
        GSTCodes = TotLinkedTaxSub
        TaxCodesRead = True

    End Sub

    ''' <summary>
    ''' Shares state with ReadTaxCodes: it reads the module fields set for the current tax code and
    ''' needs the arrays already sized by ReadTaxCodes.
    ''' </summary>
    Private Sub API_LoadTaxCodes(ByRef TotLinkedTaxSub As Short, ByRef MaxLinkedTaxSub As Short)
        TotLinkedTaxSub = TotLinkedTaxSub + 1
        ' The arrays grow in steps of 10 when full: with the first 20 slots used, the 21st code
        ' raises the capacity to 30 and keeps the stored entries.
        If TotLinkedTaxSub > MaxLinkedTaxSub Then
            MaxLinkedTaxSub = MaxLinkedTaxSub + 10
            ReDim Preserve GSTCodeObjUID(MaxLinkedTaxSub)
            ReDim Preserve GSTCodeUID(MaxLinkedTaxSub)
            ReDim Preserve GSTCode(MaxLinkedTaxSub)
            ReDim Preserve GSTCollectedID(MaxLinkedTaxSub)
            ReDim Preserve GSTCollectedAcCode(MaxLinkedTaxSub)
            ReDim Preserve GSTPaidID(MaxLinkedTaxSub)
            ReDim Preserve GSTPaidAcCode(MaxLinkedTaxSub)
            ReDim Preserve GSTRate(MaxLinkedTaxSub)
        End If
        GSTCodeObjUID(TotLinkedTaxSub) = CrtObjUID 'UPdate tax code object UID from API. (GST Object)
        GSTCodeUID(TotLinkedTaxSub) = sCrtUID 'Update tax code UID from API.
        GSTCode(TotLinkedTaxSub) = sTaxCode   'Update tax code string from API.
        GSTCollectedID(TotLinkedTaxSub) = lCollID 'Update tax code Coll code from API.
        GSTCollectedAcCode(TotLinkedTaxSub) = sCollUID 'Update tax code liability account from API.
        ' For a country of "USA" the paid ID and account are not written, so those slots keep
        ' their cleared defaults.
        If UserCountry <> "USA" Then GSTPaidID(TotLinkedTaxSub) = lPaidID
        If UserCountry <> "USA" Then GSTPaidAcCode(TotLinkedTaxSub) = sPaidUID
        GSTRate(TotLinkedTaxSub) = XDouble ' Update tax code rate from API.
    End Sub

    ''' <summary>
    ''' Reads a locale item for the system default locale and returns it in upper case, or an empty
    ''' string if the call fails.
    ''' </summary>
    Public Function GetLocaleString(ByVal lLocaleNum As Integer) As String

        Dim SIZE As String
        Dim lptStr As String
        Dim lRet As Integer

        'Give our return string a default value
        GetLocaleString = ""

        'Get the size of the return string
        SIZE = 256
        'Create a string containing the correct number of NULL characters (i.e. 256)
        lptStr = New String(Chr(0), CShort(SIZE))
        'Pass the string in lptStr to the API function and save the return value in lRet
        lRet = GetLocaleInfo(LOCALE_SYSTEM_DEFAULT, lLocaleNum, lptStr, SIZE)
        ' The returned count includes the terminating null, so one less is kept: "dd/MM/yyyy"
        ' gives 11 and the result is the 10 characters "DD/MM/YYYY".
        If lRet > 0 Then
            'If the return value from the call is greater than zero the call was successful.
            'The value in lRet represents the number of characters copied
            GetLocaleString = UCase(Left(lptStr, lRet - 1))
        Else
            'If the call returns 0 the call failed, just return an empty string
            GetLocaleString = ""
        End If

    End Function

    ''' <summary>
    ''' Reads the data set settings file line by line into the program's settings, first writing a
    ''' template file of empty settings if the name is empty or the file is missing.
    ''' </summary>
    Public Sub ReadDataSet()
        ' CardFormat is reset before reading so card format lines from a previous company file do
        ' not remain.
        ReDim CardFormat(2, MaxCardFormatRec)
        If DebugMode = "ON" Then N = MsgBox("Starting to read Dataset", MsgBoxStyle.OkCancel)

        Dim DSNeedsChecking As Boolean = False
        If DataSetFileName = "" Then DSNeedsChecking = True
        Dim xx As String = SystemFilePath & "\" & DataSetFileName
        If Not FileExist(xx, GotError) Then DSNeedsChecking = True
        If DSNeedsChecking = True Then
            ' The template holds one "DS-" line per setting with an empty value, the card type set
            ' to C, and six "CF-" lines giving a default card layout, all of which
            ' GetDataSetValues later reads.
            FileOpen(1, SystemFilePath & "\" & DataSetFileName, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            PrintLine(1, "DS-CompanyName=")
            PrintLine(1, "DS-CardType=C")
            PrintLine(1, "DS-CustAssocFieldBox=")
            PrintLine(1, "DS-DefinedCustBox1Name=")
            PrintLine(1, "DS-DefinedCustBox1Nbr=")
            PrintLine(1, "DS-DefinedCustBox2Name=")
            PrintLine(1, "DS-DefinedCustBox2Nbr=")
            PrintLine(1, "DS-DefinedCustBox3Name=")
            PrintLine(1, "DS-DefinedCustBox3Nbr=")
            PrintLine(1, "DS-DefinedCustFld1Name=")
            PrintLine(1, "DS-DefinedCustFld1Nbr=")
            PrintLine(1, "DS-DefinedCustFld2Name=")
            PrintLine(1, "DS-DefinedCustFld2Nbr=")
            PrintLine(1, "DS-DefinedCustFld3Name=")
            PrintLine(1, "DS-DefinedCustFld3Nbr=")
            PrintLine(1, "DS-DefinedItemBox1Name=")
            PrintLine(1, "DS-DefinedItemBox1Nbr=")
            PrintLine(1, "DS-DefinedItemBox2Name=")
            PrintLine(1, "DS-DefinedItemBox2Nbr=")
            PrintLine(1, "DS-DefinedItemBox3Name=")
            PrintLine(1, "DS-DefinedItemBox3Nbr=")
            PrintLine(1, "DS-DefinedItemFld1Name=")
            PrintLine(1, "DS-DefinedItemFld1Nbr=")
            PrintLine(1, "DS-DefinedItemFld2Name=")
            PrintLine(1, "DS-DefinedItemFld2Nbr=")
            PrintLine(1, "DS-DefinedItemFld3Name=")
            PrintLine(1, "DS-DefinedItemFld3Nbr=")
            PrintLine(1, "DS-DefinedMemberID=")
            PrintLine(1, "DS-HandicapFldNbr=")
            PrintLine(1, "DS-IdentifierGroup1Hdg=")
            PrintLine(1, "DS-IdentifierGroup2Hdg=")
            PrintLine(1, "DS-IdentifierGroup3Hdg=")
            PrintLine(1, "DS-IdentifierGroup4Hdg=")
            PrintLine(1, "DS-IdentifierGroup5Hdg=")
            PrintLine(1, "DS-IdentifierGroup6Hdg=")
            PrintLine(1, "DS-IdentifierGroup1Txt=")
            PrintLine(1, "DS-IdentifierGroup2Txt=")
            PrintLine(1, "DS-IdentifierGroup3Txt=")
            PrintLine(1, "DS-IdentifierGroup4Txt=")
            PrintLine(1, "DS-IdentifierGroup5Txt=")
            PrintLine(1, "DS-IdentifierGroup6Txt=")
            PrintLine(1, "DS-ItemMemberListBox=")
            PrintLine(1, "DS-MemberBoxNbr=")
            PrintLine(1, "DS-MemberSequence=")
            PrintLine(1, "DS-RenewalFieldNbr=")
            PrintLine(1, "DS-RenewalItemListNbr=")
            PrintLine(1, "DS-SelectedFormat=")
            PrintLine(1, "CF-Membership Card~<<Organisation Name>>")
            PrintLine(1, "CF-Membership Card~This is to certify that")
            PrintLine(1, "CF-Membership Card~<<Member Name>>")
            PrintLine(1, "CF-Membership Card~is a <<Member Type>>")
            PrintLine(1, "CF-Membership Card~Valid until <<Date Entered>>")
            PrintLine(1, "CF-Membership Card~<<Member ID>>")
            FileClose(1)
        End If

        FileOpen(1, SystemFilePath & "\" & DataSetFileName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        ' The first line is read and discarded, so the company name line never reaches
        ' GetDataSetValues.
        If Not EOF(1) Then sX = LineInput(1)
        ' Each of these lines does the same as the loop below, stopping quietly at end of file, so
        ' in effect every line after the first is passed to GetDataSetValues in file order.
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)

        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)

        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)

        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)
        If Not EOF(1) Then sX = LineInput(1) : GetDataSetValues(sX)

        Do Until EOF(1)
            sX = LineInput(1) : GetDataSetValues(sX)
        Loop
        FileClose(1)
        N = MemberBoxNbr

        ' Any name left empty and any number left 0 after reading gets a default, so box 1 becomes
        ' "Custom List 1" with number 1, box 2 "Custom List 2" with number 2, and so on.
        If DefinedCustBox1Name = "" Then DefinedCustBox1Name = "Custom List 1"
        If DefinedCustBox1Nbr = 0 Then DefinedCustBox1Nbr = 1
        If DefinedCustBox2Name = "" Then DefinedCustBox2Name = "Custom List 2"
        If DefinedCustBox2Nbr = 0 Then DefinedCustBox2Nbr = 2
        If DefinedCustBox3Name = "" Then DefinedCustBox3Name = "Custom List 3"
        If DefinedCustBox3Nbr = 0 Then DefinedCustBox3Nbr = 3

        If DefinedCustFld1Name = "" Then DefinedCustFld1Name = "Custom Field 1"
        If DefinedCustFld1Nbr = 0 Then DefinedCustFld1Nbr = 1
        If DefinedCustFld2Name = "" Then DefinedCustFld2Name = "Custom Field 2"
        If DefinedCustFld2Nbr = 0 Then DefinedCustFld2Nbr = 2
        If DefinedCustFld3Name = "" Then DefinedCustFld3Name = "Custom Field 3"
        If DefinedCustFld3Nbr = 0 Then DefinedCustFld3Nbr = 3

        If DefinedItemBox1Name = "" Then DefinedItemBox1Name = "Custom List 1"
        If DefinedItemBox1Nbr = 0 Then DefinedItemBox1Nbr = 1
        If DefinedItemBox2Name = "" Then DefinedItemBox2Name = "Custom List 2"
        If DefinedItemBox2Nbr = 0 Then DefinedItemBox2Nbr = 2
        If DefinedItemBox3Name = "" Then DefinedItemBox3Name = "Custom List 3"
        If DefinedItemBox3Nbr = 0 Then DefinedItemBox3Nbr = 3

        If DefinedItemFld1Name = "" Then DefinedItemFld1Name = "Custom Field 1"
        If DefinedItemFld1Nbr = 0 Then DefinedItemFld1Nbr = 1
        If DefinedItemFld2Name = "" Then DefinedItemFld2Name = "Custom Field 2"
        If DefinedItemFld2Nbr = 0 Then DefinedItemFld2Nbr = 2
        If DefinedItemFld3Name = "" Then DefinedItemFld3Name = "Custom Field 3"
        If DefinedItemFld3Nbr = 0 Then DefinedItemFld3Nbr = 3

        If DebugMode = "ON" Then N = MsgBox("Finished reading Dataset", MsgBoxStyle.OkCancel)
    End Sub

    ''' <summary>
    ''' Clears the data field and data member arrays to one unused element each, then passes every
    ''' line of the database file to AssignDataBaseValues; if the file does not exist the arrays
    ''' stay empty.
    ''' </summary>
    Public Sub ReadTheDataBaseFile()
        TotDataFieldSub = 0
        MaxDataFieldSub = 0
        ReDim DataFieldID(MaxDataFieldSub)
        ReDim DataFieldName(MaxDataFieldSub)
        ReDim DataFieldType(MaxDataFieldSub)
        ReDim DataFieldValues(MaxDataFieldSub)

        TotDataMemberSub = 0
        MaxDataMemberSub = 0
        ReDim DataMemberCardUID(MaxDataMemberSub)
        ReDim DataMemberFieldID(MaxDataMemberSub)
        ReDim DataMemberData(MaxDataMemberSub)

        Dim xx As String = SystemFilePath & "\" & DataBaseFileName
        If Not FileExist(xx, GotError) Then
        Else
            FileOpen(1, SystemFilePath & "\" & DataBaseFileName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Do Until EOF(1)
                sX = LineInput(1)
                AssignDataBaseValues(sX)
            Loop
            FileClose(1)
        End If
    End Sub

    ''' <summary>
    ''' Returns the computer name up to the first null that GetComputerNameA writes after it; if the
    ''' call fails an error is raised carrying the Win32 error code.
    ''' </summary>
    Public Function ComputerName() As String
        Dim strPathString As String = ""
        Dim strBuffer As String
        Dim lngBufferLen As Integer, lngX As Integer

        strBuffer = Space(255)
        lngBufferLen = 255

        lngX = GetComputerName(strBuffer, lngBufferLen)

        If lngX Then
            strPathString = Left(strBuffer, InStr(strBuffer, vbNullChar) - 1)
        Else
            Err.Raise(Err.LastDllError, , "A system call returned an error code of " & Err.LastDllError)
        End If

        ComputerName = strPathString

    End Function

    ''' <summary>
    ''' Encodes each character as a length digit followed by base-93 characters from "!" (code 33)
    ''' upward. For "A" (65): 256 - 65 + 99 = 290; with a random factor of 12 the product is 3480;
    ''' the factor's two digits are spliced into the middle to give 341280; in base 93 that is 39,
    ''' 42, 63, which with 33 added gives "HK`", so the output is "3HK`".
    ''' </summary>
    Public Function Encrypt(ByVal StringToEncrypt As String) As String
        ' Any error is cleared and execution resumes at the next statement, so a failing character
        ' can leave a partial or skipped result instead of stopping the function.
        On Error GoTo ErrHandler
        Dim SaveCursor As Object
        SaveCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim Loop1 As Double, Exponent As Short, Key As String, ASCIICode As Short, ASCIIPlusScramble As Short
        Dim ReverseComplement As Short, LengthOfEachLetter As Double, Chr1$
        Encrypt = ""
        For Loop1 = 1 To Len(StringToEncrypt)
            Randomize()
            ' The factor is a random whole number from 10 to 28, always two digits, which is why
            ' the splice below and Decrypt can take exactly two digits for it. For codes 0 to 255
            ' the product is always four digits (1000 to 9940), so the spliced value always has
            ' six digits.
            Exponent = Int((19 * Rnd()) + 10)
            Key$ = Mid(StringToEncrypt, Loop1, 1)
            ASCIICode = Asc(Key$)
            ASCIIPlusScramble = 256 - ASCIICode
            ReverseComplement = ASCIIPlusScramble + 99
            LengthOfEachLetter = ReverseComplement * Exponent
            LengthOfEachLetter = CDbl(Mid(LengthOfEachLetter, 1, 2) & CStr(Exponent) & Mid(LengthOfEachLetter, 3, 2))
            Dim Loop2 As Short, EncryptedLetter As String, Exponent1 As Short
            For Loop2 = 0 To 5
                ' Finds the highest power of 93 not larger than the value; the six-digit values
                ' here give three or four output characters.
                If (LengthOfEachLetter / (93 ^ Loop2)) >= 1 Then Exponent1 = Loop2
            Next Loop2
            EncryptedLetter = ""
            For Loop2 = Exponent1 To 0 Step -1
                EncryptedLetter = EncryptedLetter & Chr(Int(LengthOfEachLetter / (93 ^ Loop2)) + 33)
                LengthOfEachLetter = LengthOfEachLetter Mod (93 ^ Loop2)
            Next Loop2
            ' The character count is written as one digit in front of each group so Decrypt knows
            ' how far to read.
            Encrypt = Encrypt & Len(EncryptedLetter) & EncryptedLetter
        Next Loop1
        System.Windows.Forms.Cursor.Current = SaveCursor
        Exit Function
ErrHandler:
        Dim X As Integer
        X = Err.Number
        Err.Clear()
        Resume Next
    End Function

    ''' <summary>
    ''' Reverses Encrypt group by group: reads the one-digit length, rebuilds the base-93 value,
    ''' splits out the factor and product, and inverts the arithmetic. For "3HK`": 39 * 8649 + 42 *
    ''' 93 + 63 = 341280, digits 3 and 4 give the factor 12, digits 1, 2, 5 and 6 give 3480, 3480 /
    ''' 12 = 290, 290 - 99 = 191, and 256 - 191 = 65, which is "A".
    ''' </summary>
    Public Function Decrypt(ByVal StringToDecrypt As String) As String
        On Error GoTo ErrHandler
        Dim SaveCursor As Object
        SaveCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim Loop1 As Double, Plus1 As Short, LengthOfEach As String
        Dim LengthOfEachLetter As Double, Loop2 As Short
        Dim Times93 As Short, Exponent As Short, DeScrambledLetters As Short
        Dim DEComplement As Short
        Decrypt = ""
        ' Loop1 is moved past each group's characters inside the loop, and the For step then skips
        ' to the next length digit.
        For Loop1 = 1 To Len(StringToDecrypt)
            Plus1 = Mid(StringToDecrypt, Loop1, 1)
            LengthOfEach = Mid(StringToDecrypt, Loop1 + 1, Plus1)
            LengthOfEachLetter = 0
            For Loop2 = 1 To Len(LengthOfEach)
                LengthOfEachLetter = LengthOfEachLetter + (((Asc(Mid(LengthOfEach, Loop2, 1))) - 33) * (93 ^ (Len(LengthOfEach) - Loop2)))
            Next Loop2
            Exponent = CShort(Mid(LengthOfEachLetter, 3, 2))
            Times93 = CShort(Mid(LengthOfEachLetter, 1, 2) & Mid(LengthOfEachLetter, 5, 2))
            DeScrambledLetters = Times93 / Exponent
            DEComplement = (DeScrambledLetters - 99)
            Decrypt = Decrypt & Chr(256 - DEComplement)
            Loop1 = Loop1 + Plus1
        Next Loop1
        System.Windows.Forms.Cursor.Current = SaveCursor
        Exit Function
ErrHandler:
        Dim X As Integer
        X = Err.Number
        Err.Clear()
        Resume Next
    End Function

    ''' <summary>
    ''' Returns True only when Windows reports the process as running under WOW64, that is 32-bit
    ''' code on 64-bit Windows; if kernel32 has no IsWow64Process export, False is returned.
    ''' </summary>
    Public Function Is64bit() As Boolean
        Dim ProcAddress As Integer
        Dim IsWow64 As Boolean = False
        ' The export is looked up first so the direct call is made only where the function exists.
        ProcAddress = GetProcAddress(GetModuleHandle("kernel32"), "IsWow64Process")
        If ProcAddress > 0 Then IsWow64Process(GetCurrentProcess(), IsWow64)
        Return IsWow64
    End Function

End Module
