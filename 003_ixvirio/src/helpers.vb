Imports System.IO
Imports System.Net

''' <summary>
''' The user's Patch Central profile: the email that sharing and the Patch Central page use. It is
''' kept in profile.txt in the program's folder.
''' </summary>
Public Class UserProfile
    Public email As String = ""

    Public ReadOnly Property isValid As Boolean
        Get
            Return Text.RegularExpressions.Regex.IsMatch(Trim(email), "^[^@\s]+@[^@\s]+\.[^@\s]+$")
        End Get
    End Property

    Private Shared ReadOnly Property FilePath As String
        Get
            Return appRoot & "\profile.txt"
        End Get
    End Property

    Public Shared Function Load() As UserProfile
        Dim p As New UserProfile
        If File.Exists(FilePath) Then p.email = Trim(File.ReadAllText(FilePath))
        Return p
    End Function

    Public Sub Save()
        File.WriteAllText(FilePath, Trim(email))
    End Sub
End Class

Module helpers
#If DEBUG Then
    Public HOMEROOT As String = My.Resources.HOMEPAGE_DEBUG
#Else
    Public HOMEROOT As String = My.Resources.HOMEPAGE
#End If
    Public PROFILE As UserProfile = UserProfile.Load()
    Public UserDPI As Integer = 96
    Private DPIscale As Double = 1

    ''' <summary>
    ''' The scale between the screen's DPI and the DPI the pads are drawn for (UserDPI).
    ''' </summary>
    Public Sub computeDPIscale()
        Using g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
            DPIscale = g.DpiX / UserDPI
        End Using
    End Sub

    Public Function getDPIwidth(w As Integer) As Integer
        Return CInt(w * DPIscale)
    End Function

    ''' <summary>
    ''' True when the site's version text names a newer version than this program's.
    ''' </summary>
    Public Function isNewerVersion(siteVersion As String, programVersion As String) As Boolean
        Dim v As Version = Nothing
        Return Version.TryParse(Trim(siteVersion), v) AndAlso v > New Version(programVersion)
    End Function

    ''' <summary>
    ''' Reads the version text from Patch Central and says whether a newer version exists. In
    ''' automatic mode only a newer version is reported.
    ''' </summary>
    Public Sub CheckVersion()
        Dim siteVersion As String
        Try
            Using w As New WebClient
                siteVersion = Trim(w.DownloadString(HOMEROOT & My.Resources.VERSIONTEXT))
            End Using
        Catch ex As Exception
            If Not _versioncheckmodeIsAuto Then MsgBox("Unable to reach Patch Central to check for updates." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Check for Updates")
            Return
        End Try
        If isNewerVersion(siteVersion, Application.ProductVersion) Then
            MsgBox("A newer version (" & siteVersion & ") is available at Patch Central.", MsgBoxStyle.Information, "Check for Updates")
        ElseIf Not _versioncheckmodeIsAuto Then
            MsgBox("You have the latest version (" & Application.ProductVersion & ").", MsgBoxStyle.Information, "Check for Updates")
        End If
    End Sub
End Module
