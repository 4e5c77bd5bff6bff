Imports ixvirio

Public Class RulesTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Pulse.loadAlphas runs before
    ''' every test in this class.
    ''' </summary>
    Public Sub New()
        Pulse.loadAlphas()
    End Sub

    ''' <summary>
    ''' Each message gets its own copy of the array, so Pulse._blank stays independent of any
    ''' message built from it.
    ''' </summary>
    Private Function Syx(b As Byte()) As MidiMsg
        Return New MidiMsg().LongMessage("sysex", b.Clone())
    End Function

    <Fact>
    Public Sub PulseNamesPositionsChecksumsAndFileNames()
        ' The blank patch's checksum is &H2A. Later checks compare byte 135 of a patch with
        ' getChecksum, so that byte is where the checksum lives.
        Assert.Equal(&H2A, CInt(Pulse.getChecksum(Pulse._blank)))
        Assert.Equal("INIT          ", Pulse.getName(Syx(Pulse._blank)))
        ' 258 splits into bank 2 and program 2 here, which fits 258 = 2×128 + 2.
        Dim p = Pulse.getPostion(258)
        Assert.Equal({2, 2}, {p.Bank, p.Program})
        ' The CC form splits the same number into 2 and 58, which fits 258 = 2×100 + 58. It
        ' matches the bank-select bytes in PatchSelectUsesBanksOf100.
        p = Pulse.getCCPostion(258)
        Assert.Equal({2, 58}, {p.Bank, p.Program})
        ' SetPosition writes the bank and program into bytes 5 and 6, then refreshes byte 135 so
        ' the checksum still holds.
        Dim placed = Pulse.SetPosition(258, Syx(Pulse._blank)).getLongMessageData
        Assert.Equal({2, 2, Pulse.getChecksum(placed)}, {placed(5), placed(6), placed(135)}.Select(Function(b) CInt(b)).ToArray())
        ' ClearPostion writes &H7F and 0 into the position bytes. This is the same cleared form
        ' that shared sounds carry in SiteTests.
        Dim cleared = Pulse.ClearPostion(Syx(placed)).getLongMessageData
        Assert.Equal({&H7F, 0, Pulse.getChecksum(cleared)}, {cleared(5), cleared(6), cleared(135)}.Select(Function(b) CInt(b)).ToArray())
        ' Each character that cannot appear in a file name becomes a tag between dashes: "/"
        ' becomes -bsl- and ":" becomes -col-.
        Assert.Equal("A-bsl-B-col-C", Pulse.alpha2Filename("A/B:C"))
        Assert.False(Pulse.isValidFileName("a/b"))
        Assert.True(Pulse.isValidFileName("a b"))
        ' This name is 16 characters with its outer spaces and is still accepted. The spaces are
        ' trimmed first, leaving "FOURTEEN CHARS" at 14. The 15-character name and the all-blank
        ' name are both refused.
        Assert.True(Pulse.isValidPatchName(" FOURTEEN CHARS "))
        Assert.False(Pulse.isValidPatchName("FIFTEEN CHARS!!"))
        Assert.False(Pulse.isValidPatchName("   "))
    End Sub

    <Fact>
    Public Sub SysexTextParsesHexAndRejectsOtherText()
        ' The text is space-separated hex pairs, and each pair becomes one byte.
        Assert.Equal(New Byte() {&HF0, &H7E, 0, &HF7}, mMain.getSyxfromString("F0 7E 00 F7"))
        ' Each bad input throws a different error. A non-hex token gives FormatException. A double
        ' space leaves an empty token, which gives ArgumentOutOfRangeException. 1FF does not fit
        ' in a byte, which gives OverflowException.
        Assert.Throws(Of FormatException)(Function() mMain.getSyxfromString("F0 ZZ F7"))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() mMain.getSyxfromString("F0  F7"))
        Assert.Throws(Of OverflowException)(Function() mMain.getSyxfromString("F0 1FF F7"))
    End Sub

    <Fact>
    Public Sub PatchSelectUsesBanksOf100()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   ' App.Sent captures the bytes written to the synth while the action runs.
                   Dim sent = App.Sent(Sub() f.sendPatchSelect(258))
                   ' Three messages are expected: CC 0 with value 0, CC 32 with value 2, then
                   ' program change 58. Sound 258 is split into banks of 100.
                   Assert.Equal({&HB0, 0, 0, &HB0, 32, 2, &HC0, 58}, sent.Select(Function(b) CInt(b)))
                   ' The Synth module's log confirms that the receiver understood the three
                   ' messages as sound 258.
                   Assert.True(WaitFor(Function() Synth.Said("program change: sound 258")))
               End Sub)
    End Sub

    <Fact>
    Public Sub MidiMsgTextRoundTripAndBadText()
        Dim m As New MidiMsg
        ' ToString lists the constructor arguments in order: status, event type, channel, data1,
        ' data2, port.
        m.shortMessage(&H91, &H90, 1, 60, 100, 2)
        Assert.Equal("shortmessage,145,144,1,60,100,2", m.ToString())
        Dim back = New MidiMsg().strToMessage(m.ToString())
        Assert.Equal({145, 144, 1, 60, 100, 2}, {back.status, back.EventType, back.channel, back.data1, back.data2, back.Port})
        ' When the port field is left off, the parsed message gets port 1.
        Assert.Equal(1, New MidiMsg().strToMessage("shortmessage,144,144,0,60,100").Port)
        ' A long message survives the round trip through its text form, keeping both its type and
        ' its data bytes.
        Dim sysex = New MidiMsg().strToMessage(New MidiMsg().LongMessage("sysex", {&HF0, &H3E, &HF7}).ToString())
        Assert.Equal({MidiMsg.messagetype.longmessage, MidiMsg.messagetype.systemmessage}, {sysex.type, New MidiMsg().strToMessage("systemmessage,2").type})
        Assert.Equal(New Byte() {&HF0, &H3E, &HF7}, sysex.clone().getLongMessageData)
        ' Too few fields throw a plain Exception with this text. An unknown type word returns
        ' Nothing. A number above 255 overflows the byte conversion.
        Assert.Equal("Bad String Message", Assert.Throws(Of Exception)(Function() New MidiMsg().strToMessage("shortmessage")).Message)
        Assert.Null(New MidiMsg().strToMessage("other,1"))
        Assert.Throws(Of OverflowException)(Function() New MidiMsg().strToMessage("shortmessage,300,144,0,60,100"))
    End Sub

    <Fact>
    Public Sub PatchNamesArePaddedOrCutTo14AndOnlyFullDumpsLoad()
        Ui.Run(Sub()
                   Dim p As New Patch
                   p.Init()
                   p.setName("Bass")
                   ' The name occupies the 14 bytes starting at offset 120. A short name is padded
                   ' with spaces.
                   Assert.Equal("Bass          ", Text.Encoding.ASCII.GetString(p.Sysex.getLongMessageData, 120, 14))
                   p.setName("A NAME MUCH TOO LONG")
                   ' A long name is cut at 14 characters: "A NAME MUCH TOO LONG" becomes "A NAME
                   ' MUCH TO".
                   Assert.Equal("A NAME MUCH TO", Text.Encoding.ASCII.GetString(p.Sysex.getLongMessageData, 120, 14))
                   ' Edits made through Patch leave the shared blank patch unchanged.
                   Assert.Equal("INIT          ", Pulse.getName(Syx(Pulse._blank)))
                   Dim q As New Patch
                   Assert.True(q.fromBase64(p.GetBase64()))
                   Assert.Equal("A NAME MUCH TO", q.Name)
                   ' New Byte(135) is 136 zero bytes. fromBase64 refuses it and q keeps the name
                   ' it loaded before.
                   Assert.False(q.fromBase64(Convert.ToBase64String(New Byte(135) {})))
                   Assert.Equal("A NAME MUCH TO", q.Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub TriggerMapRefusesDoubleMappingsAndFiltersControllers()
        Ui.Run(Sub()
                   Dim map As New TriggerMap(Path.GetTempPath(), "t.tgm")
                   Dim fired As New List(Of Integer)
                   AddHandler map.Triggered, Sub(i) fired.Add(i)
                   Dim note = New MidiMsg().shortMessage(&H90, &H90, 0, 60, 100)
                   Assert.True(map.SetTrigger(5, note))
                   Assert.True(map.isTriggeredIndex(5))
                   Ui.Answer(MsgBoxResult.No)
                   ' Answering No keeps pad 5's mapping and refuses pad 7. Answering Yes moves the
                   ' note to 7, so 5 is no longer triggered.
                   Assert.False(map.SetTrigger(7, note))
                   Assert.StartsWith("Another Location Already has this Midi Trigger Assigned", Ui.LastMessage())
                   Ui.Answer(MsgBoxResult.Yes)
                   Assert.True(map.SetTrigger(7, note))
                   Assert.False(map.isTriggeredIndex(5))
                   Assert.True(map.SetTrigger(9, New MidiMsg().shortMessage(&HB0, &HB0, 0, 64, 0)))
                   map.HandleMidiEvent(New MidiMsg().shortMessage(&H90, &H90, 0, 60, 90))
                   map.HandleMidiEvent(New MidiMsg().shortMessage(&H90, &H90, 1, 60, 90))
                   map.HandleMidiEvent(New MidiMsg().shortMessage(&HB0, &HB0, 0, 64, 50))
                   map.HandleMidiEvent(New MidiMsg().shortMessage(&HB0, &HB0, 0, 64, 127))
                   map.HandleMidiEvent(New MidiMsg().shortMessage(&HB0, &HB0, 0, 64, 0))
                   ' The note on channel 0 fires 7 once. The same note on channel 1 matches
                   ' nothing. The three controller messages on CC 64 fire 9 only twice, so one of
                   ' them is filtered out.
                   Assert.Equal({7, 9, 9}, fired)
                   ' Channel 0 is shown as CH1, and note 60 as C4.
                   Assert.Equal("CH1 NOTE C4", map.getTriggerText(7))
               End Sub)
    End Sub

    <Fact>
    Public Sub CcMapFindsItemsByGroupAndController()
        Dim map As New CCS
        Assert.Equal("vcfCut", map.getItembyCC(50).Title)
        ' An unmapped controller still returns an item, but its Title is Nothing.
        Assert.Null(map.getItembyCC(3).Title)
        Assert.Equal({"o1p", "o1d", "o2p", "o2d", "o3p", "o3d"}, map.getItems("PITCH").Select(Function(i) i.Title).ToArray())
        Dim semi = map.getItembyCC(70)
        ' getNewValue is random, so 500 draws are taken and only the range they cover is checked.
        Dim values = Enumerable.Range(0, 500).Select(Function(i) semi.getNewValue()).ToArray()
        Assert.InRange(values.Min(), 16, 30)
        Assert.InRange(values.Max(), 98, 112)
        ' An unknown group yields an empty list rather than Nothing.
        Assert.Empty(map.getItems("NONE"))
    End Sub
End Class
