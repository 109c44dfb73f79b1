' Describes mixer mode channels and maps each channel number, 1 to 16, to a destination.
' VMODE_Chan67 and VMODE_Chan both read a plain XML node. VMODE_Chan also reads an AES67 XML
' layout, where channel and direction come from the sender address, and a "[vmode_N]" text block.
' The channel number is kept as a string and passed to a shared lookup table. The standard table
' is used unless the device's vmix type is iport or, for text input, the device type is iporthd or
' zephyr_connect.
Option Compare Text

''' <summary>
''' Reads only the plain XML layout and always uses the standard destination table, with no device
''' check.
''' </summary>
Public Class VMODE_Chan67

    <System.Xml.Serialization.XmlElement(ElementName:="VMODE_Chan_Num")>
    Public Property VMODE_Chan_Num As String
    <System.Xml.Serialization.XmlElement(ElementName:="Input_Selector")>
    Public Property Input_Selector As String
    <System.Xml.Serialization.XmlElement(ElementName:="Source_Name")>
    Public Property Source_Name As String
    <System.Xml.Serialization.XmlElement(ElementName:="Channel")>
    Public Property Channel As String
    <System.Xml.Serialization.XmlElement(ElementName:="Stream_Type")>
    Public Property Stream_Type As String
    <System.Xml.Serialization.XmlElement(ElementName:="Audio_Mode")>
    Public Property Audio_Mode As String
    Public Property RealDST As Integer
    Public Sub New(ByVal node As System.Xml.XmlNode)
        Me.VMODE_Chan_Num = node.SelectSingleNode("VMODE_Chan_Num").InnerText
        Me.Source_Name = node.SelectSingleNode("Source_Name").InnerText
        Me.Channel = node.SelectSingleNode("Channel").InnerText
        ' Only "from_source", in any letter case, gives "From Source"; all other text gives "To
        ' Source".
        If node.SelectSingleNode("Stream_Type").InnerText.ToLower = "from_source" Then
            Me.Stream_Type = "From Source"
        Else
            Me.Stream_Type = "To Source"
        End If

        Me.Audio_Mode = node.SelectSingleNode("Audio_Mode").InnerText
        Me.Input_Selector = node.SelectSingleNode("Input_Selector").InnerText
        ' The lookup returns a string that converts implicitly to Integer. A channel outside 1–16
        ' gives "", which cannot convert, so the constructor throws.
        Me.RealDST = get_dst_from_vmode(Me.VMODE_Chan_Num)
    End Sub

    Public Shared Function get_dst_from_vmode(ByVal src As String) As String

        ' Non-numeric text throws in CInt before any Case is tested. Channels 1–8 map to 104–111
        ' and 9–16 map to 352–359; for example, 10 gives "353".
        Select Case CInt(src)

            Case 1
                Return "104"
            Case 2
                Return "105"
            Case 3
                Return "106"
            Case 4
                Return "107"
            Case 5
                Return "108"
            Case 6
                Return "109"
            Case 7
                Return "110"
            Case 8
                Return "111"
            Case 9
                Return "352"
            Case 10
                Return "353"
            Case 11
                Return "354"
            Case 12
                Return "355"
            Case 13
                Return "356"
            Case 14
                Return "357"
            Case 15
                Return "358"
            Case 16
                Return "359"
        End Select


        Return ""
    End Function


End Class

Public Class VMODE_Chan

    <System.Xml.Serialization.XmlElement(ElementName:="VMODE_Chan_Num")>
    Public Property VMODE_Chan_Num As String
    <System.Xml.Serialization.XmlElement(ElementName:="Input_Selector")>
    Public Property Input_Selector As String
    <System.Xml.Serialization.XmlElement(ElementName:="Source_Name")>
    Public Property Source_Name As String
    <System.Xml.Serialization.XmlElement(ElementName:="Channel")>
    Public Property Channel As String
    <System.Xml.Serialization.XmlElement(ElementName:="Stream_Type")>
    Public Property Stream_Type As String
    <System.Xml.Serialization.XmlElement(ElementName:="Audio_Mode")>
    Public Property Audio_Mode As String
    Public Property RealDST As Integer
    Public Sub New(ByVal node As System.Xml.XmlNode, ByVal aes67 As Boolean, ByVal ver_device As Device)
        ' The AES67 layout is read without Channel or Stream_Type elements; both are derived from
        ' sender_IP_address through get_utils. RealDST always comes from the standard table here,
        ' whatever the device's vmix type.
        If aes67 Then
            Me.VMODE_Chan_Num = node.SelectSingleNode("VMODE_Chan_Num").InnerText
            Me.Source_Name = node.SelectSingleNode("Source_Name").InnerText
            Me.Channel = get_utils.get_livewirenumber(node.SelectSingleNode("sender_IP_address").InnerText)

            If get_utils.get_backfeed(node.SelectSingleNode("sender_IP_address").InnerText) = "From Source" Then
                Me.Stream_Type = "From Source"
            Else
                Me.Stream_Type = "To Source"
            End If

            Me.Audio_Mode = node.SelectSingleNode("Audio_Mode").InnerText
            Me.Input_Selector = node.SelectSingleNode("Input_Selector").InnerText
            Me.RealDST = VMODE_Chan.get_dst_from_vmode(Me.VMODE_Chan_Num)
        Else
            Me.VMODE_Chan_Num = node.SelectSingleNode("VMODE_Chan_Num").InnerText
            Me.Source_Name = node.SelectSingleNode("Source_Name").InnerText
            Me.Channel = node.SelectSingleNode("Channel").InnerText
            If node.SelectSingleNode("Stream_Type").InnerText.ToLower = "from_source" Then
                Me.Stream_Type = "From Source"
            Else
                Me.Stream_Type = "To Source"
            End If

            Me.Audio_Mode = node.SelectSingleNode("Audio_Mode").InnerText
            Me.Input_Selector = node.SelectSingleNode("Input_Selector").InnerText

            ' Plain XML input picks the iport table when the device's vmix type is iport; for
            ' example, channel 3 gives 178 instead of 106.
            If ver_device.config.vmix = Device.vmix_type.iport Then
                Me.RealDST = VMODE_Chan.get_dst_from_vmodeiport(Me.VMODE_Chan_Num)
            Else
                Me.RealDST = VMODE_Chan.get_dst_from_vmode(Me.VMODE_Chan_Num)
            End If

        End If
    End Sub

    Public Sub New(ByVal node As String, ByVal aes67 As Boolean, ByVal ver_device As Device)
        ' Only the channel number, Input_Selector and Audio_Mode are set on this path.
        ' Source_Name, Channel and Stream_Type stay Nothing, and the aes67 flag does not change
        ' the parsing.
        Dim p As String() = node.Split(vbLf)
        For i As Integer = 0 To p.Count - 1

            Select Case True
                ' The first true Case wins. A header such as "[vmode_5]" yields "5", and a header
                ' containing data_end is skipped so that it does not overwrite the number.
                Case p(i).Contains("[vmode_")
                    If Not p(i).Contains("data_end") Then
                        Me.VMODE_Chan_Num = p(i).Replace("[vmode_", "").Replace("]", "")
                    End If
                Case p(i).Contains("in_select")
                    Me.Input_Selector = p(i).Replace("in_select = ", "")
                ' The key is matched together with " = ", so only "mode = " lines set Audio_Mode,
                ' and Replace strips that text wherever it appears in the line.
                Case p(i).Contains("mode = ")
                    Me.Audio_Mode = p(i).Replace("mode = ", "")
            End Select
        Next


        ' The device rule matches VMIX_Dst: an iport vmix type, or an iporthd or zephyr_connect
        ' device type, selects the iport table.
        If ver_device.config.vmix = Device.vmix_type.iport Then
            Me.RealDST = VMODE_Chan.get_dst_from_vmodeiport(Me.VMODE_Chan_Num)
        Else
            If ver_device.devicetype.ToLower = "iporthd" Or ver_device.devicetype.ToLower = "zephyr_connect" Then
                Me.RealDST = VMODE_Chan.get_dst_from_vmodeiport(Me.VMODE_Chan_Num)
            Else
                Me.RealDST = VMODE_Chan.get_dst_from_vmode(Me.VMODE_Chan_Num)
            End If

        End If


    End Sub


    ''' <summary>
    ''' Uses the same table as VMODE_Chan67.get_dst_from_vmode: channels 1–8 map to 104–111 and 9–16
    ''' map to 352–359, and any other number returns "".
    ''' </summary>
    Public Shared Function get_dst_from_vmode(ByVal src As String) As String

        Select Case CInt(src)

            Case 1
                Return "104"
            Case 2
                Return "105"
            Case 3
                Return "106"
            Case 4
                Return "107"
            Case 5
                Return "108"
            Case 6
                Return "109"
            Case 7
                Return "110"
            Case 8
                Return "111"
            Case 9
                Return "352"
            Case 10
                Return "353"
            Case 11
                Return "354"
            Case 12
                Return "355"
            Case 13
                Return "356"
            Case 14
                Return "357"
            Case 15
                Return "358"
            Case 16
                Return "359"
        End Select


        Return ""
    End Function
    ''' <summary>
    ''' In the iport table, channels 1–16 map contiguously to 176–191, which is the channel plus
    ''' 175; for example, 16 gives "191". Other numbers give "", and non-numeric text throws in
    ''' CInt.
    ''' </summary>
    Public Shared Function get_dst_from_vmodeiport(ByVal src As String) As String

        Select Case CInt(src)

            Case 1
                Return "176"
            Case 2
                Return "177"
            Case 3
                Return "178"
            Case 4
                Return "179"
            Case 5
                Return "180"
            Case 6
                Return "181"
            Case 7
                Return "182"
            Case 8
                Return "183"
            Case 9
                Return "184"
            Case 10
                Return "185"
            Case 11
                Return "186"
            Case 12
                Return "187"
            Case 13
                Return "188"
            Case 14
                Return "189"
            Case 15
                Return "190"
            Case 16
                Return "191"
        End Select


        Return ""
    End Function

End Class
