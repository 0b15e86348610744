' Sets the shared EscapeKeyPressed flag when Escape is pressed. Its load handler does nothing, and
' this form never clears the flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class Progress
    Inherits System.Windows.Forms.Form

    Private Sub Progress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub Progress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            EscapeKeyPressed = True
        End If
    End Sub
End Class
