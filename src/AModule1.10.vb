' Saves the program's settings to WelnoVia.Ini in ProgramDataFolder, one key=value line per
' setting, taken from module-level variables of this partial module. The API connection values
' come first, then general options, label layout values, the preset lines and the financial member
' types. The preset and member type sections are repeated lines driven by their counts. Calling
' WriteINIFile with RetainPW off also clears APIPassword in memory, so code that still needs the
' password must read it before the save.
Option Strict Off
Option Explicit On

Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.File
Imports MYOB.AccountRight.SDK.Services.Company
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Communication
Imports MYOB.AccountRight.SDK.Extensions
Imports MYOB.AccountRight.SDK.Services.Contact.Contact
Imports MYOB.AccountRight.SDK.Services.Sale.Invoice
Imports MYOB.AccountRight.SDK.Services.GeneralLedger.Account


Imports Image = System.Drawing.Image

Partial Module AModule1

    ''' <summary>
    ''' Connection settings used by the rest of the module; WriteINIFile writes each of them as its
    ''' own key. APIPassword is the only one it changes.
    ''' </summary>
    Public APIUsername As String, APIUserID As String, APIPassword As String, APIRemote As String,
    APILocation As String, APIServerName As String, APIFileUID As String


    ''' <summary>
    ''' Rewrites the whole settings file from the current in-memory values, so any setting not
    ''' printed here is lost from the file on the next save.
    ''' </summary>
    Public Sub WriteINIFile()
        Dim MyPassword = ""
        Dim MyRemote = ""

        ' With RetainPW off, the password is wiped from memory as well as from disk, and
        ' MyPassword stays empty, so the file gets "APIPassword=" with no value.
        If Not RetainPW Then
            APIPassword = ""
        Else
            ' Only the encrypted form is written; the plain APIPassword variable itself is left
            ' unchanged.
            MyPassword = MYOBODBC.Encrypt(APIPassword)
        End If

        ' OpenMode.Output creates the file or truncates an existing one. The fixed file number 1
        ' must not already be in use by another open file when this runs.
        FileOpen(1, ProgramDataFolder & "\WelnoVia.Ini", OpenMode.Output)
        ' Key names are what the file is read back by, and several differ from their variables
        ' (DateFromKeys, InvoiceODBC, RunMode, SubscrCodes). Renaming a variable
        ' must not change its key.
        PrintLine(1, "APILocation=" & APILocation)
        PrintLine(1, "APIFileUID=" & APIFileUID)
        PrintLine(1, "APIUserName=" & APIUsername)
        PrintLine(1, "APIUserID=" & APIUserID)
        ' Written as MyPassword rather than APIPassword, so the key holds either the encrypted
        ' text or nothing.
        PrintLine(1, "APIPassword=" & MyPassword)
        PrintLine(1, "APIRemote=" & APIRemote)
        PrintLine(1, "APIServerName=" & APIServerName)

        PrintLine(1, "AskForBackup=" & CStr(AskForBackup))
        PrintLine(1, "BodyFont=" & CStr(BodyFont))
        PrintLine(1, "CardsIncludeType=" & CStr(CardsIncludeType))
        PrintLine(1, "CardsIncludeMemberNumber=" & CStr(CardsIncludeMemberNumber))
        PrintLine(1, "CardsIncludePhone=" & CStr(CardsIncludePhone))
        PrintLine(1, "CardsIncludeOrganisation=" & CStr(CardsIncludeOrganisation))
        PrintLine(1, "CardsPrint=" & CStr(CardsPrint))
        PrintLine(1, "CardsSavetoFile=" & CStr(CardsSavetoFile))
        PrintLine(1, "CardsIncludeQR=" & CStr(CardsIncludeQR))
        PrintLine(1, "CardsIncludeText=" & CStr(CardsIncludeText))
        PrintLine(1, "CardsQRIncludeNameOnly=" & CStr(CardsQRIncludeNameOnly))

        ' Val reads only the leading number of the value, so "30 days" is written as 30 and text
        ' that starts with no digits is written as 0.
        PrintLine(1, "CheckRecentlyInvoiced=" & CStr(Val(CheckRecentlyInvoiced)))
        PrintLine(1, "CompanyAbbrev=" & CompanyAbbrev)
        PrintLine(1, "CredentialOption=" & CStr(CredentialOption))
        PrintLine(1, "CurrentYear=" & CStr(CurrentYear))
        PrintLine(1, "DataLocnBirth=" & DataLocnBirth)
        PrintLine(1, "DataLocnMarriage=" & DataLocnMarriage)
        PrintLine(1, "DataLocnDeath=" & DataLocnDeath)
        PrintLine(1, "DateFromKeys=" & CStr(DatefromKeys))
        PrintLine(1, "DebugMode=" & DebugMode)
        PrintLine(1, "DefaultJob=" & DefaultJob)
        PrintLine(1, "DSName=" & DSName)
        PrintLine(1, "ExcelFile=" & CStr(ExcelFile))
        PrintLine(1, "ExcelNotePath=" & ExcelNotePath)
        PrintLine(1, "ExcelNoteFile=" & ExcelNoteFile)
        PrintLine(1, "FieldCol=" & CStr(FieldCol))
        PrintLine(1, "FirstMonth=" & CStr(FirstMonth))
        ' Str puts a leading space before non-negative numbers and always uses a period as the
        ' decimal point, whatever the culture; LTrim drops that space. For example, 2.5 becomes "
        ' 2.5" and then "2.5", and -3 stays "-3".
        PrintLine(1, "FirstMthIndex=" & LTrim(Str(FirstMthIndex)))
        PrintLine(1, "HeadingFont=" & CStr(HeadingFont))
        PrintLine(1, "IncludeAddress=" & CStr(IncludeAddress))
        PrintLine(1, "IncludeAssociates=" & CStr(IncludeAssociates))
        PrintLine(1, "IncludeContactName=" & CStr(IncludeContactName))
        PrintLine(1, "IncludeEmail=" & CStr(IncludeEmail))
        PrintLine(1, "IncludeList1=" & CStr(IncludeList1))
        PrintLine(1, "IncludeList2=" & CStr(IncludeList2))
        PrintLine(1, "IncludeList3=" & CStr(IncludeList3))
        PrintLine(1, "IncludeFld1=" & CStr(IncludeFld1))
        PrintLine(1, "IncludeFld2=" & CStr(IncludeFld2))
        PrintLine(1, "IncludeFld3=" & CStr(IncludeFld3))

        PrintLine(1, "IncludeSamples=" & CStr(IncludeSamples))
        PrintLine(1, "IncludeSplitDate=" & CStr(IncludeSplitDate))
        PrintLine(1, "IncludeSuffix=" & CStr(IncludeSuffix))
        PrintLine(1, "InvoiceDelivery=" & InvoiceDelivery)
        PrintLine(1, "InvoiceODBC=" & CStr(IncludeODBC))
        PrintLine(1, "InvoiceRecipient=" & InvoiceRecipient)
        PrintLine(1, "InvoiceType=" & InvoiceType)
        PrintLine(1, "InvoiceMethod=" & InvoiceMethod)
        PrintLine(1, "InvoiceRepeat=" & InvoiceRepeat)
        PrintLine(1, "ItemListFlag=" & ItemListFlag)
        PrintLine(1, "LastFromDate=" & LastFromDate)
        PrintLine(1, "LastToDate=" & LastToDate)
        PrintLine(1, "ListCol1=" & CStr(ListCol1))
        PrintLine(1, "ListCol2=" & CStr(ListCol2))
        PrintLine(1, "ListCol3=" & CStr(ListCol3))
        PrintLine(1, "LogoFile=" & LogoFile)
        PrintLine(1, "LogoHPercent=" & CStr(LogoHPercent))
        PrintLine(1, "LogoWPercent=" & CStr(LogoWPercent))
        PrintLine(1, "LogoPosn=" & LogoPosn)
        PrintLine(1, "LSLines=" & CStr(LSLines))
        PrintLine(1, "MaxMeetings=" & CStr(MaxMeetings))
        PrintLine(1, "MBGFormat=" & MBGFormat)
        PrintLine(1, "MemberLimit=" & CStr(MemberLimit))
        PrintLine(1, "MemberStatus=" & CStr(MemberStatus))
        PrintLine(1, "MemberTerm=" & CStr(MemberTerm))
        PrintLine(1, "MemberMeetings=" & CStr(MemberMeetings))
        PrintLine(1, "MyDot=" & CStr(MyDot))
        PrintLine(1, "MyDotChoice=" & MyDotChoice)
        PrintLine(1, "NewPageFlag=" & CStr(NewPageFlag))
        PrintLine(1, "OutputPath=" & OutputPath)
        PrintLine(1, "PDFPathFile=" & PDFPathFile)
        PrintLine(1, "POrderSource=" & POrderSource)
        PrintLine(1, "PrintAddress=" & CStr(PrintAddress))
        PrintLine(1, "PrintLogo=" & CStr(PrintLogo))
        PrintLine(1, "PrintToPrinter=" & CStr(PrintToPrinter))
        PrintLine(1, "PrintToFile=" & CStr(PrintToFile))
        PrintLine(1, "PTLines=" & CStr(PTLines))
        PrintLine(1, "QtyDecimals=" & CStr(QtyDecimals))
        PrintLine(1, "RegisteredToName=" & RegisteredToName)
        PrintLine(1, "RenewalFieldNbr=" & CStr(RenewalFieldNbr))
        PrintLine(1, "RenewalDaysPrior=" & RenewalDaysPrior)
        PrintLine(1, "ReportPrefix=" & ReportPrefix)
        PrintLine(1, "RetainPW=" & CStr(RetainPW))
        ' The value comes from sRunMode while the key is RunMode.
        PrintLine(1, "RunMode=" & sRunMode)
        PrintLine(1, "SelectGroups=" & CStr(SelectGroups))
        PrintLine(1, "SelectMembers=" & CStr(SelectMembers))
        PrintLine(1, "SeparateSalutation=" & CStr(SeparateSalutation))
        PrintLine(1, "ShowFiles=" & CStr(ShowFiles))
        PrintLine(1, "ShowLogin=" & CStr(ShowLogin))
        PrintLine(1, "SortByDate=" & CStr(SortbyDate))
        PrintLine(1, "SortByExpiry=" & CStr(SortByExpiry))
        PrintLine(1, "SortByJob=" & CStr(SortByJob))
        PrintLine(1, "SortByName=" & CStr(SortByName))
        PrintLine(1, "SortByGroupSequence=" & CStr(SortByGroupSequence))
        PrintLine(1, "SortByMemberSequence=" & CStr(SortByMemberSequence))
        PrintLine(1, "SortByMemberType=" & CStr(SortByMemberType))
        PrintLine(1, "SortByPostCode=" & CStr(SortByPostCode))
        PrintLine(1, "SortByNoteType=" & CStr(SortByNoteType))
        PrintLine(1, "SpacesforZeroes=" & CStr(SpacesforZeroes))
        PrintLine(1, "SplitNameAndAddress=" & CStr(SplitNameAndAddress))
        PrintLine(1, "SplitAddress=" & CStr(SplitAddress))
        PrintLine(1, "SplitGroup=" & SplitGroup)

        ' The subscription codes are written from a single string variable, SubscrCodeStr, under
        ' the shorter key SubscrCodes.
        PrintLine(1, "SubscrCodes=" & SubscrCodeStr)
        PrintLine(1, "SubscriptionDate=" & SubscriptionDate)
        PrintLine(1, "SubscriptionTerm=" & CStr(SubscriptionTerm))
        PrintLine(1, "SuppressColumnHdgs=" & CStr(SuppressColumnHdgs))
        PrintLine(1, "SuppressNoMember=" & CStr(SuppressNoMember))
        PrintLine(1, "Underline=" & CStr(Underline))
        PrintLine(1, "UseAddress=" & CStr(UseAddress))
        PrintLine(1, "UseColumns=" & CStr(UseColumns))
        PrintLine(1, "UseCustomLists=" & CStr(UseCustomLists))
        PrintLine(1, "UseDescription=" & CStr(UseDescription))
        PrintLine(1, "UseFieldNbr=" & CStr(UseFieldNbr))
        PrintLine(1, "UserKey=" & UserKey)
        PrintLine(1, "UserName=" & UserName)

        ' Each label geometry value goes through the same Str plus LTrim step as FirstMthIndex, so
        ' decimals are written with a period on any locale.
        PrintLine(1, "LblsPerRow=" & LTrim(Str(LblsPerRow)))
        PrintLine(1, "LblsPerCol=" & LTrim(Str(LblsPerCol)))
        PrintLine(1, "LblFontSize=" & LTrim(Str(LblFontSize)))
        PrintLine(1, "LblFontBold=" & LTrim(Str(LblFontBold)))
        PrintLine(1, "LblNameTab=" & LTrim(Str(LblNameTab)))
        PrintLine(1, "LblCodeGap=" & LTrim(Str(LblCodeGap)))
        PrintLine(1, "LblNameGap=" & LTrim(Str(LblNameGap)))
        PrintLine(1, "LblTopMargin=" & LTrim(Str(LblTopMargin)))
        PrintLine(1, "LblLeftMargin=" & LTrim(Str(LblLeftMargin)))
        PrintLine(1, "LblBottomMargin=" & LTrim(Str(LblBottomMargin)))
        PrintLine(1, "LblRowHeight=" & LTrim(Str(LblRowHeight)))
        PrintLine(1, "LblColWidth=" & LTrim(Str(LblColWidth)))
        ' Unlike the label values above it, this one uses CStr, so its formatting follows the
        ' current culture instead of Str's fixed period.
        PrintLine(1, "LblSpacerWidth=" & CStr(LblSpacerWidth))
        PrintLine(1, "LblAlignment=" & LblAlignment)
        PrintLine(1, "LblOrientation=" & LblOrientation)
        PrintLine(1, "LblLinesPerLabel=" & CStr(LblLinesPerLabel))
        PrintLine(1, "LblPrintOnePage=" & CStr(LblPrintOnePage))
        PrintLine(1, "LblSurnameFirst=" & CStr(LblSurnameFirst))
        PrintLine(1, "LblPrintTextFlag=" & CStr(LblPrintTextFlag))
        ' LTrim strips only leading spaces from the heading; trailing spaces are written as they
        ' are.
        PrintLine(1, "LblPrintHeading=" & LTrim(LblPrintHeading))
        ' PresetLines is written before the preset entries and is separate from TotPresetSub,
        ' which sets how many Preset lines follow.
        PrintLine(1, "PresetLines=" & CStr(PresetLines))

        ' Writes one line per preset, from 1 to TotPresetSub, as name, space, field, space, then Y
        ' and X joined by a comma. For example, name Title, field Name, Y 10 and X 20 give
        ' "Preset=Title Name 10,20". With TotPresetSub at 0, no Preset lines are written.
        For I = 1 To TotPresetSub
            PrintLine(1, "Preset=" & PresetFormatName(I) & " " & PresetFormatField(I) & " " & CStr(PresetFormatYPos(I)) _
            & "," & CStr(PresetFormatXPos(I)))
        Next I

        ' The count is written before the list. For example, 3 gives "FinancialMemberTypes=3"
        ' followed by three MemberType lines for entries 1 to 3, in array order.
        PrintLine(1, "FinancialMemberTypes=" & CStr(FinancialMemberTypes))
        For I = 1 To FinancialMemberTypes
            PrintLine(1, "MemberType=" & FinancialMemberType(I))
        Next
        ' Closing file number 1 flushes the text to disk and frees the number for other FileOpen
        ' calls.
        FileClose(1)

    End Sub


End Module
