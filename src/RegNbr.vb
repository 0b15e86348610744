''' <summary>
''' Checks a registration key against one rebuilt from this machine's lock number, and shows the
''' result on the form. CreateLock turns the C: volume serial into a six-digit lock number.
''' MakeMBKey turns that lock number into the expected key, adding a packed purchase date for annual
''' keys or a month code for monthly keys. Register reads the typed key's last group to find the
''' licence type, builds the expected key, compares the two and acts on LicenceStatus. ValidateKey
''' first fetches the online status for monthly keys. Much state passes through form fields and
''' shared variables (sX, sTxt, N, UserKey, RegOkay, sRunMode), so FindLastGroupPosn must run before
''' anything reads LicenceType or LastGroupPosn.
''' </summary>
Friend Class RegNbr
	Inherits System.Windows.Forms.Form
	
    Public MakeAPIKey As Boolean
	
	
	Dim AmountPayable As Decimal
	Dim AnnualExpiryDate As String
	Dim AnnualSub As Short
	Dim GettingKeyFor As String
	Dim IncludeDate As Short
	''' <summary>
	''' Set by Register from PurchaseDateValid; when true, MakeMBKey packs the purchase date and
	''' uses the "A" suffix.
	''' </summary>
	Dim IncludeDateInLicence As Short
	Dim MonthlySub As Short
	''' <summary>
	''' One-based index just past the last hyphen and past any type letter A, M or P; 0 when the key
	''' has no hyphen.
	''' </summary>
	Dim LastGroupPosn As Short
	''' <summary>
	''' 0 means unpaid and shows a warning; 1 means current; 9 is used for non-monthly keys and when
	''' the online check fails; ValidateKey sets -1 before a monthly lookup.
	''' </summary>
	Dim LicenceStatus As Short
	Dim LicenceType As String
	Dim NbrHyphens As Short
	Dim Posn As Short
	Dim PurchaseDate As String
	Dim PurchaseDateValid As Boolean
	Dim KeyError As Short
	Dim KeyVal As Long
    Dim sCheckLock As String
	Dim sExe As String
	Dim sExpiryMonth As String
	Dim sGreeting As String
	Dim sHexKey, sHexDate As String
	Dim sCrc As String
	Dim sKeyNbr As String
	Dim sLockNbr As String
	
	
	
	''' <summary>
	''' Key text under test; Register compares it exactly, case included, with the key MakeMBKey
	''' builds.
	''' </summary>
	Public TestKey As String
	''' <summary>
	''' Expected key built by MakeMBKey, e.g. "MC2-333348-A31336A328".
	''' </summary>
	Public sRegKey As String
	''' <summary>
	''' When nonzero, CreateLock is skipped so a preset UserLockNbr is used.
	''' </summary>
	Public LockTest As Short
	
	''' <summary>
	''' ANSI volume query; CreateLock uses only the serial number it returns.
	''' </summary>
	Private Declare Function GetVolumeInformation Lib "kernel32"  Alias "GetVolumeInformationA"(ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
	
	
	Private Sub CmdCheckReg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		'GET KEY FROM TEXT BOX
		TestKey = RTrim(UCase(TxtKeyBox.Text))
		'TEST KEY
		ValidateKey()
		'TESTY REG OKAY - 1 IF VALID
		If RegOkay Then
			'DISPLAY DETAILS AND TURN KEY GREEN
			TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
			TxtOwner.Enabled = True
			TxtOwner.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
			TxtOwner.Text = UserName
			LblReg.Text = "Registered Copy"
			'REGISTRATION NOT OKAY
		Else
			KeyNotValid()
			
		End If
	End Sub
	
	''' <summary>
	''' Puts the form and the shared state into demo mode. UserName is copied back from the owner
	''' box so both read "Unregistered".
	''' </summary>
	Private Sub KeyNotValid()
		sRunMode = "Demo"

		LblValid.Text = "The key is not valid"
		TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FFFF)
		LblReg.Text = "UNREGISTERED !"
		TxtOwner.Text = "Unregistered"
		UserName = TxtOwner.Text
		UserKey = ""
		RegOkay = False
	End Sub
	
	''' <summary>
	''' Copies the owner box into UserName and RegisteredToName before closing, so any name the user
	''' typed is kept.
	''' </summary>
	Private Sub CmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkay.Click
		sX = UserKey
		UserName = TxtOwner.Text
		RegisteredToName = UserName
		Me.Close()
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
	
	Private Sub RegNbr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		LoadDetails()
		
	End Sub
	
	Public Sub LoadDetails()
		' Create lock number
		If Not LockTest Then
			CreateLock(UserLockNbr)
		End If
		' Major and minor are joined with a dot, but build and revision are added with no
		' separator: version 2.1 build 3 revision 4 shows "2.134".
		sX = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build
		sX = sX & My.Application.Info.Version.Revision
		LblVersionNbr.Text = sX
		sExe = FixPath(My.Application.Info.DirectoryPath) & "WelnoVia.exe"
		sX = FileDateTime(sExe)
		' The first ten characters of the executable's file date, which is the date part for a
		' dd/mm/yyyy style format.
		LblVersionDate.Text = Strings.Left(sX, 10)
		Label2.Text = UserLockNbr
		sX = UserName
		
		' A stored key is checked again at load, so a form opened with a valid key shows as
		' registered at once.
		If UserKey <> "" Then
			TestKey = UserKey
			Register()
			If RegOkay Then
				DisplayRegNbr()
			End If
		End If
		
	End Sub
	''' <summary>
	''' Works on KeyAscii by reference: any key other than a digit, Enter, Backspace or Tab beeps
	''' and is cancelled by setting it to the null character.
	''' </summary>
	Private Sub KeyBox_KeyPress(ByRef KeyAscii As Short)
		' Handler for 'KeyPress' Event on control 'Keybox'
		Dim OK As Short
		K = KeyAscii
		'TESTS KEYSTROKE - ONLY 0 TO 9 DIGITS
		OK = 0
		If K >=  Asc("0") And K <=  Asc("9") Then
			OK = -1
		Else
			If K <> Asc(vbCr) And K <> 8 And K <>  Asc(vbTab) Then
				'BEEPS IF INCORRECT
				Beep()
				KeyAscii = Asc(vbNullChar)
			End If
		End If
		' checks count - limit to 5 digits and any keypress will reset the key
		sTxt = TxtKeyBox.Text
		L = Len(sTxt)
		'INSERTS DIGIT IF < 5
		If OK And (L <= 5) Then
			sTxt = sTxt & Chr(K)
		End If
		'GETS LENGHT OF STRING IF 5 OR 8 DIGITS SET SWITCHES
		L = Len(sTxt)
		' Anything but exactly six characters, or Backspace at six, resets to demo. Example:
		' "12345" plus "6" gives length 6, and Register runs.
		If L <> 6 Or (L = 6 And K = 8) Then
			Okay = False
			TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
			LblReg.Text = "UNREGISTERED !"
			TxtOwner.Text = "Unregistered version"
			sRunMode = "Demo"
			UserKey = ""
			UserName = "Sample Company Ltd"
		Else
			If L = 6 Then
				' TESTS KEY
				TestKey = sTxt
				Register()
				If RegOkay Then
					DisplayRegNbr()
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Shows the registered state; an empty name is replaced by a placeholder that Register later
	''' recognises by its first ten characters.
	''' </summary>
	Private Sub DisplayRegNbr()
		CmdOkay.Enabled = True
		TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
		LblReg.Text = "Registered to"
		TxtKeyBox.Text = UserKey
		TxtOwner.Enabled = True
		TxtOwner.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
		If UserName = "" Then
			UserName = "Enter your Company name here"
		End If
		TxtOwner.Text = UserName
		sRunMode = "Reg"
	End Sub
	
	''' <summary>
	''' Builds the expected key for the current lock number into sRegKey. Each of the six core
	''' digits is the last digit of a sum or product of two lock digits. Example, lock "123456":
	''' 4*3*9=108 gives 8, 5+2*3=11 gives 1, 2*6*4=48 gives 8, 1*5*5=25 gives 5, 3*4*6=72 gives 2,
	''' 6+1*5=11 gives 1, so the result is "818521".
	''' </summary>
	Private Sub MakeMBKey(ByRef UserLockNbr As String)
		
		
		Dim X2 As Double
		Dim I As Short
		Dim Y2 As Integer
		
		Dim sA As String
		Dim sB As String
		
		Dim APIKey As Short
		
		' Is it an API Key
		If Mid(TestKey, 2, 1) = "M" Then
			APIKey = True
		End If
		
		sKeyNbr = ""
		
		sA = Mid(UserLockNbr, 4, 1)
		sB = Mid(UserLockNbr, 3, 1)
		
		X2 = Val(sA) * Val(sB) * 9
		AddChar(X2)
		
		sA = Mid(UserLockNbr, 5, 1)
		sB = Mid(UserLockNbr, 2, 1)
		X2 = Val(sA) + (Val(sB) * 3)
		AddChar(X2)
		
		sA = Mid(UserLockNbr, 2, 1)
		sB = Mid(UserLockNbr, 6, 1)
		X2 = Val(sA) * Val(sB) * 4
		AddChar(X2)
		
		
		sA = Mid(UserLockNbr, 1, 1)
		sB = Mid(UserLockNbr, 5, 1)
		X2 = Val(sA) * Val(sB) * 5
		AddChar(X2)
		
		sA = Mid(UserLockNbr, 3, 1)
		sB = Mid(UserLockNbr, 4, 1)
		X2 = Val(sA) * Val(sB) * 6
		AddChar(X2)
		
		sA = Mid(UserLockNbr, 6, 1)
		sB = Mid(UserLockNbr, 1, 1)
		X2 = Val(sA) + (Val(sB) * 5)
		AddChar(X2)
		
		sX = sKeyNbr
		
		' Add expiry date bit
		
		If IncludeDateInLicence Then
			GettingKeyFor = "MM"
			AddExpiryDate()
		End If
		
		Y2 = CInt(Val(sKeyNbr))
		
		If APIKey Then
			N = 254
		Else
			N = 285
		End If
		
		' Example: 818521*285 = 233278485. Shorter products are padded with a fixed six-digit
		' string so the loop below has enough characters to pick from.
		sTxt = LTrim(Str(Y2 * N))
		If Len(sTxt) < 9 Then
			sTxt = sTxt & "658723"
		End If
		sKeyNbr = ""
		I = 0
		' Each nonzero digit d chooses the d-th character, and zeros are skipped. For "233278485"
		' the digits 2,3,3,2,7,8 pick "333348".
		Do 
			I = I + 1
			N = CShort(Mid(sTxt, I, 1))
			If N > 0 Then
				sKeyNbr = sKeyNbr & Mid(sTxt, N, 1)
			End If
		Loop Until Len(sKeyNbr) >= 6
		
		If IncludeDateInLicence Then
			sX = "A"
			sCrc = AnnualExpiryDate
		Else
			' A monthly suffix is built from today's date (read as dd/mm/yyyy) as 2200 minus the
			' year, then the month plus 24. March 2025 gives "M17527", so a monthly key matches
			' only during the month it encodes.
			If LicenceType = "M" Then
				sX = "M"
				sX1 = Strings.Left(CStr(Today), 10)
				YY = CShort(Val(Mid(sX1, 7, 4)))
				N = 2200 - YY
				MM = CShort(Val(Mid(sX1, 4, 2)))
				MM = MM + 24
				sCrc = CStr(N) & CStr(MM)
			Else
				' "P" keys reuse AnnualExpiryDate as it was last set.
				sX = "P"
				sCrc = AnnualExpiryDate
			End If
		End If
		If APIKey Then
			sKeyNbr = "MM2-" & sKeyNbr & "-" & sX & sCrc
		Else
			sKeyNbr = "MC2-" & sKeyNbr & "-" & sX & sCrc
		End If
		
		sRegKey = sKeyNbr
		
	End Sub
	
	''' <summary>
	''' Keeps only the last digit of the value, e.g. 108 gives "8"; single digits pass through
	''' unchanged.
	''' </summary>
	Private Sub AddChar(ByRef dVal As Object)
		sX = LTrim(Str(dVal))
		If Len(sX) > 1 Then
			sX = Strings.Right(sX, 1)
		Else
			sX = sX
		End If
		sKeyNbr = sKeyNbr & sX
	End Sub
	
	Public Sub Register()
		
		' Any time containing "AM" gets the morning greeting; every other time gets the afternoon
		' greeting.
		sX = UCase(Now().ToShortTimeString)
		If sX.Contains("AM") Then
			sGreeting = "Good Morning"
			
		Else
			N = InStr(sX, ":")
			sX1 = Strings.Left(sX, N - 1)
			If Len(sX1) = 1 Then sX1 = "0" & sX1
			sX2 = Mid(sX, N + 1)
			sX3 = sX1 & sX2
			N = CInt(Val(sX3))
			If N >= 700 And N <= 12 Then
				sGreeting = "Good evening"
			Else
				sGreeting = "Good afternoon"
			End If
		End If
		
		GettingKeyFor = "MM"
		Dim sTest As String
		sTest = TestKey
		
		RegOkay = 0
		
		If Not LockTest Then
			CreateLock(UserLockNbr)
		End If
		
		
		' Initialise date
		PurchaseDateValid = False
		' Sets LicenceType, LastGroupPosn and NbrHyphens for the checks below; a key passes this
		' stage only with a last group and two or three hyphens.
		FindLastGroupPosn(TestKey)
		Okay = True
		If LastGroupPosn = 0 Then Okay = False
		If NbrHyphens <> 2 And NbrHyphens <> 3 Then
			Okay = False
		End If
		
		If Okay Then
			If LicenceType = "A" Then
				sX = TestKey
				ExtractPurchaseDate(sX, PurchaseDate)
			End If
			If LicenceType = "A" And PurchaseDateValid = False Then
				Okay = False
			End If
			If LicenceType = "P" Then
				Okay = True
			End If
			If LicenceType = "M" Then
				' The last two characters minus 24 must be a month from 1 to 12, matching the
				' suffix MakeMBKey writes.
				sTxt = Mid(TestKey, LastGroupPosn)
				MM = CShort(Val(Strings.Right(sTxt, 2)) - 24)
				If MM >= 1 And MM <= 12 Then
					Okay = True
				Else
					Okay = False
				End If
			End If
		End If
		
		' A type "X" key (no letter after the last hyphen) passes the checks above and is tested
		' only by the comparison below.
		If Okay = False Then
			N = MsgBox("Invalid key entered, please try again")
		Else
			If PurchaseDateValid Then
				IncludeDateInLicence = True
			Else
				IncludeDateInLicence = False
			End If
			MakeMBKey(UserLockNbr)
			' The whole string must match, so any difference in the lock digits, prefix or suffix
			' rejects the key.
			If sTest = sRegKey Then
				RegOkay = -1
				UserKey = sRegKey
				sRunMode = "Reg"
				If LicenceType = "A" Then
					If LicenceStatus = 0 Then
						' Display warning message
						sTxt = sGreeting & vbCrLf & vbCrLf
						sTxt = sTxt & "It appears that your Annual Subscription of $" & AmountPayable & " has not been paid." & vbCrLf & vbCrLf
						sTxt = sTxt & "  - Please contact 'admin@licensing.example' once payment has been made." & vbCrLf & vbCrLf
						sTxt = sTxt & "  - Please quote your Membership Manager Lock Number " & UserLockNbr & vbCrLf & vbCrLf
						sTxt = sTxt & "Until payment is made report content will be limited."
						N = MsgBox(sTxt, MsgBoxStyle.OkCancel, "Monthly Subscription")
						' A matching annual key still ends in demo mode while the online status
						' shows it as unpaid.
						RegOkay = 0
						sRunMode = "Demo"
						Exit Sub
					ElseIf LicenceStatus = 1 Or LicenceStatus = 9 Then ' Current
						' TestExpiry sets LicenceExpired and may show a renewal message.
						TestExpiry()
						If Not LicenceExpired Then
							UserKey = TestKey
							RegOkay = True
							If My.Forms.DataSource.TryAgain = 0 Then
								sRunMode = "Reg"
							End If
							LblValid.Text = "You have a valid Annual key. "
							TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
							If Mid(UserName, 1, 10) = "Enter your" Then
								UserName = ""
							End If
							If UserName = "" Or UserName = "Unregistered" Then
								UserName = ReportCompany
							End If
							TxtOwner.Text = UserName
							DisplayExpiryDate()
						Else
							UserKey = TestKey
							LblRegistered.Text = "Your licence has expired"
						End If
						Exit Sub
					End If
				End If
				If LicenceType = "M" Then
					If LicenceStatus = 0 Then
						' Display warning message
						sTxt = sGreeting & vbCrLf & vbCrLf
						sTxt = sTxt & "It appears that your Monthly Subscription of $" & AmountPayable & "has not been paid." & vbCrLf & vbCrLf
						sTxt = sTxt & "  - Please contact 'admin@licensing.example' once payment has been made." & vbCrLf & vbCrLf
						sTxt = sTxt & "  - Please quote your Membership Manager Lock Number " & UserLockNbr & vbCrLf & vbCrLf
						sTxt = sTxt & "Until payment is made report content will be limited."
						N = MsgBox(sTxt, MsgBoxStyle.OkCancel, "Monthly Subscription")
						RegOkay = 0
						sRunMode = "Demo"
						Exit Sub
					ElseIf LicenceStatus = 9 Then
						sTxt = sGreeting & vbCrLf & vbCrLf
						sTxt = sTxt & "We are waiting for your Monthly Subscription to be set up and paid." & vbCrLf & vbCrLf
						sTxt = sTxt & "  - Please contact 'admin@licensing.example' once payment has been made." & vbCrLf & vbCrLf
						sTxt = sTxt & "  - Please quote your Membership Manager Lock Number " & UserLockNbr & vbCrLf & vbCrLf
						sTxt = sTxt & "Until payment is made report content will be limited."
						N = MsgBox(sTxt, MsgBoxStyle.OkCancel, "Monthly Subscription")
						LblValid.Text = "You have a valid Monthly Key."
						TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
						RegOkay = True
						sRunMode = "Demo"
						Exit Sub
					ElseIf LicenceStatus = 1 Then
						LblValid.Text = "You have a valid Monthly subscription."
						TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
						RegOkay = True
						sRunMode = "Reg"
					End If
					Exit Sub
				End If
				' Reached by "P" keys, "X" keys and annual keys whose status is neither 0, 1 nor
				' 9.
				LblReg.Text = "Registered to"
				If Mid(UserName, 1, 10) = "Enter your" Or TxtOwner.Text = "Unregistered" Then
					UserName = ""
				End If
				If UserName = "" Then
					UserName = ReportCompany
				End If
				TxtOwner.Text = UserName
				LblRegistered.Text = ""
				LblExpires.Text = ""
				If LicenceType = "A" Then
					DisplayExpiryDate()
				End If
			Else
				N = MsgBox("This Registration Key is not valid for the Lock number",,"Invalid Key")
			End If
		End If
	End Sub
	
	''' <summary>
	''' PurchaseDate holds yyyymm digits: "202403" gives month 3 and year 2024. "Valid to" shows
	''' MthDays(3), the same month, and 2025.
	''' </summary>
	Private Sub DisplayExpiryDate()
		Dim sRegistered As String
		If PurchaseDate <> "" Then
			MM = CShort(Val(Mid(PurchaseDate, 5, 2)))
			YY = CShort(Val(Mid(PurchaseDate, 1, 4)))
			sRegistered = "Registered: " & Mths(MM) & " " & CStr(YY) & "  "
			DD = MthDays(MM)
			YY = YY + 1
			sX = CStr(DD) & " " & Months(MM) & " " & CStr(YY)
			LblRegistered.Text = sRegistered
			LblExpires.Text = "Valid to: " & sX
		Else
			LblRegistered.Text = ""
			LblExpires.Text = ""
		End If
	End Sub
	
	Private Sub AddExpiryDate()
		' Runs only when GettingKeyFor is "SK"; MakeMBKey passes "MM", so only the packing below
		' runs.
		If GettingKeyFor = "SK" Then ' 14/06/2014 - This section required only for DB1 which is not used
			KeyVal = CLng(Val(sKeyNbr) + Val(PurchaseDate))
			sTxt = CStr(KeyVal)
			If Len(sTxt) < 9 Then
				sTxt = sTxt & "872394"
			End If
			sKeyNbr = ""
			Posn = 0
			Do 
				Posn = Posn + 1
				N = CInt(Val(Mid(sTxt, Posn, 1)))
				If N > 0 Then
					sKeyNbr = sKeyNbr & Mid(sTxt, N, 1)
				End If
			Loop Until Len(sKeyNbr) >= 6
		End If
		'Marker - Split into MB and SK as we're not storing the purchase date as a normal date - just month and year e.g.
		'today is 130516, registered for 1 year expires 130517
		sHexKey = Hex(CInt(Strings.Left(sKeyNbr, 3)))
		N = 0
		Do While Len(sHexKey) < 4
			N = N + 1
			sHexKey = sHexKey & Mid(sKeyNbr, N, 1)
		Loop
		sXDate = PurchaseDate
		' With no purchase date the user is prompted, KeyError is set, and AnnualExpiryDate keeps
		' its old value.
		If sXDate = "" Then
			N = MsgBox("Please enter a date", , "")
			KeyError = True
			Exit Sub
		End If
		' Example: 202403 is hex "316A3"; five characters need no padding.
		sHexDate = Hex(CInt(sXDate))
		N = 0
		Do While Len(sHexDate) < 5
			N = N + 1
			sHexDate = sHexDate & Mid(sKeyNbr, N, 1)
		Loop
		'MarkJ - this extracts 2 digits of the date and adds two digits from the key
		' then adds 3 digits from the date and two from the key
		' this begins to scramble to key and date numbers
		sX1 = Mid(sHexDate, 1, 2) & Mid(sHexKey, 1, 2) & Mid(sHexDate, 3) & Mid(sHexKey, 3)
		
		AnnualExpiryDate = sX1
		' This is temporary to double check AnnualExpiry internal code.
		sX = Strings.Left(sX1, 2) & Mid(sX1, 5, 3)
		L = CInt(Val("&H" & sX))
	End Sub
	
	''' <summary>
	''' Scans from the end for the last hyphen. For "MC2-333348-A31336A328" the hyphen is at 11, so
	''' LastGroupPosn is 12, then 13 after the "A". Without a hyphen, LicenceType keeps its previous
	''' value.
	''' </summary>
	Private Sub FindLastGroupPosn(ByRef sX As String)
		
		LastGroupPosn = 0
		For I = Len(sX) To 1 Step -1
			If Mid(sX, I, 1) = "-" Then
				LastGroupPosn = I + 1
				Exit For
			End If
		Next 
		If LastGroupPosn > 0 Then
			LicenceType = ""
			' The three letter tests run one after another, each on the position left by the one
			' before.
			If Mid(sX, LastGroupPosn, 1) = "A" Then
				LastGroupPosn = LastGroupPosn + 1
				LicenceType = "A"
			End If
			If Mid(sX, LastGroupPosn, 1) = "M" Then
				LastGroupPosn = LastGroupPosn + 1
				LicenceType = "M"
			End If
			If Mid(sX, LastGroupPosn, 1) = "P" Then
				LastGroupPosn = LastGroupPosn + 1
				LicenceType = "P"
			End If
			If LicenceType = "" Then LicenceType = "X"
		Else
			
		End If
		
		' All hyphens are counted, not only those before the last group.
		NbrHyphens = 0
		For I = 1 To Len(sX)
			If Mid(sX, I, 1) = "-" Then
				NbrHyphens = NbrHyphens + 1
			End If
		Next 
		
	End Sub
	
	''' <summary>
	''' Reads characters 1-2 and 5-7 of the final group as hex, which reverses the packing in
	''' AddExpiryDate. The date is valid only when it starts with "20" and the digits from the fifth
	''' character on form a month from 1 to 12; otherwise PurchaseDate is cleared. The sX argument
	''' is replaced by the hex text.
	''' </summary>
	Private Sub ExtractPurchaseDate(ByRef sX As String, ByRef PurchaseDate As String)
		
		FindLastGroupPosn(sX)
		
		sX1 = Mid(sX, LastGroupPosn)
		sX = Mid(sX1, 1, 2) & Mid(sX1, 5, 3)
		
		L = CInt(Val("&H" & sX))
		PurchaseDate = CStr(L)
		sX1 = Mid(PurchaseDate, 1, 2)
		sX2 = Mid(PurchaseDate, 5)
		' Test for valid date
		If Val(sX1) <> 20 Or (Val(sX2) < 1 Or Val(sX2) > 12) Then
			PurchaseDate = ""
			PurchaseDateValid = False
		Else
			PurchaseDateValid = True
			MM = CShort(Val(Mid(PurchaseDate, 5, 2)))
			sExpiryMonth = Months(MM) & " " & Strings.Left(PurchaseDate, 4)
		End If
	End Sub
	
	''' <summary>
	''' Derives a six-digit lock number from the C: volume serial, taken as an absolute value.
	''' </summary>
	Public Sub CreateLock(ByRef UserLockNbr As String)

		Dim dLockNbr As Integer
		Dim nSerial As Integer
		Dim VolumeSerial As Integer
		Dim sVolume As String = New String(CChar(ControlChars.NullChar), 255)
		Dim sVolumeSN As String = New String(CChar(ControlChars.NullChar), 255)

		GetVolumeInformation("C:\\", sVolume, 255, VolumeSerial, 0, 0, sVolumeSN, 255)
		sVolume = Strings.Left(sVolume, InStr(1, sVolume, vbNullChar) - 1)
		sVolumeSN = Strings.Left(sVolumeSN, InStr(1, sVolumeSN, vbNullChar) - 1)

		If VolumeSerial < 0 Then
			VolumeSerial = 0 - VolumeSerial
		End If
		sTxt = CStr(VolumeSerial)
		' The decimal serial is repeated until it has at least nine characters and is then cut to
		' nine. Example: 12345 gives "123451234".
		Do While Len(sTxt) < 9
			sTxt = sTxt & sTxt
		Loop
		If Len(sTxt) > 9 Then
			sTxt = Strings.Left(sTxt, 9)
		End If
		nSerial = CInt(Val(sTxt))
		' Doubling a nine-digit value stays below the Integer limit; a ten-digit result is cut
		' back to nine digits.
		dLockNbr = nSerial * 2
		sTxt = LTrim(CStr(dLockNbr))
		If Len(sTxt) > 9 Then
			sTxt = Strings.Left(sTxt, 9)
		End If
		' Values above 100000000 shift every pick one place right. Example: 246902468 gives K=1,
		' and positions 8,4,9,7,6,3 give "698426". A zero serial gives "0" and an empty lock
		' number.
		If Val(sTxt) > 100000000 Then
			K = 1
		Else
			K = 0
		End If
		sX = ""
		
		sX = sX & Mid(sTxt, 7 + K, 1)
		sX = sX & Mid(sTxt, 3 + K, 1)
		sX = sX & Mid(sTxt, 8 + K, 1)
		sX = sX & Mid(sTxt, 6 + K, 1)
		sX = sX & Mid(sTxt, 5 + K, 1)
		sX = sX & Mid(sTxt, 2 + K, 1)
		
		UserLockNbr = sX
		
	End Sub

	''' <summary>
	''' Same flow as CmdCheckReg_Click, except that an empty or "Unregistered" name is replaced by a
	''' placeholder the user can overwrite.
	''' </summary>
	Private Sub cmdValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidateX.Click
		
		' This button will enable someone with a registered copy to enter
		' a new email address or company name
		TestKey = RTrim(UCase(TxtKeyBox.Text))
		'TEST KEY
		ValidateKey()
		'TESTY REG OKAY - 1 IF VALID
		If RegOkay Then
			'DISPLAY DETAILS AND TURN KEY GREEN
			TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
			TxtOwner.Enabled = True
			TxtOwner.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
			If UserName = "" Or UserName = "Unregistered" Then
				UserName = "Enter your Company name here"
			End If
			TxtOwner.Text = UserName
			LblReg.Text = "Registered Copy"
			'REGISTRATION NOT OKAY
		Else
			KeyNotValid()
			
		End If
	End Sub
	
	''' <summary>
	''' Works out expiry as yyyymm text, the purchase month one year on, and compares it with
	''' today's yyyymm text. Equal-length digit strings compare in date order. Example: purchase
	''' "202403" gives "202503". March 2025 gives EQUAL and a warning; April 2025 gives EXPIRED,
	''' demo mode and LicenceExpired = -1.
	''' </summary>
	Public Sub TestExpiry()
		Dim YY1, MM1 As Short
		Dim sKey As String
		Dim sToday As String

		' Get the licence expiry date
		YY = CShort(Val(Mid(PurchaseDate, 1, 4)))
		MM = CShort(Val(Mid(PurchaseDate, 5, 2)))
		YY = CShort(YY + 1)
		sMM = CStr(MM)
		If Len(sMM) = 1 Then
			sMM = "0" & sMM
		End If
		sKey = CStr(YY) & sMM
		
		' Get today's date from the system
		sX = CStr(Date.Today)
		' Convert to year and month only
		YY = CShort(Val(Mid(sX, 7, 4)))
		MM = CShort(Val(Mid(sX, 4, 2)))
		sMM = CStr(MM)
		If Len(sMM) = 1 Then
			sMM = "0" & sMM
		End If
		sToday = CStr(YY) & sMM
		
		N = 0
		sX = ""
		If sToday > sKey Then
			sX = "EXPIRED"
			MM = CShort(Val(Mid(sKey, 5, 2)))
			sExpiryMonth = Months(MM) & " " & Strings.Left(sKey, 4)
		End If
		If sToday = sKey Then
			sX = "EQUAL"
		End If
		' The month-stepping loop leaves a yyyymm value in sX, so neither message below is shown
		' in this case.
		If sX = "" Then
			YY1 = CShort(Val(Mid(PurchaseDate, 1, 4)))
			MM1 = CShort(Val(Mid(PurchaseDate, 5, 2)))
			sMM = CStr(MM1)
			If Len(sMM) = 1 Then sMM = "0" & sMM
			sX = CStr(YY1) & sMM
			Do Until sX = sToday
				MM1 = MM1 + 1
				If MM1 > 12 Then
					MM1 = 1
					YY1 = YY1 + 1
				End If
				sMM = CStr(MM1)
				If Len(sMM) = 1 Then sMM = "0" & sMM
				sX = CStr(YY1) & sMM
				If sX > sKey Then
					Exit Do
				End If
				N = N + 1
				If N = 11 Or N = 12 Or N >= 13 Then
					Exit Do
				End If
			Loop 
		End If
		LicenceExpired = 0
		
		sTxt = sGreeting & vbCrLf
		If sX = "EXPIRED" Then
			sTxt = sTxt & "    Unfortunately your Membership Licence expired in " & sExpiryMonth & vbCrLf
		End If
		If sX = "EQUAL" Then
			sTxt = sTxt & "    Your Licence will expire at the end of this month." & vbCrLf & vbCrLf
		End If
		If sX = "EXPIRED" Or sX = "EQUAL" Then
			sTxt = sTxt & "    Please contact 'admin@licensing.example' " & vbCrLf & vbCrLf
			sTxt = sTxt & "  - Please quote your Membership Lock Number " & UserLockNbr & vbCrLf
			sTxt = sTxt & "                (" & ReportCompany & ")" & vbCrLf & vbCrLf
			sTxt = sTxt & "  - An Annual Maintenance fee is required. " & vbCrLf
			sTxt = sTxt & "  - The fee covers new reports and features since your last purchase." & vbCrLf & vbCrLf
			sTxt = sTxt & "  - A new Licence key will be provided once payment is made." & vbCrLf & vbCrLf
			sTxt = sTxt & "While the software is not registered report content will be limited."
			N = MsgBox(sTxt, MsgBoxStyle.OkCancel, "Licence Renewal")
			
		End If
		
		If sX = "EXPIRED" Then
			sRunMode = "Demo"
			UserName = "Unregistered"
			LicenceExpired = -1
			Exit Sub
		End If
		
	End Sub
	
	''' <summary>
	''' Runs as the continuation of the online lookup. If the lookup fails, t.Result throws; the
	''' error comes out at the Await in ValidateKey and is caught there.
	''' </summary>
	Private Sub GotResultsOfLicenseCheck(ByVal summary As LicenseSummary)
		LicenceStatus = CShort(summary.State)
		AmountPayable = CDec(summary.Owning)
	End Sub
	
	Private Sub RegNbr_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Escape Then
			Me.Close()
		End If
		' F1 opens the help file at the current context ID; &HF is the HtmlHelp HH_HELP_CONTEXT
		' command.
		If e.KeyCode = Keys.F1 Then
			My.Forms.MainF.AssignHelpID()
			HtmlHelp(0, HelpFileName, &HF, HelpContextID)
		End If
	End Sub

    ''' <summary>
    ''' Async Sub: control goes back to the caller at the first Await. Non-monthly keys get status
    ''' 9, so annual keys go on to the expiry check. Monthly keys are looked up online by "MM-" plus
    ''' the lock number, and status stays 9 if the lookup throws. Register then decides RegOkay, and
    ''' the form is updated from that.
    ''' </summary>
    Public Async Sub ValidateKey()
        Me.FindLastGroupPosn(Me.TestKey)
        If Me.LicenceType <> "M" Then
            Me.LicenceStatus = 9
        End If

        If Me.LicenceType = "M" Then

            If Not Me.LockTest Then
                Me.CreateLock(UserLockNbr)
            End If
            Me.LicenceStatus = -1
            Me.sCheckLock = "MM-" & UserLockNbr

            Try
                Await CheckLicense.GetStatusAsync(Me.sCheckLock).ContinueWith(Sub(t) GotResultsOfLicenseCheck(t.Result))
                N = LicenceStatus
            Catch ex As Exception
                ' Something went wrong, might be no net connection
                Me.LicenceStatus = 9
            End Try

        End If

        Me.Register()
        If RegOkay Then
            UserKey = TestKey
            TxtKeyBox.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
            TxtOwner.Enabled = True
            TxtOwner.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            TxtOwner.Text = UserName
            LblReg.Text = "Registered Copy"
        Else
            KeyNotValid()
        End If
    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame1.Enter

    End Sub
End Class
