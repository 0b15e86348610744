' Writes error messages to an error log file, opening it on first call.
Partial Module ReportINV

#Region "Variables Declaration"

#End Region

#Region "Logging"
    Private Sub LogError(ByRef sX As String)

        If Not LogFileOpen Then
            ' Output mode empties any existing log file when it opens.
            FileOpen(7, SystemFilePath & "\MBErrorLog.txt", OpenMode.Output)
            LogFileOpen = True
        End If
        PrintLine(7, sX)

    End Sub


#End Region

End Module
