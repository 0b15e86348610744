Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Runs the program's own code on one lasting UI thread, as the program runs it, and answers the
''' modal windows it opens (message boxes and the program's forms) the way a user would.
''' </summary>
Public Module Ui
    Private UiThread As Thread
    Private Host As Control
    Private ReadOnly Started As New ManualResetEvent(False)

    ''' <summary>The texts of the message boxes answered during the last Run.</summary>
    Public Messages As New List(Of String)

    ''' <summary>Called for each modal form other than a message box; returns True once it has answered it.</summary>
    Public Delegate Function Answer(f As Form) As Boolean

    Private Answers As New List(Of Answer)
    Private MsgResult As DialogResult
    Private WithEvents Tick As System.Windows.Forms.Timer

    Private Sub EnsureStarted()
        If UiThread IsNot Nothing Then Exit Sub
        UiThread = New Thread(Sub()
                                  Host = New Control()
                                  Host.CreateControl()
                                  Dim unused = Host.Handle
                                  Tick = New System.Windows.Forms.Timer With {.Interval = 100}
                                  Tick.Start()
                                  Started.Set()
                                  Application.Run()
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Started.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread; message boxes are answered with msgAnswer and recorded,
    ''' other modal forms go to the answers given, in order.
    ''' </summary>
    Public Sub Run(action As Action, Optional msgAnswer As DialogResult = DialogResult.OK, Optional formAnswers As IEnumerable(Of Answer) = Nothing, Optional seconds As Integer = 120)
        EnsureStarted()
        Messages = New List(Of String)
        Answers = If(formAnswers Is Nothing, New List(Of Answer), New List(Of Answer)(formAnswers))
        MsgResult = msgAnswer
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEvent(False)
        Host.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                               finished.Set()
                                           End Sub))
        If Not finished.WaitOne(seconds * 1000) Then Throw New TimeoutException("UI action did not finish; messages: " & String.Join(" | ", Messages))
        If failure IsNot Nothing Then Throw New Exception("UI action failed: " & failure.ToString(), failure)
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.Text & ": " & MessageText(f))
                f.DialogResult = If(HasButton(f, MsgResult), MsgResult, DialogResult.OK)
                f.Close()
            ElseIf Answers.Count > 0 Then
                If Answers(0)(f) Then Answers.RemoveAt(0)
            Else
                Messages.Add("unanswered form: " & f.Name)
                f.DialogResult = DialogResult.Cancel
                f.Close()
            End If
        Next
    End Sub

    Private Function MessageText(f As Form) As String
        Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fld Is Nothing, "", CStr(fld.GetValue(f)))
    End Function

    Private Function HasButton(f As Form, r As DialogResult) As Boolean
        Return f.Controls.OfType(Of Button)().Any(Function(b) b.DialogResult = r) OrElse r = DialogResult.OK
    End Function

    ''' <summary>Finds a control by name anywhere on a form.</summary>
    Public Function Find(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True).First(), T)
    End Function

    ''' <summary>True when one of the recorded messages holds the text.</summary>
    Public Function Said(text As String) As Boolean
        Return Messages.Any(Function(m) m.Contains(text))
    End Function
End Module
