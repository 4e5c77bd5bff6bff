' Builds an output MIDIHDR in unmanaged memory that points at a copy of the given bytes, ready to
' be prepared and sent as a long message. On release it unprepares the header through a callback,
' then frees both blocks.
Imports System.Runtime.InteropServices
Imports System.Runtime.ConstrainedExecution
Imports Microsoft.Win32.SafeHandles
Imports System.Security

''' <summary>
''' Shim class only.
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class midihdr_Out
    Inherits CriticalHandleZeroOrMinusOneIsInvalid
    Dim UnprepareProc As HeaderCallbackProc

    Dim SysexHandle As midiDataBlock
    Sub New(data As Byte(), cb As HeaderCallbackProc)
        ' The data block is created first, so a Nothing array throws before any header memory is
        ' allocated.
        SysexHandle = New midiDataBlock(data)
        UnprepareProc = cb
        Dim header As MIDIHDR = New MIDIHDR()
        header.lpData = SysexHandle.DataPtr
        header.BufferLength = data.Length
        ' For output the whole buffer is the message, so the recorded count equals its length.
        header.BytesRecorded = header.BufferLength
        header.dwUser = Nothing
        header.flags = HEADERFLAG.NONE
        MyBase.SetHandle(Marshal.AllocHGlobal(SystemInfo.HeaderSize))
        Marshal.StructureToPtr(header, handle, True)
    End Sub

    Friend ReadOnly Property HeaderPointer() As IntPtr
        Get
            Return Me.handle
        End Get
    End Property
    Protected Overrides Function ReleaseHandle() As Boolean
        If UnprepareProc.Invoke(Me) = MMRESULT.MMSYSERR_NOERROR Then
            SysexHandle.Dispose()
            Marshal.FreeHGlobal(handle)
            handle = IntPtr.Zero
            Return True
        End If
        Return False
    End Function
End Class
