Imports System.Runtime.InteropServices

''' <summary>
''' Result codes of the winmm MIDI functions (mmsystem.h).
''' </summary>
Public Enum MMRESULT As Integer
    ''' <summary>
    ''' NOERROR and MMSYSERR_NOERROR share the value 0, so a result of 0 can be compared against
    ''' either name. Converting 0 to text gives only one of the two names.
    ''' </summary>
    NOERROR = 0
    MMSYSERR_NOERROR = 0
    [ERROR] = 1
    BADDEVICEID = 2
    NOTENABLED = 3
    ALLOCATED = 4
    INVALHANDLE = 5
    NODRIVER = 6
    NOMEM = 7
    NOTSUPPORTED = 8
    BADERRNUM = 9
    INVALFLAG = 10
    INVALPARAM = 11
    HANDLEBUSY = 12
    INVALIDALIAS = 13
    BADDB = 14
    KEYNOTFOUND = 15
    READERROR = 16
    WRITEERROR = 17
    DELETEERROR = 18
    VALNOTFOUND = 19
    NODRIVERCB = 20
    ''' <summary>
    ''' The MIDI-specific codes start at 64, which is MIDIERR_BASE in mmsystem.h. That leaves the
    ''' gap from 21 to 63 unused here.
    ''' </summary>
    MIDI_UNPREPARED = 64
    MIDI_STILLPLAYING = 65
    MIDI_NOMAP = 66
    MIDI_NOTREADY = 67
    MIDI_NODEVICE = 68
    MIDI_INVALIDSETUP = 69
    MIDI_BADOPENMODE = 70
    MIDI_DONT_CONTINUE = 71
End Enum

''' <summary>
''' The same codes as MMRESULT, as reported by ErrorMsgReceivedEventArgs.
''' </summary>
Public Enum MidiErrorValues As Integer
    ''' <summary>
    ''' Each member has the same number as its MMRESULT counterpart, so a cast between the two enums
    ''' keeps the meaning, e.g. 68 is the no-device code in both.
    ''' </summary>
    MMSYSERR_NOERROR = 0
    MMSYSERR_ERROR = 1
    MMSYSERR_BADDEVICEID = 2
    MMSYSERR_NOTENABLED = 3
    MMSYSERR_ALLOCATED = 4
    MMSYSERR_INVALHANDLE = 5
    MMSYSERR_NODRIVER = 6
    MMSYSERR_NOMEM = 7
    MMSYSERR_NOTSUPPORTED = 8
    MMSYSERR_BADERRNUM = 9
    MMSYSERR_INVALFLAG = 10
    MMSYSERR_INVALPARAM = 11
    MMSYSERR_HANDLEBUSY = 12
    MMSYSERR_INVALIDALIAS = 13
    MMSYSERR_BADDB = 14
    MMSYSERR_KEYNOTFOUND = 15
    MMSYSERR_READERROR = 16
    MMSYSERR_WRITEERROR = 17
    MMSYSERR_DELETEERROR = 18
    MMSYSERR_VALNOTFOUND = 19
    MMSYSERR_NODRIVERCB = 20
    MIDIERR_UNPREPARED = 64
    MIDIERR_STILLPLAYING = 65
    MIDIERR_NOMAP = 66
    MIDIERR_NOTREADY = 67
    MIDIERR_NODEVICE = 68
    MIDIERR_INVALIDSETUP = 69
    MIDIERR_BADOPENMODE = 70
    MIDIERR_DONT_CONTINUE = 71
End Enum

Public Enum CallbackOptions As Integer
    None = 0
    ''' <summary>
    ''' &amp;H30000 is CALLBACK_FUNCTION from mmsystem.h. Passed as the open flag, it tells winmm
    ''' that the callback argument is a function pointer rather than a window or event.
    ''' </summary>
    [Function] = &H30000
End Enum

''' <summary>
''' Messages sent to a MIDI input callback.
''' </summary>
Public Enum CALLBACKMSG As Integer
    ''' <summary>
    ''' These are the wMsg values a MidiInProc receives. With MIM_DATA, param1 holds a packed short
    ''' message; with MIM_LONGDATA, it points to the MIDIHDR of a filled buffer.
    ''' </summary>
    MIM_OPEN = &H3C1
    MIM_CLOSE = &H3C2
    MIM_DATA = &H3C3
    MIM_LONGDATA = &H3C4
    MIM_ERROR = &H3C5
    MIM_LONGERROR = &H3C6
End Enum

''' <summary>
''' The bits combine, e.g. a prepared buffer that has been returned carries MHDR_DONE Or
''' MHDR_PREPARED = 3.
''' </summary>
<Flags()>
Public Enum HEADERFLAG As Integer
    NONE = 0
    MHDR_DONE = 1
    MHDR_PREPARED = 2
    MHDR_INQUEUE = 4
End Enum

''' <summary>
''' Field order and sizes must match the native MIDIHDR exactly, because the structure is handed to
''' winmm by pointer. dwReserved is marshalled as a fixed block of eight pointer-sized slots.
''' </summary>
<StructLayout(LayoutKind.Sequential)>
Public Structure MIDIHDR
    Public lpData As IntPtr
    Public BufferLength As Integer
    Public BytesRecorded As Integer
    Public dwUser As IntPtr
    Public flags As HEADERFLAG
    Public lpNext As IntPtr
    Public reserved As IntPtr
    Public dwOffset As Integer
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
    Public dwReserved As IntPtr()
End Structure

''' <summary>
''' The Unicode layout stores szPname inline as a fixed field of 32 UTF-16 characters, so the
''' marshalled size matches the wide-character capability structure.
''' </summary>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
Public Structure MIDIINCAPS
    Public wMid As Short
    Public wPid As Short
    Public vDriverVersion As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
    Public szPname As String
    Public dwSupport As Integer
End Structure

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
Public Structure MIDIOUTCAPS
    Public wMid As Short
    Public wPid As Short
    Public vDriverVersion As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
    Public szPname As String
    Public wTechnology As Short
    Public wVoices As Short
    Public wNotes As Short
    Public wChannelMask As Short
    Public dwSupport As Integer
End Structure

''' <summary>
''' A packed short message: status in the low byte, then data1 and data2.
''' </summary>
<StructLayout(LayoutKind.Explicit)>
Public Structure unionMsg
    ''' <summary>
    ''' All fields overlay the same four bytes, little-endian. For example, dwData &amp;H403C92
    ''' reads as bStatus &amp;H92, bData1 &amp;H3C and bData2 &amp;H40, and ParamL covers status and
    ''' data1 together.
    ''' </summary>
    <FieldOffset(0)> Public dwData As Integer
    <FieldOffset(0)> Public ParamL As Short
    <FieldOffset(0)> Public bStatus As Byte
    <FieldOffset(1)> Public bData1 As Byte
    <FieldOffset(2)> Public bData2 As Byte
End Structure

''' <summary>
''' Each value is the high nibble of a status byte; the channel fills the low nibble. For example,
''' NoteON on Channel3 (2) gives status &amp;H92.
''' </summary>
Public Enum MidiEvent As Integer
    NoteOFF = &H80
    NoteON = &H90
    PolyphonicPressureAftertouch = &HA0
    ControlChange = &HB0
    ProgramChange = &HC0
    ChannelAftertouch = &HD0
    PitchBendChange = &HE0
    System = &HF0
End Enum

''' <summary>
''' Numbering is zero-based, as on the wire, so Channel1 is nibble 0 and Channel16 is nibble 15.
''' </summary>
Public Enum MidiChannel As Integer
    Channel1 = 0
    Channel2
    Channel3
    Channel4
    Channel5
    Channel6
    Channel7
    Channel8
    Channel9
    Channel10
    Channel11
    Channel12
    Channel13
    Channel14
    Channel15
    Channel16
End Enum

''' <summary>
''' These are whole status bytes with no channel nibble. That is why they start at &amp;HF0, where
''' MidiEvent.System begins.
''' </summary>
Public Enum SystemStatus As Integer
    SystemExclusive = &HF0
    TimeCode = &HF1
    SongPosition = &HF2
    SongSelect = &HF3
    TuneRequest = &HF6
    EndOfExclusive = &HF7
    TimingClock = &HF8
    Start = &HFA
    [Continue] = &HFB
    [Stop] = &HFC
    ActiveSensing = &HFE
    SystemReset = &HFF
End Enum

Public Enum MidiDeviceType As Integer
    Input
    Output
End Enum

''' <summary>
''' The signature matches the winmm MidiInProc. An instance given to native code must stay
''' referenced while the device is open, or the garbage collector can free it under the callback.
''' </summary>
Public Delegate Sub DeviceCallbackProc(hDvr As IntPtr, msg As Integer, userData As IntPtr, param1 As IntPtr, param2 As IntPtr)
Public Delegate Function HeaderCallbackProc(sender As Object) As MMRESULT

Public Interface IMidiMsg
    ReadOnly Property Timestamp As Integer
End Interface

Public Interface IShortMsg
    ReadOnly Property Channel As MidiChannel
    Property Data1 As Byte
    Property Data2 As Byte
    ReadOnly Property MsgEvent As MidiEvent
    Property Status As Byte
    Function ToInt16() As Short
    Function ToInt32() As Integer
End Interface

Public Interface ILongMsg
    Function GetBytes() As Byte()
    ReadOnly Property Message As String
    ReadOnly Property Data As IEnumerable(Of Byte)
    ReadOnly Property Length As Integer
End Interface

Public Interface ISystemMsg
    ReadOnly Property Msg As SystemStatus
End Interface

Public Interface IMidiErrorMsg
    ReadOnly Property Code As MidiErrorValues
    ReadOnly Property Description As String
    ReadOnly Property DeviceType As MidiDeviceType
End Interface
