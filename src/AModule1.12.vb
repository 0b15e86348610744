' Finishes an output run: the progress window is closed, the output file is closed according to
' its type, the user is told where the file was written, and Excel or PDF output may then be
' opened. Each step is driven by shared module state, and the output path and name are cleared at
' the end, so the next run must set them again.
Imports excel = Microsoft.Office.Interop.Excel
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Contracts.Version2
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Services.Company
Imports MYOB.AccountRight.SDK.Services.Sale
Imports MYOB.AccountRight.SDK.Services.GeneralLedger
Imports MYOB.AccountRight.SDK.Services.Inventory
Imports MYOB.AccountRight.SDK.Services.Sale.Invoice
Imports MYOB.AccountRight.SDK.Contracts.CompanyFile
Imports WelnoVia.Codes
Imports WelnoVia.CodesPAT
Imports WelnoVia.CodesGST
Imports WelnoVia.CodesGSTB
Imports WelnoVia.CodesGovt
Imports WelnoVia.CodesGRP
Imports WelnoVia.CodesTIS
Partial Module AModule1
    'Export Definitions
    ''' <summary>
    ''' Path and name are cleared at the end even for printer or preview output.
    ''' </summary>
    Sub MainWrapup()
        BodyFont = 9
        If ProgressShowing Then
            Progress.Hide()
            Progress.Close()
            ProgressShowing = False
        End If
        If PrintToPrinter AndAlso SomethingPrinted Then
            End If
        ' An empty path or name clears the type, so the file is closed with FileClose rather than
        ' as a workbook.
        If OutputFilePath = "" Or OutputFileName = "" Then OutputFileType = ""
        If PrintToFile Then
            If OutputFileType = "EXCEL" Then
                XLRow = XLRow + 1
                CloseExcelFile(XLAPP, XLWB, XLWS, OutputFilePath, OutputFileName, iRslt)
            Else
                FileClose()
                ' -1 has every bit set, so the bitwise And with SomethingPrinted below treats it
                ' just as it would a True result.
                iRslt = -1
            End If
            If OutputFileAction = "PRINTER" Or OutputFileAction = "PREVIEW" Then GoTo Wrapup
            If OutputFileAction = "EXCEL" Then sX1 = "An Excel"
            If OutputFileAction = "PDF" Then sX1 = "A PDF"
            ' This is checked last, so a CSV file is labelled as CSV whatever the action is.
            If CSVFile Then sX1 = "A CSV"
            If iRslt And SomethingPrinted Then
                sX = sX1 & " file has been created as follows:" & vbCrLf & vbCrLf
                sX = sX & "File Name   " & OutputFileName & vbCrLf & vbCrLf
                sX = sX & "Folder         " & OutputFilePath & vbCrLf & vbCrLf
                iMsgR = MsgBox(sX, vbOKOnly, "Data File Created")
            End If
            If ((OutputFileAction = "EXCEL") And SomethingPrinted) AndAlso LeaveExcelClosed = False Then
                    XLAPP = New excel.Application
                    ' Path and name are joined with no separator, so OutputFilePath must end with
                    ' one.
                    XLWB = XLAPP.Workbooks.Open(OutputFilePath & OutputFileName)
                    XLWS = XLWB.Worksheets(1)
                    XLAPP.Visible = True
                End If
            If (OutputFileAction = "PDF" And SomethingPrinted) AndAlso LeaveExcelClosed = False Then
                    System.Diagnostics.Process.Start(OutputFilePath & OutputFileName)
                End If
        End If
Wrapup:
        OutputFilePath = ""
        OutputFileName = ""
        If OpenWordFile Then OpenWordFile = 0  '07/09/10
    End Sub
End Module
