Public NotInheritable Class SystemMsgReceivedEventArgs
    Inherits EventArgs
    Implements ISystemMsg, IMidiMsg
    Dim _Ts As Integer
    Dim _Msg As Integer

    ''' <summary>
    ''' value1 is the whole packed value, and Msg reads its low byte, the status. For example,
    ''' &amp;H05F3 (song select 5) maps to SystemStatus &amp;HF3.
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
            Return CType(_Msg And &HFF, SystemStatus)
        End Get
    End Property
End Class
