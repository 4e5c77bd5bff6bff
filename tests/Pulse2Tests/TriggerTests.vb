Imports ixvirio

Public Class TriggerTests
    ''' <summary>
    ''' This is a short name for the program's settings, used for AUTOLEARN below.
    ''' </summary>
    Private Shared ReadOnly Property Settings As Global.ixvirio.My.MySettings
        Get
            Return Global.ixvirio.My.MySettingsProperty.Settings
        End Get
    End Property

    ''' <summary>The MIDI setup, with input 2 and output 2 on or off on the second port pair.</summary>
    Private Shared Sub UsePortPair2(Optional enable As Boolean = True, Optional thru1 As Boolean = False)
        ' The handler fills in the MIDI setup dialog and confirms it. The Assert then checks that
        ' UseMIn2 follows the enable flag.
        Ui.Answer(New Action(Of Form)(Sub(d)
                                          Dim io = CType(d, frmIO)
                                          io.cbxIn2.Checked = enable
                                          io.cbxOut2.Checked = enable
                                          io.cmbIn2.SelectedIndex = 1
                                          io.cmbOut2.SelectedIndex = 1
                                          io.cbxThru1.Checked = thru1
                                          Clicks.Click(io.OK_Button)
                                      End Sub))
        App.Main().ToolStripMenuItem2.PerformClick()
        Assert.Equal(enable, mMain.UseMIn2())
    End Sub

    ''' <summary>
    ''' The learn dialog is answered by writing the message into the in1 port file. OK is clicked
    ''' only once dMSB shows the message's first data byte.
    ''' </summary>
    Private Shared Sub LearnOn(pad As Integer, ParamArray message As Byte())
        App.PadMenu(pad)
        Ui.Answer(New Action(Of Form)(Sub(d)
                                          AppendPort("in1", message)
                                          Ui.WaitFor(Function() CType(d, frmTrigger).dMSB.Value = message(1))
                                          Clicks.Click(CType(d, frmTrigger).OK_Button)
                                      End Sub))
        App.Main().LearnTriggerToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub LearnedTriggersPlayTheirPadsUpToTheDemoLimit()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   UsePortPair2()
                   App.Fresh("Alpha")
                   f.NewTrigerMappingToolStripMenuItem.PerformClick()
                   ' Status &H91 is channel index 1, shown as CH2, and note 62 is D4.
                   LearnOn(2, &H91, 62, 100)
                   Assert.Equal("CH2 NOTE D4", App.Pads()(1).TextExtra)
                   LearnOn(3, &HB0, 20, 127)
                   Assert.Equal("CH1 CC 20", App.Pads()(2).TextExtra)
                   ' With AUTOLEARN on, the handler only sends the note and never clicks OK. The
                   ' setting is turned off again so later learns use the dialog.
                   Settings.AUTOLEARN = True
                   App.PadMenu(1)
                   Ui.Answer(New Action(Of Form)(Sub(d) AppendPort("in1", &H90, 60, 100)))
                   f.LearnTriggerToolStripMenuItem.PerformClick()
                   Settings.AUTOLEARN = False
                   Assert.Equal("CH1 NOTE C4", App.Pads()(0).TextExtra)
                   Ui.Messages.Clear()
                   App.PadMenu(4)
                   f.LearnTriggerToolStripMenuItem.PerformClick()
                   ' Three pads are already mapped, so a fourth learn is refused at the demo's
                   ' limit of three.
                   Assert.Equal("DemoVersion Mapping Limit Reached : 3 Slots", Ui.LastMessage())
                   ' The learned note had velocity 100 and is played with 90, yet pad 2 still
                   ' sends DEEP BASS.
                   Dim played = App.Sent(Sub() AppendPort("in1", &H91, 62, 90), ms:=500)
                   Assert.Equal("DEEP BASS", App.DumpName(App.Dumps(played).Single()))
                   ' CC 20 at 64 sends no dump, while the same controller at 0 plays pad 3.
                   Assert.Empty(App.Dumps(App.Sent(Sub() AppendPort("in1", &HB0, 20, 64), ms:=500)))
                   Assert.Equal("SOFT PAD", App.DumpName(App.Dumps(App.Sent(Sub() AppendPort("in1", &HB0, 20, 0), ms:=500)).Single()))
                   App.PadMenu(3)
                   f.ClearTriggerToolStripMenuItem.PerformClick()
                   Assert.Equal("", App.Pads()(2).TextExtra)
                   ' Clearing the trigger removes both the text and the triggered state.
                   Assert.False(App.Pads()(2).isTriggered)
                   ' Input 2 is turned off again so later tests start from the default setup.
                   UsePortPair2(False)
               End Sub)
    End Sub

    <Fact>
    Public Sub TriggerMappingsAreSavedAndLoadedAsTgmFiles()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   ' Mapping starts empty, so only pad index 4 is mapped when the file is saved.
                   f.NewTrigerMappingToolStripMenuItem.PerformClick()
                   f.tMap.SetTrigger(4, New MidiMsg().shortMessage(&H90, &H90, 0, 64, 100))
                   f.setTriggerStates()
                   Dim map As String = Path.Combine(mMisc._mappath, "live.tgm")
                   Ui.Answer(map)
                   f.SaveTriggerMappingToolStripMenuItem.PerformClick()
                   Assert.True(File.Exists(map))
                   ' A new mapping clears pad 4, and loading the saved file brings back both its
                   ' state and its text, with note 64 shown as E4.
                   f.NewTrigerMappingToolStripMenuItem.PerformClick()
                   Assert.False(App.Pads()(4).isTriggered)
                   Ui.Answer(map)
                   f.LoadTriggerMappingToolStripMenuItem.PerformClick()
                   Assert.True(App.Pads()(4).isTriggered)
                   Assert.Equal("CH1 NOTE E4", App.Pads()(4).TextExtra)
                   f.NewTrigerMappingToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub ClockAndExternalSysexOnInput2ReachTheSynth()
        Ui.Run(Sub()
                   App.Main()
                   UsePortPair2()
                   ' A clock byte on the input is passed on unchanged.
                   Assert.Equal({&HF8}, App.Sent(Sub() AppendPort("in1", &HF8)).Select(Function(b) CInt(b)))
                   ' The length of out1 is read first, so BytesSince covers only what this sysex
                   ' produces.
                   Dim out1 As Integer = PortBytes("out1").Length
                   Dim sent = App.Sent(Sub() AppendPort("in1", &HF0, &H3E, &H16, 0, 0, &H7F, 0, &HF7), ms:=800)
                   ' The external sysex is forwarded byte for byte, and out1 receives exactly one
                   ' dump.
                   Assert.Equal({&HF0, &H3E, &H16, 0, 0, &H7F, 0, &HF7}, sent.Select(Function(b) CInt(b)))
                   Assert.Single(App.Dumps(BytesSince("out1", out1)))
                   UsePortPair2(thru1:=True)
                   ' Pumping lets the new thru setting take effect. After that, the clock byte no
                   ' longer shows up in what App.Sent captures.
                   Pump(500)
                   Assert.DoesNotContain(CByte(&HF8), App.Sent(Sub() AppendPort("in1", &HF8)))
                   UsePortPair2(False)
               End Sub)
    End Sub
End Class
