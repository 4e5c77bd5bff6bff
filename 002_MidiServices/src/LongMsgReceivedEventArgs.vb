' Carries one received long MIDI message and its timestamp. The bytes are exposed as a copied
' array, as a read-only sequence, as a length and as a hex string.
Option Explicit On
Option Strict On

''' <summary>
''' Long midi message eventargs class.
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class LongMsgReceivedEventArgs
    Inherits EventArgs
    Implements IMidiMsg, ILongMsg

    Const oldChar As Char = "-"c
    Const newChar As Char = " "c
    Private msgBytes As Byte()
    Private ts As Integer
    Sub New(data As Byte(), time As Integer)
        If data Is Nothing Then
            Throw New ArgumentNullException("data")
        End If
        ' The array is stored as given, not copied, so later changes by the caller show through
        ' Data, Length and Message.
        msgBytes = data
        ts = time
    End Sub

    Public ReadOnly Property Timestamp As Integer Implements IMidiMsg.Timestamp
        Get
            Return ts
        End Get
    End Property

    Public Function GetBytes() As Byte() Implements ILongMsg.GetBytes
        Return DirectCast(msgBytes.Clone(), Byte())
    End Function

    Public ReadOnly Property Message As String Implements ILongMsg.Message
        Get
            ' BitConverter joins the bytes with dashes, and these become spaces, so F0-7E-7F-F7
            ' reads F0 7E 7F F7.
            Return BitConverter.ToString(msgBytes).Replace(oldChar, newChar).ToUpperInvariant()
        End Get
    End Property

    Public ReadOnly Property Data As IEnumerable(Of Byte) Implements ILongMsg.Data
        Get
            Return msgBytes
        End Get
    End Property

    Public ReadOnly Property Length As Integer Implements ILongMsg.Length
        Get
            Return msgBytes.Length
        End Get
    End Property
End Class
