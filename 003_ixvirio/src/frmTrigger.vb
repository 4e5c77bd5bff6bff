' Edits one entry of the shared trigger map. On load the dialog takes the stored trigger and fills
' combo boxes for event type, channel, note and controller number, then writes the edited message
' back through SetTrigger. MIDI learn attaches incoming to the LearntMessage event, and a learnt
' message replaces the working message and refreshes the editor. The data byte lives in dMSB,
' which the note and CC lists mirror by index. initEditor must run before setEditor, because
' setEditor searches the value array that initEditor fills.
Imports System.Threading.Thread
Imports System
Imports ixvirio.mMisc
Imports ixvirio.MidiHelpers
Imports MidiServices



Partial Public Class frmTrigger



    ''' <summary>
    ''' Parallel to noteTypes index for index, so cmbMsg.SelectedIndex selects the matching enum
    ''' value.
    ''' </summary>
    Private NoteTypeValues() As Int32
    Private noteTypes As Array
    Private launchedInEditMode As Boolean = False
    Public LoadAsRecordReady As Boolean = False

    ''' <summary>
    ''' Working message; its data2 passes unchanged into the saved trigger.
    ''' </summary>
    Private msg As New MidiMsg


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SaveTrigger()
    End Sub

    Public Sub SaveTrigger()
        ' Learning is ended first so the event handler is detached before the form closes.
        If isRecording Then
            btnLearn.Text = "<< MIDI LEARN >>"
            btnLearn.BackColor = Color.Wheat
            btnLearn.ForeColor = Color.Crimson
            stopCurrentRecording()
        End If

        ' Channel is the combo index 0–15, so "Channel 10" saves as 9; data1 comes from dMSB; the
        ' event value is passed both as a byte and as Int32.
        Dim newTrigger As MidiMsg = New MidiMsg().shortMessage(CByte(NoteTypeValues(cmbMsg.SelectedIndex)), NoteTypeValues(cmbMsg.SelectedIndex), CByte(cmbChannel.SelectedIndex), Convert.ToByte(dMSB.Value), msg.data2, 1)

        ' When SetTrigger returns False the dialog stays open for correction.
        If frmMain.tMap.SetTrigger(_CurrentTrigger, newTrigger) Then
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        If isRecording Then
            btnLearn.Text = "<< MIDI LEARN >>"
            btnLearn.BackColor = Color.Wheat
            btnLearn.ForeColor = Color.Crimson
            stopCurrentRecording()
        End If

        Me.Close()

    End Sub


    Private Sub frmTrigger_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        msg = frmMain.tMap.getTrigger(_CurrentTrigger).Clone
        initEditor()
        setSelectors()
        setEditor()
        If LoadAsRecordReady Then
            ' Stopping first keeps incoming from being subscribed twice.
            If isRecording Then stopCurrentRecording()
            startCurrentRecording()
        End If
    End Sub


    Public Sub startCurrentRecording()
        frmMain.ForceOpen()
        AddHandler mMain.LearntMessage, New mMain.LearntMessageEventHandler(AddressOf incoming)
        StartLearning()
        btnLearn.Text = "Stop"
        btnLearn.BackColor = Color.Crimson
        btnLearn.ForeColor = Color.Wheat
    End Sub

    Public Sub stopCurrentRecording()
        ' A new delegate to the same method and instance compares equal, so this removes the
        ' subscription added when recording started.
        RemoveHandler mMain.LearntMessage, New mMain.LearntMessageEventHandler(AddressOf incoming)
        btnLearn.Text = "<< MIDI LEARN >>"
        btnLearn.BackColor = Color.Wheat
        btnLearn.ForeColor = Color.Crimson
        StopLearning()
    End Sub

    Public Sub initEditor()
        noteTypes = [Enum].GetNames(GetType(enumerations.MidiEvent))
        NoteTypeValues = [Enum].GetValues(GetType(enumerations.MidiEvent))
        Dim port As String()
        port = [Enum].GetNames(GetType(ixvirio.enumerations.outports))
        cmbMsg.Items.Clear()
        For Each m In noteTypes
            cmbMsg.Items.Add(m)
        Next

        cmbChannel.Items.Clear()
        ' Sixteen entries labelled 1–16; the index equals the zero-based channel number.
        For i = &H0 To &HF
            cmbChannel.Items.Add("Channel " & i + 1)
        Next

        cmbNote.Items.Clear()
        cmbCC.Items.Clear()
        ' 128 entries each, so an index is the note or controller number 0–127.
        For i = &H0 To &H7F
            cmbNote.Items.Add(i & ": " & getNote(i))
            cmbCC.Items.Add("CC#:" & i & " " & getCC(i))
        Next

        cmbChannel.SelectedIndex = 0
        cmbMsg.SelectedIndex = 0


        msgEditor.Enabled = True
    End Sub

    Public Sub setEditor()

        Dim idx As Int32 = Array.FindIndex(NoteTypeValues, Function(s) msg.EventType = s)
        cmbMsg.SelectedIndex = idx
        msgEditor.Enabled = True
        cmbChannel.SelectedIndex = msg.channel
        dMSB.Value = msg.data1
        setSelectors()

    End Sub

    Public Sub setSelectors()
        panelMSB.Visible = True
        pCC.Visible = False
        pNote.Visible = False
        cmbCC.Visible = True
        cmbNote.Visible = True

        ' Matched by enum name text, so every name containing NoteOn or NoteOff shows the note
        ' list.
        If cmbMsg.SelectedItem.ToString.Contains("NoteOn") Or cmbMsg.SelectedItem.ToString.Contains("NoteOff") Then
            pCC.Visible = False
            ' Setting the index raises cmbNote_SelectedValueChanged, which writes the same value
            ' back into dMSB.
            cmbNote.SelectedIndex = Convert.ToInt32(dMSB.Value)
            panelMSB.Visible = False
            pNote.Visible = True
        End If
        If cmbMsg.SelectedItem.ToString.Contains("ControlChange") Then
            pNote.Visible = False
            panelMSB.Visible = False
            pCC.Visible = True
            cmbCC.SelectedIndex = Convert.ToInt32(dMSB.Value)

        End If

    End Sub

    Private Sub cmbMsg_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMsg.SelectedValueChanged
        setSelectors()
    End Sub


    Private Sub btnLearn_Click(sender As Object, e As EventArgs) Handles btnLearn.Click
        If isRecording Then
            stopCurrentRecording()
        Else
            startCurrentRecording()

        End If

    End Sub

    Private Sub cmbCC_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCC.SelectedValueChanged
        ' Choosing the entry "CC#:7 …" sets the data byte to 7.
        dMSB.Value = cmbCC.SelectedIndex
    End Sub

    Private Sub cmbNote_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbNote.SelectedValueChanged
        dMSB.Value = cmbNote.SelectedIndex
    End Sub

    Public Delegate Sub SetLearnedCallback(ByVal e As MidiServices.ShortMsgReceivedEventArgs)

    ''' <summary>
    ''' A learnt message fills the editor and ends learning; with QuickLearn on it is saved at once.
    ''' </summary>
    Public Sub incoming(ByVal e As MidiServices.ShortMsgReceivedEventArgs)
        ' The event can arrive off the UI thread, so the call is reposted to the form's thread and
        ' this invocation returns.
        If InvokeRequired Then
            BeginInvoke(New SetLearnedCallback(AddressOf incoming), e)
            Exit Sub
        End If
        msg = toMidiMsg(e)
        stopCurrentRecording()
        setEditor()
        ' With AUTOLEARN set, the learnt message is saved at once, and the form closes if the map
        ' accepts it.
        If My.Settings.AUTOLEARN Then SaveTrigger()
    End Sub
End Class
