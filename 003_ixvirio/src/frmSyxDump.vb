' Requests program dumps from a MIDI device with sysex messages, lists each dump's name and saves
' it as a preset. requestProgram sends a single request. Button1 queues a full sweep of requests,
' and a timer sends them one per tick, but only once SyxReceived shows that the previous reply has
' arrived. incoming is attached to syxMessage before each send. It is detached when a 137-byte
' message ending in F7 arrives, and that same step sets SyxReceived so the next tick can send.
Imports MidiServices

Public Class frmSyxDump

    ''' <summary>
    ''' Every completed incoming message is added here, whether or not it was listed as a dump.
    ''' </summary>
    Private _syxqueue As New List(Of MidiMsg)
    ''' <summary>
    ''' Requests waiting to be sent by processQueue, oldest first.
    ''' </summary>
    Private _outsyxqueue As New List(Of MidiMsg)


    ''' <summary>
    ''' Load sets the interval to 300 ms, and Elapsed is raised on the form's thread.
    ''' </summary>
    Dim _tmr As New System.Timers.Timer(500)

    Private Sub syxlist_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles syxlist.SelectedIndexChanged

    End Sub

    Private Sub frmSyxDump_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        loadAlphas()
        _tmr.Interval = 300
        _tmr.SynchronizingObject = Me
        ' The timer stays stopped until Button1 has filled the outgoing queue.
        _tmr.Stop()

    End Sub

    Private _notequeue As New List(Of MidiMsg)

    Dim ALPHA_VALUES() As Object
    Dim alphaFile As Object = ""

    ''' <summary>
    ''' Starts True so that the first timer tick after a sweep begins sends without waiting.
    ''' </summary>
    Dim SyxReceived As Boolean = True
    Dim bankName As String
    Dim Bankroot As String


    Public Sub prepare()
        Me.syxlist.Items.Clear()
        _syxqueue.Clear()
        StartSyxRecording(enumerations.LearningModes.MultipleMessage)
    End Sub

    Public Sub unPrepare()
        RemoveHandler syxMessage, AddressOf incoming
        StopSyxRecording()
    End Sub

    Public Sub processQueue(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)


        ' A tick sends at most one request, and ticks that arrive while a reply is still pending
        ' do nothing.
        If (_outsyxqueue.Count > 0) And (SyxReceived = True) Then
            SyxReceived = False
            StopSyxRecording()
            StartSyxRecording(enumerations.LearningModes.MultipleMessage)

            AddHandler syxMessage, AddressOf incoming
            SendMessage(_outsyxqueue(0))
            _outsyxqueue.RemoveAt(0)
            Debug.Print("Processed queue message")
        End If
    End Sub

#Region "THREADSAFE INCOMING MESSAGE"
    Delegate Sub SetLearnedCallback(ByVal e As LongMsgReceivedEventArgs)

    Sub incoming(ByVal e As LongMsgReceivedEventArgs)


        Dim msg As New MidiMsg

        Dim longMsg As Byte() = e.GetBytes()
        msg.LongMessage(e.Message, longMsg)

        ' When the event arrives off the UI thread, the call is repeated on the form's thread with
        ' the same arguments, and the work is done there.
        If _syxlist.InvokeRequired Then
            Dim d As New SetLearnedCallback(AddressOf incoming)
            Me.Invoke(d, New Object() {e})
        Else
            _syxqueue.Add(msg)

            Dim c As Integer = longMsg.Count()
            ' 247 is F7, the sysex end byte, so only complete messages are checked further.
            If longMsg(c - 1) = 247 Then

                Debug.WriteLine("received message")
                ' Only 137-byte messages count as program dumps; other complete messages go to
                ' _syxqueue but are not listed.
                If c = 137 Then
                    _syxlist.Items.Add(_syxlist.Items.Count + 1 & ". " & getName(msg))
                    ' The preset number is the new list count, so the first dump is saved as 1.
                    WritePreset("Factory", msg, _syxlist.Items.Count, True)

                    Debug.WriteLine("Program Dump: " & getName(msg))
                    Debug.WriteLine("Checksum: " & Hex(getChecksum(msg.getLongMessageData)))
                    RemoveHandler syxMessage, AddressOf incoming
                    SyxReceived = True
                End If


            End If
        End If

    End Sub

#End Region

    Private Sub btnPrepare_Click(sender As System.Object, e As System.EventArgs) Handles btnPrepare.Click
        prepare()
    End Sub
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        unPrepare()
    End Sub


    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        requestProgram()
    End Sub


    Sub requestProgram()

        ' The bank and program controls count from 1 but are sent from 0, and Hex adds no leading
        ' zero: bank 2, program 10 gives "F0 3E 16 00 00 1 9 F7".
        Dim b As Byte() = getSyxfromString("F0 3E 16 00 00 " & Hex(bnk.Value - 1) & " " & Hex(program.Value - 1) & " F7")

        Dim msg As New MidiMsg
        ' Removing the handler before adding it keeps incoming from being attached twice when
        ' requests are repeated.
        RemoveHandler syxMessage, AddressOf incoming
        AddHandler syxMessage, AddressOf incoming 'replaced by older code.
        StopSyxRecording() 'just in case.
        StartSyxRecording(enumerations.LearningModes.MultipleMessage)
        msg.LongMessage("sysex", b)


        SendMessage(msg)

    End Sub

    Private Sub bnk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles bnk.ValueChanged
        Me.program.Value = 1
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' All queues and flags are reset, so a new sweep does not mix with leftovers from an
        ' earlier one.
        _syxqueue.Clear()
        _outsyxqueue.Clear()
        Me.syxlist.Items.Clear()
        SyxReceived = True
        _tmr.Stop()

        Dim cnt As Integer = 0
        For b = 0 To 3
            For p = 0 To 127
                cnt += 1
                Debug.WriteLine(cnt)
                ' Four banks of 128 give 512 requests, but the count stops at 499, so the last
                ' request queued is bank 3, program 114 (counting from 0).
                If cnt <= 499 Then
                    Dim bs As Byte() = getSyxfromString("F0 3E 16 00 00 " & Hex(b) & " " & Hex(p) & " F7")
                    Dim msg As New MidiMsg
                    msg.LongMessage("sysex", bs)
                    _outsyxqueue.Add(msg)
                End If
            Next

        Next

        ' Removing the handler first means repeated clicks attach processQueue only once.
        RemoveHandler _tmr.Elapsed, AddressOf processQueue
        AddHandler _tmr.Elapsed, AddressOf processQueue

        _tmr.Start()
    End Sub


End Class
