Imports System.IO
Imports System.Net

''' <summary>
''' The program's folders and shared state.
''' </summary>
Module mMisc
    ''' <summary>
    ''' The folder holding Banks, the arp patterns and the trigger maps, under the user's documents.
    ''' </summary>
    Public appRoot As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "Pulse2Librarian")
    Public ARPDIR As String = appRoot & "\Arps"
    Public _mappath As String = appRoot & "\Maps"
    ''' <summary>
    ''' The 0-based pad whose trigger is being learned.
    ''' </summary>
    Public _CurrentTrigger As Integer = 0
    Public _versioncheckmodeIsAuto As Boolean = True

    ''' <summary>
    ''' Creates the folders the rest of the program reads, with one bank when there is none.
    ''' </summary>
    Public Sub Setup()
        Dim banks As String = appRoot & "\Banks"
        Directory.CreateDirectory(banks & "\" & My.Resources.DOWNLOADBANK)
        Directory.CreateDirectory(ARPDIR)
        Directory.CreateDirectory(_mappath)
        If Directory.EnumerateDirectories(banks).Count() < 2 Then Directory.CreateDirectory(banks & "\User")
    End Sub

    ''' <summary>
    ''' Posts a patch to Patch Central with its name, category and the profile's email.
    ''' </summary>
    Public Sub SharePatch(p As Patch)
        Dim fields As New Specialized.NameValueCollection
        fields.Add("name", Trim(p.Name))
        fields.Add("category", p.getCategoryName)
        fields.Add("email", PROFILE.email)
        fields.Add("patch", p.GetBase64)
        Try
            Using w As New WebClient
                w.UploadValues(HOMEROOT & "share", fields)
            End Using
            MsgBox("Patch " & Trim(p.Name) & " was shared on Patch Central.", MsgBoxStyle.Information, "Share Patch")
        Catch ex As Exception
            MsgBox("Unable to share the patch: " & ex.Message, MsgBoxStyle.Exclamation, "Share Patch")
        End Try
    End Sub
End Module
