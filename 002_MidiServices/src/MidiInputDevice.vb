''' <summary>
''' Opens a MIDI input device through winmm, receives its notifications on a native callback and
''' raises them as .NET events. Open registers CallbackProc, reads the device capabilities, then
''' prepares and queues one shared header. CallbackProc sorts each notification into a short,
''' system, clock or long message, and after each long message it queues the same header again.
''' Connected changes only on the driver's open and close notices, so Start, Stop and Reset do
''' nothing until then. Failed calls raise ErrorMsgReceived rather than throwing.
''' </summary>
Public Class MidiInputDevice
    Implements IDisposable


    Private DeviceHandle As HMIDIIN
    Private DeviceHeader As midihdr_In
    Private disposedValue As Boolean
    Private Caps As MIDIINCAPS
    Private _Connected As Boolean
    Private BypassAddBuffer As Boolean
#Region "Events"
    Private MidiInProc As DeviceCallbackProc
    Private UnlockHDR As HeaderCallbackProc

    Public Event LongMsgReceived As EventHandler(Of LongMsgReceivedEventArgs)
    Public Event ErrorMsgReceived As EventHandler(Of ErrorMsgReceivedEventArgs)
    Public Event ShortMsgReceived As EventHandler(Of ShortMsgReceivedEventArgs)
    Public Event TimingClockReceived As EventHandler
    Public Event SystemMsgReceived As EventHandler(Of SystemMsgReceivedEventArgs)
#End Region
    Private _MidiClockEnabled As Boolean
    Public Property MidiClockEnabled As Boolean
        Get
            Return _MidiClockEnabled
        End Get
        Set(value As Boolean)
            _MidiClockEnabled = value
        End Set
    End Property

    Public ReadOnly Property Name As String
        Get
            Return Caps.szPname
        End Get
    End Property
    Public ReadOnly Property Connected As Boolean
        Get
            Return _Connected
        End Get
    End Property
    Public Sub New()
        ' Keeping the delegates in fields keeps them alive while native code holds their function
        ' pointers.
        MidiInProc = AddressOf CallbackProc
        UnlockHDR = AddressOf UnlockHeader
        DeviceHandle = New HMIDIIN
        DeviceHeader = New midihdr_In(UnlockHDR)
    End Sub
    Public Sub Start()
        If Connected Then ResultCheck(DeviceHandle.StartRec)
    End Sub
    Public Sub [Stop]()
        If Connected Then ResultCheck(DeviceHandle.StopRec)
    End Sub
    Public Sub Reset()
        If Connected Then
            ' midiInReset hands back the queued header as long data. The flag stops LongMsgIn from
            ' queuing that header again during the reset.
            BypassAddBuffer = True
            ResultCheck(DeviceHandle.InReset)
            BypassAddBuffer = False
        End If
    End Sub

    Public Sub Close()
        Try
            Reset()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub Open(devId As Integer)
        ' Opens only when no handle is held, so a second call while the device is open does
        ' nothing.
        If DeviceHandle.IsInvalid Then
            Caps = New MIDIINCAPS
            Dim res As MMRESULT = DeviceHandle.InputOpen(devId, MidiInProc)
            If res = MMRESULT.MMSYSERR_NOERROR Then
                ' Capabilities are read through the newly opened handle, so this step must follow
                ' a successful open.
                Caps = SystemInfo.GetInDevCaps(Handle)
                InitializeBuffer()
            Else
                ResultCheck(res)
            End If
        End If
    End Sub
    Private Sub InitializeBuffer()
        Dim res As MMRESULT = DeviceHandle.PrepareHeader(DeviceHeader.HeaderPointer)
        If res = MMRESULT.MMSYSERR_NOERROR Then
            ResultCheck(DeviceHandle.AddBuffer(DeviceHeader.HeaderPointer))
        Else
            ' Thrown rather than reported: the device is open but has no buffer for long messages.
            Throw New ArgumentException(SystemInfo.GetMmResultErrorText(res))
        End If
    End Sub
#Region " Event invokers  "
    Protected Overridable Sub OnTimingClockReceived(e As EventArgs)
        RaiseEvent TimingClockReceived(Me, e)
    End Sub
    Protected Overridable Sub OnErrorMsgReceived(e As ErrorMsgReceivedEventArgs)
        RaiseEvent ErrorMsgReceived(Me, e)
    End Sub
    Protected Overridable Sub OnSystemMsgReceived(e As SystemMsgReceivedEventArgs)
        RaiseEvent SystemMsgReceived(Me, e)
    End Sub
    Protected Overridable Sub OnShortMsgReceived(e As ShortMsgReceivedEventArgs)
        RaiseEvent ShortMsgReceived(Me, e)
    End Sub
    Protected Overridable Sub OnLongMsgReceived(e As LongMsgReceivedEventArgs)
        RaiseEvent LongMsgReceived(Me, e)
    End Sub
#End Region
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Friend ReadOnly Property Handle As IntPtr
        Get
            Return DeviceHandle.DevHandle
        End Get
    End Property

    Private Sub Dispose(disposing As Boolean)
        If disposedValue = False Then
            If disposing Then
                ' Reset first gets the header back from the driver. The header is disposed before
                ' the handle because its unprepare step runs through the still-open handle.
                Reset()
                If DeviceHeader IsNot Nothing Then
                    DeviceHeader.Dispose()
                End If
                DeviceHandle.Dispose()
            End If
        End If
        disposedValue = True
    End Sub

#Region " Callbacks "
    Private Function UnlockHeader(sender As Object) As MMRESULT
        Dim o As midihdr_In = DirectCast(sender, midihdr_In)
        Return DeviceHandle.UnprepareHeader(o.HeaderPointer)
    End Function

    Private Sub LongErrorHandle()
        ResultCheck(DeviceHandle.AddBuffer(DeviceHeader.HeaderPointer))
    End Sub

    Private Sub LongMsgIn(time As Integer)
        ' Nothing means no bytes were recorded, so no event is raised, but the header is still
        ' queued again.
        Dim b As Byte() = DeviceHeader.GetBytes
        If b IsNot Nothing Then
            Dim msg As New LongMsgReceivedEventArgs(b, time)
            OnLongMsgReceived(msg)
        End If
        If Not BypassAddBuffer Then ResultCheck(DeviceHandle.AddBuffer(DeviceHeader.HeaderPointer))
    End Sub
    Private Sub DataMsgIn(value1 As Integer, value2 As Integer)
        ' The status high nibble selects the kind. For example, &H643C90 masks to &H90.
        Select Case DirectCast(value1 And &HF0, MidiEvent)
            Case MidiEvent.NoteOFF, MidiEvent.NoteON, MidiEvent.PolyphonicPressureAftertouch, MidiEvent.ControlChange,
                MidiEvent.ProgramChange, MidiEvent.ChannelAftertouch, MidiEvent.PitchBendChange
                Dim _arg As New ShortMsgReceivedEventArgs(value1, value2)
                OnShortMsgReceived(_arg)
            Case MidiEvent.System
                ' The whole packed value is compared, and a clock has no data bytes, so it equals
                ' &HF8. With MidiClockEnabled off, clocks are raised as system messages.
                If value1 = &HF8 AndAlso MidiClockEnabled Then
                    'timing clock
                    OnTimingClockReceived(EventArgs.Empty)
                Else
                    Dim msg As New SystemMsgReceivedEventArgs(value1, value2)
                    OnSystemMsgReceived(msg)
                End If
        End Select
    End Sub
    Private Sub CallbackProc(hDvr As IntPtr, msg As Integer, userData As IntPtr, param1 As IntPtr, param2 As IntPtr)
        Select Case DirectCast(msg, CALLBACKMSG)
            Case CALLBACKMSG.MIM_DATA
                ' For MIM_DATA, param1 holds the packed message and param2 the timestamp. For
                ' MIM_LONGDATA, param2 is the timestamp and the shared header holds the bytes.
                DataMsgIn(param1.ToInt32, param2.ToInt32)
            Case CALLBACKMSG.MIM_LONGDATA
                LongMsgIn(param2.ToInt32)
            Case CALLBACKMSG.MIM_LONGERROR
                ' A faulty or incomplete long message is dropped, and the header is simply queued
                ' again.
                LongErrorHandle()
            Case CALLBACKMSG.MIM_OPEN
                _Connected = True
            Case CALLBACKMSG.MIM_CLOSE
                _Connected = False
            Case CALLBACKMSG.MIM_ERROR
        End Select

    End Sub
    Private Sub ResultCheck(value As MMRESULT)
        If value <> MMRESULT.MMSYSERR_NOERROR Then
            Dim _args As New ErrorMsgReceivedEventArgs(CInt(value), MidiDeviceType.Input)
            OnErrorMsgReceived(_args)
        End If
    End Sub
#End Region
End Class
