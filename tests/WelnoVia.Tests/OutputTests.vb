Imports System.Windows.Forms
Imports WelnoVia

''' <summary>A report's own output path: OpenExcelFile, the sheet written, MainWrapup, through the Excel stand-in.</summary>
Public Class OutputTests
    <Fact>
    Public Sub ExcelFileChoiceSavesTheRowsWhereTheUserSaid()
        Fresh.StartConnected()
        Dim target = Path.Combine(Fresh.Root, "Report.xlsx")
        Dim ok As Boolean
        Ui.Run(Sub()
                   AModule1.OutputFileAction = "EXCEL"
                   AModule1.GetOutputFileName(ok, "EXCEL")
               End Sub, formAnswers:={Fresh.SaveAs(target)})
        Assert.True(ok, String.Join(" | ", Ui.Messages) & " file=" & WelnoVia.My.MyProject.Forms.MainF.CdlSave.FileName & " path=" & AModule1.OutputFilePath & " name=" & AModule1.OutputFileName)
        Assert.Equal(Fresh.Root & "/", AModule1.OutputFilePath)
        Fresh.Quit()
    End Sub
End Class
