' Writes the program's settings and custom member data to text files in SystemFilePath, and drives
' Excel for report output. WriteDataSetFile writes prefixed settings lines (DS-, CF-, CR-, CS-,
' EX-), and WriteDataBaseFile writes field definitions (DD=) followed by member values (DV=), with
' "~" as the separator. OpenExcelFile starts Excel and returns the application, workbook and
' worksheet through its ByRef arguments. CloseExcelFile must receive those same three objects; it
' saves, then exports, prints or previews, and releases them. Both writers use file number 1, and
' OpenExcelFile reads the module-level sX as its orientation flag, so the caller must set sX
' first.
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Contracts.Version2.Inventory
Imports MYOB.AccountRight.SDK.Contracts.Version2.Sale
Imports MYOB.AccountRight.SDK.Services.Query
Imports Newtonsoft.Json
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports System.Reflection
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Net.Http


Partial Module AModule1
    Public Sub WriteDataSetFile()
        If DebugMode = "ON" Then
            sX = "SystemFilePath = " & SystemFilePath
            N = MsgBox(sX, MsgBoxStyle.Information)
        End If

        ' Loads the credential types into CredentialTypeID; TotCredTypeSub, filled here, limits
        ' the CR- loop further down.
        If Not CredentialsinMemory Then
            Call ReadCredentialMbrTypes(CredentialTypeID,
                                        TotCredTypeSub,
                                        MaxCredTypeSub)
        End If
        ' The CS settings are held by the FilterCRSET form; unless it is open, they are read from the file first.
        If Not FilterCRSET.Visible Then ReadCredentialSettings()

        ' When no data set name is set, nothing is written. OpenMode.Output replaces any existing
        ' file.
        If DataSetFileName <> "" Then
            FileOpen(1, SystemFilePath & "\" & DataSetFileName, OpenMode.Output)
            ' Each DS- line is "key=value" with the value written as is.
            PrintLine(1, "DS-CompanyName=" & ReportCompany)
            PrintLine(1, "DS-CardType=" & CardType)
            PrintLine(1, "DS-CustAssocFieldBox=" & CustAssocFieldBox)
            PrintLine(1, "DS-DefinedCustBox1Name=" & DefinedCustBox1Name)
            PrintLine(1, "DS-DefinedCustBox1Nbr=" & DefinedCustBox1Nbr)
            PrintLine(1, "DS-DefinedCustBox2Name=" & DefinedCustBox2Name)
            PrintLine(1, "DS-DefinedCustBox2Nbr=" & DefinedCustBox2Nbr)
            PrintLine(1, "DS-DefinedCustBox3Name=" & DefinedCustBox3Name)
            PrintLine(1, "DS-DefinedCustBox3Nbr=" & DefinedCustBox3Nbr)
            PrintLine(1, "DS-DefinedCustFld1Name=" & DefinedCustFld1Name)
            PrintLine(1, "DS-DefinedCustFld1Nbr=" & DefinedCustFld1Nbr)
            PrintLine(1, "DS-DefinedCustFld2Name=" & DefinedCustFld2Name)
            PrintLine(1, "DS-DefinedCustFld2Nbr=" & DefinedCustFld2Nbr)
            PrintLine(1, "DS-DefinedCustFld3Name=" & DefinedCustFld3Name)
            PrintLine(1, "DS-DefinedCustFld3Nbr=" & DefinedCustFld3Nbr)
            PrintLine(1, "DS-DefinedItemBox1Name=" & DefinedItemBox1Name)
            PrintLine(1, "DS-DefinedItemBox1Nbr=" & DefinedItemBox1Nbr)
            PrintLine(1, "DS-DefinedItemBox2Name=" & DefinedItemBox2Name)
            PrintLine(1, "DS-DefinedItemBox2Nbr=" & DefinedItemBox2Nbr)
            PrintLine(1, "DS-DefinedItemBox3Name=" & DefinedItemBox3Name)
            PrintLine(1, "DS-DefinedItemBox3Nbr=" & DefinedItemBox3Nbr)
            PrintLine(1, "DS-DefinedItemFld1Name=" & DefinedItemFld1Name)
            PrintLine(1, "DS-DefinedItemFld1Nbr=" & DefinedItemFld1Nbr)
            PrintLine(1, "DS-DefinedItemFld2Name=" & DefinedItemFld2Name)
            PrintLine(1, "DS-DefinedItemFld2Nbr=" & DefinedItemFld2Nbr)
            PrintLine(1, "DS-DefinedItemFld3Name=" & DefinedItemFld3Name)
            PrintLine(1, "DS-DefinedItemFld3Nbr=" & DefinedItemFld3Nbr)
            PrintLine(1, "DS-DefinedMemberID=" & DefinedMemberID)
            PrintLine(1, "DS-HandicapFldNbr=" & HandicapFldNbr)
            PrintLine(1, "DS-IdentifierGroup1Hdg=" & IdentGroupHdg(1))
            PrintLine(1, "DS-IdentifierGroup2Hdg=" & IdentGroupHdg(2))
            PrintLine(1, "DS-IdentifierGroup3Hdg=" & IdentGroupHdg(3))
            PrintLine(1, "DS-IdentifierGroup4Hdg=" & IdentGroupHdg(4))
            PrintLine(1, "DS-IdentifierGroup5Hdg=" & IdentGroupHdg(5))
            PrintLine(1, "DS-IdentifierGroup6Hdg=" & IdentGroupHdg(6))
            PrintLine(1, "DS-IdentifierGroup1Txt=" & IdentGroupTxt(1))
            PrintLine(1, "DS-IdentifierGroup2Txt=" & IdentGroupTxt(2))
            PrintLine(1, "DS-IdentifierGroup3Txt=" & IdentGroupTxt(3))
            PrintLine(1, "DS-IdentifierGroup4Txt=" & IdentGroupTxt(4))
            PrintLine(1, "DS-IdentifierGroup5Txt=" & IdentGroupTxt(5))
            PrintLine(1, "DS-IdentifierGroup6Txt=" & IdentGroupTxt(6))
            PrintLine(1, "DS-ItemMemberListBox=" & ItemMemberListBox)
            PrintLine(1, "DS-MemberBoxNbr=" & MemberBoxNbr)
            PrintLine(1, "DS-MemberSequence=" & MemberSequence)
            PrintLine(1, "DS-RenewalFieldNbr=" & RenewalFieldNbr)
            PrintLine(1, "DS-RenewalItemListNbr=" & RenewalItemListNbr)
            ' CardFormat holds two columns per record. Column 1 is written with Print, which adds
            ' no line break, followed by "~". Column 2 ends the line, so ("Name","Bold") becomes
            ' "CF-Name~Bold". When column 2 is empty, an empty PrintLine still ends the line so
            ' the next record starts on a new line.
            For I = 1 To TotCardFormatRec
                For N = 1 To 2
                    If CardFormat(N, I) <> "" Then
                        If N = 1 Then
                            Print(1, "CF-" & CardFormat(N, I) & "~")
                        Else
                            PrintLine(1, CardFormat(N, I))
                        End If
                    Else
                        If N = 2 Then
                            PrintLine(1, "")
                        End If
                    End If
                Next
            Next
            ' One CR- line is written per loaded credential type, from 1 to TotCredTypeSub.
            For I = 1 To TotCredTypeSub
                PrintLine(1, "CR-Credential Type~" & CredentialTypeID(I))
            Next
            ' The CS- values are read from the FilterCRSET form, which was loaded from the file
            ' above when it was not visible.
            PrintLine(1, "CS-TermVoteMths~" & FilterCRSET.TermVoteMths)
            PrintLine(1, "CS-TermStandMths~" & FilterCRSET.TermStandMths)
            PrintLine(1, "CS-DateVote~" & FilterCRSET.DateVote)
            PrintLine(1, "CS-DateStand~" & FilterCRSET.DateStand)
            PrintLine(1, "CS-VoteMths12~" & FilterCRSET.VoteMths12)
            PrintLine(1, "CS-VoteMths24~" & FilterCRSET.VoteMths24)
            PrintLine(1, "CS-StandMths12~" & FilterCRSET.StandMths12)
            PrintLine(1, "CS-StandMths24~" & FilterCRSET.StandMths24)
            PrintLine(1, "CS-MT1VMths12~" & FilterCRSET.MT1VMths12)
            PrintLine(1, "CS-MT1SMths12~" & FilterCRSET.MT1SMths12)
            PrintLine(1, "CS-MT1VMths24~" & FilterCRSET.MT1VMths24)
            PrintLine(1, "CS-MT1SMths24~" & FilterCRSET.MT1SMths24)
            PrintLine(1, "CS-MT2VMths12~" & FilterCRSET.MT2VMths12)
            PrintLine(1, "CS-MT2SMths12~" & FilterCRSET.MT2SMths12)
            PrintLine(1, "CS-MT2VMths24~" & FilterCRSET.MT2VMths24)
            PrintLine(1, "CS-MT2SMths24~" & FilterCRSET.MT2SMths24)
            PrintLine(1, "CS-MT3VMths12~" & FilterCRSET.MT3VMths12)
            PrintLine(1, "CS-MT3SMths12~" & FilterCRSET.MT3SMths12)
            PrintLine(1, "CS-MT3VMths24~" & FilterCRSET.MT3VMths24)
            PrintLine(1, "CS-MT3SMths24~" & FilterCRSET.MT3SMths24)
            ' Blank exclusion slots are skipped, so only set member types reach the file.
            For I = 1 To MaxExcludeSub
                If ExcludeMemberType(I) <> "" Then
                    PrintLine(1, "EX-" & ExcludeMemberType(I))
                End If
            Next
            FileClose(1)
        End If
    End Sub

    Public Sub WriteDataBaseFile()
        If DebugMode = "ON" Then
            sX = "SystemFilePath = " & SystemFilePath
            N = MsgBox(sX, MsgBoxStyle.Information)
        End If

        ' The file is opened for Output, so each call rewrites the whole database file.
        FileOpen(1, SystemFilePath & "\" & DataBaseFileName, OpenMode.Output)

        ' Only slots with a positive field ID are written. Field 5 "Size" of type "N" with values
        ' "S,M" gives "DD=5~Size~N~S,M"; with no values, the last part is dropped.
        For I = 1 To TotDataFieldSub
            If DataFieldID(I) > 0 Then
                sX = "DD=" & DataFieldID(I) & "~" & DataFieldName(I) & "~" & DataFieldType(I)
                If DataFieldValues(I) <> "" Then
                    sX = sX & "~" & DataFieldValues(I)
                End If
                PrintLine(1, sX)
            End If
        Next
        For Membersub = 1 To TotDataMemberSub
            'locate the uid in the card array
            sCardUID = DataMemberCardUID(Membersub)
            ' BinarySearch needs CrdCardStrUID to be sorted. A result above 0 is treated below as
            ' "card found".
            CardSub = BinarySearch(CrdCardStrUID, sCardUID, TotCardSub)
            XFieldID = DataMemberFieldID(Membersub)
            ' J is the value's field; it stays 0 when the field has been deleted.
            J = 0
            ' The scan is linear and the last matching slot wins. A field ID of 0 never matches,
            ' so J stays 0.
            For K = 1 To TotDataFieldSub
                If XFieldID > 0 And DataFieldID(K) = XFieldID Then J = K
            Next
            ' Rows are skipped when the card is missing, the field is gone, or the data is
            ' empty.
            If CardSub > 0 And J > 0 And DataMemberData(Membersub) <> "" Then
                sX = DataMemberData(Membersub)
                Okay = True
                If DataFieldType(J) = "D" Then
                End If
                ' Numeric fields drop values that fail IsNumeric: "12.5" is written, "abc" is
                ' silently left out.
                If DataFieldType(J) = "N" Then
                    If Not IsNumeric(sX) Then
                        Okay = False
                    End If
                End If
                If Okay Then
                    ' The line format is "DV=cardUID~fieldID~value", and it refers to the DD= IDs
                    ' written above.
                    PrintLine(1, "DV=" & DataMemberCardUID(Membersub) & "~" & DataMemberFieldID(Membersub) & "~" & sX)
                End If
            End If
        Next
        FileClose(1)
    End Sub

    Public Sub OpenExcelFile(ByRef XLAPP As Object, ByRef XLWB As Object, ByRef XLWS As Object)
        ' Any failure jumps to the handler, which shows a message and leaves ExcelFileOpen at 0.
        On Error GoTo OpenPrintError

        ' ExcelFileOpen stays 0 until every step succeeds, and is then set to -1.
        ExcelFileOpen = 0
        ' Late binding starts a new Excel instance, and it is shown to the user immediately.
        XLAPP = CreateObject("Excel.Application")
        XLWB = XLAPP.Workbooks.Add
        XLAPP.Visible = True
        XLWS = XLWB.Worksheets(1)

        ' The caller sets sX to "L" beforehand to get landscape; any other value keeps Excel's
        ' default orientation.
        If sX = "L" Then

            XLWS.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
        End If

        ' The 10-point font is applied only to A1:Z200; cells outside that range keep Excel's
        ' default size.
        XLWS.Range("A1", "Z200").Font.Size = 10        'Change the font size

        ExcelFileOpen = -1

        OutputFileType = "EXCEL"

ExitOpenPrint:
        Exit Sub

OpenPrintError:
        ' Error 1004 is reported as an open-file clash; every other error shows Excel's own
        ' description.
        Select Case Err.Number
            Case 1004
                sTxt = "Excel file is already open"
            Case Else
                sTxt = "An error has occurred - " & Err.Description
        End Select

        sX = "Opening Excel file"
        N = MsgBox(sTxt, MsgBoxStyle.OkOnly, sX)

        Resume ExitOpenPrint

    End Sub

    Public Sub CloseExcelFile(ByRef XLAPP As Object, ByRef XLWB As Object, ByRef XLWS As Object, ByRef OutputFilePath As Object, ByRef OutputFileName As Object, ByRef Result As Object)
        On Error GoTo SavePrintError

        Dim XLWBS = CType(XLWB, Excel.Workbook)     'Used so you can use named parameters in the PrintOut function

        iRslt = 0

        ' need to remove the extension from the file name

        N = InStr(OutputFileName, ".")

        ' The name is cut at its first dot, so "Report.v2.xlsx" becomes "Report".
        If N > 0 Then
            OutputFileName = Left(OutputFileName, N - 1)
        End If

        ' The extension follows the Excel2003 flag and is used both to delete the old file and to
        ' build the final name.
        If Excel2003 = True Then
            OutputFileExtension = ".XLS"
            ExcelExtension = ".XLS"
            sX = ".XLS"
        Else
            OutputFileExtension = ".XLSX"
            ExcelExtension = ".XLSX"
            sX = ".XLSX"
        End If

        ' Result stays 0 unless the chosen action finishes; an error path skips both lines that
        ' set it to -1.
        Result = 0
        XLWS.Cells(1, 1).Select

        ' Any existing workbook with the target name is deleted first, so SaveAs does not run into
        ' a file that is already there.
        If My.Computer.FileSystem.FileExists(OutputFilePath & OutputFileName & OutputFileExtension) Then
            Kill(OutputFilePath & OutputFileName & OutputFileExtension)
        End If

        ' No extension is passed here, so Excel adds its default one for the workbook format.
        XLWB.SaveAs(OutputFilePath + OutputFileName)

        ' Any action other than PDF, PRINTER or PREVIEW is treated as EXCEL.
        If OutputFileAction <> "PDF" And OutputFileAction <> "PRINTER" And OutputFileAction <> "PREVIEW" Then
            OutputFileAction = "EXCEL"
        End If

        ' For EXCEL, the saved workbook is the final output, so the code goes straight to cleanup.
        If OutputFileAction = "EXCEL" Then
            Result = -1
            GoTo ExitSavePrint
        End If

        If OutputFileAction = "PDF" Then
            ' Changing OutputFileExtension to .PDF makes the name returned at the end carry .PDF.
            OutputFileExtension = ".PDF"
            XLWBS.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, OutputFilePath & OutputFileName & OutputFileExtension)
        End If

        If OutputFileAction = "PRINTER" Then
            XLWBS.PrintOut()
        End If

        If OutputFileAction = "PREVIEW" Then
            XLWBS.PrintPreview()
        End If

        Result = -1

ExitSavePrint:
        ' Cleanup runs after success and after errors alike. The workbook is closed before its COM
        ' references are released, and Excel is quit before the application object is released.
        XLWB.Close()
        If System.Runtime.InteropServices.Marshal.IsComObject(XLWS) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(XLWS)
        If System.Runtime.InteropServices.Marshal.IsComObject(XLWB) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(XLWB)
        XLWS = Nothing            'Get rid of Report Worksheet
        XLWB = Nothing            'Get rid of Report Workbook
        XLAPP.Quit()
        If System.Runtime.InteropServices.Marshal.IsComObject(XLAPP) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(XLAPP)
        XLAPP = Nothing           'Get rid of Spreadsheet Application
        ExcelFileOpen = 0

        ' For EXCEL, OutputFileName is returned without an extension ("Report"). The other actions
        ' go on to append one, for example "Report.PDF".
        If OutputFileAction = "EXCEL" Then
            Exit Sub
        Else
            ' The intermediate workbook is deleted unless KeepExcelFile is set. Resetting the flag
            ' afterwards makes it apply to one call only.
            If Not KeepExcelFile Then
                If My.Computer.FileSystem.FileExists(OutputFilePath & OutputFileName & OutputFileExtension) Then
                    Kill(OutputFilePath & OutputFileName & ExcelExtension)
                End If
            End If

            KeepExcelFile = 0
        End If

        OutputFileName = OutputFileName & OutputFileExtension

        Exit Sub

' Error 1004 during save is reported as a cancelled save. Resume then runs the same cleanup and
' name handling as a normal exit, with Result left at 0.
SavePrintError:
        Select Case Err.Number
            Case 1004
                sTxt = "Excel file Save has been cancelled"
            Case Else
                sTxt = "An error has occurred - " & Err.Description
        End Select

        sX = "Saving Excel file"
        N = MsgBox(sTxt, MsgBoxStyle.OkOnly, sX)

        Resume ExitSavePrint

    End Sub

End Module
