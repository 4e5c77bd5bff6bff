' Wraps a native MIDI output handle so callers can open a device by id and send messages to it.
' Open obtains the handle and caches the device capabilities that Name reads, and it throws
' ArgumentException if opening fails. Short messages are packed into one 32-bit word through
' unionMsg; long messages are copied into a header that is prepared, sent and then disposed. While
' the device is not connected, sends and Reset do nothing. A failed send or reset result is
' reported through ErrorMsgReceived rather than thrown.
Imports System.Threading

Public Class MidiOutputDevice
    Implements IDisposable
    Private disposedValue As Boolean ' 重複する呼び出しを検出するには

    Public Sub New()
        DeviceHandle = New HMIDIOUT
        ' The delegate is kept in a field and handed to each long-message header, so the header
        ' can unprepare itself through this device's handle.
        unprepareProc = AddressOf unlockProc
        _Connected = False
    End Sub
    Private DeviceHandle As HMIDIOUT
    Private Caps As MIDIOUTCAPS
    Public ReadOnly Property Name As String
        Get
            Return Caps.szPname
        End Get
    End Property
    Public Sub Reset()
        If Connected = True Then
            ResultCheck(DeviceHandle.OutReset())
        End If
    End Sub

    Sub SendShortMsg(ByVal obj As IShortMsg)
        If obj Is Nothing Then Exit Sub
        SendShortMsg(obj.ToInt32)
    End Sub
    Sub SendShortMsg(ByVal midiEvent As MidiEvent, ByVal channel As MidiChannel, ByVal index As Byte, ByVal value As Byte)
        Dim msg As New unionMsg
        ' The status byte is the sum of the event and channel values.
        msg.bStatus = midiEvent + channel
        msg.bData1 = index
        msg.bData2 = value
        SendShortMsg(msg.dwData)
    End Sub
    Sub SendShortMsg(ByVal status As Byte, ByVal data1 As Byte, ByVal data2 As Byte)
        Dim msg As New unionMsg
        msg.bStatus = status
        msg.bData1 = data1
        msg.bData2 = data2
        SendShortMsg(msg.dwData)
    End Sub
    Sub SendShortMsg(ByVal key As Short, ByVal value As Byte)
        Dim msg As New unionMsg
        msg.ParamL = key
        msg.bData2 = value
        SendShortMsg(msg.dwData)
    End Sub
    Sub SendShortMsg(ByVal msg As Integer)
        If Connected = True Then
            ResultCheck(DeviceHandle.OutShort(msg))
        End If
    End Sub
    Sub SendLongMsg(ByVal msg As String)
        ' Text that is not valid hex converts to Nothing, and the message is then dropped without
        ' raising any event.
        Dim q = SystemInfo.ConvertHexStringToByteArray(msg)
        If q Is Nothing Then Exit Sub
        SendLongMsg(q)
    End Sub
    Sub SendLongMsg(ByVal data As IEnumerable(Of Byte), ByVal delay As Integer)
        SendLongMsg(data)
        ' Blocks the calling thread for delay milliseconds after the send returns.
        Thread.Sleep(delay)
    End Sub
    Sub SendLongMsg(ByVal data As IEnumerable(Of Byte))
        If data Is Nothing Then Exit Sub
        If Connected = False Then Exit Sub
        ' The enumerable is copied into a fixed array because the header is built over an array.
        Dim cp = data.ToArray
        Using hdr As New midihdr_Out(cp, unprepareProc)
            ' If preparing the header fails, the method returns without raising ErrorMsgReceived.
            If DeviceHandle.PrepareHeader(hdr.HeaderPointer) <> MMRESULT.NOERROR Then
                Exit Sub
            End If
            ResultCheck(DeviceHandle.OutLong(hdr.HeaderPointer))
        End Using
    End Sub
    Private Function unlockProc(ByVal sender As Object) As MMRESULT
        Dim hdr = CType(sender, midihdr_Out)
        Return DeviceHandle.UnprepareHeader(hdr.HeaderPointer)
    End Function

    Public ReadOnly Property Connected As Boolean
        Get
            Return _Connected
        End Get
    End Property
    Private _Connected As Boolean
    Public Sub Open(ByVal devId As Integer)
        ' Open does nothing when the handle is already valid.
        If DeviceHandle.IsInvalid = False Then Exit Sub
        Dim rslt = DeviceHandle.OutputOpen(devId)
        If rslt <> MMRESULT.NOERROR Then
            Throw New ArgumentException(SystemInfo.GetMmResultErrorText(rslt))
        End If
        ' Caps is filled only here, so Name stays unset until Open succeeds.
        Caps = SystemInfo.GetOutDevCaps(Handle)
        _Connected = True
    End Sub

    Private unprepareProc As HeaderCallbackProc

    Public Event ErrorMsgReceived As EventHandler(Of ErrorMsgReceivedEventArgs)
    Protected Overridable Sub OnErrorMsgReceived(ByVal e As ErrorMsgReceivedEventArgs)
        RaiseEvent ErrorMsgReceived(Me, e)
    End Sub
    ''' <summary>
    ''' Only non-NOERROR results reach subscribers, tagged as coming from an output device.
    ''' </summary>
    Private Sub ResultCheck(ByVal value As MMRESULT)
        If value = MMRESULT.NOERROR Then Exit Sub
        Dim e As New ErrorMsgReceivedEventArgs(value, MidiDeviceType.Output)
        OnErrorMsgReceived(e)
    End Sub
    Public Sub Close()
        DeviceHandle.Dispose()
        _Connected = False
    End Sub

    ''' <summary>
    ''' The handle is released only on an explicit Dispose, because no finalizer calls this with
    ''' disposing False.
    ''' </summary>
    Private Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                DeviceHandle.Dispose()
                _Connected = False
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' SystemInfo uses this raw handle for connecting devices and for id lookups.
    ''' </summary>
    Friend ReadOnly Property Handle As IntPtr
        Get
            Return DeviceHandle.DevHandle
        End Get
    End Property

End Class
