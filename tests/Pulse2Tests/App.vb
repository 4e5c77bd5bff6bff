Imports System.Reflection
Imports ixvirio

''' <summary>
''' The program as it starts: its main window (the default instance, on the UI thread) over banks
''' the tests write into its folder, and access to the window's private state.
''' </summary>
Public Module App
    Private _main As frmMain
    ''' <summary>The pads' names and categories, and the messages shown, as the program started.</summary>
    Public StartPads, StartMessages, StartBanks As String()
    ''' <summary>The first random number the UI thread draws after the start.</summary>
    Public StartRandom As Single

    Public ReadOnly Property Banks As String
        Get
            Return Path.Combine(mMisc.appRoot, "Banks")
        End Get
    End Property

    ''' <summary>Must be called on the UI thread.</summary>
    Public Function Main() As frmMain
        If _main Is Nothing Then
            Assert.True(Directory.Exists(TestPorts.Folder))
            Synth.Start()
            WriteBank("Alpha", "BRIGHT LEAD", "DEEP BASS", "SOFT PAD")
            WriteBank("Beta", "ZAP FX", "KEYS ONE")
            _main = Global.ixvirio.My.MyProject.Forms.frmMain
            Messages.Clear()
            _main.Show()
            StartRandom = Rnd()
            Pump(300)
            StartPads = Pads().Select(Function(x) Trim(x.Name) & "/" & x.getCategoryName).ToArray()
            StartMessages = Messages.ToArray()
            StartBanks = _main.cmbbank.Items.Cast(Of String).ToArray()
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Ui.Run(Sub() _main.Close())
        End If
        Return _main
    End Function

    ''' <summary>A 137-byte sound: the init sound with a name and a category.</summary>
    Public Function Sound(name As String, Optional category As Integer = 0) As Byte()
        Dim b As Byte() = Pulse._blank.Clone()
        For i As Integer = 0 To 13
            b(120 + i) = AscW(name.PadRight(14)(i))
        Next
        b(134) = category
        b(135) = Pulse.getChecksum(b)
        Return b
    End Function

    Public Sub WriteBank(bank As String, ParamArray names As String())
        Dim dir As String = Path.Combine(Banks, bank)
        Directory.CreateDirectory(dir)
        For i As Integer = 0 To names.Length - 1
            File.WriteAllBytes(Path.Combine(dir, (i + 1).ToString("000") & " - " & names(i) & ".syx"), Sound(names(i), i + 1))
        Next
    End Sub

    Public Function Field(name As String) As Object
        Return GetType(frmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(_main)
    End Function

    Public Sub SetField(name As String, value As Object)
        GetType(frmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(_main, value)
    End Sub

    Public Function Pads() As Patch()
        Return CType(Field("BNK"), Bank).Patches
    End Function

    ''' <summary>The main window's activation, which a window manager gives and Xvfb has none of.</summary>
    Public Sub Activate()
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_main, {EventArgs.Empty})
    End Sub

    ''' <summary>Checks the connection to the synth again, as the MIDI setup does, and waits for it.</summary>
    Public Sub Connect()
        Main().checkConnected()
        Assert.True(WaitFor(Function() mMain._connected))
    End Sub

    ''' <summary>Selects a bank and loads it again from disk.</summary>
    Public Sub Fresh(bank As String)
        If bank.Equals(_main.cmbbank.SelectedItem) Then _main.btnLoadBank.PerformClick() Else _main.cmbbank.SelectedItem = bank
    End Sub

    ''' <summary>A mouse press (down) or click on a pad's button, as the pad raises it.</summary>
    Public Sub Mouse(p As Patch, Optional button As MouseButtons = MouseButtons.Left, Optional down As Boolean = False)
        GetType(Patch).GetMethod(If(down, "doMouseDown", "doMouseClick"), BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, {p.getButton, New MouseEventArgs(button, 1, 0, 0, 0)})
    End Sub

    Public Sub ClickPad(n As Integer)
        Mouse(Pads()(n - 1))
    End Sub

    ''' <summary>
    ''' A user's click on a pad: the press, the click, then the pointer moving on with no button
    ''' down. A drag still armed then would start with no button down and, under Mono, never end.
    ''' </summary>
    Public Sub UserClick(n As Integer)
        Mouse(Pads()(n - 1), MouseButtons.Left, True)
        ClickPad(n)
        Assert.False(CBool(Field("_dragging")), "The click left a drag armed")
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Pads()(n - 1).getButton, {New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)})
    End Sub

    ''' <summary>Opens a pad's menu, as a right press does; the menu is closed again.</summary>
    Public Sub PadMenu(n As Integer)
        Mouse(Pads()(n - 1), MouseButtons.Right, True)
        _main.cMenu.Close()
    End Sub

    ''' <summary>A dragged patch (a pad or a browser entry) dropped onto a pad.</summary>
    Public Sub Drop(source As Patch, target As Integer, Optional data As String = "")
        SetField("_DragDroppatch", source)
        GetType(frmMain).GetMethod("ButtonDropped", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_main,
            {Pads()(target - 1).getButton, New DragEventArgs(New DataObject(DataFormats.Text, data), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
    End Sub

    ''' <summary>A key pressed on the main window, which previews keys.</summary>
    Public Sub Key(k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_main, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>What reached the synth (out0) while an action ran, after a short wait.</summary>
    Public Function Sent(action As Action, Optional port As String = "out0", Optional ms As Integer = 300) As Byte()
        Dim start As Integer = PortBytes(port).Length
        action()
        Pump(ms)
        Return BytesSince(port, start)
    End Function

    ''' <summary>The 137-byte dumps among bytes sent.</summary>
    Public Function Dumps(bytes As Byte()) As List(Of Byte())
        Dim found As New List(Of Byte())
        For i As Integer = 0 To bytes.Length - 137
            If bytes(i) = &HF0 AndAlso bytes(i + 4) = &H10 AndAlso bytes(i + 136) = &HF7 Then found.Add(bytes.Skip(i).Take(137).ToArray())
        Next
        Return found
    End Function

    Public Function DumpName(dump As Byte()) As String
        Return Text.Encoding.ASCII.GetString(dump, 120, 14).Trim()
    End Function

    Public Function Names(Optional count As Integer = 4) As String()
        Return Pads().Take(count).Select(Function(x) Trim(x.Name)).ToArray()
    End Function
End Module
