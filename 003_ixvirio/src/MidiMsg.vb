''' <summary>
''' Holds one MIDI message as a short message (status, event type, channel, two data bytes, port), a
''' long message (text plus byte buffer) or a system message (one value), tagged by _type.
''' shortMessage, LongMessage and SystemMessage set the tag and fields on the same instance and
''' return it for chaining. ToString writes the active shape as comma-separated text led by its tag
''' name. strToMessage parses that text back, and clone replays the matching setter on a new
''' instance.
''' </summary>
<Serializable()> _
Public Class MidiMsg
    Public _status As Byte = 0
    Public _channel As Byte = 0
    Public _data1 As Byte = 0
    Public _data2 As Byte = 0
    Public _longMessage As String
    Public _longMessageBuffer As Byte()
    Public _type As messagetype = messagetype.shortmessage
    ''' <summary>
    ''' Declared as messagetype yet used to carry the raw system message value, cast in and out as a
    ''' number by SystemMessage, getSystemMessage and ToString.
    ''' </summary>
    Public _sysmessage As messagetype
    Public _eventtype As Integer = 0
    Public Property Port As Integer


    ''' <summary>
    ''' Port defaults to 1, the same port strToMessage falls back to when the port field is absent
    ''' or unreadable.
    ''' </summary>
    Public Sub New()
        Port = 1
        Me._status = 0
        Me._data1 = 0
        Me._data2 = 0
        Me._channel = 0
        Me._type = messagetype.shortmessage
        _eventtype = 0
    End Sub
    ReadOnly Property status As Byte
        Get
            Return _status
        End Get
    End Property
    ReadOnly Property channel As Byte
        Get
            Return _channel
        End Get

    End Property
    ReadOnly Property data1 As Byte
        Get
            Return _data1
        End Get

    End Property
    ReadOnly Property data2 As Byte
        Get
            Return _data2
        End Get

    End Property
    ReadOnly Property type As MidiMsg.messagetype
        Get
            Return _type
        End Get
    End Property
    ReadOnly Property EventType As Integer
        Get
            Return _eventtype
        End Get
    End Property
    ReadOnly Property getLongMessageString() As String
        Get
            Return _longMessage

        End Get
    End Property
    ReadOnly Property getLongMessageData() As Byte()
        Get
            Return _longMessageBuffer

        End Get
    End Property
    ReadOnly Property getSystemMessage As Integer
        Get
            Return _sysmessage
        End Get
    End Property
    Public Function shortMessage(status As Byte, MidieventType As Integer, _
                                 ByVal channel As Byte, _
                                 ByVal data1 As Byte, _
                                 ByVal data2 As Byte, Optional outputport As Integer = 1) As MidiMsg


        Me._type = messagetype.shortmessage
        Me._status = status
        Me._channel = channel
        Me._data1 = data1
        Me._data2 = data2
        _eventtype = MidieventType
        Me.Port = outputport
        Return Me
    End Function
    Public Function LongMessage(message As String, buffer As Byte()) As MidiMsg
        Me._type = messagetype.longmessage
        _longMessage = message
        _longMessageBuffer = buffer
        Return Me
    End Function

    Public Function SystemMessage(msg As Byte) As MidiMsg
        Me._type = messagetype.systemmessage
        _sysmessage = msg
        Return Me
    End Function

    ''' <summary>
    ''' Example: status 144, event type 0, channel 1, data 60 and 100 on port 1 yields
    ''' shortmessage,144,0,1,60,100,1, which strToMessage reads back field by field.
    ''' </summary>
    Public Overrides Function ToString() As String
        Select Case _type
            Case messagetype.shortmessage
                Return "shortmessage," & CSng(_status) & "," & _eventtype & "," & CSng(_channel) & "," & CSng(_data1) & "," & CSng(_data2) & "," & Port
            Case messagetype.longmessage
                Return "longmessage," & _longMessage & "," & String.Join(Of Byte)(",", _longMessageBuffer)
            Case messagetype.systemmessage
                Return "systemmessage," & CSng(_sysmessage)
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Overwrites this instance rather than making a new one and returns it, or returns Nothing for
    ''' an unknown tag; fields outside the parsed shape keep their earlier values.
    ''' </summary>
    Public Function strToMessage(str As String) As MidiMsg
        Dim r() As String = str.Split(CChar(","))
        If r.Length < 2 Then
            ' Makes no sense to have a message without at least two parts. 
            Throw New Exception("Bad String Message")
        End If
        Select Case r(0).Trim()
            Case "shortmessage"
                _type = MidiMsg.messagetype.shortmessage
                ' Fields 1 to 5 are required here; a missing or non-numeric one throws out of the
                ' method.
                _status = CByte(r(1))
                _eventtype = CInt(r(2))
                _channel = CByte(r(3))
                _data1 = CByte(r(4))
                _data2 = CByte(r(5))
                ' Port is optional: a missing seventh field or a value outside 0 to 255 is caught
                ' and becomes 1.
                Try
                    Port = CByte(r(6))
                Catch ex As Exception
                    Port = 1
                End Try
                Return Me
            Case "longmessage"
                _type = MidiMsg.messagetype.longmessage
                ' The text sits between the first two commas, so it must not itself contain a
                ' comma or the byte fields would shift.
                _longMessage = r(1)
                ' Upper bound r.Length - 3 gives one slot per byte field: longmessage,abc,240,247
                ' has 4 parts and yields 2 bytes.
                ReDim _longMessageBuffer(r.Length - 3)
                For k As Integer = 2 To r.Length - 1
                    _longMessageBuffer(k - 2) = CByte(CSng((r(k))))
                Next

                Return Me
            Case "systemmessage"
                _type = MidiMsg.messagetype.systemmessage
                _sysmessage = CType(CInt(r(1)), messagetype)
                Return Me
            Case Else
                Return Nothing

        End Select

    End Function
    Public Sub setChannel(channel As Byte)
        _channel = channel
    End Sub
    ''' <summary>
    ''' A long message clone shares the same buffer array, so changing its bytes affects both.
    ''' </summary>
    Public Function clone() As MidiMsg
        Dim me2 As MidiMsg = New MidiMsg
        If Me._type = messagetype.shortmessage Then
            me2.shortMessage(Me._status, _eventtype, Me._channel, Me._data1, Me._data2, Port)
        ElseIf Me._type = messagetype.longmessage Then
            me2.LongMessage(Me._longMessage, Me._longMessageBuffer)
        ElseIf Me._type = messagetype.systemmessage Then
            me2.SystemMessage(CByte(Me._sysmessage))
        End If
        Return me2
    End Function
    Public Enum messagetype As Integer
        shortmessage = 0
        longmessage = 1
        systemmessage = 2
    End Enum

End Class
