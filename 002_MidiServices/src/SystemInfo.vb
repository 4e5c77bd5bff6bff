' Helper module over the Windows multimedia MIDI functions. It counts devices and lists their
' names, and it maps device objects back to system ids. It also searches ids by name, links or
' unlinks an input device and an output device, and turns result codes into text. Error text comes
' either from the native text functions or from a table of resource strings. It also converts
' spaced hex text into byte arrays for sending long messages. Device ids here are plain positions
' from zero to count minus one, and the name lists keep that order so list indexes can be used
' directly as ids.
Imports System
Imports System.Runtime.InteropServices
Imports System.Collections.Specialized
Imports System.Text

Public Module SystemInfo
    ''' <summary>
    ''' Compared with the unsigned results of the caps calls in the device-name properties.
    ''' </summary>
    Friend Const MMRESULT_NOERROR As UInteger = 0
    Friend Const MAXPNAMELEN As Integer = 32
    Friend Const MAXERRORLENGTH As Integer = 256
    Friend Const MIDI_IO_STATUS As Integer = &H20
    Public Const BufferSize As Integer = 1024 * 4
    Public Const BufferCount As Integer = 2
    ''' <summary>
    ''' Returned by the id lookups and name searches when no device matches.
    ''' </summary>
    Public Const NoDevice As Integer = -1
    Public Const NoError As Integer = 0

    ''' <summary>
    ''' Throws on a null argument, and returns False if either device is not open or midiConnect
    ''' fails.
    ''' </summary>
    Public Function ConnectDevice(ByVal inputDev As MidiInputDevice, ByVal outputDev As MidiOutputDevice) As Boolean
        If inputDev Is Nothing Then Throw New ArgumentNullException("inputDev")
        If outputDev Is Nothing Then Throw New ArgumentNullException("outputDev")

        ' Or evaluates both Connected properties; this is harmless because each only reads a
        ' field.
        If inputDev.Connected = False Or outputDev.Connected = False Then Return False
        If NativeMethods.midiConnect(inputDev.Handle, outputDev.Handle, IntPtr.Zero) <> MidiServices.MMRESULT.NOERROR Then
            Return False
        End If
        Return True
    End Function
    Public Function DisconnectDevice(ByVal inputDev As MidiInputDevice, ByVal outputDev As MidiOutputDevice) As Boolean
        If inputDev Is Nothing Then Throw New ArgumentNullException("inputDev")
        If outputDev Is Nothing Then Throw New ArgumentNullException("outputDev")

        ' Unlike ConnectDevice, this does not check Connected before passing both handles to
        ' midiDisconnect.
        If NativeMethods.midiDisconnect(inputDev.Handle, outputDev.Handle, IntPtr.Zero) = MidiServices.MMRESULT.NOERROR Then
            Return True
        Else
            Return False
        End If
    End Function
    Public ReadOnly Property NumberOfInputDevices() As Integer
        Get
            Return CInt(NativeMethods.midiInGetNumDevs())
        End Get
    End Property
    Public ReadOnly Property NumberOfOutputDevices() As Integer
        Get
            Return CInt(NativeMethods.midiOutGetNumDevs())
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing, not an empty collection, when no device exists.
    ''' </summary>
    Public ReadOnly Property MidiInputDevNames() As StringCollection
        Get
            Dim numOfDevice As Integer = NumberOfInputDevices
            If 0 = numOfDevice Then Return Nothing
            Dim deviceNames As New Collections.Specialized.StringCollection

            For devId As Integer = 0 To numOfDevice - 1
                Dim inCaps As New MIDIINCAPS
                ' The integer id goes through the IntPtr parameter, so the device is queried by id
                ' rather than by an open handle.
                If NativeMethods.midiInGetDevCaps(CType(devId, IntPtr), inCaps, Marshal.SizeOf(inCaps)) = MMRESULT_NOERROR Then
                    deviceNames.Add(inCaps.szPname)
                Else
                    ' A failed query still adds an entry, so each name stays at the index equal to
                    ' its device id.
                    deviceNames.Add(String.Empty)
                End If
            Next
            Return deviceNames
        End Get
    End Property
    Public ReadOnly Property MidiOutputDevNames() As StringCollection
        Get
            Dim numOfDevice As Integer = NumberOfOutputDevices
            If 0 = numOfDevice Then Return Nothing
            Dim deviceNames As New Collections.Specialized.StringCollection

            For devId As Integer = 0 To numOfDevice - 1
                Dim outCaps As New MIDIOUTCAPS
                If NativeMethods.midiOutGetDevCaps(CType(devId, IntPtr), outCaps, Marshal.SizeOf(outCaps)) = MMRESULT_NOERROR Then
                    deviceNames.Add(outCaps.szPname)
                Else
                    deviceNames.Add(String.Empty)
                End If
            Next
            Return deviceNames
        End Get
    End Property

    Public Function GetSystemInputDeviceId(ByVal midiInDev As MidiInputDevice) As Integer
        Dim devId As UInteger
        ' Returns NoDevice (-1) for a missing or closed device, and when midiInGetID fails.
        If midiInDev Is Nothing OrElse True <> midiInDev.Connected Then Return NoDevice

        ' On success devId holds the system id, which is converted to a signed Integer for
        ' callers.
        If NativeMethods.midiInGetID(midiInDev.Handle, devId) = MMRESULT.NOERROR Then
            Return CInt(devId)
        End If

        Return NoDevice
    End Function
    Public Function GetSystemOutputDeviceId(ByVal midiOutDev As MidiOutputDevice) As Integer
        Dim devId As UInteger
        ' The output lookup follows the same rule as the input lookup: -1 for a missing or closed
        ' device, or when the native call fails.
        If midiOutDev Is Nothing OrElse True <> midiOutDev.Connected Then Return NoDevice

        If NativeMethods.midiOutGetID(midiOutDev.Handle, devId) = MMRESULT.NOERROR Then
            Return CInt(devId)
        End If

        Return NoDevice
    End Function
    ''' <summary>
    ''' Asks the driver for the text of an input error in a 256-character buffer. If the driver
    ''' fails, it falls back to the decimal code, so 11 becomes "11".
    ''' </summary>
    Public Function GetInputErrorString(ByVal mmError As Integer) As String
        Dim sb As New StringBuilder(MAXERRORLENGTH)
        Dim result As UInteger
        result = NativeMethods.midiInGetErrorText(CType(mmError, UInteger), sb, sb.Capacity)

        If result = MidiServices.MMRESULT.NOERROR Then
            Return sb.ToString.Trim()
        End If

        Return CStr(mmError)
    End Function
    ''' <summary>
    ''' The MidiErrorValues value is cast to MMRESULT, so the lookup works only where the two enums
    ''' share numeric values; otherwise the enum's own ToString is returned.
    ''' </summary>
    Public Function GetErrorString(ByVal code As MidiServices.MidiErrorValues) As String
        Dim result As MMRESULT = CType(code, MMRESULT)
        ' MMERRORTEXT builds a new dictionary on every access, so this lookup builds it twice.
        If MMERRORTEXT.ContainsKey(result) = True Then
            Return MMERRORTEXT.Item(result)
        End If

        Return code.ToString
    End Function
    Public Function GetOutputErrorString(ByVal mmError As Integer) As String
        Dim sb As New StringBuilder(MAXERRORLENGTH)
        Dim result As UInteger
        result = NativeMethods.midiOutGetErrorText(CType(mmError, UInteger), sb, sb.Capacity)

        If result = MidiServices.MMRESULT.NOERROR Then
            Return sb.ToString.Trim()
        End If

        Return CStr(mmError)
    End Function
    ''' <summary>
    ''' Case-insensitive substring match where the first match wins; for names "USB MIDI" and
    ''' "Synth", the input "synth" returns 1. IndexOf returns the first equal name, which is the
    ''' current one, because any earlier equal name would already have matched.
    ''' </summary>
    Public Function SearchInDevId(ByVal input As String) As Integer
        If input Is Nothing Then Throw New ArgumentNullException("input")
        Dim names = MidiInputDevNames
        If names Is Nothing Then Return NoDevice
        For Each n As String In names
            If n.ToUpperInvariant().Contains(input.ToUpperInvariant()) Then Return names.IndexOf(n)
        Next
        Return NoDevice
    End Function
    Public Function SearchOutDevId(ByVal input As String) As Integer
        If input Is Nothing Then Throw New ArgumentNullException("input")
        Dim names = MidiOutputDevNames
        If names Is Nothing Then Return NoDevice
        For Each n As String In names
            If n.ToUpperInvariant().Contains(input.ToUpperInvariant()) Then Return names.IndexOf(n)
        Next
        Return NoDevice
    End Function
    ''' <summary>
    ''' Valid ids run from 0 to count minus 1; with 3 devices, ids 0 to 2 pass and 3 fails. With no
    ''' devices the upper bound becomes -1, so every id fails.
    ''' </summary>
    Public Function IsValidInDevId(ByVal devId As Integer) As Boolean
        If devId < 0 Then Return False
        Dim numOfDevice As Integer = CInt(NativeMethods.midiInGetNumDevs())
        numOfDevice -= 1
        If devId > numOfDevice Then Return False
        Return True
    End Function
    Public Function IsValidOutDevId(ByVal devId As Integer) As Boolean
        If devId < 0 Then Return False
        Dim numOfDevice As Integer = CInt(NativeMethods.midiOutGetNumDevs())
        numOfDevice -= 1
        If devId > numOfDevice Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Removes only space characters and upper-cases the rest. It returns Nothing for odd-length
    ''' text or any non-hex character; for example "f0 7e 7f" becomes "F07E7F" and then bytes F0,
    ''' 7E, 7F.
    ''' </summary>
    Public Function ConvertHexStringToByteArray(ByVal data As String) As IEnumerable(Of Byte)
        If data Is Nothing Then Return Nothing
        Dim cdata As String = data.Replace(Microsoft.VisualBasic.Space(1), String.Empty)
        cdata = cdata.ToUpperInvariant
        If cdata.Length Mod 2 <> 0 Then Return Nothing

        For Each chr As Char In cdata.ToCharArray
            ' HexChars.ToList builds a new list for each character checked.
            If HexChars.ToList.Contains(chr) = False Then Return Nothing
        Next
        Dim rslt As Collections.Generic.List(Of Byte) = New List(Of Byte)
        Dim digits As Queue(Of Char) = New Queue(Of Char)(cdata.ToCharArray)

        ' The even-length check guarantees that both Dequeue calls in each pass find a character.
        While digits.Count > 0
            Dim str As String = String.Empty
            str &= CStr(digits.Dequeue)
            str &= CStr(digits.Dequeue)
            rslt.Add(Byte.Parse(str, Globalization.NumberStyles.HexNumber, My.Application.UICulture.NumberFormat))
        End While
        Return rslt.ToArray()
    End Function

    ''' <summary>
    ''' Lists the accepted digits in upper case only, which is why the input is upper-cased first.
    ''' </summary>
    Friend Const HexChars As String = "0123456789ABCDEF"
    Friend ReadOnly Property HeaderType() As Type
        Get
            Return GetType(MIDIHDR)
        End Get
    End Property
    ''' <summary>
    ''' The marshalled size of MIDIHDR, as native header calls expect.
    ''' </summary>
    Friend ReadOnly Property HeaderSize() As Integer
        Get
            Return Marshal.SizeOf(HeaderType)
        End Get
    End Property
    ''' <summary>
    ''' Returns a default structure when the query fails, so callers receive empty fields instead of
    ''' an error.
    ''' </summary>
    Friend Function GetInDevCaps(ByVal hmi As IntPtr) As MidiServices.MIDIINCAPS
        Dim caps As New MidiServices.MIDIINCAPS
        If NativeMethods.midiInGetDevCaps(hmi, caps, Marshal.SizeOf(caps)) = MidiServices.MMRESULT.NOERROR Then
            Return caps
        End If
        Return New MIDIINCAPS
    End Function
    Friend Function GetOutDevCaps(ByVal hmo As IntPtr) As MidiServices.MIDIOUTCAPS
        Dim caps As New MidiServices.MIDIOUTCAPS
        If NativeMethods.midiOutGetDevCaps(hmo, caps, Marshal.SizeOf(caps)) = MidiServices.MMRESULT.NOERROR Then
            Return caps
        End If
        Return New MIDIOUTCAPS
    End Function

    ''' <summary>
    ''' Returns an empty string for codes missing from the table; Open uses this text as its
    ''' exception message.
    ''' </summary>
    Friend Function GetMmResultErrorText(ByVal Code As MMRESULT) As String
        If MMERRORTEXT.ContainsKey(Code) = True Then
            Return MMERRORTEXT(Code)
        End If

        Return String.Empty
    End Function
    ''' <summary>
    ''' Pairs each result code with a localized string from the project resources, and builds the
    ''' table anew on every access.
    ''' </summary>
    Friend ReadOnly Property MMERRORTEXT() As Dictionary(Of MMRESULT, String)
        Get
            Dim dict = New Dictionary(Of MMRESULT, String)
            dict.Add(MMRESULT.NOERROR, My.Resources.MMSYSERR_NOERROR)
            dict.Add(MMRESULT.ERROR, My.Resources.MMSYSERR_ERROR)
            dict.Add(MMRESULT.BADDEVICEID, My.Resources.MMSYSERR_BADDEVICEID)
            dict.Add(MMRESULT.NOTENABLED, My.Resources.MMSYSERR_NOTENABLED)
            dict.Add(MMRESULT.ALLOCATED, My.Resources.MMSYSERR_ALLOCATED)
            dict.Add(MMRESULT.INVALHANDLE, My.Resources.MMSYSERR_INVALHANDLE)
            dict.Add(MMRESULT.NODRIVER, My.Resources.MMSYSERR_NODRIVER)
            dict.Add(MMRESULT.NOMEM, My.Resources.MMSYSERR_NOMEM)
            dict.Add(MMRESULT.NOTSUPPORTED, My.Resources.MMSYSERR_NOTSUPPORTED)
            dict.Add(MMRESULT.BADERRNUM, My.Resources.MMSYSERR_BADERRNUM)
            dict.Add(MMRESULT.INVALFLAG, My.Resources.MMSYSERR_INVALFLAG)
            dict.Add(MMRESULT.INVALPARAM, My.Resources.MMSYSERR_INVALPARAM)
            dict.Add(MMRESULT.HANDLEBUSY, My.Resources.MMSYSERR_HANDLEBUSY)
            dict.Add(MMRESULT.INVALIDALIAS, My.Resources.MMSYSERR_INVALIDALIAS)
            dict.Add(MMRESULT.BADDB, My.Resources.MMSYSERR_BADDB)
            dict.Add(MMRESULT.KEYNOTFOUND, My.Resources.MMSYSERR_KEYNOTFOUND)
            dict.Add(MMRESULT.READERROR, My.Resources.MMSYSERR_READERROR)
            dict.Add(MMRESULT.WRITEERROR, My.Resources.MMSYSERR_WRITEERROR)
            dict.Add(MMRESULT.DELETEERROR, My.Resources.MMSYSERR_DELETEERROR)
            dict.Add(MMRESULT.VALNOTFOUND, My.Resources.MMSYSERR_VALNOTFOUND)
            dict.Add(MMRESULT.NODRIVERCB, My.Resources.MMSYSERR_NODRIVERCB)
            dict.Add(MMRESULT.MIDI_UNPREPARED, My.Resources.MIDIERR_UNPREPARED)
            dict.Add(MMRESULT.MIDI_STILLPLAYING, My.Resources.MIDIERR_STILLPLAYING)
            dict.Add(MMRESULT.MIDI_NOMAP, My.Resources.MIDIERR_NOMAP)
            dict.Add(MMRESULT.MIDI_NOTREADY, My.Resources.MIDIERR_NOTREADY)
            dict.Add(MMRESULT.MIDI_NODEVICE, My.Resources.MIDIERR_NODEVICE)
            dict.Add(MMRESULT.MIDI_INVALIDSETUP, My.Resources.MIDIERR_INVALIDSETUP)
            dict.Add(MMRESULT.MIDI_BADOPENMODE, My.Resources.MIDIERR_BADOPENMODE)
            dict.Add(MMRESULT.MIDI_DONT_CONTINUE, My.Resources.MIDIERR_DONT_CONTINUE)
            Return dict
        End Get
    End Property
End Module
