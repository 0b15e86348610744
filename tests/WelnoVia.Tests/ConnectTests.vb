Imports WelnoVia

''' <summary>Setup › MYOB Connection on the sample company file, through the SDK stand-in.</summary>
Public Class ConnectTests
    ''' <summary>
    ''' The first half connects and checks the company read; the second half clears GotCompanyInfo
    ''' and shows MainF again with no form answers, so the company can only be read again from what
    ''' the first run saved to WelnoVia.Ini.
    ''' </summary>
    <Fact>
    Public Sub ConnectingTheSampleReadsTheCompanyAndIsRememberedAtTheNextStart()
        Dim data = Fresh.StartConnected()
        Assert.True(AModule1.GotCompanyInfo, String.Join(" | ", Ui.Messages))
        Assert.True(Ui.Said("Successful connection to"))
        Assert.StartsWith("Wattle Grove", AModule1.ReportCompany)
        Assert.Equal("Demo", AModule1.sRunMode)
        Fresh.Quit()
        ' The UID is taken after Fresh.Quit, and the ini file is expected to hold a line with that
        ' same UID.
        Dim uid = AModule1.APIFileUID
        Assert.Contains("APIFileUID=" & uid, File.ReadAllLines(Path.Combine(data, "WelnoVia.Ini")))
        ' Cleared so that the later assertion passes only if the restart itself reads the company
        ' again.
        AModule1.GotCompanyInfo = False
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show())
        ' No messages at all: the restart connects without the "Successful connection" message the
        ' first connect gave.
        Assert.Empty(Ui.Messages)
        Assert.True(AModule1.GotCompanyInfo)
        Fresh.Quit()
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        Fresh.Folder()
        ' The connect form is answered with the password "wrong". The test expects error details
        ' and no company info.
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show(), formAnswers:={Fresh.Connect("wrong")})
        Assert.True(Ui.Said("Connect error details"), String.Join(" | ", Ui.Messages))
        Assert.False(AModule1.GotCompanyInfo)
        Fresh.Quit()
    End Sub
End Class
