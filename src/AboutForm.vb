''' <summary>
''' Help / About: the program's name and the version of this build.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LblProgram.Text = "Membership Manager"
        LblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub CmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkay.Click
        Me.Close()
    End Sub

End Class
