' Carries one short MIDI message, received as a packed integer, plus its timestamp. Status, the
' data bytes, the channel and the event kind are all read from the one stored unionMsg. The
' setters write into that same unionMsg, so later reads see the changed bytes.
Option Explicit On
Option Strict On

''' <summary>
''' Short midi message eventargs class.
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class ShortMsgReceivedEventArgs
    Inherits EventArgs
    Implements IShortMsg, IMidiMsg

    Private uMsg As unionMsg
    Private Ts As Integer
    Sub New(value1 As Integer, value2 As Integer)
        ' Only the packed value is set here; the byte properties take their parts from the same
        ' unionMsg.
        uMsg.dwData = value1
        Me.Ts = value2
    End Sub
    Public ReadOnly Property Timestamp As Integer Implements IMidiMsg.Timestamp
        Get
            Return Ts
        End Get
    End Property

    Public ReadOnly Property Channel As MidiChannel Implements IShortMsg.Channel
        Get
            ' Channel is the low nibble of the status, so status &H93 gives 3, while MsgEvent
            ' takes the high nibble, &H90.
            Return CType(Status And &HF, MidiChannel)
        End Get
    End Property

    Public Property Data1 As Byte Implements IShortMsg.Data1
        Get
            Return uMsg.bData1
        End Get
        Set(value As Byte)
            uMsg.bData1 = value
        End Set
    End Property

    Public Property Data2 As Byte Implements IShortMsg.Data2
        Get
            Return uMsg.bData2
        End Get
        Set(value As Byte)
            uMsg.bData2 = value
        End Set
    End Property

    Public ReadOnly Property MsgEvent As MidiEvent Implements IShortMsg.MsgEvent
        Get
            Return CType(Status And &HF0, MidiEvent)
        End Get
    End Property

    Public Property Status As Byte Implements IShortMsg.Status
        Get

            Return uMsg.bStatus
        End Get
        Set(value As Byte)
            uMsg.bStatus = value
        End Set
    End Property


    Public Function ToInt16() As Short Implements IShortMsg.ToInt16
        Return uMsg.ParamL
    End Function
    Public Function ToInt32() As Integer Implements IShortMsg.ToInt32
        Return uMsg.dwData
    End Function

End Class
