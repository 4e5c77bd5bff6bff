''' <summary>
''' Shared enums: MIDI status values with the channel nibble zeroed, output port choices where BOTH
''' (3) equals PORT1 plus PORT2, and learning modes.
''' </summary>
Module enumerations
    Public Enum MidiEvent
        None = &H0
        NoteOff = &H80
        NoteOn = &H90
        KeyPressure = &HA0
        ControlChange = &HB0
        ProgramChange = &HC0
        ChannelPressure = &HD0
        PitchBend = &HE0
        System = &HF0
    End Enum

    Public Enum outports
        PORT1 = 1
        PORT2 = 2
        BOTH = 3
    End Enum


    Public Enum LearningModes
        SingleMessage
        MultipleMessage
        None
    End Enum
End Module
