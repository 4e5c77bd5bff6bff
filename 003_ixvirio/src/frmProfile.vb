''' <summary>
''' Edit Profile: the email that sharing and the Patch Central page use.
''' </summary>
Public Class frmProfile

    ''' <summary>
    ''' Reloads the field from the shared PROFILE each time the dialog is shown, so text typed and
    ''' then cancelled is dropped the next time it opens.
    ''' </summary>
    Private Sub frmProfile_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        tEmail.Text = PROFILE.email
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The typed address is checked on a new UserProfile first, so the shared PROFILE and
        ' profile.txt stay unchanged when it is rejected, and the dialog stays open.
        Dim p As New UserProfile With {.email = Trim(tEmail.Text)}
        If Not p.isValid Then
            MsgBox("Please enter a valid email address", MsgBoxStyle.Exclamation, "Profile")
            Exit Sub
        End If
        PROFILE.email = p.email
        PROFILE.Save()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
