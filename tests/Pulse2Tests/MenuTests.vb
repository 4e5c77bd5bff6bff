Imports ixvirio

Public Class MenuTests
    <Fact>
    Public Sub BrowserListsAllOrOneBankPreviewsAndCopiesByDrag()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   ' The browser menu item toggles the panel, so it is clicked only when the panel
                   ' is hidden.
                   If Not f.browser.Visible Then f.BrowserToolStripMenuItem.PerformClick()
                   f.cmbBrowser.SelectedItem = "ALL"
                   f.btnBrowse.PerformClick()
                   ' "ALL" shows one control for every .syx file in every bank folder.
                   Assert.Equal(Directory.GetFiles(App.Banks, "*.syx", SearchOption.AllDirectories).Length, f.FLB.Controls.Count)
                   f.cmbBrowser.SelectedItem = "Beta"
                   f.btnBrowse.PerformClick()
                   ' Reads the browser's private result list. Beta must give ZAP FX and then KEYS
                   ' ONE, in that order.
                   Dim found = CType(App.Field("Browsings"), List(Of Patch))
                   Assert.Equal({"ZAP FX", "KEYS ONE"}, found.Select(Function(p) Trim(p.Name)).ToArray())
                   ' Records the output length first, so that only the bytes sent by the hover
                   ' preview are examined.
                   Dim start As Integer = PortBytes("out0").Length
                   App.Mouse(found(1))
                   Dim sent = BytesSince("out0", start)
                   ' Takes the first complete 137-byte dump after the preview starts.
                   Dim dump = sent.SkipWhile(Function(b) b <> &HF0).Take(137).ToArray()
                   Assert.Equal(137, dump.Length)
                   ' Bytes 5 and 6 are 7F 00, the same target as a pad play in MidiJobTests, where
                   ' the synth logs it as the edit buffer.
                   Assert.Equal({&H7F, 0}, {CInt(dump(5)), CInt(dump(6))})
                   Assert.Equal("KEYS ONE", Pulse.getName(New MidiMsg().LongMessage("", dump)).Trim())
                   ' The extra argument starts a drag. Dropping onto pad 4 replaces ZAP FX there,
                   ' and the browsed patch keeps its name.
                   App.Mouse(found(0), MouseButtons.Left, True)
                   App.Drop(found(0), 4)
                   Assert.Equal({"BRIGHT LEAD", "DEEP BASS", "SOFT PAD", "ZAP FX"}, App.Names(4))
                   Assert.Equal("ZAP FX", Trim(found(0).Name))
                   f.cmbBrowser.SelectedItem = "ALL"
                   ' The search is case-insensitive: "one" finds KEYS ONE across all banks.
                   f.tFind.Text = "one"
                   f.btnBrowse.PerformClick()
                   Assert.Equal({"KEYS ONE"}, CType(App.Field("Browsings"), List(Of Patch)).Select(Function(p) Trim(p.Name)).ToArray())
                   f.tFind.Text = ""
                   f.cmbBrowser.SelectedItem = "Beta"
                   ' Kind index 2 narrows Beta down to ZAP FX.
                   f.cmbKind.SelectedIndex = 2
                   f.btnBrowse.PerformClick()
                   Assert.Equal({"ZAP FX"}, CType(App.Field("Browsings"), List(Of Patch)).Select(Function(p) Trim(p.Name)).ToArray())
                   ' Resets the kind filter for later tests, which share the main window.
                   f.cmbKind.SelectedIndex = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub MidiSetupListsThePortsSavesTheChoiceAndReopensThem()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Dim listed As String() = Nothing
                   ' The action runs against the modal MIDI setup dialog when it opens, making the
                   ' choices and pressing OK.
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Dim io = CType(d, frmIO)
                                                     listed = io.cmbIn2.Items.Cast(Of String).ToArray()
                                                     io.cmbChannel.SelectedIndex = 2
                                                     io.cbxIn2.Checked = True
                                                     io.cmbIn2.SelectedIndex = 1
                                                     Clicks.Click(io.OK_Button)
                                                 End Sub))
                   f.ToolStripMenuItem2.PerformClick()
                   Assert.Equal({"Stand-in MIDI In 1", "Stand-in MIDI In 2"}, listed)
                   ' Channel index 2 is saved in the settings and applied to the running program.
                   Assert.Equal(2, Global.ixvirio.My.MySettingsProperty.Settings.PULSECHANNEL)
                   Assert.Equal(2, Pulse.pulseChannel)
                   Assert.Equal(1, Global.ixvirio.My.MySettingsProperty.Settings.IN2PORT)
                   Assert.True(mMain.UseMIn2())
                   ' With the second input chosen, both input ports are opened.
                   Assert.True(mMain.mIN2.Connected)
                   Assert.True(mMain.mIN.Connected)
                   ' Sets the channel and inputs back to their defaults, because settings and
                   ' ports outlast this test.
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Dim io = CType(d, frmIO)
                                                     io.cmbChannel.SelectedIndex = 0
                                                     io.cbxIn2.Checked = False
                                                     Clicks.Click(io.OK_Button)
                                                 End Sub))
                   f.ToolStripMenuItem2.PerformClick()
                   Assert.Equal(0, Pulse.pulseChannel)
                   Assert.False(mMain.UseMIn2())
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutHelpTextAndDrumMapsOpenFromTheMenus()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Dim about As String = "", help As String = ""
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     about = CType(d, AboutBox1).LabelProductName.Text & " " & CType(d, AboutBox1).LabelVersion.Text
                                                     d.Close()
                                                 End Sub))
                   f.AboutPAPalToolStripMenuItem.PerformClick()
                   Assert.Equal("Pulse 2 Librarian Version 1.0.0.0 - DEMO", about)
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     help = CType(d, dlghelp).RichTextBox1.Text
                                                     Clicks.Click(CType(d, dlghelp).OK_Button)
                                                 End Sub))
                   f.HelpTextToolStripMenuItem.PerformClick()
                   Assert.Contains("Learn Trigger", help)
                   ' Drum maps opens a window that is not modal, so it is found among OpenForms
                   ' and closed here.
                   f.DrumMapsToolStripMenuItem.PerformClick()
                   Dim syx = Application.OpenForms.OfType(Of frmSyx).Single()
                   Assert.True(syx.Visible)
                   syx.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveArpPatternWritesAnArpFile()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   App.PadMenu(2)
                   ' The typed name is upper-cased into the file name.
                   Ui.Answer("bass arp")
                   f.SaveArpPatternToolStripMenuItem.PerformClick()
                   Dim arp = Path.Combine(mMisc.ARPDIR, "BASS ARP.arp")
                   Assert.True(File.Exists(arp))
                   ' The .arp file is a whole sound dump, so its name can be read: pad 2's DEEP
                   ' BASS.
                   Assert.Equal("DEEP BASS", Pulse.getName(New MidiMsg().LongMessage("", File.ReadAllBytes(arp))).Trim())
               End Sub)
    End Sub

    <Fact>
    Public Sub SavingAndWritingStayUnavailableInTheDemo()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.PadMenu(1)
                   Ui.Messages.Clear()
                   f.btnsave.PerformClick()
                   f.SavePatchToolStripMenuItem.PerformClick()
                   f.SaveSnapshotToolStripMenuItem.PerformClick()
                   f.CbxWrite.Checked = True
                   ' Each of the three save actions and the write checkbox shows the demo message
                   ' once, four in all.
                   Assert.Equal(Enumerable.Repeat(Pulse.DEMOMESSAGE, 4), Ui.Messages)
                   ' The write checkbox also springs back to unchecked.
                   Assert.False(f.CbxWrite.Checked)
               End Sub)
    End Sub
End Class
