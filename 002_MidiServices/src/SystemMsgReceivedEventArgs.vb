Public NotInheritable Class SystemMsgReceivedEventArgs
    Inherits EventArgs
    Implements ISystemMsg, IMidiMsg
    Dim _Ts As Integer
    Dim _Msg As Integer

    ''' <summary>
    ''' value1 is the whole packed value, so Msg casts it including any data bytes. For example,
    ''' &amp;HF8 maps to SystemStatus &amp;HF8.
    ''' </summary>
    Sub New(value1 As Integer, value2 As Integer)
        _Msg = value1
        _Ts = value2
    End Sub

    Public ReadOnly Property Timestamp As Integer Implements IMidiMsg.Timestamp
        Get
            Return _Ts
        End Get
    End Property

    Public ReadOnly Property Msg As SystemStatus Implements ISystemMsg.Msg
        Get
            Return CType(_Msg, SystemStatus)
        End Get
    End Property
End Class
