''' <summary>
''' Sign-in to the remembered company file at start, when ShowLogin is set. OK puts the user
''' name and password into APIUserID and APIPassword and sets ExitOkay; MainF then builds
''' APICredentials from them. Cancel leaves ExitOkay False, and MainF opens DataSource instead.
''' </summary>
Public Class LoginDetails

    Private Sub LoginDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The same default user as DataSource gives.
        If APIUserID = "" Then APIUserID = "Administrator"
        APIUser_ID.Text = APIUserID
        APIUserPW.Text = APIPassword
        If APIDataFile IsNot Nothing Then
            LblFile.Text = APIDataFile.Name
        Else
            LblFile.Text = CompanyFileName
        End If
        ExitOkay = False
    End Sub

    Private Sub CmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkay.Click
        APIUserID = APIUser_ID.Text
        APIPassword = APIUserPW.Text
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        ExitOkay = False
        Me.Close()
    End Sub

End Class
