''' <summary>
''' A help dialog that shows formatted text from an embedded resource and closes with an OK result.
''' </summary>
Public Class dlghelp

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlghelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The help text is read as RTF from the resource each time the dialog loads.
        Me.RichTextBox1.Rtf = My.Resources.helpdata

    End Sub
End Class
