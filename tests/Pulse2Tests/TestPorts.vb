<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The stand-in winmm's port folder for this test run, and helpers to read and write its files.
''' </summary>
Public Module TestPorts
    Public ReadOnly Folder As String = MakeFolder()

    Private Function MakeFolder() As String
        Dim f As String = Path.Combine(Path.GetTempPath(), "p2ports-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(f)
        Environment.SetEnvironmentVariable("WINMM_PORTS", f)
        Return f
    End Function

    Public Function PortBytes(name As String) As Byte()
        Dim p As String = Path.Combine(Folder, name)
        If Not File.Exists(p) Then Return New Byte() {}
        Return File.ReadAllBytes(p)
    End Function

    ''' <summary>The bytes written to a port file since a length read before.</summary>
    Public Function BytesSince(name As String, start As Integer) As Byte()
        Return PortBytes(name).Skip(start).ToArray()
    End Function

    Public Sub AppendPort(name As String, ParamArray b As Byte())
        Using f As New FileStream(Path.Combine(Folder, name), FileMode.Append)
            f.Write(b, 0, b.Length)
        End Using
    End Sub
End Module
