' Declares the program's shared state as public module fields: option flags, running subscripts
' with Max and Tot counters, scratch dates, amounts and names, unsized arrays for lists read at
' run time, Word and Excel automation handles, AccountRight SDK objects, label layout values and
' an HTML Help binding. Module members are promoted to the enclosing namespace, so any project
' code reads and writes them by bare name, and each keeps its value for the life of the process
' unless it is reassigned. Array fields start as Nothing until ReDim sizes them. Option Strict Off
' lets values flow into these fields through conversions checked only at run time.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports MYOB.AccountRight.SDK
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Interaction

Partial Module AModule1

    ''' <summary>
    ''' Starts as Nothing and holds a single form reference shared across the whole process. Any
    ''' member access through it before something assigns it throws NullReferenceException. While
    ''' the field stays assigned, the form object it points to cannot be garbage collected.
    ''' </summary>
    Public fMainForm As MainF

    ''' <summary>
    ''' AcExchID and AcSub are Integer, so they can hold values up to 2,147,483,647. Copying either
    ''' into one of the Short fields here compiles under Option Strict Off, but it throws
    ''' OverflowException at run time once the value passes 32767.
    ''' </summary>
    Public AcExchID As Integer
    Public AcSub As Integer
    ''' <summary>
    ''' Boolean flags like these default to False, so a read that happens before any assignment sees
    ''' the option as off.
    ''' </summary>
    Public ActiveCustsOnly As Boolean
    Public ActiveItemsOnly As Boolean
    ''' <summary>
    ''' Short is used here as a flag type next to real Booleans. Under Option Strict Off, assigning
    ''' True to a Short stores -1 and False stores 0. A test written as = 1 therefore misses a value
    ''' that came from a Boolean, while &lt;&gt; 0 or a plain If catches both.
    ''' </summary>
    Public AllEntries As Short
    ''' <summary>
    ''' Decimal keeps base-10 fractions exact: 0.1 + 0.2 is exactly 0.3 here, whereas the same sum
    ''' in Double gives 0.30000000000000004.
    ''' </summary>
    Public AmtV As Decimal
    Public AnyYearOkay As Boolean
    Public ArySub As Integer
    Public AssocSub As Short
    Public AssociatesFileName As String
    Public AssociatesHaveBeenBuilt As Short
    Public AssociatesExclude As Short
    Public AssociatesInclude As Short
    Public BadDate As Short
    Public BadDateNoMessage As Short
    Public CalendarFrequency As Short
    ''' <summary>
    ''' Only String fields can be Nothing by default. Concatenation with &amp; treats Nothing as
    ''' empty text, but calling a method such as .Length on it throws NullReferenceException.
    ''' </summary>
    Public CalendarPeriod As String
    Public CardType As String
    Public CardsPrint As Short
    Public CardsSavetoFile As Short
    Public CardsIncludeType As Short
    Public CardsIncludeMemberNumber As Short
    Public CardsIncludeOrganisation As Short
    Public CardsIncludePhone As Short
    Public CardsIncludeQR As Short
    Public CardsIncludeText As Short
    Public CardsTitle As String
    Public CardsText As String
    Public CardsQRIncludeNameOnly As Short
    Public CardName As String
    Public CardPhoneNotRqd As Short
    Public CardSub As Short
    Public CardTestFlag As Short
    Public CardTypeTxt As String
    Public CatSub As Short
    ''' <summary>
    ''' This flag is Boolean, unlike the Short-typed "built" flag above it. If X Then still behaves
    ''' the same for both, because any nonzero Short converts to True.
    ''' </summary>
    Public CategoriesHaveBeenRead As Boolean
    Public ChangeControlCustomer As String
    Public ChangeControlCustomList As String
    Public CheckingOldINI As Boolean
    Public CheckRecentlyInvoiced As Short
    Public CheckZeroBalance As Short
    Public ChosenCostCentre As String
    Public ChosenJobCode As String
    Public Clearwater As Short
    Public Lorlaro As Short
    ''' <summary>
    ''' This is the only object field here with an initializer, so it is created in the module's
    ''' type initializer when the module is first touched. If that construction throws, every later
    ''' access to any field of this module fails with TypeInitializationException.
    ''' </summary>
    Public Printers As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterCollection
    Public CompanyFileName As String
    Public CompanyFileNumber As String
    Public CompanyFileVersion As String
    Public CompanyFileProduct As String
    Public CompanySerialNumber As String
    Public ConnectError As Short
    Public COSGroup1Ac As String
    Public COSGroup2Ac As String
    Public COSGroup1Name As String
    Public COSGroup2Name As String
    Public CostCentresReqd As Short
    Public CostCentresUsed As Short
    Public CredentialsinMemory As Short
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until ReDim sizes it. Reading an element,
    ''' .Length or UBound before that throws an exception.
    ''' </summary>
    Public CredentialTypeID() As Integer
    Public CredentialOption As Short
    Public CrtCardSub As Short
    Public CrtGroupTypeNbr As Short
    Public CrtMonthNbr As Short
    Public CrtSub As Short
    Public CSVFile As Boolean
    Public Currsn As String
    Public CurrentYear As Short
    Public CurrentGroup As String
    Public CustSub As Integer
    Public CustomerCustomList1Name As String
    Public CustomerCustomList2Name As String
    Public CustomerCustomList3Name As String
    Public CustomList1Name As String
    Public CustomList2Name As String
    Public CustomList3Name As String
    Public CustomListsChanged As Boolean
    Public CustomListsCustomerLoaded As Boolean
    Public CustomListsItemLoaded As Boolean
    Public CustomListsSupplierLoaded As Boolean
    Public CustomListsRead As Boolean
    Public CustomCustField1Name As String
    Public CustomCustField2Name As String
    Public CustomCustField3Name As String
    Public CustomItemField1Name As String
    Public CustomItemField2Name As String
    Public CustomItemField3Name As String
    Public CustomersChanged As Boolean
    Public CustomersHaveBeenRead As Boolean
    Public CustomersExtraRead As Boolean
    Public DSName As String
    Public DataFldSub As Short
    Public DataLocnBirth As String
    Public DataLocnMarriage As String
    Public DataLocnDeath As String
    Public DataMemberSub As Short
    ''' <summary>
    ''' Like every VB.NET array, this one is zero-based and ReDim takes the upper bound, not the
    ''' count. ReDim DataItems(5) gives six slots, indexed 0 to 5, so holding n items needs ReDim to
    ''' n - 1 or leaves a spare slot at n.
    ''' </summary>
    Public DataItems() As String
    Public DataBaseFileName As String
    Public DataSetFileName As String
    Public DatefromKeys As Short
    Public DBasePhone As String
    Public DBaseFax As String
    Public DBaseCountry As String
    Public DBaseVersion As String
    Public DebugMode As String
    Public DefaultPrinter As String
    Public Direction As String
    Public GroupsFileName As String
    Public EmailAll As Short
    Public EmailAddress As String
    Public EmailSubjectText As String
    Public EmailBodyText As String
    Public EmailAttachFile As Short
    Public EmailAttachment As String
    Public EmailFileType As String
    Public EmailMessage As String
    Public EmailTheFile As Short
    Public EmailPathName As String
    Public EmailFileName As String
    Public EndFinancialYear As String
    Public EscapeKeyPressed As Boolean
    ''' <summary>
    ''' These Event arrays are declared together but sized one by one. ReDim Preserve on one does
    ''' not resize the others, so if a single subscript indexes all of them, each must be grown to
    ''' the same upper bound. ReDim without Preserve discards the existing entries.
    ''' </summary>
    Public EventName() As String
    Public EventNotes() As String
    Public EventDates() As String
    Public EventSequence() As String
    Public EventType() As Short
    Public EventQualify() As String
    Public EventCalendarFrequency() As Short
    Public EventCalendarPeriod() As String
    Public EventsinMemory As Boolean
    Public EventMemberUID() As String
    Public EventMemberNote() As String
    Public EventSub As Short
    Public EventTypeSub As Short
    Public EventItems As Short
    Public ExcelExtension As String
    Public ExcelFile As Short
    Public ExcelFileOpen As Short
    Public ExcelNotePath As String
    Public ExcelNoteFile As String
    Public ExcelOutputFile As Short
    Public Excel2003 As Boolean
    Public ExcludeSub As Short
    ''' <summary>
    ''' Division in Decimal rounds at 28 or 29 significant digits. Splitting 100 by 3 gives
    ''' 33.333333333333333333333333333, and three such shares sum to 99.999999999999999999999999999,
    ''' not 100.
    ''' </summary>
    Public ExclTotal As Decimal
    Public InclTotal As Decimal
    Public PaidTotal As Decimal
    Public ExitOkay As Boolean
    Public FileType As String
    Public FirstDataRow As Integer
    Public FirstMonth As Short
    Public FirstName As String
    ''' <summary>
    ''' Dates in these String fields compare as text, character by character. A day-first string
    ''' starting "02" therefore sorts before one starting "15" whatever their years; only
    ''' fixed-width, year-first text orders the same as the dates do.
    ''' </summary>
    Public sFlippedFromDate As String
    Public sFlippedToDate As String
    Public sFlippedStartFinYear As String
    Public sFlippedEndFinYear As String
    Public Frequency As Short
    Public FromDateX As String
    Public FromListValue As String
    Public FstMthPd As Short
    Public LstMthPd As Short
    Public FstMthYtd As Short
    Public LstMthYtd As Short
    Public FstYear As Short
    Public LstYear As Short
    Public FieldCol As Short
    Public FldName() As String
    Public FmtBrktFound As Short
    Public FmtDecimals As Short
    Public FmtDlsn As Short
    Public FmtLen As Short
    Public FmtStr As String
    Public FinancialMemberTypes As Short
    Public FirstCheck As Short
    Public FirstMthIndex As Short
    Public FldNbr As Short
    Public FormatNbr As Short
    Public FoundRenew As Short
    Public FoundAssoc As Short
    Public FrequencyRequired As Short
    Public FullItemCodeLen As Short
    Public FullItemNameLen As Short
    Public GotCompanyInfo As Boolean
    Public GotError As Short
    Public GroupByIdent As Short
    Public GroupByList As Short
    Public GroupDefinitionCustomer As String
    Public GroupDefinitionItem As String
    Public GroupDefinitionSupplier As String
    Public GroupOptions() As String
    Public GroupSub As Short
    Public HandicapFldNbr As Short
    Public HdgTabs As Short
    Public HdgText As String
    Public HdgText2 As String
    ''' <summary>
    ''' If this value is passed as HtmlHelp's dwData, it widens to Integer with no loss. Because the
    ''' field is a Short, though, it cannot carry a context ID above 32767.
    ''' </summary>
    Public HelpContextID As Short
    Public HelpFileName As String
    Public HighestGroupTypeNbr As Short
    Public iListIndex As Short
    Public IncludeAddress As Boolean
    Public IncludeAssociates As Boolean
    Public IncludeAssociateMembers As Short
    Public IncludeContactName As Boolean
    Public IncludeEmail As Boolean
    Public IncludeExcludedMembers As Short
    Public IncludePrimaryMembers As Short
    Public IncludeQRCode As Short
    Public IncludeSamples As Short
    Public IncludeSplitDate As Boolean
    Public IncludeSuffix As Boolean
    Public IncludeODBC As Boolean
    Public IncludeList1 As Short
    Public IncludeList2 As Short
    Public IncludeList3 As Short
    Public IncludeFld1 As Short
    Public IncludeFld2 As Short
    Public IncludeFld3 As Short
    Public InComplete As Short
    Public InvDescriptionOption As String
    Public InvUserComment As String
    Public InvUserDescription As String
    Public InvUserMemo As String
    Public InvoiceDelivery As String
    Public InvoiceFrequency As Short
    Public InvoiceInclusive As String
    Public InvoiceListHasBeenRead As Boolean
    Public InvoiceOptions() As String
    Public InvoiceMethod As String
    ''' <summary>
    ''' Single keeps only about seven significant digits. A quantity of 1234567.8 is stored as
    ''' 1234567.75, because neighbouring Single values at that size are 0.125 apart.
    ''' </summary>
    Public InvoiceQty As Single
    Public InvoiceRecipient As String
    Public InvoiceRepeat As String
    Public InvoiceType As String
    Public InvExclTotalV As Decimal
    Public InvInclTotalV As Decimal
    Public InvBalanceV As Decimal
    Public ItemsFileName As String
    Public ItemListFlag As String
    Public ItemshaveBeenRead As Boolean
    Public ItemInclAmt As Decimal
    Public ItemsToInvoice As Short
    Public ItemSub As Short
    Public JobsHaveBeenRead As Boolean
    Public JobSub As Short
    Public KeepExcelFile As Short
    Public LastCardSub As Short
    Public LastCheck As Short
    Public LastMth As Short
    Public LastName As String
    Public LastProcess As String
    Public LastFromDate As String
    Public LastToDate As String
    Public LeaveExcelClosed As Boolean
    Public Level1GroupNbr As Short
    Public Level2GroupNbr As Short
    Public LicenceExpired As Short
    Public LineNbr As Integer
    Public Lines As Short
    Public ListIndex As Short
    Public ListCol1 As Short
    Public ListCol2 As Short
    Public ListCol3 As Short
    Public ListID As Integer
    Public List1ID As Integer
    Public List2ID As Integer
    Public List3ID As Integer
    Public ListSub As Short
    Public ListByMember As Short
    Public ListByEvent As Short
    Public LinkedAccountsRead As Boolean
    Public LscpLines As Short
    Public LookForward30Days As Short
    Public LookForward1Year As Short
    Public LowestAcLD As String
    Public MakeNewLogin As Boolean
    ''' <summary>
    ''' The Max and Tot counters below mix Integer and Short. VB evaluates Short + Short as Short,
    ''' so MaxItemSub + 1 at 32767 overflows even when the result is stored in an Integer. Convert
    ''' one operand first if the counters can grow that far.
    ''' </summary>
    Public MaxAcSub As Integer
    Public MaxAssocSub As Short
    Public MaxArySub As Integer
    Public MaxAryInvSub As Integer
    Public MaxCardSub As Integer
    Public MaxCardFormatRec As Short
    Public MaxCatSub As Short
    Public MaxCredTypeSub As Short
    Public MaxDataFieldSub As Short
    Public MaxDataMemberSub As Integer
    Public MaxFinMbrTypes As Short
    Public MaxGroups As Short
    Public MaxGroupTypeSub As Short
    Public MaxEventSub As Short
    Public MaxEventMembers As Short
    Public MaxEventRecSub As Integer
    Public MaxExcludeSub As Short
    Public MaxItemSub As Short
    Public MaxItemsPerMB As Short
    Public MaxJobSub As Short
    Public MaxListSub As Short
    Public MaxMeetings As Integer
    Public MaxPresetSub As Short
    Public MaxMBSub As Short
    Public MaxRNSub As Short
    Public MaxRNTypeSub As Short
    Public MaxTermSub As Short
    Public MaxTBItems As Short
    Public MaxSortSub As Short
    Public MBGFormat As String
    Public MBGGroupIsReqd As Integer
    Public MBGGroupReqdNbr As Integer
    Public MBGGroupType As Short
    Public MBGSortOption As String
    Public MBSub As Short
    ''' <summary>
    ''' A Single compared with a Double literal is widened first. Single 1.1 becomes
    ''' 1.10000002384185791, so MBVersionNbr = 1.1 is False even after assigning 1.1 to it;
    ''' comparing against 1.1F matches.
    ''' </summary>
    Public MBVersionNbr As Single
    Public MemberBoxName As String
    Public MemberStatus As Boolean
    Public MemberTerm As Boolean
    Public MemberMeetings As Boolean
    Public MembersPrinted As Short
    Public Membersub As Short
    Public MemberWarning As Short
    Public MemberLimit As Short
    Public MemoOption As String
    Public MustHaveAll As Short
    Public MyobFile As String
    Public MYOBInterface As String
    Public NbrDelimiters As Short
    Public NbrGroups As Short
    Public NbrMthsPd As Short
    Public NbrMthsYtd As Short
    Public NbrUpdated As Short
    Public NeedHdg As Short
    Public NeedInclusiveSales As Boolean
    Public NeedNewAPIToken As Boolean
    Public NewPageFlag As Short
    Public NeedItemDetails As Short
    Public MergeCols As String
    Public NbrSelected As Short
    Public NbrFormatItems As Short
    Public NbrGroupItems As Short
    Public NbrLst1 As Short
    Public NbrLst2 As Short
    Public NbrLst3 As Short
    Public NbrCalendarMonths As Short
    Public NbrMonths As Short
    Public NbrWdth As Short
    Public NewDataSource As Boolean
    Public NoDateStamp As Short
    Public NoMore As Short
    Public NoPageNbr As Short
    Public NoProgressBar As Boolean
    Public NotSaveBlankEvent As Short
    Public ODBCConnected As Short
    Public OldEventsFileName As String
    Public Oncloud As Boolean
    Public OnlyFromNeeded As Short
    Public OnlyToNeeded As Short
    Public OpenWordFile As Short
    Public OutputFileExtension As String
    Public OutputPath As String
    Public Okay As Boolean
    Public PageBreakAcs As String
    Public PageBreakFlag As Short
    Public PageSkipV As Integer
    Public PageTopV As Integer
    Public PDFPathFile As String
    Public POrderSource As String
    Public POrderText As String
    Public PrnCopies As Short
    Public ProgressShowing As Boolean
    Public PrtCancelled As Short
    Public PtrtLines As Short
    Public PageNbr As Short
    Public PresetLines As Short
    Public PrintAcNbrs As Short
    Public PrintAddress As Short
    Public PrintToPrinter As Short
    Public PrintToFile As Short
    Public PrintPhone1 As Short
    Public PrintPhone2 As Short
    Public PrintCardID As Short
    Public PrintNewPage As Short
    Public PrnOrient As Short
    Public ProgramDataFolder As String
    Public RecCount As Integer
    Public RecordLen As Short
    Public RegOkay As Short
    Public RenewalFieldNbr As Short
    Public RenewalItemListNbr As Short
    Public RenewalFrequency As Short
    Public RenewalFieldName As String
    Public RenewalMethod As String
    Public RenewalMonthNbr As Short
    Public RenewalsFileName As String
    Public ReportCompany As String
    Public ReportDATE As String
    Public ReportFile As String
    Public ReportHeadingPrinted As Boolean
    Public RptFormat As String
    Public ReportMonth As Short
    Public ReportOption As String
    Public ReportPrefix As String
    Public RNSub As Short
    Public RptName As String
    Public RptNames() As String
    Public RptSub() As Short
    Public RptLines As Short
    Public RptNo As String
    Public RptNbr As String
    Public ReqdCategoryNo As Short
    Public ReqdCategoryID As Integer
    Public ReqdCategoryName As String
    Public ReqdCategoryListName As String
    Public ReqdListNo() As Short
    Public ReqdListID() As Integer
    Public ReqdListSettingName() As String
    Public ReqdListName() As String
    ''' <summary>
    ''' This is a String that may be used as a number. Under Option Strict Off, arithmetic on it
    ''' converts implicitly, so "30" + 1 gives 31, while text such as "abc" throws
    ''' InvalidCastException.
    ''' </summary>
    Public RenewalDaysPrior As String
    Public SelectColumns As Boolean
    Public SelectGroups As Boolean
    Public SelectMembers As Boolean
    Public SelectedYear As Short
    Public SelectedMonth As Short
    Public SelectedList As Short
    Public SelectedListID As Integer
    Public SelectedListNbr As Short
    Public SeparateSalutation As Boolean
    Public ShowFiles As Short
    Public ShowPrtDialog As Short
    Public SpacesforZeroValues As Short
    Public SomethingPrinted As Short
    Public SortByGroup As Short
    Public SortGroup1 As Short
    Public SortGroup2 As Short
    Public SortGroup3 As Short
    Public SortSub As Short
    Public SortbyCust As Short
    Public SortbyCustID As Short
    Public SortbyDate As Short
    Public SortByExpiry As Short
    Public SortByFrequency As Short
    Public SortbyItem As Short
    Public SortByJob As Short
    Public SortByGroupSequence As Short
    Public SortByMemberSequence As Short
    Public SortByMemberType As Short
    Public SortByMonth As Short
    Public SortByName As Short
    Public SortByPostCode As Short
    Public SortByNoteType As Short
    Public SortLen As Short
    Public SpacesforZeroes As Short
    Public SplitNameAndAddress As Short
    Public SplitAddress As Short
    Public SplitCombined As Boolean
    Public SplitGroup As String
    Public SplitGroupID As Integer
    Public SplitGroupText As String
    Public StartFinancialYear As String
    Public StartMonth As Short
    Public StartingUp As Boolean
    Public SubscriptionDate As String
    Public SubscriptionTerm As Short
    Public SuppressColumnHdgs As Short
    Public SuppressHeadings As Short
    Public SuppressNoMember As Short
    Public SystemFilePath As String
    Public SystemFileUsePath As String
    Public SystemFileCentral As Boolean
    Public SystemFileCentralPath As String
    Public TabComma As String
    Public TabFilePath As String
    Public TabFileName As String
    Public TargetPath As String
    Public TargetFile As String
    Public TargetType As String
    Public TaxCodesRead As Boolean
    Public TaxCodeSub As Short
    Public TBItemSub As Short
    Public TempTot As Decimal
    Public TimeOutError As Short
    Public ToDateX As String
    Public TotV As Decimal
    Public TotalGroupOptions As Short
    Public TotalInvoiceOptions As Short
    Public TotalReports As Short
    Public TotAcSub As Short
    Public TotAryInvSub As Integer
    Public TotArySub As Short
    Public TotAssocSub As Short
    Public TotalV As Decimal
    Public TotalTaxV As Decimal
    Public TotCatSub As Short
    Public TotCardSub As Integer
    Public TotCardFormatRec As Short
    Public TotCredTypeSub As Short
    Public TotDataFieldSub As Short
    Public TotDataMemberSub As Integer
    Public TotEventMembers As Short
    Public TotEventRecSub As Integer
    Public TotExcludeSub As Short
    Public TotFinMbrTypes As Short
    Public TotGroups As Short
    Public TotGroupTypeSub As Short
    Public TotFldNbr As Short
    Public TotItemSub As Short
    Public TotJobSub As Short
    Public TotLines As Short
    Public TotListSub As Short
    Public ToListValue As String
    Public TotMBSub As Short
    Public TotRNSub As Short
    Public TotRNTypeSub As Short
    Public TotMemberTypes As Short
    Public TotPresetSub As Short
    Public TotSortSub As Short
    Public TotTBItems As Short
    Public TotTextFiles As Short
    Public TrnTaxCode As String
    Public TrnExclAmt As Decimal
    Public TrnInclAmt As Decimal
    Public TrnTotal As Decimal
    Public UniqueFileID As String
    Public UseAddress As Short
    Public UseColumns As Short
    Public UseCustomLists As Boolean
    Public UseDescription As Short
    Public UserCountry As String
    Public UseFieldNbr As Short
    Public UseIdentifiersOnly As Boolean
    Public UserExclude As String
    Public UserIdents As String
    Public UserNeed2nd As String
    Public UserSecondLevel As String
    Public UserSpaces As String
    Public UserLockNbr As String
    Public UserKey As String
    Public UserName As String
    Public UserIsAlp As Boolean
    Public UsingForeignCurrency As Short
    Public UsingProgramDataFolder As Boolean
    ''' <summary>
    ''' These hold COM runtime callable wrappers for Word. Setting them to Nothing only drops the
    ''' managed reference, and the Word process keeps running until the wrappers are released and
    ''' the COM object's reference count reaches zero. Marshal.ReleaseComObject, from the imported
    ''' InteropServices namespace, releases a wrapper immediately.
    ''' </summary>
    Public WDAPP As Word.Application
    Public WDDoc As Word.Document
    Public WinDateFormat As String
    Public WindowsVersion As String
    Public WordFileOpen As Short
    Public XDouble As Double
    Public XCode As String
    Public XExchRate As Double
    Public XLCol As Short
    Public XLRow As Short
    ''' <summary>
    ''' The same COM lifetime rule applies to the Excel handles. Each workbook and worksheet object
    ''' obtained through XLAPP is its own wrapper, so releasing XLAPP alone does not release XLWB or
    ''' XLWS.
    ''' </summary>
    Public XLAPP As Excel.Application
    Public XLWB As Excel.Workbook
    Public XLWS As Excel.Worksheet
    Public XAccountID As Integer
    Public XCardUID As String
    ''' <summary>
    ''' Guid is a value type, so this field cannot be Nothing. Whether it has been set has to be
    ''' known from other state, not from a null test.
    ''' </summary>
    Public XCustomerGUID As Guid
    Public XFieldID As Integer
    Public XFreqID As Integer
    Public XListID As Integer
    Public XList1ID As Integer
    Public XList2ID As Integer
    Public XList3ID As Integer
    Public XLong As Integer
    Public XCustID As Integer
    Public XJobID As Integer
    Public XJobUID As String
    Public XSaleID As Integer
    Public XSaleUID As String
    Public XSalesPersonID As Integer
    ''' <summary>
    ''' When a Decimal such as XTaxRate meets a Double such as GSTRate in one expression, VB
    ''' computes the result as Double. The exact base-10 behaviour is lost unless the Double is
    ''' converted with CDec first.
    ''' </summary>
    Public XTaxRate As Decimal
    'Program Options and Preferences
    Public AskForBackup As Boolean
    Public DefaultJob As String
    Public LogoFile As String
    Public LogoHPercent As Single
    Public LogoWPercent As Single
    Public LogoPosn As String
    ''' <summary>
    ''' MyDot follows the same Short flag rule as above: a value assigned from a Boolean arrives as
    ''' -1 or 0.
    ''' </summary>
    Public MyDot As Short
    Public MyDotChoice As String
    Public PreferenceTab As Short
    Public PrintLogo As Short
    Public ShowLogin As Short
    Public RetainPW As Short
    Public BodyFont As Short

    Public RegisteredToName As String
    Public CompanyAbbrev As String
    Public DetailFormat As Short
    Public HeadingFont As Short
    Public LSLines As Short
    Public PTLines As Short
    Public QtyDecimals As Short
    Public ShowQty As Short
    Public Underline As Short

    Public FirstNameTab As Short
    Public LastNameTab As Short
    Public StatusTab As Short

    Public CardIDCol As String
    Public EventDateCol As String
    Public EventNameCol As String
    Public EventNoteCol As String
    Public EventTypeCol As String
    Public FirstNameCol As String
    Public LastNameCol As String
    Public StatusCol As String
    Public DD As Short
    Public MM As Short
    Public YY As Short
    Public Full As Integer
    Public I As Integer
    Public J As Integer
    Public K As Integer
    Public L As Integer
    Public M As Integer
    Public N As Integer
    Public N1 As Integer
    Public N2 As Integer
    Public ILong As Integer
    Public JLong As Integer
    Public iFound As Short
    Public iMsgR As Short
    Public iMth As Short
    Public iNbr As Short
    Public iRslt As Short
    Public iSub As Short
    Public iRow As Short
    Public iCol As Short
    Public sMM As String
    Public sDD As String
    Public sYY As String
    Public XAmt As Decimal
    Public sAssocUID As String
    Public sXDay As String
    Public sXItemCode As String
    Public sXJob As String
    Public sXMonth As String
    Public sXName As String
    Public sXYear As String
    Public sXInvNbr As String
    Public sXSub As String
    Public sChr As String
    ''' <summary>
    ''' Declared as Short to match the element type of DataFieldID(), so copying between them needs
    ''' no conversion.
    ''' </summary>
    Public XDataFieldID As Short
    Public sCardName As String
    Public sCardUID As String
    Public sCeasePrinting As String
    Public sCrtCode As String
    Public sCrtAddress As String
    Public sCrtAddr1 As String
    Public sCrtAddr2 As String
    Public sCrtAddr3 As String
    Public sCrtAddr4 As String
    Public sCrtAddr5 As String
    Public sCrtAmt As String
    Public sCrtAnnounceFlag As String
    Public sCrtCardUID As String
    Public sCrtCity As String
    Public sCrtDate As String
    Public sCrtState As String
    Public sCrtCityState As String
    Public sCrtPostCode As String
    Public sCrtPhone1 As String
    Public sCrtPhone2 As String
    Public sCrtPhone3 As String
    Public sCrtContact As String
    Public sCrtCountry As String
    Public sCrtCustName As String
    Public sCrtDisplayID As String
    Public sCrtDateBirth As String
    Public sCrtDateMarriage As String
    Public sCrtDateDeath As String
    Public sCrtEmail As String
    Public sCrtEventType As String
    Public sCrtField1 As String
    Public sCrtField2 As String
    Public sCrtField3 As String
    Public sCrtFieldName As String
    Public sCrtFieldType As String
    Public sCrtFieldValue As String
    Public sCrtFileName As String
    Public sCrtIdent As String
    Public sCrtIdents As String
    Public sCrtIdentifiers As String
    Public sCrtJobCode As String
    Public sCrtJobName As String
    Public sCrtList1 As String
    Public sCrtList2 As String
    Public sCrtList3 As String
    Public sCrtLastName As String
    Public sCrtFirstName As String
    Public sCrtMonth As String
    Public sCrtYear As String
    Public sCrtName As String
    Public sCrtNewsletterType As String
    Public sCrtNotes As String
    Public sCrtMemberData As String
    Public sCrtGroupName As String
    Public sCrtGroupType As String
    Public sCrtStatus As String
    Public sCrtTaxCode As String
    Public sCrtUID As String
    Public sDateJoined As String
    Public sEffectDateJoined As String
    Public sEventType As String
    Public sJoinedField As String
    Public sEndFY As String
    Public sEndYMD As String
    Public sEventName As String
    Public sExpiryDate As String
    Public sFileAbbr As String
    Public sFromDate As String
    Public sFromYMD As String
    Public sHdg As String
    Public sField1Hdg As String
    Public sField2Hdg As String
    Public sField3Hdg As String
    Public sCrtIdentifiersName As String
    Public sLastCol As String
    Public sLastDate As String
    Public sLastItemUID As String
    Public sList1Hdg As String
    Public sList2Hdg As String
    Public sList3Hdg As String
    Public sLastMonth As String
    Public sLastYear As String
    Public sListText As String
    Public sList1Text As String
    Public sList2Text As String
    Public sList3Text As String
    Public sListType As String
    Public sGroup As String
    Public sGrpRecName As String
    Public sGrpRecType As String
    Public sGrpQualify As String
    Public sGrpTypeID As String
    Public sGrpTypeName As String
    Public sGrpMemberUID As String
    Public sGrpMemberName As String
    Public sGrpDate As String
    Public sGrpNotes As String
    Public sItemUID As String
    Public sLastItem As String
    Public sMemberType As String
    Public sODBCStartDate As String
    Public sODBCFromDate As String
    Public sODBCToDate As String
    Public sOutDate As String
    Public sQualify As String
    Public sFile As String
    Public sPath As String
    Public sPaidDate As String
    Public sRightCol As String
    Public sStartYear As String
    Public sStartDate As String
    Public sStopDate As String
    Public sStartFY As String
    Public sStartYMD As String
    Public sToDate As String
    Public sToYMD As String
    Public sRunMode As String
    Public sSelectedIdents As String
    Public sSortOrder As String
    Public sSQL As String
    Public sUpdateArray As String
    Public sX As String
    Public sX1 As String
    Public sX2 As String
    Public sX3 As String
    Public sXDateID As String
    Public sTotal As String
    Public sTxt As String
    Public sTxt1 As String
    Public sTxt2 As String
    Public sXCust As String
    Public sXDate As String
    Public sXIdent As String
    Public sXInvNo As String

    '------------ API declarations -----------------------------
    Public AllowAPI As Boolean
    Public APIDriver As Boolean
    Public APISub As Integer
    Public APIKey As String
    Public APISecret As String
    Public APIRedirectURL As String
    Public APIConfigText As String
    Public APIAccessToken As String
    Public APICloud As Boolean
    Public APIClientID As String
    Public APICLientSecret As String
    Public APIRefreshToken As String
    Public APIScope As String
    Public APITokenURL As String
    Public APIUserURL As String
    Public APIWebAddress As String
    ''' <summary>
    ''' ApiConfiguration is a class from the AccountRight SDK and starts as Nothing. Any SDK service
    ''' constructed with it has to wait until it is assigned.
    ''' </summary>
    Public APIConfig As ApiConfiguration
    ''' <summary>
    ''' Both fields are typed as the SDK's CompanyFile contract and both start as Nothing. Each must
    ''' be assigned before any member is read through it.
    ''' </summary>
    Public APIDataFile As Contracts.CompanyFile
    Public APIFile As Contracts.CompanyFile

    ''' <summary>
    ''' In this two-dimensional array, ReDim Preserve can change only the last dimension. Growing
    ''' the first dimension requires a new array with the rows copied across, or ReDim without
    ''' Preserve, which clears everything.
    ''' </summary>
    Public CardFormat(,) As String
    Public CardFormatFileName As String
    Public CustAssocFieldBox As Short
    Public DefinedCustBox1Name As String
    Public DefinedCustBox1Nbr As Short
    Public DefinedCustBox2Name As String
    Public DefinedCustBox2Nbr As Short
    Public DefinedCustBox3Name As String
    Public DefinedCustBox3Nbr As Short
    Public DefinedCustFld1Name As String
    Public DefinedCustFld1Nbr As Short
    Public DefinedCustFld2Name As String
    Public DefinedCustFld2Nbr As Short
    Public DefinedCustFld3Name As String
    Public DefinedCustFld3Nbr As Short
    Public DefinedItemBox1Name As String
    Public DefinedItemBox1Nbr As Short
    Public DefinedItemBox2Name As String
    Public DefinedItemBox2Nbr As Short
    Public DefinedItemBox3Name As String
    Public DefinedItemBox3Nbr As Short
    Public DefinedItemFld1Name As String
    Public DefinedItemFld1Nbr As Short
    Public DefinedItemFld2Name As String
    Public DefinedItemFld2Nbr As Short
    Public DefinedItemFld3Name As String
    Public DefinedItemFld3Nbr As Short
    Public DefinedMemberID As String
    Public ItemMemberListBox As Short
    Public MemberBoxNbr As Short
    Public MemberSequence As String

    'Temporary Arrays used for Toolbox
    Public AryTBItemUID() As String
    ''' <summary>
    ''' These toolbox arrays are unsized like the rest. The Short-typed selection arrays follow the
    ''' -1/0 rule when they are filled from Booleans.
    ''' </summary>
    Public AryTBArySub() As Short
    Public AryTBoxName() As String
    Public AryTBCustSelected() As Short
    Public AryTBItemSelected() As Short
    Public AryTBItemTypeSelected() As Short
    Public AryTBMemberTypeSelected() As Short
    Public AryTBGroupSelected() As Short

    'SQL Data Arrays
    Public AryMemberName() As String
    Public AryMemberIdent() As String
    Public AryMemberUID() As String
    ''' <summary>
    ''' ReDim on a Guid array fills every slot with Guid's default value, never Nothing. An unfilled
    ''' entry cannot be spotted with Is Nothing, whereas an unfilled entry in the String array
    ''' beside it can.
    ''' </summary>
    Public CatgyObjUID() As Guid
    Public CatgyStrUID() As String
    Public CatgyNumber() As String
    Public CatgyName() As String
    Public GroupTypeID() As Integer
    Public GroupTypeName() As String
    Public GroupTypeUsed() As Short
    Public DataFieldName() As String
    Public DataFieldID() As Short
    Public DataFieldType() As String
    Public DataFieldValues() As String
    Public DataMemberCardUID() As String
    Public DataMemberFieldID() As Short
    Public DataMemberData() As String
    Public ExcludeMemberType() As String
    Public FinancialMemberType() As String
    Public LevelName() As String
    Public MemPrimaryUID() As String
    ''' <summary>
    ''' This is a second two-dimensional array, so the same ReDim Preserve limit applies: only the
    ''' second bound can change while keeping data.
    ''' </summary>
    Public MemAssocUID(,) As String
    Public PresetFormatName() As String
    Public PresetFormatField() As String
    ''' <summary>
    ''' These position arrays are Integer, while the single-value position fields further down are
    ''' also Integer. Copying between them needs no narrowing.
    ''' </summary>
    Public PresetFormatYPos() As Integer
    Public PresetFormatXPos() As Integer
    Public AryItmCardUID() As String
    Public AryItmItemUID() As String
    Public AryRNCardUID() As String
    Public AryRNItemUID() As String
    Public AryRNFreqID() As Integer
    Public AryRNDateID() As String

    'Linked Currency Codes
    Public LinkedCurrCodes As Short

    'Tax Codes
    Public TaxSub As Short
    Public TotLinkedTaxSub As Short
    Public MaxLinkedTaxSub As Short
    Public GSTCodes As Short
    Public GSTCodeObjUID() As Guid
    Public GSTCodeUID() As String
    Public GSTCode() As String
    Public GSTCollectedID() As Integer
    Public GSTCollectedAcCode() As String
    Public GSTPaidID() As Integer
    Public GSTPaidAcCode() As String
    ''' <summary>
    ''' GST rates are held in Double, so a rate such as 0.1 is stored as the nearest binary
    ''' fraction. Multiplying a Decimal amount by it yields Double; CDec on the product brings the
    ''' value back to Decimal.
    ''' </summary>
    Public GSTRate() As Double

    'Sorting Arrays
    Public SortArray() As String
    ''' <summary>
    ''' SortIdent is unsized until ReDim. If it is paired by index with another sort array, both
    ''' must be sized and reordered together, or the entries drift apart.
    ''' </summary>
    Public SortIdent() As String

    'Subscriptions
    Public SubscrCode() As String
    Public SubscrCodeUID() As String
    ''' <summary>
    ''' This is a single String beside two unsized String arrays. Unlike them, it can be read at
    ''' once without a ReDim, giving Nothing, which &amp; treats as empty text.
    ''' </summary>
    Public SubscrCodeStr As String

    'Label Stuff
    Public LblOrientation As String
    Public LblAlignment As String
    Public LblsPerRow As Short
    Public LblsPerCol As Short
    Public LblFontSize As Short
    Public LblFontBold As Short
    Public LblNameTab As Short
    Public LblCodeGap As Short
    Public LblNameGap As Short
    ''' <summary>
    ''' Label margins and sizes are Single, so values such as 0.1 are approximations. Sums of many
    ''' row heights or column widths can drift by small fractions from the decimal totals.
    ''' </summary>
    Public LblTopMargin As Single
    Public LblLeftMargin As Single
    Public LblBottomMargin As Single
    Public LblLinesPerLabel As Single
    Public LblPrintOnePage As Short
    Public LblRowHeight As Single
    Public LblColWidth As Single
    Public LblSpacerWidth As Single
    ''' <summary>
    ''' These counts are Short, so 32767 is their ceiling. Values assigned from Integer sources
    ''' beyond that throw OverflowException under the default overflow checking.
    ''' </summary>
    Public LabelsToSkip As Short
    Public LabelsToPrint As Short
    Public LblEject As String
    Public LblLineSpaces As Short
    Public LblSurnameFirst As Short
    Public LblPrintName As Short
    Public LblPrintAddress As Short
    Public LblPrintCardID As Short
    Public LblPrintList1 As Short
    Public LblPrintList2 As Short
    Public LblPrintList3 As Short
    Public LblPrintField1 As Short
    Public LblPrintField2 As Short
    Public LblPrintField3 As Short
    Public LblPrintTextFlag As Short
    Public LblPrintHeading As String
    Public LblPrintText As String

    ''' <summary>
    ''' These are single Integer coordinates that need no ReDim. They default to 0 until assigned.
    ''' </summary>
    Public MemberIDYPos As Integer
    Public MemberIDXPos As Integer
    Public MemberNameYPos As Integer
    Public MemberNameXPos As Integer
    Public HandicapYPos As Integer
    Public HandicapXPos As Integer
    Public GroupYPos As Integer
    Public GroupXPos As Integer
    Public DateYPos As Integer
    Public DateXPos As Integer

    ''' <summary>
    ''' This is the HtmlHelp command code for opening a topic by context ID. The ID itself travels
    ''' in dwData.
    ''' </summary>
    Public Const HH_HELP_CONTEXT As Integer = 15
    ''' <summary>
    ''' Without Unicode or Auto, a VB Declare marshals String arguments as ANSI, which matches the
    ''' "A" entry point named in Alias. The file path in pszFile is converted from .NET's UTF-16
    ''' text to the system code page, and characters outside that code page are replaced.
    ''' </summary>
    Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
End Module
