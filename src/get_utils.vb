' Shared helpers for a Windows Forms tool that works with networked audio devices. They turn
' stored codes into display text and back, read tagged values out of LWRP-style command strings,
' convert channel numbers to and from multicast addresses, and move UI updates onto the thread
' that owns the control. The largest path turns a backup file into a configuration document.
' loadbase64 unzips a base64 entry, DecompressFile gunzips it into a tar, ExtractTarByEntry and
' CheckXmlExists pull named files through a temporary export.tar, the Extract parsers build
' channel lists, and GetEngineBase64 writes those lists as lwrpCommand elements. Option Compare
' Text makes =, <> and Select Case on strings ignore case throughout.
Option Compare Text

Imports System.IO
Imports System.Management
Imports System.Security.Principal
Imports System.Net
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

''' <summary>
''' Every member is Shared, so callers reach the helpers through the class name and no instance is
''' needed to call them.
''' </summary>
Public Class get_utils
    Public Shared f As get_utils
    ''' <summary>
    ''' Each member carries an explicit integer from 0 to 13, so its numeric value stays fixed even
    ''' if members are reordered in the source.
    ''' </summary>
    Public Enum subscriptiontype
        normal = 0
        gpi = 1
        gpo = 2
        src = 3
        dst = 4
        cfggpo = 5
        meter = 6
        stream = 7
        enc = 8
        cfgenc = 9
        tzd = 10
        dec = 11
        cfgdec = 12
        cfggpio = 13
    End Enum

    ''' <summary>
    ''' Members take the implicit values 0, 1 and 2 in declaration order, so reordering them changes
    ''' their numbers.
    ''' </summary>
    Public Enum DestinationType
        vmix
        console
        vmixsub
    End Enum
    ''' <summary>
    ''' find device with device guid
    ''' </summary>
    ''' <param name="guid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_device(guid As String) As Device
        ' Walks MainForm.f.device_list in order and returns the first device whose guid equals the
        ' argument; under Option Compare Text that comparison ignores case. With no match the loop
        ' ends without a Return, so the function yields the default value of Device, which is
        ' Nothing if Device is a class.
        For Each c_device In MainForm.f.device_list
            If c_device.guid = guid Then
                Return c_device
            End If
        Next
    End Function
    ''' <summary>
    ''' enabled flag to text
    ''' </summary>
    ''' <param name="enabled"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_ch_enabled(enabled As String) As String
        ' Returns "Enabled" for "1", "Disabled" for "0" and "" for anything else.
        ' get_enabled_value maps the text back and sends "" and any other unknown text to "0".
        Select Case enabled
            Case "1"
                Return "Enabled"
            Case "0"
                Return "Disabled"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' state to text
    ''' </summary>
    ''' <param name="state"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_device_state(state As Boolean) As String
        If state Then
            Return "Powered On"
        Else

            Return "Powered Off"
        End If
    End Function

    ''' <summary>
    ''' Draws the icon at the origin of a bitmap of the icon's own size. The Graphics object is
    ''' released here, but the bitmap is returned live, so the caller owns it and must dispose it.
    ''' </summary>
    Shared Function GetBitmap(icon As System.Drawing.Icon) As System.Drawing.Bitmap
        ' Create a Bitmap.
        Dim bmp As New Bitmap(icon.Width, icon.Height)
        ' Make a Graphics object to do the drawing.
        Dim gr As Graphics = Graphics.FromImage(bmp)
        ' Draw the icon onto the Bitmap.     
        gr.DrawIcon(icon, 0, 0)
        ' Release resources used by the Graphics object.
        gr.Dispose()

        ' Return the result.
        Return bmp
    End Function

    ''' <summary>
    ''' Looks only at the direct children of dv_, not inside nested containers, for the
    ''' NumericUpDown whose lowered name is "numericupdown1", and returns its value as text. If no
    ''' such control is found the result is "".
    ''' </summary>
    Shared Function get_numeric_livewireaddress(dv_ As mcast_sender) As String
        For Each c_ctr As Control In dv_.Controls
            ' Is compares exact runtime types, so a control of a class derived from NumericUpDown
            ' is not picked up here.
            If c_ctr.GetType Is GetType(NumericUpDown) Then
                Dim l_numeric As NumericUpDown = c_ctr
                If l_numeric.Name.ToLower = "numericupdown1" Then
                    Return l_numeric.Value.ToString
                End If
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Collects the unicast addresses of every interface whose Name equals selectedAdapter
    ''' (case-insensitive through Option Compare Text), keeping only those
    ''' MainForm.f.IsValidIPAddress accepts. No matching adapter gives an empty list, and several
    ''' interfaces with the same name would all add their addresses.
    ''' </summary>
    Shared Function getCurrentIPList(selectedAdapter As String) As List(Of String)
        Dim iplist As New List(Of String)
        Dim fAdpaterFlag As Boolean = False
        Dim nics As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim ipProperties As System.Net.NetworkInformation.IPInterfaceProperties = Nothing
        Dim unicastIPAddresses As System.Net.NetworkInformation.UnicastIPAddressInformationCollection = Nothing
        Dim unicast As System.Net.NetworkInformation.UnicastIPAddressInformation = Nothing
        For Each nic As NetworkInformation.NetworkInterface In nics
            If nic.Name = selectedAdapter Then
                ipProperties = nic.GetIPProperties
                unicastIPAddresses = ipProperties.UnicastAddresses
                For Each unicast In unicastIPAddresses
                    If MainForm.f.IsValidIPAddress(unicast.Address.ToString) Then
                        iplist.Add(unicast.Address.ToString)
                    End If
                Next
            End If
        Next
        Return iplist
    End Function
    ''' <summary>
    ''' Uses the same interface and address filter as getCurrentIPList but records each address's
    ''' IPv4Mask. For one adapter the two lists therefore line up index by index, as long as the set
    ''' of interfaces does not change between the two calls.
    ''' </summary>
    Shared Function getCurrentIPSubmask(selectedAdapter As String) As List(Of String)
        Dim iplist As New List(Of String)
        Dim nics As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim ipProperties As System.Net.NetworkInformation.IPInterfaceProperties = Nothing
        Dim unicastIPAddresses As System.Net.NetworkInformation.UnicastIPAddressInformationCollection = Nothing
        Dim unicast As System.Net.NetworkInformation.UnicastIPAddressInformation = Nothing
        For Each nic As NetworkInformation.NetworkInterface In nics
            If nic.Name = selectedAdapter Then
                ipProperties = nic.GetIPProperties
                unicastIPAddresses = ipProperties.UnicastAddresses
                For Each unicast In unicastIPAddresses
                    If MainForm.f.IsValidIPAddress(unicast.Address.ToString) Then
                        iplist.Add(unicast.IPv4Mask.ToString)
                    End If
                Next
            End If
        Next
        Return iplist
    End Function

    ''' <summary>
    ''' Builds a bracketed, comma-separated list of fader numbers from 1 up to the child count of
    ''' the first control inside the device tab control keyed "console". Example: 3 children give
    ''' "[1,2,3]"; zero children skip the loop and give "[]".
    ''' </summary>
    Shared Function GetFaderList(ver_device As Device) As String
        Dim l_to_return As String = "["
        ' Precondition: the device's tabcontrol must hold a control keyed "console" that has at
        ' least one child; otherwise this chain of lookups fails before Count is read.
        Dim x_fader_cnt As Integer = ver_device.tabcontrol.Controls("console").Controls(0).Controls.Count
        For i As Integer = 1 To x_fader_cnt
            l_to_return = l_to_return & i
            If i <> x_fader_cnt Then
                l_to_return = l_to_return + ","
            End If
        Next
        Return l_to_return + "]"
    End Function

    ''' <summary>
    ''' Maps an advertised device type to a name used for that kind of device. The input is lowered
    ''' first, and unknown types give "". Several spellings share one result: "omnia.8x" and
    ''' "omnia8x" both give "Omnia8x", and "iport" and "ziport" both give "Iport".
    ''' </summary>
    Shared Function getDefaultDevice(device As String) As String
        Select Case device.ToLower
            Case "liveaes"
                Return "Oldnode_Aes"
            Case "analog node", "liveio"
                Return "Oldnode_Analog"
            Case "microphone node", "livemic"
                Return "Oldnode_Micnode"
            Case "element"
                Return "Element"
            Case "gpio"
                Return "Oldnode_Gpio"
            Case "fusion"
                Return "Fusion"
            Case "studio engine", "engine"
                Return "Engine"
            Case "iport", "ziport"
                Return "Iport"
            Case "omnia.8x"
                Return "Omnia8x"
            Case "pc windows driver", "lwwd"
                Return "Livewire_Driver24ch"
            Case "qor"
                Return "QOR"
            Case "zipone"
                Return "ZipOne"
            Case "vx engine"
                Return "VX"
            ' The mixed case of the "LiveRt" label does not matter, because Option Compare Text
            ' makes Select Case ignore case; lowered input "livert" therefore lands on this
            ' branch.
            Case "selector node", "LiveRt"
                Return "Oldnode_Router"
            Case "axianode.mic"
                Return "Xnode_Micnode"
            Case "axiaxnode.micproc"
                Return "Xnode_Micproc"
            Case "axiaxnode.gpio"
                Return "Xnode_Gpio"
            Case "axiaxnode.aes4x4"
                Return "Xnode_AES"
            Case "axiaxnode.analog4x4"
                Return "Xnode_Analog"
            Case "axiaxnode.combo"
                Return "Xnode_Mixednode"
            Case "axiaxnode.sdi"
                Return "Xnode_SDI"
            Case "axiaxnode.swps"
                Return "Xnode_Switch"
            Case "axiaxnode.router"
                Return "XSelector"
            Case "hp202"
                Return "hp202"
            Case "hp404"
                Return "hp404"
            Case "257pdm"
                Return "PDM"
            Case "axiaalsa"
                Return "Linux_Driver"
            Case "iceio"
                Return "PowerStation_Node"
            Case "ps_engine"
                Return "PowerStation_Engine"
            Case "omnia11"
                Return "Omnia11"
            Case "omnia8x"
                Return "Omnia8x"
            Case "ipcom"
                Return "Intercom"
            Case "lcdpanel"
                Return "LcdPanel"
            Case "xstream"
                Return "XStream"
            Case "zxs2"
                Return "Zephyr_ Xstream"
            Case "livert"
                Return "Oldnode_Router"
            Case "zipstreamr1"
                Return "Zipstream"
            Case "nx12"
                Return "Nx12"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Returns the Description of the first interface whose Name equals selectedAdapter, or "" when
    ''' none matches.
    ''' </summary>
    Shared Function getAdapterDescription(selectedAdapter As String) As String
        Dim returnstr As String = ""
        Dim fAdpaterFlag As Boolean = False
        Dim nics As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim ipProperties As System.Net.NetworkInformation.IPInterfaceProperties = Nothing
        Dim unicastIPAddresses As System.Net.NetworkInformation.UnicastIPAddressInformationCollection = Nothing
        Dim unicast As System.Net.NetworkInformation.UnicastIPAddressInformation = Nothing
        For Each nic As NetworkInformation.NetworkInterface In nics
            If nic.Name = selectedAdapter Then
                Return nic.Description
            End If
        Next
        Return returnstr
    End Function
    ''' <summary>
    ''' does datagrid contain have a cell with a value
    ''' </summary>
    ''' <param name="datagrid"></param>
    ''' <param name="value"></param>
    ''' <param name="index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function does_value_exsist(datagrid As DataGridView, value As String, index As Integer) As Boolean
        ' Scans every row, including the new-row placeholder of an editable grid, and returns True
        ' on the first cell in column index that equals value under text comparison. index must be
        ' a valid column index, or the Cells lookup throws.
        For Each c_stream As DataGridViewRow In datagrid.Rows
            If c_stream.Cells(index).Value = value Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' is this program running with elevated permission
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsAdministrator() As Boolean
        ' Builds a principal from the current Windows identity and asks whether it is in the
        ' built-in Administrators role. Under User Account Control, a process running with a
        ' filtered, non-elevated token gets False even for an administrator account.
        Return (New WindowsPrincipal(WindowsIdentity.GetCurrent())).IsInRole(WindowsBuiltInRole.Administrator)
    End Function
    ''' <summary>
    ''' get's config
    ''' </summary>
    ''' <param name="ver_device"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_xmlconfig(config_location As String, config As String, ver_device As Device, Optional iprobe As Boolean = False) As XmlDocument
        ' Chooses where to load the XML from. With iprobe set and a non-empty config, config is
        ' used as a full file path. Otherwise "Default" or "" loads the device type's template,
        ' "Import Iprobe Config" asks the user for a file, and any other name loads a saved
        ' config. For example, config_location "cfg", devicetype "Fusion" and config "Studio1"
        ' give cfg\Fusion\Config\Studio1.xml. Load errors are not caught here and reach the
        ' caller.
        Dim xml_data As New XmlDocument
        If iprobe And config <> "" Then
            xml_data.Load(config)
        Else
            If config = "Default" Or config = "" Then
                xml_data.Load(config_location & "\" & ver_device.devicetype & "\Template\" & ver_device.devicetype & ".xml")
            ElseIf config = "Import Iprobe Config" Then
                ' ShowDialog blocks until the user closes MainForm.f.config_load; any result other
                ' than OK falls back to the same template path as the Default case.
                If MainForm.f.config_load.ShowDialog = DialogResult.OK Then
                    xml_data.Load(MainForm.f.config_load.FileName)
                Else
                    xml_data.Load(config_location & "\" & ver_device.devicetype & "\Template\" & ver_device.devicetype & ".xml")
                End If
            Else
                xml_data.Load(config_location & "\" & ver_device.devicetype & "\Config\" & config & ".xml")
            End If
        End If
        Return xml_data
    End Function

    ''' <summary>
    ''' The "ON" and "OFF" strings produced here are exactly the two values set_state acts on.
    ''' </summary>
    Shared Function get_state(state As Boolean) As String
        If state Then
            Return "ON"
        Else
            Return "OFF"
        End If
    End Function

    ''' <summary>
    ''' The declared return type is String, so the Boolean result is converted and callers receive
    ''' "True" or "False" as text. Any state other than "on", in any case, gives "False", and a
    ''' Nothing state throws at ToLower.
    ''' </summary>
    Shared Function get_boolean(state As String) As String
        If state.ToLower = "on" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' function for thread calls to access window controls
    ''' </summary>
    ''' <remarks></remarks>
    Private Delegate Sub SetStateDelegate(check_box As CheckBox, state As String)
    ''' <summary>
    ''' Its signature matches InvokeControl, so that method can pass itself through Control.Invoke.
    ''' </summary>
    Public Delegate Sub UpdateControlDelegate(ctl As Object, ctl_val As String, value As Object)
    ''' <summary>
    ''' Invoke runs this same method synchronously on the thread that owns check_box; there
    ''' InvokeRequired is False and the box is updated. Only "ON" and "OFF" (in any case, through
    ''' Option Compare Text) change Checked; any other value leaves the box as it was.
    ''' </summary>
    Shared Sub set_state(check_box As CheckBox, state As String)
        If check_box.InvokeRequired Then
            Dim myDelegate As New SetStateDelegate(AddressOf set_state)
            check_box.Invoke(myDelegate, New Object() {check_box, state})
        Else
            If state = "ON" Then
                check_box.Checked = True
            ElseIf state = "OFF" Then
                check_box.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps "yes" or "active" (any case) to "1"; every other value, including "no", "inactive" and
    ''' empty text, gives "0". A Nothing value throws at ToLower.
    ''' </summary>
    Shared Function get_fpstat_value(value As String) As String
        Select Case value.ToLower()
            Case "yes", "active"
                Return "1"
            Case "no", "inactive"
                Return "0"
            Case Else
                Return "0"
        End Select
    End Function

    ''' <summary>
    ''' Reads the second dotted part of an address. "193" gives "To Source", and anything else,
    ''' including text with no dot, gives "From Source". This mirrors livewire_to_multicast, which
    ''' uses 239.193 for "To Source" and 239.192 for "From Source".
    ''' </summary>
    Shared Function get_backfeed(ip As String) As String
        Dim second_octet As String
        Dim octets() As String
        octets = Split(ip, ".")
        If octets.Count > 1 Then
            second_octet = octets(1)
            If second_octet = "192" Then
                Return "From Source"
            ElseIf second_octet = "193" Then
                Return "To Source"
            Else
                Return "From Source"
            End If
        Else
            Return "From Source"
        End If
    End Function

    ''' <summary>
    ''' Codes "0" to "6" map to meter audio names; any other code gives "".
    ''' </summary>
    Shared Function get_meteraudio(audio_code As String) As String
        Select Case audio_code
            Case "1"
                Return "Random Stereo"
            Case "2"
                Return "Random Left"
            Case "3"
                Return "Random Right"
            Case "4"
                Return "Sweep Stereo"
            Case "5"
                Return "Sweep Left"
            Case "6"
                Return "Sweep Right"
            Case "0"
                Return "Manual"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' With no declared return type the function returns Object. It maps the stream codes "12",
    ''' "240", "24" and "48" to names and anything else to "". get_streamtype_value reverses the
    ''' mapping but sends unknown names to "240".
    ''' </summary>
    Shared Function get_streamtype(stream As String)
        If stream = "12" Then
            Return "Live"
        ElseIf stream = "240" Then
            Return "Standard"
        ElseIf stream = "24" Then
            Return "Medium"
        ElseIf stream = "48" Then
            Return "AES67"
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' convert ipaddress to 0-32678 number
    ''' </summary>
    ''' <param name="ip"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_livewirenumber(ip As String) As String
        Dim lw_array() As String
        If ip = "" Then
            Return "0"
        End If
        ' Quotes arrive with ADDR values read through get_lwrpquotes, which keeps the quotation
        ' marks around the value.
        ip = ip.Replace(Chr(34), "")
        If MainForm.f.IsValidIPAddress(ip) = False Then
            ' A numeric value outside 1 to 32767, such as "0" or "40000", falls through to the
            ' address handling below.
            If IsNumeric(ip) Then
                If CInt(ip) > 0 And CInt(ip) < 32768 Then
                    Return ip
                End If
            End If
        End If
        If ip.Contains(":") Then
            ' This amounts to Left(ip, IndexOf(":")): the text before the colon is kept, so
            ' ":5004" becomes "" and is caught by the next test.
            ip = Left(ip, ip.Length - (ip.Length - ip.IndexOf(":")))
        End If
        ' VB string comparison treats Nothing as "", so this test also catches an empty result
        ' left by the quote stripping or the colon cut.
        If ip = Nothing Or ip = "0" Then
            Return ""
        End If
        ip = ip.Replace(Chr(34), "")
        If ip <> "" Then
            ' Splitting on both dots and spaces lets an ADDR value that still carries a trailing "
            ' <name>" part work, since the name lands after the fourth element. Input that reaches
            ' this split must have at least four parts, or lw_array(2) or lw_array(3) is out of
            ' range.
            lw_array = ip.Split(New Char() {"."c, " "c})
            If lw_array(0) = "255" Then
                Return "0"
            Else
                Return ((CInt(lw_array(2)) * 256 + CInt(lw_array(3))).ToString).Trim()
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Maps "2" to "Stereo" and "0" to "Mono", and everything else to "". With no declared return
    ''' type the result is Object.
    ''' </summary>
    Shared Function channelcount(channel As String)
        If channel = "2" Then
            Return "Stereo"
        ElseIf channel = "0" Then
            Return "Mono"
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' get vlaue of tag
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <param name="tag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_lwrpval(ByVal msg As String, ByVal tag As String) As String
        ' Finds the first occurrence of tag and, if the next character is ":" or "=", returns the
        ' text after it up to a space, LF or CR. Example: msg "SRC 5 PSNM:abc RTPE:1" with tag
        ' "PSNM" gives indx 6, the colon at 1-based position 11, j = 4 after counting ":abc", and
        ' Mid(msg, 12, 3) = "abc". Quotes get no special handling, so PSNM:"My Src" yields only
        ' the opening quote and My; get_lwrpquotes handles that case. Any unexpected error returns
        ' "".
        Try
            Dim indx As Integer
            Dim l As Integer

            ' The opening wrapper is dropped and the closing one becomes a line break, so a value
            ' at the end of one command stops at CR instead of running into the next command's
            ' text.
            msg = msg.Replace("<lwrpCommand>", "")
            msg = msg.Replace("</lwrpCommand>", vbCrLf)

            l = tag.Length

            ' IndexOf is an ordinary .NET string search, so unlike = under Option Compare Text it
            ' is case-sensitive. It also matches tag inside a longer word, and only this first
            ' occurrence is examined.
            indx = msg.IndexOf(tag)

            ' Requiring indx > 0 means a tag at the very start of msg counts as missing, so
            ' messages are expected to begin with a command word ahead of the tag.
            If indx > 0 Then
                ' GetChar is 1-based, so position indx + l + 1 is the character immediately after
                ' the tag.
                If (((GetChar(msg, indx + l + 1) = ":" Or GetChar(msg, indx + l + 1) = "="))) Then
                    Dim st As Integer
                    Dim j As Integer = 0
                    ' The scan starts on the separator itself, so j includes it; that is why the
                    ' result is taken from indx + l + 2 with length j - 1.
                    st = indx + l + 1

                    Try
                        ' The loop stops when j + st passes the length, so for a value that ends
                        ' the message j still counts up to its last character and no exception is
                        ' raised.
                        Do Until j + st > msg.Length ' don't look ahead beyond end of message

                            If (GetChar(msg, st + j) <> " " And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr) Then
                            Else
                                Exit Do
                            End If
                            j = j + 1
                        Loop
                    Catch ex As ArgumentException
                        ' GetChar throws ArgumentException for a position outside the string; in
                        ' that case the substring built from the count reached so far is returned
                        ' as well.
                        get_lwrpval = Mid(msg, indx + l + 2, j - 1)
                        Exit Function
                    End Try
                    Return Mid(msg, indx + l + 2, j - 1)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' get's name with  underscore
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <param name="tag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_dns(ByVal msg As String, ByVal tag As String) As String ' this is a function to solve name spaces
        ' Works like get_lwrpval, but the tag must be followed by a space and the scan starts on
        ' the first value character, so the full count j is used as the length. Example: msg "VER
        ' DEVN myname LWRP:1" with tag "DEVN" finds the space at position 9, sets st = 10, counts
        ' j = 6 and returns Mid(msg, 10, 6) = "myname". There is no outer handler, so a tag at the
        ' very end of msg makes the first GetChar test throw to the caller.
        Dim indx As Integer
        Dim l As Integer

        msg = msg.Replace("<lwrpCommand>", "")
        msg = msg.Replace("</lwrpCommand>", vbCrLf)

        l = tag.Length
        indx = msg.IndexOf(tag)

        If indx > 0 Then
            If (GetChar(msg, indx + l + 1) = " ") Then
                Dim st As Integer
                Dim j As Integer = 0
                st = indx + l + 2

                Try
                    Do Until j + st > msg.Length ' don't look ahead beyond end of message

                        If (GetChar(msg, st + j) <> " " And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr) Then
                        Else
                            Exit Do
                        End If
                        j = j + 1
                    Loop
                Catch ex As ArgumentException
                    get_dns = Mid(msg, indx + l + 2, j - 1)
                    Exit Function
                End Try
                get_dns = Mid(msg, indx + l + 2, j)

            Else : get_dns = ""
            End If
        Else : get_dns = ""
        End If
    End Function
    ''' <summary>
    ''' get all vmix form's
    ''' </summary>
    ''' <param name="tp"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_vmixers(tp As TabControl) As List(Of v_mix)
        ' A TabControl's children are its TabPages. Every page whose Text contains "vmix" in any
        ' case adds its first child, which must be a v_mix, since the implicit conversion throws
        ' otherwise; a page with no children throws at Controls(0).
        Dim l_to_return As New List(Of v_mix)
        For Each vmixer As Control In tp.Controls
            If vmixer.Text.ToLower.Contains("vmix") Then
                l_to_return.Add(vmixer.Controls(0))
            End If
        Next
        Return l_to_return
    End Function
    ''' <summary>
    ''' get form
    ''' </summary>
    ''' <param name="ip"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Shared Function get_form(ByVal device_guid As String) As TabControl
        ' Finds the device's TabControl, first among MainForm tab pages whose Tag equals device_guid, then
        ' among TabForm windows with that Tag. It returns the first child in either case, which
        ' must be a TabControl, or Nothing when none is found.
        Dim result As TabControl = Nothing
        Dim gotit As Boolean = False
        For Each frm In Application.OpenForms
            If frm.name = "MainForm" Then
                For Each ctl As Control In frm.controls
                    If gotit Then Exit For
                    If TypeOf (ctl) Is TabControl Then

                        With CType(ctl, TabControl)
                            For Each dev As TabPage In .TabPages
                                If gotit Then Exit For
                                ' Tag is an Object, so this is a late-bound comparison with the
                                ' guid string done under text comparison; a page with no Tag does
                                ' not match a non-empty guid.
                                If dev.Tag = device_guid.ToString() Then
                                    ' This loop only takes the page's first child if there is one;
                                    ' a page with no children leaves result unchanged and gotit
                                    ' False.
                                    For Each t As Control In dev.Controls
                                        result = t
                                        gotit = True
                                        Exit For
                                    Next
                                End If
                            Next
                        End With
                    End If
                Next
            ElseIf frm.name = "TabForm" Then
                If frm.Tag = device_guid.ToString Then
                    For Each t As Control In frm.Controls
                        result = t
                        gotit = True
                        Exit For
                    Next
                End If
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' gets livewire hash value
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <param name="tag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_lwrphash(ByVal msg As String, ByVal tag As String) As String
        ' Returns the text after tag followed by "#", stopping at a space, LF, CR or a dot.
        ' Example: msg "SRC 7 ID#42 X" with tag "ID" finds "#" at position 9, counts "#42" so j =
        ' 3, and returns Mid(msg, 10, 2) = "42"; "ID#4.2" would give "4". A tag at index 0, or a
        ' tag not followed by "#", gives "".
        Dim indx As Integer
        Dim l As Integer

        msg = msg.Replace("<lwrpCommand>", "")
        msg = msg.Replace("</lwrpCommand>", vbCrLf)

        l = tag.Length
        indx = msg.IndexOf(tag)

        If indx > 0 Then
            If (GetChar(msg, indx + l + 1) = "#") Then
                Dim st As Integer
                Dim j As Integer = 0
                st = indx + l + 1

                Try
                    Do Until j + st > msg.Length ' don't look ahead beyond end of message

                        ' The dot is a stop character here, unlike in get_lwrpval, so a dotted
                        ' value is cut at its first dot.
                        If (GetChar(msg, st + j) <> " " And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr And GetChar(msg, st + j) <> ".") Then
                        Else
                            Exit Do
                        End If
                        j = j + 1
                    Loop
                Catch ex As ArgumentException
                    get_lwrphash = Mid(msg, indx + l + 2, j - 1)
                    Exit Function
                End Try
                get_lwrphash = Mid(msg, indx + l + 2, j - 1)
            Else
                get_lwrphash = ""
            End If
        Else
            get_lwrphash = "" ' return null string if tag not found
        End If
    End Function
    ''' <summary>
    ''' Performs the same scan as get_lwrphash, with the same stop characters, so it gives the same
    ''' result for the same input.
    ''' </summary>
    Shared Function get_lwrphashiport(ByVal msg As String, ByVal tag As String) As String
        Dim indx As Integer
        Dim l As Integer

        msg = msg.Replace("<lwrpCommand>", "")
        msg = msg.Replace("</lwrpCommand>", vbCrLf)

        l = tag.Length
        indx = msg.IndexOf(tag)

        If indx > 0 Then
            If (GetChar(msg, indx + l + 1) = "#") Then
                Dim st As Integer
                Dim j As Integer = 0
                st = indx + l + 1

                Try
                    Do Until j + st > msg.Length ' don't look ahead beyond end of message

                        If (GetChar(msg, st + j) <> " " And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr And GetChar(msg, st + j) <> ".") Then
                        Else
                            Exit Do
                        End If
                        j = j + 1
                    Loop
                Catch ex As ArgumentException
                    get_lwrphashiport = Mid(msg, indx + l + 2, j - 1)
                    Exit Function
                End Try
                get_lwrphashiport = Mid(msg, indx + l + 2, j - 1)
            Else
                get_lwrphashiport = ""
            End If
        Else
            get_lwrphashiport = "" ' return null string if tag not found
        End If
    End Function
    ''' <summary>
    ''' check if ip address is valid
    ''' </summary>
    ''' <param name="port"></param>
    ''' <param name="ip"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function checkipportavail(port As Integer, ip As String) As Boolean

        ' Validity is decided by MainForm.f.IsValidIPAddress on ip. For a rejected ip a modal
        ' message box is shown before False is returned, so the call blocks until the user
        ' dismisses it.
        If MainForm.f.IsValidIPAddress(ip) Then
            Return True
        Else
            MsgBox("IP Address Cannot Be Found")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads a tag=value pair whose value may contain spaces: the scan stops only at LF, CR or a
    ''' comma. Example: "KEY 1 TEXT=On Air,COLOR=RED" with tag "TEXT" finds "=" at position 11,
    ''' counts "=On Air" so j = 7, and returns Mid(msg, 12, 6) = "On Air".
    ''' </summary>
    Shared Function get_lwrpbuttontext(ByVal msg As String, ByVal tag As String) As String
        Dim indx As Integer
        Dim l As Integer

        msg = msg.Replace("<lwrpCommand>", "")
        msg = msg.Replace("</lwrpCommand>", vbCrLf)

        l = tag.Length
        indx = msg.IndexOf(tag)

        If indx > 0 Then
            If (GetChar(msg, indx + l + 1) = "=") Then
                Dim st As Integer
                Dim j As Integer = 0
                st = indx + l + 1

                Try
                    ' And evaluates every operand. When the value runs to the end of msg, the
                    ' GetChar calls are made one position past the end and throw
                    ' ArgumentException; the handler below then returns the value counted so far.
                    While j + st <= msg.Length And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr And GetChar(msg, st + j) <> ","
                        j = j + 1
                    End While
                Catch ex As ArgumentException
                    get_lwrpbuttontext = Mid(msg, indx + l + 2, j - 1)
                    Exit Function
                End Try
                get_lwrpbuttontext = Mid(msg, indx + l + 2, j - 1)
            Else
                get_lwrpbuttontext = ""
            End If
        Else
            get_lwrpbuttontext = "" ' return null string if tag not found
        End If
    End Function

    ''' <summary>
    ''' Same pattern as get_lwrpbuttontext, but the value also stops at a space. For example, msg
    ''' "LVL GAIN=-3 MUTE=0" with tag "GAIN" gives j = 3 and "-3".
    ''' </summary>
    Shared Function get_lwrpequals(ByVal msg As String, ByVal tag As String) As String
        Dim indx As Integer
        Dim l As Integer

        msg = msg.Replace("<lwrpCommand>", "")
        msg = msg.Replace("</lwrpCommand>", vbCrLf)

        l = tag.Length
        indx = msg.IndexOf(tag)

        If indx > 0 Then
            If (GetChar(msg, indx + l + 1) = "=") Then
                Dim st As Integer
                Dim j As Integer = 0
                st = indx + l + 1

                Try
                    While j + st <= msg.Length And GetChar(msg, st + j) <> "," And GetChar(msg, st + j) <> " " And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr
                        j = j + 1
                    End While
                Catch ex As ArgumentException
                    get_lwrpequals = Mid(msg, indx + l + 2, j - 1)
                    Exit Function
                End Try
                get_lwrpequals = Mid(msg, indx + l + 2, j - 1)
            Else
                get_lwrpequals = ""
            End If
        Else
            get_lwrpequals = "" ' return null string if tag not found
        End If
    End Function

    ''' <summary>
    ''' Same pattern again, but the value stops at "]" instead of a comma. For example, msg
    ''' "[COLOR=RED]" with tag "COLOR" finds "=" at position 7, counts "=RED" so j = 4, and returns
    ''' "RED".
    ''' </summary>
    Shared Function get_lwrpbuttoncolor(ByVal msg As String, ByVal tag As String) As String
        Dim indx As Integer
        Dim l As Integer

        msg = msg.Replace("<lwrpCommand>", "")
        msg = msg.Replace("</lwrpCommand>", vbCrLf)

        l = tag.Length
        indx = msg.IndexOf(tag)

        If indx > 0 Then
            If (GetChar(msg, indx + l + 1) = "=") Then
                Dim st As Integer
                Dim j As Integer = 0
                st = indx + l + 1

                Try
                    While j + st <= msg.Length And GetChar(msg, st + j) <> "]" And GetChar(msg, st + j) <> " " And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr
                        j = j + 1
                    End While
                Catch ex As ArgumentException
                    get_lwrpbuttoncolor = Mid(msg, indx + l + 2, j - 1)
                    Exit Function
                End Try
                get_lwrpbuttoncolor = Mid(msg, indx + l + 2, j - 1)
            Else
                get_lwrpbuttoncolor = ""
            End If
        Else
            get_lwrpbuttoncolor = "" ' return null string if tag not found
        End If
    End Function

    ''' <summary>
    ''' Returns a quoted value together with its quotes. st skips the separator and the opening
    ''' quote, j counts the characters up to the closing quote, and the result is j + 2 characters
    ''' starting just after the separator. Example: msg SRC 5 PSNM:"My Src" RTPE:1 with tag "PSNM"
    ''' gives st = 13, j = 6 and Mid(msg, 12, 8), which is the value with both quotes. Unlike the
    ''' parsers above, this one does not strip the lwrpCommand wrappers.
    ''' </summary>
    Shared Function get_lwrpquotes(ByVal msg As String, ByVal tag As String) As String
        Dim indx As Integer
        Dim l As Integer
        Try
            l = tag.Length
            indx = msg.IndexOf(tag)

            If indx > 0 Then
                If (((GetChar(msg, indx + l + 1) = ":" Or GetChar(msg, indx + l + 1) = "="))) Then
                    Dim st As Integer
                    Dim j As Integer = 0
                    st = indx + l + 3

                    While j + st <= msg.Length And GetChar(msg, st + j) <> Chr(34) And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr
                        j = j + 1 ' keep advancing till end of quotes
                    End While
                    get_lwrpquotes = Mid(msg, indx + l + 2, j + 2)
                Else
                    get_lwrpquotes = ""
                End If
            Else
                get_lwrpquotes = "" ' return null string if tag not found
            End If
        Catch ex As Exception
            ' Any exception, such as GetChar reading past the end when no closing quote or line
            ' break follows, falls back to get_lwrpval's space-delimited reading of the same tag.
            get_lwrpquotes = get_lwrpval(msg, tag)
        End Try
    End Function

    ''' <summary>
    ''' Performs the same scan as get_lwrpquotes but has no fallback, so errors reach the caller; a
    ''' missing tag or a different separator gives "-1" rather than "".
    ''' </summary>
    Shared Function get_lwrpquotesdst(ByVal msg As String, ByVal tag As String) As String   ' note for messages in form ADDR:\"ip\"  get destination name in format ip <Dest name>
        Dim indx As Integer
        Dim l As Integer

        l = tag.Length
        indx = msg.IndexOf(tag)

        If indx > 0 Then
            If (((GetChar(msg, indx + l + 1) = ":" Or GetChar(msg, indx + l + 1) = "="))) Then
                Dim st As Integer
                Dim j As Integer = 0
                st = indx + l + 3 ' should always start with quote "

                While j + st <= msg.Length And GetChar(msg, st + j) <> Chr(34) And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr
                    j = j + 1 ' keep advancing till end of quotes
                End While
                get_lwrpquotesdst = Mid(msg, indx + l + 2, j + 2)
            Else
                get_lwrpquotesdst = "-1"
            End If
        Else
            get_lwrpquotesdst = "-1"
        End If
    End Function


    ''' <summary>
    ''' Expects tag to be followed by a space and returns the text after it up to a quote, space, LF
    ''' or CR. Example: "LVL 4 GAIN -12 X" with tag "GAIN" gives st = 12, j = 3 and "-12". The
    ''' caller must make sure tag occurs in msg, because the index is not tested before GetChar is
    ''' called.
    ''' </summary>
    Shared Function get_num(ByVal msg As String, ByVal tag As String) As String ' this is a function to return numeric string (without quotes)
        Dim indx As Integer
        Dim l As Integer
        l = tag.Length
        indx = msg.IndexOf(tag)

        If (GetChar(msg, indx + l + 1) = " ") Then
            Dim st As Integer
            Dim j As Integer = 0
            st = indx + l + 2

            Try
                Do Until j + st > msg.Length ' don't look ahead beyond end of message

                    If (GetChar(msg, st + j) <> Chr(34) And GetChar(msg, st + j) <> " " And GetChar(msg, st + j) <> vbLf And GetChar(msg, st + j) <> vbCr) Then
                    Else
                        Exit Do
                    End If
                    j = j + 1
                Loop
            Catch ex As ArgumentException
                get_num = Mid(msg, indx + l + 2, j - 1)
                Exit Function
            End Try
            get_num = Mid(msg, indx + l + 2, j)
        Else
            get_num = ""
        End If
    End Function
    ''' <summary>
    ''' get true/false
    ''' </summary>
    ''' <param name="enabled"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_enabled_value(enabled As String) As String
        ' The text "Enabled" (any case) gives "1"; everything else, including "", gives "0".
        If enabled = "Enabled" Then
            Return "1"
        Else
            Return "0"
        End If

    End Function
    ''' <summary>
    ''' get channel count
    ''' </summary>
    ''' <param name="channels"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_channelcount_value(channels As String) As String
        ' Only "Stereo" (any case) gives "2"; every other text gives "1".
        If channels = "Stereo" Then
            Return "2"
        Else
            Return "1"
        End If
    End Function
    ''' <summary>
    ''' get stream type
    ''' </summary>
    ''' <param name="streamtype"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function get_streamtype_value(streamtype As String) As String
        ' Reverses get_streamtype; an unknown or empty name gives "240", the Standard code.
        If streamtype = "Live" Then
            Return "12"
        ElseIf streamtype = "Standard" Then
            Return "240"
        ElseIf streamtype = "Medium" Then
            Return "24"
        ElseIf streamtype = "AES67" Then
            Return "48"
        Else
            Return "240"
        End If
    End Function

    Shared Function livewire_to_multicast(ByVal address As String, ByVal backfeed As String) As String
        If address Is Nothing Then
            Return "255.255.255.255"
        End If
        ' A value such as "4005 <St1 Out>" keeps only "4005"; without this cut, the digit in the
        ' name would join the number and give 40051.
        If address.Contains("<") Or address.Contains(">") Then
            Dim m_data() As String = address.Split(" ")
            address = m_data(0)
        End If

        Dim result, n2 As String, n3 As Integer
        ' All non-digits are dropped, so a quoted number still converts. Digits from every part
        ' are joined together, so the input must be a channel number; text whose digits exceed the
        ' Integer range throws when it is assigned to n3.
        address = Regex.Replace(address, "[^\d]", "")
        If address = "" Then Return ""
        If address = " " Then Return ""
        ' address is a string here, so the comparisons with 32767 and 65535 are late-bound numeric
        ' ones; they work because only digits remain.
        If address = "0" Or address = 32767 Or address = 65535 Then
            ' brdcast
            Return ("255.255.255.255")
        Else
            n3 = address
            result = n3 Mod 256
            n2 = (n3 \ 256)
            ' n2 already holds the whole quotient as text, so Val followed by Math.Round gives
            ' back the same number.
            n2 = Math.Round(Val(n2))
            If backfeed = "To Source" Then
                Return ("239.193." & n2 & "." & result)
            ElseIf backfeed = "From Source" Then
                Return ("239.192." & n2 & "." & result)
            Else
                Return ("")
            End If
        End If
    End Function
    ''' <summary>
    ''' Builds the list of advertised sources for every device in MainForm.f.device_list by reading
    ''' its tab pages. A "sources" page adds enabled grid rows that have a non-empty, non-zero
    ''' number in column 3, named from column 1. A page whose name contains vmix adds its sub output
    ''' and outputs 1 to 5 whose type is not "disabled". A page whose name contains vmode adds grid
    ''' rows whose column 10 is not "Disabled", using columns 9 and 8. Number text that is not
    ''' numeric makes CInt throw.
    ''' </summary>
    Shared Function load_virtualdevicesources() As List(Of LivewireAdvertismentClient.Source)
        Dim src_num As Integer = 0
        Dim l_to_return As New List(Of LivewireAdvertismentClient.Source)
        Dim lw_addr As String = ""
        Dim c_device As Device = Nothing
        For Each c_device In MainForm.f.device_list
            Dim c_tabs As TabControl = c_device.tabcontrol
            For Each c_tabpage As TabPage In c_tabs.TabPages
                ' The page Name, not its Text, decides the branch: "sources" must match exactly,
                ' while the other two are substring tests.
                If c_tabpage.Name.ToLower = "sources" Then
                    Dim c_panel As sourcepanel = c_tabpage.Controls(0)
                    Dim c_data_table As DataGridView = c_panel.Controls(0)
                    For Each c_row As DataGridViewRow In c_data_table.Rows
                        ' Column 2 holds the enabled state, column 3 the channel number and column
                        ' 1 the name. Under Option Compare Text, "disabled" in any case is
                        ' skipped.
                        If c_data_table.Rows(c_row.Index).Cells(2).Value <> "Disabled" And c_data_table.Rows(c_row.Index).Cells(3).Value <> "" And c_data_table.Rows(c_row.Index).Cells(3).Value <> "0" Then
                            Dim l_src_pn As Integer = 0
                            Dim lw_src As String = Regex.Replace(c_data_table.Rows(c_row.Index).Cells(3).Value, "[^\d]", "")
                            If c_data_table.Rows(c_row.Index).Cells(3).Value <> "" Then
                                l_src_pn = CInt(c_data_table.Rows(c_row.Index).Cells(3).Value)
                            End If
                            src_num += 1
                            l_to_return.Add(New LivewireAdvertismentClient.Source With {.primarySourceId = l_src_pn, .sourceName = c_data_table.Rows(c_row.Index).Cells(1).Value})
                        End If
                    Next
                ElseIf c_tabpage.Name.ToLower.Contains("vmix") Then
                    ' Each mixer has its own page, so only this page's mixer is read here.
                    Dim c_vmixer As New List(Of v_mix) From {c_tabpage.Controls(0)}
                    For Each c_mixer In c_vmixer
                        If TryCast(c_mixer.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem <> Nothing Then
                            If TryCast(c_mixer.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then
                                Dim l_src_num As Integer = 0
                                Dim lw_src As String = Regex.Replace(c_mixer.vmix_sub_srcnum.Text, "[^\d]", "")
                                If c_mixer.vmix_sub_srcnum.Text <> "" Then
                                    l_src_num = CInt(c_mixer.vmix_sub_srcnum.Text)
                                End If
                                src_num = src_num + 1
                                l_to_return.Add(New LivewireAdvertismentClient.Source With {.primarySourceId = l_src_num, .sourceName = c_mixer.vmix_sub_name.Text})
                            End If
                        End If
                        ' Outputs 1 to 5 are looked up by key among the mixer's direct children as
                        ' vmix{i}_outsrctype, vmix{i}_outsrcnum and vmix{i}_outsrcnam. An empty
                        ' number text gives id 0.
                        For i As Integer = 1 To 5
                            If TryCast(c_mixer.Controls("vmix" & i.ToString & "_outsrctype"), ComboBox).SelectedItem <> Nothing Then
                                If TryCast(c_mixer.Controls("vmix" & i.ToString & "_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then
                                    Dim src_num_l As Integer = 0
                                    If TryCast(c_mixer.Controls("vmix" & i.ToString & "_outsrcnum"), TextBox).Text <> "" Then
                                        src_num_l = CInt(TryCast(c_mixer.Controls("vmix" & i.ToString & "_outsrcnum"), TextBox).Text)
                                    End If
                                    src_num = src_num + 1
                                    l_to_return.Add(New LivewireAdvertismentClient.Source With {.primarySourceId = src_num_l, .sourceName = c_mixer.Controls("vmix" & i.ToString & "_outsrcnam").Text})
                                End If
                            End If
                            ' DoEvents lets the form repaint during a long scan, but event
                            ' handlers then run in the middle of these loops. Any handler that
                            ' adds or removes devices, tab pages or grid rows would make the
                            ' enclosing For Each throw.
                            Application.DoEvents()
                        Next
                    Next
                ElseIf c_tabpage.Name.ToLower.Contains("vmode") Then
                    Dim c_vmode As v_mode = c_tabpage.Controls(0)
                    Dim c_data_table As DataGridView = c_vmode.Controls(0)
                    For Each c_row As DataGridViewRow In c_data_table.Rows
                        If c_data_table.Rows(c_row.Index).Cells(10).Value <> "Disabled" Then
                            Dim src_num_l As Integer = 0
                            Dim lw_src As String = Regex.Replace(c_data_table.Rows(c_row.Index).Cells(9).Value, "[^\d]", "")
                            If c_data_table.Rows(c_row.Index).Cells(9).Value <> "" Then
                                src_num_l = CInt(c_data_table.Rows(c_row.Index).Cells(9).Value)
                            End If
                            src_num = src_num + 1
                            l_to_return.Add(New LivewireAdvertismentClient.Source With {.primarySourceId = src_num_l, .sourceName = c_data_table.Rows(c_row.Index).Cells(8).Value})
                        End If
                    Next
                End If
                Application.DoEvents()
            Next
            Application.DoEvents()
        Next
        Return l_to_return
    End Function

    ''' <summary>
    ''' With preserveAspectRatio, the smaller of the two scale factors is applied to both sides so
    ''' the result fits inside size. Example: 400 x 200 into 100 x 100 gives factors 0.25 and 0.5,
    ''' so the result is 100 x 50. Otherwise the image is stretched to size exactly. The source
    ''' image is not disposed, and the caller owns the new bitmap.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal image As Image, ByVal size As Size, Optional ByVal preserveAspectRatio As Boolean = True) As Image
        Dim newWidth As Integer
        Dim newHeight As Integer
        If preserveAspectRatio Then
            Dim originalWidth As Integer = image.Width
            Dim originalHeight As Integer = image.Height
            Dim percentWidth As Single = CSng(size.Width) / CSng(originalWidth)
            Dim percentHeight As Single = CSng(size.Height) / CSng(originalHeight)
            Dim percent As Single = If((percentHeight < percentWidth), percentHeight, percentWidth)
            newWidth = CInt(originalWidth * percent)
            ' A side that rounds to 0 makes the Bitmap constructor throw ArgumentException; for
            ' example, 1000 x 10 fitted into 10 x 10 gives a height of 0.1, which CInt turns into
            ' 0.
            newHeight = CInt(originalHeight * percent)
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        Dim newImage As Image = New Bitmap(newWidth, newHeight)
        Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using
        Return newImage
    End Function


    Shared Function split_multicast_dst(ByVal msg As String) As String
        If msg Is Nothing Then Return ""
        ' A pair of quotes on its own, the empty quoted value, counts as no address.
        If msg = """""" Then Return ""
        Dim i As Integer
        Dim size As Integer = msg.Length
        i = msg.IndexOf("<")
        If i = -1 Then
            i = msg.IndexOf("&lt;")
            If i = -1 Then
                Return msg
            End If
        End If
        Return (Left(msg, i)).Trim

    End Function

    '  This function turns "225.1.2.3 <st1_mon>"" into  " <st1_mon>"
    Shared Function split_dstname_dst(ByVal msg As String) As String ' this function returns names in message after an IP address 227.1.2.3 < sample name >  " <st1_mon>"
        '225.1.2.3 <st1_mon>  becomes <st1_mon>

        If msg = "" Then Return ""
        ' With literal brackets, Mid starts at 1-based i, which is the character before "<". The
        ' result is therefore " " plus that character and the bracketed name, so "X <St1>" gives i
        ' 2, j 6 and "  <St1>". With escaped brackets, Mid starts right after "&lt;" and takes the
        ' characters before "&gt;", so "X &lt;St1&gt;" gives " <St1>". If a bracket is missing in
        ' both forms, the result is "".
        Dim i, j As Integer
        i = msg.IndexOf("<")
        j = msg.IndexOf(">")
        If i = -1 Or j = -1 Then
            i = msg.IndexOf("&lt;")
            j = msg.IndexOf("&gt;")
            If i = -1 Or j = -1 Then
                Return ""
            Else
                Return " <" & Mid(msg, i + 5, j - i - 4) & ">"
            End If
        Else
            Return " " & Mid(msg, i, j - i + 2)
        End If
    End Function

    ''' <summary>
    ''' Values 2 to 9 map to ports A and B in pairs: even values give A, odd values give B, and the
    ''' digit is (value - 2) \ 2, so 7 gives ".B2". Every other value, including 0, 1 and 10, gives
    ''' ".A0". The result is an Object, since no return type is declared.
    ''' </summary>
    Shared Function get_encoder_io(value As Integer)
        Select Case value
            Case 2
                Return ".A0"
            Case 3
                Return ".B0"
            Case 4
                Return ".A1"
            Case 5
                Return ".B1"
            Case 6
                Return ".A2"
            Case 7
                Return ".B2"
            Case 8
                Return ".A3"
            Case 9
                Return ".B3"

            Case Else
                Return ".A0"

        End Select
    End Function

    ''' <summary>
    ''' Mix numbers 1 to 8 map to 64 + 5 * (mix - 1), and 9 to 16 map to 312 + 5 * (mix - 9), so "3"
    ''' gives 74 and "10" gives 317. Each mix owns five consecutive destination numbers from that
    ''' start, which get_vmix_from_dst reverses. Other text, including "", gives 0.
    ''' </summary>
    Shared Function get_dst_from_vmix(mix As String) As Integer
        Try
            If mix <> "" Then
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
        Return 0
    End Function

    ''' <summary>
    ''' Same layout for the other device family: 1 to 8 give 136 + 5 * (mix - 1), and 9 to 16 give
    ''' 251 + 5 * (mix - 9), so "2" gives 141. get_vmix_from_dstiport reverses the 136 to 175 block.
    ''' </summary>
    Shared Function get_dst_from_vmixiport(mix As String) As Integer
        Try

            If mix <> "" Then
                Select Case mix
                    Case "1"
                        Return 136
                    Case "2"
                        Return 141
                    Case "3"
                        Return 146
                    Case "4"
                        Return 151
                    Case "5"
                        Return 156
                    Case "6"
                        Return 161
                    Case "7"
                        Return 166
                    Case "8"
                        Return 171
                    Case "9"
                        Return 251
                    Case "10"
                        Return 256
                    Case "11"
                        Return 261
                    Case "12"
                        Return 266
                    Case "13"
                        Return 271
                    Case "14"
                        Return 276
                    Case "15"
                        Return 281
                    Case "16"
                        Return 286
                End Select
            End If
        Catch ex As Exception

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Gives each mix's first source number: 1 to 8 give 20 + 5 * (mix - 1), and 9 to 16 give 149 +
    ''' 5 * (mix - 9), so "9" gives 149. Unknown text gives 68 rather than 0. get_vmix_from_src
    ''' reverses these five-wide blocks.
    ''' </summary>
    Shared Function get_src_from_vmix(mix As String) As Integer
        Select Case mix
            Case "1"
                Return 20
            Case "2"
                Return 25
            Case "3"
                Return 30
            Case "4"
                Return 35
            Case "5"
                Return 40
            Case "6"
                Return 45
            Case "7"
                Return 50
            Case "8"
                Return 55
            Case "9"
                Return 149
            Case "10"
                Return 154
            Case "11"
                Return 159
            Case "12"
                Return 164
            Case "13"
                Return 169
            Case "14"
                Return 174
            Case "15"
                Return 179
            Case "16"
                Return 184
            Case Else
                Return 68
        End Select
    End Function

    ''' <summary>
    ''' Sub-mix sources are consecutive: 1 to 8 give 59 + mix (60 to 67), and 9 to 16 give 180 + mix
    ''' (189 to 196); anything else gives 0. get_vmixsub_from_src reverses the mapping.
    ''' </summary>
    Shared Function get_src_from_vmixsub(mix As String) As Integer
        Select Case mix
            Case "1"
                Return 60
            Case "2"
                Return 61
            Case "3"
                Return 62
            Case "4"
                Return 63
            Case "5"
                Return 64
            Case "6"
                Return 65
            Case "7"
                Return 66
            Case "8"
                Return 67
            Case "9"
                Return 189
            Case "10"
                Return 190
            Case "11"
                Return 191
            Case "12"
                Return 192
            Case "13"
                Return 193
            Case "14"
                Return 194
            Case "15"
                Return 195
            Case "16"
                Return 196
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Reverses get_dst_from_vmix: any number inside a mix's five-wide block gives that mix, so 76
    ''' falls in 74 to 78 and gives "3". Numbers outside the blocks give "", and CInt throws for an
    ''' empty or non-numeric dst.
    ''' </summary>
    Shared Function get_vmix_from_dst(dst As String) As String
        Select Case CInt(dst)
            Case 64 To 68
                Return "1"
            Case 69 To 73
                Return "2"
            Case 74 To 78
                Return "3"
            Case 79 To 83
                Return "4"
            Case 84 To 88
                Return "5"
            Case 89 To 93
                Return "6"
            Case 94 To 98
                Return "7"
            Case 99 To 103
                Return "8"
            Case 312 To 316
                Return "9"
            Case 317 To 321
                Return "10"
            Case 322 To 326
                Return "11"
            Case 327 To 331
                Return "12"
            Case 332 To 336
                Return "13"
            Case 337 To 341
                Return "14"
            Case 342 To 346
                Return "15"
            Case 347 To 351
                Return "16"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Each mode has a single destination: 104 to 111 give modes 1 to 8 (dst - 103), and 352 to 359
    ''' give modes 9 to 16 (dst - 343), so 354 gives "11". Other numbers give "", and CInt throws
    ''' for a non-numeric dst.
    ''' </summary>
    Shared Function get_vmode_from_dst(dst As String) As String
        Select Case CInt(dst)
            Case 104
                Return "1"
            Case 105
                Return "2"
            Case 106
                Return "3"
            Case 107
                Return "4"
            Case 108
                Return "5"
            Case 109
                Return "6"
            Case 110
                Return "7"
            Case 111
                Return "8"
            Case 352
                Return "9"
            Case 353
                Return "10"
            Case 354
                Return "11"
            Case 355
                Return "12"
            Case 356
                Return "13"
            Case 357
                Return "14"
            Case 358
                Return "15"
            Case 359
                Return "16"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Reverses the 136 to 175 block of get_dst_from_vmixiport: each five-wide block gives one mix
    ''' from 1 to 8, and other numbers give "".
    ''' </summary>
    Shared Function get_vmix_from_dstiport(dst As String) As String
        Select Case CInt(dst)
            Case 136 To 140
                Return "1"
            Case 141 To 145
                Return "2"
            Case 146 To 150
                Return "3"
            Case 151 To 155
                Return "4"
            Case 156 To 160
                Return "5"
            Case 161 To 165
                Return "6"
            Case 166 To 170
                Return "7"
            Case 171 To 175
                Return "8"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Destinations 176 to 183 give modes 1 to 8 (dst - 175). Unlike the other reverse lookups, an
    ''' unknown number gives "0" rather than "".
    ''' </summary>
    Shared Function get_vmode_from_dstiport(dst As String) As String
        Select Case CInt(dst)
            Case 176
                Return "1"
            Case 177
                Return "2"
            Case 178
                Return "3"
            Case 179
                Return "4"
            Case 180
                Return "5"
            Case 181
                Return "6"
            Case 182
                Return "7"
            Case 183
                Return "8"
            Case Else
                Return "0"
        End Select
    End Function
    ''' <summary>
    ''' Reverses get_src_from_vmix: 20 to 59 and 149 to 188 are split into five-wide blocks, so 152
    ''' falls in 149 to 153 and gives "9".
    ''' </summary>
    Shared Function get_vmix_from_src(src As String) As String
        Select Case CInt(src)
            Case 20 To 24
                Return "1"
            Case 25 To 29
                Return "2"
            Case 30 To 34
                Return "3"
            Case 35 To 39
                Return "4"
            Case 40 To 44
                Return "5"
            Case 45 To 49
                Return "6"
            Case 50 To 54
                Return "7"
            Case 55 To 59
                Return "8"
            Case 149 To 153
                Return "9"
            Case 154 To 158
                Return "10"
            Case 159 To 163
                Return "11"
            Case 164 To 168
                Return "12"
            Case 169 To 173
                Return "13"
            Case 174 To 178
                Return "14"
            Case 179 To 183
                Return "15"
            Case 184 To 188
                Return "16"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Sources 69 to 84 give modes 1 to 16 as src - 68, so 77 gives "9"; other numbers give "".
    ''' </summary>
    Shared Function get_vmode_from_src(src As String) As String
        Select Case CInt(src)
            Case 69
                Return "1"
            Case 70
                Return "2"
            Case 71
                Return "3"
            Case 72
                Return "4"
            Case 73
                Return "5"
            Case 74
                Return "6"
            Case 75
                Return "7"
            Case 76
                Return "8"
            Case 77
                Return "9"
            Case 78
                Return "10"
            Case 79
                Return "11"
            Case 80
                Return "12"
            Case 81
                Return "13"
            Case 82
                Return "14"
            Case 83
                Return "15"
            Case 84
                Return "16"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Reverses get_src_from_vmixsub: 60 to 67 give 1 to 8, and 189 to 196 give 9 to 16.
    ''' </summary>
    Shared Function get_vmixsub_from_src(src As String) As String
        Select Case CInt(src)
            Case 60
                Return "1"
            Case 61
                Return "2"
            Case 62
                Return "3"
            Case 63
                Return "4"
            Case 64
                Return "5"
            Case 65
                Return "6"
            Case 66
                Return "7"
            Case 67
                Return "8"
            Case 189
                Return "9"
            Case 190
                Return "10"
            Case 191
                Return "11"
            Case 192
                Return "12"
            Case 193
                Return "13"
            Case 194
                Return "14"
            Case 195
                Return "15"
            Case 196
                Return "16"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' update control
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <param name="ctl_val"></param>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Shared Sub InvokeControl(ctl As Object, ctl_val As String, value As Object)
        ' From a thread other than the owner, the call is sent synchronously through Invoke and
        ' re-enters here on the UI thread. There the property named ctl_val is found by reflection
        ' and value is converted with Convert.ChangeType; for example, InvokeControl(label,
        ' "Text", 5) sets Text to "5". An unknown property name leaves info as Nothing and throws,
        ' and the target type must be one Convert.ChangeType supports. Because Invoke waits, a
        ' worker that calls this while the UI thread waits on that worker deadlocks.
        If ctl.InvokeRequired Then
            ctl.Invoke(New UpdateControlDelegate(AddressOf InvokeControl), New Object() {ctl, ctl_val, value})
        Else
            Dim typeControl As Type = ctl.GetType()
            Dim info As System.Reflection.PropertyInfo = typeControl.GetProperty(ctl_val)
            info.SetValue(ctl, Convert.ChangeType(value, info.PropertyType), Nothing)
        End If
    End Sub
    ''' <summary>
    ''' These delegate types match InvokeDatagrid and getSelectedComboItem, so each of those methods
    ''' can pass itself to Invoke.
    ''' </summary>
    Private Delegate Sub UpdateDataGridDelegate(datagrid As DataGridView, row As Integer, cell As Integer, value As String)
    Private Delegate Function getComboItem(combo As ComboBox) As String
    ''' <summary>
    ''' Moves the call to the grid's owning thread the same way InvokeControl does, then writes
    ''' value into the given row and column; both indexes must be in range.
    ''' </summary>
    Public Shared Sub InvokeDatagrid(datagrid As DataGridView, row As Integer, cell As Integer, value As String)
        If datagrid.InvokeRequired Then
            datagrid.Invoke(New UpdateDataGridDelegate(AddressOf InvokeDatagrid), New Object() {datagrid, row, cell, value})

        Else

            datagrid.Rows(row).Cells(cell).Value = value

        End If

    End Sub

    ''' <summary>
    ''' Invoke returns the marshalled call's result as Object, which is converted back to String.
    ''' With no selection the result is "".
    ''' </summary>
    Public Shared Function getSelectedComboItem(combo As ComboBox) As String
        If combo.InvokeRequired Then
            Dim get_item As getComboItem = New getComboItem(AddressOf getSelectedComboItem)
            Return combo.Invoke(get_item, New Object() {combo})
        Else
            If Not combo.SelectedItem Is Nothing Then
                Return combo.SelectedItem.ToString()
            End If

            Return ""
        End If

    End Function
    ''' <summary>
    ''' for consoles coming in, get's console show's
    ''' </summary>
    ''' <param name="xmlnode"></param>
    ''' <param name="ver_device"></param>
    ''' <remarks></remarks>
    Shared Function GetConsoleShows(xmlnode As XmlNode, ver_device As Device)

        ' Reads each child of configuration/shows that has exactly two attributes into a
        ' ConsoleShowProfile built from attributes t and x and the element name. For each
        ' grandchild, a profile property named after the element, with dots turned into
        ' underscores (so "a.b" matches a_b), receives the v attribute when it is a String
        ' property. A grandchild with no such property becomes a ConsoleShowProfileChannel whose
        ' matching properties are filled from its children's v attributes. The result is a List(Of
        ' ConsoleShowProfile), returned as Object.
        Dim l_shows As New List(Of ConsoleShowProfile)
        ' SelectSingleNode returns Nothing when the path is absent, and the ChildNodes access on
        ' the next line then throws, so xmlnode must contain configuration/shows.
        Dim con_node = xmlnode.SelectSingleNode("configuration/shows")
        For Each c_sub_item As XmlNode In con_node.ChildNodes
            ' The count test does not check names, so an element with two attributes other than t
            ' and x makes the Attributes lookups return Nothing and throw.
            If c_sub_item.Attributes.Count = 2 Then
                Dim l_scene As New ConsoleShowProfile(c_sub_item.Attributes("t").Value, c_sub_item.Attributes("x").Value, c_sub_item.Name)
                For Each c_sub_param As XmlNode In c_sub_item.ChildNodes
                    If Not l_scene.GetType().GetProperty(c_sub_param.Name.Replace(".", "_")) Is Nothing Then
                        If l_scene.GetType().GetProperty(c_sub_param.Name.Replace(".", "_")).PropertyType Is GetType(String) Then
                            l_scene.GetType().GetProperty(c_sub_param.Name.Replace(".", "_")).SetValue(l_scene, c_sub_param.Attributes("v").Value)
                        Else
                            For Each l_chan_prop As Object In c_sub_param.ChildNodes
                                If Not l_scene.GetType().GetProperty(c_sub_param.Name.Replace(".", "_")) Is Nothing Then
                                    Dim l_prop1 As System.Reflection.PropertyInfo = l_scene.GetType().GetProperty(c_sub_param.Name).GetValue(l_scene).GetType().GetProperty(l_chan_prop.name)
                                    SetPropertyValueByPath(l_scene, c_sub_param.Name & "." & l_chan_prop.name, "TEST")
                                    l_prop1.SetValue(l_scene.GetType().GetProperty(c_sub_param.Name).GetValue(l_scene).GetType().GetProperty(l_chan_prop.name), "Value")
                                End If
                            Next

                        End If


                    Else
                        Dim l_chan As New ConsoleShowProfileChannel(c_sub_param.Name)
                        For Each c_chan_prop As XmlNode In c_sub_param.ChildNodes
                            If Not l_chan.GetType().GetProperty(c_chan_prop.Name.Replace(".", "_")) Is Nothing Then
                                l_chan.GetType().GetProperty(c_chan_prop.Name.Replace(".", "_")).SetValue(l_chan, c_chan_prop.Attributes("v").Value)
                            End If
                        Next
                        l_scene.AddChannel(l_chan)
                    End If


                Next
                l_shows.Add(l_scene)
            End If
        Next
        Return l_shows
    End Function

    ''' <summary>
    ''' Splits "Name[index]" into its parts: "Channels[3]" gives namePart "Channels", indexPart "3"
    ''' and True, while a name without "[" gives the name itself, Nothing and False. A "[" with no
    ''' "]" after it makes the Substring length negative and throws.
    ''' </summary>
    Shared Function CrackPropertyName(ByVal name As String, ByRef namePart As String, ByRef indexPart As Object) As Boolean
        If name.Contains("[") Then
            namePart = name.Substring(0, name.IndexOf("[", StringComparison.Ordinal))
            Dim startBrace As Integer = name.IndexOf("[", StringComparison.Ordinal)
            Dim endBrace As Integer = name.IndexOf("]", StringComparison.Ordinal)
            indexPart = name.Substring(startBrace + 1, endBrace - startBrace - 1)

            Return True
        End If

        namePart = name
        indexPart = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Reads a property of obj, or an indexed item when the name has brackets: "Channels[2]" reads
    ''' obj.Channels and then its Item property with the integer 2. The index text must parse as an
    ''' Integer, and a missing property throws because GetProperty returns Nothing.
    ''' </summary>
    Shared Function GetPropertyValue(ByVal obj As Object, ByVal name As String) As Object
        Dim namePart As String = Nothing
        Dim indexPart As Object = Nothing
        Dim p As System.Reflection.PropertyInfo

        If CrackPropertyName(name, namePart, indexPart) Then
            ' Collection
            p = obj.GetType().GetProperty(namePart)
            Dim collection As Object = p.GetValue(obj)
            Dim item = collection.[GetType]().GetProperty("Item").GetValue(collection, New Object() {Integer.Parse(indexPart.ToString)})
            Return item
        End If

        p = obj.GetType().GetProperty(namePart)
        Return p.GetValue(obj)
    End Function


    ''' <summary>
    ''' Sets a public property found by its exact name. Brackets are not interpreted here, so only a
    ''' plain name works as the last path segment.
    ''' </summary>
    Shared Sub SetPropertyValue(ByVal obj As Object, ByVal name As String, newValue As Object, Optional obj1 As Object = Nothing)

        Dim namePart As String = Nothing
        Dim indexPart As Object = Nothing
        Dim p As Object = obj.GetType().GetProperty(name)
        p.SetValue(obj, newValue)
    End Sub
    ''' <summary>
    ''' Walks a dotted path recursively: each step reads one segment with GetPropertyValue, which
    ''' may be indexed, and the last segment is set with SetPropertyValue. Example:
    ''' "Mix.Channels[1].Gain" reads Mix, then item 1 of Channels, then sets Gain. If an
    ''' intermediate value is a structure, reflection hands back a boxed copy, so the change does
    ''' not reach obj.
    ''' </summary>
    Shared Sub SetPropertyValueByPath(ByVal obj As Object, ByVal path As String, newValue As Object)
        Dim parts As String() = path.Split("."c)
        If parts.Length = 1 Then
            SetPropertyValue(obj, parts(0), newValue)
        Else
            Dim p = GetPropertyValue(obj, parts(0))
            SetPropertyValueByPath(p, String.Join(".", parts.Skip(1)), newValue)
        End If
    End Sub
    ''' <summary>
    ''' Performs the same walk without index support: every segment but the last is read with
    ''' GetProperty, and the last is set on the object reached. A single-segment path skips the loop
    ''' and sets the property on source directly; the structure-copy caution of
    ''' SetPropertyValueByPath applies here too.
    ''' </summary>
    Shared Sub SetProperty(source As Object, [property] As String, target As Object)

        ' Traverse to prior to last segment of property path
        Dim properties As String() = [property].Split("."c)
        For i As Integer = 0 To properties.Length - 1 - 1
            Dim sourcePropertyInfo = source.[GetType]().GetProperty(properties(i))
            source = sourcePropertyInfo.GetValue(source, Nothing)
        Next

        ' Set property
        Dim targetPropertyInfo = source.[GetType]().GetProperty(properties(properties.Length - 1))
        targetPropertyInfo.SetValue(source, target, Nothing)
    End Sub
    ''' <summary>
    ''' Converts a backup file into a new configuration document of lwrpCommand elements. loadbase64
    ''' unpacks the backup's base64 zip, DecompressFile gunzips it to a tar, and ExtractTarByEntry
    ''' pulls named entries out of it; ver_device.devicetype decides which entries and parsers are
    ''' used. Sources are written first, then fixed console or encoder destinations, then mix and
    ''' mode destinations, and finally mix and mode settings. For the "quasar", "iporthd" and
    ''' "zephyr_connect" types, xmlnode must be a document that already holds audioDestinations
    ''' commands, because their addresses are read from it.
    ''' </summary>
    Shared Function GetEngineBase64(filename As String, ver_device As Device, Optional xmlnode As XmlDocument = Nothing) As XmlDocument
        Dim backup_xml As New XmlDocument
        ' Load throws for a missing or malformed file, and nothing here catches it.
        backup_xml.Load(filename)

        Dim l_xml_data As New XmlDocument
        Dim root As XmlNode = l_xml_data.CreateElement("configuration")


        Dim c_global As XmlNode = l_xml_data.CreateElement("global")
        Dim global_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        global_attr.Value = "Global Parameters"
        c_global.Attributes.Append(global_attr)

        Dim src_root As XmlNode = l_xml_data.CreateElement("audioSources")
        Dim source_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        source_attr.Value = "Audio Sources"
        src_root.Attributes.Append(source_attr)

        Dim dst_root As XmlNode = l_xml_data.CreateElement("audioDestinations")
        Dim des_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        des_attr.Value = "Audio Destinations"
        dst_root.Attributes.Append(des_attr)

        Dim VDM_root As XmlNode = l_xml_data.CreateElement("VDM")
        Dim VDM_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        VDM_attr.Value = "Virtual Device Manager"
        VDM_root.Attributes.Append(VDM_attr)
        If backup_xml.SelectSingleNode("configuration/shows") IsNot Nothing Then
        End If

        If backup_xml.SelectSingleNode("configuration/sources") IsNot Nothing Then

        End If

        ' These appends, and the append of root to the document, must come before the
        ' SelectSingleNode("configuration") lookups below, which return Nothing until root is
        ' attached.
        root.AppendChild(c_global)
        root.AppendChild(src_root)
        root.AppendChild(dst_root)
        root.AppendChild(VDM_root)

        l_xml_data.AppendChild(root)

        ' tar_data holds the whole tar in memory. Each ExtractTarByEntry and CheckXmlExists
        ' call below rewrites it to export.tar and reads it again.
        Dim tar_data As MemoryStream = DecompressFile(loadbase64(backup_xml))

        Dim extractstr As MemoryStream = Nothing
        Dim vmix_chan_list As List(Of VMIX_Chan) = Nothing
        Dim c_lwrp_dns As String = ""
        ' The device type picks the source file and parser. "quasar" reads tesereQuasar.cfg, and
        ' "iporthd" or "zephyr_connect" read tesereZEPHIER16.cfg, both with the blank-line section
        ' parsers. "iport" reads tesereELEMENT.cfg and any other type reads tesereELEMENT_2.cfg,
        ' both with the XML parsers. An absent entry yields an empty stream; ExtractSources then
        ' returns an empty list, but ExtractDNS's LoadXml throws on the empty text.
        If ver_device.devicetype.ToLower = "quasar" Then
            extractstr = ExtractTarByEntry(tar_data, "tesereQuasar.cfg")
            vmix_chan_list = ExtractSourcesQuasar(extractstr, ver_device)
            c_lwrp_dns = ExtractDNSQuasar(extractstr)
        ElseIf ver_device.devicetype.ToLower = "iporthd" Or ver_device.devicetype.ToLower = "zephyr_connect" Then
            extractstr = ExtractTarByEntry(tar_data, "tesereZEPHIER16.cfg")
            vmix_chan_list = ExtractSourcesQuasar(extractstr, ver_device)
            c_lwrp_dns = ExtractDNSQuasar(extractstr)
        ElseIf ver_device.devicetype.ToLower = "iport" Then
            extractstr = ExtractTarByEntry(tar_data, "tesereELEMENT.cfg")
            vmix_chan_list = ExtractSources(extractstr, ver_device)
            c_lwrp_dns = ExtractDNS(extractstr)
        Else
            extractstr = ExtractTarByEntry(tar_data, "tesereELEMENT_2.cfg")
            vmix_chan_list = ExtractSources(extractstr, ver_device)
            c_lwrp_dns = ExtractDNS(extractstr)
        End If
        ' The version text is copied from the backup's configuration/VDM/VER; a backup without it
        ' gets an empty VER element.
        Dim ver As String = ""
        If backup_xml.SelectSingleNode("configuration/VDM/VER") IsNot Nothing Then
            ver = backup_xml.SelectSingleNode("configuration/VDM/VER").InnerText
        End If

        Dim extractstr_emode As MemoryStream = ExtractTarByEntry(tar_data, "Console_Mode")

        Dim l_mode As String = ExtractMode(extractstr_emode).Replace(vbLf, "").Replace(" ", "")

        Dim DNStext As XmlNode = l_xml_data.CreateElement("DNS")

        DNStext.AppendChild(l_xml_data.CreateTextNode(c_lwrp_dns))
        l_xml_data.SelectSingleNode("configuration").SelectSingleNode("VDM").AppendChild(DNStext)

        Dim VERtext As XmlNode = l_xml_data.CreateElement("VER")

        VERtext.AppendChild(l_xml_data.CreateTextNode(ver))
        l_xml_data.SelectSingleNode("configuration").SelectSingleNode("VDM").AppendChild(VERtext)

        Dim extractstr_data As MemoryStream = Nothing
        Dim vmix_data_chan_list As List(Of VMIX_Dst) = Nothing
        ' The three section-format types read VMIX_data.cfg as text sections and then take each
        ' destination's address and source name from xmlnode through ExtractVmixAddressQuasar.
        ' "iport" and all remaining types read XML input files instead.
        If ver_device.devicetype.ToLower = "quasar" Or ver_device.devicetype.ToLower = "iporthd" Or ver_device.devicetype.ToLower = "zephyr_connect" Then
            extractstr_data = ExtractTarByEntry(tar_data, "VMIX_data.cfg")
            vmix_data_chan_list = ExtractDestinationsQuasar(extractstr_data, ver_device)
            ExtractVmixAddressQuasar(xmlnode, vmix_data_chan_list)
        ElseIf ver_device.devicetype.ToLower = "iport" Then
            extractstr_data = ExtractTarByEntry(tar_data, "VMIX_inputs.cfg")
            vmix_data_chan_list = ExtractDestinations(extractstr_data, ver_device)
        Else
            extractstr_data = ExtractTarByEntry(tar_data, "VMIX_inputs_2.cfg")
            vmix_data_chan_list = ExtractDestinations(extractstr_data, ver_device)
        End If

        ' The selector file is optional. When present, its Input_Selector values are merged into
        ' the matching destinations; destinations left without one are written below with
        ' INPUT:EXTERNAL.
        If CheckXmlExists(tar_data, "VMIX_inputs_2_selector.cfg") = True Then
            Dim extractstr_data_select As MemoryStream = ExtractTarByEntry(tar_data, "VMIX_inputs_2_selector.cfg")
            ExtractDestinationSelector(extractstr_data_select, vmix_data_chan_list)
        End If
        Dim vmodeD As List(Of VMODE_Chan)
        ' Mode destinations come from the first file found in this order:
        ' VMODE_inputs_aes67_2.cfg, VMODE_data.cfg (text sections, with addresses taken from
        ' xmlnode), VMODE_inputs.cfg, and finally VMODE_inputs_2.cfg, which is read without a
        ' check. Each CheckXmlExists call writes and deletes export.tar again.
        If CheckXmlExists(tar_data, "VMODE_inputs_aes67_2.cfg") = True Then
            Dim extractstr_data_emode_aes67 As MemoryStream = ExtractTarByEntry(tar_data, "VMODE_inputs_aes67_2.cfg")
            vmodeD = ExtractVmodeDestinationsAES67(extractstr_data_emode_aes67, ver_device)
        Else
            If CheckXmlExists(tar_data, "VMODE_data.cfg") = True Then
                Dim extractstr_data_emode As MemoryStream = ExtractTarByEntry(tar_data, "VMODE_data.cfg")
                vmodeD = ExtractVmodeDestinationsQuasar(extractstr_data_emode, ver_device)
                ExtractVmodeAddressQuasar(xmlnode, vmodeD)
            ElseIf CheckXmlExists(tar_data, "VMODE_inputs.cfg") = True Then
                Dim extractstr_data_emode As MemoryStream = ExtractTarByEntry(tar_data, "VMODE_inputs.cfg")
                vmodeD = ExtractVmodeDestinations(extractstr_data_emode, ver_device)
            Else
                Dim extractstr_data_emode As MemoryStream = ExtractTarByEntry(tar_data, "VMODE_inputs_2.cfg")
                vmodeD = ExtractVmodeDestinations(extractstr_data_emode, ver_device)
            End If

        End If
        Using sw As New StreamWriter("test.txt")

            For Each c_src As VMIX_Chan In vmix_chan_list
                Dim command As String = ""

                command = "SRC " & c_src.src &
                " PSNM:" & Chr(34) & c_src.name & Chr(34) &
                " RTPE:" & If(c_src.enable = 2, "0", "1") & " RTPA:" & Chr(34) & livewire_to_multicast(c_src.sourceaddress, "From Source") & Chr(34) &
                " SHAB:0 NCHN:2 RTPP:" & If(c_src.streamspeed = 5, "240", "12") & " INGN:0 FASM:1 RTPB:0"

                Dim node = l_xml_data.CreateElement("lwrpCommand")
                ' The command goes in as a text node, so its quotes are kept, and any "<", ">" or
                ' "&" is escaped when the document is saved.
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioSources").AppendChild(node)
            Next

            ' Under Option Compare Text, = ignores case, so "quasar" reaches this branch too. This
            ' type gets DST 29 to 35 plus 424 and 425, "fusion" and "engine" get DST 29 to 35, and
            ' the iport family gets one encoder destination for each unit of ver_device.nenc.
            If ver_device.devicetype = "Quasar" Then
                Dim console_dsts As String() = New String() {
                    "DST 29 NAME:""Return 1"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""lwcp://CONS.RET1_IN""",
                    "DST 30 NAME:""Return 2"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""lwcp://CONS.RET2_IN""",
                    "DST 31 NAME:""CR SPKR"" INGN:0 ADDR:""239.192.4.6 <ST1 Ext1 Mon>"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""lwcp://CONS.CRMON_IN""",
                    "DST 32 NAME:""CR Headphones"" INGN:0 ADDR:""239.192.4.96 <ST1 Off Air>"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""lwcp://CONS.CRHP_IN""",
                    "DST 33 NAME:""Studio Monitor"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""lwcp://CONS.STMON_IN""",
                    "DST 34 NAME:""Source Preview"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""lwcp://CONS.PREV_SRC_IN""",
                    "DST 35 NAME:""External PFL"" INGN:0 ADDR:""239.192.4.24 <ST1 Ext PFL>"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""lwcp://CONS.PREV_EXT_IN""",
                    "DST 424 NAME:""External TTCR"" INGN:0 ADDR:""239.192.3.250 <Talk to CR>"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:""""",
                    "DST 425 NAME:""Ext Talkback"" INGN:0 ADDR:""239.192.4.99 <ST1 Pres AEC>"" NCHN:2 RTPB:24 LOCKED=SYSTEM IO:"""""}
                For Each command As String In console_dsts
                    Dim node = l_xml_data.CreateElement("lwrpCommand")
                    node.AppendChild(l_xml_data.CreateTextNode(command))
                    l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
                Next
            ElseIf ver_device.devicetype.ToLower = "fusion" Or ver_device.devicetype.ToLower = "engine" Then
                Dim console_dsts As String() = New String() {
                    "DST 29 NAME:""Return 1"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM IO:""lwcp://CONS.RET1_IN""",
                    "DST 30 NAME:""Return 2"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM IO:""lwcp://CONS.RET2_IN""",
                "DST 31 NAME:""CR Monitor"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM IO:""lwcp://CONS.CRMON_IN""",
                "DST 32 NAME:""CR Headphones"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM IO:""lwcp://CONS.CRHP_IN""",
                "DST 33 NAME:""Studio Monitor"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM IO:""lwcp://CONS.STMON_IN""",
                    "DST 34 NAME:""Source Preview"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM IO:""lwcp://CONS.PREV_SRC_IN""",
                    "DST 35 NAME:""External Preview"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM IO:""lwcp://CONS.PREV_EXT_IN"""}
                For Each command As String In console_dsts
                    Dim node = l_xml_data.CreateElement("lwrpCommand")
                    node.AppendChild(l_xml_data.CreateTextNode(command))
                    l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
                Next
            ElseIf ver_device.devicetype.ToLower = "zephyr_connect" Or ver_device.devicetype.ToLower = "iport" Or ver_device.devicetype.ToLower = "iporthd" Then
                ' An nenc of 0 declares encoders(-1), an empty array, so no encoder destinations
                ' are written; an nenc of 2 writes DST 1 "Encoder 1" and DST 2 "Encoder 2".
                Dim num_enc As Integer = ver_device.nenc
                Dim encoders(num_enc - 1) As String
                For i As Integer = 0 To num_enc - 1
                    Dim l_enc As Integer = i + 1
                    encoders(i) = String.Format("DST {0} NAME:""Encoder {1}"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM",
                                                l_enc, l_enc)
                Next
                For Each command As String In encoders
                    Dim node = l_xml_data.CreateElement("lwrpCommand")
                    node.AppendChild(l_xml_data.CreateTextNode(command))
                    l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
                Next

            End If


            For Each c_dst As VMIX_Dst In vmix_data_chan_list ' first write destinations because modes reference them
                Dim command As String = ""
                Dim l_addr As String = ""
                ' The brackets are written pre-escaped. CreateTextNode escapes the ampersand
                ' again, so InnerText later reads back "&lt;name&gt;", a form split_multicast_dst
                ' and split_dstname_dst both accept.
                If c_dst.Source_Name <> "" Then
                    l_addr = " &lt;" & c_dst.Source_Name & "&gt;"
                End If
                command = "DST " & c_dst.RealDST & " NAME:" & Chr(34) & "VMIX " & c_dst.Group & " in " & c_dst.VMIX_Chan_Num & Chr(34) &
                " INGN: 0 ADDR:" & Chr(34) & livewire_to_multicast(c_dst.Channel, c_dst.Stream_Type) & l_addr & Chr(34) & " LOCKED=SYSTEM"

                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
            Next
            For Each c_dst As VMODE_Chan In vmodeD
                Dim command As String = ""
                Dim l_addr As String = ""
                If c_dst.Source_Name <> "" Then
                    l_addr = " &lt;" & c_dst.Source_Name & "&gt;"
                End If
                ' Mode destinations always use the "From Source" block, so Channel "4005" gives
                ' the address 239.192.15.165.
                command = "DST " & c_dst.RealDST & " NAME:" & Chr(34) & "VMODE " & c_dst.VMODE_Chan_Num & Chr(34) &
                " INGN: 0 ADDR:" & Chr(34) & livewire_to_multicast(c_dst.Channel, "From Source") & l_addr & Chr(34) & " LOCKED=SYSTEM"

                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
            Next
            For Each c_dst As VMIX_Dst In vmix_data_chan_list

                Dim command As String = ""

                ' Times are written with a leading dot, and an empty Selector becomes
                ' INPUT:EXTERNAL. Example: Group 1, channel 2, Time_UP and Time_DOWN 5, Gain 0,
                ' RAMP 1 and no selector give VMIX 1 FADER:2 TIMEUP:.5 TIMEDOWN:.5 GAIN:0 STATE:1
                ' INPUT:EXTERNAL.
                command = "VMIX " & c_dst.Group &
                " FADER:" & c_dst.VMIX_Chan_Num & " TIMEUP:." & c_dst.Time_UP & " TIMEDOWN:." & c_dst.Time_DOWN &
                " GAIN:" & c_dst.Gain & " STATE:" & c_dst.RAMP &
                " INPUT:" & If(c_dst.Selector = "", "EXTERNAL", c_dst.Selector)


                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)

            Next

            For Each c_dst As VMODE_Chan In vmodeD

                Dim command As String = ""
                Dim l_addr As String = ""
                If c_dst.Source_Name <> "" Then
                    l_addr = " &lt;" & c_dst.Source_Name & "&gt;"
                End If
                ' Mode settings are written last, after every destination line they refer to.
                command = "VMODE " & c_dst.VMODE_Chan_Num & " SELECTOR:" & c_dst.Input_Selector & " AUDIOMODE:" & c_dst.Audio_Mode
                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
            Next
        End Using

        Return l_xml_data

    End Function

    ''' <summary>
    ''' For each destination, every audioDestinations command in Xml whose text contains "VMIX g in
    ''' c" supplies its quoted ADDR value, which is split into a source name and an address. The
    ''' address becomes the channel number through get_livewirenumber, which also strips the leading
    ''' quote. Contains matches by substring, so "VMIX 1 in 1" also finds "VMIX 1 in 12", and a
    ''' later matching node overwrites an earlier one. Entries with no match keep their values.
    ''' </summary>
    Public Shared Sub ExtractVmixAddressQuasar(Xml As XmlDocument, list As List(Of VMIX_Dst))
        For i As Integer = 0 To list.Count - 1
            Dim search As String = "VMIX " & list(i).Group & " in " & list(i).VMIX_Chan_Num
            Dim allchild As XmlNodeList = Xml.SelectNodes("/configuration/audioDestinations/lwrpCommand")
            For Each c_node As XmlNode In allchild
                If c_node.InnerText.Contains(search) Then
                    Dim ln As String = get_lwrpquotes(c_node.InnerText, "ADDR")
                    Dim name As String = split_dstname_dst(ln)
                    Dim addr As String = split_multicast_dst(ln)
                    list(i).Source_Name = name
                    list(i).Channel = get_livewirenumber(addr)
                End If

            Next c_node

            If Not allchild Is Nothing Then
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Performs the same lookup for mode destinations, using the search text "VMode n".
    ''' String.Contains compares case-sensitively and ignores Option Compare Text, so only commands
    ''' containing that exact casing match.
    ''' </summary>
    Public Shared Sub ExtractVmodeAddressQuasar(Xml As XmlDocument, list As List(Of VMODE_Chan))
        For i As Integer = 0 To list.Count - 1
            Dim search As String = "VMode " & list(i).VMODE_Chan_Num
            Dim allchild As XmlNodeList = Xml.SelectNodes("/configuration/audioDestinations/lwrpCommand")
            For Each c_node As XmlNode In allchild
                If c_node.InnerText.Contains(search) Then
                    Dim ln As String = get_lwrpquotes(c_node.InnerText, "ADDR")
                    Dim name As String = split_dstname_dst(ln)
                    Dim addr As String = split_multicast_dst(ln)
                    list(i).Source_Name = name
                    list(i).Channel = get_livewirenumber(addr)
                End If

            Next c_node

            If Not allchild Is Nothing Then
            End If
        Next i
    End Sub
    ''' <summary>
    ''' A fixed-layout version of GetEngineBase64 for one device family. It always reads
    ''' tesereZEPHIER16.cfg with the XML parsers, then VMIXzephier_inputs.cfg and its selector file,
    ''' then either VMODE_inputs_aes67_2.cfg or VMODEzephier_inputs.cfg, and it always writes
    ''' encoder destinations. The output has the same section layout and command order as
    ''' GetEngineBase64.
    ''' </summary>
    Shared Function GetEngineBase64Iport(filename As String, ver_device As Device) As XmlDocument

        Dim l_xml_data As New XmlDocument
        Dim root As XmlNode = l_xml_data.CreateElement("configuration")


        Dim c_global As XmlNode = l_xml_data.CreateElement("global")
        Dim global_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        global_attr.Value = "Global Parameters"
        c_global.Attributes.Append(global_attr)

        Dim src_root As XmlNode = l_xml_data.CreateElement("audioSources")
        Dim source_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        source_attr.Value = "Audio Sources"
        src_root.Attributes.Append(source_attr)

        Dim dst_root As XmlNode = l_xml_data.CreateElement("audioDestinations")
        Dim des_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        des_attr.Value = "Audio Destinations"
        dst_root.Attributes.Append(des_attr)

        Dim VDM_root As XmlNode = l_xml_data.CreateElement("VDM")
        Dim VDM_attr As XmlAttribute = l_xml_data.CreateAttribute("description")
        VDM_attr.Value = "Virtual Device Manager"
        VDM_root.Attributes.Append(VDM_attr)


        root.AppendChild(c_global)
        root.AppendChild(src_root)
        root.AppendChild(dst_root)
        root.AppendChild(VDM_root)

        l_xml_data.AppendChild(root)

        Dim backup_xml As New XmlDocument
        backup_xml.Load(filename)
        Dim tar_data As MemoryStream = DecompressFile(loadbase64(backup_xml))

        Dim extractstr As MemoryStream = ExtractTarByEntry(tar_data, "tesereZEPHIER16.cfg")
        Dim vmix_chan_list As List(Of VMIX_Chan) = ExtractSources(extractstr, ver_device)
        Dim c_lwrp_dns As String = ExtractDNS(extractstr)
        Dim ver As String = ""
        If backup_xml.SelectSingleNode("configuration/VDM/VER") IsNot Nothing Then
            ver = backup_xml.SelectSingleNode("configuration/VDM/VER").InnerText
        End If

        Dim extractstr_emode As MemoryStream = ExtractTarByEntry(tar_data, "Console_Mode")

        Dim l_mode As String = ExtractMode(extractstr_emode).Replace(vbLf, "").Replace(" ", "")

        Dim DNStext As XmlNode = l_xml_data.CreateElement("DNS")

        DNStext.AppendChild(l_xml_data.CreateTextNode(c_lwrp_dns))
        l_xml_data.SelectSingleNode("configuration").SelectSingleNode("VDM").AppendChild(DNStext)

        Dim VERtext As XmlNode = l_xml_data.CreateElement("VER")

        VERtext.AppendChild(l_xml_data.CreateTextNode(ver))
        l_xml_data.SelectSingleNode("configuration").SelectSingleNode("VDM").AppendChild(VERtext)

        Dim extractstr_data As MemoryStream = ExtractTarByEntry(tar_data, "VMIXzephier_inputs.cfg")
        Dim vmix_data_chan_list As List(Of VMIX_Dst) = ExtractDestinations(extractstr_data, ver_device)
        Dim extractstr_data_select As MemoryStream = ExtractTarByEntry(tar_data, "VMIXzephier_inputs_selector.cfg")
        ' ExtractDestinationSelector swallows its own errors, so a missing selector entry leaves
        ' every Selector unset.
        ExtractDestinationSelector(extractstr_data_select, vmix_data_chan_list)
        Dim vmodeD As List(Of VMODE_Chan)
        If CheckXmlExists(tar_data, "VMODE_inputs_aes67_2.cfg") = True Then
            Dim extractstr_data_emode_aes67 As MemoryStream = ExtractTarByEntry(tar_data, "VMODE_inputs_aes67_2.cfg")
            vmodeD = ExtractVmodeDestinationsAES67(extractstr_data_emode_aes67, ver_device)
        Else
            Dim extractstr_data_emode As MemoryStream = ExtractTarByEntry(tar_data, "VMODEzephier_inputs.cfg")
            vmodeD = ExtractVmodeDestinations(extractstr_data_emode, ver_device)
        End If
        Using sw As New StreamWriter("test.txt")

            For Each c_src As VMIX_Chan In vmix_chan_list
                Dim command As String = ""

                command = "SRC " & c_src.src &
                " PSNM:" & Chr(34) & c_src.name & Chr(34) &
                " RTPE:" & If(c_src.enable = 2, "0", "1") & " RTPA:" & Chr(34) & livewire_to_multicast(c_src.sourceaddress, "From Source") & Chr(34) &
                " SHAB:0 NCHN:2 RTPP:" & If(c_src.streamspeed = 5, "240", "12") & " INGN:0 FASM:1 RTPB:0"

                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioSources").AppendChild(node)
            Next


            Dim num_enc As Integer = ver_device.nenc
            Dim encoders(num_enc - 1) As String
            For i As Integer = 0 To num_enc - 1
                Dim l_enc As Integer = i + 1
                encoders(i) = String.Format("DST {0} NAME:""Encoder {1}"" INGN:0 ADDR:""255.255.255.255"" NCHN:2 LOCKED=SYSTEM",
                                            l_enc, l_enc)
            Next
            For Each command As String In encoders
                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
            Next

            For Each c_dst As VMIX_Dst In vmix_data_chan_list ' first write destinations because modes reference them
                Dim command As String = ""
                Dim l_addr As String = ""
                If c_dst.Source_Name <> "" Then
                    l_addr = " &lt;" & c_dst.Source_Name & "&gt;"
                End If
                command = "DST " & c_dst.RealDST & " NAME:" & Chr(34) & "VMIX " & c_dst.Group & " in " & c_dst.VMIX_Chan_Num & Chr(34) &
                " INGN: 0 ADDR:" & Chr(34) & livewire_to_multicast(c_dst.Channel, c_dst.Stream_Type) & l_addr & Chr(34) & " LOCKED=SYSTEM"

                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
            Next
            For Each c_dst As VMODE_Chan In vmodeD
                Dim command As String = ""
                Dim l_addr As String = ""
                If c_dst.Source_Name <> "" Then
                    l_addr = " &lt;" & c_dst.Source_Name & "&gt;"
                End If
                command = "DST " & c_dst.RealDST & " NAME:" & Chr(34) & "VMODE " & c_dst.VMODE_Chan_Num & Chr(34) &
                " INGN: 0 ADDR:" & Chr(34) & livewire_to_multicast(c_dst.Channel, "From Source") & l_addr & Chr(34) & " LOCKED=SYSTEM"

                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
            Next
            For Each c_dst As VMIX_Dst In vmix_data_chan_list

                Dim command As String = ""

                ' Unlike GetEngineBase64, this writes an empty Selector as it is, giving "INPUT:"
                ' with nothing after it.
                command = "VMIX " & c_dst.Group &
                " FADER:" & c_dst.VMIX_Chan_Num & " TIMEUP:." & c_dst.Time_UP & " TIMEDOWN:." & c_dst.Time_DOWN &
                " GAIN:" & c_dst.Gain & " STATE:" & c_dst.RAMP &
                " INPUT:" & c_dst.Selector


                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)

            Next

            For Each c_dst As VMODE_Chan In vmodeD

                Dim command As String = ""
                Dim l_addr As String = ""
                If c_dst.Source_Name <> "" Then
                    l_addr = " &lt;" & c_dst.Source_Name & "&gt;"
                End If
                command = "VMODE " & c_dst.VMODE_Chan_Num & " SELECTOR:" & c_dst.Input_Selector & " AUDIOMODE:" & c_dst.Audio_Mode
                Dim node = l_xml_data.CreateElement("lwrpCommand")
                node.AppendChild(l_xml_data.CreateTextNode(command))
                l_xml_data.SelectSingleNode("configuration").SelectSingleNode("audioDestinations").AppendChild(node)
            Next
        End Using
        Return l_xml_data

    End Function

    ''' <summary>
    ''' Decodes only the first Length bytes of the buffer, because GetBuffer returns the whole
    ''' internal array, which can be longer than the data. Nulls and the "&lt;&gt;" and "&lt;/&gt;"
    ''' markers are removed, "&amp;" is escaped, and the word "Mode" is dropped from the text.
    ''' </summary>
    Public Shared Function ExtractMode(ByVal outstr As MemoryStream) As String
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace(vbNullChar, "").Replace("<>", "").Replace("</>", "").Replace("&", "&amp;")
        Return targetString.Replace("Mode", "")
    End Function

    Public Shared Function ExtractSourcesQuasar(ByVal outstr As MemoryStream, ver_device As Device) As List(Of VMIX_Chan)
        Dim chanlist As New List(Of VMIX_Chan)
        Dim targetString As String
        ' Applies the same clean-up as ExtractMode before the text is split.
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace(vbNullChar, "").Replace("<>", "").Replace("</>", "").Replace("&", "&amp;")
        ' Sections are separated by a blank line made of bare LF characters. Text with CRLF line
        ' ends has no LF LF pair and stays a single section. Each section containing "[se_ID_"
        ' becomes one VMIX_Chan.
        Dim stringSeparators As String() = New String() {vbLf & vbLf}
        Dim result As String() = targetString.Split(stringSeparators, StringSplitOptions.None)
        For i As Integer = 0 To result.Count - 1
            If result(i).Contains("[se_ID_") Then
                chanlist.Add(New VMIX_Chan(result(i), ver_device))
            End If
        Next
        Return chanlist
    End Function

    ''' <summary>
    ''' Parses the configuration as XML and turns each /tesere/se node into a channel when its
    ''' port_num is found and is below 101 (when ver_device.config.vmix is Device.vmix_type.iport)
    ''' or below 401 otherwise. A node at or above that limit only sets the stream speed of the
    ''' channel whose realport is 100 (or 400) lower, so port 105 updates channel 5. Any exception,
    ''' including Find returning no channel, ends the scan silently and returns the channels
    ''' collected so far.
    ''' </summary>
    Public Shared Function ExtractSources(ByVal outstr As MemoryStream, ver_device As Device) As List(Of VMIX_Chan)
        Dim chanlist As New List(Of VMIX_Chan)
        Dim targetString As String
        Dim doc As XmlDocument
        Try
            ' Each replacement removes text that would not parse as XML: nulls, the empty "<>" and
            ' "</>" markers, and bare "&"; "<empty_name>" is turned into plain text instead of a
            ' tag.
            targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace(vbNullChar, "").Replace("<>", "").Replace("</>", "").Replace("&", "&amp;").Replace("<empty_name>", "empty_name")
            doc = New XmlDocument()
            doc.LoadXml(targetString)

            Dim allchild As XmlNodeList = doc.SelectNodes("/tesere/se")
            For Each c_node As XmlNode In allchild 'look for all src section's
                If GetPortNumber(c_node) <> -1 And GetPortNumber(c_node) < If(ver_device.config.vmix = Device.vmix_type.iport, 101, 401) Then
                    chanlist.Add(New VMIX_Chan(c_node, ver_device))
                Else 'only get speed of channels 1-100 this is to verify MovieEd destinations are still LW
                    'and not removed and replaced with VMIX addresses
                    chanlist.Find(Function(x) x.realport = (GetPortNumber(c_node) - If(ver_device.config.vmix = Device.vmix_type.iport, 100, 400))).streamspeed = GetStreamSpeed(c_node)
                End If
            Next c_node

        Catch Ex As Exception
        End Try
        Return chanlist
    End Function
    ''' <summary>
    ''' Finds the first line in a /tesere/te node whose first six characters, with spaces removed,
    ''' are "ATRN", and returns that line from column 20 on; the layout puts the name in the first
    ''' columns and the value from the twentieth. With no such line the function ends without a
    ''' Return and gives Nothing.
    ''' </summary>
    Public Shared Function ExtractDNS(ByVal outstr As MemoryStream) As String
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace(vbNullChar, "").Replace("<>", "").Replace("</>", "").Replace("&", "&amp;").Replace("<empty_name>", "empty_name")
        Dim doc As XmlDocument = New XmlDocument()
        doc.LoadXml(targetString)

        Dim allchild As XmlNodeList = doc.SelectNodes("/tesere/te")
        For Each c_node As XmlNode In allchild
            Dim values() As String = c_node.ChildNodes(0).Value.ToString.Split(vbCr & vbCrLf)
            For Each value In values
                Dim line As String = Left(value, 6).Replace(" ", "")
                Select Case line
                    Case "ATRN"
                        Return Mid(value, 20)
                End Select
            Next
        Next c_node
    End Function
    ''' <summary>
    ''' Looks in each blank-line section containing "ATRN" for a line with "ATRN = " and returns
    ''' that line with the prefix removed, so "ATRN = studio1" gives "studio1".
    ''' </summary>
    Public Shared Function ExtractDNSQuasar(ByVal outstr As MemoryStream) As String
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace(vbNullChar, "").Replace("<>", "").Replace("</>", "").Replace("&", "&amp;").Replace("<empty_name>", "empty_name")
        Dim chanlist As New List(Of VMIX_Chan)
        Dim stringSeparators As String() = New String() {vbLf & vbLf}
        Dim result As String() = targetString.Split(stringSeparators, StringSplitOptions.None)
        For i As Integer = 0 To result.Count - 1
            If result(i).Contains("ATRN") Then
                Dim splt() As String = result(i).Split(New Char() {vbLf})
                For i2 As Integer = 0 To splt.Count - 1
                    ' Nothing is returned when no line contains "ATRN = ".
                    If splt(i2).Contains("ATRN = ") Then
                        Return splt(i2).Replace("ATRN = ", "")
                    End If
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' Port numbers sit in fixed columns: the first 20 characters, with spaces removed, must read
    ''' "port_num", and CInt converts everything from column 21 on. A result of -1 means no such
    ''' line was found.
    ''' </summary>
    Public Shared Function GetPortNumber(ByVal node As XmlNode) As Integer
        Dim values() As String = node.ChildNodes(0).Value.ToString.Split(vbCr & vbCrLf)
        For Each value In values
            Dim line As String = Left(value, 20).Replace(" ", "")
            Select Case line
                Case "port_num"
                    Return CInt(Mid(value, 21))
            End Select
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Text-section variant: the first LF-separated line containing "LWRPport" is converted after
    ''' "LWRPport = " is removed, so "LWRPport = 12" gives 12. Different spacing around "=" leaves
    ''' text that CInt cannot convert.
    ''' </summary>
    Public Shared Function GetPortNumber(ByVal node As String) As Integer
        Dim splt() As String = node.Split(New Char() {vbLf})
        For Each c_val As String In splt
            If c_val.Contains("LWRPport") Then
                Return CInt((c_val.Replace("LWRPport = ", "")))
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Reads the "FAST" line in the same fixed-column way. The value becomes VMIX_Chan.streamspeed,
    ''' where 5 selects RTPP:240 when the commands are written. A result of -1 means no such line
    ''' was found.
    ''' </summary>
    Public Shared Function GetStreamSpeed(ByVal node As XmlNode) As Integer
        Dim values() As String = node.ChildNodes(0).Value.ToString.Split(vbCr & vbCrLf)
        For Each value In values
            Dim line As String = Left(value, 20).Replace(" ", "")
            Select Case line
                Case "FAST"
                    Return CInt(Mid(value, 21))
            End Select
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Drops two comment strings before parsing. The second one ends in "---&gt;", and XML does not
    ''' allow "--" inside a comment, so LoadXml would reject it. Each VMIX_Chan under each
    ''' /VMIX_Inputs/VMIX_Group becomes one VMIX_Dst carrying that group's VMIX_Group_Num.
    ''' </summary>
    Public Shared Function ExtractDestinations(ByVal outstr As MemoryStream, ver_device As Device) As List(Of VMIX_Dst)
        Dim chanlist As New List(Of VMIX_Dst)
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace("<!-- VMIX element in group   -->", "").Replace("<!-- VMIX group number  --->", "")
        Dim doc As XmlDocument = New XmlDocument()
        doc.LoadXml(targetString)
        Dim allchild As XmlNodeList = doc.SelectNodes("/VMIX_Inputs/VMIX_Group")
        For Each c_node As XmlNode In allchild 'get all vmix group's
            For Each c_group_dst As XmlNode In c_node.SelectNodes("VMIX_Chan")
                chanlist.Add(New VMIX_Dst(CInt(c_node.SelectSingleNode("VMIX_Group_Num").ChildNodes(0).Value), c_group_dst, ver_device))
            Next
        Next

        Return chanlist
    End Function
    ''' <summary>
    ''' Text-section variant: every blank-line section that contains "[vmix_" but not "data_end"
    ''' becomes one VMIX_Dst.
    ''' </summary>
    Public Shared Function ExtractDestinationsQuasar(ByVal outstr As MemoryStream, ver_device As Device) As List(Of VMIX_Dst)
        Dim chanlist As New List(Of VMIX_Dst)
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace("<!-- VMIX element in group   -->", "").Replace("<!-- VMIX group number  --->", "")

        Dim stringSeparators As String() = New String() {vbLf & vbLf}
        Dim result As String() = targetString.Split(stringSeparators, StringSplitOptions.None)
        For i As Integer = 0 To result.Count - 1 'look for all vmix section's
            If result(i).Contains("[vmix_") And Not result(i).Contains("data_end") Then
                chanlist.Add(New VMIX_Dst(result(i), ver_device))
            End If
        Next
        Return chanlist
    End Function

    ''' <summary>
    ''' For each channel in the selector file, finds the destination with the same group number and
    ''' channel number and copies its Input_Selector. Find returns Nothing when no such destination
    ''' exists; that error, or any other, ends the work silently and keeps the selectors set so far.
    ''' </summary>
    Public Shared Sub ExtractDestinationSelector(ByVal outstr As MemoryStream, ByVal dstlist As List(Of VMIX_Dst))
        Try
            Dim mix As New List(Of VMIX_Dst)
            Dim targetString As String
            targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace("<!-- VMIX element in group   -->", "").Replace("<!-- VMIX group number  --->", "")
            Dim doc As XmlDocument = New XmlDocument()
            doc.LoadXml(targetString)
            Dim allchild As XmlNodeList = doc.SelectNodes("/VMIX_Inputs/VMIX_Group")
            For Each c_node As XmlNode In allchild 'get all vmix group's
                Dim group As XmlNode = c_node
                For Each c_group_dst As XmlNode In c_node.SelectNodes("VMIX_Chan")
                    Dim l_dst As VMIX_Dst = dstlist.Find(Function(x) x.Group = CDbl(group.SelectSingleNode("VMIX_Group_Num").ChildNodes(0).Value) And x.VMIX_Chan_Num = CDbl(c_group_dst.ChildNodes(0).InnerText))
                    l_dst.Selector = c_group_dst.SelectSingleNode("Input_Selector").ChildNodes(0).Value
                Next
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes a comment ending in "---&gt;", which XML would reject, then builds one VMODE_Chan
    ''' per /VMODE_Inputs/VMODE_Chan node. It passes False for the flag that
    ''' ExtractVmodeDestinationsAES67 passes as True.
    ''' </summary>
    Public Shared Function ExtractVmodeDestinations(ByVal outstr As MemoryStream, ver_device As Device) As List(Of VMODE_Chan)
        Dim chanlist As New List(Of VMODE_Chan)
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace("<!-- VMODE channel  --->", "")
        Dim doc As XmlDocument = New XmlDocument()
        doc.LoadXml(targetString)
        Dim allchild As XmlNodeList = doc.SelectNodes("/VMODE_Inputs/VMODE_Chan")
        For Each c_node As XmlNode In allchild
            chanlist.Add(New VMODE_Chan(c_node, False, ver_device))
        Next
        Return chanlist
    End Function

    ''' <summary>
    ''' Parses the text as it is, with no comment removal, and passes True to each VMODE_Chan.
    ''' </summary>
    Public Shared Function ExtractVmodeDestinationsAES67(ByVal outstr As MemoryStream, ver_device As Device) As List(Of VMODE_Chan)
        Dim chanlist As New List(Of VMODE_Chan)
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length)
        Dim doc As XmlDocument = New XmlDocument()
        doc.LoadXml(targetString)
        Dim allchild As XmlNodeList = doc.SelectNodes("/VMODE_Inputs/VMODE_Chan")
        For Each c_node As XmlNode In allchild
            chanlist.Add(New VMODE_Chan(c_node, True, ver_device))
        Next
        Return chanlist
    End Function

    ''' <summary>
    ''' Every section containing "[vmode_" becomes a VMODE_Chan entry, except the "[vmode_data_end]"
    ''' section.
    ''' </summary>
    Public Shared Function ExtractVmodeDestinationsQuasar(ByVal outstr As MemoryStream, ver_device As Device) As List(Of VMODE_Chan)
        Dim chanlist As New List(Of VMODE_Chan)
        Dim targetString As String
        targetString = System.Text.Encoding.UTF8.GetString(outstr.GetBuffer, 0, outstr.Length).Replace("<!-- VMIX element in group   -->", "").Replace("<!-- VMIX group number  --->", "")
        Dim stringSeparators As String() = New String() {vbLf & vbLf}
        Dim result As String() = targetString.Split(stringSeparators, StringSplitOptions.None)
        For i As Integer = 0 To result.Count - 1 'look for all vmode section's
            If result(i).Contains("[vmode_") And Not result(i).Contains("[vmode_data_end]") Then
                chanlist.Add(New VMODE_Chan(result(i), False, ver_device))
            End If
        Next
        Return chanlist
    End Function
    ''' <summary>
    ''' Load base64 zipped contain into a memory stream
    ''' </summary>
    ''' <param name="xml"></param>
    ''' <returns></returns>
    Private Shared Function loadbase64(xml As XmlDocument) As MemoryStream
        ' Reads the base64 text at configuration/configFiles/filesZip, decodes it and opens it as
        ' a zip. The first entry whose name does not contain ".ini" is read fully into memory and
        ' returned, and the zip stream is closed; .ini entries are skipped. If no other entry
        ' exists, the loop ends and the function returns Nothing. A missing node or invalid base64
        ' throws.
        Dim base64_zip As String
        base64_zip = xml.SelectSingleNode("configuration/configFiles/filesZip").InnerText
        Dim data() As Byte
        data = System.Convert.FromBase64String(base64_zip)
        Dim s As New ICSharpCode.SharpZipLib.Zip.ZipInputStream(New MemoryStream(data))
        Dim theEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry
        Dim directoryName As String = String.Empty
        Do
            theEntry = s.GetNextEntry
            If theEntry Is Nothing Then Exit Do

            Dim appPath As String = My.Application.Info.DirectoryPath
            Dim directoryName2 As String = "TestFile"

            ' create directory
            If appPath <> "" Then
                ' Directories are created for the application folder and for the entry's path
                ' inside it, even though the entry data itself is kept only in memory.
                Directory.CreateDirectory(appPath)
            End If

            If directoryName2 <> String.Empty Then
                If (theEntry.Name.IndexOf(".ini") < 0) Then
                    'Configuration data in .ini files are selectively decrypted and compressed   
                    'does not matter here, but careful if you want to later compress and write .ini configuration files.
                    'Note: Console supports at most one compressed configuration file, normal or .ini, not both

                    Dim fileName As String = appPath & "\" & theEntry.Name
                    ' Drops a space that directly follows a backslash, so "dir\ file" becomes
                    ' "dir\file".
                    fileName = fileName.Replace("\ ", "\")

                    ' create directory
                    Dim entry_directory As String = Path.GetDirectoryName(fileName)
                    If Directory.Exists(entry_directory) = False Then
                        Directory.CreateDirectory(entry_directory)
                    End If
                    Dim content As New MemoryStream
                    Dim size As Integer = 2048
                    Dim data2(2047) As Byte
                    Do
                        size = s.Read(data2, 0, data2.Length)
                        ' Copies the entry in 2048-byte blocks until Read returns 0. The returned
                        ' stream is left positioned at its end, which DecompressFile handles by
                        ' rewinding.
                        If size > 0 Then content.Write(data2, 0, size) Else Exit Do
                    Loop
                    s.Close()
                    Return content
                End If
            End If
        Loop
    End Function
    ''' <summary>
    ''' Gunzips the whole stream into a new MemoryStream; leaveOpen True keeps sourceFile open. Only
    ''' ApplicationException is caught: it shows a message box, and the function then returns
    ''' Nothing. Other errors, such as data that is not gzip, reach the caller.
    ''' </summary>
    Public Shared Function DecompressFile(ByVal sourceFile As MemoryStream) As MemoryStream


        Dim sourceStream As FileStream = Nothing
        Dim targetStream As MemoryStream = Nothing
        Dim decompressionStream As System.IO.Compression.GZipStream = Nothing

        Try
            ' Create a compression stream pointing to the destiantion stream
            decompressionStream = New System.IO.Compression.GZipStream(sourceFile, System.IO.Compression.CompressionMode.Decompress, True)

            ' Rewinding after the GZipStream is created still works, because it reads from
            ' sourceFile only on the first Read. Without this, a stream left at its end by
            ' loadbase64 would decompress to nothing.
            sourceFile.Position = 0

            ' Create the target stream
            targetStream = New MemoryStream()
            Dim buffer As Byte() = New Byte(4095) {}

            ' Decompression, written block by block into the target stream
            While True
                Dim size As Integer = decompressionStream.Read(buffer, 0, buffer.Length)
                If size = 0 Then Exit While
                targetStream.Write(buffer, 0, size)
            End While

            Return targetStream

        Catch ex As ApplicationException
            MessageBox.Show(ex.Message, "An Error occured during compression", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    Public Shared Sub readTar(ta As ICSharpCode.SharpZipLib.Tar.TarArchive, te As ICSharpCode.SharpZipLib.Tar.TarEntry, msg As String)
        If Not te.IsDirectory Then


            ' Replace the path separator in the current tar entry by a native one.
            Dim name As String = te.Name.Replace("/"c, Path.DirectorySeparatorChar)

            ' Remove the roothening path selparator from the name, if present.
            If Path.IsPathRooted(name) Then
                ' Path.Combine returns its second argument unchanged when that argument is rooted,
                ' so the root is removed first to keep outPath inside the application folder.
                name = name.Substring(Path.GetPathRoot(name).Length)
            End If

            ' Build the output path for the current entry.
            Dim outPath As String = Path.Combine(My.Application.Info.DirectoryPath, name)

            Dim outDir As String = Path.GetDirectoryName(outPath)


        End If
    End Sub
    ''' <summary>
    ''' Writes the in-memory tar to export.tar in the application folder, reopens it as a tar
    ''' stream, and looks for an entry whose name, after removing the most recent directory entry's
    ''' name, equals targetfile under text comparison. For example, directory "cfg/" followed by
    ''' entry "cfg/VMODE_data.cfg" matches "VMODE_data.cfg". The file is closed and deleted whether
    ''' or not a match is found. Calls must not overlap, since every call here and in
    ''' ExtractTarByEntry uses the same file path.
    ''' </summary>
    Public Shared Function CheckXmlExists(tar_data As MemoryStream, targetfile As String) As Boolean
        Dim prev_dir As String = ""
        Dim tarFileS As New IO.FileStream(My.Application.Info.DirectoryPath & "\export.tar", FileMode.Create)
        ' Only the first Length bytes of GetBuffer hold data; the rest of the internal array is
        ' spare capacity.
        tarFileS.Write(tar_data.GetBuffer, 0, CInt(tar_data.Length))
        tarFileS.Flush()
        tarFileS.Close()

        Dim gotit As Boolean = False
        Dim content As MemoryStream
        Dim fs As FileStream
        content = New MemoryStream
        fs = New FileStream(My.Application.Info.DirectoryPath & "\export.tar", FileMode.Open)
        Dim list As New List(Of VMIX_Chan)
        Dim tt As ICSharpCode.SharpZipLib.Tar.TarInputStream = New ICSharpCode.SharpZipLib.Tar.TarInputStream(fs)

        Dim te As ICSharpCode.SharpZipLib.Tar.TarEntry = Nothing
        While (InlineAssignHelper(te, tt.GetNextEntry)) IsNot Nothing

            Dim targetname As String
            If te.IsDirectory Then
                prev_dir = te.Name
            Else

                targetname = te.Name.Replace(prev_dir, "")
                If targetname = targetfile Then 'maybe in a sub folder
                    tt.Close()
                    fs.Close()
                    File.Delete(My.Application.Info.DirectoryPath & "\export.tar")
                    Return True
                End If
            End If 'directory
        End While
        tt.Close()
        fs.Close()

        File.Delete(My.Application.Info.DirectoryPath & "\export.tar")
        Return False
    End Function
    ''' <summary>
    ''' Makes the same file round trip as CheckXmlExists, but copies every matching entry's contents
    ''' into one stream, so two matches would be joined together. No match returns an empty stream.
    ''' The stream is left at its end, which does no harm because the parsers read it through
    ''' GetBuffer and Length.
    ''' </summary>
    Public Shared Function ExtractTarByEntry(tar_data As MemoryStream, targetfile As String) As MemoryStream
        Dim prev_dir As String = ""
        Dim tarFileS As New IO.FileStream(My.Application.Info.DirectoryPath & "\export.tar", FileMode.Create)
        tarFileS.Write(tar_data.GetBuffer, 0, CInt(tar_data.Length))
        tarFileS.Flush()
        tarFileS.Close()

        Dim gotit As Boolean = False
        Dim content As MemoryStream
        Dim fs As FileStream
        content = New MemoryStream
        fs = New FileStream(My.Application.Info.DirectoryPath & "\export.tar", FileMode.Open)
        Dim list As New List(Of VMIX_Chan)
        Dim tt As ICSharpCode.SharpZipLib.Tar.TarInputStream = New ICSharpCode.SharpZipLib.Tar.TarInputStream(fs)

        Dim te As ICSharpCode.SharpZipLib.Tar.TarEntry = Nothing
        While (InlineAssignHelper(te, tt.GetNextEntry)) IsNot Nothing

            Dim targetname As String
            If te.IsDirectory Then
                prev_dir = te.Name
            Else

                targetname = te.Name.Replace(prev_dir, "")
                If targetname = targetfile Then 'maybe in a sub folder
                    If IO.Path.IsPathRooted(targetname) Then
                        targetname = targetname.Substring(IO.Path.GetPathRoot(targetname).Length)
                    End If
                    tt.CopyEntryContents(content)
                End If
            End If 'directory
        End While
        tt.Close()
        fs.Close()

        File.Delete(My.Application.Info.DirectoryPath & "\export.tar")
        Return content
    End Function
    ''' <summary>
    ''' Rejects a missing or unreadable stream, then gunzips it in 64 KiB blocks into a byte array.
    ''' The Using block disposes the GZipStream, which also closes sourceStream because leaveOpen is
    ''' not set. The final Write of zero bytes adds nothing.
    ''' </summary>
    Public Shared Function Decompress(ByVal sourceStream As IO.Stream) As Byte()
        If sourceStream Is Nothing Then
            Throw New ArgumentException()
        End If

        If Not sourceStream.CanRead Then
            Throw New ArgumentException()
        End If

        Dim decompressedStream As MemoryStream = New MemoryStream()
        Using decompressionStream As IO.Compression.GZipStream = New IO.Compression.GZipStream(sourceStream, IO.Compression.CompressionMode.Decompress)
            Dim buffer = New Byte(65535) {}
            Dim blockLength As Integer = 0

            Do
                blockLength = decompressionStream.Read(buffer, 0, 65536)
                decompressedStream.Write(buffer, 0, blockLength)
            Loop While blockLength > 0
        End Using

        Return decompressedStream.ToArray()
    End Function

    ''' <summary>
    ''' Stores value in target and returns it, so a While condition can fetch the next tar entry and
    ''' test it for Nothing in one expression.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, value As T) As T
        target = value
        Return value
    End Function
End Class
