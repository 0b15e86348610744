' Prepares member cards: it loads customer details if they are not already read, lets the user
' pick cards in FilterMBCards, and then opens an Excel sheet for printing or picks a folder for
' saving, depending on the flags set there. FormMBCards then produces the cards using the shared
' selection array and output settings.
Imports Microsoft.Office.Interop.Excel

Module ReportCARDS

    Private NoDispNbr As Short

    Public Sub ReportMemberCards(ByRef RptNo As String)

        Call InitialisePublicVariables()

        If CustomersHaveBeenRead Then
        Else
            Call ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        End If
        If EscapeKeyPressed Then Exit Sub

        If CustomersExtraRead Then
        Else
            Call ReadMoreCustomerDetails(MaxCardSub, TotCardSub)
        End If

        ' The array holds one selection flag per card, indexed 1 to TotCardSub.
        ReDim AryTBItemSelected(TotCardSub)

        FilterMBCards.ShowDialog()
        FilterMBCards.Dispose()
        If ExitOkay = False Then Exit Sub

        If CardsPrint Then

            OutputFileType = "EXCEL"
            Call GetOutputFileName(ExitOkay, OutputFileType)
            If ExitOkay = True Then
                ExcelFile = True
                ExcelOutputFile = True
            Else
                Exit Sub
            End If

            Call OpenExcelFile(XLAPP, XLWB, XLWS)
            XLWS.PageSetup.Orientation = XlPageOrientation.xlLandscape
            XLRow = 1

            ExcelFile = True

            ShowPrtDialog = 0

        End If

        Dim FolderDlg As FolderBrowserDialog

        If CardsSavetoFile Then

            NoDispNbr = 0
            ' Saving is refused outright if any selected member has a blank or "*None" card ID,
            ' because each saved file needs one.
            For CardSub = 1 To TotCardSub
                If AryTBItemSelected(CardSub) Then
                    If CrdIdent(CardSub) = "" Or CrdIdent(CardSub) = "*None" Then
                        NoDispNbr = NoDispNbr + 1
                    End If
                End If
            Next CardSub
            If NoDispNbr > 0 Then
                sTxt = "Unable to save selected Cards - Members must have a Card ID"
                sTxt = sTxt & "   Please allocate a Card ID to all Members"
                iMsgR = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Card Detail")
                Exit Sub
            End If

            FolderDlg = New FolderBrowserDialog
            FolderDlg.SelectedPath = "C:\"
            FolderDlg.Description = "Please select a folder for the Card files"

            If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                TargetPath = FolderDlg.SelectedPath
                TargetFile = ""
                ' The trailing separator lets a file name be appended directly to OutputFilePath.
                OutputFilePath = TargetPath & IO.Path.DirectorySeparatorChar
                ExitOkay = True
            Else
                TargetPath = ""
                TargetFile = ""
                ExitOkay = False
            End If

            sX2 = OutputFilePath

        End If

        FormMBCards.ShowDialog()
        FormMBCards.Dispose()

        Call MainWrapup()

    End Sub

End Module
