Imports System.Windows.Forms

''' <summary>The program's own start: MainF's Load runs Startup, which writes the settings files.</summary>
Public Class StartTests
    <Fact>
    Public Sub StartOnAFreshFolderWritesTheSettingsFiles()
        ' Nothing is set up in the new folder, so the start shows the connection form first; its
        ' title is kept and the form is closed without an answer.
        Dim data = Fresh.Folder()
        Dim shown As String = ""
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show(),
               formAnswers:={Ui.OnForm("DataSource", Sub(f)
                                                         shown = f.Text
                                                         f.Close()
                                                     End Sub)})
        Assert.Equal("MYOB Connection", shown)
        ' Both settings files are checked right after that form is closed, before any connection
        ' exists, so the start must write them by itself.
        Dim mbx = File.ReadAllLines(Path.Combine(data, "WelnoVia.MBX"))
        Assert.Contains("SystemFileUsePath=ProgramData", mbx)
        Dim ini = File.ReadAllText(Path.Combine(data, "WelnoVia.Ini"))
        Assert.Contains("APIFileUID=", ini)
        Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Close())
    End Sub
End Class
