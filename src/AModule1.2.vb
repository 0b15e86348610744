' Shared module-wide state for the program: address lines, list-size counters, month tables, the
' current selection, account and tax code, the AccountRight API credentials and company file
' service, and identification and linked-currency tables. The arrays are declared with upper
' bounds, so each holds one more slot than the number shown.
Imports System.Threading.Thread
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Services
Imports MessagingToolkit.QRCode.Codec
Imports Newtonsoft.Json

Partial Module AModule1
    Public Address(10) As String
    Public MaxCustListSub1 As Short = 0
    Public MaxCustListSub2 As Short = 0
    Public MaxCustListSub3 As Short = 0
    Public MaxSupplListSub1 As Short = 0
    Public MaxSupplListSub2 As Short = 0
    Public MaxSupplListSub3 As Short = 0
    Public MaxItemListSub1 As Short = 0
    Public MaxItemListSub2 As Short = 0
    Public MaxItemListSub3 As Short = 0
    Public MBVersionType As String = ""
    ''' <summary>
    ''' Months, Mths and MthDays have slots 0 to 12, so indexes 1 to 12 can map to month numbers
    ''' directly.
    ''' </summary>
    Public Months(12) As String
    Public Mths(12) As String
    Public MthDays(12) As Short

    Public SelectedListName As String = ""
    Public SelectedListText As String = ""
    Public SelectedSortCatgy As String = ""

    Public SelectionType As String = Nothing

    Public sCrtAccount As String = ""
    Public sCrtAcCode As String = ""
    Public sCrtAcName As String = ""
    Public sThisDate As String = ""
    Public sXA1 As String = ""  'Temporary Test variable
    Public sXA2 As String = ""  'Temporary Test variable
    Public sXA3 As String = ""  'Temporary Test variable
    Public sTaxCode As String = ""
    Public sTaxDescr As String = ""

    Public APITokens As MYOBCloudTokens = Nothing

    Public APICredentials As New CompanyFileCredentials("", "")
    ''' <summary>
    ''' APITokens is still Nothing when this initializer runs, and reassigning it later does not
    ''' change what this constructor received.
    ''' </summary>
    Public APICompanyFileService As New CompanyFileService(APIConfig, Nothing, APITokens)

    Public IdentGroupHdg(6) As String
    Public IdentGroupTxt(6) As String
    ''' <summary>
    ''' These three arrays share bounds 0 to 26, so one index can address a value, its label and its
    ''' spacing together.
    ''' </summary>
    Public IDFValue(26) As String
    Public IDFLabel(26) As String
    Public IDFSpaces(26) As Short

    ''' <summary>
    ''' All six linked-currency arrays span 0 to 20, so one index ties a code and symbol to their
    ''' four IDs.
    ''' </summary>
    Public LinkedCurrCode(20) As String
    Public LinkedCurrSymbol(20) As String
    Public LinkedCurrDtrsID(20) As Integer
    Public LinkedCurrCtrsID(20) As Integer
    Public LinkedCurrDtrsAdjID(20) As Integer
    Public LinkedCurrCtrsAdjID(20) As Integer

End Module
