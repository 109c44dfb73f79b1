' Describes one mixer output destination, built either from an XML node with named child elements
' or from a "[vmix_G-N]" text block of "key = value" lines. Each constructor records the group and
' the channel number within it. It then computes RealDST as the group's base destination plus the
' channel number minus one, choosing the base table from the device's vmix type and, for text
' input, also from its device type. The shared get_dst_from_vmix holds a group-to-base table.
Option Compare Text

<System.Xml.Serialization.XmlRoot(ElementName:="VMIX_Chan")>
Public Class VMIX_Dst


    <System.Xml.Serialization.XmlElement(ElementName:="VMIX_Chan_Num")>
    Public Property VMIX_Chan_Num As Integer
    <System.Xml.Serialization.XmlElement(ElementName:="Source_Name")>
    Public Property Source_Name As String
    <System.Xml.Serialization.XmlElement(ElementName:="Channel")>
    Public Property Channel As String
    <System.Xml.Serialization.XmlElement(ElementName:="Stream_Type")>
    Public Property Stream_Type As String
    <System.Xml.Serialization.XmlElement(ElementName:="Gain")>
    Public Property Gain As String
    <System.Xml.Serialization.XmlElement(ElementName:="Time_UP")>
    Public Property Time_UP As String
    <System.Xml.Serialization.XmlElement(ElementName:="Time_DOWN")>
    Public Property Time_DOWN As String
    <System.Xml.Serialization.XmlElement(ElementName:="RAMP")>
    Public Property RAMP As String

    Public Property Group As Integer

    Public Property RealDST As Integer
    Public Property Selector As String

    Public Sub New(ByVal group As Integer, node As System.Xml.XmlNode, ByVal ver_device As Device)
        Selector = ""
        Me.Group = group
        ' All eight child elements must be present; for a missing one SelectSingleNode returns
        ' Nothing and the InnerText read throws.
        Me.VMIX_Chan_Num = node.SelectSingleNode("VMIX_Chan_Num").InnerText
        Me.Source_Name = node.SelectSingleNode("Source_Name").InnerText

            Me.Channel = node.SelectSingleNode("Channel").InnerText
        ' Only "from_source", in any letter case, maps to "From Source"; every other value,
        ' including empty text, becomes "To Source".
        If node.SelectSingleNode("Stream_Type").InnerText.ToLower = "from_source" Then
            Me.Stream_Type = "From Source"
        Else
            Me.Stream_Type = "To Source"
        End If

        Me.Gain = node.SelectSingleNode("Gain").InnerText
        Me.Time_UP = node.SelectSingleNode("Time_UP").InnerText
        Me.Time_DOWN = node.SelectSingleNode("Time_DOWN").InnerText
        Me.RAMP = node.SelectSingleNode("RAMP").InnerText

        If ver_device.config.vmix = Device.vmix_type.iport Then
            ' Channels of one group occupy consecutive destinations from the base: channel 1 lands
            ' on the base itself, and channel 3 lands on base + 2.
            Me.RealDST = get_utils.get_dst_from_vmixiport(group) + Me.VMIX_Chan_Num - 1
        Else
            Me.RealDST = get_utils.get_dst_from_vmix(group) + Me.VMIX_Chan_Num - 1
        End If

    End Sub

    Public Sub New(ByVal node As String, ByVal ver_device As Device)
        Selector = ""
        ' Source_Name, Channel and Stream_Type are never set on this path and stay Nothing.
        ' Selector starts as "" so it is non-null even without an in_select line.
        Dim p As String() = node.Split(vbLf)
        For i As Integer = 0 To p.Count - 1
            ' The first Case that is true wins, so a line is tested as a header before it is
            ' tested for the key names; lines that match none are skipped.
            Select Case True
                Case p(i).Contains("[vmix_")
                    If Not p(i).Contains("data_end") Then
                        ' A header such as "[vmix_3-2]" yields "3-2", giving Group 3 and channel
                        ' 2. A header containing data_end is skipped, and a header without a dash
                        ' makes the (1) index fail.
                        Dim params As String = p(i).Replace("[vmix_", "").Replace("]", "")
                        Me.Group = CInt(params.Split("-")(0))
                        Me.VMIX_Chan_Num = CInt(params.Split("-")(1))
                    End If
                Case p(i).Contains("in_select")
                    Me.Selector = p(i).Replace("in_select = ", "")
                Case p(i).Contains("gain")
                    Me.Gain = p(i).Replace("gain = ", "")
                Case p(i).Contains("time_up")
                    Me.Time_UP = p(i).Replace("time_up = ", "")
                Case p(i).Contains("time_down")
                    Me.Time_DOWN = p(i).Replace("time_down = ", "")
                Case p(i).Contains("ramp")
                    Me.RAMP = p(i).Replace("ramp = ", "")
            End Select
        Next

        ' There is no local or parameter named group here, so it resolves to the Group property
        ' parsed from the header. iporthd and zephyr_connect devices use the iport base table even
        ' when the configured vmix type is not iport.
        If ver_device.config.vmix = Device.vmix_type.iport Then
            Me.RealDST = get_utils.get_dst_from_vmixiport(group) + Me.VMIX_Chan_Num - 1
        Else
            If ver_device.devicetype.ToLower = "iporthd" Or ver_device.devicetype.ToLower = "zephyr_connect" Then
                Me.RealDST = get_utils.get_dst_from_vmixiport(group) + Me.VMIX_Chan_Num - 1
            Else
                Me.RealDST = get_utils.get_dst_from_vmix(group) + Me.VMIX_Chan_Num - 1
            End If

        End If
    End Sub

    ''' <summary>
    ''' Maps group "1"–"8" to 64, 69 … 99 and group "9"–"16" to 312, 317 … 347, five apart. Empty or
    ''' any other text falls through to Nothing, which is returned as 0.
    ''' </summary>
    Public Shared Function get_dst_from_vmix(ByVal mix As String) As Integer


        Try

            If Not mix = "" Then
                Select Case mix
                    Case "1"
                        Return 64
                    Case "2"
                        Return 69
                    Case "3"
                        Return 74
                    Case "4"
                        Return 79
                    Case "5"
                        Return 84
                    Case "6"
                        Return 89
                    Case "7"
                        Return 94
                    Case "8"
                        Return 99

                    Case "9"
                        Return 312
                    Case "10"
                        Return 317
                    Case "11"
                        Return 322
                    Case "12"
                        Return 327
                    Case "13"
                        Return 332
                    Case "14"
                        Return 337
                    Case "15"
                        Return 342
                    Case "16"
                        Return 347

                End Select
            End If
        Catch ex As Exception

        End Try
     
        Return Nothing

    End Function


End Class
