' Wraps a native MIDI input handle so that releasing it calls midiInClose, and passes the open,
' buffer and record-control calls on that handle to NativeMethods. InputOpen must succeed before
' the header calls are made, and a header must be prepared before it is added.
Option Explicit On
Option Strict On
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.ConstrainedExecution
Imports System.Security

''' <summary>
'''shim class only.
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class HMIDIIN
    Inherits CriticalHandleZeroOrMinusOneIsInvalid
    Protected Overrides Function ReleaseHandle() As Boolean
        ' If the close fails, the handle value is kept and False is returned, so the release
        ' counts as failed.
        If NativeMethods.midiInClose(handle) = MMRESULT.MMSYSERR_NOERROR Then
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
    Friend Function InputOpen(devId As Integer, inProc As DeviceCallbackProc) As MMRESULT
        Dim procPtr As IntPtr = Marshal.GetFunctionPointerForDelegate(inProc)
        ' The device id is also passed as the callback instance value. The function pointer stays
        ' valid only while the caller keeps the delegate alive.
        Dim res As MMRESULT = NativeMethods.midiInOpen(handle, devId, procPtr, New IntPtr(devId), CallbackOptions.Function)
        If res <> MMRESULT.MMSYSERR_NOERROR Then
            ' Zeroing the handle on failure keeps IsInvalid true, so ReleaseHandle never tries to
            ' close a device that never opened.
            handle = IntPtr.Zero
        End If
        Return res
    End Function
    Friend Function UnprepareHeader(obj As IntPtr) As MMRESULT
        Return NativeMethods.midiInUnprepareHeader(handle, obj, SystemInfo.HeaderSize)
    End Function
    Friend Function PrepareHeader(obj As IntPtr) As MMRESULT
        Return NativeMethods.midiInPrepareHeader(handle, obj, SystemInfo.HeaderSize)
    End Function

    Friend Function AddBuffer(obj As IntPtr) As MMRESULT
        Return NativeMethods.midiInAddBuffer(handle, obj, SystemInfo.HeaderSize)
    End Function
    Friend Function StopRec() As MMRESULT
        Return NativeMethods.midiInStop(handle)
    End Function
    Friend Function StartRec() As MMRESULT
        Return NativeMethods.midiInStart(handle)
    End Function
    Friend Function InReset() As MMRESULT
        Return NativeMethods.midiInReset(handle)
    End Function
End Class
