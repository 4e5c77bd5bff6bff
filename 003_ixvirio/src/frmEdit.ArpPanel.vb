' Handles clicks on the edit form's arpeggiator panel: loading a pattern, closing the panel,
' switching back from the second section to the first, and toggling the loader. It also declares
' delegate types for handing a Patch, a MidiMsg or no argument to a method.
Imports WelneMex

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    Private Sub larp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles larp.Click
        loadArpPattern()
    End Sub

    
    Private Sub FlickerButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlickerButton2.Click
        closeArpPanel()
    End Sub

    Private Sub FlickerButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlickerButton1.Click
        section2.Visible = False
        Section1.Visible = True
    End Sub

    Private Sub bArp_Click(sender As System.Object, e As System.EventArgs) Handles bArp.Click

        ' The loader is pinned to the left edge on each click, so it appears in the same spot
        ' whether it is being shown or hidden.
        arpLoader.Left = 0
        arpLoader.Visible = Not arpLoader.Visible
    End Sub

    Public Delegate Sub invoke_patch(ByVal p As Patch)
    Public Delegate Sub invoker_midi(ByVal m As MidiMsg)
    Public Delegate Sub invoker_sub()

End Class
