Imports ixvirio
Imports WelneMex

Public Class EditorTests
    ''' <summary>
    ''' Default form instance from My.Forms, so the tests inspect the same editor the pad menu
    ''' opens.
    ''' </summary>
    Private Shared ReadOnly Property Editor As frmEdit
        Get
            Return Global.ixvirio.My.MyProject.Forms.frmEdit
        End Get
    End Property

    ''' <summary>Opens the editor on a pad from the pad menu, as the user does.</summary>
    Private Shared Function Open(pad As Integer) As frmEdit
        ' Called once before resetting the bank, so that the main window exists before Fresh and
        ' PadMenu run against it.
        App.Main()
        ' Resets to the "Alpha" bank, which gives every test the same pads: 1 BRIGHT LEAD, 2 DEEP
        ' BASS and 3 SOFT PAD.
        App.Fresh("Alpha")
        App.PadMenu(pad)
        App.Main().EditPatchToolStripMenuItem.PerformClick()
        ' Lets the message loop run long enough for the editor to show and load the pad before the
        ' tests read its controls.
        Pump(500)
        Return Editor
    End Function

    ''' <summary>Leaves the editor and returns to the main window, which unlocks its panels.</summary>
    Private Shared Function Leave(e As frmEdit) As frmEdit
        e.btnClose.PerformClick()
        App.Activate()
        ' The main window's header is disabled while the editor is open, so this proves the editor
        ' really handed control back.
        Assert.True(App.Main().header.Enabled)
        Return e
    End Function

    Private Shared Function Buffer() As Byte()
        ' Reads the editor's private sound buffer by reflection. Parameter n sits at byte n + 7,
        ' so parameter 42 is at byte 49.
        Return CType(GetType(frmEdit).GetField("buffer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Editor), Byte())
    End Function

    Private Shared Function Param(n As Integer, v As Integer) As Integer()
        ' The single-parameter message that every control sends: a fixed header, then parameter
        ' number n and value v, then the closing F7.
        Return {&HF0, &H3E, &H16, 0, &H20, n, v, &HF7}
    End Function

    Private Shared Function Ints(b As Byte()) As Integer()
        ' Widens bytes to Integer so they can be compared with Param's Integer arrays.
        Return b.Select(Function(x) CInt(x)).ToArray()
    End Function

    <Fact>
    Public Sub TheEditorOpensCentredOnThePadAndShowsItsValues()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   ' App.Sent collects what goes out while the action runs, so opening the editor
                   ' must itself send the pad's sound.
                   Dim sent = App.Sent(Sub() Open(2))
                   Dim e = Editor
                   Assert.True(e.Visible)
                   Assert.Equal("DEEP BASS", App.DumpName(App.Dumps(sent).First()))
                   Assert.Equal("P.002", e.lNumber.Text)
                   Assert.Equal("DEEP BASS", e.tName.Text)
                   Assert.Equal(127, e.vcfCut.Value)
                   Assert.Equal(0, e.o1p.Value)
                   Assert.Equal("TMO", e.cmbCat.SelectedItem)
                   Assert.Equal("PWM", e.o1shape.SelectedItem)
                   Assert.True(e.o1k.Checked)
                   Assert.Equal("veryLow", e.vcaNoise.CustomValueText)
                   Assert.Equal("OFF", e.GlideMode.CustomValueText)
                   Assert.Equal("SINE", e.L1S.CustomValueText)
                   ' The horizontal centres of the editor and the main window must match.
                   Assert.Equal(f.Left + f.Width \ 2, e.Left + e.Width \ 2, 1)
                   Leave(e)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangingAControlSendsItsParameter()
        Ui.Run(Sub()
                   Dim e = Open(1)
                   Assert.Equal(Param(42, 126), Ints(App.Sent(Sub() e.vcfCut.Decrement(1))))
                   ' Centred knobs send value + 64: the display "+1" goes out as 65.
                   Assert.Equal(Param(2, 65), Ints(App.Sent(Sub() e.o1p.Increment(1))))
                   Assert.Equal("+1", e.o1p.CustomValueText)
                   Assert.Equal(Param(45, 2), Ints(App.Sent(Sub() e.vcfType.SelectedIndex = 2)))
                   Assert.Equal(Param(4, 0), Ints(App.Sent(Sub() e.o1k.Checked = False)))
                   ' arp_1 and arpg_1 both write parameter 90. The values fit a packing of arp +
                   ' 16 × arpd + 64 × arpg: 50 (2, 3, 0) becomes 51, and raising arpg adds 64 to
                   ' give 115 (&H73).
                   Assert.Equal(Param(90, 51), Ints(App.Sent(Sub() e.arp_1.Increment(1))))
                   Assert.Equal(Param(90, &H73), Ints(App.Sent(Sub() e.arpg_1.Increment(1))))
                   ' Volume goes out with &H24 in place of &H20 and as parameter &H1E. Assigning
                   ' Value reports nothing (see KnobTests), so only the Increment from 79 sends
                   ' 80.
                   Assert.Equal({&HF0, &H3E, &H16, 0, &H24, &H1E, 80, &HF7}, Ints(App.Sent(Sub()
                                                                                               e.gVolume.Value = 79
                                                                                               e.gVolume.Increment(1)
                                                                                           End Sub)))
                   Assert.Equal(126, Buffer()(42 + 7))
                   Leave(e)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheNameCanBeUndoneRenewedAndMustBeValid()
        Ui.Run(Sub()
                   Dim e = Open(3)
                   e.tName.Text = "NEW NAME"
                   Assert.True(e.bUndo.Visible)
                   e.bUndo.PerformClick()
                   ' Undo restores pad 3's stored name, which may carry trailing padding, hence
                   ' Trim.
                   Assert.Equal("SOFT PAD", Trim(e.tName.Text))
                   Assert.False(e.bUndo.Visible)
                   e.bNew.PerformClick()
                   Assert.NotEqual("SOFT PAD", e.tName.Text)
                   Assert.True(Pulse.isValidPatchName(e.tName.Text))
                   ' An all-blank name must be rejected: OK shows the invalid-name message and
                   ' leaves editDone False.
                   e.tName.Text = "   "
                   Ui.Messages.Clear()
                   e.btnOk.PerformClick()
                   Assert.StartsWith("Invalid Name for Patch", Ui.LastMessage())
                   Assert.False(e.editDone)
                   e.tName.Text = "SOFT PAD"
                   Dim sent = App.Sent(Sub() e.btnOk.PerformClick())
                   Assert.Equal({Pulse.DEMOMESSAGE}, Ui.Messages)
                   Assert.True(e.editDone)
                   Assert.Equal("SOFT PAD", App.DumpName(App.Dumps(sent).Last()))
                   ' Pads() is zero-based, so index 2 is pad 3, now holding the name accepted on
                   ' OK.
                   Assert.Equal("SOFT PAD", Trim(App.Pads()(2).Name))
                   App.Activate()
               End Sub)
    End Sub

    <Fact>
    Public Sub RandomInitRevertAndCancelSendWholeSounds()
        Ui.Run(Sub()
                   Dim e = Open(2)
                   ' Randomising waits longer because the editor first sends a sound named RANDOM
                   ' and only then shows a different, generated name.
                   Dim sent = App.Sent(Sub() e.brandom.PerformClick(), ms:=1500)
                   Assert.Equal("RANDOM", App.DumpName(App.Dumps(sent).First()))
                   Assert.True(WaitFor(Function() e.tName.Text <> "DEEP BASS" AndAlso e.tName.Text <> "RANDOM"))
                   Dim init = App.Dumps(App.Sent(Sub() e.btnInit.PerformClick())).Single()
                   Assert.Equal("INIT", App.DumpName(init))
                   ' Byte 43 is parameter 36 under the +7 offset, and it is zero in the INIT
                   ' sound.
                   Assert.Equal(0, CInt(init(43)))
                   Assert.Equal("INIT", e.tName.Text)
                   e.vcfCut.Decrement(5)
                   ' Reset sends the pad's stored sound again and restores the knob that was
                   ' moved, back to 127.
                   Dim reverted = App.Dumps(App.Sent(Sub() e.btnReset.PerformClick())).Single()
                   Assert.Equal("DEEP BASS", App.DumpName(reverted))
                   Assert.Equal(127, e.vcfCut.Value)
                   e.vcfCut.Decrement(5)
                   ' Cancel also resends the stored sound, so the cutoff inside the last dump is
                   ' 127 again, not the lowered value.
                   Dim cancelled = App.Dumps(App.Sent(Sub() e.btnCancel.PerformClick()))
                   Assert.Equal("DEEP BASS", App.DumpName(cancelled.Last()))
                   Assert.Equal(127, CInt(cancelled.Last()(42 + 7)))
                   Assert.True(e.editDone)
                   App.Activate()
                   e = Open(2)
                   ' Escape is raised through the protected OnKeyDown by reflection and must
                   ' behave like Cancel.
                   Dim escaped = App.Dumps(App.Sent(Sub() GetType(frmEdit).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(e, {New KeyEventArgs(Keys.Escape)})))
                   Assert.Equal("DEEP BASS", App.DumpName(escaped.Last()))
                   App.Activate()
               End Sub)
    End Sub

    <Fact>
    Public Sub ControllersFromTheSynthMoveControlsWithoutEcho()
        Ui.Run(Sub()
                   Dim e = Open(1)
                   ' the window manager's activation, which Xvfb has none of
                   GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(e, {EventArgs.Empty})
                   ' CC 50, 49 and 7 move cutoff, filter type and volume, yet nothing is sent back
                   ' to the synth.
                   Assert.Empty(App.Sent(Sub() AppendPort("in0", &HB0, 50, 80, &HB0, 49, 3, &HB0, 7, 90), ms:=600))
                   Assert.Equal(80, e.vcfCut.Value)
                   Assert.Equal(3, e.vcfType.SelectedIndex)
                   Assert.Equal(90, e.gVolume.Value)
                   e.o3Sync.Checked = True
                   ' values the controls already hold, and an index the combo cannot take
                   Assert.Empty(App.Sent(Sub() AppendPort("in0", &HB0, 41, 1, &HB0, 49, 3, &HB0, 49, 9), ms:=600))
                   ' The cutoff goes from 80 to 81, which proves the controller value was really
                   ' taken in.
                   Assert.Equal(Param(42, 81), Ints(App.Sent(Sub() e.vcfCut.Increment(1))))
                   Leave(e)
               End Sub)
    End Sub

    <Fact>
    Public Sub ArpSectionStepsPatternsAndSaving()
        Ui.Run(Sub()
                   Dim e = Open(1)
                   e.btnSection2.PerformClick()
                   Assert.True(e.section2.Visible)
                   ' The second element is a comparison, so False there means arp_1 is enabled as
                   ' well.
                   Assert.Equal({True, False}, {e.arp_16.Enabled, e.arp_1.Enabled = False})
                   e.arpLen.Value = 3
                   ' Assigning Value raises no change, so Fire is called before the enabled steps
                   ' are checked. A length value of 3 leaves steps 1 to 4 enabled and 5 onward
                   ' disabled.
                   e.arpLen.Fire()
                   Assert.Equal({True, True, False, False}, {e.arp_4.Enabled, e.arpg_4.Enabled, e.arp_5.Enabled, e.arpd_16.Enabled})
                   Dim arp = App.Sound("ARPY")
                   arp(7 + 36) = 1
                   arp(7 + 90) = &H73
                   arp(7 + 106) = 7
                   arp(7 + 42) = 5
                   File.WriteAllBytes(Path.Combine(mMisc.ARPDIR, "ARPY.arp"), arp)
                   e.ArpLoad.PerformClick()
                   Assert.True(e.arpLoader.Visible)
                   ' A non-.syx file in the bank folder must not appear in the list.
                   File.WriteAllText(Path.Combine(App.Banks, "Beta", "notes.txt"), "notes!")
                   e.cmbArps.SelectedItem = "Beta"
                   Assert.Equal(Directory.GetFiles(Path.Combine(App.Banks, "Beta"), "*.syx").Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x),
                                e.larp.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(x) x))
                   ' Index 0 switches the list back to the .arp folder, where ARPY.arp is
                   ' selected.
                   e.cmbArps.SelectedIndex = 0
                   Dim item = e.larp.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "ARPY.arp")
                   item.Selected = True
                   Pump(100)
                   Dim b = Buffer()
                   Assert.Equal({1, &H73, 7, 127}, {CInt(b(7 + 36)), CInt(b(7 + 90)), CInt(b(7 + 106)), CInt(b(7 + 42))})
                   Assert.Equal({3, 3, 1}, {e.arp_1.Value, e.arpd_1.Value, e.arpg_1.Value})
                   ' The pattern load keeps pad 1's name and takes only the arp bytes from the
                   ' file.
                   Assert.Equal("BRIGHT LEAD", e.tName.Text)
                   ' A 200-byte file already holds the name. The Yes answer allows the overwrite,
                   ' and the typed "saved arp" is stored upper-cased.
                   File.WriteAllBytes(Path.Combine(mMisc.ARPDIR, "SAVED ARP.arp"), New Byte(199) {})
                   Ui.Answer("saved arp", MsgBoxResult.Yes)
                   e.arpSave.PerformClick()
                   ' The saved file is a whole 137-byte sound, as in the dumps that MenuTests
                   ' checks.
                   Assert.Equal(137, File.ReadAllBytes(Path.Combine(mMisc.ARPDIR, "SAVED ARP.arp")).Length)
                   Assert.Equal(&H73, CInt(File.ReadAllBytes(Path.Combine(mMisc.ARPDIR, "SAVED ARP.arp"))(7 + 90)))
                   e.btnBack.PerformClick()
                   Assert.True(e.Section1.Visible)
                   Leave(e)
               End Sub)
    End Sub

    <Fact>
    Public Sub StepsPackAndCentredKnobsOffsetBy64()
        Ui.Run(Sub()
                   Dim e = Open(1)
                   e.arp_2.Value = 5
                   e.arpd_2.Value = 1
                   e.arpg_2.Value = 1
                   ' Worked example: 5 + 16 × 1 + 64 × 1 = 85 = &H55.
                   Assert.Equal(&H55, e.getArpStepValue(2))
                   Buffer()(7 + 91) = &H68
                   e.setArpStepKnobs(e.arp_2)
                   ' &H68 = 104 = 8 + 16 × 2 + 64 × 1, which unpacks to the knobs 8, 2 and 1.
                   Assert.Equal({8, 2, 1}, {e.arp_2.Value, e.arpd_2.Value, e.arpg_2.Value})
                   Assert.Equal(64, e.ValueCentered(0))
                   ' ValueCentered adds 64: 0 becomes 64 and -48 becomes 16.
                   Assert.Equal(16, e.ValueCentered(-48))
                   Leave(e)
               End Sub)
    End Sub
End Class
