' Stands in for Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterCollection (PowerPacks, not to be had).
' The program only enumerates it (For Each ... As Printer In Printers); it holds one Printer for each printer
' installed on this machine, as System.Drawing.Printing.PrinterSettings.InstalledPrinters lists them.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Class PrinterCollection
        Implements IEnumerable(Of Printer)

        Public Function GetEnumerator() As IEnumerator(Of Printer) Implements IEnumerable(Of Printer).GetEnumerator
            Dim installed As New List(Of Printer)
            For Each name As String In PrinterSettings.InstalledPrinters
                installed.Add(New Printer(name))
            Next
            Return installed.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

    End Class

End Namespace
