Imports ixvirio

Public Class ToolTests
    <Fact>
    Public Sub FactoryDumpToolWritesRequestedProgramsIntoTheFactoryBank()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   ' The sound goes into slot 1 of the Synth module's folder and is the one the
                   ' tool's request reads back.
                   Synth.Store(1, App.Sound("FACTORY TWO", 4))
                   ' The Factory folder is removed so the files checked later can only come from
                   ' this run.
                   If Directory.Exists(Path.Combine(App.Banks, "Factory")) Then Directory.Delete(Path.Combine(App.Banks, "Factory"), True)
                   Dim listed As String() = Nothing, queued As Integer = 0
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Dim tool = CType(d, frmSyxDump)
                                                     tool.bnk.Value = 1
                                                     tool.program.Value = 2
                                                     ' Button3 requests the single program set in bnk and
                                                     ' program, and its reply fills syxlist with one
                                                     ' line.
                                                     Clicks.Click(tool.Button3)
                                                     Ui.WaitFor(Function() tool.syxlist.Items.Count = 1)
                                                     listed = tool.syxlist.Items.Cast(Of String).ToArray()
                                                     Clicks.Click(tool.Button1)
                                                     ' _outsyxqueue and _tmr are private, so they are
                                                     ' read through reflection.
                                                     Dim field = Function(n As String) GetType(frmSyxDump).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tool)
                                                     queued = CType(field("_outsyxqueue"), List(Of MidiMsg)).Count
                                                     ' The wait of up to 10 seconds lets the queue
                                                     ' deliver a second reply.
                                                     Ui.WaitFor(Function() tool.syxlist.Items.Count >= 2, 10000)
                                                     ' the other 497 requests would take minutes: the test stops the tool's timer
                                                     CType(field("_tmr"), Timers.Timer).Stop()
                                                     ' A condition that is never true turns WaitFor into
                                                     ' a plain 500 ms wait, so a reply already in flight
                                                     ' can land.
                                                     Ui.WaitFor(Function() False, 500)
                                                     Clicks.Click(tool.btnCancel)
                                                     d.Close()
                                                 End Sub))
                   Clicks.Click(f.Button3)
                   Assert.Equal({"1. FACTORY TWO"}, listed.Select(Function(s) Trim(s)))
                   ' The range allows one or two requests to have left the queue before it was
                   ' counted.
                   Assert.InRange(queued, 497, 499)
                   Dim factory As String = Path.Combine(App.Banks, "Factory")
                   Assert.True(File.Exists(Path.Combine(factory, "002 - FACTORY TWO.syx")))
                   ' Slot 1 is written as "001 - FACTORY TWO.syx", 137 bytes long.
                   Assert.Equal(137, New FileInfo(Path.Combine(factory, "001 - FACTORY TWO.syx")).Length)
                   ' Pending UI work runs before the folder is deleted.
                   Pump(500)
                   Directory.Delete(factory, True)
               End Sub)
    End Sub

    <Fact>
    Public Sub DrumMapsListAFoldersSysexFilesAndSendTheChosenOne()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Dim maps As String = Path.Combine(Path.GetTempPath(), "drummaps-" & Process.GetCurrentProcess().Id)
                   Directory.CreateDirectory(maps)
                   ' Bytes 5 and 6 are changed on a copy, so the checksum in byte 135 is
                   ' recomputed to match.
                   Dim kit = App.Sound("KIT ONE").Clone()
                   kit(5) = &H7F
                   kit(6) = 0
                   kit(135) = Pulse.getChecksum(kit)
                   ' The file holds an 8-byte message followed by the sound. Its bytes &H2A and
                   ' &H10 appear in the log as "parameter 42 = 16".
                   File.WriteAllBytes(Path.Combine(maps, "kit.syx"), New Byte() {&HF0, &H3E, &H16, 0, &H20, &H2A, &H10, &HF7}.Concat(kit).ToArray())
                   File.WriteAllBytes(Path.Combine(maps, "other.SYX"), App.Sound("OTHER"))
                   ' Both .syx and .SYX files are listed without their extension, and notes.txt is
                   ' skipped.
                   File.WriteAllText(Path.Combine(maps, "notes.txt"), "")
                   f.DrumMapsToolStripMenuItem.PerformClick()
                   Dim syx = Application.OpenForms.OfType(Of frmSyx).Single()
                   Ui.Answer(Path.Combine(maps, "kit.syx"))
                   syx.Button1.PerformClick()
                   Assert.Equal({"kit", "other"}, syx.syxlist.Items.Cast(Of String).OrderBy(Function(s) s))
                   Assert.Equal("kit", syx.syxlist.SelectedItem)
                   ' OnDoubleClick is protected, so it is invoked through reflection to send the
                   ' selected map.
                   GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(syx.syxlist, {EventArgs.Empty})
                   ' If the wait fails, the assertion message shows the Synth log.
                   Assert.True(WaitFor(Function() Synth.Said("parameter 42 = 16") AndAlso Synth.Said("sound dump: edit buffer KIT ONE")), String.Join("|", Synth.Log))
                   syx.Close()
               End Sub)
    End Sub
End Class
