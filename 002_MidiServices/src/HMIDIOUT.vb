' Wraps a native MIDI output handle so that releasing it calls midiOutClose, and passes open,
' reset, header and send calls to NativeMethods. A long message needs its header prepared before
' OutLong and unprepared afterwards, while short messages go out directly.
Option Explicit On
Option Strict On
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.ConstrainedExecution
Imports System.Security

''' <summary>
''' Shim class only.
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class HMIDIOUT
    Inherits CriticalHandleZeroOrMinusOneIsInvalid
    Protected Overrides Function ReleaseHandle() As Boolean
        If NativeMethods.midiOutClose(handle) = MMRESULT.MMSYSERR_NOERROR Then
            handle = IntPtr.Zero
            Return True
        Else
            Return False
        End If
    End Function
    Friend ReadOnly Property DevHandle As IntPtr
        Get
            Return handle
        End Get
    End Property
    Friend Function OutputOpen(devId As Integer) As MMRESULT
        ' Opened with no callback, so no completion notices arrive. On failure the handle is
        ' zeroed so it stays invalid.
        Dim res As MMRESULT = NativeMethods.midiOutOpen(handle, devId, Nothing, Nothing, CallbackOptions.None)
        If res <> MMRESULT.MMSYSERR_NOERROR Then
            handle = IntPtr.Zero
        End If
        Return res
    End Function
    Friend Function UnprepareHeader(obj As IntPtr) As MMRESULT
        Return NativeMethods.midiOutUnprepareHeader(handle, obj, SystemInfo.HeaderSize)
    End Function
    Friend Function PrepareHeader(obj As IntPtr) As MMRESULT
        Return NativeMethods.midiOutPrepareHeader(handle, obj, SystemInfo.HeaderSize)
    End Function
    Friend Function OutLong(obj As IntPtr) As MMRESULT
        Return NativeMethods.midiOutLongMsg(handle, obj, SystemInfo.HeaderSize)
    End Function
    Friend Function OutReset() As MMRESULT
        Return NativeMethods.midiOutReset(handle)
    End Function
    ''' <summary>
    ''' msg packs the status in the low byte and the two data bytes above it. For example, note on
    ''' for channel 1, key 60, velocity 100 is &amp;H643C90.
    ''' </summary>
    Friend Function OutShort(msg As Integer) As MMRESULT
        Return NativeMethods.midiOutShortMsg(handle, msg)
    End Function
End Class
