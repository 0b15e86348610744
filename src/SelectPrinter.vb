' Shows a dialog listing installed printers and returns the user's choice through public fields.
' On load, it preselects SelectedPrinterName if the caller set it beforehand, otherwise the
' default printer's name. If neither is found, the first entry is selected. After the form closes,
' the caller reads Cancelled and SelectedPrinterName.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Public Class SelectPrinter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This holds 0 after a confirmed choice. Under Option Strict Off, assigning True stores -1,
    ''' which marks a cancel or no selection.
    ''' </summary>
    Public Cancelled As Short
    Public Copies As Short
    Public Orientation As Short
    Public SelectedPrinterName As String

    Private Sub SelectPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new compatibility Printer object is used only to read the default printer's name.
        Dim p As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim prt As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim i As Short
        Dim PrinterName As String
        Cancelled = 0
        lstPrinters.Items.Clear()

        For Each prt In Printers
            lstPrinters.Items.Add(prt.DeviceName)
        Next
        With lstPrinters
            If .Items.Count > 0 Then
                .SelectedIndex = 0


                If SelectedPrinterName <> "" Then
                    PrinterName = SelectedPrinterName
                Else
                    PrinterName = p.DeviceName
                End If

                For i = 0 To .Items.Count - 1
                    If lstPrinters.Items(i).ToString = PrinterName Then
                        .SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                ' With no printers, the message is shown and the list stays empty. Pressing OK
                ' afterwards then reports a cancel.
                MsgBox("Sorry, no printers available.  Please install a printer and try again.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        SelectedPrinterName = ""
        Cancelled = True

        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If lstPrinters.SelectedItem Is Nothing Then
            SelectedPrinterName = ""
            Cancelled = True
        Else
            SelectedPrinterName = lstPrinters.SelectedItem.ToString
        End If
        ' Copies is set only on OK. The dialog offers no other choice for it.
        Copies = 1
        Me.Close()
        Exit Sub
    End Sub
End Class
