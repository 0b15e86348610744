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
    Private ReadOnly Busy As New HashSet(Of Form)
    Private ReadOnly Running As New HashSet(Of Answer)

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
    ''' other modal forms go to the first of the answers that takes them.
    ''' </summary>
    Public Sub Run(action As Action, Optional msgAnswer As DialogResult = DialogResult.OK, Optional formAnswers As IEnumerable(Of Answer) = Nothing, Optional seconds As Integer = 60)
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
        If Not finished.WaitOne(seconds * 1000) Then
            ' The stuck thread is left behind; the next test's program runs on a new one.
            UiThread = Nothing
            Started.Reset()
            Throw New TimeoutException("UI action did not finish; messages: " & String.Join(" | ", Messages) & "; open forms at " & LastSeen)
        End If
        If failure IsNot Nothing Then Throw New Exception("UI action failed: " & failure.ToString() & " messages: " & String.Join(" | ", Messages), failure)
    End Sub

    Private LastSeen As String = ""

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        LastSeen = Date.Now.ToString("HH:mm:ss ") & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(x) x.Name & "/" & x.GetType().Name & If(x.Visible, "+v", "") & If(x.Modal, "+m", "")))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Busy.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.Text & ": " & MessageText(f))
                ' A box without the answer's button (an OK/Cancel box when Yes is asked) is answered OK.
                Dim offered = f.Controls.OfType(Of Button)().Select(Function(x) x.Text.Replace("&", "")).ToList()
                f.DialogResult = If(offered.Contains(MsgResult.ToString()) OrElse Not offered.Contains("OK"), MsgResult, DialogResult.OK)
                f.Close()
                Continue For
            End If
            ' The answer runs outside the timer's handler, so the timer goes on answering the
            ' message boxes that the answer's button presses open.
            Busy.Add(f)
            Dim form = f
            Host.BeginInvoke(New MethodInvoker(Sub() AnswerForm(form)))
        Next
    End Sub

    Private Sub AnswerForm(f As Form)
        Try
            Dim handled = False
            For Each a In Answers.Where(Function(x) Not Running.Contains(x)).ToList()
                Running.Add(a)
                Try
                    handled = a(f)
                Finally
                    Running.Remove(a)
                End Try
                If handled Then
                    Answers.Remove(a)
                    Exit For
                End If
            Next
            If Not handled AndAlso f.Visible Then
                Messages.Add("unanswered form: " & f.Name & " (" & f.GetType().FullName & ")")
                f.DialogResult = DialogResult.Cancel
                f.Close()
            End If
        Catch ex As Exception
            Messages.Add("answer failed: " & ex.ToString())
        Finally
            Busy.Remove(f)
        End Try
    End Sub

    Private Function MessageText(f As Form) As String
        Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fld Is Nothing, "", CStr(fld.GetValue(f)))
    End Function

    ''' <summary>An answer for the form of that name: act fills it in and presses its buttons.</summary>
    Public Function OnForm(name As String, act As Action(Of Form)) As Answer
        Return Function(f As Form)
                   If f.Name <> name Then Return False
                   act(f)
                   Return True
               End Function
    End Function

    ''' <summary>Finds a control by name anywhere on a form.</summary>
    Public Function Find(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True).First(), T)
    End Function

    ''' <summary>Presses the named button of a form.</summary>
    Public Sub Press(f As Form, buttonName As String)
        Find(Of Button)(f, buttonName).PerformClick()
    End Sub

    ''' <summary>True when one of the recorded messages holds the text.</summary>
    Public Function Said(text As String) As Boolean
        Return Messages.Any(Function(m) m.Contains(text))
    End Function
End Module
