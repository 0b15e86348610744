''' <summary>
''' Setup / Registration. Shows whether this copy runs registered or unregistered and opens
''' RegNbr, where the lock number is shown and a key is entered and checked. This form checks no
''' key itself and changes no registration setting.
''' </summary>
Public Class RegOpts

    Private Sub RegOpts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ShowStatus()
    End Sub

    Private Sub ShowStatus()
        If sRunMode = "Reg" Then
            LblStatus.Text = "Registered copy"
            LblOwner.Text = "Registered to: " & UserName
        Else
            LblStatus.Text = "UNREGISTERED !"
            LblOwner.Text = "Report content is limited until a valid key is entered."
        End If
    End Sub

    Private Sub CmdRegister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRegister.Click
        RegNbr.ShowDialog()
        ShowStatus()
    End Sub

    Private Sub CmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

End Class
