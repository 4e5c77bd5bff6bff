Imports System.Runtime.Serialization.Formatters.Binary
Module saver
    ''' <summary>
    ''' Both saving routines only show the demo notice and leave the bank or patch untouched.
    ''' </summary>
    Sub Save(ByVal sender As Form, ByRef B As Bank, ByVal name As String)
        MsgBox(DEMOMESSAGE)
    End Sub

    Public Sub SavePatch(ByRef P As Patch, ByVal bankName As String)
        MsgBox(DEMOMESSAGE)
    End Sub

End Module
