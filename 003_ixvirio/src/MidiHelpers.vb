Imports MidiServices

''' <summary>
''' Names and short texts of MIDI messages, for the trigger editor and the pads.
''' </summary>
Module MidiHelpers
    Private NOTENAMES() As String = Split("C,C#,D,D#,E,F,F#,G,G#,A,A#,B", ",")
    Private CCNAMES() As String = Split(My.Resources.CCLIST.Replace(vbCr, ""), vbLf)

    ''' <summary>
    ''' The note name of a note number, 60 being C4.
    ''' </summary>
    Function getNote(i As Integer) As String
        Return NOTENAMES(i Mod 12) & (i \ 12 - 1)
    End Function

    ''' <summary>
    ''' The controller name of a CC number, from the CCLIST resource.
    ''' </summary>
    Function getCC(i As Integer) As String
        Return CCNAMES(i)
    End Function

    ''' <summary>
    ''' A short text for a trigger, drawn in small type on its pad, e.g. "CH1 NOTE C4".
    ''' </summary>
    Function getUFmessageSmall(m As MidiMsg) As String
        Dim ch As String = "CH" & (m.channel + 1) & " "
        Select Case m.EventType
            Case enumerations.MidiEvent.NoteOn, enumerations.MidiEvent.NoteOff
                Return ch & "NOTE " & getNote(m.data1)
            Case enumerations.MidiEvent.ControlChange
                Return ch & "CC " & m.data1
            Case Else
                Return ch & [Enum].GetName(GetType(enumerations.MidiEvent), m.EventType) & " " & m.data1
        End Select
    End Function

    ''' <summary>
    ''' A short message as received, as a MidiMsg: the event type is the status' high nibble and the
    ''' channel its low nibble.
    ''' </summary>
    Function toMidiMsg(e As ShortMsgReceivedEventArgs) As MidiMsg
        Return New MidiMsg().shortMessage(e.Status, e.Status And &HF0, e.Status And &HF, e.Data1, e.Data2, 1)
    End Function
End Module
