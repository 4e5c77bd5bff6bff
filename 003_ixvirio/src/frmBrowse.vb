''' <summary>
''' A form hosting a web browser that opens the home page and hands itself to the page's script,
''' which is why the class is COM-visible. Script can preview a patch, get the user's email, or
''' check that it runs inside this browser.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(True), System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
Public Class frmBrowse

    Private Sub bHome_Click(sender As Object, e As EventArgs) Handles bHome.Click
        WB.Navigate(helpers.HOMEROOT)
    End Sub

    Private Sub frmBrowse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        initialize()
    End Sub

    Private Sub initialize()
        WB.ObjectForScripting = Me
        WB.ScrollBarsEnabled = False
        WB.Navigate(helpers.HOMEROOT)
        WB.ScrollBarsEnabled = True
    End Sub

    Public Sub patchPreview(patchId As String)
        Dim previewPatch As New Patch
        ' The preview patch gets index 1 before decoding. A decode that returns False and one that
        ' throws both end in the same message.
        previewPatch.index = 1
        Try
            If previewPatch.fromBase64(patchId) Then
                frmMain.TriggerPatch(previewPatch, True)
            Else
                MsgBox("Invalid Patch")
            End If
        Catch ex As Exception
            MsgBox("Invalid Patch")
        End Try
    End Sub

    Public Sub DownloadPatch(patchId As String)
        MsgBox("Downloading Not Available in Demo Version")
    End Sub

    Public Function getUSER() As String
        ' The profile email is returned lower-cased and trimmed.
        Return Trim(helpers.PROFILE.email.ToLower)
    End Function

    Public Function isBrowser() As Boolean
        Return True
    End Function

    Private Sub FlickerButton1_Click(sender As Object, e As EventArgs) Handles FlickerButton1.Click
        Me.Close()
    End Sub
End Class
