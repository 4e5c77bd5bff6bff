''' <summary>
''' The Pulse 2 stand-in (stubs/pulse2), run on the test's ports with a sound folder of its own.
''' </summary>
Public Module Synth
    Public ReadOnly Sounds As String = Path.Combine(Path.GetTempPath(), "p2sounds-" & Process.GetCurrentProcess().Id)
    Private proc As Process

    Public Sub Start()
        If proc IsNot Nothing AndAlso Not proc.HasExited Then Return
        Directory.CreateDirectory(Sounds)
        Dim lines As Integer = Log.Count
        Dim exe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "pulse2", "bin", "Debug", "net48", "Pulse2.exe"))
        Dim info As New ProcessStartInfo("mono", """" & exe & """ """ & Sounds & """ 0") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("WINMM_PORTS") = TestPorts.Folder
        proc = Process.Start(info)
        AddHandler proc.OutputDataReceived, Sub(s, e)
                                                 SyncLock Log
                                                     If e.Data IsNot Nothing Then Log.Add(e.Data)
                                                 End SyncLock
                                             End Sub
        proc.BeginOutputReadLine()
        Ui.WaitFor(Function() Log.Count > lines)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() [Stop]()
    End Sub

    Public Sub [Stop]()
        If proc IsNot Nothing AndAlso Not proc.HasExited Then proc.Kill()
        proc?.WaitForExit()
    End Sub

    ''' <summary>The lines the stand-in printed, one per message it answered.</summary>
    Public ReadOnly Log As New List(Of String)

    Public Function Said(text As String) As Boolean
        SyncLock Log
            Return Log.Any(Function(l) l.Contains(text))
        End SyncLock
    End Function

    ''' <summary>Stores a sound in one of the stand-in's slots, as a file of its folder.</summary>
    Public Sub Store(slot As Integer, sound As Byte())
        Directory.CreateDirectory(Sounds)
        File.WriteAllBytes(Path.Combine(Sounds, slot.ToString("000") & ".syx"), sound)
    End Sub
End Module
