''' <summary>
''' Options for the Event Calendar (CALENDARReport): how many months the calendar covers
''' (NbrCalendarMonths, 1 to 24), then the output choice through PrintOptions, which sets
''' OutputFileAction, PrintToFile and PrintToPrinter for GetOutputFileName and MainWrapup.
''' </summary>
Friend Class FilterCalendar

    Private Sub FilterCalendar_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Closing by Cancel, Escape or the window's X leaves ExitOkay False.
        ExitOkay = False
        ' The report's own default is 6 months when no earlier choice is held.
        If NbrCalendarMonths < 1 Or NbrCalendarMonths > 24 Then
            TxtMonths.Text = "6"
        Else
            TxtMonths.Text = CStr(NbrCalendarMonths)
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        sX = Trim(TxtMonths.Text)
        ' The number must be whole and from 1 to 24; the dialog stays open otherwise.
        If sX = "" Or Not IsNumeric(sX) Then
            sTxt = "Please enter the number of months for the calendar (1 to 24)"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Calendar Months")
            Exit Sub
        End If
        If Val(sX) < 1 Or Val(sX) > 24 Or Val(sX) <> Int(Val(sX)) Then
            sTxt = "Calendar Months must be between 1 and 24"
            N = MsgBox(sTxt, MsgBoxStyle.OkOnly, "Calendar Months")
            Exit Sub
        End If
        NbrCalendarMonths = CShort(Val(sX))

        PrintOptions.ShowDialog()
        PrintOptions.Dispose()
        ' PrintOptions sets ExitOkay. If it is False, this dialog stays open for another try.
        If Not ExitOkay Then Exit Sub
        ExitOkay = True
        Me.Close()
    End Sub

End Class
