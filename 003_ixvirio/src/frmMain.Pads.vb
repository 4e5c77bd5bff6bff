' Manages the main form's grid of patch buttons and the patch browser list: it wires button
' events, tracks the selected button, plays a patch by sending its sysex and a volume change, and
' runs copy, move, swap and rename edits from clicks, drags and the context menu. Button Tags hold
' 1-based positions, so the code indexes BNK.Patches and Browsings with Tag - 1 and buttonId - 1.
' Edits share buttonId (target), SourceButton (the right-clicked button), Operation and
' bulkcounter. Drags share _dragging, dragdropmode and _DragDroppatch. frmMain_Load must run
' first: it builds the lists, loads the bank, opens the MIDI ports, attaches the timer and MIDI
' handlers, and only then starts the timers.
Imports System.Threading
Imports System.IO
Imports MidiServices
Imports ixvirio.Pulse
Imports System.ComponentModel
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents tMap As TriggerMap

    ''' <summary>
    ''' Sets the form's state before InitializeComponent. The timers are only created here; their
    ''' Elapsed handlers are attached, and the timers started, in frmMain_Load.
    ''' </summary>
    Public Sub New()
        _isPopulating = False
        isMouseDown = False
        _syxqueue = New List(Of MidiMsg)
        _notequeue = New List(Of MidiMsg)
        buttonId = -1
        _delay = 100
        _tmr = New System.Timers.Timer(_delay)
        _vtmr = New System.Timers.Timer(500)
        _captiontimer = New System.Timers.Timer(_delay)
        _notetmr = New System.Timers.Timer(2)
        ' A VB array bound is the last index, so this gives 500 empty slots (0 to 499) and the
        ' next line gives 499 volumes (0 to 498).
        Scenex = New Patch(499) {}
        ' Indexed by buttonId - 1 in TriggerPatch and processPulseShortMessage to keep one volume
        ' per bank button.
        _volumes = New Integer(498) {}
        _stopPopulation = False
        SyxReceived = True
        SourceButton = 0
        _currentLoadedBank = ""
        dragdropmode = EDITMODE.NONE
        bulkcounter = 0
        DumpMode = False
        bufferMode = False
        editorMode = False
        inRequestMode = False
        inExtRequestMode = False
        MultiMode = MultiEditModes.NONE
        Browsings = New List(Of Patch)
        _dragging = False
        FileList = New List(Of String)
        loaded = False
        _currentMap = "untitled.tgm"
        useAdvancedRandomizer = True
        tMap = New TriggerMap(_mappath, _currentMap)
        Operation = EDITMODE.NONE
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets UserDPI to 96 by default or 72 when the USEALTDPI setting is on. The menu check mirrors
    ''' that setting, and computeDPIscale runs after UserDPI is set so the scale uses the chosen
    ''' value.
    ''' </summary>
    Private Sub computeDPI()
        helpers.UserDPI = 96
        UuseDPIFIXToolStripMenuItem.Checked = My.Settings.USEALTDPI
        If My.Settings.USEALTDPI Then helpers.UserDPI = 72
        helpers.computeDPIscale()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


#Region "non framework functions"
    ''' <summary>
    ''' Collects every .syx file under Banks, including subfolders. An "all" entry (any case)
    ''' searches the whole Banks tree; any other entry searches only that subfolder. cmbBrowser must
    ''' have a selection, since index -1 would throw.
    ''' </summary>
    Public Sub GenerateFileList()
        Dim Tpath As String = appRoot & "\Banks"
        Dim opath As String = cmbBrowser.Items(cmbBrowser.SelectedIndex)
        Dim cp As String = IIf(opath.ToLower = "all", Tpath, Tpath & "\" & opath)
        FileList = Directory.EnumerateFiles(cp, "*.syx", SearchOption.AllDirectories)
    End Sub
    ''' <summary>
    ''' Input is stopped before the port dialog and stays stopped if the dialog is cancelled. On OK
    ''' the ports are reopened and probed, and ForceOpen retries if the input did not connect.
    ''' </summary>
    Public Sub setIOPorts()
        mIN.Stop()
        If frmIO.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            MIDI_OPEN_PORTS()
            StartInput()
            checkConnected()
            Debug.WriteLine("Starting input on " & mIN.Name)
            Debug.WriteLine("Starting output on " & mOUT1.Name)
            If Not mIN.Connected Then ForceOpen()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Resets every per-button volume to the current global volume; initializeBank calls it after
    ''' building a new bank.
    ''' </summary>
    Public Sub initVoluems()
        For v As Integer = 0 To _volumes.Length - 1
            _volumes(v) = _globalVolume
        Next
    End Sub

#End Region
    ''' <summary>
    ''' Reopens both directions from scratch. Any exception is only written to debug output, so a
    ''' failed open leaves the ports as MIDI_OPEN_PORTS left them.
    ''' </summary>
    Public Sub ForceOpen()
        Try
            If isStarted Then StopInput()
            MIDI_OPEN_PORTS()
            StartInput()

        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Places a bank patch's button in FLP as a drop target with the shared context menu. The
    ''' handlers cast sender to Button, so the Patch events must be raised with the button as
    ''' sender.
    ''' </summary>
    Public Sub loadPatch(ByRef p As Patch)

        FLP.Controls.Add(p.getButton)
        p.getButton.ContextMenuStrip = cMenu
        p.getButton.AllowDrop = True
        AddHandler p.getButton.DragDrop, AddressOf ButtonDropped
        AddHandler p.getButton.DragEnter, AddressOf onDrag
        AddHandler p.getButton.MouseMove, AddressOf BankButtonMouseMove
        AddHandler p.MouseClick, AddressOf patchClick
        AddHandler p.MouseDown, AddressOf patchRightClick
    End Sub
    ''' <summary>
    ''' Clears every patch's selection flag, then selects and focuses each patch whose index equals
    ''' buttonId. With buttonId at -1 from the constructor, no patch with a positive index is
    ''' selected.
    ''' </summary>
    Public Sub setSelected()
        For Each p As Patch In BNK.Patches
            p.isSelected = False
            If p.index = buttonId Then
                p.isSelected = True
                p.getButton.Focus()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the category submenu from CATEGORYNAMES. Each item's Tag is its array position,
    ''' which mnuItem_Clicked passes to setCategory and setCurrentCategory compares with
    ''' getCategory.
    ''' </summary>
    Public Sub buildCatMenu()
        CategoryToolStripMenuItem.DropDownItems.Clear()
        subMenu = New ContextMenuStrip
        subMenu.Name = "CategoryMenu"
        CategoryToolStripMenuItem.DropDown = subMenu

        For i As Integer = 0 To CATEGORYNAMES.Length - 1
            Dim mnuItem As ToolStripMenuItem = New ToolStripMenuItem With {.Text = CATEGORYNAMES(i), .Name = "catmnuItem_" & i, .Tag = i}
            mnuItem.Width = 100
            mnuItem.CheckOnClick = True
            AddHandler mnuItem.Click, AddressOf mnuItem_Clicked
            subMenu.Items.Add(mnuItem)
        Next
    End Sub
    ''' <summary>
    ''' Applies to the right-clicked patch, because patchRightClick sets buttonId before the menu is
    ''' shown.
    ''' </summary>
    Public Sub mnuItem_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim p As Patch = BNK.Patches(buttonId - 1)
        p.setCategory(sender.tag)
    End Sub
    ''' <summary>
    ''' Has two paths. When no internal drag is armed, the drop must be text starting with HOMEROOT
    ''' &amp; "#SYXTOKEN", and the rest is decoded as a base64 patch into the target. Otherwise
    ''' _DragDroppatch is the source: the target takes a copy of it and keeps its own position. SWAP
    ''' gives the source the target's old contents, CUT initialises the source, and COPY (used for
    ''' browser drags) leaves the source unchanged.
    ''' </summary>
    Private Sub ButtonDropped(ByVal sender As Object, ByVal e As DragEventArgs)
        With BNK.Patches(sender.tag - 1)
            Dim p As Patch
            Dim Sourceindex As Integer
            Dim DragDroppedPatch As Patch
            ' DoDragDrop in the mouse-move handlers blocks until the drop finishes, so _dragging
            ' is still True here for drags started inside the form.
            If _dragging = False Then
                If e.Data.GetDataPresent(DataFormats.Text) Then
                    Dim A As String = e.Data.GetData(DataFormats.StringFormat).ToString
                    Dim B As String = HOMEROOT & "#SYXTOKEN"
                    If A.StartsWith(B) Then
                        Dim nP As New Patch
                        nP.index = .index
                        ' Replace removes every occurrence of the token, not just the prefix,
                        ' before the rest is decoded.
                        If nP.fromBase64(Replace(A, B, "")) Then
                            .copyFrom(nP)
                            .index = nP.index
                        Else
                            MsgBox("Incorrect Patch", 0, "Error")
                        End If
                    End If
                End If

                Exit Sub
            End If
            ' Dropping a button onto itself is ignored, so a patch is never swapped with or cut
            ' onto itself.
            If _DragDroppatch.getButton().Equals(.getButton()) Then Exit Sub
            ' Takes a copy of the target before it is overwritten, because the SWAP branch writes
            ' that copy back into the source.
            p = .clone
            Sourceindex = .index
            DragDroppedPatch = _DragDroppatch.clone()
            .copyFrom(DragDroppedPatch)
            .index = Sourceindex
            .invert()

            If dragdropmode = EDITMODE.SWAP Then
                _DragDroppatch.CopyFrom(p)
                _DragDroppatch.index = DragDroppedPatch.index
                DragDroppedPatch.invert()
            ElseIf dragdropmode = EDITMODE.CUT Then
                _DragDroppatch.Init()
                _DragDroppatch.index = DragDroppedPatch.index
            End If

            dragdropmode = EDITMODE.NONE
            _dragging = False
        End With
    End Sub
    Public Sub loadBrowserPatch(ByRef p As Patch)
        FLB.Controls.Add(p.getButton)
        p.getButton.AllowDrop = False
        AddHandler p.getButton.MouseMove, AddressOf buttonMouseMove
        AddHandler p.MouseClick, AddressOf browserpatchClick
        AddHandler p.MouseDown, AddressOf browserMouseDown

    End Sub

    ''' <summary>
    ''' Browser patches play as non-bank patches, so TriggerPatch clears the position instead of
    ''' setting it from the browser list order.
    ''' </summary>
    Private Sub browserpatchClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        _dragging = False
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim p As Patch = Browsings(sender.tag - 1)
            TriggerPatch(p, True)
        End If
    End Sub
    Private Sub browseronDrag(ByVal sender As Object, ByVal e As DragEventArgs)
    End Sub
    Private Sub browserswapbuttons(ByVal sender As Object, ByVal e As DragEventArgs)
    End Sub

    ''' <summary>
    ''' Browser drags always use COPY mode, so a drop into the bank never changes the browser list;
    ''' only the left button arms the drag.
    ''' </summary>
    Private Sub browserMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        dragdropmode = EDITMODE.COPY
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _dragging = True
        End If


    End Sub
    ''' <summary>
    ''' The drag data is not read for internal drags; the source patch travels in _DragDroppatch,
    ''' taken from Browsings by the button's 1-based Tag.
    ''' </summary>
    Public Sub buttonMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If _dragging And e.Button = MouseButtons.Left Then
            Dim mb As Button = sender
            _DragDroppatch = Browsings(mb.Tag - 1)
            mb.DoDragDrop("", DragDropEffects.Copy)
            _dragging = False
        End If
    End Sub
    ''' <summary>
    ''' Same as buttonMouseMove but takes the source from the bank. The SWAP, CUT or COPY mode was
    ''' already chosen by patchRightClick on mouse down.
    ''' </summary>
    Public Sub BankButtonMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If _dragging And e.Button = MouseButtons.Left Then
            Dim mb As Button = sender
            _DragDroppatch = BNK.Patches(mb.Tag - 1)
            Dim de As DragDropEffects = DragDropEffects.Copy

            mb.DoDragDrop("", de)
            _dragging = False
        End If

    End Sub

    Public Sub swapbuttons(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub
    ''' <summary>
    ''' Accepts every drag as Copy so DragDrop fires for both internal drags and text dropped from
    ''' outside.
    ''' </summary>
    Public Sub onDrag(ByVal sender As Object, ByVal e As DragEventArgs)
        e.Effect = DragDropEffects.Copy
    End Sub
    Public Sub setButtonId(ByVal id As Integer)
        buttonId = id
        setSelected()

    End Sub
    ''' <summary>
    ''' The checks run in priority order. Buffered mode or Shift loads the edit buffer. Editor mode
    ''' opens the editor; both use bulkcounter as a zero-based slot. With no pending edit, the
    ''' button plays only when connected, and Alt-click starts learning instead. A pending Operation
    ''' makes this click the target.
    ''' </summary>
    Public Sub patchClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim b As Button = sender
        _dragging = False
        setButtonId(b.Tag)
        If MultiMode = MultiEditModes.BUFFERED Or My.Computer.Keyboard.ShiftKeyDown Then
            bulkcounter = buttonId - 1
            getEditBuffer()
        ElseIf MultiMode = MultiEditModes.EDITOR Then
            bulkcounter = buttonId - 1
            loadEditor()
        ElseIf Operation = EDITMODE.NONE Then

            If Not isConnected() Then Exit Sub
            If My.Computer.Keyboard.AltKeyDown Then
                doLearning()
            Else
                Dim p As Patch = BNK.Patches(buttonId - 1)
                TriggerPatch(p)
                p.blink(4)
            End If

        Else

            doEditOperation()

        End If


    End Sub

    ''' <summary>
    ''' Sends the patch's sysex on port 1 between an all-notes-off and a channel-volume change. With
    ''' the write box checked and a bank patch, the position is set to index - 1 (index 5 becomes
    ''' 4); otherwise it is cleared.
    ''' </summary>
    Public Sub TriggerPatch(ByVal p As Patch, Optional isNonbankPatch As Boolean = False)
        Dim writeSyx As New MidiMsg
        writeSyx = p.Sysex.clone()
        If Not CbxWrite.Checked Or isNonbankPatch Then
            writeSyx = ClearPostion(writeSyx)
        Else : writeSyx = SetPosition(p.index - 1, writeSyx)
        End If
        Dim z() As Byte = writeSyx.getLongMessageData()
        writeSyx.Port = 1
        AllNotesOff()
        p.reset()
        SendMessage(writeSyx)
        If arpOff.Checked Then setArpMode(True)
        ' The volume comes from the selected bank button, not from p, so a browser patch is sent
        ' with the selected button's stored volume. Status 176 with controller 7 is the MIDI
        ' channel-volume control change.
        If My.Settings.REMEMBERPATCHVOLEMES And buttonId > 0 Then
            writeSyx.shortMessage(176, 176, pulseChannel, 7, _volumes(buttonId - 1), 1)
        Else
            writeSyx.shortMessage(176, 176, pulseChannel, 7, _globalVolume, 1)
        End If
        writeSyx.Port = 1
        SendMessage(writeSyx)
        writeSyx = Nothing
    End Sub
    ''' <summary>
    ''' Resends the selected bank patch with its position cleared, as for a non-bank patch.
    ''' </summary>
    Public Sub sendBuffer()

        Dim p As Patch = BNK.Patches(buttonId - 1)
        TriggerPatch(p, True)
    End Sub
    ''' <summary>
    ''' SourceButton is the right-clicked button and buttonId is the clicked target; clicking the
    ''' source again just ends the edit. Copies of both patches are taken before any write, so a
    ''' swap sees the original contents. For example, swapping source 3 with target 7 sets the
    ''' source sysex to position 6 and writes it to slot 7, then sets the target sysex to position 2
    ''' and writes it to slot 3.
    ''' </summary>
    Public Sub doEditOperation()
        If SourceButton = buttonId Then
            editDone()
            Exit Sub
        End If
        Dim t As Integer = buttonId
        Dim sPatch As Patch = BNK.Patches(SourceButton - 1).clone
        Dim Target As Patch = BNK.Patches(t - 1).clone
        Select Case Operation
            Case EDITMODE.COPY
                sPatch.Sysex = SetPosition(Target.index - 1, sPatch.Sysex)
                BNK.Patches(t - 1).copyFrom(sPatch)
                BNK.Patches(t - 1).index = t

            Case EDITMODE.CUT
                sPatch.Sysex = SetPosition(Target.index - 1, sPatch.Sysex)
                BNK.Patches(t - 1).copyFrom(sPatch)
                BNK.Patches(t - 1).index = t
                BNK.Patches(SourceButton - 1).Init()
            Case EDITMODE.SWAP
                Dim Stemp As Patch = sPatch.clone()
                sPatch.Sysex = SetPosition(Target.index - 1, sPatch.Sysex)
                BNK.Patches(t - 1).copyFrom(sPatch)
                BNK.Patches(t - 1).index = t
                Target.Sysex = SetPosition(sPatch.index - 1, Target.Sysex)
                BNK.Patches(SourceButton - 1).copyFrom(Target)
                BNK.Patches(SourceButton - 1).index = SourceButton
        End Select
        editDone()
    End Sub
    ''' <summary>
    ''' RENAME has no case here, so the label keeps its previous text during a rename.
    ''' </summary>
    Public Sub setEditName()
        Dim p As Patch = BNK.Patches(buttonId - 1)
        Select Case Operation
            Case EDITMODE.COPY
                lblPatch.Text = "Copy : " & p.Label & " to.. {Click Location} "
            Case EDITMODE.CUT
                lblPatch.Text = "Move : " & p.Label & " to.. {Click Location} "
            Case EDITMODE.SWAP
                lblPatch.Text = "Swap : " & p.Label & " With.. {Click Location} "
            Case EDITMODE.NONE
                lblPatch.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Probes the device with the MIDI universal identity request and turns on the 500 ms watchdog.
    ''' _connected is cleared first, and sysex recording restarts in multiple-message mode so the
    ''' reply is captured.
    ''' </summary>
    Public Sub checkConnected()
        Dim Templatesyx() As Byte = getSyxfromString("F0 7E 00 06 01 F7")
        Dim TemplateM As New MidiMsg
        _vtmr.Enabled = False
        TemplateM.LongMessage("sysex", Templatesyx)
        TemplateM.Port = 1
        _connected = False
        StopSyxRecording()

        StartSyxRecording(LearningModes.MultipleMessage)


        ' Removing before adding keeps incoming attached once, since this runs from frmMain_Load,
        ' setIOPorts and other callers.
        RemoveHandler syxMessage, AddressOf incoming

        AddHandler syxMessage, AddressOf incoming
        SendMessage(TemplateM)
        _vtmr.Enabled = True

    End Sub
    ''' <summary>
    ''' Runs on a timer thread every 500 ms and only stops the watchdog once _connected has become
    ''' True.
    ''' </summary>
    Public Sub _checkConnected(ByVal sender As Object, ByVal t As System.Timers.ElapsedEventArgs)
        If _connected Then
            _vtmr.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' i is zero-based. The new name is uppercased, and a blank entry cancels. An invalid name is
    ''' asked for again until it is valid, blank or unchanged. The name is padded with spaces to 14
    ''' characters ("PAD" gets 11 spaces), written as bytes from offset 120 of the sysex data, and
    ''' then the checksum is recomputed and the patch re-parsed.
    ''' </summary>
    Public Sub doRename(ByVal i As Integer)
        Dim p As Patch = BNK.Patches(i)
        Dim oldname As String = p.Name

        Dim NewName As String
        NewName = InputBox("Enter New Name", "Rename Patch", p.Name).ToUpper
        If Trim(NewName) = "" Then Exit Sub
        While Not isValidPatchName(NewName)
            Dim ofn As String = NewName
            MsgBox("The Provided Name is not a Valid : must be 14 Characters or less")
            NewName = InputBox("Enter New Name", "Rename Patch", NewName).ToUpper
            If Trim(NewName) = "" Or Trim(NewName) = ofn Then Exit Sub
        End While
        Dim NL As Integer = Len(Trim(NewName))
        NewName = Trim(NewName) & StrDup(14 - NL, Chr(32))
        ' Rejects a name already used in the current bank folder, either as a plain file name or
        ' with a three-digit prefix; i = 4 checks "004. " plus the name.
        If File.Exists(appRoot & "\Banks\" & _currentLoadedBank & "\" & alpha2Filename(NewName)) Or File.Exists(appRoot & "\Banks\" & _currentLoadedBank & "\" & Format(i, "000") & ". " & alpha2Filename(NewName)) Then
            MsgBox("Another file already exists with this filename)")
            Exit Sub
        End If
        Dim z() As Byte = p.Sysex.getLongMessageData()
        Dim j As Integer
        For j = 0 To Len(NewName) - 1
            z(120 + j) = Asc(NewName.Chars(j))
        Next
        p.Sysex = ComputeChecksum(p.Sysex)
        p.fromSyx(p.Sysex.getLongMessageData())

        Debug.WriteLine(oldname & " changed to " & NewName)
    End Sub
    ''' <summary>
    ''' Sends control change 120, value 127, on the Pulse channel through port 1; TriggerPatch calls
    ''' it before each patch is sent.
    ''' </summary>
    Public Sub AllNotesOff()
        Dim msg As New MidiMsg
        msg.shortMessage(176, 176, pulseChannel, 120, 127, 1)
        msg.Port = 1
        SendMessage(msg)
    End Sub
    ''' <summary>
    ''' Records the source as a zero-based bulkcounter and shows the cancel button. A rename happens
    ''' at once and returns to NONE; any other operation inverts every patch except the source to
    ''' mark the possible targets.
    ''' </summary>
    Public Sub EditStart()
        bulkcounter = buttonId - 1
        btnCancelEdit.Enabled = True
        btnCancelEdit.Visible = btnCancelEdit.Enabled
        btnCancelEdit.BackColor = Color.Crimson
        setEditName()
        If Operation = EDITMODE.RENAME Then
            doRename(buttonId - 1)
            Operation = EDITMODE.NONE
        Else
            For Each p As Patch In BNK.Patches
                If Not p.index = SourceButton Then p.invert()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Ends any edit: it clears the operation and label, hides the cancel button, resets the marked
    ''' patches and blinks the selection. buttonId must be at least 1, since -1 would index slot -2.
    ''' </summary>
    Public Sub editDone()
        Operation = EDITMODE.NONE
        setEditName()
        btnCancelEdit.Enabled = False
        btnCancelEdit.Visible = btnCancelEdit.Enabled
        btnCancelEdit.BackColor = Color.DimGray
        For Each p As Patch In BNK.Patches
            If Not p.index = SourceButton Then p.reset()
        Next
        BNK.Patches(buttonId - 1).blink(1)

    End Sub

#Region "rightclick"
    ''' <summary>
    ''' Handles mouse down on bank buttons. The left button arms a drag that defaults to SWAP, with
    ''' Alt checked before Ctrl (Alt gives CUT, Ctrl gives COPY). The right button records the
    ''' source, syncs the category checks and opens the menu at the cursor.
    ''' </summary>
    Public Sub patchRightClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim b As Button = sender
        setButtonId(b.Tag)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _dragging = True
            dragdropmode = EDITMODE.SWAP
            If My.Computer.Keyboard.AltKeyDown Then
                dragdropmode = EDITMODE.CUT
            ElseIf My.Computer.Keyboard.CtrlKeyDown Then
                dragdropmode = EDITMODE.COPY
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            cMenu.BackColor = Color.Cornsilk
            cMenu.ForeColor = Color.Black
            SourceButton = buttonId
            setCurrentCategory()
            cMenu.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub
    ''' <summary>
    ''' Items are accessed late-bound through Object. Only the item whose Tag equals the patch's
    ''' category ends up checked, and subMenu must already be built by buildCatMenu.
    ''' </summary>
    Public Sub setCurrentCategory()
        Dim selectedpatch As Patch = BNK.Patches(buttonId - 1)
        Dim theCategory As Integer = selectedpatch.getCategory
        For Each mnuItem As Object In subMenu.Items
            mnuItem.checked = False
            If mnuItem.tag = theCategory Then mnuItem.checked = True
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Replaces the bank with a new Bank, turns off buffered and editor modes, and adds one button
    ''' per patch while the progress count advances. The bank name is kept for doRename's file
    ''' paths, and every volume returns to the global value.
    ''' </summary>
    Public Sub initializeBank(Optional ByVal name As String = "Empty")
        FLP.Controls.Clear()
        cbxbuffer.Checked = False
        cbxEditorMode.Checked = False
        MultiMode = MultiEditModes.NONE
        BNK = New Bank
        setProg(0)
        Dim itemcount As Integer = 0
        For Each p As Patch In BNK.Patches
            loadPatch(p)
            itemcount += 1
            setProg(itemcount)
        Next
        _currentLoadedBank = name
        setCaption("initializing ")
        initVoluems()
        setProg(0)
    End Sub
    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Try
            ' Escape before any selection makes editDone throw, and the empty Catch absorbs that.
            If e.KeyCode = Keys.Escape Then editDone()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Index is 1-based; the patch is inverted after copying so the change shows on the grid.
    ''' </summary>
    Public Sub Setpatch(ByVal Index As Integer, ByVal patch As Patch)
        BNK.Patches(Index - 1).copyFrom(patch)
        BNK.Patches(Index - 1).invert()
    End Sub

    ''' <summary>
    ''' The order matters: DPI and setup first, then the category lists, bank, MIDI setup and ports
    ''' from settings. The MIDI and timer handlers are attached before checkConnected and before the
    ''' timers start, so no message or tick reaches a missing handler.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        computeDPI()
        Setup()
        Randomize()
        setDemolabelsVersion()
        setProg(0)
        lblPatch.Text = ""
        FLB.Controls.Clear()
        brandom.ContextMenuStrip = rMenu
        If Not Directory.Exists(My.Settings.LASTLOADPATH) Then My.Settings.LASTLOADPATH = appRoot & "\Banks"
        RememberSendPerPatchVolumeToolStripMenuItem.Checked = My.Settings.REMEMBERPATCHVOLEMES
        QuickLearnToolStripMenuItem.Checked = My.Settings.AUTOLEARN
        ' Both lists get the same names, but cmbCat has two leading entries and cmbKind one, so
        ' "ARP" is index 3 in cmbCat and 2 in cmbKind.
        Dim cats() As String = Split("NONE,ARP,TMO,BASS,DRUM,FX,KEYS,LEAD,MONO,PAD,PERC,POLY,SEQ,DUB,LUSH,STRG,PLUK,WIND,NOIS,EXFX,INIT", ",")
        cmbCat.Items.Clear()
        cmbKind.Items.Clear()
        cmbCat.Items.Add("ALL TYPES")
        cmbCat.Items.Add("* MAPPED")
        cmbKind.Items.Add("All")
        For Each cat As String In cats
            cmbCat.Items.Add(cat)
            cmbKind.Items.Add(cat)
        Next
        cmbCat.SelectedIndex = 0
        cmbKind.SelectedIndex = 0
        loadAlphas()
        refreshBanks("")
        loadBank()
        SetUpMIDI()
        If isStarted Then StopInput()
        midiInID = My.Settings.INPORT
        midiIn2ID = My.Settings.IN2PORT
        midiOUT1ID = My.Settings.OUT1PORT
        midiOUT2ID = My.Settings.OUT2PORT
        pulseChannel = My.Settings.PULSECHANNEL
        ForceOpen()
        _syxqueue.Clear()
        AddHandler _tmr.Elapsed, AddressOf processQueue
        AddHandler _captiontimer.Elapsed, AddressOf hidecaption
        AddHandler _notetmr.Elapsed, AddressOf processnoteQueue
        AddHandler onMessage, AddressOf processShortMessage
        AddHandler onPulseShortMessage, AddressOf processPulseShortMessage
        AddHandler ExtSyxMessage, AddressOf incoming2
        AddHandler _vtmr.Elapsed, AddressOf _checkConnected
        checkConnected()
        _tmr.Start()
        _notetmr.Start()
        buildCatMenu()
        setRandomizerMenu()
        loaded = True
        SetPanels()
    End Sub

    ''' <summary>
    ''' A channel-volume change (176, controller 7) from the device is stored for the selected
    ''' button when per-patch volumes are on, otherwise as the global volume, so the next
    ''' TriggerPatch sends it again.
    ''' </summary>
    Public Sub processPulseShortMessage(ByVal e As ShortMsgReceivedEventArgs)
        If e.MsgEvent = 176 And e.Data1 = 7 Then
            If My.Settings.REMEMBERPATCHVOLEMES And buttonId > 0 Then
                _volumes(buttonId - 1) = e.Data2
            Else
                _globalVolume = e.Data2
            End If
            Debug.Print("received volume pulse cc on main")
        End If
    End Sub

    ''' <summary>
    ''' Input 2's short messages go to the trigger map on the UI thread, so a mapped patch plays.
    ''' </summary>
    Public Sub processShortMessage(ByVal e As ShortMsgReceivedEventArgs)
        ' BeginInvoke queues the call and returns at once, so the MIDI input thread does not wait
        ' for the UI; toMidiMsg runs on the calling thread.
        BeginInvoke(New Action(Of MidiMsg)(AddressOf tMap.HandleMidiEvent), toMidiMsg(e))
    End Sub

    ''' <summary>
    ''' When called off the UI thread it re-invokes itself through setStatus and waits for it to
    ''' finish. Locking disables the header, footer and container and shows the message; unlocking
    ''' clears the message and the caption.
    ''' </summary>
    Public Sub LockPanels(ByVal locked As Boolean, Optional ByVal lockedmessage As String = "")
        If footer.InvokeRequired Then
            Dim d As New setStatus(AddressOf LockPanels)
            Me.Invoke(d, New Object() {locked, lockedmessage})
            d = Nothing
        Else
            footer.Enabled = Not locked
            header.Enabled = Not locked
            lediting.Visible = locked
            ltop.Visible = locked
            If locked Then
                lediting.Text = lockedmessage
            Else
                lediting.Text = ""
                setCaption("")
            End If
            ltop.Left = lediting.Left
            ' Puts ltop 2 pixels above the bottom edge of lediting: with Top 10, Height 20 and
            ' ltop Height 4, ltop.Top is 24.
            ltop.Top = lediting.Top + lediting.Height - (ltop.Height + 2)
            Label1.Visible = Not locked
            pcontainer.Enabled = Not locked
        End If
    End Sub
End Class
