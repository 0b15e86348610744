Imports System.Windows.Forms
Imports WelnoVia

''' <summary>The connect's date-format check (GetCompanyInformation) through the kernel32 stand-in.</summary>
Public Class LocaleTests
    <Fact>
    Public Sub AShortDateOtherThanDdMmYyyyIsOfferedAChangeThatTakes()
        Fresh.Folder()
        ' With en_NZ the short date reads D/MM/YYYY, so the check finds it differs from DD/MM/YYYY
        ' and offers a change.
        Environment.SetEnvironmentVariable("LANG", "en_NZ.UTF-8")
        Try
            ' The Yes answer accepts that offer, and Fresh.Connect's answer fills in the connect
            ' form.
            Ui.Run(Sub() WelnoVia.My.MyProject.Forms.MainF.Show(), msgAnswer:=DialogResult.Yes, formAnswers:={Fresh.Connect()})
            Assert.True(Ui.Said("Currently set to D/MM/YYYY"), String.Join(" | ", Ui.Messages))
            Assert.True(AModule1.GotCompanyInfo)
            Assert.Equal("DD/MM/YYYY", MYOBODBC.GetLocaleString(MYOBODBC.LOCALE_SSHORTDATE))
            Assert.Equal("DMY", AModule1.WinDateFormat)
        Finally
            ' This runs in Finally, so later tests get en_GB even after a failed assertion.
            Environment.SetEnvironmentVariable("LANG", "en_GB.UTF-8")
            Fresh.Quit()
        End Try
    End Sub
End Class
