''' <summary>
''' One bank of the librarian: 499 pads, each holding a patch. A pad's index and its button's Tag
''' are its 1-based number.
''' </summary>
Public Class Bank
    Public Patches() As Patch

    Public Sub New()
        Patches = New Patch(498) {}
        For i As Integer = 0 To Patches.Length - 1
            Dim p As New Patch
            p.index = i + 1
            p.getButton.Tag = i + 1
            p.setDimension(getDPIwidth(150), 42)
            p.Init()
            Patches(i) = p
        Next
    End Sub
End Class
