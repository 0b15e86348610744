' Normalizes and checks user-typed dates, counts separators in a date string, and reports the
' Windows product name. CheckTheDate rewrites dots as slashes and splits day, month and year in
' the order set by WinDateFormat. It pads each part and returns a D/M/Y or M/D/Y string, or
' returns an empty string and shows a message box when the date is invalid.
Option Strict Off
Option Explicit On
Partial Module AModule1
	
	Public Sub CheckTheDate(ByRef sInDate As String, ByRef sOutDate As String)
		
        sOutDate = ""
        ' The shared sX is overwritten with the input and then consumed piece by piece while
        ' splitting.
        sX = sInDate
        If sInDate = "" Then
            GoTo L0
        End If
        Dim a As Short = 0
		Dim D, Mn, Y As String
		
		Dim n As Integer = Len(sX)
		For I = 1 To n
			If Mid(sX, I, 1) = "." Then Mid(sX, I, 1) = "/"
            If Mid(sX, I, 1) = "/" Then a = a + 1s
		Next I
		
		' Exactly two separators are required; any other count falls through to the error message.
		If a <> 2 Then GoTo L0
		
		Dim P As Short
		If WinDateFormat = "DMY" Then
            P = InStr(sX, "/")
            D = Left(sX, P - 1)
            sX = Mid(sX, P + 1)

            If Len(D) = 1 Then D = "0" + D

            P = InStr(sX, "/")
            Mn = Left(sX, P - 1)
            sX = Mid(sX, P + 1)

            If Len(Mn) = 1 Then Mn = "0" + Mn
            Y = sX

            If Len(Y) = 1 Then Y = "0" + Y
            ' Example in DMY order: "5.3.24" becomes "5/3/24", then D is "05", Mn "03" and Y
            ' "2024", giving "05/03/2024"; a three-digit year stays unpadded and then fails the
            ' four-digit check.
            If Len(Y) = 2 Then Y = "20" + Y

            sOutDate = D + "/" + Mn + "/" + Y
        Else
            P = InStr(sX, "/")
            Mn = Left(sX, P - 1)
            sX = Mid(sX, P + 1)

            If Len(Mn) = 1 Then Mn = "0" + Mn

            P = InStr(sX, "/")
            D = Left(sX, P - 1)
            sX = Mid(sX, P + 1)

            If Len(D) = 1 Then D = "0" + D
            Y = sX

            If Len(Y) = 1 Then Y = "0" + Y
            If Len(Y) = 2 Then Y = "20" + Y

            sOutDate = Mn + "/" + D + "/" + Y
        End If
		
		I = Val(D)
		M = Val(Mn)
		
		' The day limit comes from MthDays for the month. The year must be four digits, and the
		' 29th of February needs a leap year.
		If M < 1 Or M > UBound(MthDays) Then
			sOutDate = ""
		ElseIf I < 1 Or I > MthDays(M) Then
			sOutDate = ""
		ElseIf Not (Y Like "####") OrElse Val(Y) < 1 Then
			sOutDate = ""
		ElseIf M = 2 And I = 29 AndAlso Not Date.IsLeapYear(CInt(Y)) Then
			sOutDate = ""
		End If
		
L0: 
		If sOutDate = "" Then
			iRslt = MsgBox("Please enter a valid date", MsgBoxStyle.OkOnly, "Bad Date")
		End If
	End Sub
	
	Public Sub CheckForValidDate(ByRef sX As String)
		Dim d, h, y As Short
		
		Okay = False
		d = 0
		h = 0
		y = 0
		
		Dim n As Integer = Len(sX)
		For I = 1 To n
            If Mid(sX, I, 1) = "." Then d = d + 1s
            If Mid(sX, I, 1) = "/" Then y = y + 1s
            If Mid(sX, I, 1) = "-" Then h = h + 1s
		Next I
		
        ' Two of any one separator kind pass, so "1/2-3", with mixed kinds, fails.
        If d = 2 Then Okay = True
        If y = 2 Then Okay = True
        If h = 2 Then Okay = True

        If Not Okay Then sX = "Invalid Date"
	End Sub
	
	Public Function WinVer() As String
		' Any failure creating the shell object or reading the registry value returns the fallback
		' text instead.
		On Error GoTo L0
		
		Dim WinName As Object
		Dim sRegPath As String
		sRegPath = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProductName"
		WinName = CreateObject("WScript.Shell")
        WinVer = WinName.regread(sRegPath)
        Exit Function
L0:
        WinVer = "Windows OS function not available"
        Exit Function
    End Function
	
End Module
