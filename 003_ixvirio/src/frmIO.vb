Imports MidiServices

''' <summary>
''' MIDI setup: the Pulse 2's port pair and channel, the second input and output, thru and clock.
''' </summary>
Public Class frmIO

    ''' <summary>
    ''' The dialog is refilled from the current globals and settings each time it becomes visible,
    ''' so choices left by a Cancel are dropped. Hiding the dialog changes nothing.
    ''' </summary>
    Private Sub frmIO_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        fillPorts(cmbIn1, SystemInfo.MidiInputDevNames, midiInID)
        fillPorts(cmbIn2, SystemInfo.MidiInputDevNames, midiIn2ID)
        fillPorts(cmbOut1, SystemInfo.MidiOutputDevNames, midiOUT1ID)
        fillPorts(cmbOut2, SystemInfo.MidiOutputDevNames, midiOUT2ID)
        cmbChannel.Items.Clear()
        For i As Integer = 1 To 16
            cmbChannel.Items.Add("Channel " & i)
        Next
        ' pulseChannel is a 0-based index: item 0 reads "Channel 1", so MIDI channel 16 is stored
        ' as 15.
        cmbChannel.SelectedIndex = pulseChannel
        cbxIn2.Checked = My.Settings.IN2ENABLED
        cbxOut2.Checked = My.Settings.OUT2ENABLED
        cbxThru1.Checked = My.Settings.THRU1
        cbxThru2.Checked = My.Settings.THRU2
        cbxClock.Checked = My.Settings.CLOCKENABLED
    End Sub

    ''' <summary>
    ''' The port lists are Nothing when the system has no such device.
    ''' </summary>
    Private Sub fillPorts(c As ComboBox, names As Specialized.StringCollection, id As Integer)
        c.Items.Clear()
        If names Is Nothing Then Return
        For Each n As String In names
            c.Items.Add(n)
        Next
        ' An id outside the list falls back to the first port; for example, a stored id of 5 with
        ' three ports listed selects index 0.
        If id >= 0 And id < c.Items.Count Then c.SelectedIndex = id Else c.SelectedIndex = 0
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' An empty combo box gives -1 here, which fillPorts later turns into index 0.
        midiInID = cmbIn1.SelectedIndex
        midiIn2ID = cmbIn2.SelectedIndex
        midiOUT1ID = cmbOut1.SelectedIndex
        midiOUT2ID = cmbOut2.SelectedIndex
        pulseChannel = cmbChannel.SelectedIndex
        ' The globals are updated first and then copied into the settings, so Save persists them
        ' for the next start.
        My.Settings.INPORT = midiInID
        My.Settings.IN2PORT = midiIn2ID
        My.Settings.OUT1PORT = midiOUT1ID
        My.Settings.OUT2PORT = midiOUT2ID
        My.Settings.PULSECHANNEL = pulseChannel
        My.Settings.IN2ENABLED = cbxIn2.Checked
        My.Settings.OUT2ENABLED = cbxOut2.Checked
        My.Settings.THRU1 = cbxThru1.Checked
        My.Settings.THRU2 = cbxThru2.Checked
        My.Settings.CLOCKENABLED = cbxClock.Checked
        My.Settings.Save()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Nothing is written back, so the next showing reloads the earlier values.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
