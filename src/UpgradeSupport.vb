' Holds one shared Excel and one shared Word interop Global object for the whole assembly.
Option Strict Off
Option Explicit On
Module UpgradeSupport
	
    Friend ExcelGlobal_definst As Microsoft.Office.Interop.Excel.Global = New Microsoft.Office.Interop.Excel.Global
    Friend WordGlobal_definst As Microsoft.Office.Interop.Word.Global = New Microsoft.Office.Interop.Word.Global
End Module
