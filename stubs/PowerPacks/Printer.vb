' Stands in for Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer (PowerPacks, not to be had).
' Only the members the program calls (AModule1.6 ResetPrinter, SelectPrinter): New() and DeviceName.
' The printers are those System.Drawing.Printing knows on this machine.
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Class Printer

        Private ReadOnly _deviceName As String

        ''' <summary>A printer object for the default printer.</summary>
        Public Sub New()
            _deviceName = New PrinterSettings().PrinterName
        End Sub

        ''' <summary>A printer object for the named installed printer (used by PrinterCollection).</summary>
        Friend Sub New(ByVal deviceName As String)
            _deviceName = deviceName
        End Sub

        ''' <summary>The name of the printer.</summary>
        Public ReadOnly Property DeviceName As String
            Get
                Return _deviceName
            End Get
        End Property

    End Class

End Namespace
