''' <summary>
''' One row of the Pulse 2 CC map: the editor control it moves, its controller number, its
''' randomizer group and the range of values it takes.
''' </summary>
Public Structure CCITEM
    Public Title As String
    Public CC As Integer
    Public Group As String
    Public Min As Integer
    Public Max As Integer

    ''' <summary>
    ''' A random value within the item's range, both ends included.
    ''' </summary>
    Public Function getNewValue() As Integer
        Return Min + CInt(Math.Floor(Rnd() * (Max - Min + 1)))
    End Function
End Structure

''' <summary>
''' The Pulse 2 CC map, read from the MIDICC resource: one row per line, "Title,CC,Group,Min,Max".
''' </summary>
Public Class CCS
    Private items As New List(Of CCITEM)

    Public Sub New()
        For Each line As String In Split(My.Resources.MIDICC, vbLf)
            Dim f() As String = Split(Trim(line).Trim(vbCr), ",")
            If f.Length < 5 Then Continue For
            items.Add(New CCITEM With {.Title = f(0), .CC = CInt(f(1)), .Group = f(2), .Min = CInt(f(3)), .Max = CInt(f(4))})
        Next
    End Sub

    ''' <summary>
    ''' The items of one randomizer group (PITCH, OSC, MOD, EGA, EGF, VCA, VCF, LFO, GLIDE).
    ''' </summary>
    Public Function getItems(groupKey As String) As List(Of CCITEM)
        Return items.Where(Function(i) i.Group = groupKey).ToList()
    End Function

    ''' <summary>
    ''' The first item mapped to a controller; an empty item (Title Nothing) when none is.
    ''' </summary>
    Public Function getItembyCC(cc As Integer) As CCITEM
        Return items.FirstOrDefault(Function(i) i.CC = cc)
    End Function
End Class
