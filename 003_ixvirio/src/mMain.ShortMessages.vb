Imports MidiServices

Partial Module mMain
    ''' <summary>
    ''' Input 2's short messages: learnt while a trigger is being learned, otherwise passed on.
    ''' </summary>
    Public Sub shortMessageHandler(ByVal sender As Object, ByVal e As ShortMsgReceivedEventArgs)
        If isRecording Then
            RaiseEvent LearntMessage(e)
        Else
            RaiseEvent onMessage(e)
        End If
    End Sub

    ''' <summary>
    ''' Input 1's short messages, from the Pulse 2.
    ''' </summary>
    Public Sub pulseShortMessageHandler(ByVal sender As Object, ByVal e As ShortMsgReceivedEventArgs)
        RaiseEvent onPulseShortMessage(e)
    End Sub
End Module
