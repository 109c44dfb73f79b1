' Represents a packet with a fixed 16-byte header followed by a data payload, and converts it to
' and from bytes. The byte constructor parses the header fields in order and takes the rest as
' data. ToBytes writes the same fields in the same order, so a round trip reproduces the input.
' Multi-byte fields are big-endian on the wire: the helpers reverse bytes around BitConverter,
' which yields big-endian only on a little-endian host.
Imports System.IO

Friend Class RUDPPacket
    Private _Layer As Byte
    Private _MessageType As Byte
    Private _Payload As Byte
    Private _Version As Byte
    Private _MessageTid As UInt32
    Private _ResultPort As UInt16
    Private _LockId As UInt16
    Private _LockTid As UInt32
    Private _Data As Byte()

    ''' <summary>
    ''' Input shorter than 16 bytes fails: ReadByte throws at end of stream, and a short ReadBytes
    ''' leaves BitConverter too few bytes; whatever follows the header, even nothing, becomes Data.
    ''' </summary>
    Public Sub New(bytes As Byte())
        Using ms As New MemoryStream(bytes)
            Using br As New BinaryReader(ms)
                _Layer = br.ReadByte
                _MessageType = br.ReadByte
                _Payload = br.ReadByte
                _Version = br.ReadByte
                _MessageTid = ReadUInt32(br)
                _ResultPort = ReadUInt16(br)
                _LockId = ReadUInt16(br)
                _LockTid = ReadUInt32(br)
                _Data = br.ReadBytes(Convert.ToInt32(ms.Length - ms.Position))

            End Using
        End Using
    End Sub
    Public Sub New(layer As Byte, messageType As Byte, payload As Byte, version As Byte, messageTid As UInt32, resultPort As UInt16, lockId As UInt16, lockTid As UInt32, data As Byte())
        _Layer = layer
        _MessageType = messageType
        _Payload = payload
        _Version = version
        _MessageTid = messageTid
        _ResultPort = resultPort
        _LockId = lockId
        _LockTid = lockTid
        _Data = data
    End Sub
    Public Overrides Function ToString() As String
        Return String.Format("RUDP MsgId:{0}", _MessageTid)
    End Function
    Public Function ToBytes() As Byte()
        Using ms As New MemoryStream
            Using bw As New BinaryWriter(ms)
                bw.Write(_Layer)
                bw.Write(_MessageType)
                bw.Write(_Payload)
                bw.Write(_Version)
                bw.Write(WriteUInt32(_MessageTid))
                bw.Write(WriteUInt16(_ResultPort))
                bw.Write(WriteUInt16(_LockId))
                bw.Write(WriteUInt32(_LockTid))

                ' Data must not be Nothing here, because BinaryWriter.Write(Byte()) throws on
                ' Nothing.
                bw.Write(Data)
                Return ms.ToArray
            End Using
        End Using
    End Function
    Public ReadOnly Property Data As Byte()
        Get
            Return _Data
        End Get
    End Property
    Public ReadOnly Property MessageID As UInt32
        Get
            Return _MessageTid
        End Get
    End Property

    Protected Shared Function ReadUInt16(bin As BinaryReader) As UInt16
        ' Wire bytes 0x01 0x02 are reversed to 0x02 0x01, which BitConverter reads as 0x0102 = 258
        ' on a little-endian host.
        Dim b As Byte() = bin.ReadBytes(2)
        Array.Reverse(b)
        Return BitConverter.ToUInt16(b, 0)
    End Function
    Protected Shared Function ReadUInt32(bin As BinaryReader) As UInt32
        Dim b As Byte() = bin.ReadBytes(4)
        Array.Reverse(b)
        Return BitConverter.ToUInt32(b, 0)
    End Function
    Protected Shared Function ReadUInt64(bin As BinaryReader) As UInt64
        Dim b As Byte() = bin.ReadBytes(8)
        Array.Reverse(b)
        Return BitConverter.ToUInt64(b, 0)
    End Function
    Protected Shared Function WriteUInt32(value As UInt32) As Byte()
        ' On a little-endian host 258 gives 0x02 0x01, reversed to 0x01 0x02 so the high byte goes
        ' first.
        Dim b As Byte() = BitConverter.GetBytes(value)
        Array.Reverse(b)
        Return b
    End Function

    Protected Shared Function WriteUInt16(value As UInt16) As Byte()
        Dim b As Byte() = BitConverter.GetBytes(value)
        Array.Reverse(b)
        Return b
    End Function
End Class
