' A dialog for choosing an output destination: printer, preview, Excel or PDF. It loads the
' current choice from the shared OutputFileAction value, writes the new choice and output flags
' back when confirmed, and reports through ExitOkay whether the user confirmed.
Option Strict Off
Option Explicit On
Public Class PrintOptions
	Inherits System.Windows.Forms.Form

    Private Sub PrintOptions_Load(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                           Handles Me.Load
      ' Excel stays selected when OutputFileAction matches none of the four values.
      OptExcel.Checked = True

      If OutputFileAction = "PRINTER" Then OptPrinter.Checked = True
      If OutputFileAction = "PREVIEW" Then OptPreview.Checked = True
      If OutputFileAction = "EXCEL" Then OptExcel.Checked = True
      If OutputFileAction = "PDF" Then OptPDF.Checked = True
    End Sub

  ''' <summary>
  ''' Clearing ExitOkay tells the caller the dialog was cancelled.
  ''' </summary>
  Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
    ExitOkay = False
    Me.Close()
  End Sub

    Private Sub Exit_Renamed_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                            Handles Exit_Renamed.Click

      ' These flags are set the same way whichever destination is chosen.
      PrintToPrinter = 0
      PrintToFile = -1
      
      ' If more than one option were checked, the later test wins, so Preview would take
      ' precedence.
      If OptPrinter.Checked Then OutputFileAction = "PRINTER"
      If OptExcel.Checked Then OutputFileAction = "EXCEL"
      If OptPDF.Checked Then OutputFileAction = "PDF"
      If OptPreview.Checked Then OutputFileAction = "PREVIEW"

      ' OutputFileType is always "EXCEL", even for printer, preview or PDF.
      OutputFileType = "EXCEL"
      ExitOkay = True
      Me.Close()

    End Sub

    Private Sub PrintOptions_KeyDown(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.KeyEventArgs) _
                              Handles Me.KeyDown

      ' Escape closes the form without changing ExitOkay.
      If e.KeyCode = Keys.Escape Then
        Me.Close()
      End If

      If e.KeyCode = Keys.F1 Then
      ' The main form assigns the help context first, so HtmlHelp opens the topic for the current
      ' HelpContextID.
      My.Forms.MainF.AssignHelpID()
      HtmlHelp(0, _
               HelpFileName, _
               HH_HELP_CONTEXT, _
               HelpContextID)
    End If
  End Sub


End Class
