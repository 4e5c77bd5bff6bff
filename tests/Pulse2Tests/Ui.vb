Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Runs the program's forms on one UI thread and answers its modal dialogs: each message box,
''' input box, file dialog or form takes the next queued answer (a DialogResult or MsgBoxResult for
''' a message box, a String for an input box or file dialog, Nothing to cancel, or an
''' Action(Of Form) for a form of the program). Message box texts are kept in Messages.
''' </summary>
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly jobs As New BlockingCollection(Of Action)
    Private ReadOnly handled As New HashSet(Of Form)
    Private ReadOnly seen As New HashSet(Of Form)
    Private ReadOnly answeredAt As New Dictionary(Of Form, Date)
    ''' <summary>Dialogs that failed to take their answer; Run reports them.</summary>
    Private ReadOnly failures As New List(Of String)
    ''' <summary>A control of the UI thread that the answers are posted through, every 50 ms.</summary>
    Private poster As Control
    Private ticker As Threading.Timer
    Private posted As Integer
    Private ReadOnly worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each job As Action In jobs.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs an action on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(action As Action)
        Dim err As Exception = Nothing
        answers.Clear()
        Using done As New ManualResetEventSlim
            jobs.Add(Sub()
                         Try
                             If poster Is Nothing Then
                                 poster = New Control()
                                 poster.CreateControl()
                                 ' Posted messages reach the UI thread in nested modal loops too, even
                                 ' while an earlier answer waits in one.
                                 ticker = New Threading.Timer(Sub()
                                                                  If Threading.Interlocked.Exchange(posted, 1) = 0 Then poster.BeginInvoke(New MethodInvoker(AddressOf AnswerDialogs))
                                                              End Sub, Nothing, 50, 50)
                             End If
                             action()
                         Catch ex As Exception
                             err = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
        If failures.Count > 0 Then
            Dim text As String = String.Join(Environment.NewLine, failures)
            failures.Clear()
            Throw New Exception(text)
        End If
    End Sub

    Public Sub Answer(ParamArray items As Object())
        For Each i In items
            answers.Enqueue(i)
        Next
    End Sub

    ''' <summary>Pumps the UI thread until the condition holds or the time is out.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            If condition() Then Return True
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Return condition()
    End Function

    Public Sub Pump(ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    ''' <summary>The last message box text, or "" when none was shown since the last call.</summary>
    Public Function LastMessage() As String
        If Messages.Count = 0 Then Return ""
        Dim m As String = Messages.Last()
        Messages.Clear()
        Return m
    End Function

    Private Sub AnswerDialogs()
        posted = 0
        Try
            AnswerOpenDialogs()
        Catch ex As Exception
            failures.Add("Answering a dialog failed: " & ex.ToString())
        End Try
        ' A dialog still open 3 s after its answer is closed, so that a test fails instead of hanging.
        For Each f In answeredAt.Keys.ToList()
            If Not f.Visible Then
                answeredAt.Remove(f)
            ElseIf Date.Now - answeredAt(f) > TimeSpan.FromSeconds(3) Then
                answeredAt.Remove(f)
                failures.Add("The dialog " & f.Text & " did not close after its answer")
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Private Sub AnswerOpenDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse handled.Contains(f) OrElse Not f.Visible Then Continue For
            ' A dialog is answered on the tick after it is first seen, once it takes input.
            If seen.Add(f) Then
                AddHandler f.VisibleChanged, AddressOf Forget
                Continue For
            End If
            handled.Add(f)
            Dim a As Object = If(answers.Count > 0, answers.Dequeue(), Nothing)
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(f)))
                f.DialogResult = If(a Is Nothing, DialogResult.OK, CType(a, DialogResult))
            ElseIf TypeOf a Is Action(Of Form) Then
                CType(a, Action(Of Form))(f)
            ElseIf f.Controls.OfType(Of TextBox).Any() AndAlso f.GetType() Is GetType(Form) Then
                If a IsNot Nothing Then f.Controls.OfType(Of TextBox).First().Text = CStr(a)
                f.DialogResult = If(a Is Nothing, DialogResult.Cancel, DialogResult.OK)
            Else
                Dim names = AllControls(f).OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                Dim ok = AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save" OrElse b.Text = "&Open" OrElse b.Text = "&Save")
                If a IsNot Nothing AndAlso names.Any() AndAlso ok IsNot Nothing Then
                    names.First().Text = CStr(a)
                    ok.PerformClick()
                Else
                    f.DialogResult = DialogResult.Cancel
                End If
            End If
            ' The 3 s count from the end of the answer: a form's answer may pump for longer.
            answeredAt(f) = Date.Now
        Next
    End Sub

    ''' <summary>
    ''' A dialog that hides is forgotten at once, whatever the timing of the ticks, so that the
    ''' same form shown again is answered again.
    ''' </summary>
    Private Sub Forget(sender As Object, e As EventArgs)
        Dim f = CType(sender, Form)
        If f.Visible Then Return
        RemoveHandler f.VisibleChanged, AddressOf Forget
        handled.Remove(f)
        seen.Remove(f)
        answeredAt.Remove(f)
    End Sub

    Public Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) AllControls(x).Concat({x}))
    End Function
End Module

Public Module Clicks
    ''' <summary>A click on a button of a dialog, raised as the button raises it.</summary>
    Public Sub Click(b As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub
End Module
