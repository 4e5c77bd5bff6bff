' Stand-in for the Waldorf Pulse 2 synthesizer, for running the librarian without the device.
' It plays the device on the far side of one port pair of the winmm stand-in: it follows the file
' outN in WINMM_PORTS (what the librarian sends) and appends its answers to inN.
' It keeps 500 sound slots (NNN.syx, 000..499, in the folder it is given; a slot without a file
' holds the init sound) and an edit buffer, and answers identity requests, sound dump requests,
' sound dumps, sound parameter changes and bank select (CC 32) + program change.
' Usage: Pulse2.exe <sound folder> [port pair, default 0] [MIDI channel 1..16, default 1]
Module Program
    ''' <summary>The init sound's 128 parameters (pulse2-sound-format.md, section 2).</summary>
    Private ReadOnly INIT As Byte() = ("0 127 64 64 1 40 0 127 64 64 1 0 0 0 64 64 0 0 64 0 64 0 10 0 0 42 42 42 0 2 0 42 127 42 0 2 0 1 37 9 0 0 127 0 64 0 64 64 0 0 " &
        "64 0 100 64 2 70 0 0 64 10 0 64 0 0 64 0 0 64 0 0 64 0 0 64 0 0 64 0 10 10 10 0 0 0 0 3 3 6 64 64 50 50 50 50 50 50 50 50 50 50 50 50 50 50 50 50 15 13 0 0 0 0 1 " &
        "73 78 73 84 32 32 32 32 32 32 32 32 32 32 0").Split(" "c).Select(Function(s) CByte(s)).ToArray()

    Private folder As String
    Private ports As String
    Private pair As Integer
    Private channel As Integer
    Private editBuffer As Byte() = INIT.Clone()
    Private bank As Integer

    Sub Main(args As String())
        folder = If(args.Length > 0, args(0), "pulse2-sounds")
        pair = If(args.Length > 1, CInt(args(1)), 0)
        channel = If(args.Length > 2, CInt(args(2)) - 1, 0)
        ports = Environment.GetEnvironmentVariable("WINMM_PORTS")
        If String.IsNullOrEmpty(ports) Then ports = "/tmp/winmm-ports"
        Directory.CreateDirectory(folder)
        Directory.CreateDirectory(ports)
        Dim source As String = Path.Combine(ports, "out" & pair)
        Dim offset As Long = If(File.Exists(source), New FileInfo(source).Length, 0)
        Console.WriteLine("Pulse 2 stand-in: reading " & source & ", answering on in" & pair & ", sounds in " & Path.GetFullPath(folder))
        Dim sysexBytes As List(Of Byte) = Nothing
        Dim data As New List(Of Byte)
        Dim status As Byte = 0
        Do
            Dim size As Long = If(File.Exists(source), New FileInfo(source).Length, 0)
            If size < offset Then offset = size
            If size > offset Then
                Dim bytes As Byte()
                Using f As New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    f.Seek(offset, SeekOrigin.Begin)
                    bytes = New Byte(CInt(size - offset) - 1) {}
                    f.Read(bytes, 0, bytes.Length)
                End Using
                offset = size
                For Each b As Byte In bytes
                    If b >= &HF8 Then Continue For
                    If b = &HF0 Then
                        sysexBytes = New List(Of Byte) From {b}
                    ElseIf sysexBytes IsNot Nothing Then
                        sysexBytes.Add(b)
                        If b = &HF7 Then
                            Sysex(sysexBytes.ToArray())
                            sysexBytes = Nothing
                        End If
                    ElseIf b >= &H80 Then
                        status = If(b < &HF0, b, CByte(0))
                        data.Clear()
                    ElseIf status <> 0 Then
                        data.Add(b)
                        If data.Count = If((status And &HE0) = &HC0, 1, 2) Then
                            ShortMessage(status, data.ToArray())
                            data.Clear()
                        End If
                    End If
                Next
            End If
            Threading.Thread.Sleep(2)
        Loop
    End Sub

    Private Sub Answer(ParamArray b As Byte())
        Using f As New FileStream(Path.Combine(ports, "in" & pair), FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
            f.Write(b, 0, b.Length)
        End Using
    End Sub

    Private Function SlotFile(n As Integer) As String
        Return Path.Combine(folder, n.ToString("000") & ".syx")
    End Function

    ''' <summary>A slot's 128 parameters, from its file or the init sound.</summary>
    Private Function Slot(n As Integer) As Byte()
        If File.Exists(SlotFile(n)) Then
            Dim d As Byte() = File.ReadAllBytes(SlotFile(n))
            If d.Length = 137 Then Return d.Skip(7).Take(128).ToArray()
        End If
        Return INIT.Clone()
    End Function

    Private Function Dump(dev As Byte, bnk As Byte, snd As Byte, data As Byte()) As Byte()
        Dim d As New List(Of Byte) From {&HF0, &H3E, &H16, dev, &H10, bnk, snd}
        d.AddRange(data)
        d.Add(CByte(d.Skip(1).Sum(Function(x) CInt(x)) And &H7F))
        d.Add(&HF7)
        Return d.ToArray()
    End Function

    Private Sub Sysex(m As Byte())
        If m.Length = 6 AndAlso m(1) = &H7E AndAlso m(3) = 6 AndAlso m(4) = 1 Then
            ' The family, member and version bytes in this identity reply are constants in this
            ' stub, whereas a device answering the standard MIDI identity request reports its own.
            Answer(&HF0, &H7E, m(2), 6, 2, &H3E, &H16, 0, 0, 0, 1, 2, 0, &HF7)
            Console.WriteLine("identity request: answered")
            Return
        End If
        If m.Length < 8 OrElse m(1) <> &H3E OrElse m(2) <> &H16 Then Return
        Dim dev As Byte = m(3)
        Select Case m(4)
            Case &H0
                If m(5) = &H7F Then
                    Answer(Dump(dev, &H7F, 0, editBuffer))
                    Console.WriteLine("dump request: edit buffer")
                ElseIf m(5) * 128 + m(6) < 500 Then
                    Dim n As Integer = m(5) * 128 + m(6)
                    Answer(Dump(dev, m(5), m(6), Slot(n)))
                    Console.WriteLine("dump request: sound " & n)
                End If
            Case &H10
                If m.Length <> 137 Then Return
                Dim data As Byte() = m.Skip(7).Take(128).ToArray()
                If m(5) = &H7F Then
                    editBuffer = data
                    Console.WriteLine("sound dump: edit buffer " & Name(data))
                ElseIf m(5) * 128 + m(6) < 500 Then
                    Dim n As Integer = m(5) * 128 + m(6)
                    File.WriteAllBytes(SlotFile(n), Dump(dev, m(5), m(6), data))
                    Console.WriteLine("sound dump: stored sound " & n & " " & Name(data))
                End If
            Case &H20
                If m(5) < 128 Then
                    editBuffer(m(5)) = m(6)
                    Console.WriteLine("parameter " & m(5) & " = " & m(6))
                End If
        End Select
    End Sub

    Private Sub ShortMessage(status As Byte, d As Byte())
        If (status And &HF) <> channel Then Return
        If (status And &HF0) = &HB0 AndAlso d(0) = 32 Then
            bank = d(1)
        ElseIf (status And &HF0) = &HC0 AndAlso bank * 100 + d(0) < 500 Then
            editBuffer = Slot(bank * 100 + d(0))
            Console.WriteLine("program change: sound " & (bank * 100 + d(0)) & " " & Name(editBuffer))
        End If
    End Sub

    Private Function Name(data As Byte()) As String
        Return Text.Encoding.ASCII.GetString(data, 113, 14).Trim()
    End Function
End Module
