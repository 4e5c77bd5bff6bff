Imports ixvirio

Public Class PadTests
    <Fact>
    Public Sub CopyMoveAndSwapFromThePadMenu()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   ' The menu item clicked next acts on the pad chosen here: pad 1 is copied, and
                   ' ClickPad(5) is where the copy lands.
                   App.PadMenu(1)
                   f.CopyToolStripMenuItem.PerformClick()
                   App.ClickPad(5)
                   Assert.Equal({"BRIGHT LEAD", "DEEP BASS", "SOFT PAD", "INIT", "BRIGHT LEAD"}, App.Names(5))
                   ' The pasted sysex is rewritten for its new slot. Bytes 5 and 6 become 0 and 4,
                   ' for the fifth pad (4 counting from zero), and byte 135 is recomputed.
                   Dim copied = App.Pads()(4).Sysex.getLongMessageData
                   Assert.Equal({0, 4, Pulse.getChecksum(copied)}, {copied(5), copied(6), copied(135)}.Select(Function(b) CInt(b)).ToArray())
                   App.PadMenu(2)
                   f.CutToolStripMenuItem.PerformClick()
                   App.ClickPad(6)
                   ' A cut, unlike a copy, resets the source pad 2 to INIT while pad 6 receives
                   ' DEEP BASS.
                   Assert.Equal({"BRIGHT LEAD", "INIT", "SOFT PAD", "INIT", "BRIGHT LEAD", "DEEP BASS"}, App.Names(6))
                   App.PadMenu(1)
                   f.SwapToolStripMenuItem.PerformClick()
                   App.ClickPad(3)
                   ' Only pads 1 and 3 exchange contents.
                   Assert.Equal({"SOFT PAD", "INIT", "BRIGHT LEAD"}, App.Names(3))
                   ' The 1-based index stays with the slot, not with the sound that moved into it.
                   Assert.Equal(3, App.Pads()(2).index)
               End Sub)
    End Sub

    <Fact>
    Public Sub DraggingAPadOntoAnotherSwapsThem()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   App.Mouse(App.Pads()(0), MouseButtons.Left, True)
                   ' Dropping pad 1 onto pad 3 swaps them just as the Swap menu item does, and the
                   ' index again stays with the slot.
                   App.Drop(App.Pads()(0), 3)
                   Assert.Equal({"SOFT PAD", "DEEP BASS", "BRIGHT LEAD"}, App.Names(3))
                   Assert.Equal(1, App.Pads()(0).index)
               End Sub)
    End Sub

    <Fact>
    Public Sub RenameTakesANewNameAndRefusesOneOver14Characters()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   App.PadMenu(1)
                   ' The answer is typed in lower case and stored in upper case.
                   Ui.Answer("warm lead")
                   f.mEdit.PerformClick()
                   Assert.Equal("WARM LEAD", App.Names(1)(0))
                   Dim b = App.Pads()(0).Sysex.getLongMessageData
                   ' Renaming changes the name bytes, so the checksum byte must be refreshed to
                   ' match.
                   Assert.Equal(Pulse.getChecksum(b), b(135))
                   Ui.Messages.Clear()
                   ' "ABCDEFGHIJKLMNO" is 15 characters, one over the limit.
                   Ui.Answer("ABCDEFGHIJKLMNO", Nothing, Nothing)
                   f.mEdit.PerformClick()
                   Assert.Equal("The Provided Name is not a Valid : must be 14 Characters or less", Ui.LastMessage())
                   ' The refused name leaves the earlier rename in place.
                   Assert.Equal("WARM LEAD", App.Names(1)(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAndLoadFromFile()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   App.PadMenu(2)
                   f.mDelete.PerformClick()
                   ' Deleting resets pad 2 to the INIT sound.
                   Assert.Equal("INIT", App.Names(2)(1))
                   Dim good As String = Path.Combine(Path.GetTempPath(), "good.syx")
                   File.WriteAllBytes(good, App.Sound("FROM FILE", 7))
                   Ui.Answer(good)
                   f.mnuLoadfromFile.PerformClick()
                   Assert.Equal("FROM FILE", App.Names(2)(1))
                   ' The category is read from the loaded file, not kept from the deleted pad.
                   Assert.Equal("LEAD", App.Pads()(1).getCategoryName)
                   Dim bad As String = Path.Combine(Path.GetTempPath(), "bad.syx")
                   ' Three bytes form a framed sysex message that is far too short to be a patch.
                   File.WriteAllBytes(bad, New Byte() {&HF0, &H3E, &HF7})
                   Ui.Messages.Clear()
                   Ui.Answer(bad)
                   f.mnuLoadfromFile.PerformClick()
                   Assert.Equal("This is not a valid pulse 2 pach sysex", Ui.LastMessage())
                   ' The failed load leaves the earlier sound in pad 2.
                   Assert.Equal("FROM FILE", App.Names(2)(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub CategoryMenuAndTheCategoryAndMappedFilters()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   App.PadMenu(4)
                   ' Drop-down item 9 sets pad 4's category to PAD.
                   f.CategoryToolStripMenuItem.DropDownItems(9).PerformClick()
                   Assert.Equal("PAD", App.Pads()(3).getCategoryName)
                   ' The filter list is offset by two from the menu, so item 9 of the menu is
                   ' entry 11 here. The first two entries are the filters for all pads (0) and
                   ' mapped pads (1).
                   f.cmbCat.SelectedIndex = 2 + 9
                   Assert.Equal({3}, App.Pads().Where(Function(p) p.getButton.Visible).Select(Function(p) p.index - 1).ToArray())
                   ' Trigger index 1 lines up with Pads()(1). setTriggerStates makes the pads
                   ' reflect the new mapping before the mapped filter reads it.
                   f.tMap.SetTrigger(1, New MidiMsg().shortMessage(&H90, &H90, 0, 60, 100))
                   f.setTriggerStates()
                   f.cmbCat.SelectedIndex = 1
                   Assert.Equal({1}, App.Pads().Where(Function(p) p.getButton.Visible).Select(Function(p) p.index - 1).ToArray())
                   ' A new mapping empties the trigger map, and selecting entry 0 brings every pad
                   ' back.
                   f.NewTrigerMappingToolStripMenuItem.PerformClick()
                   f.cmbCat.SelectedIndex = 0
                   Assert.True(App.Pads().All(Function(p) p.getButton.Visible))
               End Sub)
    End Sub
End Class
