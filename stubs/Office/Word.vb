' Stands in for Microsoft Word as named by the program through Microsoft.Office.Interop.Word: the
' types of its globals (WDAPP, WDDoc) and UpgradeSupport's Global. No member is called on them; the
' late-bound Word routines (OpenUpWordFile, CloseWordFile) have no caller. Not COM:
' CreateObject("Word.Application") finds Application through its ProgId attribute.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    <ProgId("Word.Application")>
    Public Class Application
    End Class

    Public Class Document
    End Class

    Public Class [Global]
    End Class

End Namespace
