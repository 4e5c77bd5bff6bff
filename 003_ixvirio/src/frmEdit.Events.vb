' Edits a synthesizer patch held as a sysex byte array in buffer, keeping the form's controls,
' buffer and the device in step. Parameter edits are written into buffer at parameter index + 7
' and sent as short sysex messages on port 1. Incoming control changes are matched to controls by
' name, with byPasstrigger set first so the handler that then runs clears the flag instead of
' echoing the value back. changePatch runs each time the form becomes visible after its first
' Shown: it reloads buffer from frmMain._editPatch, rewires the control handlers and calls
' loadDefaults. Arpeggiator patterns are copied from files into fixed buffer offsets, and
' randomizing requests a dump and waits for a 137-byte reply.
Imports System.IO
Imports WelneMex
Imports MidiServices
Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes v into buffer and sends "F0 3E 16 00 20 &lt;param&gt; &lt;value&gt; F7" with both
    ''' numbers in hex. For example, paramId 30 and v 100 give "F0 3E 16 00 20 1E 64 F7". The +7
    ''' offset is the same one fromArp uses to map a parameter index to its buffer position.
    ''' </summary>
    Sub SendParamSyx(ByVal paramId As Integer, ByVal v As Integer)

        ' A pending bypass is used up by exactly one call. The flag is cleared and neither buffer
        ' nor the device is touched, so a value that arrived from the device is not sent back to
        ' it.
        If byPasstrigger Then
            byPasstrigger = False
            Return
        End If
        ' buffer is updated before sending, so sendBuffer, arpSave and the other readers of buffer
        ' see the edit.
        buffer(paramId + 7) = v
        Dim hexVal, smsg As String
        hexVal = Hex(paramId)

        smsg = "F0 3E 16 00 20 " & hexVal & " " & Hex(v) & " F7"
        Dim syx As Byte()
        syx = getSyxfromString(smsg)

        Debug.WriteLine("Sending Patch syx")
        Dim m As New MidiMsg()

        m.LongMessage("sysex", syx)
        m.Port = 1

        SendMessage(m)
    End Sub

    ''' <summary>
    ''' Walks the tree recursively: the matches under each child come first, then the direct
    ''' children. Only controls whose runtime type is exactly type are kept, so subclasses of that
    ''' type are not returned.
    ''' </summary>
    Function GetAllControls(control As Control, type As Type) As IEnumerable(Of Control)
        Dim controls =
            (From C In control.Controls.Cast(Of Control)()).SelectMany(Function(c) GetAllControls(c, type)).Concat(control.Controls.Cast(Of Control))

        Return controls.Where(Function(c) c.[GetType]() Is type)
    End Function

    Private Sub vcfVel_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub vcfKey_Load(sender As Object, e As EventArgs)

    End Sub
    Private Sub vcaVol_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles JustPanel.Paint

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnSection2.Click
        Section1.Visible = False
        section2.Visible = True
    End Sub

    Private Sub AllPanel_Paint(sender As Object, e As PaintEventArgs) Handles AllPanel.Paint

    End Sub

    Private Sub Panel17_Paint(sender As Object, e As PaintEventArgs) Handles Panel17.Paint

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub vcaNoise_Load(sender As Object, e As EventArgs) Handles vcaNoise.Load

    End Sub
    Private Sub vcaNoise_valueChanged(Sender As Object, v As Integer) Handles vcaNoise.valueChanged
        ' For example, v = 45 shows "Low", v = 79 shows "Medium", and v = 80 or more shows "High".
        If v < 30 Then
            vcaNoise.CustomValueText = "veryLow"
        ElseIf v < 60 Then
            vcaNoise.CustomValueText = "Low"
        ElseIf v < 80 Then
            vcaNoise.CustomValueText = "Medium"
        Else
            vcaNoise.CustomValueText = "High"
        End If
    End Sub

    Private Sub kArp_Load(sender As Object, e As EventArgs)

    End Sub
    Private Sub kArp_valueChanged(Sender As Object, v As Integer) Handles kArp.valueChanged, AKnob1.valueChanged
        ' v is used directly as an index, so the knob's range must stay within 0–2. Casting Sender
        ' lets kArp and AKnob1 share this handler.
        Dim keyArg() As String = {"OFF", "ON", "HOLD"}
        CType(Sender, aKnob).CustomValueText = keyArg(v)
        CType(Sender, aKnob).Refresh()

    End Sub

    ''' <summary>
    ''' Reload first, then refresh the controls from the reloaded data, and only then push buffer to
    ''' the device, so the device ends up matching what the form shows.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles btnReset.Click
        loadPatch()
        loadDefaults()

        sendBuffer()
        enRevert(False)
    End Sub

    Private Sub bNew_Click_1(sender As Object, e As EventArgs) Handles bNew.Click
        ' Setting tName raises TextChanged, which calls setUndo.
        tName.Text = mPhrase.getPhrase()
    End Sub

    Private Sub bUndo_Click_1(sender As Object, e As EventArgs) Handles bUndo.Click
        ' defName is set by changePatch from the loaded patch's name, so this restores the name
        ' the edit started with.
        tName.Text = defName
    End Sub

    Private Sub tName_TextChanged(sender As Object, e As EventArgs) Handles tName.TextChanged
        setUndo()
    End Sub

    Private Sub Label72_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label74_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub AKnob6_Load(sender As Object, e As EventArgs) Handles Glide.Load

    End Sub

    Private Sub L1S_Load(sender As Object, e As EventArgs) Handles L1S.Load

    End Sub

    Private Sub L1S_valueChanged(Sender As Object, v As Integer) Handles L1S.valueChanged
        ' Indexes 0–4 are free-running shapes and 5–9 are the "ms." variants. setLFO1Params uses
        ' that split to decide how LFO1's value is labelled, so it is called after every shape
        ' change.
        Dim lfos As [String]() = Split("SINE,TRI,SW,SQR,S&H,ms.SINE,ms.TRI,ms.SAW,ms.SQR,ms.S&H", ",")
        L1S.UseCustomValueText = True
        L1S.CustomValueText = lfos(v)
        L1S.Refresh()
        setLFO1Params()
    End Sub

    Sub setLFO1Params()
        Dim lfoRates As [String]() = Split("32 bar,24 bar,16 bar,12 bar,8 bar,6 bar,5 bar,4 bar,3 bar,2 bar,.W 3/2,Wt 4/3,W 1/1,.H 3/4,Ht 2/3,H 1/2,.Q 3/8,Qt 1/3,Q 1/4,.E 3/16,Et 1/6,E 1/8,.S 3/32,St 1/12,1/16,.T 3/64,Tt 1/24,T 1/32,.SF 3/128,STt 1/48,SF 1/64,1/96", ",")

        ' Below shape index 5 the raw value is shown. Otherwise 0–127 is spread over the 32 rate
        ' names with 128 / 32 = 4 values each: 72 \ 4 = 18 gives "Q 1/4", and 127 \ 4 = 31 gives
        ' "1/96".
        If L1S.Value < 5 Then
            LFO1.CustomValueText = LFO1.Value

        Else
            LFO1.CustomValueText = lfoRates(LFO1.Value \ (128 / lfoRates.Length))

        End If
        LFO1.Refresh()
    End Sub

    Private Sub LFO1_Load(sender As Object, e As EventArgs) Handles LFO1.Load

    End Sub

    ''' <summary>
    ''' The label depends on both LFO1 and L1S, so it is rebuilt from both whenever either one
    ''' changes.
    ''' </summary>
    Private Sub LFO1_valueChanged(Sender As Object, v As Integer) Handles LFO1.valueChanged
        setLFO1Params()

    End Sub

    Private Sub GlideMode_Load(sender As Object, e As EventArgs) Handles GlideMode.Load

    End Sub

    Private Sub GlideMode_Resize(sender As Object, e As EventArgs) Handles GlideMode.Resize


    End Sub

    Private Sub GlideMode_valueChanged(Sender As Object, v As Integer) Handles GlideMode.valueChanged
        ' Valid values are 0–4; v is used directly as the index.
        Dim glidemodes As [String]() = New [String]() {"OFF", "NORM", "FNGR", "FNON", "FOFF"}
        GlideMode.CustomValueText = glidemodes(v)
        GlideMode.Refresh()

    End Sub

    Private Sub AKnob7_Load(sender As Object, e As EventArgs) Handles gVolume.Load

    End Sub

    Private Sub gVolume_valueChanged(Sender As Object, v As Integer) Handles gVolume.valueChanged
        ' The same one-shot bypass as in SendParamSyx: a volume set by processRemoteCC is not sent
        ' back.
        If byPasstrigger Then
            byPasstrigger = False
            Return
        End If
        Dim m As New MidiMsg

        ' The volume is stored before sending. The message uses the bytes 24 1E in place of
        ' SendParamSyx's 20 <param>; for example, v = 100 sends "F0 3E 16 00 24 1E 64 F7".
        Pulse._globalVolume = v

        m.LongMessage("sysex", getSyxfromString("F0 3E 16 00 24 1E " & Hex(v) & " F7"))
        m.Port = 1
        SendMessage(m)


    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles btnSection2.Click

    End Sub

    Private Sub frmEdit_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Debug.WriteLine("shown")
        ' Mono raises Shown on every show; the form reloads only on the first, as Windows does.
        If BeenShown Then Return
        ' changePatch returns early until BeenShown is true, so the VisibleChanged raised during
        ' the initial show does nothing. Toggling Visible off and on here raises VisibleChanged
        ' again with the flag set, which loads the patch exactly once at first show.
        BeenShown = True
        Visible = False
        Visible = True


    End Sub

    Private Sub frmEdit_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Runs on every show after the first Shown, so reopening the form always reloads from
        ' frmMain._editPatch.
        If Visible = True Then

            changePatch()

        Else
        End If


    End Sub

    Sub changePatch()

        If Not BeenShown Then Return

        ' AllPanel stays hidden while the controls are rewired and refilled, and is shown again
        ' only after loadDefaults.
        AllPanel.Visible = False

        section2.Visible = False
        Section1.Visible = True

        P = frmMain._editPatch.clone()

        defName = P.Name
        loadedArp = P.Name
        ' The index is zero-padded to three digits, so index 7 shows as "P.007".
        lNumber.Text = "P." & Format(P.index, "000")

        buffer = P.Sysex.getLongMessageData.Clone
        Dim k As aKnob
        Dim c As CheckBox
        ' Removing a handler before adding it keeps one subscription per control, even though
        ' changePatch runs on every show. Removing a handler that was never added does nothing.
        ' o1p, cmbCat and o1k serve only as type samples, and the exact-type match in
        ' GetAllControls picks every control of the same type.
        For Each k In GetAllControls(Me, o1p.GetType())
            RemoveHandler k.valueChanged, AddressOf KnobValueChanged
            AddHandler k.valueChanged, AddressOf KnobValueChanged

        Next

        For Each cb As ComboBox In GetAllControls(Me, cmbCat.GetType())
            RemoveHandler cb.SelectedIndexChanged, AddressOf ComboChanged
            AddHandler cb.SelectedIndexChanged, AddressOf ComboChanged

        Next
        For Each c In GetAllControls(Me, o1k.GetType())
            RemoveHandler c.CheckedChanged, AddressOf CheckBboxChanged
            AddHandler c.CheckedChanged, AddressOf CheckBboxChanged

        Next

        ' loadDefaults runs after the handlers are attached, so whatever those handlers do also
        ' happens while the defaults are loaded.
        loadDefaults()

        AllPanel.Visible = True

    End Sub
    Private Sub frmEdit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the flag makes the next Shown reload the patch, as on the first show.
        BeenShown = False

    End Sub
    Private Sub frmEdit_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' When editDone is set, the form is sent straight back. Otherwise the main form's panels
        ' are locked with "Editing" and the form is pushed to the front: setting TopMost and then
        ' clearing it raises the window without leaving it always on top.
        If editDone Then
            SendMeBack()
        Else

            frmMain.LockPanels(True, "Editing")
            Me.TopMost = True
            Me.TopMost = False
            AddHandler onPulseShortMessage, AddressOf processPulseShortMessage

        End If

    End Sub
    Sub processPulseShortMessage(e As ShortMsgReceivedEventArgs)
        ' Converts the short message to a MidiMsg so remote CCs go through the same path as other
        ' messages.
        processRemoteCC(toMidiMsg(e))
    End Sub
    Sub processRemoteCC(e As MidiMsg)
        Try
            ' 176 is the control-change status byte on the first MIDI channel (0xB0). Every other
            ' message is ignored.
            If Not e.EventType = 176 Then Return

            ' Calls can come from a non-UI thread. They are marshalled through gVolume.Invoke, and
            ' the re-entered call takes the Else branch.
            If gVolume.InvokeRequired Then
                Dim d As New invoker_midi(AddressOf processRemoteCC)
                gVolume.Invoke(d, e)
            Else
                Try


                    ' CC 7 is treated as global volume. The flag is set before the value changes,
                    ' so gVolume_valueChanged returns without sending the volume back to the
                    ' device.
                    If e.data1 = 7 Then
                        Pulse._globalVolume = e.data2
                        byPasstrigger = True
                        gVolume.Value = e.data2
                        gVolume.Fire()
                        Return
                    End If

                    ' The CC number is looked up in Pulse.CCMAP, and the item's Title is compared
                    ' case-insensitively with control names. Knobs are searched first, then combo
                    ' boxes, then checkboxes, and foundCC stops the search after the first match.
                    Dim mappedItem As CCITEM = Pulse.CCMAP.getItembyCC(e.data1)
                    If Not mappedItem.Title Is Nothing Then
                        Dim foundCC As Boolean = False

                        For Each c As Control In GetAllControls(Me, o1p.GetType())
                            If foundCC Then Exit For
                            If c.Name.ToLower = mappedItem.Title.ToLower Then
                                foundCC = True
                                byPasstrigger = True
                                Dim val As Integer = e.data2
                                ' Centred knobs treat 64 as zero, so data2 = 40 sets the knob to
                                ' -24.
                                If isCenteredKnob(c.Name) Then val = val - 64

                                CType(c, aKnob).Value = val
                                CType(c, aKnob).Fire()
                            End If

                        Next

                        For Each cmb As Control In GetAllControls(Me, cmbCat.GetType())
                            If foundCC Then Exit For
                            If cmb.Name.ToLower = mappedItem.Title.ToLower Then
                                foundCC = True
                                ' Only a real change raises the event that consumes the flag.
                                byPasstrigger = CType(cmb, ComboBox).SelectedIndex <> e.data2 And e.data2 < CType(cmb, ComboBox).Items.Count
                                ' If data2 is not below the item count, this assignment throws and
                                ' the inner Catch drops the message, with the flag left False.
                                CType(cmb, ComboBox).SelectedIndex = e.data2
                            End If

                        Next
                        For Each k As Control In GetAllControls(Me, o1k.GetType())
                            If foundCC Then Exit For
                            If k.Name.ToLower = mappedItem.Title.ToLower Then
                                foundCC = True
                                ' Only data2 = 1 counts as checked, so 127 unchecks the box. The
                                ' flag is set only when the state actually flips, because
                                ' CheckedChanged is raised only on a change.
                                byPasstrigger = CType(k, CheckBox).Checked <> (e.data2 = 1)
                                CType(k, CheckBox).Checked = e.data2 = 1
                            End If

                        Next
                    End If
                Catch ex As Exception

                End Try

            End If
        Catch ex1 As Exception
            'Do Nothing
        End Try

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' doCancel already calls SendMeBack, and the call is then made once more here.
        doCancel()

        SendMeBack()
    End Sub
    Sub doCancel()

        ' Same order as the reset button: reload, refresh the controls, send buffer, then call
        ' enRevert(False).
        loadPatch()

        'RESET CONTROLS
        loadDefaults()

        sendBuffer()
        enRevert(False)

        SendMeBack()
    End Sub
    ''' <summary>
    ''' Copies 27 parameters (indexes 36–41 and 87–107) from the file's data into buffer, at the
    ''' same +7 offset, and leaves every other byte alone. P and the controls are then rebuilt from
    ''' the merged buffer.
    ''' </summary>
    Sub fromArp(ByVal filename As String)
        Dim PT As New Patch
        PT.LoadFromFile(filename, 1)
        Dim arpBuffer As Byte() = PT.Sysex.getLongMessageData

        Dim indexes As int32() = {36, 37, 38, 39, 40, 41, 87, 88, 89, 90, 91, 92, 93, 94, 95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105,
                           106, 107}
        Debug.Print(System.Text.Encoding.UTF7.GetString(buffer))
        Array.ForEach(indexes, Sub(c)
                                   buffer(c + 7) = arpBuffer(c + 7)
                               End Sub)

        ' Byte 43 is parameter 36, the first one copied. A 0 there is replaced with 1, whereas
        ' initializePatch sets it to 0.
        If buffer(43) = 0 Then buffer(43) = 1

        Debug.Print(vbCrLf)
        Debug.Print(System.Text.Encoding.UTF7.GetString(buffer))
        Debug.Print(vbCrLf)
        Debug.Print("*********************************")

        P.fromSyx(buffer)
        loadDefaults()


    End Sub

    Sub fromPatch(pch As Patch)
        ' Callable from any thread; the call is marshalled through cmbCat.Invoke.
        If cmbCat.InvokeRequired Then
            Dim D As New invoke_patch(AddressOf fromPatch)
            cmbCat.Invoke(D, pch)
        Else


            ' The incoming patch takes over the current slot index, and its name is replaced by a
            ' phrase from mPhrase.getPhrase.
            pch.index = P.index
            P = pch.clone
            buffer = P.Sysex.getLongMessageData
            P.Name = mPhrase.getPhrase


            loadDefaults()
            tName.Text = mPhrase.getPhrase()
        End If
    End Sub

    Sub initializePatch()
        Dim pt As New Patch
        ' Init runs with index 1, and the current slot index is restored afterwards, so the
        ' initialized patch stays in the slot being edited.
        pt.index = 1
        pt.Init()
        pt.index = P.index
        P = pt
        buffer = pt.Sysex.getLongMessageData.Clone()
        ' Byte 43 (parameter 36) is zeroed in an initialized patch; fromArp treats a 0 there
        ' specially.
        buffer(43) = 0
        tName.Text = P.Name
        loadedArp = P.Name
        loadDefaults()
        sendBuffer()

    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles btnInit.Click
        initializePatch()

    End Sub

    Private Sub FlickerButton1_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        section2.Visible = False
        Section1.Visible = True
    End Sub

    Public Sub arpLen_changed(sender As Object, v As Integer) Handles arpLen.valueChanged
        arpLen.UseCustomValueText = True
        ' The knob stores 0–15 and shows 1–16. Step a is enabled while a - 1 <= v, so v = 3
        ' enables steps 1–4 of the arp_, arpd_ and arpg_ knobs and disables steps 5–16.
        arpLen.CustomValueText = v + 1
        For a As Integer = 1 To 16
            Dim k As aKnob = getControlByName("arp_" & a)


            k.Enabled = (a - 1) <= v

            k = getControlByName("arpd_" & a)

            k.Enabled = (a - 1) <= v
            k = getControlByName("arpg_" & a)

            k.Enabled = (a - 1) <= v
        Next
    End Sub


    Public Sub arprange_changed(sender As Object, v As Integer) Handles arpRange.valueChanged

        arpRange.CustomValueText = v + 1
    End Sub

    Public Sub arpmode_changed(sender As Object, v As Integer) Handles arpMode.valueChanged
        Dim modes As [String]() = New [String]() {"UP", "DOWN", "ALT", "RAND", "#UP", "#DWN", "#ALT"}
        arpMode.CustomValueText = modes(v)

    End Sub


    Public Sub arpTempo_changed(sender As Object, v As Integer) Handles arpTempo.valueChanged

        ' Shows v * 2 + 46, so v = 0 shows 46 and v = 37 shows 120.
        arpTempo.CustomValueText = (v * 2) + 46
    End Sub

    Public Sub arpClock_changed(sender As Object, v As Integer) Handles arpClock.valueChanged
        ' 20 names for v = 0–19; for example, v = 6 gives "Q 1/4".
        Dim arg As [String]() = Split("W 1/1,.H 3/4,Ht 2/3,H 1/2,.Q 3/8,Qt 1/3,Q 1/4,.E 3/16,Et 1/6,E 1/8,.S 3/32,St 1/12,S 1/16,.T 3/64,Tt 1/24,T 1/32,.SF 3/128,STt 1/48,SF 1/64,1/96", ",")


        arpClock.CustomValueText = (arg(v))

    End Sub
    Public Sub arpSwing_changed(sender As Object, v As Integer) Handles arpSwing.valueChanged

        ' The stored value is offset by 14, so v = 64 shows "50 %".
        arpSwing.CustomValueText = (v - 14) & " %"


    End Sub

    Public Sub arpDelay_changed(sender As Object, v As Integer) Handles arpDelay.valueChanged
        ' v is centred on 64: v = 64 shows "0 %", v = 80 shows "+16 %", and v = 50 shows "-14 %".
        Dim vnorm As Integer = (v - 14) - 50
        arpDelay.CustomValueText = vnorm & " %"
        If vnorm < 0 Then arpDelay.CustomValueText = "-" & Math.Abs(vnorm) & " %"
        If vnorm > 0 Then arpDelay.CustomValueText = "+" & vnorm & " %"
    End Sub

    Public Sub arpAccent_changes(sender As Object, v As Integer) Handles arpAccent.valueChanged
        Dim arg() As String = ("OFF,LFO1,LFO1*MODW,LFO1*PRS,LFO2,LFO2*ENVA,ENVF,ENVA,VELOCITY,KEYTRACK,PITCH FLW,PITCHBEND,MODWHEEL,PRESSURE,BREATH CT,CONTROL-X,V.RELEASE,M-ACCU,M-PRODUCT,M-DELAY,M-SMOOTH,M-MIN,M-MAX,K-HIGHEST,K-LOWEST").Split(",")

        ' Indexes the 25 names with arpAccent.Value (0–24) and copies the text to lblAccent.
        arpAccent.CustomValueText = arg(arpAccent.Value)
        lblAccent.Text = arpAccent.CustomValueText
    End Sub


    Public Sub arpDuration_changed(sender As Object, v As Integer) Handles arpDuration.valueChanged
        ' 15 entries for v = 0–14; for example, v = 6 shows "100 %".
        Dim durations() As Integer = {12, 19, 25, 38, 50, 75, 100, 150, 200, 300, 400, 600, 800, 1200, 1600}
        arpDuration.CustomValueText = durations(v) & " %"
    End Sub

    Private Sub o1p_Load_1(sender As Object, e As EventArgs) Handles o1p.Load

    End Sub


    Private Sub o1d_Load(sender As Object, e As EventArgs) Handles o1d.Load

    End Sub

    Private Sub o1l_Load(sender As Object, e As EventArgs) Handles o1l.Load

    End Sub

    Private Sub o1pw_Load(sender As Object, e As EventArgs) Handles o1pw.Load

    End Sub

    Private Sub o2p_Load(sender As Object, e As EventArgs) Handles o2p.Load

    End Sub

    Private Sub o2d_Load(sender As Object, e As EventArgs) Handles o2d.Load

    End Sub

    Private Sub o2l_Load(sender As Object, e As EventArgs) Handles o2l.Load

    End Sub

    Private Sub o2pw_Load(sender As Object, e As EventArgs) Handles o2pw.Load

    End Sub

    Private Sub o3p_Load(sender As Object, e As EventArgs) Handles o3p.Load

    End Sub

    Private Sub o3d_Load(sender As Object, e As EventArgs) Handles o3d.Load

    End Sub

    Private Sub o3l_Load(sender As Object, e As EventArgs) Handles o3l.Load

    End Sub

    Private Sub L2D_Load(sender As Object, e As EventArgs) Handles L2D.Load

    End Sub

    Private Sub LFO2_Load(sender As Object, e As EventArgs) Handles LFO2.Load

    End Sub

    Private Sub vcaVel_Load(sender As Object, e As EventArgs) Handles vcaVel.Load

    End Sub

    Private Sub vcaVol_Load_1(sender As Object, e As EventArgs) Handles vcaVol.Load

    End Sub

    Private Sub vcaPan_Load(sender As Object, e As EventArgs) Handles vcaPan.Load

    End Sub

    Private Sub vcaDrive_Load(sender As Object, e As EventArgs) Handles vcaDrive.Load

    End Sub

    Private Sub EAR_Load(sender As Object, e As EventArgs) Handles EAR.Load

    End Sub

    Private Sub EAS_Load(sender As Object, e As EventArgs) Handles EAS.Load

    End Sub

    Private Sub EAD_Load(sender As Object, e As EventArgs) Handles EAD.Load

    End Sub

    Private Sub EAA_Load(sender As Object, e As EventArgs) Handles EAA.Load

    End Sub

    Private Sub EFA_Load(sender As Object, e As EventArgs) Handles EFA.Load

    End Sub

    Private Sub EFD_Load(sender As Object, e As EventArgs) Handles EFD.Load

    End Sub

    Private Sub EFS_Load(sender As Object, e As EventArgs) Handles EFS.Load

    End Sub

    Private Sub EFR_Load(sender As Object, e As EventArgs) Handles EFR.Load

    End Sub

    Private Sub frmEdit_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub
    ''' <summary>
    ''' The 12-pixel pen is centred on the panel's edges, so only about half of the stroke falls
    ''' inside the client area.
    ''' </summary>
    Sub drawBorder(sender As Object, e As PaintEventArgs) Handles JustPanel.Paint
        Dim Width As Integer = 12
        Dim rectToDraw As New Rectangle(0, 0, JustPanel.ClientSize.Width, JustPanel.ClientSize.Height)
        Using borderPen As New Pen(Color.Crimson, Width)
            e.Graphics.DrawRectangle(borderPen, rectToDraw)
        End Using
    End Sub

    Private Sub rMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rMenu.Opening

    End Sub

    Private Sub GLIDEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GLIDEToolStripMenuItem.Click
        ' Each menu item writes its Checked state into Pulse.RANDPARAMS under one key: OSC, EGA,
        ' EGF, VCA, VCF, LFO, MOD, GLIDE or PITCH. sender is late-bound here.
        Pulse.RANDPARAMS.Params("GLIDE") = sender.checked

    End Sub
    Public Sub setRandomizerMenu()

        ' Copies the randomizer settings into the menu checkmarks; the click handlers below write
        ' them back.
        UseAdvancedRandomizerToolStripMenuItem.Checked = useAdvancedRandomizer
        PreInitialzePatchToolStripMenuItem.Checked = RANDPARAMS.InitializeBefore
        AutoTuneOscilllatorsToolStripMenuItem.Checked = RANDPARAMS.AutoTune

        OSCToolStripMenuItem.Checked = RANDPARAMS.Params("OSC")
        EGAmpToolStripMenuItem.Checked = RANDPARAMS.Params("EGA")
        EGFilterToolStripMenuItem.Checked = RANDPARAMS.Params("EGF")
        VCAToolStripMenuItem.Checked = RANDPARAMS.Params("VCA")
        VCFToolStripMenuItem.Checked = RANDPARAMS.Params("VCF")
        LFOToolStripMenuItem.Checked = RANDPARAMS.Params("LFO")
        RANDPARAMS.Params("GLIDE") = RANDPARAMS.Params("GLIDE")
        MODMATRIXToolStripMenuItem.Checked = RANDPARAMS.Params("MOD")
        GLIDEToolStripMenuItem.Checked = RANDPARAMS.Params("GLIDE")
        PITCHToolStripMenuItem.Checked = RANDPARAMS.Params("PITCH")

    End Sub
    Private Sub PreInitialzePatchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreInitialzePatchToolStripMenuItem.Click
        RANDPARAMS.InitializeBefore = sender.checked

    End Sub

    Private Sub AutoTuneOscilllatorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoTuneOscilllatorsToolStripMenuItem.Click
        RANDPARAMS.AutoTune = sender.checked

    End Sub

    Private Sub OSCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OSCToolStripMenuItem.Click
        RANDPARAMS.Params("OSC") = sender.checked


    End Sub

    Private Sub EGAmpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EGAmpToolStripMenuItem.Click
        RANDPARAMS.Params("EGA") = sender.checked


    End Sub

    Private Sub EGFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EGFilterToolStripMenuItem.Click
        RANDPARAMS.Params("EGF") = sender.checked

    End Sub

    Private Sub VCFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VCFToolStripMenuItem.Click
        RANDPARAMS.Params("VCF") = sender.checked


    End Sub

    Private Sub VCAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VCAToolStripMenuItem.Click
        RANDPARAMS.Params("VCA") = sender.checked

    End Sub

    Private Sub LFOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LFOToolStripMenuItem.Click
        RANDPARAMS.Params("LFO") = sender.checked
    End Sub

    Private Sub MODMATRIXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MODMATRIXToolStripMenuItem.Click
        RANDPARAMS.Params("MOD") = sender.checked

    End Sub

    Private Sub PITCHToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PITCHToolStripMenuItem.Click
        RANDPARAMS.Params("PITCH") = sender.checked


    End Sub

    Private Sub brandom_Click(sender As Object, e As EventArgs) Handles brandom.Click

        ' Randomizes through the main form, then requests a dump so the form picks up whatever was
        ' produced.
        frmMain.AdvancedRandomizer(Pulse.RANDPARAMS)
        getRawBuffer()

    End Sub

    Sub getRawBuffer()
        ' Does nothing while disconnected, because the reply is the only way the random patch
        ' reaches the form.
        If Not frmMain.isConnected Then Return
        Dim syx As Byte()
        syx = getSyxfromString("F0 3E 16 00 00 7F 00 F7")
        Dim m As New MidiMsg
        m.LongMessage("syses", syx)
        m.Port = 1

        ' The reply handler is switched before the request is sent, so the dump goes to
        ' inComingRawBuffer. Remove-then-add keeps a single subscription.
        RemoveHandler syxMessage, AddressOf frmMain.incoming
        RemoveHandler syxMessage, AddressOf inComingRawBuffer
        AddHandler syxMessage, AddressOf inComingRawBuffer
        frmMain.AllNotesOff()
        SendMessage(m)
    End Sub

    Sub inComingRawBuffer(e As LongMsgReceivedEventArgs)
        Dim sysex As Byte()
        sysex = e.GetBytes()
        Dim m As New MidiMsg
        m.LongMessage(e.Message, sysex)
        ' Only a 137-byte message is treated as the dump. Other messages are ignored, and the
        ' handler stays attached until one arrives.
        If sysex.Count() = 137 Then

            Dim PT As New Patch
            PT.index = 1
            PT.Name = "Random"
            PT.Sysex = m
            fromPatch(PT)
            ' The handler detaches itself after one dump, so later sysex messages are not taken as
            ' random patches.
            RemoveHandler syxMessage, AddressOf inComingRawBuffer


        End If

    End Sub

    Private Sub frmEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' F5 randomizes and Escape closes, through the same handlers the buttons use.
        If e.KeyCode = Keys.F5 Then brandom_Click(sender, New EventArgs)
        If e.KeyCode = Keys.Escape Then Button5_Click(sender, New EventArgs)
    End Sub

    Private Sub kArp_Load_1(sender As Object, e As EventArgs) Handles kArp.Load

    End Sub
    Private Sub arpSave_Click(sender As Object, e As EventArgs) Handles arpSave.Click
        Dim PAT As New Patch
        ' buffer is snapshotted into a new patch named after the last loaded pattern.
        PAT.fromSyx(buffer.Clone())
        PAT.Name = loadedArp
        If Pulse.SaveArp(PAT) Then
            MsgBox("Arp Pattern Saved")
            ' The list is refreshed only while the loader is open on the pattern folder, entry 0
            ' of cmbArps, so a new file appears straight away.
            If arpLoader.Visible And cmbArps.SelectedIndex = 0 Then
                populateArps(ARPDIR)
            End If

        End If


    End Sub

    Private Sub ArpLoad_Click(sender As Object, e As EventArgs) Handles ArpLoad.Click
        arpLoader.Left = 0
        ' The loader panel is aligned to the left edge and toggled open or closed.
        arpLoader.Visible = Not arpLoader.Visible
    End Sub
    Sub closeArpPanel()
        arpLoader.Visible = False
    End Sub

    Public Sub populateArps(source As String)
        larp.Items.Clear()
        Dim BANKS As New DirectoryInfo(source)
        ' The pattern folder lists "*.arp" files and bank folders list "*.syx". The folder is kept
        ' in larp.Tag so loadArpPattern can build the full path.
        Dim Arps() As System.IO.FileInfo = BANKS.GetFiles(If(source = ARPDIR, "*.arp", "*.syx"))
        For Each fl As IO.FileInfo In Arps
            larp.Items.Add(fl.Name)

        Next

        larp.Tag = source
    End Sub

    Public Sub buildMenu()
        cmbArps.Items.Clear()
        ' Entry 0 stands for ARPDIR, and each later entry is a subfolder of appRoot\Banks.
        cmbArps.Items.Add(ARPITEM)
        For Each dir As String In System.IO.Directory.EnumerateDirectories(appRoot & "\Banks")
            cmbArps.Items.Add(System.IO.Path.GetFileName(dir))
        Next
        ' Moving from the -1 left by Clear to 0 raises SelectedIndexChanged, which fills the list
        ' from ARPDIR.
        cmbArps.SelectedIndex = 0
    End Sub

    Sub loadArpPattern()
        ' Returns without change when nothing is selected. Otherwise the file name becomes
        ' loadedArp, the name arpSave later gives the pattern.
        If larp.SelectedItems.Count < 1 Then Return
        loadedArp = larp.SelectedItems(0).Text
        fromArp(larp.Tag & "\" & larp.SelectedItems(0).Text)

    End Sub
    Private Sub larp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles larp.SelectedIndexChanged
        loadArpPattern()
    End Sub

    Private Sub larp_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles larp.ItemCheck


    End Sub

    Private Sub cmbArps_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbArps.SelectedIndexChanged
        ' Index 0 maps to ARPDIR; any other index maps to the bank folder of the same name.
        If cmbArps.SelectedIndex = 0 Then
            populateArps(ARPDIR)
        Else
            populateArps(appRoot & "\Banks\" & cmbArps.Items(cmbArps.SelectedIndex).ToString)
        End If
    End Sub

    Private Sub larp_Leave(sender As Object, e As EventArgs) Handles larp.Leave

    End Sub
End Class
