Imports MidiServices

Public Class MidiServicesTests

    Public Sub New()
        Assert.True(Directory.Exists(TestPorts.Folder))
    End Sub

    <Fact>
    Public Sub DevicesAreCountedAndNamed()
        Assert.Equal(2, SystemInfo.NumberOfInputDevices)
        Assert.Equal(2, SystemInfo.NumberOfOutputDevices)
        Assert.Equal("Stand-in MIDI In 2", SystemInfo.MidiInputDevNames(1))
        Assert.Equal("Stand-in MIDI Out 1", SystemInfo.MidiOutputDevNames(0))
        Assert.Equal(1, SystemInfo.SearchOutDevId("out 2"))
    End Sub

    <Fact>
    Public Sub OutputWritesShortMessagesAndSysexAsTheirBytes()
        Dim start As Integer = PortBytes("out1").Length
        Using dev As New MidiOutputDevice
            dev.Open(1)
            Assert.Equal("Stand-in MIDI Out 2", dev.Name)
            Assert.Equal(1, SystemInfo.GetSystemOutputDeviceId(dev))
            dev.SendShortMsg(&H90, &H3C, &H64)
            dev.SendLongMsg(New Byte() {&HF0, &H7E, 0, 6, 1, &HF7})
            ' A hex string is sent as the same bytes as the array form.
            dev.SendLongMsg("F0 7E 00 06 01 F7")
            ' A string that is not valid hex sends nothing, so only two sysex copies appear in the
            ' output.
            dev.SendLongMsg("F0 7G")
        End Using
        Assert.Equal(New Byte() {&H90, &H3C, &H64, &HF0, &H7E, 0, 6, 1, &HF7, &HF0, &H7E, 0, 6, 1, &HF7}, BytesSince("out1", start))
    End Sub

    <Fact>
    Public Sub InputDeliversShortLongAndClockMessages()
        Dim shorts As New List(Of ShortMsgReceivedEventArgs)
        Dim longs As New List(Of Byte())
        Dim clocks As Integer = 0
        Dim system As SystemStatus
        Using dev As New MidiInputDevice
            ' Clock messages (F8) are reported only when this is enabled.
            dev.MidiClockEnabled = True
            AddHandler dev.ShortMsgReceived, Sub(s, e)
                                                  ' Events arrive on another thread, so the lists are
                                                  ' locked and the counter is raised with Interlocked.
                                                  SyncLock shorts
                                                      shorts.Add(e)
                                                  End SyncLock
                                              End Sub
            AddHandler dev.LongMsgReceived, Sub(s, e)
                                                 SyncLock longs
                                                     longs.Add(e.GetBytes())
                                                 End SyncLock
                                             End Sub
            AddHandler dev.TimingClockReceived, Sub(s, e) Threading.Interlocked.Increment(clocks)
            AddHandler dev.SystemMsgReceived, Sub(s, e) system = e.Msg
            dev.Open(1)
            Assert.True(dev.Connected)
            ' Bytes that arrive before Start are not delivered: the only short message seen is the
            ' later &H93.
            AppendPort("in1", &H90, 1, 1)
            dev.Start()
            AppendPort("in1", &H93, &H3C, &H64, &HF0, &H7E, 0, 6, 2, &HF7, &HF8, &HF0, 1, &HF7, &HF3, 5)
            ' Waits for both sysex messages, one clock, one note and the song select (F3 5).
            Assert.True(WaitFor(Function() longs.Count = 2 AndAlso clocks = 1 AndAlso shorts.Count = 1 AndAlso system <> 0))
            dev.Stop()
        End Using
        Dim m = shorts(0)
        Assert.Equal(&H93, CInt(m.Status))
        Assert.Equal(MidiEvent.NoteON, m.MsgEvent)
        ' The low nibble 3 of &H93 is channel 4.
        Assert.Equal(MidiChannel.Channel4, m.Channel)
        Assert.Equal(&H3C, CInt(m.Data1))
        Assert.Equal(&H64, CInt(m.Data2))
        Assert.Equal(New Byte() {&HF0, &H7E, 0, 6, 2, &HF7}, longs(0))
        Assert.Equal(New Byte() {&HF0, 1, &HF7}, longs(1))
        Assert.Equal(SystemStatus.SongSelect, system)
    End Sub

    <Fact>
    Public Sub ConnectedInputIsEchoedToTheOutput()
        Using inDev As New MidiInputDevice, outDev As New MidiOutputDevice
            ' Connecting fails while neither device is open.
            Assert.False(SystemInfo.ConnectDevice(inDev, outDev))
            inDev.Open(1)
            outDev.Open(1)
            Assert.True(SystemInfo.ConnectDevice(inDev, outDev))
            inDev.Start()
            Dim start As Integer = PortBytes("out1").Length
            AppendPort("in1", &HB0, 7, 100, &HF0, &H3E, &HF7)
            ' Once connected, input bytes are passed to the output unchanged, both short and
            ' sysex.
            Assert.True(WaitFor(Function() BytesSince("out1", start).Length = 6))
            Assert.Equal(New Byte() {&HB0, 7, 100, &HF0, &H3E, &HF7}, BytesSince("out1", start))
            Assert.True(SystemInfo.DisconnectDevice(inDev, outDev))
        End Using
    End Sub

    <Fact>
    Public Sub OpeningABadDeviceIdFails()
        Using outDev As New MidiOutputDevice
            ' Output devices throw on a bad ID.
            Dim ex = Assert.Throws(Of ArgumentException)(Sub() outDev.Open(5))
            Assert.Equal("The device ID is out of range.", ex.Message)
            Assert.False(outDev.Connected)
        End Using
        Dim errors As New List(Of ErrorMsgReceivedEventArgs)
        Using inDev As New MidiInputDevice
            AddHandler inDev.ErrorMsgReceived, Sub(s, e) errors.Add(e)
            ' Input devices do not throw. They raise ErrorMsgReceived and stay disconnected.
            inDev.Open(5)
            Assert.False(inDev.Connected)
        End Using
        Assert.Equal(MidiErrorValues.MMSYSERR_BADDEVICEID, errors.Single().Code)
        Assert.Equal("The device ID is out of range.", errors.Single().Description)
    End Sub
End Class
