''' <summary>
''' Modeless "reading" box shown while cards, custom lists, invoices or notes are read. Callers
''' set LblAction.Text (what is being read) or the caption, call Show, and Close it when the
''' reading is done or the progress bar takes over.
''' </summary>
Public Class ReadingDBase

    ''' <summary>
    ''' Callers go straight on to read the data file after Show, without letting messages through,
    ''' so the box is painted here as soon as it becomes visible.
    ''' </summary>
    Private Sub ReadingDBase_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then Me.Refresh()
    End Sub

End Class
