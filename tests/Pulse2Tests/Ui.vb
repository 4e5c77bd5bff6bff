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
    Private watcher As System.Windows.Forms.Timer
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
        Using done As New ManualResetEventSlim
            jobs.Add(Sub()
                         Try
                             If watcher Is Nothing Then
                                 watcher = New System.Windows.Forms.Timer With {.Interval = 50}
                                 AddHandler watcher.Tick, AddressOf AnswerDialogs
                                 watcher.Start()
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

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        Try
            AnswerOpenDialogs()
        Catch ex As Exception
            Console.WriteLine("Answering a dialog failed: " & ex.ToString())
        End Try
    End Sub

    Private Sub AnswerOpenDialogs()
        handled.RemoveWhere(Function(f) Not f.Visible)
        seen.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse handled.Contains(f) OrElse Not f.Visible Then Continue For
            ' A dialog is answered on the tick after it is first seen, once it takes input.
            If seen.Add(f) Then Continue For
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
        Next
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
