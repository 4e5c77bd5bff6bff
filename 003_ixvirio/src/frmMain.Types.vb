' Declares the form's private edit-mode enums and the delegate signatures it uses for callbacks
' carrying learned MIDI data, patches, integers, strings and lock status.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private Enum EDITMODE As Integer
        NONE = 0
        CUT = 1
        COPY = 2
        SWAP = 3
        RENAME = 4
    End Enum

    Public Delegate Sub ExternalMessageEventHandler()

    ''' <summary>
    ''' NONE is 2 here, unlike EDITMODE where NONE is 0.
    ''' </summary>
    Private Enum MultiEditModes As Integer
        BUFFERED = 0
        EDITOR = 1
        NONE = 2
    End Enum

    Public Delegate Sub SetLearnedCallback(e As MidiServices.LongMsgReceivedEventArgs)
    Public Delegate Sub SetPatchCallback(p As Patch)
    Public Delegate Sub invoker_int(i As Integer)
    Public Delegate Sub invoker_str(s As String)
    Public Delegate Sub setStatus(locked As Boolean, lockedmessage As String)
End Class
