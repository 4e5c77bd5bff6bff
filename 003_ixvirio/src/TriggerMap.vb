Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable()>
Public Class TriggerMap
#Region "properties"
    Private _triggers(0 To 498) As MidiMsg
    Private _currentPath As String = ""
    Private _fileName As String = ""

    Public Event Triggered(index As Integer)


#End Region
#Region "constructors"
    Public Sub New(ByVal mappath As String, ByVal fileName As String)
        _currentPath = mappath
        _fileName = fileName
        For n = 0 To Me._triggers.Length - 1
            Me._triggers(n) = New MidiMsg
        Next
    End Sub

#End Region

#Region "methods"

    ''' <summary>
    ''' Sets a Trigger on the map
    ''' </summary>
    ''' <param name="index">index of the control sender</param>
    ''' <param name="m">midi message</param>
    ''' <returns>boolean if assignment or removal succeeded</returns>
    ''' <remarks>method return expects bool to activate an led, not changing trigger messages</remarks>
    Public Function SetTrigger(ByVal index As Integer, ByVal m As MidiMsg) As Boolean
        'if trigger succeeds return true, otherwise false
        Dim success As Boolean = False

        'make sure that the message is not already assigned to same or different control
        Dim test As Integer = isTriggered(m, index)
        If test <> -1 Then
            'message exists, check to see if on same control index
            If test = index Then
                Return True
            Else
                If MsgBox("Another Location Already has this Midi Trigger Assigned," & vbCrLf &
                              "Reassign to Current Patch?", vbYesNo, "Confirm Trigger Assignment") = vbYes Then
                    'delete old message
                    Me._triggers(test) = New MidiMsg
                    success = True
                End If
            End If
        Else
            success = True
        End If

        If success Then
            Me._triggers(index) = m.clone
        End If

        Return success

    End Function

    ''' <summary>
    ''' determines if a midimessage is assigned as a trigger
    ''' </summary>
    ''' <param name="m">The MidiMsg being tested</param>
    ''' <param name="currentIndex">optional param which will pass its index to the
    ''' isTriggered function meaning that index will not be tested for a match
    ''' it is used with the settrigger function, to avoid having to remove old value before reassigning</param>
    ''' <returns>integer, -1 if not found, 0 or greater if found at index</returns>
    Private Function isTriggered(ByVal m As MidiMsg, Optional ByVal currentIndex As Integer = -1) As Integer
        For n = 0 To Me._triggers.Length - 1
            If n = currentIndex Then
                Continue For
            End If
            Dim test As MidiMsg = Me._triggers(n)
            If test.channel = m.channel And test.data1 = m.data1 And
              test.EventType = m.EventType And test.EventType <> 0 And test.data1 <> 0 Then
                Return n
            End If
        Next
        Return -1
    End Function
    Public Sub HandleMidiEvent(ByVal m As MidiMsg)
        Dim match As Integer = isTriggered(m)
        If match = -1 Then Return

        'special filter added to catch controls with both 0 and 127 values
        'otherwise button will trigger twice on keyboard press
        If m.EventType = MidiEvent.ControlChange Then
            If m.data2 <> 127 And m.data2 <> 0 Then Return
        End If
        RaiseEvent Triggered(match)
    End Sub

    Public Sub LoadFromFile(ByVal f As String)
        _currentPath = Path.GetDirectoryName(f)
        _fileName = Path.GetFileName(f)
        Dim byteArray() As Byte = My.Computer.FileSystem.ReadAllBytes(f)
        Dim deserializer As New BinaryFormatter With {.Binder = New TriggerBinder}
        _triggers = deserializer.Deserialize(New MemoryStream(byteArray))
    End Sub

    Public Sub SaveToFile(ByVal f As String)
        _currentPath = Path.GetDirectoryName(f)
        _fileName = Path.GetFileName(f)
        Using binwrtr As New BinaryWriter(File.Create(f))
            binwrtr.Write(serialize(_triggers))
        End Using
    End Sub
    ''' <summary>
    ''' A map file holds only the trigger messages, so any other type in it is refused.
    ''' </summary>
    Private Class TriggerBinder
        Inherits SerializationBinder
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            For Each t As Type In {GetType(MidiMsg()), GetType(MidiMsg), GetType(MidiMsg.messagetype)}
                If t.FullName = typeName Then Return t
            Next
            Throw New SerializationException("Not a trigger map type: " & typeName)
        End Function
    End Class
    Private Function serialize(ByVal map() As MidiMsg) As Byte()

        Using objMemoryStream As New MemoryStream()
            Dim objBinaryFormatter As New BinaryFormatter()
            Try
                objBinaryFormatter.Serialize(objMemoryStream, map)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try

            Return objMemoryStream.ToArray

        End Using

    End Function

#End Region

#Region "CTL-side methods"

    Friend Function isTrigger(m As MidiMsg) As Boolean
        Return isTriggered(m) > -1
    End Function

    Friend Function getTrigger(v As Integer) As MidiMsg
        Return _triggers(v)
    End Function

    Friend Function isTriggeredIndex(index As Integer) As Boolean
        Return Me._triggers(index).EventType <> 0 And Me._triggers(index).status <> 0
    End Function

    Friend Function getTriggerText(index As Integer) As String
        Return MidiHelpers.getUFmessageSmall(Me._triggers(index))
    End Function

#End Region

End Class
