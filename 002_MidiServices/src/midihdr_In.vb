' Owns an input MIDIHDR in unmanaged memory together with its data block. The driver fills the
' block with long messages, and GetBytes copies out what was recorded. On release, a callback to
' the owning device unprepares the header on the device's handle before any memory is freed.
Imports System.Runtime.InteropServices
Imports System.Runtime.ConstrainedExecution
Imports Microsoft.Win32.SafeHandles
Imports System.Security

''' <summary>
''' Shim class only.
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class midihdr_In
    Inherits CriticalHandleZeroOrMinusOneIsInvalid
    Dim UnprepareProc As HeaderCallbackProc
    Dim SysexHandle As midiDataBlock
    Sub New(cb As HeaderCallbackProc)
        UnprepareProc = cb
        Me.SetHandle(Marshal.AllocHGlobal(SystemInfo.HeaderSize))
        SysexHandle = New midiDataBlock()
        Dim header As MIDIHDR = New MIDIHDR()
        header.lpData = SysexHandle.DataPtr
        ' Must equal the BufferSize bytes allocated by the parameterless midiDataBlock constructor,
        ' because the driver writes up to this length.
        header.BufferLength = SystemInfo.BufferSize
        header.BytesRecorded = 0
        header.dwUser = Nothing
        header.flags = HEADERFLAG.NONE
        Marshal.StructureToPtr(header, handle, True)
    End Sub

    Public Function GetBytes() As Byte()
        ' The header is read back each time because the driver updates BytesRecorded in unmanaged
        ' memory.
        Dim header As MIDIHDR = CType(Marshal.PtrToStructure(handle, SystemInfo.HeaderType), MIDIHDR)
        Dim bytesRecorded As Int32 = header.BytesRecorded
        ' When no bytes were recorded, Nothing is returned instead of an empty array.
        If bytesRecorded < 1 Then
            Return Nothing
        End If
        Dim data As Byte() = New Byte(bytesRecorded - 1) {}
        Marshal.Copy(SysexHandle.DataPtr, data, 0, data.Length)
        Return data
    End Function
    Friend ReadOnly Property HeaderPointer() As IntPtr
        Get
            Return Me.handle
        End Get
    End Property
    Protected Overrides Function ReleaseHandle() As Boolean
        ' If unprepare fails, both blocks are kept, because the driver may still use them.
        If UnprepareProc.Invoke(Me) = MMRESULT.MMSYSERR_NOERROR Then
            SysexHandle.Dispose()
            Marshal.FreeHGlobal(handle)
            MyBase.SetHandle(IntPtr.Zero)
            Return True
        Else
            Return False
        End If

    End Function

End Class
