Option Compare Text

Imports System.Net
Imports System.Net.Sockets
Imports System.Timers
Imports System.Text
Imports System.IO

Public Class CMsgPacket
	Private Shared ReadOnly SPECIALTAG1 As String = System.Text.Encoding.Default.GetString(New Byte() {&HFF, &HFF, &HFF, &HFF})
	Private Shared ReadOnly SPECIALTAG2 As String = System.Text.Encoding.Default.GetString(New Byte() {&HFF, &HFF, &HFF, &HFE})
	Public ReadOnly Values As New Dictionary(Of String, Object)
	''' <summary>
	''' The index of each prefix equals the DataTypes byte value, so this order must follow the
	''' enum.
	''' </summary>
	Public TypePrefix As String() = New String() {"n", "d", "s", "bv", "wv", "dv", "m", "b", "w", "q"} ' list of available data types in CMsg communications
	Public ReadOnly Id As String

	' **************************************************************************************************
	' create a blank CMsgPacket from a stream of bytes (reading)
	' unless the message is meant to be decoded in a specific way DO NOT CALL THIS FUNCTION DIRECTLY
	' instead call GetCMsg(byte[])
	' **************************************************************************************************
	Protected Sub New(ByVal bin As BinaryReader)
		' decode the ID
		Me.Id = ReadHeader(bin)

		' decode the number of Tags
		Dim nValues As UShort = ReadUInt16(bin)

		' decode the tags
		For i As Integer = 0 To nValues - 1
			' decode a single tag
			Dim tag As String = ReadHeader(bin)

			' decode the datatype - this will allow you to rename the same tag with a different datatype
			Dim datatype As DataTypes = bin.ReadByte()

			' create the new tag name with the datatype prefix
			If datatype < Me.TypePrefix.Length Then
				' The key carries the type prefix, picked by using the type byte as an index into
				' TypePrefix, so the same 4-byte tag sent with two types gives two keys; type 1
				' with tag "ABCD" is stored as "dABCD".
				tag = $"{Me.TypePrefix(CInt(datatype))}{tag}"
			Else
				' Types 49 and 78 land here and ReadValue reads them as length-prefixed byte
				' arrays; any other unknown type makes ReadValue throw NotSupportedException.
				tag = $"?{tag}"
			End If
			' Step back over the type byte because ReadValue reads the type byte itself before the
			' value.
			bin.BaseStream.Position -= 1

			' decode the value of the tag
			If datatype = DataTypes.NestMessage Then
				' deal with nested messages first since they are prefixed with the size of the message
				Dim len As UShort = Convert.ToUInt16(ReadValue(bin))
				Dim tmp As Byte() = bin.ReadBytes(len)
				' Each nested message recurses through GetCMsg, so deep nesting throws
				' InsufficientExecutionStackException here rather than overflowing the stack.
				System.Runtime.CompilerServices.RuntimeHelpers.EnsureSufficientExecutionStack()
				Dim cm As CMsgPacket = GetCMsg(tmp)
				' Dictionary.Add throws ArgumentException if the same prefixed tag appears twice
				' in one message.
				Values.Add(tag, cm)
			ElseIf datatype = DataTypes.None Then
				Debug.Fail(datatype.ToString) ' why are we encountering these?
			Else
				' store the value of the tag
				Values.Add(tag, ReadValue(bin))
			End If
		Next
	End Sub

	' **************************************************************************************************
	' create a blank CMsgPacket (writing)
	' **************************************************************************************************
	Public Sub New(ByVal id As String)
		Me.Id = id
	End Sub

	' **************************************************************************************************
	' create a CMsgPacket with the given ID and tag values (writing)
	' **************************************************************************************************
	Public Sub New(ByVal id As String, ByVal values As Object(,))
		Me.Id = id
		Me.AddTags(values)
	End Sub

	' **************************************************************************************************
	' create a CMsgPacket from a given stream of bytes (reading)
	' **************************************************************************************************
	Public Shared Function GetCMsg(ByVal bytes As Byte()) As CMsgPacket
		' Bytes left after the last tag are ignored.
		Using ms As New MemoryStream(bytes)
			Using bin As New BinaryReader(ms)
				Dim cm As New CMsgPacket(bin)
				Return cm
			End Using
		End Using
	End Function

	' **************************************************************************************************
	' Read a cmsg header which consists of
	'	4 bytes TAG
	' **************************************************************************************************
	Protected Shared Function ReadHeader(ByVal bin As BinaryReader) As String
		' Decode the ID
		Return System.Text.Encoding.Default.GetString(bin.ReadBytes(4))
	End Function

	' **************************************************************************************************
	' Read cmsg data
	'	1 byte  Data type
	'	X bytes data
	' **************************************************************************************************
	Friend Shared Function ReadValue(ByVal bin As BinaryReader) As Object
		Dim datatype As DataTypes = bin.ReadByte()
		Dim length As UShort

		Select Case datatype

			Case DataTypes.None
				Return Nothing

			Case DataTypes.Byte
				Return bin.ReadByte

			Case DataTypes.DWordInt32
				Return ReadInt32(bin)

			Case DataTypes.String
				length = ReadUInt16(bin)
				Dim s As String = System.Text.Encoding.Default.GetString(bin.ReadBytes(length))
				Return s

			Case DataTypes.ByteArray
				length = ReadUInt16(bin)
				Return bin.ReadBytes(length)

			Case CType(49, DataTypes), CType(78, DataTypes)
				length = ReadUInt16(bin)
				Return bin.ReadBytes(length)

			Case DataTypes.WordInt16
				Return ReadUInt16(bin)

			Case DataTypes.WordArray
				Return ReadInt16(bin)

			Case DataTypes.NestMessage
				Return ReadUInt16(bin)

			Case DataTypes.QWordInt64
				Return ReadInt64(bin)

			Case Else
				Throw New NotSupportedException($"Data type '{datatype}' not known")

		End Select
	End Function

	''' <summary>
	''' These byte values are written to the wire, so they must not be renumbered.
	''' </summary>
	Public Enum DataTypes As Byte
		None = 0			' none does not have a prefix
		DWordInt32 = 1		' d - signed 32-bit integer
		[String] = 2			' s - string
		ByteArray = 3		' bv - byte array
		WordArray = 4		' wv - 16-bit integer array
		DWordArray = 5		' dv - 32-bit integer array
		NestMessage = 6		' m - nested message
		[Byte] = 7			' b - unsigned 8-bit integer
		WordInt16 = 8		' w - unsigned 16-bit integer
		QWordInt64 = 9		' q - signed 64-bit integer
	End Enum

	''' <summary>
	''' Values on the wire are big-endian and BitConverter reads the machine order, so the bytes are
	''' reversed; 01 02 reads as 258. Fewer than 2 bytes left makes BitConverter throw.
	''' </summary>
	Protected Shared Function ReadUInt16(ByVal bin As BinaryReader) As UInt16
		Dim bytes As Byte() = bin.ReadBytes(2)
		Array.Reverse(bytes)
		Return BitConverter.ToUInt16(bytes, 0)
	End Function

	Protected Shared Function ReadInt16(ByVal bin As BinaryReader) As Int16
		Dim bytes As Byte() = bin.ReadBytes(2)
		Array.Reverse(bytes)
		Return BitConverter.ToInt16(bytes, 0)
	End Function

	Protected Shared Function ReadInt32(ByVal bin As BinaryReader) As Int32
		Dim bytes As Byte() = bin.ReadBytes(4)
		Array.Reverse(bytes)
		Return BitConverter.ToInt32(bytes, 0)
	End Function

	Protected Shared Function ReadInt64(ByVal bin As BinaryReader) As Int64
		Dim bytes As Byte() = bin.ReadBytes(8)
		Array.Reverse(bytes)
		Return BitConverter.ToInt64(bytes, 0)
	End Function

	Protected Shared Sub WriteInt16(ByVal bin As BinaryWriter, ByVal value As Int16)
		Dim bytes As Byte() = BitConverter.GetBytes(value)
		Array.Reverse(bytes)
		bin.Write(bytes)
	End Sub

	Protected Shared Sub WriteInt32(ByVal bin As BinaryWriter, ByVal value As Int32)
		Dim bytes As Byte() = BitConverter.GetBytes(value)
		Array.Reverse(bytes)
		bin.Write(bytes)
	End Sub

	Protected Shared Sub WriteInt64(ByVal bin As BinaryWriter, ByVal value As Int64)
		Dim bytes As Byte() = BitConverter.GetBytes(value)
		Array.Reverse(bytes)
		bin.Write(bytes)
	End Sub

	Public Overrides Function ToString() As String
		Dim texts As New StringBuilder
		' loop through the tags generating a list of tag=value[,] formatted values
		For Each kvp As KeyValuePair(Of String, Object) In Me.Values
			If kvp.Value Is Nothing Then
				texts.AppendFormat("    {0}=NULL, ", kvp.Key)

			ElseIf TypeOf kvp.Value Is CMsgPacket Then
				' A nested message is shown by calling its own ToString, so the nesting appears
				' inside the angle brackets.
				texts.AppendFormat("<{0}={1}>, ", kvp.Key, kvp.Value)

			ElseIf TypeOf kvp.Value Is Byte() Then
				Dim tmp As Byte() = DirectCast(kvp.Value, Byte())
				texts.AppendFormat("{0}={1}({2}({3})), ", kvp.Key, BitConverter.ToString(tmp), tmp.GetType.ToString, tmp.Length)

			Else
				texts.AppendFormat("{0}={1}({2}), ", kvp.Key, kvp.Value, kvp.Value.GetType.ToString)

			End If
		Next
		' create and return elements
		Return $"CMsg ID={Me.Id}, {texts.ToString.TrimEnd(","c, " "c)}"
	End Function

	' **************************************************************************************************
	' Encode the CMsgPacket into a stream of bytes (writing)
	' **************************************************************************************************
	Public Function ToBytes() As Byte()
		Using ms As New MemoryStream
			Using bin As New BinaryWriter(ms)

				' write the CMsg TAG (4 bytes)
				bin.Write(System.Text.Encoding.Default.GetBytes(Me.Id))

				' write the number of tags (2 bytes)
				Dim nValues As Int16 = Convert.ToInt16(Me.Values.Count)
				' Convert.ToInt16 throws OverflowException above 32767 tags.
				WriteInt16(bin, nValues)

				' write all tags in the collection
				For Each kvp As KeyValuePair(Of String, Object) In Me.Values
					bin.Write(System.Text.Encoding.Default.GetBytes(kvp.Key))
					WriteValue(bin, kvp.Value)
				Next

				Return ms.ToArray
			End Using
		End Using
	End Function

	' **************************************************************************************************
	' Add a single key value to the message
	' **************************************************************************************************
	Public Sub AddTag(ByVal tag As String, ByVal value As Object)
		' Everything before the last 4 characters is the type prefix: "bvABCD" splits into "bv"
		' and "ABCD". A tag shorter than 4 characters makes Substring throw.
		Dim dataType As String = tag.Substring(0, tag.Length - 4)
		Dim tagName As String = tag.Substring(dataType.Length)

		Select Case dataType
			Case "b"
				value = Convert.ToByte(value)
			Case "w"
				' Cast to Short so WriteValue sends it as a 16-bit word.
				value = CType(value, Short)
			Case "wv"
				value = CType(value, Short())
			Case "s"
				value = Convert.ToString(value)
			Case "bv"
				value = CType(value, Byte())
			Case "d"
				value = CType(value, Integer)
			Case "dv"
				value = CType(value, Integer())
			Case "m"
				value = CType(value, CMsgPacket)
			Case Else
				Throw New NotSupportedException($"No data type prefix on tag '{tag}'")
		End Select

		' Stored under the plain 4-character name, so ToBytes writes exactly the tag name before
		' the value.
		Me.Values.Add(tagName, value)
	End Sub

	' **************************************************************************************************
	' Add all values from an object array of key values to the message
	' **************************************************************************************************
	Public Sub AddTags(ByVal values As Object(,))
		For x As Integer = 0 To values.GetLength(0) - 1
			Dim tagname As Object = values(x, 0)
			AddTag(Convert.ToString(values(x, 0)), values(x, 1))
		Next
	End Sub

	' **************************************************************************************************
	' Return the tag string from the key value
	' **************************************************************************************************
	Public Function getTagValueString(tag As String) As String
		Return Convert.ToString(Me.Values(tag))
	End Function

	' **************************************************************************************************
	' Return the tag byte array from the key value
	' **************************************************************************************************
	Public Function getTagValueByteArray(tag As String) As Byte()
		Return CType(Me.Values(tag), Byte())
	End Function

	' **************************************************************************************************
	' Write a tag's value to the stream of bytes with an appropriate prefix
	' **************************************************************************************************
	Friend Shared Sub WriteValue(ByVal bin As BinaryWriter, ByVal value As Object)
		Dim length As Int16

		If value Is Nothing Then
			' None carries no data bytes; ReadValue returns Nothing for it.
			bin.Write(CType(DataTypes.None, Byte))
		ElseIf TypeOf value Is Byte Then
			bin.Write(CType(DataTypes.Byte, Byte))
			bin.Write(Convert.ToByte(value))
		ElseIf TypeOf value Is UInt16 Then
			bin.Write(CType(DataTypes.WordInt16, Byte))
			' A UInt16 above 32767 throws OverflowException here; UInt32 and UInt64 values past
			' the signed range throw the same way below.
			WriteInt16(bin, Convert.ToInt16(value))
		ElseIf TypeOf value Is Int16 Then
			bin.Write(CType(DataTypes.WordInt16, Byte))
			WriteInt16(bin, Convert.ToInt16(value))
		ElseIf TypeOf value Is UInt32 Then
			bin.Write(CType(DataTypes.DWordInt32, Byte))
			WriteInt32(bin, Convert.ToInt32(value))
		ElseIf TypeOf value Is Int32 Then
			bin.Write(CType(DataTypes.DWordInt32, Byte))
			WriteInt32(bin, Convert.ToInt32(value))
		ElseIf TypeOf value Is UInt64 Then
			bin.Write(CType(DataTypes.QWordInt64, Byte))
			WriteInt64(bin, Convert.ToInt64(value))
		ElseIf TypeOf value Is Int64 Then
			bin.Write(CType(DataTypes.QWordInt64, Byte))
			WriteInt64(bin, Convert.ToInt64(value))
		ElseIf TypeOf value Is String Then
			bin.Write(CType(DataTypes.String, Byte))
			Dim s As String = Convert.ToString(value)
			' The prefix is the character count while the reader takes that many bytes, so the two
			' agree only when each character encodes to one byte.
			length = Convert.ToInt16(s.Length)
			WriteInt16(bin, length)
			bin.Write(System.Text.Encoding.Default.GetBytes(s))
		ElseIf TypeOf value Is Byte() Then
			bin.Write(CType(DataTypes.ByteArray, Byte))
			Dim x As Byte() = CType(value, Byte())
			length = Convert.ToInt16(x.Length)
			WriteInt16(bin, length)
			bin.Write(x)
		ElseIf TypeOf value Is CMsgPacket Then
			bin.Write(CType(DataTypes.NestMessage, Byte))
			Dim cm As Byte() = DirectCast(value, CMsgPacket).ToBytes
			' The 2-byte length caps a nested message at 32767 bytes; a larger one throws
			' OverflowException.
			length = Convert.ToInt16(cm.Length)
			WriteInt16(bin, length)
			bin.Write(cm)
		Else
			Throw New NotSupportedException($"Data type '{value.GetType()}' not known")
		End If
	End Sub

End Class

Public Class Common

	Public Shared Function GetString(ByVal msg As Byte()) As String
		' did this because things were screwing up in visual studio when I created a string with \0
		'  this seems to work at least in the visual studio immediate window
		Dim results As String = System.Text.Encoding.ASCII.GetString(msg)
		' Every NUL is removed, not just trailing ones; ASCII decoding also turns bytes above 127
		' into '?'.
		Return results.Replace(ControlChars.NullChar, "")
	End Function

	Public Shared Function GetIp(ByVal address As Integer) As IPAddress
		' The integer holds the first octet in its high byte; &HC0A80001 gives 192.168.0.1.
		Return New IPAddress(BitConverter.GetBytes(address).Reverse.ToArray)
	End Function

	Public Shared Function ToLivewireAddress(ByVal axianum As Integer) As IPAddress
		Dim axianum1 As Integer = axianum Mod 256
		Dim axianum2 As Integer = axianum \ 256
		' Channel number splits into the last two octets: 1000 gives 239.192.3.232. Channels above
		' 65535 give a third octet over 255 and Parse throws FormatException.
		Return IPAddress.Parse("239.192." & axianum2 & "." & axianum1)
	End Function

	Public Shared Function EncodeIp(ByVal ip As IPAddress) As Integer
		Dim bytes As Byte() = ip.GetAddressBytes.Reverse.ToArray
		Return BitConverter.ToInt32(bytes, 0)
	End Function

	'' Create and return a byte array containing the message
	Public Shared Function EncodeString(ByVal msg As String, ByVal count As Integer) As Byte()
		' Zero bytes pad the message up to count: "abc" with count 8 gives 3 text bytes and 5
		' zeros. Padding is worked out from characters, so non-ASCII text comes out longer than
		' count. A longer message is cut to count characters.
		If msg.Length > count Then msg = msg.Substring(0, count)
		Dim padding As Byte() = New Byte(count - msg.Length - 1) {}
		Dim mbytes As Byte() = System.Text.Encoding.UTF8.GetBytes(msg)
		Dim combined As Byte() = New Byte(padding.Length + mbytes.Length - 1) {}
		mbytes.CopyTo(combined, 0)
		padding.CopyTo(combined, mbytes.Length)
		Return combined
	End Function

End Class

Public Class StartEventArgs
	Inherits EventArgs

	Private m_guid As String
	Public Property GUID() As String
		Get
			Return m_guid
		End Get
		Set(ByVal Value As String)
			m_guid = Value
		End Set
	End Property

End Class
