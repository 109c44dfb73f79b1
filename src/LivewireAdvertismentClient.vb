Option Compare Text
Imports System.IO.Ports
Imports System.Management
Imports System.Threading
Imports Newtonsoft.Json
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Runtime.InteropServices


''' <summary>
''' One instance serves one VirtualDeviceManager.Device on one local address; Dispose(True) calls
''' Close.
''' </summary>
Public Class LivewireAdvertismentClient
    Implements IDisposable
    ''' <summary>
    ''' Each field maps to one key of a source INDI entry written by SendFullAdvertisement (PSID,
    ''' SHAB, FSID, FAST, FASM, BSID, BAST, BASM, LPID, STPL, PSNM), so adding a field here does not
    ''' put it on the wire unless that method adds a key too.
    ''' </summary>
    Public Structure Source
        Public primarySourceId As Integer
        Public shareable As Byte
        Public sourceAddress As System.Net.IPAddress
        Public fast As Byte
        Public fasm As Byte
        Public backfeedAddress As System.Net.IPAddress
        Public bast As Byte
        Public basm As Byte
        Public lwProtocolId As Integer
        Public stpl As Byte
        Public sourceName As String

        ''' <summary>
        ''' Sets fasm, bast, basm and stpl to fixed values, not parameters. _sendfulladvertisement
        ''' does not call this constructor: it fills default array elements field by field and sets
        ''' those four fields to 7.
        ''' </summary>
        Public Sub New(ByVal primarySourceId As Integer, ByVal shareable As Byte, ByVal sourceAddress As System.Net.IPAddress, ByVal fast As Byte, ByVal backfeedAddress As System.Net.IPAddress, ByVal lwProtocolId As Integer, ByVal sourceName As String)
            Me.primarySourceId = primarySourceId
            Me.shareable = shareable
            Me.sourceAddress = sourceAddress
            Me.fast = fast
            Me.fasm = 2
            Me.backfeedAddress = backfeedAddress
            Me.bast = 1
            Me.basm = 0
            Me.lwProtocolId = lwProtocolId
            Me.stpl = 0
            Me.sourceName = sourceName
        End Sub
    End Structure
    ''' <summary>
    ''' Bound to port 4001 and read by the BeginListen thread; Close and the end of that thread's
    ''' loop both close it.
    ''' </summary>
    Public mcastSocket As Socket
    Public Shared ReadOnly DefaultMulticastGroup As IPAddress = IPAddress.Parse("239.192.255.3")
    Private _MulticastUdp As UdpClient
    Private _multicastGroup As IPAddress
    ''' <summary>
    ''' Used as the bind address for both sockets and as the local text in every log entry.
    ''' </summary>
    Public _LocalIP As IPAddress
    ''' <summary>
    ''' Bound to the local address at port 4000. Besides receiving unicast datagrams, it is the
    ''' socket SendMsg transmits through, so multicast advertisements also leave from port 4000.
    ''' </summary>
    Public _NodeUdp As UdpClient
    ''' <summary>
    ''' Raised through OnSourceListChanged when a full advertisement changes a terminal's sources
    ''' and when a terminal is removed, in both cases while _TerminalsSync is held.
    ''' </summary>
    Public Event SourceListChanged As EventHandler
    Public Event TerminalChanged(ByVal sender As Object, ByVal e As TerminalChangeEventArgs)
    ''' <summary>
    ''' Raised from both receive paths for a READ with bADVD 1, and from raisefullad; the Handles
    ''' clause connects it to _sendfulladvertisement on the same instance.
    ''' </summary>
    Public Event FullAdvertismentRequestReceived(ByVal sender As Object, ByVal e As StartEventArgs)
    ''' <summary>
    ''' Shared, so one handler receives log entries from every instance; the second argument is the
    ''' local address or the sender text the caller passed.
    ''' </summary>
    Public Shared Event datainadvd(ByVal datainadvd As log_message, ByVal ip As String)
    ''' <summary>
    ''' Builds the source list from four places in a fixed order: the sources grid, the v_mix
    ''' modules, the vmode grid and the console fader strips. entry_count is the next free slot
    ''' across all four. Each section has its own Try, so an exception ends only that section and
    ''' keeps entries already stored. source_lock stops two requests from filling the list at once.
    ''' The handler reads Me.ver_device and ignores both sender and e.
    ''' </summary>
    Public Sub _sendfulladvertisement(ByVal sender As LivewireAdvertismentClient, ByVal e As StartEventArgs) Handles Me.FullAdvertismentRequestReceived
        SyncLock source_lock

            Dim datagrid As System.Windows.Forms.DataGridView = Nothing
            ' Without a tab control there is nothing to read, so no advertisement is sent at all.
            Dim tabcontrol As TabControl = Me.ver_device.tabcontrol
            If tabcontrol Is Nothing Then
                Return
            End If
            ' Upper bound 300 gives 301 slots. A 302nd entry throws IndexOutOfRangeException,
            ' which the current section's Catch swallows, so later rows of that section are
            ' dropped.
            Dim sources(300) As Source
            ''go get the data from the sources tab
            Dim atleastone As Boolean = False
            Dim entry_count As Integer = 0

            Try
                ' The grid is the first child of the first child of the "sources" tab. If the cast
                ' fails, datagrid is Nothing and the Rows access throws, ending this section with
                ' no entries.
                datagrid = TryCast(tabcontrol.Controls("sources").Controls(0).Controls(0), System.Windows.Forms.DataGridView)


                For Each row As System.Windows.Forms.DataGridViewRow In datagrid.Rows

                    ' A row counts when column 2 is not "disabled" (any case) and column 3 is
                    ' neither empty nor "0". And does not short-circuit, so a row with an empty
                    ' status cell throws in ToString and ends the section. For example, a row with
                    ' "12" in column 3 gives ids of 12, with addresses from
                    ' livewire_to_multicast("12", ...).
                    If row.Cells(2).Value.ToString.ToLower <> "disabled" And (row.Cells(3).Value <> "" And row.Cells(3).Value <> "0") Then
                        atleastone = True
                        ' The backfeed address comes from the "To Source" mapping and the source
                        ' address from "From Source" for the same number.
                        sources(entry_count).backfeedAddress = System.Net.IPAddress.Parse(livewire_to_multicast(row.Cells(3).Value, "To Source"))
                        sources(entry_count).basm = 7
                        sources(entry_count).bast = 7
                        sources(entry_count).fasm = 7
                        sources(entry_count).fast = 7
                        ' Column 3 is converted implicitly to Integer, so non-numeric text throws
                        ' here and ends the section.
                        sources(entry_count).lwProtocolId = row.Cells(3).Value
                        sources(entry_count).primarySourceId = row.Cells(3).Value
                        sources(entry_count).shareable = 1
                        sources(entry_count).sourceAddress = System.Net.IPAddress.Parse(livewire_to_multicast(row.Cells(3).Value, "From Source"))
                        sources(entry_count).sourceName = row.Cells(1).Value
                        sources(entry_count).stpl = 7
                        entry_count += 1
                    End If
                Next
           
            Catch ex As Exception

            End Try

            ''vmix
            Dim sourcenam As String
            Dim sourcenum As String
            Dim sourcetype As String
            Dim gain As String
            Dim fader As Integer = 1
            Dim cb As ComboBox
            Try
                ' Each module has five fader outputs and one sub output, found by control name. A
                ' missing control gives Nothing from DirectCast, and the .Text access then throws;
                ' that ends the whole v_mix section, including any remaining modules.
                For Each module_ As v_mix In get_vmixers(tabcontrol)
                    fader = 1
                    Do
                        ' Fader 3, for example, reads "vmix3_outsrcnam", "vmix3_outsrcnum",
                        ' "vmix3_outsrctype" and "vmix3_gain".
                        sourcenam = DirectCast(module_.Controls("vmix" + fader.ToString + "_outsrcnam"), TextBox).Text
                        sourcenum = DirectCast(module_.Controls("vmix" + fader.ToString + "_outsrcnum"), TextBox).Text
                        cb = DirectCast(module_.Controls("vmix" + fader.ToString + "_outsrctype"), ComboBox)
                        gain = DirectCast(module_.Controls("vmix" + fader.ToString + "_gain"), TextBox).Text

                        sourcetype = cb.Text
                        ' A fader is skipped when its type is at index 3 or its number is empty.
                        ' An unselected type (index -1) still counts here, unlike the sub output
                        ' below.
                        If cb.SelectedIndex <> 3 And sourcenum <> "" Then
                            atleastone = True
                            ' sourcenum must parse as an integer and map to an address; otherwise
                            ' the exception ends the v_mix section.
                            sources(entry_count).backfeedAddress = System.Net.IPAddress.Parse(livewire_to_multicast(sourcenum, "To Source"))
                            sources(entry_count).basm = 7
                            sources(entry_count).bast = 7
                            sources(entry_count).fasm = 7
                            sources(entry_count).fast = 7
                            sources(entry_count).lwProtocolId = sourcenum
                            sources(entry_count).primarySourceId = sourcenum
                            sources(entry_count).shareable = 1
                            sources(entry_count).sourceAddress = System.Net.IPAddress.Parse(livewire_to_multicast(sourcenum, "From Source"))
                            sources(entry_count).sourceName = sourcenam
                            sources(entry_count).stpl = 7
                            entry_count += 1
                        End If


                        ' Faders 1 to 5 are read; the loop ends once fader passes 5.
                        fader += 1
                    Loop Until fader > 5

                    ' The sub output has its own control names, one per module.
                    sourcenam = DirectCast(module_.Controls("vmix_sub_name"), TextBox).Text
                    sourcenum = DirectCast(module_.Controls("vmix_sub_srcnum"), TextBox).Text
                    cb = DirectCast(module_.Controls("vmix_sub_outsrctype"), ComboBox)

                    sourcetype = cb.Text
                    ' Unlike the faders, the sub output counts whenever a type other than index 3
                    ' is selected, even when its number is empty.
                    If cb.SelectedIndex <> 3 And cb.SelectedIndex <> -1 Then
                        atleastone = True
                        Dim backfeed As String = livewire_to_multicast(sourcenum, "To Source")
                        If backfeed = "" Then
                            backfeed = "0"
                        End If
                        sources(entry_count).backfeedAddress = System.Net.IPAddress.Parse(backfeed)
                        sources(entry_count).basm = 7
                        sources(entry_count).bast = 7
                        sources(entry_count).fasm = 7
                        sources(entry_count).fast = 7
                        ' An empty sub number gives ids of 0 instead of failing the CInt
                        ' conversion.
                        sources(entry_count).lwProtocolId = If(sourcenum = "", 0, CInt(sourcenum))
                        sources(entry_count).primarySourceId = If(sourcenum = "", 0, CInt(sourcenum))
                        sources(entry_count).shareable = 1
                        ' The sub output uses the "To Source" address for both the source and
                        ' backfeed fields, while the faders use "From Source" for the source
                        ' address.
                        sources(entry_count).sourceAddress = System.Net.IPAddress.Parse(backfeed)
                        sources(entry_count).sourceName = sourcenam
                        sources(entry_count).stpl = 7
                        entry_count += 1
                    End If
                Next
            Catch ex As Exception

            End Try
            ''add from vmode if it's enabled
            Try
                ' Only read when vmode is enabled in the device config; otherwise the section adds
                ' nothing.
                If ver_device.config.vmode Then
                    datagrid = TryCast(tabcontrol.Controls("vmode").Controls(0).Controls(0), System.Windows.Forms.DataGridView)
                    For Each row As System.Windows.Forms.DataGridViewRow In datagrid.Rows
                        ' In this grid, column 10 holds the status, column 9 the number and column
                        ' 8 the name. The same non-short-circuit test as the sources grid applies.
                        If row.Cells(10).Value.ToString.ToLower <> "disabled" And (row.Cells(9).Value <> "" And row.Cells(9).Value <> "0") Then
                            atleastone = True
                            sources(entry_count).backfeedAddress = System.Net.IPAddress.Parse(livewire_to_multicast(row.Cells(9).Value, "To Source"))
                            sources(entry_count).basm = 7
                            sources(entry_count).bast = 7
                            sources(entry_count).fasm = 7
                            sources(entry_count).fast = 7
                            sources(entry_count).lwProtocolId = row.Cells(9).Value
                            sources(entry_count).primarySourceId = row.Cells(9).Value
                            sources(entry_count).shareable = 1
                            sources(entry_count).sourceAddress = System.Net.IPAddress.Parse(livewire_to_multicast(row.Cells(9).Value, "From Source"))
                            sources(entry_count).sourceName = row.Cells(8).Value
                            sources(entry_count).stpl = 7
                            entry_count += 1
                        End If
                    Next

                End If
                               
            Catch ex As Exception

            End Try
            '' add from console if it's enabled
            Try
                ' Only read when console is enabled in the device config.
                If ver_device.config.console Then
                    ' If the first child of the "console" tab is not a console_page, console is
                    ' Nothing and the loop throws, so no console entries are added.
                    Dim console As console_page = TryCast(tabcontrol.Controls("console").Controls(0), console_page)
                    For Each controls As Control In console.Controls
                        ' Only fader_strip children whose BackFeed is set produce entries; other
                        ' controls on the page are ignored.
                        If TypeOf (controls) Is fader_strip Then
                            Dim strip As fader_strip = TryCast(controls, fader_strip)
                            If strip.BackFeed = True Then
                                atleastone = True
                                sources(entry_count).backfeedAddress = System.Net.IPAddress.Parse(livewire_to_multicast(strip.livewirenum.Value.ToString, "To Source"))
                                sources(entry_count).basm = 7
                                sources(entry_count).bast = 7
                                sources(entry_count).fasm = 7
                                sources(entry_count).fast = 7
                                ' Ids are the fader number plus 200, so fader 5 advertises 205.
                                ' The sum goes through a string and is converted back to Integer
                                ' by the assignment.
                                sources(entry_count).lwProtocolId = (strip.fadernum.Value + 200).ToString
                                sources(entry_count).primarySourceId = (strip.fadernum.Value + 200).ToString
                                sources(entry_count).shareable = 1
                                ' Both the source and backfeed addresses use the "To Source"
                                ' address of the strip's livewirenum.
                                sources(entry_count).sourceAddress = System.Net.IPAddress.Parse(livewire_to_multicast(strip.livewirenum.Value.ToString, "To Source"))
                                ' Me. is needed because identifiers ignore case in this language:
                                ' without it, the name would resolve to the local sources array.
                                ' Sources takes _TerminalsSync and prunes lapsed terminals, then
                                ' the name is taken from the received source whose address equals
                                ' the "From Source" address of livewirenum.
                                Dim s As LivewireSource = Me.Sources.Find(Function(c As LivewireSource) c.sourceaddress.ToString = System.Net.IPAddress.Parse(livewire_to_multicast(strip.livewirenum.Value.ToString, "From Source")).ToString)
                                ' With no matching received source, the name is just "To Source:
                                ' ".
                                sources(entry_count).sourceName = "To Source: " + If(s Is Nothing, "", s.name)
                                sources(entry_count).stpl = 7
                                entry_count += 1
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

            ' If no section added an entry, nothing is sent and sourcecount keeps its previous
            ' value.
            If atleastone Then
                ' Copies only the filled slots, so the NUMS value in the message equals the number
                ' of source entries that follow.
                Dim arr(entry_count - 1) As Source
                For f As Integer = 0 To entry_count - 1
                    arr(f) = sources(f)
                Next
                ' Stored so SendShortAdvertisement can report the same count later.
                sourcecount = entry_count
                ' False keeps the advertisement version unchanged. The device's own ip serves as
                ' both the terminal and the local address, and its dns name is the terminal name.
                LivewireAdvertismentClient.SendFullAdvertisement(False, System.Net.IPAddress.Parse(ver_device.ip), System.Net.IPAddress.Parse(ver_device.ip), ver_device.dns, arr, ver_device.guid)
            End If
           

        End SyncLock


    End Sub
    ''' <summary>
    ''' Order matters: ReuseAddress is set before each Bind so other instances on the same ports can
    ''' bind too, and the group is joined only after the bind. The listener thread starts before the
    ''' unicast socket exists, and the terminal timer starts last.
    ''' </summary>
    Public Sub New(ByVal multicastGroup As IPAddress, ByVal LocalIP As IPAddress, ByVal _ver_device As Device)
        ' Stored first because the receive paths and the timer read ver_device as soon as they
        ' start.
        Me.ver_device = _ver_device


        Me._LocalIP = LocalIP
        Me._multicastGroup = multicastGroup


        mcastSocket = New Socket(LocalIP.AddressFamily, SocketType.Dgram, ProtocolType.Udp)

        mcastSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        mcastSocket.ExclusiveAddressUse = False

        ' Receives on port 4001 at whatever address MulticastEndpoint.ReceiveAddress gives for the
        ' local address.
        Dim localEndPoint As New IPEndPoint(MulticastEndpoint.ReceiveAddress(LocalIP), 4001)

        mcastSocket.Bind(localEndPoint)

        ' Joins the literal group on the local interface, whatever multicastGroup was passed; the
        ' argument is only kept in _multicastGroup.
        Dim mcastOption As New MulticastOption(IPAddress.Parse("239.192.255.3"), LocalIP)

        mcastSocket.SetSocketOption(SocketOptionLevel.IP, SocketOptionName.AddMembership, mcastOption)
        ' A VB array bound is the upper index, so the buffer has bufferlength + 1 bytes, 20001 by
        ' default. Field initializers have already run at this point.
        dataBuffer = New [Byte](bufferlength) {}

        ' Version 1 is what the first advertisements carry; the send methods raise it only when
        ' called with True.
        advdv_version = 1
        ' A failure to start the thread is shown in a message box, and construction goes on
        ' without a multicast listener.
        Try
            ''begin listen
            Dim listen_thread As New Thread(New ThreadStart(AddressOf BeginListen))

            ' A background thread blocked in ReceiveFrom, so it never keeps the process alive.
            ' stop_receive is only checked after a datagram arrives or Close ends the receive.
            listen_thread.IsBackground = True
            listen_thread.Start()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
      
        ' Port 4000 is where SendSourceAllocated, SendSourceReleased and the advertised UDPC value
        ' direct unicast traffic.
        Dim Ipep As New IPEndPoint(LocalIP, 4000)  ' Create a new IpEndPoint object that specifies the local ip and port from which the data will be sent.
        Me._NodeUdp = New UdpClient()
        Me._NodeUdp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        Me._NodeUdp.Client.Bind(Ipep)
        ' The client itself is passed as state, so the callback can end the receive and rearm on
        ' the same client.
        Me._NodeUdp.BeginReceive(AddressOf ReceiveMulticastCallback, Me._NodeUdp) ' Start the asynchronous receive operation on the dedicated unicast socket
        AddHandler _Timer_CheckTerminals.Elapsed, AddressOf _Timer_CheckTerminals_Elapsed
        _Timer_CheckTerminals.Start()

        ' Next(1, Integer.MaxValue) returns 1 through Integer.MaxValue - 1, which always fits a
        ' UInt32. SendMsg increments before use, so the first id sent is at least 2.
        Dim rng As New Random()
        Me._SendMessageTid = Convert.ToUInt32(rng.Next(1, Integer.MaxValue))

    End Sub
    ''' <summary>
    ''' Raises the event on this instance, so the handler sends from Me.ver_device; client only
    ''' supplies the sender and the GUID, and the handler ignores both.
    ''' </summary>
    Public Sub raisefullad(ByVal client As LivewireAdvertismentClient)
        Dim e As New StartEventArgs()
        e.GUID = client.ver_device.guid
        RaiseEvent FullAdvertismentRequestReceived(client, e)

    End Sub
    ''' <summary>
    ''' Runs on a pool thread for each datagram on _NodeUdp. It drops datagrams whose source address
    ''' is one of the program's own addresses, logs the rest and dispatches them as
    ''' process_mcast_message does. The inner Finally rearms the receive.
    ''' </summary>
    Private Sub ReceiveMulticastCallback(ByVal ar As System.IAsyncResult)
        Try
            Dim udp As UdpClient = DirectCast(ar.AsyncState, UdpClient)

            ' After Close the client has no socket; returning here, outside the Try/Finally,
            ' leaves the receive unarmed.
            If udp.Client Is Nothing Then Return

            Dim remoteIp As IPEndPoint = Nothing


            ' Fills remoteIp with the sender. It throws ObjectDisposedException once the client is
            ' closed, which the outer Catch takes without rearming.
            Dim data As Byte() = udp.EndReceive(ar, remoteIp)

            Try
                Try
                    Dim rpkt As New RUDPPacket(data)
                    Try
                        Dim msg As CMsgPacket = CMsgPacket.GetCMsg(rpkt.Data)

                        ' This Return is inside the Try, so the Finally still rearms the receive
                        ' for the next datagram.
                        If checkipid(remoteIp.Address.ToString) Then
                            Return
                        End If
                        Dim message As New log_message(Date.Now, "ADVD", "RX", _LocalIP.ToString, remoteIp.ToString, rpkt.ToString + " - " + msg.ToString)
                        RaiseEvent datainadvd(message, _LocalIP.ToString)
                        ' Message ids compare case-insensitively here because of Option Compare
                        ' Text.
                        Select Case msg.Id
                            Case "NEST"

                                '' we need to process the full or short advertisment
                                Dim adv As Object = Nothing
                                ' bADVT 1 is a full advertisement, 2 a short one, and 3 or 4 a SAC
                                ' advertisement; any other value, or a missing key, drops the
                                ' datagram.
                                If msg.Values.TryGetValue("bADVT", adv) Then
                                    Select Case Convert.ToInt16(adv)
                                        Case 1
                                            ' The local address, not the remote one, is passed as
                                            ' sender, so log entries from these methods show the
                                            ' local address.
                                            ProcessFullAdvertisment(msg, _LocalIP.ToString)
                                        Case 2
                                            ProcessShortAdvertisment(msg, _LocalIP.ToString)
                                        Case 3
                                            ProcessSACAdvertisment(msg)
                                        Case 4
                                            ProcessSACAdvertisment(msg)

                                    End Select
                                Else
                                    ''ADVT not found, discard this packet

                                End If
                            Case "READ"
                                Dim nodeAdvdRequestType As Object = Nothing
                                ' Only bADVD 1 leads to an action. 256 and 512 are recognised but
                                ' do nothing, like unknown values.
                                If msg.Values.TryGetValue("bADVD", nodeAdvdRequestType) Then
                                    Select Case Convert.ToInt16(nodeAdvdRequestType)
                                        Case 1 ' (0x0001) ADVD - Advertise node and sources
                                            Dim m As New log_message(Date.Now, "ADVD", "RX", _LocalIP.ToString, remoteIp.ToString, "Full advertisement request received from " + remoteIp.ToString)
                                            RaiseEvent datainadvd(m, _LocalIP.ToString)
                                            Dim ea As New StartEventArgs()
                                            ea.GUID = Me.ver_device.guid
                                            RaiseEvent FullAdvertismentRequestReceived(Me, ea)

                                        Case 256 ' (0x0100) SADV - Advertise source allocated
                                        Case 512 ' (0x0200) SRLD - Source released

                                        Case Else
                                            ''discard this packet -- unknown command field from the node
                                    End Select
                                Else
                                    ''NODE_ADVD_REQ_TYPE not present --- ignore the packet
                                End If


                            Case Else
                                ''Bad Data -- this should not happen -- discard the RUDP Packet
                        End Select


                    Catch ex As Exception

                    End Try

                Catch ex As Exception

                End Try
            Finally
                ' Runs after every datagram, whether it parsed, failed or was filtered out. If the
                ' client was closed meanwhile, BeginReceive throws ObjectDisposedException into
                ' the outer Catch and the loop ends.
                udp.BeginReceive(AddressOf ReceiveMulticastCallback, udp)
            End Try

        Catch ex1 As ObjectDisposedException
            ''the socket was closed. Exception will automatically get raised
        Catch ex2 As SocketException When ex2.SocketErrorCode = SocketError.ConnectionReset
            ' A reset left by an earlier send to an unreachable node fails only this receive; the
            ' next one is armed as after a datagram, unless the socket was closed meanwhile.
            Try
                DirectCast(ar.AsyncState, UdpClient).BeginReceive(AddressOf ReceiveMulticastCallback, ar.AsyncState)
            Catch ex3 As ObjectDisposedException
            End Try
        Catch ex2 As Exception
        End Try
    End Sub

  
    ''' <summary>
    ''' Loops on a blocking ReceiveFrom into the shared dataBuffer, handling each datagram before
    ''' reading the next, until stop_receive is set. It then closes the socket itself.
    ''' </summary>
    Private Sub BeginListen()
        Dim counter As Integer = 10

        ' Only a placeholder of the right type: each ReceiveFrom replaces remote with the actual
        ' sender.
        Dim remoteEndPoint As New IPEndPoint(_LocalIP, 0)
        Dim remote As EndPoint = remoteEndPoint

        While Not (stop_receive)
            Try

                ' Blocks until a datagram arrives. Close interrupts it with a SocketException,
                ' after which the loop checks stop_receive.
                Dim bytesReceived As Integer = mcastSocket.ReceiveFrom(dataBuffer, remote)


                remoteEndPoint = DirectCast(remote, IPEndPoint)

                ' Handled synchronously on this thread, so a slow handler delays the next read and
                ' the buffer is not overwritten while in use.
                process_mcast_message(dataBuffer, bytesReceived, remoteEndPoint.Address.ToString())

            Catch ex As SocketException

                ' The error is only written to the console, and the loop continues until
                ' stop_receive is set.
                Console.WriteLine("Multicast ReceiveFrom() failed: " + ex.Message)


            End Try
        End While
        mcastSocket.Close()

    End Sub
    ''' <summary>
    ''' Same parsing and dispatch as ReceiveMulticastCallback, but with no own-address filter and no
    ''' rearm; the listener loop does the re-reading. Each exception is swallowed, so a malformed
    ''' datagram is simply dropped.
    ''' </summary>
    Private Sub process_mcast_message(ByVal bteReceiveData() As Byte, ByVal count As Integer, ByVal sender As String)
        Try
            Try
                Try
                    Dim rpkt As New RUDPPacket(bteReceiveData)
                    Try
                        Dim msg As CMsgPacket = CMsgPacket.GetCMsg(rpkt.Data)

                        ' sender is the remote address text from BeginListen and goes only into
                        ' the log entries here.
                        Dim message As New log_message(Date.Now, "ADVD", "RX", _LocalIP.ToString, sender.ToString, rpkt.ToString + " - " + msg.ToString)
                        RaiseEvent datainadvd(message, _LocalIP.ToString)

                        Select Case msg.Id
                            Case "NEST"

                                '' we need to process the full or short advertisment
                                Dim adv As Object = Nothing
                                If msg.Values.TryGetValue("bADVT", adv) Then
                                    Select Case Convert.ToInt16(adv)
                                        Case 1
                                            ' As on the unicast path, the handlers get the local
                                            ' address as their sender text.
                                            ProcessFullAdvertisment(msg, _LocalIP.ToString)
                                        Case 2
                                            ProcessShortAdvertisment(msg, _LocalIP.ToString)
                                        Case 3
                                            ProcessSACAdvertisment(msg)
                                        Case 4
                                            ProcessSACAdvertisment(msg)
                                    End Select
                                Else
                                    ''ADVT not found, discard this packet

                                End If
                            Case "READ"

                                Dim nodeAdvdRequestType As Object = Nothing
                                ' The same READ handling as the unicast path: only bADVD 1 raises
                                ' FullAdvertismentRequestReceived.
                                If msg.Values.TryGetValue("bADVD", nodeAdvdRequestType) Then
                                    Select Case Convert.ToInt16(nodeAdvdRequestType)
                                        Case 1 ' (0x0001) ADVD - Advertise node and sources
                                            Dim m As New log_message(Date.Now, "ADVD", "RX", _LocalIP.ToString, sender.ToString, "Full advertisement request received from " + sender.ToString)
                                            RaiseEvent datainadvd(m, _LocalIP.ToString)
                                            Dim ea As New StartEventArgs()
                                            ea.GUID = Me.ver_device.guid
                                            RaiseEvent FullAdvertismentRequestReceived(Me, ea)

                                        Case 256 ' (0x0100) SADV - Advertise source allocated
                                        Case 512 ' (0x0200) SRLD - Source released

                                        Case Else
                                            ''discard this packet
                                    End Select
                                Else
                                    ''NODE_ADVD_REQ_TYPE not present --- ignore the packet
                                End If

                            Case Else
                                ''Bad Data -- this should not happen -- discard the RUDP Packet
                        End Select


                    Catch ex As Exception

                    End Try

                Catch ex As Exception

                End Try
            Finally

            End Try

        Catch ex1 As ObjectDisposedException
            ''the socket was closed. Exception will automatically get raised
        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' True when ip exactly matches an entry in MainForm.f.ip_address, checked in order with an
    ''' early exit. False for an empty list.
    ''' </summary>
    Public Function checkipid(ByVal ip As String) As Boolean
        Dim rtn As Boolean = False
        For k = 0 To MainForm.f.ip_address.Count - 1

            If MainForm.f.ip_address(k) = ip Then
                rtn = True
                Exit For
            End If
        Next
        Return rtn
    End Function
    ''' <summary>
    ''' A terminal's full advertisement can span several datagrams. Source entries are cached per
    ''' terminal by their FSID address until the cached count reaches wNUMS. Then the terminal's
    ''' sources are reconciled with the cache: missing ones are removed, changed ones updated and
    ''' new ones created. Missing header keys throw before the lock, and the caller swallows the
    ''' exception.
    ''' </summary>
    Public Sub ProcessFullAdvertisment(ByVal cMsg As CMsgPacket, ByVal sender As String)

        Dim terminal As CMsgPacket = DirectCast(cMsg.Values("mTERM"), CMsgPacket)
        Dim advertisementVersion As Integer = Convert.ToInt32(terminal.Values("dADVV"))
        Dim nodeId As Integer = Convert.ToInt32(terminal.Values("wHWID"))
        ' wNUMS is the number of source entries the cache must reach before the merge runs.
        Dim sourceCount As Int16 = Convert.ToInt16(terminal.Values("wNUMS"))
        Dim ip As System.Net.IPAddress = Common.GetIp(Convert.ToInt32(terminal.Values("dINIP")))
        Dim port As Int16 = Convert.ToInt16(terminal.Values("wUDPC"))
        Dim terminalName As String = Common.GetString(DirectCast(terminal.Values("bvATRN"), Byte()))

        Dim hasChanged As Boolean = False

        Dim lwTerminal As LivewireTerminal = Nothing
        ' Shared with the timer, Sources and ProcessSACAdvertisment, so the cache and table change
        ' as one unit.
        SyncLock _TerminalsSync
            Try

                ' A new terminal starts with advertisement version 0 and the advertised header,
                ' and raises advdterm. A known one only has its contact time refreshed until the
                ' merge below.
                If Not _Terminals.TryGetValue(nodeId, lwTerminal) Then
                    ''if there's a new terminal added, the advertise list does not get updated
                    lwTerminal = New LivewireTerminal(nodeId, 0, ip, port, terminalName, sourceCount)
                    _Terminals.Add(nodeId, lwTerminal)

                    '' log the terminal beging added
                    Dim message As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", sender.ToString, "Terminal added - " + lwTerminal.ToString + " " + CStr(sourceCount) + " reported " + vbCrLf)
                    RaiseEvent datainadvd(message, sender)
                    ver_device.advdterm += 1
                Else
                    lwTerminal.UpdateLastContact()
                End If
                ''if we have been collecting cached messages for more than 10 seconds without a full list, purge them

                If lwTerminal.CachedSourceMessages.Count > 0 AndAlso Date.UtcNow - lwTerminal.CachedSourceMessagesChanged > TimeSpan.FromSeconds(10) Then
                    lwTerminal.CachedSourceMessages.Clear()
                    lwTerminal.ProcessCount = 0
                End If
                ''add the source messages to the list. 
                ''we are only going to process the messages when we have aquired all of them as 
                ''there is information in the latter half that affects the first half.
                For Each msg As KeyValuePair(Of String, Object) In cMsg.Values
                    ' Only an mS entry whose FSID is not cached yet adds to ProcessCount, so a
                    ' repeated datagram counts its sources once toward wNUMS.
                    If msg.Key.StartsWith("mS") Then
                        Dim sourceAdvertisement As CMsgPacket = DirectCast(msg.Value, CMsgPacket)
                        Dim psid As Integer = Convert.ToInt32(sourceAdvertisement.Values("dPSID"))
                        ' The FSID address keys both the cache and the terminal's Sources, so a
                        ' source is matched across advertisements by address, not by PSID.
                        Dim fsid As Net.IPAddress = Common.GetIp(Convert.ToInt32(sourceAdvertisement.Values("dFSID")))
                        ''the keys are unimportant, we will be processing them again later
                        ''add the LivewireSource to a list
                        If lwTerminal.CachedSourceMessages.ContainsKey(fsid) Then

                        Else
                            lwTerminal.ProcessCount += 1
                            lwTerminal.CachedSourceMessages.Add(fsid, sourceAdvertisement)
                            lwTerminal.CachedSourceMessagesChanged = Date.UtcNow
                        End If
                    End If
                Next

                ' With wNUMS 8, a first datagram carrying 5 sources returns here with ProcessCount
                ' 5, and a second carrying the other 3 reaches 8 and goes on. With wNUMS 0 and no
                ' entries, the counts match at once and every existing source is removed.
                If lwTerminal.ProcessCount <> sourceCount Then
                    ''still waiting for more sources. Get then next one
                    Return
                End If

                ' The terminal header is updated only once the set is complete, so a partial set
                ' leaves the stored version as it was.
                lwTerminal.Update(advertisementVersion, ip, port, terminalName, sourceCount)

                ' Iterates over a copied key list, so removing from Sources inside the loop is
                ' allowed. Each removal lowers advdsrc.
                lwTerminal.Sources.Keys.ToList.ForEach(Sub(p)
                                                           If Not lwTerminal.CachedSourceMessages.ContainsKey(p) Then
                                                               Dim rm As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", sender.ToString, "Removing source " + p.ToString + "@" + lwTerminal.TerminalName)
                                                               RaiseEvent datainadvd(rm, sender)
                                                               lwTerminal.Sources.Remove(p)
                                                               ver_device.advdsrc -= 1
                                                               hasChanged = True
                                                           End If
                                                       End Sub)

                ''now process the messages
                For Each msg As KeyValuePair(Of System.Net.IPAddress, CMsgPacket) In lwTerminal.CachedSourceMessages
                    Dim message As CMsgPacket = msg.Value
                    Dim sourceName As String = Common.GetString(DirectCast(message.Values("bvPSNM"), Byte()))
                    Dim primarySourceId As Integer = Convert.ToInt32(message.Values("dPSID"))
                    Dim fast As Byte = Convert.ToByte(message.Values("bFAST"))
                    Dim sourceAddress As System.Net.IPAddress = Common.GetIp(Convert.ToInt32(message.Values("dFSID")))
                    Dim backfeedAddress As System.Net.IPAddress = Common.GetIp(Convert.ToInt32(message.Values("dBSID")))


                    Dim lwSource As LivewireSource = Nothing
                    ' Looked up by FSID address, the same key as the cache.
                    If lwTerminal.Sources.TryGetValue(sourceAddress, lwSource) Then
                        ''an existing source updated
                        If lwSource.HasChanged(advertisementVersion) Then
                            lwSource.Update(advertisementVersion, sourceName, fast, sourceAddress, backfeedAddress)
                            Dim m As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", sender.ToString, "Source changed: " + sourceName + "  " + sourceAddress.ToString)
                            RaiseEvent datainadvd(m, sender)
                            hasChanged = True
                        End If
                    Else

                        ''a source was added
                        lwTerminal.CreateSource(sourceName, fast, sourceAddress, backfeedAddress)
                        Dim m As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", sender.ToString, "Source added: " + sourceName + "  " + sourceAddress.ToString)
                        RaiseEvent datainadvd(m, sender)
                        ver_device.advdsrc += 1
                        hasChanged = True

                    End If


                Next

                ' Cleared after the merge so the next full advertisement starts counting from
                ' zero.
                lwTerminal.CachedSourceMessages.Clear()
                lwTerminal.ProcessCount = 0


                ' These events run on the receive thread while _TerminalsSync is held. Handlers
                ' that read Sources re-enter the lock on the same thread, which Monitor allows.
                If hasChanged Then
                    Dim m As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", sender.ToString, "Terminal new/changed - " + lwTerminal.ToString + " " + lwTerminal.Sources.Count.ToString + "actual sources")
                    RaiseEvent datainadvd(m, sender)
                    RaiseEvent TerminalChanged(Me, New TerminalChangeEventArgs() With {.Terminal = lwTerminal})
                    OnSourceListChanged()
                End If
            Catch ex As Exception

            End Try
        End SyncLock


    End Sub

    ''' <summary>
    ''' For a known terminal, only the contact time is refreshed; sources and version are left
    ''' untouched. An unknown terminal is asked by unicast for a full advertisement at the dINIP
    ''' address and wUDPC port it reports.
    ''' </summary>
    Public Sub ProcessShortAdvertisment(ByVal cMsg As CMsgPacket, ByVal sender As String)

        Dim terminal As CMsgPacket = DirectCast(cMsg.Values("mTERM"), CMsgPacket)

        Dim lwTerminal As LivewireTerminal = Nothing
        Dim nodeId As Integer = Convert.ToInt32(terminal.Values("wHWID"))
        If Me._Terminals.TryGetValue(nodeId, lwTerminal) Then
            lwTerminal.UpdateLastContact()
            Dim m As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", sender.ToString, lwTerminal.ToString + " - " + "Short advertisement")
            RaiseEvent datainadvd(m, sender)

        Else
            Dim ip As System.Net.IPAddress = Common.GetIp(Convert.ToInt32(terminal.Values("dINIP")))
            Dim port As UInt16 = Convert.ToUInt16(terminal.Values("wUDPC"))
            Dim m As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", sender.ToString, "Unknown Short advertisement received - requesting full advertisment For " + ip.ToString + ": " + port.ToString)
            RaiseEvent datainadvd(m, sender)

            ''request a full advertisment from this node

            RequestFullAdvertisment(New IPEndPoint(ip, port))
        End If
    End Sub

    ''' <summary>
    ''' Updates allocation state only for sources of an already known terminal; advertisements from
    ''' unknown terminals are ignored. Each mS entry is found by converting its PSID with
    ''' Common.ToLivewireAddress.
    ''' </summary>
    Public Sub ProcessSACAdvertisment(ByVal cMsg As CMsgPacket)

        Dim terminal As CMsgPacket = DirectCast(cMsg.Values("mTERM"), CMsgPacket)
        Dim lwTerminal As LivewireTerminal = Nothing
        Dim nodeId As Integer = Convert.ToInt32(terminal.Values("wHWID"))
        SyncLock _TerminalsSync

            If Me._Terminals.TryGetValue(nodeId, lwTerminal) Then
                For Each msg As KeyValuePair(Of String, Object) In cMsg.Values
                    If msg.Key.StartsWith("mS") Then
                        Dim sourceAdvertisement As CMsgPacket = DirectCast(msg.Value, CMsgPacket)
                        Dim lwSource As LivewireSource = Nothing
                        Dim psid As Integer = Convert.ToInt32(sourceAdvertisement.Values("dPSID"))
                        Dim localAddress = Common.ToLivewireAddress(psid)
                        ' Entries whose derived address is not among the terminal's sources are
                        ' skipped.
                        If lwTerminal.Sources.TryGetValue(localAddress, lwSource) Then
                            Dim busy As Long = Convert.ToInt64(sourceAdvertisement.Values("qBUSY"))
                            ' SAChanged fires when no allocation has been received yet, even if
                            ' the busy value matches, or when the busy value differs from the
                            ' stored one; repeats of the same value fire nothing.
                            If lwSource.AllocationRcvd = False OrElse lwSource.Busy <> busy Then
                                lwSource.Busy = busy
                                Dim busyFader As IPEndPoint = lwSource.BusyFaderAddress
                                If busyFader IsNot Nothing Then
                                    ' A busy address that matches no known terminal is shown as
                                    ' the address text instead of a name.
                                    lwSource.AllocatedTerminal = ResolveTerminalName(busyFader.Address)
                                Else
                                    lwSource.AllocatedTerminal = Nothing
                                End If
                                RaiseEvent SAChanged(Me, New LivewireSourceAllocationChangeEventArgs() With {.Source = lwSource})

                            End If

                        End If
                    End If
                Next msg

            End If

        End SyncLock
    End Sub

    ''' <summary>
    ''' Builds the READ request that both receive paths treat as a full advertisement request when
    ''' bADVD is 1.
    ''' </summary>
    Private Sub RequestFullAdvertisment(ByVal ep As IPEndPoint)
        Dim msg As New CMsgPacket("READ")
        msg.Values.Add("ADVD", Convert.ToByte(1))
        msg.Values.Add("PVER", Convert.ToUInt16(3))
        SendMsg(msg, ep)
    End Sub

    ''' <summary>
    ''' Afterwards SendMsg still logs but transmits nothing, and the pending unicast receive ends
    ''' without rearming. The multicast thread stops as its socket closes.
    ''' </summary>
    Public Sub Close()
        ' Set before the socket is closed, so when the interrupted ReceiveFrom returns, the
        ' listener loop sees it and exits.
        stop_receive = True
        mcastSocket.Close()
        ' Only acts if _MulticastUdp was assigned; it then leaves the stored group before closing.
        If _MulticastUdp IsNot Nothing Then
            _MulticastUdp.DropMulticastGroup(_multicastGroup)
            _MulticastUdp.Close()
            _MulticastUdp = Nothing
        End If

        ' Setting the field to Nothing is what makes SendMsg skip the transmission afterwards.
        If _NodeUdp IsNot Nothing Then
            _NodeUdp.Close()
            _NodeUdp = Nothing
        End If
        ' The handler is detached before the timer stops; a tick already running may still
        ' complete.
        RemoveHandler _Timer_CheckTerminals.Elapsed, AddressOf _Timer_CheckTerminals_Elapsed
        _Timer_CheckTerminals.Stop()

    End Sub

    ''' <summary>
    ''' Set by the first Dispose call, so repeated calls do nothing.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only a Dispose(True) call closes the sockets and timer; with False, it only sets the
        ' flag.
        If Not Me.disposedValue Then
            If disposing Then
                Close()
            End If

        End If
        Me.disposedValue = True
    End Sub
#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


    ''' <summary>
    ''' Runs on a timer thread every 15 seconds. It removes each terminal whose Lapsed is true and
    ''' lowers advdterm for each one. Exceptions are swallowed so one failure does not stop later
    ''' ticks.
    ''' </summary>
    Private Sub _Timer_CheckTerminals_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            SyncLock _TerminalsSync
                ' Iterates over a copy of the values, because removeTerminal removes from
                ' _Terminals during the loop.
                _Terminals.Values.ToList.ForEach(Sub(p)
                                                     If p.Lapsed Then
                                                         removeTerminal(p)
                                                         ver_device.advdterm -= 1
                                                     End If
                                                 End Sub)
            End SyncLock
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Callers hold _TerminalsSync. Raises TerminalChanged with Removed set and then
    ''' SourceListChanged, both on the caller's thread.
    ''' </summary>
    Private Sub removeTerminal(ByVal terminal As LivewireTerminal)
        _Terminals.Remove(terminal.HardwareId)
        RaiseEvent TerminalChanged(Me, New TerminalChangeEventArgs() With {.Terminal = terminal, .Removed = True})
        OnSourceListChanged()
    End Sub

    Public Function ResolveTerminalName(ByVal busyAddress As IPAddress) As String
        If busyAddress Is Nothing Then
            Return Nothing
        End If
        Dim addressArray = busyAddress.GetAddressBytes()
        Array.Reverse(addressArray)
        Dim hardwareId As UShort = BitConverter.ToUInt16(addressArray, 0)
        ' Returns the first terminal with that id. It reads _Terminals without locking; the caller
        ' in ProcessSACAdvertisment already holds _TerminalsSync.
        Dim terminal = _Terminals.Values.FirstOrDefault(Function(t) t.HardwareId = hardwareId)

        If terminal Is Nothing Then
            Return busyAddress.ToString
        Else
            Return terminal.TerminalName
        End If
    End Function

    ''' <summary>
    ''' One line per source, each preceded by a line break, so a non-empty result starts with a
    ''' newline and an empty source list gives an empty string. Reading it also prunes lapsed
    ''' terminals through Sources.
    ''' </summary>
    Public ReadOnly Property SourceList() As String
        Get

            Dim sb As New StringBuilder
            Sources.ToList.ForEach(Sub(s As LivewireSource)
                                       sb.AppendLine()
                                       sb.AppendFormat("{0} - {1}@{2} - Address: {3} - Allocated: {4}", s.PrimarySourceId, s.SourceName, s.Terminal.TerminalName, s.sourceaddress, s.AllocationText)
                                   End Sub)

            Return sb.ToString
        End Get
    End Property

    Private Sub OnSourceListChanged()
        RaiseEvent SourceListChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Builds a new list on each call from every non-lapsed terminal. As a side effect, it removes
    ''' lapsed terminals and raises their removal events while holding _TerminalsSync.
    ''' </summary>
    Public ReadOnly Property Sources() As List(Of LivewireSource)
        Get
            Dim list = New List(Of LivewireSource)
            SyncLock _TerminalsSync
                _Terminals.Values.ToList.ForEach(Sub(t)
                                                     If t.Lapsed Then
                                                         Me.removeTerminal(t)
                                                     Else
                                                         t.Sources.Values.ToList.ForEach(Sub(s) list.Add(s))
                                                     End If
                                                 End Sub)
            End SyncLock

            Return list
        End Get
    End Property

    ''' <summary>
    ''' Returns the internal table itself, not a copy, so changes made by the receive paths and the
    ''' timer show through to the caller.
    ''' </summary>
    Public ReadOnly Property Terminals() As SortedList(Of Integer, LivewireTerminal)
        Get
            Return _Terminals
        End Get
    End Property

    ''' <summary>
    ''' Every outgoing message uses the next transaction id. After UInt32.MaxValue the id wraps to
    ''' 1, so 0 is never sent. The message is wrapped in an RUDPPacket with fixed header values,
    ''' logged, and sent only while _NodeUdp exists.
    ''' </summary>
    Private Sub SendMsg(ByVal msg As CMsgPacket, ByVal dest As IPEndPoint)
        If _SendMessageTid = UInt32.MaxValue Then
            _SendMessageTid = 1UI
        Else
            _SendMessageTid += 1UI
        End If

        Dim msgBuffer As Byte() = msg.ToBytes

        ' Only the transaction id and the payload vary between packets; the other constructor
        ' arguments are the same for every message this class sends.
        Dim pkt As New RUDPPacket(3, 0, 2, 7, _SendMessageTid, 0, 0, 0, msgBuffer)
        Dim pktBuffer = pkt.ToBytes
        Dim m As New log_message(Date.Now, "ADVD", "TX", "239.192.255.3", _LocalIP.ToString, "Sending:  " + pkt.ToString + " - " + msg.ToString)
        RaiseEvent datainadvd(m, _LocalIP.ToString)

        If _NodeUdp IsNot Nothing Then
  
            _NodeUdp.Send(pktBuffer, pktBuffer.Length, dest)

        End If

    End Sub

    Public Sub SendSourceAllocated(ByVal psid As Integer, ByVal nodeAddress As IPAddress, ByVal allocatedAddress As IPEndPoint)
        Dim msg As New CMsgPacket("NEST")

        Dim wrin As New CMsgPacket("WRIN")

        Dim tempAddress As Byte() = allocatedAddress.Address.GetAddressBytes()
        ' BitConverter follows the machine's byte order; on little-endian machines the low byte of
        ' the port comes first.
        Dim tempPort = BitConverter.GetBytes(Convert.ToUInt16(allocatedAddress.Port))

        Dim tempBusy() As Byte = {tempAddress(1), tempAddress(0), tempPort(0), tempPort(1), tempAddress(3), tempAddress(2), &H2, &H0}
        Dim busy As Long = BitConverter.ToInt64(tempBusy, 0)

        wrin.Values.Add("PSID", psid)
        wrin.Values.Add("BUSY", busy)

        msg.Values.Add("S001", wrin)

        SendMsg(msg, New IPEndPoint(nodeAddress, 4000))

    End Sub

    ''' <summary>
    ''' Sends a BUSY value of zero, plus a second value built from the endpoint in the same layout
    ''' as SendSourceAllocated's BUSY, stored under a key made from a fixed four-byte sequence.
    ''' Convert.ToInt16 throws OverflowException for ports above 32767, and then nothing is sent.
    ''' </summary>
    Public Sub SendSourceReleased(ByVal psid As Integer, ByVal nodeAddress As IPAddress, ByVal allocatedAddress As IPEndPoint)
        Dim msg As New CMsgPacket("NEST")

        Dim wrin As New CMsgPacket("WRIN")

        Dim tempAddress As Byte() = allocatedAddress.Address.GetAddressBytes()
        Dim tempPort = BitConverter.GetBytes(Convert.ToInt16(allocatedAddress.Port))

        Dim tempBusy() As Byte = {0, 0, 0, 0, 0, 0, 0, 0}
        Dim tempLock() As Byte = {tempAddress(1), tempAddress(0), tempPort(0), tempPort(1), tempAddress(3), tempAddress(2), &H2, &H0}
        Dim busy As Long = BitConverter.ToInt64(tempBusy, 0)
        Dim lck As Long = BitConverter.ToInt64(tempLock, 0)
        wrin.Values.Add("PSID", psid)
        wrin.Values.Add("BUSY", busy)

        msg.Values.Add("S001", wrin)

        msg.Values.Add(System.Text.Encoding.Default.GetString({255, 255, 255, 254}), lck)

        SendMsg(msg, New IPEndPoint(nodeAddress, 4000))
    End Sub
    ''' <summary>
    ''' Acts only through the first client in MainForm.f.mcast_advd_list whose device GUID matches.
    ''' With no match, nothing is sent or logged. send_lock keeps two full sends for one client from
    ''' interleaving their version bump and transmission.
    ''' </summary>
    Public Shared Sub SendFullAdvertisement(ByVal advertisementVersion As Boolean, ByVal terminalIp As Net.IPAddress, ByVal localIp As IPAddress, ByVal terminalName As String, ByVal sources() As Source, ByVal guid As String)

        For Each c As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
            If c.ver_device.guid = guid Then
                SyncLock c.send_lock

                    ' True raises the version before it is written into ADVV, so receivers see a
                    ' new version; False resends the current one.
                    If advertisementVersion Then c.advdv_version += 1
                    Dim tempIp() As Byte = terminalIp.GetAddressBytes()

                    Dim nest As New CMsgPacket("NEST")
                    nest.Values.Add("PVER", Convert.ToUInt16(2))
                    nest.Values.Add("ADVT", Convert.ToByte(1))

                    ' The INIP field in an INDI structure is meant to be the
                    ' same for all INDI structures in the same UDP message. It
                    ' looks like Livewire will discard any valid INDI structures
                    ' that appear after an INDI structure with an INIP field
                    ' that differs from the others.

                    Dim tempAddress() As Byte = terminalIp.GetAddressBytes()
                    Dim hwid_bytes() As Byte = New Byte(1) {}
                    Array.Reverse(tempAddress)

                    hwid_bytes(0) = tempAddress(0)
                    hwid_bytes(1) = tempAddress(1)


                    Dim indi As New CMsgPacket("INDI")
                    indi.Values.Add("ADVV", c.advdv_version)
                    indi.Values.Add("HWID", BitConverter.ToInt16(hwid_bytes, 0))
                    indi.Values.Add("INIP", Common.EncodeIp(localIp))
                    indi.Values.Add("UDPC", Convert.ToUInt16(4000))
                    ' NUMS is the length of the array, so the caller must pass only filled
                    ' entries, as _sendfulladvertisement does by trimming.
                    indi.Values.Add("NUMS", Convert.ToUInt16(sources.Count))
                    indi.Values.Add("ATRN", Common.EncodeString(terminalName, 32))
                    nest.Values.Add("TERM", indi)


                    Dim sourceCounter As Integer = 0


                    ' Every source goes into this one message; the array order decides the S
                    ' numbers.
                    For Each s In sources
                        sourceCounter += 1

                        Dim source As New CMsgPacket("INDI")
                        source.Values.Add("PSID", s.primarySourceId)
                        source.Values.Add("SHAB", s.shareable)
                        source.Values.Add("FSID", Common.EncodeIp(s.sourceAddress))
                        source.Values.Add("FAST", s.fast)
                        source.Values.Add("FASM", s.fasm)
                        source.Values.Add("BSID", Common.EncodeIp(s.backfeedAddress))
                        source.Values.Add("BAST", s.bast)
                        source.Values.Add("BASM", s.basm)
                        source.Values.Add("LPID", s.lwProtocolId)
                        source.Values.Add("STPL", s.stpl)
                        source.Values.Add("PSNM", Common.EncodeString(s.sourceName, 32))

                        ' Keys are S followed by a three-digit counter: S001 for the first source,
                        ' S012 for the twelfth.
                        nest.Values.Add(String.Format("S{0:000}", sourceCounter), source)
                        Dim m As New log_message(Date.Now, "ADVD", "RX", "239.192.255.3", localIp.ToString, "Full Advertisement - Source Sent:  " + s.sourceName + "  " + s.sourceAddress.ToString)
                        RaiseEvent datainadvd(m, localIp.ToString)
                    Next
                    c.SendMsg(nest, New System.Net.IPEndPoint(IPAddress.Parse("239.192.255.3"), 4001))
                End SyncLock ''send lock
                ' Stops after the first matching client, so duplicate GUIDs in the list get only
                ' one advertisement.
                Exit For
            End If
        Next 'visible devices
    End Sub

    ''' <summary>
    ''' Like SendFullAdvertisement, it acts only on the first client with a matching GUID, but it
    ''' does not take send_lock and it sends no source entries. A GUID with no match sends nothing.
    ''' </summary>
    Public Shared Sub SendShortAdvertisement(ByVal advertisementVersion As Boolean, ByVal terminalIp As System.Net.IPAddress, ByVal localIp As IPAddress, ByVal terminalName As String, ByVal sourceCount As UShort, ByVal guid As String)

        For Each c As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
            If c.ver_device.guid = guid Then

                ' Bumps the shared version counter without send_lock, so it can run alongside a
                ' full send on the same client.
                If advertisementVersion Then c.advdv_version += 1

                Dim nest As New CMsgPacket("NEST")
                nest.Values.Add("ADVT", Convert.ToByte(2))
                nest.Values.Add("PVER", Convert.ToInt16(2))

                ' The INIP field in an INDI structure is meant to be the
                ' same for all INDI structures in the same UDP message. It
                ' looks like Livewire will discard any valid INDI structures
                ' that appear after an INDI structure with an INIP field
                ' that differs from the others.

                Dim tempAddress() As Byte = terminalIp.GetAddressBytes()
                Dim hwid_bytes() As Byte = New Byte(1) {}

                Array.Reverse(tempAddress)

                hwid_bytes(0) = tempAddress(0)
                hwid_bytes(1) = tempAddress(1)

                Dim indi As New CMsgPacket("INDI")
                indi.Values.Add("ADVV", c.advdv_version)
                ' tempAddress is already reversed, so this reads the same two bytes as hwid_bytes
                ' in SendFullAdvertisement.
                indi.Values.Add("HWID", BitConverter.ToInt16(tempAddress, 0))
                indi.Values.Add("INIP", Common.EncodeIp(localIp))
                indi.Values.Add("UDPC", Convert.ToInt16(4000))
                ' Reports the count stored by the last completed _sendfulladvertisement, which is
                ' 0 until one has sent.
                indi.Values.Add("NUMS", c.sourcecount)

                nest.Values.Add("TERM", indi)
                ' The same destination as the full advertisement.
                c.SendMsg(nest, New System.Net.IPEndPoint(IPAddress.Parse("239.192.255.3"), 4001))
            End If
        Next
       
    End Sub

    ''' <summary>
    ''' Keyed by hardware id and kept sorted. Reads and writes go through _TerminalsSync, except in
    ''' ProcessShortAdvertisment, ResolveTerminalName and the Terminals property.
    ''' </summary>
    Private _Terminals As New SortedList(Of Integer, LivewireTerminal)
    Private _TerminalsSync As New Object()
    ''' <summary>
    ''' Used when the constructor allocates dataBuffer; changing it later does not resize the
    ''' buffer.
    ''' </summary>
    Public bufferlength As Integer = 20000
    ''' <summary>
    ''' Only the BeginListen thread writes into it.
    ''' </summary>
    Public dataBuffer As Byte()
    ''' <summary>
    ''' Seeded randomly in the constructor and advanced only by SendMsg.
    ''' </summary>
    Private _SendMessageTid As UInt32
    ''' <summary>
    ''' Interval in milliseconds: the lapse check runs every 15 seconds once the constructor starts
    ''' the timer.
    ''' </summary>
    Private _Timer_CheckTerminals As New System.Timers.Timer(15000)
    ''' <summary>
    ''' Set by Close; the listener loop checks it only between datagrams.
    ''' </summary>
    Public stop_receive As Boolean = False
    ''' <summary>
    ''' Supplies the tab control, config flags, ip, dns name and GUID, and holds the advdterm and
    ''' advdsrc counters this class adjusts.
    ''' </summary>
    Public ver_device As VirtualDeviceManager.Device
    ''' <summary>
    ''' Written by _sendfulladvertisement and read by SendShortAdvertisement for its NUMS value.
    ''' </summary>
    Public sourcecount As Integer = 0
    ''' <summary>
    ''' Taken only by SendFullAdvertisement.
    ''' </summary>
    Private send_lock As New Object()
    ''' <summary>
    ''' Taken only by _sendfulladvertisement, so one source list is built and sent at a time.
    ''' </summary>
    Private source_lock As New Object()

    ''' <summary>
    ''' Sent as ADVV in both advertisement kinds; it changes only when a send method is called with
    ''' True.
    ''' </summary>
    Public advdv_version As Integer

    ''' <summary>
    ''' Raised by ProcessSACAdvertisment while _TerminalsSync is held, once for each source whose
    ''' allocation changed.
    ''' </summary>
    Public Event SAChanged(ByVal sender As Object, ByVal e As LivewireSourceAllocationChangeEventArgs)

End Class
