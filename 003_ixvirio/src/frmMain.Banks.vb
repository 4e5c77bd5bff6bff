' Manages the device's patch banks on this form: loading .syx files into the 499 patch slots,
' sending queued System Exclusive data, requesting a full dump or the edit buffer, storing each
' reply, and filling the patch browser from disk. Outgoing sysex collects in _syxqueue. During a
' dump, the timer handler processQueue sends one request only while the SyxReceived gate is open,
' and incoming closes the round by storing the reply in BNK.Patches(bulkcounter) and reopening the
' gate. DumpMode, inRequestMode and inExtRequestMode decide which output port a message uses and
' what incoming does with a reply, and resetflags clears all three. Short channel messages such as
' program selects go through a separate _notequeue, and processnoteQueue sends one of them per
' call.
Imports System.IO.Ports
Imports MidiServices
Imports System.Threading
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Windows
Imports System.Timers




Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file one byte at a time into syx and queues everything up to and including each
    ''' 247 (0xF7, end of sysex) as one message on port 3, then starts the next message at index 0.
    ''' A file holding two 137-byte messages therefore queues two messages, and any bytes after the
    ''' last 247 are never sent. ReDim Preserve allocates a new array on each byte, so an array
    ''' already handed to a queued message is not written again.
    ''' </summary>
    Sub sendSyxFile(ByVal fname)
        Dim pos, total As Integer
        Dim syx As Byte()
        Using reader As New IO.BinaryReader(IO.File.Open(fname, IO.FileMode.Open))
            pos = 0
            total = reader.BaseStream.Length
            Dim idx As Integer = 0
            reader.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            While pos < total
                ReDim Preserve syx(idx)
                Dim bt As Byte = reader.ReadByte()
                syx(idx) = bt
                If bt = 247 Then
                    Dim msg As New MidiMsg
                    msg.LongMessage("syxex", syx)
                    msg.Port = 3
                    queueMessage(msg)
                    idx = 0
                Else
                    idx = idx + 1
                End If
                pos = pos + 1
            End While
        End Using
        ' The file's messages go out through the send queue; the request gate stays shut meanwhile.
        SyxReceived = False
        ' Drains the queue on the calling thread: each processSendQueue call sends one message and
        ' sleeps 30 ms, so 499 messages block for about 15 seconds.
        While _syxqueue.Count > 0
            processSendQueue()
        End While
        SyxReceived = True
    End Sub

    ''' <summary>
    ''' Sends every queued message, with an all-notes-off before each one, but leaves them all in
    ''' _syxqueue.
    ''' </summary>
    Sub postSyxqueue()
        For i As Integer = 0 To _syxqueue.Count - 1
            AllNotesOff()
            mMain.SendMessage(_syxqueue(i))
        Next
    End Sub

    ''' <summary>
    ''' Wraps raw sysex bytes as a port-3 message and appends it; nothing is sent until the queue is
    ''' processed.
    ''' </summary>
    Sub qSyx(ByVal b As Byte())
        Dim msg As New MidiMsg
        msg.LongMessage("syxex", b)
        msg.Port = 3
        queueMessage(msg)
    End Sub

    ''' <summary>
    ''' Sends only the head of the queue. Progress is 499 minus the count before removal, so a full
    ''' queue of 499 starts at 0 (bar hidden) and the last message shows 498. The 30 ms sleep paces
    ''' messages for the device. Emptying the queue ends request mode and unlocks the panels.
    ''' </summary>
    Sub processSendQueue()
        If _syxqueue.Count > 0 Then
            Dim msg As MidiMsg = _syxqueue(0)
            ' In request mode the message goes to port 1 instead of the port it was queued with.
            If inRequestMode Then msg.Port = 1
            AllNotesOff()
            mMain.SendMessage(msg)
            setProg(499 - _syxqueue.Count)
            LockPanels(True, "Sending Bank")
            setCaption("Please Wait..")
            Thread.Sleep(30)
            If _syxqueue.Count > 0 Then _syxqueue.RemoveAt(0)
            If _syxqueue.Count = 0 Then
                setProg(0)
                inRequestMode = False
                LockPanels(False, "")
                setCaption("")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends and removes one short message per call, so a queue built by sendPatchSelect or
    ''' GenerateRandomPatch goes out in the order it was added.
    ''' </summary>
    Sub processnoteQueue()
        If _notequeue.Count > 0 Then
            mMain.SendMessage(_notequeue(0))
            _notequeue.RemoveAt(0)
            Debug.Print("Processed note off  message")
        End If
    End Sub

    ''' <summary>
    ''' Only appends; the message is sent later by processSendQueue, processQueue or postSyxqueue.
    ''' </summary>
    Private Sub queueMessage(ByVal msg As MidiMsg)
        _syxqueue.Add(msg)
    End Sub

#Region "mainmenu"

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frmSyxDump.ShowDialog()

    End Sub


#End Region

#Region "Formevents"

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub



    ''' <summary>
    ''' Keeps the form at least 980x768, centres header and footer horizontally, and stretches
    ''' pcontainer down to the footer's top. The edit overlay labels are reparented to the form so
    ''' they can be centred over everything, with ltop matched to lediting's width and left edge.
    ''' </summary>
    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.Width < 980 Then Me.Width = 980
        If Me.Height < 768 Then Me.Height = 768
        pcontainer.Left = 25
        pcontainer.Width = Me.Width - 60
        footer.Top = Me.Height - (footer.Height + 50)
        footer.Left = (Me.Width / 2) - (footer.Width / 2)
        header.Left = (Me.Width / 2) - (header.Width / 2)
        pcontainer.Height = footer.Top - pcontainer.Top
        SetPanels()
        lediting.Parent = Me
        ltop.Parent = Me
        lediting.Left = (Me.Width / 2) - (lediting.Width / 2)
        lediting.Top = (Me.Height / 2) - (lediting.Height / 2)
        ltop.Width = lediting.Width
        ltop.Left = lediting.Left

    End Sub


    ''' <summary>
    ''' FLP takes the space to the right of the browser with an 8-pixel gap when the browser is
    ''' visible, and the full container width otherwise.
    ''' </summary>
    Private Sub SetPanels()
        FLP.Height = pcontainer.Height
        browser.Height = FLP.Height
        FLB.Height = browser.Panel2.Height
        If browser.Visible = True Then
            FLP.Left = browser.Left + browser.Width + 8
            FLP.Width = pcontainer.Width - browser.Width - 8
        Else
            FLP.Left = 0
            FLP.Width = pcontainer.Width

        End If
    End Sub

#End Region

#Region "Patch Navigation"

#End Region


    Private Sub cMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cMenu.Opening

    End Sub

    Private Sub mnuLoadfromFile_Click(sender As Object, e As EventArgs) Handles mnuLoadfromFile.Click
        Dim fDialog As FileDialog
        fDialog = New OpenFileDialog()
        fDialog.Title = "Open Pulse 2 System exclusive"
        fDialog.Filter = "Pulse 2 Program Sysex File|*.syx"
        fDialog.InitialDirectory = My.Settings.LASTLOADPATH

        If fDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' A single patch dump is exactly 137 bytes, the same length incoming accepts from the
            ' device, so any other size is refused before the path is remembered.
            If FileLen(fDialog.FileName) <> 137 Then
                MsgBox("This is not a valid pulse 2 pach sysex", , "Bad File")
                Exit Sub
            End If

            My.Settings.LASTLOADPATH = IO.Path.GetDirectoryName(fDialog.FileName)

            ' buttonId is the 1-based slot number, so the patch array index is buttonId - 1.
            BNK.Patches(buttonId - 1).LoadFromFile(fDialog.FileName, buttonId)
        End If

    End Sub

    Private Sub mDelete_Click(sender As Object, e As EventArgs) Handles mDelete.Click

        ' Only in the snapshots bank does delete remove the patch file from disk (named from the
        ' patch name) and reload the bank. A failed delete is only logged, and the bank is
        ' reloaded anyway. In other banks the slot is reinitialised in memory only.
        If _currentLoadedBank.ToLower = "snapshots" Then
            Dim fname As String = Pulse.alpha2Filename(BNK.Patches(buttonId - 1).Name)
            Dim fpath As String = appRoot & "\Banks\Snapshots\" & fname & ".syx"
            Debug.WriteLine(fpath)
            Try
                My.Computer.FileSystem.DeleteFile(fpath)
            Catch ex As Exception
                Console.Write("unable to delete " & fpath)
                Debug.WriteLine(ex.Message)
            End Try

            loadBank()
        Else
            BNK.Patches(buttonId - 1).Init()
        End If
    End Sub

    Private Sub FLP_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub cmbbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbbank.SelectedIndexChanged
        ' loaded is False while refreshBanks refills the combo, so those intermediate selection
        ' changes do not reload the bank.
        If Not loaded Then Exit Sub
        initializeBank("Empty")
        loadBank()
    End Sub

    ''' <summary>
    ''' Bank folders are listed in sorted order: the browser combo gets "ALL" plus every folder, and
    ''' the bank combo gets every folder except the download bank. For example, folders C, A, B with
    ''' selected = "B" give selIndex 1. loaded is set back to True before the final SelectedIndex
    ''' assignment, so that assignment triggers one reload through cmbbank_SelectedIndexChanged.
    ''' </summary>
    Sub refreshBanks(Optional ByVal selected As String = "")
        Dim bd As String = appRoot & "\Banks"
        Dim selIndex As Integer = 0
        Dim strdirs As List(Of String) = IO.Directory.EnumerateDirectories(bd).ToList
        strdirs.Sort()
        loaded = False
        cmbbank.Items.Clear()
        cmbBrowser.Items.Clear()
        cmbBrowser.Items.Add("ALL")

        For Each s As String In strdirs
            Dim dirn As String = IO.Path.GetFileName(s)
            cmbBrowser.Items.Add(dirn)
            If dirn <> My.Resources.DOWNLOADBANK Then
                cmbbank.Items.Add(dirn)
            End If

            If dirn = selected Then selIndex = cmbbank.Items.Count() - 1
        Next
        loaded = True

        cmbBrowser.SelectedIndex = 0
        If cmbbank.Items.Count > 0 Then cmbbank.SelectedIndex = selIndex
    End Sub

    Sub resetflags()
        DumpMode = False
        inExtRequestMode = False
        inRequestMode = False
        btnbDump.Enabled = True
        Debug.WriteLine("flags were reset")
    End Sub

    ''' <summary>
    ''' Prepares a full bank dump. The gate is opened and the queue and counter cleared so replies
    ''' land in slots 0 upward, and the timer is disabled while the 499 requests are built.
    ''' </summary>
    Sub requestPulseDump()
        Dim bankoffset As Integer = 0
        SyxReceived = True
        _syxqueue.Clear()
        bulkcounter = 0
        resetflags()
        initializeBank(_currentLoadedBank)
        DumpMode = True
        LockPanels(True, "Receiving..")
        btnbDump.Enabled = False
        _tmr.Enabled = False
        ' Each request carries a (0-3) and b (0-127) in hex. bankoffset stops the build at 499:
        ' blocks 0-2 give 128 requests each, and block 3 stops at b = 115, giving 384 + 115 = 499.
        For a = 0 To 3
            For b = 0 To 127
                bankoffset = bankoffset + 1
                If bankoffset > 499 Then Exit For

                Dim syxreq As Byte() = mMain.getSyxfromString("F0 3E 16 00 00 " & Hex(a) & " " & Hex(b) & " F7")
                Dim m = New MidiMsg
                m.LongMessage("sysex", syxreq)
                _syxqueue.Add(m)

            Next
        Next
        ' Removing the handler before adding it keeps exactly one processQueue subscription,
        ' however many dumps are started.
        RemoveHandler _tmr.Elapsed, AddressOf processQueue
        AddHandler _tmr.Elapsed, AddressOf processQueue
        _tmr.Enabled = True
        _tmr.Start()

    End Sub

#Region "BankTabMenu"
    Private Sub btnBankNew_Click(sender As Object, e As EventArgs) Handles btnBankNew.Click


        Dim bname As String
        ' Asks again only when the folder already exists. An empty answer (including Cancel)
        ' leaves without creating anything, and a name that is one character long or not a valid
        ' file name ends the loop after the error message.
        Do
            bname = InputBox("Name of New Bank", "Bank Name")

            If bname = "" Then Exit Sub
            If bname.Length > 1 And Pulse.isValidFileName(bname) Then
                Dim bankdir As String = appRoot & "\Banks\" & bname
                If IO.Directory.Exists(bankdir) Then
                    MsgBox("Error! Another bank with Same Name Already Exists")
                Else
                    lblbank.Text = bname
                    initializeBank(bname)
                    Exit Do
                End If
            Else
                MsgBox("Illegal Bank Name")
                Exit Do
            End If
        Loop
        resetflags()

    End Sub


    Private Sub btnLoadBank_Click(sender As Object, e As EventArgs) Handles btnLoadBank.Click
        initializeBank("Empty")
        loadBank()

    End Sub

    ''' <summary>
    ''' Loads up to 499 .syx files from the selected bank folder, in sorted file-name order, into
    ''' slots 0-498 with 1-based ids; extra files are ignored. Slots beyond the file count keep
    ''' whatever they held, which is why callers run initializeBank("Empty") first.
    ''' </summary>
    Sub loadBank()

        If cmbbank.Items.Count <= 0 Then Exit Sub

        Dim filelist As List(Of String) = IO.Directory.EnumerateFiles(appRoot & "\Banks\" & cmbbank.Items(cmbbank.SelectedIndex), "*.syx").ToList
        Dim i As Integer = 0
        setProg(i)
        filelist.Sort()
        buttonId = -1

        setCaption("Loading Bank: " & cmbbank.Items(cmbbank.SelectedIndex))
        For Each f As String In filelist
            If i > 498 Then Exit For
            BNK.Patches(i).LoadFromFile(f, i + 1)
            i += 1

            setProg(i)
        Next
        setTriggerStates()
        setSelected()
        lblbank.Text = cmbbank.Items(cmbbank.SelectedIndex) & " Bank"

        ' Recorded only after loading, so a bank with no files still becomes the current bank name
        ' used by delete, save and dump.
        _currentLoadedBank = cmbbank.Items(cmbbank.SelectedIndex)
        setProg(0)
        setCat(cmbCat.SelectedIndex)


    End Sub

#End Region


#Region "PatchButtonMenu"
    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        Operation = EDITMODE.CUT
        EditStart()


    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        Operation = EDITMODE.COPY
        EditStart()

    End Sub

    Private Sub SwapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SwapToolStripMenuItem.Click

        Operation = EDITMODE.SWAP
        EditStart()
    End Sub

    Private Sub btnCancelEdit_Click(sender As Object, e As EventArgs) Handles btnCancelEdit.Click
        editDone()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        ' The paste target slot becomes bulkcounter, so the edit-buffer reply handled by incoming
        ' is stored into the clicked patch.
        bulkcounter = buttonId - 1
        getEditBuffer()
    End Sub

    ''' <summary>
    ''' Requests the device's edit buffer on port 1 and discards anything still queued. Because
    ''' DumpMode is not set, incoming treats the reply as a single patch: it stores it, blinks that
    ''' slot and resets the flags.
    ''' </summary>
    Sub getEditBuffer()
        If Not isConnected() Then Exit Sub
        Dim syxreq As Byte() = mMain.getSyxfromString("F0 3E 16 00 00 7F 00 F7")
        Dim m = New MidiMsg
        m.LongMessage("syses", syxreq)
        m.Port = 1
        _syxqueue.Clear()
        RemoveHandler mMain.syxMessage, AddressOf incoming
        AddHandler mMain.syxMessage, AddressOf incoming
        inRequestMode = True
        AllNotesOff()
        mMain.SendMessage(m)
    End Sub


#End Region


    ''' <summary>
    ''' Passes a received sysex message on to port 1. If it is an 8-byte message with 127 and 0 at
    ''' indexes 5 and 6 (the same shape as the edit-buffer request), incoming is subscribed in
    ''' external-request mode, so the device's reply goes out on port 2 instead of being stored.
    ''' </summary>
    Sub incoming2(e As LongMsgReceivedEventArgs)

        Dim mObj As New MidiMsg
        Dim b As Byte() = e.GetBytes
        mObj.LongMessage(e.Message, b)
        inExtRequestMode = False
        mObj.Port = 1

        If b.Count = 8 And b(5) = 127 And b(6) = 0 Then
            inExtRequestMode = True
            RemoveHandler mMain.syxMessage, AddressOf incoming
            AddHandler mMain.syxMessage, AddressOf incoming
        End If

        mMain.SendMessage(mObj)
    End Sub



    ''' <summary>
    ''' Timer tick: sends at most one request, and only when the previous reply has arrived
    ''' (SyxReceived). Closing the gate here means later ticks wait for incoming. External-request
    ''' mode is checked second, so it wins the port choice when both modes are set.
    ''' </summary>
    Sub processQueue(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)

        If _syxqueue.Count > 0 And SyxReceived = True Then
            SyxReceived = False
            If inRequestMode Then
                _syxqueue(0).Port = 1
            End If
            If inExtRequestMode Then
                _syxqueue(0).Port = 2
            End If

            ' Recording is restarted in single-message mode for each request, so the reply is
            ' captured on its own.
            mMain.StopSyxRecording()
            mMain.StartSyxRecording(enumerations.LearningModes.SingleMessage)
            ' incoming removes this handler when it finishes, so it is added again for each
            ' request, before the request goes out, so that a quick reply finds it.
            AddHandler mMain.syxMessage, AddressOf incoming
            mMain.SendMessage(_syxqueue(0))

            _syxqueue.RemoveAt(0)

            Debug.Print("Processed queue message")


        End If


    End Sub


    ''' <summary>
    ''' Handles one sysex reply. The first message while not connected only marks the device as
    ''' connected. Calls from other threads are re-run on the UI thread through Invoke. A reply that
    ''' is not 137 bytes long is dropped, but the handler is still removed and the gate reopened so
    ''' the queue keeps moving.
    ''' </summary>
    Sub incoming(ByVal e As LongMsgReceivedEventArgs)

        Dim b As Byte() = e.GetBytes

        If Not _connected Then
            _connected = True
            RemoveHandler mMain.syxMessage, AddressOf incoming

            Exit Sub

        End If


        If BNK.Patches(bulkcounter).getButton.InvokeRequired Then
            Dim x As New SetLearnedCallback(AddressOf incoming)
            Me.Invoke(x, New Object() {(e)})
            Exit Sub
        End If

        Dim mObj As New MidiMsg
        mObj.LongMessage(e.Message, b)
        If b.Count = 137 Then


            ' In external-request mode the patch is forwarded to port 2 and not stored; the flags
            ' are reset and the gate is left as it was.
            If inExtRequestMode Then
                mObj.Port = 2
                mMain.SendMessage(mObj)
                resetflags()
                RemoveHandler mMain.syxMessage, AddressOf incoming
                Exit Sub
            End If

            BNK.Patches(bulkcounter).fromSyx(b)

            Try
                BNK.Patches(bulkcounter).getButton.Refresh()

                ' Errors from the button refresh and the cursor move are ignored, so a display
                ' failure does not stop the dump.
                Dim p As New Point(MousePosition.X, MousePosition.Y)
                Cursor.Position = New Point(0, 0)
                Cursor.Position = p

            Catch ex As Exception

            End Try


            ' When a patch named "random" arrives in request mode, its 14-character name field at
            ' bytes 120-133 is overwritten with a phrase padded with spaces. For example, a
            ' 10-character phrase gets 4 spaces, and the patch is then rebuilt from the edited
            ' bytes.
            If uRandom.Checked And inRequestMode = True Then

                If Trim(BNK.Patches(bulkcounter).Name.ToLower) = "random" Then


                    Dim syxdata As Byte() = BNK.Patches(bulkcounter).Sysex.getLongMessageData

                    Dim p As String = getPhrase()
                    Dim c As Integer = p.Length
                    p = Trim(p) & StrDup(14 - c, " ")
                    Dim xx As Integer
                    For xx = 0 To Len(p) - 1
                        syxdata(120 + xx) = Asc(p(xx))
                    Next
                    BNK.Patches(bulkcounter).fromSyx(syxdata)

                End If
            End If

            setProg(bulkcounter)
            setCaption("Received: " & BNK.Patches(bulkcounter).Label)

            ' In buffered mode the received patch is reset right after storing, undoing the invert
            ' that cbxbuffer applied to every patch.
            If MultiMode = MultiEditModes.BUFFERED Then
                BNK.Patches(bulkcounter).reset()
            End If
            If DumpMode = True Then
                bulkcounter = bulkcounter + 1

                ' 499 replies complete a dump: the progress bar is hidden, the category filter
                ' goes back to the first entry, and the panels unlock.
                If bulkcounter = 499 Then
                    setProg(0)
                    cmbCat.SelectedIndex = 0
                    resetflags()
                    btnbDump.Enabled = True
                    LockPanels(False)
                    bulkcounter = 0
                End If
            Else
                setProg(0)
                BNK.Patches(bulkcounter).blink(1)
                resetflags()
            End If
        End If
        ' The handler is removed after every reply and added again by processQueue before the next
        ' request, so each request gets exactly one handled answer.
        RemoveHandler mMain.syxMessage, AddressOf incoming
        SyxReceived = True
    End Sub

    Private Sub SaveSnapshotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveSnapshotToolStripMenuItem.Click
        MsgBox("This Feature is Unavailable in Demo Version")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click

        saver.Save(Me, BNK, _currentLoadedBank)


    End Sub

    ''' <summary>
    ''' Shows the port hint on failure; callers use the result to abort any action that needs the
    ''' device.
    ''' </summary>
    Public Function isConnected() As Boolean
        If Not _connected Then MsgBox("Not Connected to pulse 2" & vbCrLf & "Please Check MIDI IO ports and set first pair of In and Out ports to Pulse2 ")
        Return _connected
    End Function

    Private Sub btnbDump_Click(sender As Object, e As EventArgs) Handles btnbDump.Click
        If Not isConnected() Then Exit Sub

        _currentLoadedBank = getBankname()
        lblbank.Text = _currentLoadedBank & " Bank"
        requestPulseDump()

    End Sub

    Sub setDemolabelsVersion()
        Me.Text = "Pulse2 Librarion v" & Application.ProductVersion & " - DEMO - ALL SAVE FUNCTIONS UNAVAILABLE"
        ldemo.Visible = True
    End Sub

    ''' <summary>
    ''' Builds "_dump-" followed by year, month, day, "-", hour, minute, second and millisecond,
    ''' each zero-padded (month 3 becomes 03, milliseconds use 3 digits). The names are therefore
    ''' unique per millisecond and sort chronologically.
    ''' </summary>
    Function getBankname() As String
        Dim xt As Date = Date.Now
        Return "_dump-" & xt.Year & Format(xt.Month, "00") & Format(xt.Day, "00") _
         & "-" & Format(xt.Hour, "00") & Format(xt.Minute, "00") & Format(xt.Second, "00") & Format(xt.Millisecond, "000")
    End Function

    ''' <summary>
    ''' Timer and MIDI callbacks call this too, so off the UI thread it re-invokes itself through
    ''' the form before touching the labels.
    ''' </summary>
    Sub setCaption(ByVal s As String)
        If lblPatch.InvokeRequired Then
            Dim x As New invoker_str(AddressOf setCaption)
            Me.Invoke(x, New Object() {(s)})
            Exit Sub
        Else

            lblPatch.Text = s
            ltop.Text = s
        End If
    End Sub
    ''' <summary>
    ''' The caption stays until _captiontimer fires; hidecaption, which has the timer's signature,
    ''' clears it and disables the timer.
    ''' </summary>
    Sub setTimedCaption(ByVal s As String, ByVal msec As Integer)
        setCaption(s)
        _captiontimer.Interval = msec
        _captiontimer.Enabled = True
    End Sub
    Sub hidecaption(sender As Object, e As ElapsedEventArgs)
        setCaption("")
        _captiontimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Maps a slot count 0-499 onto 0-100 with integer division: 250 gives 25000 \ 499 = 50, and
    ''' 499 gives 100. Zero also hides the bar and clears the caption, unless MultiMode is 0.
    ''' </summary>
    Sub setProg(ByVal pos As Integer)
        If bprogress.InvokeRequired Then
            Dim x As New invoker_int(AddressOf setProg)
            Me.Invoke(x, New Object() {(pos)})
            Exit Sub
        End If


        If pos = 0 Then
            bprogress.Value = 0
            bprogress.Visible = False
            If Not MultiMode = 0 Then
                setCaption("")
            End If
        Else
            bprogress.Visible = True
        End If
        bprogress.Value = ((pos * 100) \ 499)
        bprogress.Refresh()
    End Sub


    Sub sendBank()
        MsgBox("This Feature is Unavailable in Demo Version")
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles bnkdel.Click
        Dim bnkname As String = cmbbank.Items(cmbbank.SelectedIndex)
        removebank(bnkname)


    End Sub

    ''' <summary>
    ''' Deletes the bank folder and all its files recursively, then refreshes both combos. The
    ''' factory bank is never deleted, a missing folder does nothing, and ask = False skips the
    ''' confirmation.
    ''' </summary>
    Sub removebank(ByVal bnkname As String, Optional ByVal ask As Boolean = True)

        Dim bankdir As String = appRoot & "\Banks\" & bnkname
        If IO.Directory.Exists(bankdir) Then

            If bnkname = "__FACTORY__" Then
                MsgBox("Factory Bank Cannot be Deleted")
            Else
                If Not ask Then
                    IO.Directory.Delete(bankdir, True)
                    refreshBanks()
                    Exit Sub
                End If
                Dim msg As String = "Are You sure you want to delete the bank : " & bnkname & vbCrLf & " and all patches from Disk?"
                If MsgBox(msg, vbYesNo, "Confirm Bank Removal") = vbYes Then
                    IO.Directory.Delete(bankdir, True)
                    refreshBanks()
                End If
            End If

        End If

    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub AboutPAPalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutPAPalToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub


    Private Sub btnbSend_Click(sender As Object, e As EventArgs) Handles btnbSend.Click
        If Not isConnected() Then Exit Sub

        Dim msg As String = "Are You sure you want to Write the bank : " & _currentLoadedBank & vbCrLf & " All Patches on Pulse 2 will be Overwritten?"
        If MsgBox(msg, vbYesNo, "Confirm Bank Sending") = vbYes Then
            sendBank()
        End If

    End Sub

    Private Sub btnbDump_DoubleClick(sender As Object, e As EventArgs) Handles btnbDump.DoubleClick
        btnbDump.Enabled = True
    End Sub

    Private Sub mEdit_Click(sender As Object, e As EventArgs) Handles mEdit.Click
        Operation = EDITMODE.RENAME
        EditStart()

    End Sub

    Private Sub cbxbuffer_CheckedChanged(sender As Object, e As EventArgs) Handles cbxbuffer.CheckedChanged

        ' Buffered mode turns off editor and write modes, resets the category filter and inverts
        ' every patch's colours. Unchecking resets every patch.
        If cbxbuffer.Checked Then
            cmbCat.SelectedIndex = 0
            cbxEditorMode.Checked = False
            CbxWrite.Checked = False
            MultiMode = MultiEditModes.BUFFERED
            setCaption("Clicked Patches will receive current edit buffer on Pulse2.")
            For Each p As Patch In BNK.Patches
                p.invert()
            Next
        Else
            MultiMode = MultiEditModes.NONE
            For Each p As Patch In BNK.Patches
                p.reset()
            Next
            setCaption("")
            Debug.WriteLine("it was unchecked")
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs)
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rnd returns a value from 0 up to but not including 1, so the result is a slot from 0 to 499.
    ''' </summary>
    Function randrange() As Integer
        Return Math.Floor(500 * Rnd())
    End Function

    Sub GenerateRandomPatch()
        If useAdvancedRandomizer Then
            AdvancedRandomizer(Pulse.RANDPARAMS)
            setTimedCaption("Random Patch was generated", 800)
        Else
            ' Queues, in order: volume controller 7 set to 0, a select of the random slot, a
            ' select of slot 499, controller 79 set to 0 when arpOff is checked, and finally
            ' volume restored to the global level. Nothing is sent until processnoteQueue drains
            ' _notequeue.
            Dim patchpos As Integer = randrange()
            Dim msgvol As New MidiMsg
            Dim msgarpoff As New MidiMsg

            msgarpoff.shortMessage(&HB0, &HB0, Pulse.pulseChannel, 7, 0, 1)
            _notequeue.Add(msgarpoff)
            sendPatchSelect(patchpos)
            sendPatchSelect(499)
            If arpOff.Checked Then

                Dim msg As New MidiMsg
                msg.shortMessage(&HB0, &HB0, Pulse.pulseChannel, 79, 0, 1)
                _notequeue.Add(msg)
            End If


            msgvol.shortMessage(&HB0, &HB0, Pulse.pulseChannel, 7, Pulse._globalVolume, 1)

            _notequeue.Add(msgvol)

            setTimedCaption("Random Patch was generated", 800)
        End If
    End Sub

    ''' <summary>
    ''' Sends at once instead of queueing; TurnOFF = True sends value 0 on controller 79, False
    ''' sends 1.
    ''' </summary>
    Sub setArpMode(Optional ByVal TurnOFF As Boolean = True)
        Dim msg As New MidiMsg
        msg.shortMessage(&HB0, &HB0, Pulse.pulseChannel, 79, IIf(TurnOFF = True, 0, 1), 1)
        mMain.SendMessage(msg)
    End Sub

    Private Sub brandom_Click(sender As Object, e As EventArgs) Handles brandom.Click
        If Not isConnected() Then Exit Sub
        GenerateRandomPatch()
    End Sub

    ''' <summary>
    ''' Queues bank select MSB (controller 0) = 0, bank select LSB (controller 32) = the bank
    ''' computed for pos, then a program change. MIDI applies a bank select to the next program
    ''' change, so the order must stay.
    ''' </summary>
    Sub sendPatchSelect(ByVal pos As Integer)

        Dim posdata As Pulse.Position = Pulse.getCCPostion(pos)

        Dim m As New MidiMsg
        Dim m2 As New MidiMsg
        Dim m3 As New MidiMsg
        m.shortMessage(&HB0, &HB0, Pulse.pulseChannel, 0, 0, 1)
        _notequeue.Add(m)
        m2.shortMessage(&HB0, &HB0, Pulse.pulseChannel, 32, posdata.Bank, 1)
        _notequeue.Add(m2)
        m3.shortMessage(&HC0, &HC0, Pulse.pulseChannel, posdata.Program, 0, 1)
        _notequeue.Add(m3)


    End Sub


    Private Sub cbxrename_CheckedChanged(sender As Object, e As EventArgs) Handles cbxrename.CheckedChanged

    End Sub

    Private Sub lblPatch_Click(sender As Object, e As EventArgs) Handles lblPatch.Click

    End Sub

    Private Sub CbxWrite_CheckedChanged(sender As Object, e As EventArgs) Handles CbxWrite.CheckedChanged
        setCaption("")
        If CbxWrite.Checked Then
            MsgBox("This Feature is Unavailable in Demo Version")
        End If
        CbxWrite.Checked = False
    End Sub

    Private Sub uRandom_CheckedChanged(sender As Object, e As EventArgs) Handles uRandom.CheckedChanged
    End Sub

    Private Sub GenerateRandomPatchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerateRandomPatchToolStripMenuItem.Click
        GenerateRandomPatch()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs)
        setIOPorts()
    End Sub

    Private Sub EditPatchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditPatchToolStripMenuItem.Click
        loadEditor()

    End Sub

#Region "BrowserFunctions"
    ''' <summary>
    ''' Finds patch files whose name contains the search text (an empty search matches all) and,
    ''' unless kind is "All", whose category byte matches. Each match is loaded as a browser patch
    ''' numbered from 1. DoEvents runs after each patch so the form stays responsive and a
    ''' _stopPopulation request can end the loop early.
    ''' </summary>
    Sub PopulateBrowser()
        SetPanels()
        LockPanels(True, "Please Wait..")
        setCaption("Searching for Patches")
        Application.DoEvents()


        _isPopulating = True
        Dim tstring As String = UCase(Trim(tFind.Text))

        Dim bd As String = appRoot & "\Banks"
        Dim bbank As String = cmbBrowser.Items(cmbBrowser.SelectedIndex)
        ' Choosing "ALL" points bbank at the Banks root; here it only decides whether each patch
        ' is labelled with its folder name.
        bbank = IIf(bbank.ToLower = "all", bd, bd & "\" & bbank)


        GenerateFileList()

        ' Kind item k is category k - 1; "All" (item 0) lists every category.
        Dim kind As Integer = cmbKind.SelectedIndex - 1
        ' Every listed file is read in full to get its name and its category byte at index 134.
        Dim query = (From f As String In FileList
                     Let m = New MidiMsg().LongMessage("", My.Computer.FileSystem.ReadAllBytes(f))
                     Where UCase(Pulse.getName(m)).Contains(tstring) AndAlso (kind < 0 OrElse m.getLongMessageData(134) = kind) Select f).ToList()

        FLB.Controls.Clear()
        Browsings = New List(Of Patch)
        setCaption(query.Count & " Patches Found")
        Application.DoEvents()
        For Each b As String In query
            If _stopPopulation Then Exit For
            Dim p = New Patch()
            p.setDimension(220, 42)
            p.PadBackColor = Color.SteelBlue
            p.LoadFromFile(b, 1)
            p.getButton.Tag = Browsings.Count + 1
            p.index = Browsings.Count + 1
            p.TextExtra = ""
            If bbank = bd Then
                p.TextExtra = IO.Path.GetFileName(IO.Path.GetDirectoryName(b))
            End If
            p.State = Patch.ColorStates.BROWSER
            Browsings.Add(p)
            loadBrowserPatch(p)
            Application.DoEvents()

        Next
        _stopPopulation = False
        _isPopulating = False
        LockPanels(False)
        setCaption(query.Count & " Patches Found")
        Application.DoEvents()
    End Sub

#End Region


End Class
