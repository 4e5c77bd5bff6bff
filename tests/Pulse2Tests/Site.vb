''' <summary>
''' The Patch Central stand-in (stubs/patchcentral), run on the address the program's HOMEPAGE names.
''' </summary>
Public Module Site
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "p2site-" & Process.GetCurrentProcess().Id)
    Private proc As Process

    Public Sub Start(version As String)
        [Stop]()
        Dim exe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "patchcentral", "bin", "Debug", "net48", "PatchCentral.exe"))
        proc = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & Folder & """ 8642 " & version) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() [Stop]()
        Assert.True(Ui.WaitFor(Function() Fetch("version.txt") = version, 10000))
    End Sub

    Public Sub [Stop]()
        If proc IsNot Nothing AndAlso Not proc.HasExited Then proc.Kill()
        proc?.WaitForExit()
    End Sub

    ''' <summary>A page of the site, or Nothing when it cannot be reached.</summary>
    Public Function Fetch(page As String) As String
        Try
            Using w As New Net.WebClient
                Return w.DownloadString("http://localhost:8642/" & page)
            End Using
        Catch ex As Net.WebException
            Return Nothing
        End Try
    End Function
End Module
