' Manages up to two MIDI inputs and two MIDI outputs through the MidiServices library, opening
' them by the IDs held in module fields and following My.Settings flags. Input 1 raises its long
' messages as syxMessage, and input 2 raises its long messages as ExtSyxMessage. Timing clock from
' input 2 is resent as status 248 to each output whose THRU setting is off. MIDI_OPEN_PORTS first
' closes and recreates the device objects, then registers the inputs and opens the outputs, so the
' IDs must be set before it is called. Outgoing MidiMsg values are routed to the outputs by their
' port number.
Imports MidiServices

Partial Module mMain
    Public mIN As MidiServices.MidiInputDevice
    Public mIN2 As MidiServices.MidiInputDevice
    Public mOUT1 As MidiServices.MidiOutputDevice
    Public mOUT2 As MidiServices.MidiOutputDevice

    ''' <summary>
    ''' Each ID starts at -1, meaning no device is chosen yet; registerInput stores the input IDs
    ''' here, and MIDI_OPEN_PORTS opens the devices by these IDs.
    ''' </summary>
    Public midiInID As Single = -1
    Public midiIn2ID As Single = -1
    Public midiOUT1ID As Single = -1
    Public midiOUT2ID As Single = -1

    Public _connected As Boolean = False
    Public MIDI_IN_STARTED As Boolean = False
    ''' <summary>
    ''' Any mode other than None lets systemMessageHandler forward timing clock, and makes
    ''' StartSyxRecording stop the current recording before starting again.
    ''' </summary>
    Private Recording As enumerations.LearningModes = enumerations.LearningModes.None
    Private Started As Boolean = False
    ''' <summary>
    ''' Assigns output IDs 0 and 1 when the system reports enough output devices, then registers
    ''' input 1 on device 0 and, if IN2ENABLED is set, input 2 on device 1.
    ''' </summary>
    Sub SetUpMIDI()
        If mOUT1 Is Nothing And MidiServices.SystemInfo.NumberOfOutputDevices > 0 Then
            midiOUT1ID = 0
            mOUT1 = New MidiServices.MidiOutputDevice

        End If
        If mOUT2 Is Nothing And MidiServices.SystemInfo.NumberOfOutputDevices > 1 Then
            midiOUT2ID = 1
            mOUT2 = New MidiServices.MidiOutputDevice
        End If

        mOUT1 = New MidiOutputDevice
        registerInput(1)
        If My.Settings.IN2ENABLED Then
            registerInput(2, 1)
        End If
    End Sub

    Sub MIDI_CLOSE_PORTS()
        ' Resume Next lets teardown go on when a field is Nothing or a device is already closed;
        ' each field is then left holding a new, unopened device object.
        On Error Resume Next
        MidiServices.SystemInfo.DisconnectDevice(mIN, mOUT1)
        MidiServices.SystemInfo.DisconnectDevice(mIN, mOUT2)

        mIN.Dispose()
        mIN2.Dispose()
        mOUT2.Dispose()
        mOUT1.Dispose()

        mIN = New MidiInputDevice

        If My.Settings.IN2ENABLED Then
            mIN2 = New MidiInputDevice
        End If

        mOUT1 = New MidiOutputDevice
        mOUT2 = New MidiOutputDevice
        On Error GoTo 0


    End Sub


    Sub MIDI_OPEN_PORTS()


        ' Closing first gives the outputs fresh objects, so the Open calls below act on new
        ' instances.
        MIDI_CLOSE_PORTS()

        registerInput(1, midiInID)
        If My.Settings.IN2ENABLED Then
            registerInput(2, midiIn2ID)
        End If


        mOUT1.Open(midiOUT1ID)
        ' With THRU1 the library links input 1 straight to output 1, so the clock handlers skip
        ' resending 248 to that output.
        If My.Settings.THRU1 Then
            MidiServices.SystemInfo.ConnectDevice(mIN, mOUT1)
        End If
        If My.Settings.OUT2ENABLED Then
            mOUT2.Open(midiOUT2ID)
            If My.Settings.THRU2 Then
                MidiServices.SystemInfo.ConnectDevice(mIN, mOUT2)
            End If
        End If
    End Sub


    Public Sub longMessageHandler(ByVal sender As Object,
                  ByVal e As LongMsgReceivedEventArgs)
        Debug.WriteLine("long message : " & e.Message)
        Dim msg As New ixvirio.MidiMsg

        RaiseEvent syxMessage(e)


    End Sub
    Public Sub ExtlongMessageHandler(ByVal sender As Object,
              ByVal e As LongMsgReceivedEventArgs)

        RaiseEvent ExtSyxMessage(e)

    End Sub
    Public Sub StartLearning()


        Recording = enumerations.LearningModes.SingleMessage
    End Sub
    Public Sub StopLearning()
        Recording = enumerations.LearningModes.None
    End Sub
    Public Event syxMessage(ByVal e As LongMsgReceivedEventArgs)
    Public Event ExtSyxMessage(ByVal e As LongMsgReceivedEventArgs)
    Public Event LearntMessage(e As MidiServices.ShortMsgReceivedEventArgs)

    Public Event LearntMultiMessage(e As MidiServices.ShortMsgReceivedEventArgs)
    Public Event onMessage(e As MidiServices.ShortMsgReceivedEventArgs)
    Public Event onPulseShortMessage(e As MidiServices.ShortMsgReceivedEventArgs)

    Public Sub systemMessageHandler(ByVal sender As Object,
                 ByVal e As SystemMsgReceivedEventArgs)
        Dim msg As New ixvirio.MidiMsg


        ' Acts only while a learning mode is active; active sensing is ignored, and only timing
        ' clock is resent, in the same way as in MidiClockHandler.
        If Not Recording = enumerations.LearningModes.None And Not e.Msg = SystemStatus.ActiveSensing Then
            If e.Msg = SystemStatus.TimingClock Then
                If Not UseMIn2() Then Exit Sub

                If (mIN2.MidiClockEnabled) And Not My.Settings.THRU1 Then
                    mOUT1.SendShortMsg(248)
                End If

                ' Exceptions from output 2 are caught and dropped here, so they do not leave this
                ' handler.
                Try
                    If (mIN2.MidiClockEnabled) And Not My.Settings.THRU2 And mOUT2.Connected Then
                        mOUT2.SendShortMsg(248)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub


    Public ReadOnly Property isRecording As Boolean
        Get
            ' Only SingleMessage counts as recording; any other mode that is not None reports
            ' False.
            Return (Recording = enumerations.LearningModes.SingleMessage)
        End Get
    End Property

    Public ReadOnly Property isStarted As Boolean
        Get
            Return Started
        End Get
    End Property

    ''' <summary>
    ''' Does nothing when the system has no input devices. If the device fails to open, only a
    ''' message box is shown and the handlers are still attached.
    ''' </summary>
    Private Sub registerInput(inputPort As Integer, Optional id As Short = 0)

        If Not (MidiServices.SystemInfo.NumberOfInputDevices > 0) Then Exit Sub

        If inputPort = 1 Then
            midiInID = id

            mIN = New MidiInputDevice


            mIN.Open(midiInID)
            ' A newly opened device is not yet running, so Started is reset and StartInput takes
            ' its first-start path.
            Started = False
            If mIN.Connected = False Then
                MsgBox("Error opening Midi Input1")
            End If
            AddHandler mIN.LongMsgReceived, AddressOf longMessageHandler
            AddHandler mIN.ShortMsgReceived, AddressOf pulseShortMessageHandler
            AddHandler mIN.SystemMsgReceived, AddressOf systemMessageHandler
            Debug.WriteLine("input 1 is : " & mIN.Name)
        ElseIf inputPort = 2 Then
            midiIn2ID = id
            ' The ID is stored before this check, because UseMIn2 compares it with input 1's ID.
            If Not UseMIn2() Then Exit Sub

            mIN2 = New MidiInputDevice
            mIN2.MidiClockEnabled = My.Settings.CLOCKENABLED
            mIN2.Open(midiIn2ID)
            Started = False
            If mIN2.Connected = False Then
                MsgBox("Error opening Midi Input2")
            End If
            AddHandler mIN2.TimingClockReceived, AddressOf MidiClockHandler
            AddHandler mIN2.LongMsgReceived, AddressOf ExtlongMessageHandler
            AddHandler mIN2.ShortMsgReceived, AddressOf shortMessageHandler
            AddHandler mIN2.SystemMsgReceived, AddressOf systemMessageHandler
            Debug.WriteLine("input 2 is : " & mIN2.Name)
        End If
    End Sub

    ''' <summary>
    ''' The first call starts the inputs; later calls restart them with Stop and then Start, and log
    ''' any failure instead of throwing.
    ''' </summary>
    Public Sub StartInput()
        If Not Started Then
            mIN.Start()
            If UseMIn2() Then mIN2.Start()
            Started = True
        Else
            Try
                mIN.Stop()
                mIN.Start()
                If UseMIn2() Then
                    mIN2.Stop()
                    mIN2.Start()
                End If
            Catch ex As Exception
                Debug.WriteLine("starting error" & ex.Message)
            End Try
        End If
    End Sub

    Public Function UseMIn2() As Boolean
        ' For example, if both IDs are 0, input 2 would duplicate input 1, so it is treated as
        ' unused even when IN2ENABLED is set.
        Return (My.Settings.IN2ENABLED And (midiIn2ID <> midiInID))
    End Function

    Public Sub StopInput()
        If Started Then
            mIN.Stop()
            If UseMIn2() Then mIN2.Stop()
            Started = False
        End If

    End Sub
    ''' <summary>
    ''' If a mode is already active, this warns, stops it and calls itself again; the retry then
    ''' sees None, so the recursion goes only one level deep.
    ''' </summary>
    Public Sub StartSyxRecording(ByVal RecordingMode As enumerations.LearningModes)
        If Recording = enumerations.LearningModes.None Then

            Recording = RecordingMode
            StartInput()
        Else
            MsgBox("Error!,was Already Recording a Patch")
            StopSyxRecording()
            StartSyxRecording(RecordingMode)
        End If
    End Sub

    Sub MidiClockHandler(ByVal sender As Object, ByVal e As EventArgs)

        If Not UseMIn2() Then Exit Sub

        If (mIN2.MidiClockEnabled) And Not My.Settings.THRU1 Then
            mOUT1.SendShortMsg(248)
        End If

        Try
            If (mIN2.MidiClockEnabled) And Not My.Settings.THRU2 And mOUT2.Connected Then
                mOUT2.SendShortMsg(248)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' StopInput sets Started to False, so the following StartInput does a clean first start.
    ''' </summary>
    Sub StopSyxRecording()

        Recording = enumerations.LearningModes.None
        StopInput()
        StartInput()

    End Sub
    Sub SendMessage(ByVal msg As MidiMsg)

        ' Port 3 sends to both outputs, with errors on either logged; port 2 ignores errors; port
        ' 1 sends only when output 1 is connected; any other port number sends nothing.
        If msg.Port = 3 Then
            If mOUT1.Connected Then
                Try
                    SendMessageToPort(msg, mOUT1)
                Catch ex As Exception
                    Debug.WriteLine(ex.Message)
                End Try
            End If

            Try
                SendMessageToPort(msg, mOUT2)

            Catch ex As Exception
                Debug.Print("port 2 error")
            End Try

        ElseIf msg.Port = 2 Then
            Try
                SendMessageToPort(msg, mOUT2)
            Catch ex As Exception

            End Try

        ElseIf msg.Port = 1 Then
            If mOUT1.Connected Then
                SendMessageToPort(msg, mOUT1)
            End If
        End If

    End Sub
    Private Sub SendMessageToPort(ByVal msg As MidiMsg, ByVal port As MidiOutputDevice)

        ' A short message sends status, channel and two data bytes; a system message is sent as
        ' the single value from getSystemMessage; any other type is not sent.
        Select Case msg.type
            Case MidiMsg.messagetype.shortmessage

                port.SendShortMsg(msg.status, msg.channel, msg.data1, msg.data2)
            Case MidiMsg.messagetype.longmessage
                port.SendLongMsg(msg.getLongMessageData)
            Case MidiMsg.messagetype.systemmessage
                port.SendShortMsg(msg.getSystemMessage)

        End Select

    End Sub
    ''' <summary>
    ''' Parses space-separated hex tokens; for example, "F0 7E F7" gives the bytes 240, 126 and 247.
    ''' A non-hex token or a value above 255 makes Convert throw.
    ''' </summary>
    Function getSyxfromString(ByVal SyxString As String) As Byte()
        Dim res() As String = Split(SyxString, " ")

        Return res.Select(Function(n) (Convert.ToByte(Convert.ToInt32(n, 16)))).ToArray()


    End Function
End Module
