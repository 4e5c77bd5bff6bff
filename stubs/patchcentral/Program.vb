' Stand-in for the Patch Central web site, for running the librarian without the maker's site.
' A small HTTP server on this machine (the address the librarian's HOMEPAGE resource names):
'   GET  /             the page of shared patches, each with a preview link that calls
'                      window.external.patchPreview('<base64>') and the text HOMEROOT#SYXTOKEN<base64>
'                      to drag onto a pad
'   GET  /version.txt  the version text that Check for Updates compares with the program's version
'   GET  /help         the help page
'   POST /share        a shared patch (name, category, email, patch as base64), kept in the folder
' Usage: PatchCentral.exe <folder> [port, default 8642] [version, default 1.0.0]
Imports System.Net

Module Program
    Private folder As String
    Private root As String
    Private version As String

    Sub Main(args As String())
        folder = If(args.Length > 0, args(0), "patchcentral")
        Dim port As String = If(args.Length > 1, args(1), "8642")
        version = If(args.Length > 2, args(2), "1.0.0")
        root = "http://localhost:" & port & "/"
        Directory.CreateDirectory(folder)
        Dim listener As New HttpListener
        listener.Prefixes.Add(root)
        listener.Start()
        Console.WriteLine("Patch Central stand-in on " & root & ", shared patches in " & Path.GetFullPath(folder))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Handle(context)
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Reply(context As HttpListenerContext, status As Integer, type As String, body As String)
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
        context.Response.StatusCode = status
        context.Response.ContentType = type & "; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Sub Handle(context As HttpListenerContext)
        Dim request = context.Request
        Dim page As String = request.Url.AbsolutePath
        Console.WriteLine(request.HttpMethod & " " & page)
        If request.HttpMethod = "POST" AndAlso page = "/share" Then
            Dim form As Specialized.NameValueCollection
            Using reader As New StreamReader(request.InputStream, request.ContentEncoding)
                form = Web.HttpUtility.ParseQueryString(reader.ReadToEnd())
            End Using
            Dim patch As Byte()
            Try
                patch = Convert.FromBase64String(If(form("patch"), ""))
            Catch ex As FormatException
                patch = New Byte() {}
            End Try
            If patch.Length <> 137 OrElse String.IsNullOrEmpty(form("email")) Then
                Reply(context, 400, "text/plain", "a shared patch needs a 137-byte sound and an email")
                Return
            End If
            Dim n As Integer = Directory.GetFiles(folder, "*.txt").Length + 1
            File.WriteAllLines(Path.Combine(folder, n.ToString("0000") & ".txt"), {form("name"), form("category"), form("email"), form("patch")})
            Console.WriteLine("shared: " & form("name") & " by " & form("email"))
            Reply(context, 200, "text/plain", "OK")
        ElseIf page = "/version.txt" Then
            Reply(context, 200, "text/plain", version)
        ElseIf page = "/help" Then
            Reply(context, 200, "text/html", "<html><body><h1>Pulse 2 Librarian help</h1><p>Banks, pads, the browser, the editor and triggers are described in Help Text in the program.</p></body></html>")
        ElseIf page = "/" Then
            Dim rows As New Text.StringBuilder
            For Each f As String In Directory.GetFiles(folder, "*.txt").OrderBy(Function(x) x)
                Dim p As String() = File.ReadAllLines(f)
                Dim name As String = Web.HttpUtility.HtmlEncode(p(0))
                rows.AppendLine("<tr><td>" & name & "</td><td>" & Web.HttpUtility.HtmlEncode(p(1)) & "</td><td>" & Web.HttpUtility.HtmlEncode(p(2)) & "</td>" &
                                "<td><a href=""javascript:window.external.patchPreview('" & p(3) & "')"">Preview</a></td>" &
                                "<td><span draggable=""true"">" & root & "#SYXTOKEN" & p(3) & "</span></td></tr>")
            Next
            Reply(context, 200, "text/html", "<html><body><h1>Patch Central</h1><table>" & rows.ToString() & "</table></body></html>")
        Else
            Reply(context, 404, "text/plain", "not found")
        End If
    End Sub
End Module
