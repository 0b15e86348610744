Imports System.Windows.Forms
Imports WelnoVia

''' <summary>A report's own output path: OpenExcelFile, the sheet written, MainWrapup, through the Excel stand-in.</summary>
Public Class OutputTests
    <Fact>
    Public Sub ExcelFileChoiceSavesTheRowsOverAnEarlierFileAndSaysWhere()
        Fresh.StartConnected()
        Dim target = Path.Combine(Fresh.Root, "Report.xlsx")
        ' The earlier file differs from the target only in the case of its extension. The check at
        ' the end reads that upper-case name, so it passes only when the new report has replaced
        ' the earlier text.
        File.WriteAllText(Path.Combine(Fresh.Root, "Report.XLSX"), "an earlier report")
        Dim ok As Boolean
        Ui.Run(Sub()
                   AModule1.PrintToFile = True ' as PrintOptions sets it for "Excel file"
                   AModule1.OutputFileAction = "EXCEL"
                   AModule1.GetOutputFileName(ok, "EXCEL")
                   AModule1.OpenExcelFile(AModule1.XLAPP, AModule1.XLWB, AModule1.XLWS)
                   AModule1.XLWS.Cells(1, "A").Value = "Smith"
                   AModule1.XLWS.Cells(1, "B").Value = "John"
                   AModule1.XLWS.Cells(2, "A").Value = "Kelly"
                   AModule1.SomethingPrinted = True
                   AModule1.MainWrapup()
               End Sub, formAnswers:={Fresh.SaveAs(target)})
        Assert.True(ok)
        ' Each sheet row comes back as one line with its cells joined by tabs, so row 1 gives two
        ' cells and row 2 gives one.
        Assert.Equal({"Smith" & vbTab & "John", "Kelly"}, File.ReadAllLines(Path.Combine(Fresh.Root, "Report.XLSX")))
        ' The message names the file without its extension and ends the folder with a slash.
        Assert.True(Ui.Said("An Excel file has been created as follows:" & vbCrLf & vbCrLf & "File Name   Report" & vbCrLf & vbCrLf & "Folder         " & Fresh.Root & "/"), String.Join(" | ", Ui.Messages))
        Fresh.Quit()
    End Sub
End Class
