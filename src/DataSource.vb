' Lets the user pick where AccountRight company files are served from, list them, test a login and
' commit the choice to shared values such as APILocation, APIConfig, APITokens, APIDataFile,
' APIFileUID and APICredentials. The location code ("L" local, "N" named network server, "C"
' cloud) decides how ApiConfiguration and the SDK services are built. ShowAPIFiles fills LstFiles
' and parallel arrays indexed by each item's ItemID. CmdTest and the exit button read those arrays
' back by that index and probe the file by fetching its accounting properties. On success the exit
' button calls MakeAPIConnection. ODBC driver enumeration and a registry writer are also declared.
Option Strict Off
Option Explicit On

Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.GeneralLedger
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger


Partial Friend Class DataSource
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ODBC and registry calls take preallocated string buffers plus their size, and return the
    ''' used length through the ByRef Short arguments.
    ''' </summary>
    Private Declare Function SQLDataSources Lib "ODBC32.DLL" (ByVal henv As Integer, ByVal fDirection As Short, ByVal szDSN As String, ByVal cbDSNMax As Short, ByRef pcbDSN As Short, ByVal szDescription As String, ByVal cbDescriptionMax As Short, ByRef pcbDescription As Short) As Short
    Private Declare Function SQLDrivers Lib "ODBC32.DLL" (ByVal henv As Integer, ByVal fDirection As Short, ByVal szDRV As String, ByVal cbDRVMax As Short, ByRef pcbDRV As Short, ByVal szDescription As String, ByVal cbDescriptionMax As Short, ByRef pcbDescription As Short) As Short
    Private Declare Function SQLAllocEnv Lib "ODBC32.DLL" (ByRef env As Integer) As Short
    Private Declare Function SQLFreeEnv Lib "ODBC32.DLL" (ByVal env As Integer) As Short
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    Private Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal Hkey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal Hkey As Integer) As Integer
    Private Declare Function RegSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal Hkey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Object, ByVal cbData As Integer) As Integer
    Public NbrDrivers As Short
    Public NbrDSN As Short
    Public MultiCurrency As String
    Public ODBCError As Short
    Public ProductPath As String
    Public ProductFile As String
    Public DataPath As String
    Public DataFile As String
    Public TryAgain As Short
    Public sFile As String
    Public sPath As String
    Public SuccessfulTest As Boolean
    ''' <summary>
    ''' Value type passed to RegSetValueEx so the data is stored as a string value.
    ''' </summary>
    Private Const REG_SZ As Short = 1

    ''' <summary>
    ''' FileID, FileAPI, FileName and FileVersion are parallel arrays filled from index 1 upward;
    ''' slot 0 is never written, and the list item's ItemID is the shared index.
    ''' </summary>
    Private FileID() As String
    Private FileAPI() As CompanyFile
    Private FileName() As String
    Private FileVersion() As String
    ''' <summary>
    ''' Count of listed files while filling, later reused as the index of the selected file.
    ''' </summary>
    Private FileNbr As Short
    ''' <summary>
    ''' Setting an option button's Checked in Load raises its CheckedChanged handler; this flag
    ''' stops those handlers calling ShowAPIFiles until Load has finished, so Load lists the files
    ''' once itself.
    ''' </summary>
    Private FormIsLoaded As Boolean
    ''' <summary>
    ''' Current upper bound of the parallel arrays; it starts at 10 and grows in steps of 10.
    ''' </summary>
    Private MaxIDSub As Short
    Private Const SQL_SUCCESS As Integer = 0
    Private Const SQL_FETCH_NEXT As Integer = 1
    ''' <summary>
    ''' Root key handles passed as the Hkey argument of WriteStringToRegistry.
    ''' </summary>
    Public Enum REG_TOPLEVEL_KEYS
        HKEY_CLASSES_ROOT = &H80000000
        HKEY_CURRENT_CONFIG = &H80000005
        HKEY_CURRENT_USER = &H80000001
        HKEY_DYN_DATA = &H80000006
        HKEY_LOCAL_MACHINE = &H80000002
        HKEY_PERFORMANCE_DATA = &H80000004
        HKEY_USERS = &H80000003
    End Enum
    Private Sub DataSource_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormIsLoaded = False
        If DebugMode = "ON" Then MsgBox("In DataSource - Start of Load", MsgBoxStyle.Information)
        OptLocal.Visible = True
        OptNetwork.Visible = True
        OptCloud.Visible = True
        ' Empty stored values fall back to defaults: user "Administrator" and local location "L".
        If APIUserID = "" Then APIUserID = "Administrator"
        APIUser_ID.Text = APIUserID
        APIUserPW.Text = APIPassword
        ' Only "L" and "N" are tested; any other location code is treated as cloud.
        If APILocation = "" Then APILocation = "L"
        If APILocation = "L" Then
            APIConfig = New ApiConfiguration("http://localhost:8080/accountright")
            OptLocal.Checked = True

        ElseIf APILocation = "N" Then
            ' A network choice without a server name falls back to local.
            If APIServerName <> "" Then
                APIConfigText = "http://" + APIServerName + ":8080/accountright"
                APIConfig = New ApiConfiguration(APIConfigText)
                If APIDataFile IsNot Nothing Then
                    Try
                        ' Points a previously chosen file's URI at the server instead of
                        ' localhost; any failure while rebuilding the URI is ignored.
                        APIDataFile.Uri = New System.Uri(APIDataFile.Uri.AbsoluteUri.Replace("localhost", APIServerName))
                    Catch ex As Exception

                    End Try

                End If

                OptNetwork.Checked = True
            Else
                APILocation = "L"
                OptLocal.Checked = True
            End If
        Else
            DS_SetupCloudAPIConfig()
            OptCloud.Checked = True
        End If
        ShowAPIFiles()
        If RetainPW <> False Then
            ChkRetain.Checked = True
        Else
            ChkRetain.Checked = False
        End If

        SuccessfulTest = False
        FormIsLoaded = True

    End Sub
    ''' <summary>
    ''' Builds the cloud configuration and fetches tokens, forcing a fresh login when MyDot is
    ''' nonzero. APITokens can come back Nothing, and every caller checks for that.
    ''' </summary>
    Public Sub DS_SetupCloudAPIConfig()
        APIConfig = New ApiConfiguration("YOUR_MYOB_CLIENT_ID", "YOUR_MYOB_CLIENT_SECRET", "http://desktop", "https://api.myob.com/accountright", True, Nothing)
        MakeNewLogin = False
        If MyDot <> 0 Then MakeNewLogin = True
        APITokens = MYOBCloudTokens.CheckAndGetToken(MakeNewLogin)
        MakeNewLogin = False
        ' Under Option Strict Off the number is compared with False, so any nonzero MyDot passes;
        ' with choice "O" it is reset so the forced login happens once.
        If MyDot <> False And MyDotChoice = "O" Then
            MyDot = 0
            MyDotChoice = ""
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the service for the current location, then lists the company files into LstFiles
    ''' and the parallel arrays; errors are reported and end the routine.
    ''' </summary>
    Public Sub ShowAPIFiles()
        Dim FC As New CompanyFile

        ' Arrays are reset to 11 slots (0 to 10) on every refresh, discarding earlier entries.
        N = 0
        MaxIDSub = 10
        ReDim FileID(MaxIDSub)
        ReDim FileAPI(MaxIDSub)
        ReDim FileName(MaxIDSub)
        ReDim FileVersion(MaxIDSub)

        If DebugMode = "ON" Then MsgBox("Start reading company files")
        If APILocation = "L" Then
            APIConfig = New ApiConfiguration("http://localhost:8080/accountright")
            APICompanyFileService = New CompanyFileService(APIConfig, Nothing, Nothing)
        End If
        If APILocation = "N" Then
            ' APIConfigText is the server URL set earlier by Load or the network option handler.
            APIConfig = New ApiConfiguration(APIConfigText)
            Try
                ' On the first listing APIDataFile may be Nothing; the resulting exception is
                ' swallowed.
                APIDataFile.Uri = New System.Uri(APIDataFile.Uri.AbsoluteUri.Replace("localhost", APIServerName))
            Catch ex As Exception

            End Try

            APICompanyFileService = New CompanyFileService(APIConfig, Nothing, Nothing)
        End If
        If APILocation = "C" Then
            Try
                DS_SetupCloudAPIConfig()
                ' A token failure exits before the list is cleared, so the previous entries stay
                ' shown.
                If APITokens Is Nothing Then
                    MsgBox("Unable to connect to cloud files", MsgBoxStyle.Critical, "MYOB Connection")
                    Exit Sub
                End If
                APICompanyFileService = New CompanyFileService(APIConfig, Nothing, APITokens)
            Catch ex As Exception
                MsgBox("Unable to connect to cloud files", MsgBoxStyle.Critical, "MYOB Connection")
                Exit Sub
            End Try
        End If
        FileNbr = 0
        Me.LstFiles.Items.Clear()
        Try
            For Each FC In APICompanyFileService.GetRange()
                ' Files whose library path contains "Samples" are skipped unless IncludeSamples is
                ' set.
                If FC.LibraryPath.Contains("Samples") = False Or IncludeSamples Then
                    sX = FC.Id.ToString()
                    sX1 = FC.Name
                    sX2 = FC.ProductVersion
                    sTxt = FC.LibraryPath.ToString
                    ' Scans backwards for the last backslash to keep only the file name. Example:
                    ' "C:\Lib\Shop.myox" has its last "\" at position 7, N becomes 8 and Mid
                    ' returns "Shop.myox"; with no backslash N stays 0, becomes 1 and the whole
                    ' path is kept.
                    N = 0
                    For I = Len(sTxt) To 1 Step -1
                        If Mid(sTxt, I, 1) = "\" Then
                            N = I
                            Exit For
                        End If
                    Next
                    N = N + 1
                    sX3 = Mid(sTxt, N)
                    FileNbr = FileNbr + 1
                    LstFiles.Items.Add(New CLstItem(sX3, FileNbr))
                    ' Grows the arrays before writing past the bound: the 11th file makes FileNbr
                    ' 11 > 10, so the bound becomes 20; Preserve keeps the earlier entries.
                    If FileNbr > MaxIDSub Then
                        MaxIDSub = MaxIDSub + 10
                        ReDim Preserve FileID(MaxIDSub)
                        ReDim Preserve FileAPI(MaxIDSub)
                        ReDim Preserve FileName(MaxIDSub)
                        ReDim Preserve FileVersion(MaxIDSub)
                    End If
                    FileID(FileNbr) = sX
                    FileAPI(FileNbr) = FC
                    FileName(FileNbr) = sX3
                    FileVersion(FileNbr) = sX2
                End If
            Next
            Me.LstFiles.DisplayMember = "Name"
            ' When no file passed the filter, Items(0) throws; that exception has no inner
            ' exception, so the user sees "Unable to read any ... data files."
            Me.LstFiles.Text = Me.LstFiles.Items(0).ToString

        Catch ex As Exception
            ' Exceptions wrapping an inner exception come from the SDK call and are shown through
            ' the interpreter, prefixed with the last library path read.
            If ex.InnerException IsNot Nothing Then
                MsgBox(sTxt + " " + SelreliaExceptionInterpreter.InterpretMYOBException(ex), MsgBoxStyle.Critical, "Error")
                Exit Sub
            Else
                If APILocation = "L" Then sX1 = "Local"
                If APILocation = "N" Then sX1 = "Network"
                If APILocation = "C" Then sX1 = "Online"
                MsgBox("Unable to read any " + sX1 + " data files.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Probes the selected file with the typed credentials by fetching its accounting properties.
    ''' The file and user values are written to the shared state before the probe, so they stay set
    ''' even when it fails. The name and path labels are filled only on success.
    ''' </summary>
    Public Sub CmdTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdTest.Click
        LblName.Text = ""
        LblFile.Text = ""
        TryAgain = 0
        If LstFiles.SelectedIndex = -1 Then
            MsgBox("Please select a company file", MsgBoxStyle.Exclamation, "MYOB Connection")
            Exit Sub
        End If
        ' ItemID of the list item is the index into the parallel arrays filled by ShowAPIFiles.
        sItem = LstFiles.Items(LstFiles.SelectedIndex)
        FileNbr = sItem.ItemID
        sTxt = FileName(FileNbr)
        APIDataFile = FileAPI(FileNbr)
        APIFileUID = FileID(FileNbr)
        sX = FileVersion(FileNbr)
        APIUserID = APIUser_ID.Text
        APIPassword = APIUserPW.Text
        APICredentials = New CompanyFileCredentials(APIUserID, APIPassword)

        Dim collection As Version2.PagedCollection(Of Version2.GeneralLedger.AccountingProperties)
        Dim AccountProperty As Version2.GeneralLedger.AccountingProperties = Nothing
        ' Built with whatever configuration and tokens are current, then replaced to match the
        ' location.
        Dim accPropertiesService As Services.GeneralLedger.AccountingPropertiesService = New AccountingPropertiesService(APIConfig, Nothing, APITokens)
        Try
            If APILocation = "C" Then
                DS_SetupCloudAPIConfig()
                ' A cloud token failure ends the test without a message.
                If APITokens Is Nothing Then Exit Sub
                accPropertiesService = New AccountingPropertiesService(APIConfig, Nothing, APITokens)
            End If
            If APILocation = "L" Then accPropertiesService = New AccountingPropertiesService(APIConfig, Nothing, Nothing)
            If APILocation = "N" Then
                Try
                    APIDataFile.Uri = New System.Uri(APIDataFile.Uri.AbsoluteUri.Replace("localhost", APIServerName))
                Catch ex As Exception

                End Try


            End If
            Try
                ' The empty query fetches all properties; the result only matters as proof that
                ' the connection and login work.
                collection = accPropertiesService.GetRange(APIDataFile, "", APICredentials, Nothing)
                sX = "Successful connection to: " + vbNewLine
                sX = sX + "   " + sTxt
                iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "MYOB Connection")
                ' Moves focus to the exit button so Enter commits the tested file.
                Exit_Renamed.Focus()
            Catch ex As Exception
                ' On a failed probe the interpreted error is shown and the labels stay blank.
                If ex.InnerException IsNot Nothing AndAlso ex.InnerException.Message.Contains("404") Then
                    sX = "Remote server not found" + vbNewLine
                Else
                    sX = "Invalid Username, Password or MYOB File version not current. Please try again."
                End If
                N = MsgBox("Connect error details: " + SelreliaExceptionInterpreter.InterpretMYOBException(ex), MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try

        Catch ex As Exception
            ' Catches failures outside the inner probe, such as cloud setup throwing, and reports
            ' the file version as incompatible before showing details.
            If ex.InnerException IsNot Nothing AndAlso ex.InnerException.Message.Contains("501") Then
                sX = "This file is version " + FileVersion(FileNbr) + vbNewLine
                sX = sX + "It is not compatible with your computer's version of MYOB." + vbNewLine
            Else
                sX = "This file is version " + FileVersion(FileNbr) + vbNewLine
                sX = sX + "It is not compatible with your computer's version of MYOB." + vbNewLine
            End If
            iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "MYOB Connection")
            MsgBox("Connect error details: " + SelreliaExceptionInterpreter.InterpretMYOBException(ex), MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        LblName.Text = APIDataFile.Name
        LblFile.Text = APIDataFile.LibraryPath

    End Sub
    ''' <summary>
    ''' Commits the selected file. APIDriver is set and APIRemote records "True" or "False" for the
    ''' cloud option before any validation.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        APIDriver = True
        If OptCloud.Checked Then APIRemote = "True" Else APIRemote = "False"
        If LstFiles.SelectedIndex = -1 Then
            sX = "You have not selected a company file." + vbNewLine + vbNewLine
            sX = sX + "Do you want to exit this screen?"
            N = MsgBox(sX, MsgBoxStyle.YesNo, "MYOB Connection")
            ' On No the form stays open, but the chosen file and user are still cleared.
            If N = vbYes Then
                Me.Close()
            End If
            ' With no selection the chosen file, its ID and the user are cleared before returning.
            APIDataFile = Nothing
            APIFileUID = Nothing
            APIUserID = ""
            Exit Sub
        End If
        APIUserID = APIUser_ID.Text
        APIPassword = APIUserPW.Text
        APICredentials = New CompanyFileCredentials(APIUserID, APIPassword)

        ' Resolves the file through the same ItemID index used by CmdTest.
        sItem = LstFiles.Items(LstFiles.SelectedIndex)
        FileNbr = sItem.ItemID
        APIDataFile = FileAPI(FileNbr)
        APIFileUID = FileID(FileNbr)
        sX = FileName(FileNbr)

        If APIDataFile Is Nothing Then
            MsgBox("Please select a Company file", MsgBoxStyle.OkOnly, "MYOB Connection")
            Exit Sub
        End If
        If APIUserID = "" Then
            MsgBox("Please enter a UserID", MsgBoxStyle.OkOnly, "MYOB Connection")
            Exit Sub
        End If

        Dim accPropertiesService As Services.GeneralLedger.AccountingPropertiesService = Nothing

        ' Local and network reuse the current configuration without tokens; cloud rebuilds the
        ' configuration and gets tokens first.
        If APILocation = "L" Then
            accPropertiesService = New AccountingPropertiesService(APIConfig, Nothing, Nothing)
        End If
        Dim collectionP As Version2.PagedCollection(Of Version2.GeneralLedger.AccountingProperties)
        Dim ReadProperty As Version2.GeneralLedger.AccountingProperties
        If APILocation = "N" Then
            Try
                APIDataFile.Uri = New System.Uri(APIDataFile.Uri.AbsoluteUri.Replace("localhost", APIServerName))
            Catch ex As Exception

            End Try
            accPropertiesService = New AccountingPropertiesService(APIConfig, Nothing, Nothing)
        End If
        If APILocation = "C" Then
            ' Refreshes the cloud configuration and tokens, because they may have been fetched
            ' long before the exit button was pressed.
            DS_SetupCloudAPIConfig()
            If APITokens Is Nothing Then
                MsgBox("Unable to connect to cloud file", MsgBoxStyle.OkOnly, "MYOB Connection")
                Exit Sub
            End If
            accPropertiesService = New AccountingPropertiesService(APIConfig, Nothing, APITokens)
        End If


        ReadProperty = Nothing
        Try
            ' Same accounting-properties probe as CmdTest; N only receives the count.
            collectionP = accPropertiesService.GetRange(APIDataFile, "", APICredentials, Nothing)
            N = collectionP.Count
        Catch ex As Exception
            ' An inner message containing "501" is reported as a version mismatch, anything else
            ' as bad credentials. Either way the file ID is cleared and Okay is set to False, and
            ' the form closes only if the user answers Yes.
            If ex.InnerException IsNot Nothing AndAlso ex.InnerException.Message.Contains("501") Then
                sX = "This file is version " + FileVersion(FileNbr) + vbNewLine
                sX = sX + "It is not compatible with your computer's version of MYOB." + vbNewLine
            Else
                sX = "Invalid Username or Password. Please try again." + vbNewLine
            End If
            sX = sX + "Do you want to exit this screen without connecting?"
            N = MsgBox(sX, MsgBoxStyle.YesNo, "MYOB Connection")
            APIFileUID = Nothing
            If N = vbYes Then
                Me.Close()
            End If
            Okay = False
            Exit Sub
        End Try
        ' Set only after a successful probe, before the company information is loaded.
        NewDataSource = True


        ' GotCompanyInfo is passed ByRef, so MakeAPIConnection sets the caller's value.
        MakeAPIConnection(GotCompanyInfo)
        If APILocation = "C" Then Oncloud = True
        ' Stores whether the password should be kept, taken from the checkbox state at exit.
        If ChkRetain.Checked Then RetainPW = True Else RetainPW = False
        Me.Close()


    End Sub
    ''' <summary>
    ''' Loads the company information into GotCompanyInfo before running the registration check,
    ''' then copies MBVersionType into sX.
    ''' </summary>
    Public Sub MakeAPIConnection(ByRef GotCompanyInfo As Boolean)
        Call GetCompanyInformation(GotCompanyInfo)
        Call CheckRegistration()
        sX = MBVersionType
    End Sub
    ''' <summary>
    ''' For a file whose name ends in MYOX, looks for the three named ODBC drivers in cboDrivers and
    ''' selects one. J counts the matches, and the selection is set while exactly one has been seen.
    ''' For example, with the 2011 driver at index 0 and the 2013 driver at index 3, index 0 makes J
    ''' 1 and selects 2011; index 3 makes J 2, so 2011 stays selected. Product and driver controls
    ''' are disabled for the API interface and re-enabled for other files.
    ''' </summary>
    Private Sub CheckHuxleyFile()

        Dim Hux2011, Hux2012, Hux2013 As Short
        ' Compares the last four characters, upper-cased, so "myox" and "MYOX" both match.
        If Strings.Right(UCase(sFile), 4) = "MYOX" Then
            Hux2011 = -1
            Hux2012 = -1
            Hux2013 = -1
            J = 0
            For I = 1 To cboDrivers.Items.Count
                If cboDrivers.Items(I - 1) = "MYOB_AccountRight_2011" Then
                    Hux2011 = I - 1
                    J = J + 1
                End If
                If cboDrivers.Items(I - 1) = "MYOB_AccountRight_2012" Then
                    Hux2012 = I - 1
                    J = J + 1
                End If
                If cboDrivers.Items(I - 1) = "MYOB_AccountRight_2013" Then
                    Hux2013 = I - 1
                    J = J + 1
                End If

                If J = 1 Then
                    If Hux2011 >= 0 Then cboDrivers.Text = cboDrivers.Items(Hux2011)
                    If Hux2012 >= 0 Then cboDrivers.Text = cboDrivers.Items(Hux2012)
                    If Hux2013 >= 0 Then cboDrivers.Text = cboDrivers.Items(Hux2013)
                End If
            Next
            If MYOBInterface = "API" Then
                txtProduct.Enabled = False
                CmdBrsProduct.Enabled = False
                cboDrivers.Enabled = False
            End If
        Else
            txtProduct.Enabled = True
            CmdBrsProduct.Enabled = True
            cboDrivers.Enabled = True
        End If

    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Opens the HTML help file at context 1000.
        HelpContextID = 1000
        HtmlHelp(0, HelpFileName, 15, HelpContextID)
    End Sub
    Private Sub DataSource_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Close()
    End Sub
    Private Sub Text1_KeyPress(ByRef KeyAscii As Short)
        ' Enter (key code 13) acts as the exit button.
        If KeyAscii = 13 Then
            Call Exit_Renamed_Click(Exit_Renamed, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Makes two passes, each with its own ODBC environment handle that is freed afterwards. The
    ''' first adds installed drivers whose names start with "MYO" to cboDrivers and counts them in
    ''' NbrDrivers. The second counts data sources whose description starts with "MYO" and contains
    ''' "2011", leaving the last matching DSN name in sX. Each loop stops on the first nonzero
    ''' return, either no more data or an error, and On Error Resume Next carries on past runtime
    ''' errors.
    ''' </summary>
    Public Sub GetDSNsAndDrivers()
        Dim pcbDSN As Short
        Dim pcbDescription As Short
        Dim pcbAttributes As Short
        Dim henv As Integer
        Dim dsnBuffer As String
        Dim descriptionBuffer As String
        Dim DSNOut As String
        Dim DescriptionOut As String
        Dim dsn As String
        Dim description As String

        dsnBuffer = Space(1024)
        descriptionBuffer = Space(1024)
        On Error Resume Next

        I = 0
        NbrDrivers = 0
        If SQLAllocEnv(henv) <> -1 Then
            Do Until I <> 0
                descriptionBuffer = Space(1024)
                ' Direction 1 matches SQL_FETCH_NEXT; the driver name lands in descriptionBuffer
                ' and its length in pcbDescription.
                I = SQLDrivers(henv, 1, descriptionBuffer, 1024, pcbDescription, DescriptionOut, 1024, pcbAttributes)
                description = Strings.Left(descriptionBuffer, pcbDescription)
                ' Skips entries made only of spaces.
                If UCase(Strings.Left(description, 3)) = "MYO" And description <> Space(pcbDescription) Then
                    cboDrivers.Items.Add((description))
                    NbrDrivers = NbrDrivers + 1
                End If
            Loop
            SQLFreeEnv(henv)
        End If

        I = 0
        NbrDSN = 0
        If SQLAllocEnv(henv) <> -1 Then
            Do Until I <> 0
                dsnBuffer = Space(1024)
                descriptionBuffer = Space(1024)
                I = SQLDataSources(henv, 1, dsnBuffer, 1024, pcbDSN, descriptionBuffer, 1024, pcbDescription)
                ' Buffers are trimmed to the lengths returned, because the rest is padding from
                ' Space(1024).
                dsn = Strings.Left(dsnBuffer, pcbDSN)
                description = Strings.Left(descriptionBuffer, pcbDescription)
                If UCase(Strings.Left(description, 3)) = "MYO" And description <> Space(pcbDescription) Then
                    If InStr(description, "2011") > 0 Then
                        sX = dsn
                        NbrDSN = NbrDSN + 1
                    End If
                End If
            Loop
            SQLFreeEnv(henv)
        End If

    End Sub
    ''' <summary>
    ''' Creates or opens the key, writes strdata as a string value and closes the key. The result
    ''' reflects the last call made: RegCloseKey when the key opened, RegCreateKey otherwise. Any
    ''' runtime error returns False.
    ''' </summary>
    Private Function WriteStringToRegistry(ByRef Hkey As REG_TOPLEVEL_KEYS, ByRef strPath As String, ByRef strValue As String, ByRef strdata As String) As Boolean

        Dim keyhand As Integer
        Dim r As Integer
        On Error GoTo WriteStringToRegistry_Error
        r = RegCreateKey(Hkey, strPath, keyhand)
        If r = 0 Then


            r = RegSetValueEx(keyhand, strValue, 0, REG_SZ, strdata, Len(strdata))
            r = RegCloseKey(keyhand)
        End If
        WriteStringToRegistry = (r = 0)

        Exit Function

WriteStringToRegistry_Error:
        WriteStringToRegistry = False
        Exit Function
    End Function
    ''' <summary>
    ''' Switches to the cloud location. A setup error is shown, but the panel still switches and
    ''' files are listed once the form has loaded.
    ''' </summary>
    Private Sub OptCloud_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptCloud.CheckedChanged
        If eventSender.Checked Then
            MYOBInterface = "API"
            APILocation = "C"
            Try
                DS_SetupCloudAPIConfig()
            Catch ex As Exception
                MsgBox("Connecting to Online file: " + SelreliaExceptionInterpreter.InterpretMYOBException(ex), MsgBoxStyle.Critical, "Error")
            End Try
            ' Moves the ODBC frame off to x 5300 and brings the API frame to x 53, so only the API
            ' controls are in view.
            FrameODBC.Left = 5300
            FrameAPI.Left = 53
            txtDatabase.Text = DataFile
            LblDAProduct.Visible = False
            LblDriver.Visible = False
            txtProduct.Visible = False
            cboDrivers.Visible = False
            CmdBrsProduct.Visible = False
            SuccessfulTest = False
            If FormIsLoaded Then ShowAPIFiles()
        End If
    End Sub
    Private Sub OptLocal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptLocal.CheckedChanged
        If eventSender.Checked Then
            MYOBInterface = "API"
            APILocation = "L"
            ' Host names are case-insensitive, so this addresses the same local service as the
            ' lower-case URL used elsewhere.
            APIConfig = New ApiConfiguration("http://LocalHost:8080/accountright")
            FrameAPI.Left = 53
            FrameODBC.Left = 5300
            txtDatabase.Text = DataFile
            LblDAProduct.Visible = False
            LblDriver.Visible = False
            txtProduct.Visible = False
            cboDrivers.Visible = False
            CmdBrsProduct.Visible = False
            SuccessfulTest = False
            If FormIsLoaded Then ShowAPIFiles()

        End If
    End Sub
    ''' <summary>
    ''' Needs a stored server name; without one it shows a message and reverts to local.
    ''' </summary>
    Private Sub OptNetwork_CheckedChanged(sender As Object, e As EventArgs) Handles OptNetwork.CheckedChanged
        If sender.Checked Then
            MYOBInterface = "API"
            APILocation = "N"
            If APIServerName <> "" Then
                APIConfigText = "http://" + APIServerName + ":8080/accountright"
                APIConfig = New ApiConfiguration(APIConfigText)
            Else
                sTxt = "Please enter the Server Name in Setup / Preferences"
                N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Missing Server name")
                APILocation = "L"
                ' Checking OptLocal raises OptLocal_CheckedChanged, which sets up the local
                ' configuration and relists the files once the form has loaded.
                OptLocal.Checked = True
                Exit Sub
            End If
            FrameAPI.Left = 53
            FrameODBC.Left = 5300
            txtDatabase.Text = DataFile
            LblDAProduct.Visible = False
            LblDriver.Visible = False
            txtProduct.Visible = False
            cboDrivers.Visible = False
            CmdBrsProduct.Visible = False
            SuccessfulTest = False
            If FormIsLoaded Then ShowAPIFiles()

        End If
    End Sub
    Private Sub APIUserPW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles APIUserPW.KeyPress
        ' Enter in the password box only moves focus to the test button; the test runs when that
        ' button is pressed.
        If e.KeyChar = ChrW(Keys.Enter) Then CmdTest.Focus()

    End Sub
    Private Sub DataSource_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form; F1 opens help at context 6010.
        If e.KeyCode = Keys.Escape Then Close()
        If e.KeyCode = Keys.F1 Then
            HelpContextID = 6010
            HtmlHelp(0, HelpFileName, 15, HelpContextID)

        End If
    End Sub
    Private Sub ChkRetain_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRetain.CheckedChanged

    End Sub
End Class
