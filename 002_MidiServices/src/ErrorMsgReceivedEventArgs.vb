''' <summary>
''' Event data for a failed MIDI call. It keeps the raw result code and the device direction, and
''' exposes the code as MidiErrorValues. Description is built on every read by asking SystemInfo for
''' the error text that matches the direction.
''' </summary>
Public NotInheritable Class ErrorMsgReceivedEventArgs
    Inherits EventArgs
    Implements IMidiErrorMsg

    Private _Code As Integer
    Private _DevType As MidiDeviceType

    Sub New(code As Integer, deviceType As MidiDeviceType)
        _Code = code
        _DevType = deviceType
    End Sub

    Public ReadOnly Property Code() As MidiErrorValues Implements IMidiErrorMsg.Code
        Get
            Return CType(_Code, MidiErrorValues)
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IMidiErrorMsg.Description
        Get
            Return GetErrDescription(_Code, _DevType)
        End Get
    End Property

    Public ReadOnly Property DeviceType() As MidiDeviceType Implements IMidiErrorMsg.DeviceType
        Get
            Return _DevType
        End Get
    End Property

    Private Shared Function GetErrDescription(code As Integer, devType As MidiDeviceType) As String
        Dim description As String
        ' Output uses the output error text, and every other direction, Input included, uses the
        ' input error text.
        If devType = MidiDeviceType.Output Then
            description = SystemInfo.GetOutputErrorString(code)
        Else
            description = SystemInfo.GetInputErrorString(code)
        End If
        Return description
    End Function
End Class
