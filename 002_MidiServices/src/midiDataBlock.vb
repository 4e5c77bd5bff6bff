' Owns a block of unmanaged memory for MIDI message data, which FreeHGlobal frees on release. The
' parameterless form allocates SystemInfo.BufferSize bytes for input. The array form allocates
' exactly the array's length and copies the bytes in.
Imports System.Runtime.InteropServices
Imports System.Runtime.ConstrainedExecution
Imports Microsoft.Win32.SafeHandles

''' <summary>
''' shim class only
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class midiDataBlock
    Inherits CriticalHandleZeroOrMinusOneIsInvalid
    Sub New()
        MyBase.SetHandle(Marshal.AllocHGlobal(SystemInfo.BufferSize))
    End Sub
    Sub New(data As Byte())
        If data Is Nothing Then
            Throw New ArgumentNullException("data")
        End If
        ' The exact length makes the block match the BufferLength that midihdr_Out sets for it.
        MyBase.SetHandle(Marshal.AllocHGlobal(data.Length))
        Marshal.Copy(data, 0, handle, data.Length)
    End Sub
    ''' <summary>
    ''' Returns the private HGLOBAL as IntPtr.
    ''' </summary>
    ''' <value></value>
    Friend ReadOnly Property DataPtr() As IntPtr
        Get
            Return handle
        End Get
    End Property
    Protected Overrides Function ReleaseHandle() As Boolean
        Try
            Marshal.FreeHGlobal(handle)
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
