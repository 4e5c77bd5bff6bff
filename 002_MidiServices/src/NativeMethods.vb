Option Explicit On
Option Strict On
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Provides methods where the C# compiler generates a warning about incorrect char set.
''' </summary>
''' <remarks></remarks>
<CLSCompliant(True)> _
Friend NotInheritable Class NativeMethods

#Region " DllImport "
    ''' <summary>
    ''' Every entry point in this class is resolved from winmm.dll.
    ''' </summary>
    Private Const WINMMAPI As String = "winmm.dll"
    ' 1-1 MIDI device connection is not supported under earlier versions of Windows, so 
    ' the MidiConnect function is not exported from the API DLLs. 

    'MMRESULT midiConnect( HMIDI hmi, HMIDI hmo, LPVOID pReserved)
    <DllImport(WINMMAPI, EntryPoint:="midiConnect")> _
    Friend Shared Function midiConnect( _
        ByVal hmi As IntPtr, _
        ByVal hmo As IntPtr, _
        <[In], [Optional]()> ByVal pReserved As IntPtr) As MMRESULT
    End Function

    '( Note ) MIDI THRU under windows NT version under 4.0 does not allow connection from 
    ' output devices to input devices.
    ' 1-1 MIDI device disconnection is not supported under earlier versions of Windows, so 
    ' the MidiDisconnect function is not exported from the API DLLs.
    'MMRESULT midiDisconnect( HMIDI hmi, HMIDI hmo, LPVOID pReserved)
    <DllImport(WINMMAPI, EntryPoint:="midiDisconnect")> _
    Friend Shared Function midiDisconnect( _
        ByVal hmi As IntPtr, _
        ByVal hmo As IntPtr, _
        <[In](), [Optional]()> ByVal pReserved As IntPtr) As MMRESULT
    End Function

#Region " Input Functions "
    ' Retrieves the number of MIDI input devices in the system. 
    '( Note ) In thru/midimapper devices return error under older version OS
    'UINT midiInGetNumDevs(void)

    '( tested )
    <DllImport(WINMMAPI, EntryPoint:="midiInGetNumDevs")> _
    Friend Shared Function midiInGetNumDevs() As UInt32
    End Function

    'MMRESULT midiInClose(HMIDIIN hmi)
    <DllImport(WINMMAPI, EntryPoint:="midiInClose")> _
    Friend Shared Function midiInClose(ByVal hmi As IntPtr) As MMRESULT
    End Function

    'MMRESULT midiInOpen(LPHMIDIIN lphMidiIn, UINT dwDeviceID, DWORD dwCallback, DWORD dwCallbackInstance, DWORD dwFlags)
    <DllImport(WINMMAPI, EntryPoint:="midiInOpen")> _
    Friend Shared Function midiInOpen( _
        <Out()> ByRef lpHmi As IntPtr, _
        ByVal devId As Integer, _
        <[Optional]()> ByVal dwCallback As IntPtr, _
        <[Optional]()> ByVal dwCallbackInstance As IntPtr, _
        ByVal flags As CallbackOptions) As MMRESULT
    End Function

    ''' <summary>
    ''' Stops input and returns all pending input buffers to the callback as done, through
    ''' MIM_LONGDATA.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInReset")> _
    Friend Shared Function midiInReset(ByVal hmi As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' Starts input. Time stamps in callbacks are measured in milliseconds from this call.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInStart")> _
    Friend Shared Function midiInStart(ByVal hmi As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' Stops input. A partly filled buffer is returned as done, while the other queued buffers stay
    ''' in the queue.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInStop")> _
    Friend Shared Function midiInStop(ByVal hmi As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' cchText is the capacity in characters, and lpText must have at least that capacity. With
    ''' CharSet.Unicode the wide-character entry point is used.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInGetErrorText", CharSet:=CharSet.Unicode)> _
    Friend Shared Function midiInGetErrorText( _
        ByVal wError As Integer, _
        <Out(), MarshalAs(UnmanagedType.LPWStr)> ByVal lpText As StringBuilder, _
        ByVal cchText As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' Fails with MIDIERR_STILLPLAYING while the buffer is still queued. Input has to be reset
    ''' first.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInUnprepareHeader")> _
    Public Shared Function midiInUnprepareHeader(hmi As IntPtr, lpInHdr As IntPtr, cbHdrSize As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' A header must be prepared before it is passed to midiInAddBuffer. cbHdrSize is the size of
    ''' MIDIHDR.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInPrepareHeader")> _
    Friend Shared Function midiInPrepareHeader(hmi As IntPtr, lpInHdr As IntPtr, cbHdrSize As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' Queues a prepared buffer. The driver fills it and returns it through MIM_LONGDATA, after
    ''' which it must be added again to receive more.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInAddBuffer")> _
    Friend Shared Function midiInAddBuffer(hmi As IntPtr, lpInHdr As IntPtr, cbHdrSize As Integer) As MMRESULT
    End Function

#End Region

#Region " Output Function "
    'MMRESULT midiOutClose(HMIDIOUT hmo)(HMIDIOUT hmo)
    <DllImport(WINMMAPI, EntryPoint:="midiOutClose")> _
    Friend Shared Function midiOutClose(ByVal hmi As IntPtr) As MMRESULT
    End Function

    'getNumDevs
    'UINT midiOutGetNumDevs(void)
    ' (tested )
    <DllImport(WINMMAPI, EntryPoint:="midiOutGetNumDevs")> _
    Friend Shared Function midiOutGetNumDevs() As UInt32
    End Function

    'midiOutOpen
    'MMRESULT midiOutOpen(LPHMIDIOUT lphMidiOut, UINT dwDeviceID, DWORD dwCallback, DWORD dwCallbackInstance, DWORD dwFlags)
    <DllImport(WINMMAPI, EntryPoint:="midiOutOpen")> _
    Friend Shared Function midiOutOpen( _
        <Out()> ByRef lpHmo As IntPtr, ByVal devId As Integer, _
        <[Optional]()> ByVal dwCallback As IntPtr, _
        <[Optional]()> ByVal dwCallbackInstance As IntPtr, _
        ByVal Flag As CallbackOptions) As MMRESULT
    End Function

    ''' <summary>
    ''' Turns off all notes on all output channels and returns any pending long-message buffers.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiOutReset")> _
    Friend Shared Function midiOutReset(ByVal hmo As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' MidiMsg is packed with the status in the low byte, data1 in the next byte and data2 in the
    ''' third byte.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiOutShortMsg")> _
    Friend Shared Function midiOutShortMsg(ByVal hMidiOut As IntPtr, ByVal MidiMsg As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' cchText is the capacity in characters, and lpText must hold at least that many.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiOutGetErrorText", CharSet:=CharSet.Unicode)> _
    Friend Shared Function midiOutGetErrorText( _
        ByVal errCode As Integer, _
        <Out(), MarshalAs(UnmanagedType.LPWStr)> ByVal lpText As StringBuilder, _
        ByVal cchText As Integer) As MMRESULT
    End Function


#End Region

    'MMRESULT midiInGetDevCaps(UINT uDeviceID, LPMIDIINCAPS lpMidiInCaps, UINT cbMidiInCaps)
    <DllImport(WINMMAPI, EntryPoint:="midiInGetDevCaps", CharSet:=CharSet.Unicode)> _
    Friend Shared Function midiInGetDevCaps( _
        ByVal handle As IntPtr, _
        <Out(), MarshalAs(UnmanagedType.Struct)> ByRef lpmic As MIDIINCAPS, _
        ByVal cbmic As Integer) As MMRESULT
    End Function

    'MMRESULT midiOutGetDevCaps(UINT uDeviceID, LPMIDIOUTCAPS lpMidiOutCaps, UINT cbMidiOutCaps)
    <DllImport(WINMMAPI, EntryPoint:="midiOutGetDevCaps", CharSet:=CharSet.Unicode)> _
    Friend Shared Function midiOutGetDevCaps( _
        ByVal handle As IntPtr, _
        <Out(), MarshalAs(UnmanagedType.Struct)> ByRef lpmoc As MIDIOUTCAPS, _
        ByVal cbmoc As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' Returns the device id for an open input handle.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiInGetID")> _
    Friend Shared Function midiInGetID(ByVal hmi As IntPtr, <Out()> ByRef puDeviceId As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' Returns the device id for an open output handle.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiOutGetID")> _
    Friend Shared Function midiOutGetID(ByVal hmo As IntPtr, <Out()> ByRef puDeviceId As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' The header must be prepared, and its memory must stay allocated until the driver marks it
    ''' done.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiOutLongMsg")> _
    Friend Shared Function midiOutLongMsg(ByVal hmo As IntPtr, ByVal lpHdr As IntPtr, ByVal cbHdr As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' Fails with MIDIERR_STILLPLAYING while the buffer is still queued for output.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiOutUnprepareHeader")> _
    Friend Shared Function midiOutUnprepareHeader(ByVal hmo As IntPtr, ByVal lpHdr As IntPtr, ByVal cbHdr As Integer) As MMRESULT
    End Function
    ''' <summary>
    ''' Must be called before midiOutLongMsg for the same header and handle.
    ''' </summary>
    <DllImport(WINMMAPI, EntryPoint:="midiOutPrepareHeader")> _
    Friend Shared Function midiOutPrepareHeader(ByVal hmo As IntPtr, ByVal lpHdr As IntPtr, ByVal cbHdr As Integer) As MMRESULT
    End Function
#End Region

    ''' <summary>
    ''' The private constructor prevents instances; all members are Shared.
    ''' </summary>
    Private Sub New()

    End Sub

End Class
