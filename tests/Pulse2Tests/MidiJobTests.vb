Imports ixvirio

Public Class MidiJobTests
    Private Shared Function Has(bytes As Byte(), ParamArray seq As Byte()) As Boolean
        ' Slides a window over the bytes. When seq is longer than bytes the loop never runs and
        ' False is returned.
        For i As Integer = 0 To bytes.Length - seq.Length
            If bytes.Skip(i).Take(seq.Length).SequenceEqual(seq) Then Return True
        Next
        Return False
    End Function

    <Fact>
    Public Sub TheSynthAnswersTheIdentityRequestAndAStoppedSynthIsNotConnected()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Assert.True(mMain._connected)
                   Synth.Stop()
                   ' Pump gives the identity request time to go unanswered before the flag is
                   ' checked.
                   f.checkConnected()
                   Pump(800)
                   Assert.False(mMain._connected)
                   Ui.Messages.Clear()
                   App.ClickPad(1)
                   ' While disconnected, clicking a pad only shows this message.
                   Assert.StartsWith("Not Connected to pulse 2", Ui.LastMessage())
                   Synth.Start()
                   f.checkConnected()
                   ' On failure, the synth's log is shown to explain why it did not reconnect.
                   Assert.True(WaitFor(Function() mMain._connected), String.Join("|", Synth.Log))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayingAPadSendsSoundOffTheSoundWithoutPositionAndTheVolume()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Connect()
                   App.Fresh("Alpha")
                   Assert.Empty(App.Sent(Sub() App.Key(Keys.F8)))
                   Dim sent = App.Sent(Sub() App.UserClick(2))
                   Dim dump = App.Dumps(sent).Single()
                   ' A pad play starts with CC 120 value 127 (All Sound Off).
                   Assert.Equal({&HB0, &H78, &H7F}, sent.Take(3).Select(Function(b) CInt(b)))
                   Assert.Equal("DEEP BASS", App.DumpName(dump))
                   ' The dump goes to 7F 00 and not to the pad's position. Byte 135 holds the
                   ' checksum, just before the closing F7 at 136.
                   Assert.Equal({&H7F, 0, Pulse.getChecksum(dump)}, {CInt(dump(5)), CInt(dump(6)), CInt(dump(135))})
                   ' It ends with CC 7 and pad 2's remembered volume; _volumes is zero-based.
                   Assert.Equal({&HB0, 7, CType(App.Field("_volumes"), Integer())(1)}, sent.Skip(sent.Length - 3).Select(Function(b) CInt(b)))
                   Assert.True(WaitFor(Function() Synth.Said("sound dump: edit buffer DEEP BASS")))
                   ' F9 plays the next pad (3), F8 repeats it, and F7 goes back to pad 2.
                   Assert.Equal("SOFT PAD", App.DumpName(App.Dumps(App.Sent(Sub() App.Key(Keys.F9))).Single()))
                   Assert.Equal("SOFT PAD", App.DumpName(App.Dumps(App.Sent(Sub() App.Key(Keys.F8))).Single()))
                   Assert.Equal("DEEP BASS", App.DumpName(App.Dumps(App.Sent(Sub() App.Key(Keys.F7))).Single()))
               End Sub)
    End Sub

    <Fact>
    Public Sub VolumeFromTheSynthIsRememberedForThePad()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Connect()
                   App.ClickPad(3)
                   ' A volume controller from the synth while pad 3 is active is stored for pad 3.
                   AppendPort("in0", &HB0, 7, 100)
                   Pump(300)
                   Dim sent = App.Sent(Sub() App.ClickPad(3))
                   Assert.Equal({&HB0, 7, 100}, sent.Skip(sent.Length - 3).Select(Function(b) CInt(b)))
                   sent = App.Sent(Sub() App.ClickPad(1))
                   ' Pad 1 keeps its own volume and does not take the 100.
                   Assert.Equal({&HB0, 7, CType(App.Field("_volumes"), Integer())(0)}, sent.Skip(sent.Length - 3).Select(Function(b) CInt(b)))
                   Assert.NotEqual(100, CType(App.Field("_volumes"), Integer())(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub RequestDumpFillsTheBankFromTheSynth()
        Ui.Run(Sub()
                   Synth.Store(0, App.Sound("SLOT ONE", 3))
                   Synth.Store(129, App.Sound("SLOT ONE30", 3))
                   Dim f = App.Main()
                   App.Connect()
                   Dim start As Integer = PortBytes("out0").Length
                   f.btnbDump.PerformClick()
                   ' During the dump the bank is shown under a temporary name starting with
                   ' "_dump-".
                   Assert.StartsWith("_dump-", f.lblbank.Text)
                   ' The full dump is slow, so the wait lasts up to 120000 ms, until the header
                   ' and the button are enabled again.
                   Assert.True(WaitFor(Function() f.header.Enabled AndAlso f.btnbDump.Enabled, 120000))
                   Dim sent = BytesSince("out0", start)
                   ' Finds 8-byte requests by their zero at byte 4, which parameter messages
                   ' (&H20) never have. The slot number is byte 5 × 128 + byte 6, so slot 129 is
                   ' sent as 1, 1.
                   Dim requests = Enumerable.Range(0, sent.Length - 7).Where(Function(i) sent(i) = &HF0 AndAlso sent(i + 4) = 0 AndAlso sent(i + 7) = &HF7).Select(Function(i) sent(i + 5) * 128 + sent(i + 6)).ToList()
                   ' Exactly 499 requests go out, for slots 0 to 498, in order.
                   Assert.Equal(Enumerable.Range(0, 499), requests)
                   Assert.Equal("SLOT ONE", Trim(App.Pads()(0).Name))
                   Assert.Equal("SLOT ONE30", Trim(App.Pads()(129).Name))
                   ' Slots that were never stored come back as INIT.
                   Assert.Equal("INIT", Trim(App.Pads()(498).Name))
                   ' Restores the Alpha bank that other tests expect.
                   App.Fresh("Alpha")
               End Sub)
    End Sub

    <Fact>
    Public Sub GetEditBufferLandsInTheClickedPadAndRandomGetsAName()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Connect()
                   App.Fresh("Alpha")
                   App.ClickPad(2)
                   App.PadMenu(6)
                   ' Paste fetches the synth's edit buffer, which holds pad 2's DEEP BASS from the
                   ' click, into pad 6 (index 5).
                   f.PasteToolStripMenuItem.PerformClick()
                   Assert.True(WaitFor(Function() Trim(App.Pads()(5).Name) = "DEEP BASS"))
                   Dim random As New Patch
                   random.Init()
                   random.setName("RANDOM")
                   ' Puts a sound named RANDOM into the edit buffer, so the checks below can tell
                   ' a fetched and renamed sound from it.
                   f.TriggerPatch(random, True)
                   f.uRandom.Checked = True
                   f.cbxbuffer.Checked = True
                   App.ClickPad(7)
                   ' With both options on, clicking pad 7 fetches the edit buffer and gives it a
                   ' new name instead of RANDOM.
                   Assert.True(WaitFor(Function() Trim(App.Pads()(6).Name) <> "INIT"))
                   Assert.NotEqual("RANDOM", Trim(App.Pads()(6).Name))
                   f.cbxbuffer.Checked = False
                   f.uRandom.Checked = False
               End Sub)
    End Sub

    <Fact>
    Public Sub TheRandomizersSelectOrBuildASound()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Connect()
                   f.UseAdvancedRandomizerToolStripMenuItem.Checked = True
                   ' Sets Checked, then clicks so that the item's handler runs.
                   f.UseAdvancedRandomizerToolStripMenuItem.PerformClick()
                   Dim sent = App.Sent(Sub() f.brandom.PerformClick(), ms:=500)
                   Assert.True(Has(sent, &HB0, 7, 0))
                   Assert.True(Has(sent, &HB0, 0, 0))
                   ' Counts the bytes whose high nibble is &HC0; there are exactly two program
                   ' changes.
                   Assert.Equal(2, Enumerable.Range(0, sent.Length).Count(Function(i) (sent(i) And &HF0) = &HC0))
                   Assert.True(WaitFor(Function() Synth.Said("program change: sound 499")))
                   f.UseAdvancedRandomizerToolStripMenuItem.PerformClick()
                   For Each item In {f.OSCToolStripMenuItem, f.EGAmpToolStripMenuItem, f.EGFilterToolStripMenuItem, f.VCFToolStripMenuItem, f.VCAToolStripMenuItem, f.LFOToolStripMenuItem, f.GLIDEToolStripMenuItem, f.MODMATRIXToolStripMenuItem}
                       item.Checked = True
                       item.PerformClick()
                   Next
                   ' With every section chosen, randomising sends a whole sound named RANDOM.
                   sent = App.Sent(Sub() f.brandom.PerformClick())
                   Assert.Equal("RANDOM", App.DumpName(App.Dumps(sent).Single()))
                   ' Keeps every controller except 120 (sound off) and 7 (volume).
                   Dim ccs = Enumerable.Range(0, sent.Length - 2).Where(Function(i) sent(i) = &HB0).Select(Function(i) (CInt(sent(i + 1)), CInt(sent(i + 2)))).Where(Function(c) c.Item1 <> 120 AndAlso c.Item1 <> 7).ToList()
                   Assert.Equal({70, 71, 36, 37, 42, 43}, ccs.Select(Function(c) c.Item1))
                   ' Controllers 70, 36 and 42 carry 64 plus a multiple of 12, for example 52 or
                   ' 76.
                   Assert.All(ccs.Where(Function(c) c.Item1 = 70 OrElse c.Item1 = 36 OrElse c.Item1 = 42), Sub(c) Assert.Equal(0, (c.Item2 - 64) Mod 12))
                   ' Clicks each section again to undo the choices for later tests.
                   For Each item In {f.OSCToolStripMenuItem, f.EGAmpToolStripMenuItem, f.EGFilterToolStripMenuItem, f.VCFToolStripMenuItem, f.VCAToolStripMenuItem, f.LFOToolStripMenuItem, f.GLIDEToolStripMenuItem, f.MODMATRIXToolStripMenuItem}
                       item.PerformClick()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ArpOnOffSendsController79()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Dim sent = App.Sent(Sub() f.arpOff.Checked = Not f.arpOff.Checked)
                   ' Only CC 79 is sent: 0 when arpOff becomes checked, 1 when it becomes
                   ' unchecked.
                   Assert.Equal({&HB0, 79, If(f.arpOff.Checked, 0, 1)}, sent.Select(Function(b) CInt(b)))
                   f.arpOff.Checked = False
               End Sub)
    End Sub
End Class
