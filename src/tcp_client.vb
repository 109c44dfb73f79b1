Option Compare Text
Imports System.Net.Sockets
Imports System.Net
Imports System.Threading
' Shared by TCP_Client (port 93) and TCP_Client4010 (port 4010), so MainForm binds one handler to both.
Public Delegate Sub whoconEventHandler(whoConnected As String, device As Device)
Public Delegate Sub whodisconEventHandler(whoDisconnected As String, device As Device)
Public Delegate Sub datainEventHandler(msg As log_message, key As String)
Public Delegate Sub dataoutEventHandler(msg As log_message, key As String)
Partial Public Class TCP_Client
    ''' <summary>
    ''' Maps each client's remote "ip:port" text to its TCP_Client. Assigning by key means a later
    ''' client with the same text replaces the earlier entry instead of failing. It is changed only
    ''' under SyncLock AllClient93.
    ''' </summary>
    Public Shared AllClients93 As New System.Collections.Hashtable
    ''' <summary>
    ''' Holds every registered client object, looked up by reference. It is also the lock object for
    ''' itself and for AllClients93, so any walk or removal must hold SyncLock AllClient93, or go
    ''' through the Clients93 snapshot.
    ''' </summary>
    Public Shared AllClient93 As New List(Of TCP_Client)
    ''' <summary>
    ''' Being Shared, this one object serializes ProcessMessage across every client, so only one
    ''' command from any connection is handled at a time.
    ''' </summary>
    Public Shared message_lock As String = ""
    Private _client As TcpClient
    ''' <summary>
    ''' Receive buffer sized to the socket's ReceiveBufferSize. Each chained BeginRead reuses it,
    ''' which is only sound because a single read is outstanding at a time.
    ''' </summary>
    Private data() As Byte
    Private partial_line As String = "" ' Unterminated tail of the previous read
    ''' <summary>
    ''' These events are Shared, so one handler sees every client. whocon comes from the
    ''' constructor, and whodiscon from each path that drops a client.
    ''' </summary>
    Public Shared Event whocon As whoconEventHandler
    Public Shared Event whodiscon As whodisconEventHandler
    Public Shared Event datain As datainEventHandler
    ''' <summary>
    ''' Raised for outgoing text by SendMessage and broadcastmessage, and for received lines by
    ''' ProcessMessage. The key is the local IP or the device guid, depending on the caller.
    ''' </summary>
    Public Shared Event dataout As dataoutEventHandler
    ''' <summary>
    ''' Last decoded read, with any carried-over tail in front of it.
    ''' </summary>
    Public messageReceived As String
    Public whoDisconnected As String
    Public whoConnected As String
    ''' <summary>
    ''' False at construction and set True by any LOGIN command, whatever follows it.
    ''' </summary>
    Public whologgedin As Boolean
    ''' <summary>
    ''' Becomes True once any non-empty line arrives. Nothing in this class sets it back.
    ''' </summary>
    Public is_crlf As Boolean
    ''' <summary>
    ''' These four flags are set by LVL, ADD GPI, ADD GPO and CFG GPO in ProcessMessage. Once set,
    ''' they are never cleared here.
    ''' </summary>
    Public subscribedmeter As Boolean
    Public subscribedgpi As Boolean
    Public subscribedgpo As Boolean
    Public subscribedcfggpo As Boolean
    ''' <summary>
    ''' Device this connection speaks for. broadcastmessage filters on its guid, and replies read
    ''' its ver, dns, ip, devicetype and config.
    ''' </summary>
    Public ver_device As Device

    Private _clientIP As String 'Stores connected clients IP address

    ''' <summary>
    ''' Registers the client in both collections, raises whocon and then starts the first read.
    ''' Registering first means a read that fails at once still finds the client to purge, and the
    ''' handler sees it already listed. The key comes from IPEndPoint.ToString, in "address:port"
    ''' form.
    ''' </summary>
    Public Sub New(ByVal client As TcpClient, ByVal device As Device)
        _client = client
        'Holds IP address of Connected client since _client.Client.RemoteEndPoint gets disposed when client disconnects
        _clientIP = client.Client.RemoteEndPoint.ToString
        whoConnected = _clientIP
        ver_device = device
        'Adds the new client connection to a collection of all connected clients
        SyncLock AllClient93
            AllClients93(_clientIP) = Me ' one address and port may be a client of several devices
            AllClient93.Add(Me)
        End SyncLock
        whologgedin = False

        ' Raised on the caller's thread before any data is read.
        RaiseEvent whocon(whoConnected, device)
        'Creates a new byte array to hold incoming messages
        ReDim data(_client.ReceiveBufferSize - 1)
        ' Begins the receive loop: ReceiveMessage ends this read and issues the next one, so at
        ' most one read is pending per client.
        _client.GetStream().BeginRead(data, 0, _client.ReceiveBufferSize, AddressOf ReceiveMessage, Nothing)
    End Sub
    ''' <summary>
    ''' Completion callback for each read. It detects a disconnect, splits the bytes into
    ''' LF-terminated lines, runs each line, then re-arms the read. If the socket is no longer
    ''' connected, it neither reads nor cleans up; the loop just stops.
    ''' </summary>
    Public Sub ReceiveMessage(ByVal ar As IAsyncResult)



        Dim LocalEndPoint_Address As IPAddress
        Dim bytesIn As Integer
        Dim ipstring As String = ""
        Try
            If _client.Connected Then

                SyncLock _client.GetStream
                    ' EndRead gives the byte count. Zero means the peer closed the connection in
                    ' an orderly way, and an abortive reset throws instead.
                    bytesIn = _client.GetStream.EndRead(ar)
                End SyncLock
                If bytesIn < 1 Then
                    'Client has disconnected
                    'Closes connection
                    _client.Close()
                    'Removes the user from the list to prevent server from holding old connections
                    SyncLock AllClient93
                    AllClients93.Remove(_clientIP)
                    whoDisconnected = _clientIP
                    ' Finds this instance by reference and removes only that entry. Exit For stops
                    ' the loop before kount, counted before the removal, can run past the
                    ' shortened list.
                    Dim kount As Integer = AllClient93.Count - 1
                    For index As Integer = 0 To kount
                        Dim thisclient As TCP_Client = AllClient93.Item(index)

                        If thisclient Is Me Then
                            AllClient93.RemoveAt(index)
                            Exit For
                        End If
                    Next
                    End SyncLock
                    'Any remaining cleanup...
                    _clientIP = Nothing
                    ' Uses the address saved in whoDisconnected, because _clientIP has just been
                    ' cleared.
                    RaiseEvent whodiscon(whoDisconnected, ver_device)

                    ' Leaving here skips the BeginRead below, which ends this client's read loop.
                    Exit Sub
                Else
                    ' Bytes are decoded as UTF-8, while SendMessage encodes replies as ASCII.
                    messageReceived = partial_line & System.Text.Encoding.UTF8.GetString(data, 0, bytesIn)
                    ' A line ends at its LF. The unterminated tail is kept and put in front of the
                    ' next read, so a command split across two reads runs once, whole.
                    Dim lines() As String = Split(messageReceived, vbLf)
                    ' For example, reading "VER\r\nSRC 1" after an empty tail splits into "VER\r"
                    ' and "SRC 1". "SRC 1" is kept, and its slot is blanked so it is not run now.
                    ' If the read ends with LF, the last piece is "" and no tail is carried.
                    partial_line = lines(lines.Length - 1)
                    lines(lines.Length - 1) = ""
                    For Each thismessage As String In lines

                        ' Dropping CR lets both CRLF and bare LF end a command.
                        thismessage = thismessage.Replace(vbCr, "")
                        thismessage = thismessage.Replace(vbLf, "")
                        If thismessage <> "" Then
                            is_crlf = True
                        End If

                        ' Each line has its own Try, so one failing command neither stops the
                        ' later lines nor breaks the read loop. Blank lines still go to
                        ' ProcessMessage, which logs them and otherwise ignores them.
                        Try


                            ' Local address this client reached, passed on as local_ip for the log
                            ' entry and the event key.
                            LocalEndPoint_Address = CType(_client.Client.LocalEndPoint, System.Net.IPEndPoint).Address
                            ProcessMessage(thismessage, _clientIP, LocalEndPoint_Address.ToString)
                        Catch ex As Exception
                        End Try

                    Next
                End If
                ' Re-arms the read while holding the stream lock that SendMessage also takes.
                SyncLock _client.GetStream
                    _client.GetStream.BeginRead(data, 0, _client.ReceiveBufferSize, AddressOf ReceiveMessage, Nothing)
                End SyncLock
            End If
        Catch ex As Exception
            ' A reset by the peer makes EndRead throw: the connection is closed and dropped as on a
            ' normal disconnect.
            purgeConnected93Client()
        End Try

    End Sub
    ''' <summary>
    ''' Closes the socket and drops the hashtable entry only. The list entry stays, and no whodiscon
    ''' is raised.
    ''' </summary>
    Public Sub stop_server()
        _client.Close()
        SyncLock AllClient93
            AllClients93.Remove(_clientIP)
        End SyncLock
    End Sub
    ''' <summary>A copy of AllClient93 to walk while socket threads add and remove clients.</summary>
    Public Shared Function Clients93() As TCP_Client()
        ' Copying under the lock lets callers walk the clients while socket threads add or remove
        ' entries.
        SyncLock AllClient93
            Return AllClient93.ToArray
        End SyncLock
    End Function
    ''' <summary>
    ''' Drops this instance from both collections and raises whodiscon. It walks backwards so
    ''' RemoveAt cannot shift an entry that has not been checked yet. If the client was already
    ''' removed by a normal disconnect, nothing matches and no second event is raised. The per-entry
    ''' Try keeps one failure from ending the walk.
    ''' </summary>
    Public Sub purgeConnected93Client()
        SyncLock AllClient93
        Dim kount As Integer = TCP_Client.AllClient93.Count - 1
            For index As Integer = kount To 0 Step -1
                Try
                Dim thisclient As TCP_Client = TCP_Client.AllClient93.Item(index)
                If thisclient IsNot Me Then Continue For
                thisclient._client.Close()
                TCP_Client.AllClients93.Remove(thisclient._clientIP)
                TCP_Client.AllClient93.RemoveAt(index)



                whoDisconnected = _clientIP
                RaiseEvent whodiscon(whoDisconnected, ver_device)
                Catch ex As Exception

            End Try
            Next
        End SyncLock

    End Sub
    ''' <summary>
    ''' Closes the first client whose whoConnected equals ip &amp; ":" &amp; port. whoConnected
    ''' keeps its text after disconnect, unlike _clientIP. The event carries that client's device,
    ''' but whoDisconnected is set on the instance this is called on.
    ''' </summary>
    Public Sub disconnectConnected93Client(ByVal ip As String, ByVal port As String)

        SyncLock AllClient93
        Dim kount As Integer = TCP_Client.AllClient93.Count - 1
        For index As Integer = 0 To kount
            Dim thisclient As TCP_Client = TCP_Client.AllClient93.Item(index)
            If thisclient.whoConnected = ip & ":" & port Then
                thisclient._client.Close()
                TCP_Client.AllClients93.Remove(ip & ":" & port)

                TCP_Client.AllClient93.RemoveAt(index)

                whoDisconnected = ip & ":" & port
                RaiseEvent whodiscon(whoDisconnected, thisclient.ver_device)
                Exit For
            End If
        Next
        End SyncLock

    End Sub
    ''' <summary>
    ''' Writes the text as ASCII, so characters outside ASCII go out as "?". The write happens under
    ''' the stream lock, with Connected checked again inside it. A TX log entry keyed by local IP is
    ''' raised only if the socket is still connected after the write. Exceptions are swallowed, so
    ''' callers never learn of a failed send.
    ''' </summary>
    Public Sub SendMessage(ByVal message As String)
        Dim LocalEndPoint_Address As IPAddress
        Try


            If _client.Connected Then
                SyncLock _client.GetStream
                    Dim stream As NetworkStream = _client.GetStream()
                    Dim outbuffer As Byte() = System.Text.Encoding.ASCII.GetBytes(message)
                    If _client.Connected Then
                        stream.Write(outbuffer, 0, outbuffer.Length)
                        stream.Flush()
                    Else
                        _client.Close()
                        Exit Sub
                    End If
                End SyncLock
            Else
                _client.Close()
            End If

            If _client.Connected Then
                LocalEndPoint_Address = CType(_client.Client.LocalEndPoint, System.Net.IPEndPoint).Address
                Dim msg As New log_message(Date.Now, "LWRD", "TX", _clientIP, LocalEndPoint_Address.ToString, message)
                RaiseEvent dataout(msg, LocalEndPoint_Address.ToString)
            Else
                _client.Close()
                Exit Sub
            End If

        Catch ex As Exception


        End Try

    End Sub


    Public Shared Sub broadcastmessage(ByVal msg As String, ByVal guid As String, ByVal type As get_utils.subscriptiontype)
        For Each thisclient As TCP_Client In Clients93()


            If guid = thisclient.ver_device.guid Then
                ' Or, not OrElse, so getsubscription runs even for loopback clients.
                If getsubscription(thisclient, type) Or thisclient._clientIP.ToString.Contains("127.0.0.1") Then
                    Dim amsg As New log_message(Date.Now, "LWRD", "TX", thisclient._clientIP.ToString, thisclient.ver_device.ip, msg)
                    RaiseEvent dataout(amsg, thisclient.ver_device.guid)


                    Try
                        With thisclient._client
                            If .Connected Then
                                Dim stream As NetworkStream = .GetStream()
                                Dim outbuffer As Byte() = System.Text.Encoding.ASCII.GetBytes(msg)
                                stream.Write(outbuffer, 0, outbuffer.Length)
                                stream.Flush()
                            Else
                                .Close()
                            End If
                        End With
                    Catch ex As Exception


                    End Try
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Logs the line as RX, then dispatches on its first word. Option Compare Text makes each "="
    ''' test case-insensitive, so "src" matches "SRC". Handlers that return False produce "ERROR
    ''' 1000 bad command".
    ''' </summary>
    Public Sub ProcessMessage(ByVal str As String, ByVal client_ip As String, ByVal local_ip As String)


        Dim msg As New log_message(Date.Now, "LWRD", "RX", client_ip, local_ip.ToString, str)

        RaiseEvent dataout(msg, local_ip.ToString)
        ' Splitting on single spaces keeps empty items. "SRC  1" yields three items, and a leading
        ' space makes strarray(0) empty.
        Dim strarray As String() = Split(str, " ", , vbTextCompare)
        SyncLock message_lock
            ' An empty first item means a blank or space-led line. It is logged but gets no reply.
            If strarray(0) <> "" Then 'we need to ignore null ccommands and just wait for enter.
                ' This separate If only sets the flag; the chain below then reaches its own LOGIN
                ' branch, which sends nothing.
                If strarray(0) = "LOGIN" Then
                    whologgedin = True
                    If strarray.Count > 1 Then
                        If strarray(1) = "user" Then
                            whologgedin = True
                        End If
                    End If
                End If
                ' A bare SRC lists sources. Lines containing "SRC ENC#" go to the encoder handler,
                ' and all others to Process_Src_Message, each given a trailing CRLF.
                If strarray(0) = "SRC" Then
                    If strarray.Count < 2 Then
                        SendSources()
                    Else
                        If str.Contains("SRC ENC#") Then
                            Dim retval As Boolean = Process_SrcEnc_Message(str & vbCrLf)
                            If retval = False Then
                                SendMessage("ERROR 1000 bad command" & vbCrLf)
                            End If
                        Else
                            Dim retval As Boolean = Process_Src_Message(str & vbCrLf)
                            If retval = False Then
                                SendMessage("ERROR 1000 bad command" & vbCrLf)
                            End If
                        End If
                    End If

                ElseIf strarray(0) = "DST" Then
                    ' Same layout as SRC: a bare DST lists destinations, and "DST DEC#" goes to
                    ' the decoder handler.
                    If strarray.Count < 2 Then
                        SendDestinations()
                    Else
                        If str.Contains("DST DEC#") Then
                            Dim retval As Boolean = Process_DstDec_Message(str & vbCrLf)
                            If retval = False Then
                                SendMessage("ERROR 1000 bad command" & vbCrLf)
                            End If
                        Else
                            Dim retval As Boolean = Process_Dst_Message(str & vbCrLf)
                            If retval = False Then
                                SendMessage("ERROR 1000 bad command" & vbCrLf)
                            End If
                        End If

                    End If
                ElseIf strarray(0) = "VER" Then
                    ' LTrim drops leading spaces from the stored version text.
                    SendMessage(LTrim(ver_device.ver) & vbCrLf)
                ElseIf strarray(0) = "ICOM" Then
                    'FPC: ICOM LABL:"IP1_10.240.1.100" TRGL:4 TRGLA:4 DROPFLASH:5000 DIML:-240 LATCH:200
                    SendMessage("ICOM" + " LABL:" & Chr(34) & ver_device.dns & Chr(34) & " TRGL:4 TRGLA:4 DROPFLASH:5000 DIML:-240 LATCH:200" & vbCrLf)
                ElseIf strarray(0) = "BEGIN" Then
                ElseIf strarray(0) = "END" Then
                ElseIf strarray(0) = "IP" Then
                    ' A bare IP answers with two lines. "IP hostname" with no value gets ERROR
                    ' 1001, and exactly one value calls Process_hostname. More words, or any other
                    ' subcommand, get no reply.
                    If strarray.Count > 1 Then
                        If strarray(1) = "hostname" Then
                            If strarray.Count = 2 Then
                                SendMessage("ERROR 1001 syntax error" & vbCrLf)
                            ElseIf strarray.Count = 3 Then
                                Process_hostname(str)
                            End If
                        End If
                    Else
                        SendMessage("IP" + " ADDR:" & Chr(34) & ver_device.ip & Chr(34) & vbCrLf)
                        SendMessage("IP" + " hostname " & ver_device.dns & vbCrLf)
                    End If
                ElseIf strarray(0) = "STAT" Then
                    SendStreamCheck()
                ElseIf strarray(0) = "FPSTAT" Then
                    SendFPStat()
                ElseIf strarray(0) = "MTR" Then
                    ' A bare MTR asks for "ALL"; otherwise the whole line is passed on.
                    If strarray.Count < 2 Then
                        SendMeterCheck("ALL")
                    Else
                        SendMeterCheck(str)
                    End If


                ElseIf strarray(0) = "SET" Then
                    'the response is a 65000 string that cannot be inputted back to the xpt
                    'so respond with the same thing as an ack to the set
                    SendMessage("SET LWS_802_1p_TAGE1 LWS_802_1p_VLAN:0 LWS_802_1Q_PRIO:6 RTP_802_1p_TAGE:0 RTP_802_1p_VLAN:0 RTP_802_1Q_PRIO:5 LWCLK_PRIO:0 LWCLK_ADDR:" & Chr(34) & "239.192.255.1" & Chr(34) & " IPCLK_ADDR:" & Chr(34) & "239.192.255.2" & Chr(34) & " ADIP:" & Chr(34) & "239.192.255.3" & Chr(34) & " LWIFS: " & Chr(34) & "eth0 eth1" & Chr(34) & " SYNCTRL:0 ADTS:0 PTP_DOM:0 PTP_DM:1 PTP_P1:128 PTP_P2:128 PTP_SI:0 AESSYNC_PRI:0 AESSYNC_OUT:0 AESSYNCE:0 AESTX_AUTO:0 LWS_IP_TOS:192 RXBUFF:20 RTP_IP_TOS:184 LWCLK_MODE:2" & vbCrLf)
                ElseIf strarray(0) = "SAVE" Then
                ElseIf strarray(0) = "LVL" Then
                    ' Set before the handler runs, so it stays True even when LVL is rejected.
                    subscribedmeter = True

                    If Not Process_Lvl_Message(str & vbCrLf) Then
                        SendMessage("ERROR 1000 bad command" & vbCrLf)
                    End If
                    'a meter has been subscribed to meaning it is the first command issused at startup so if we come along another instance of this thread we can exit out without logging in

                ElseIf strarray(0) = "ADD" Then
                    ' Only GPI and GPO can be added. Either one sets its flag and then sends the
                    ' current state.
                    If strarray.Count > 1 Then
                        If strarray(1) = "GPI" Then
                            subscribedgpi = True
                            SendGPI()
                        ElseIf strarray(1) = "GPO" Then
                            subscribedgpo = True
                            SendGPO()
                        Else
                            SendMessage("ERROR 1000 bad command" + vbCrLf)
                        End If
                    Else
                        SendMessage("ERROR 1000 bad command" + vbCrLf)
                    End If
                    'this could be sent so that we do not overload the xpt in case the GPO might btoggle a bunch of times in less than 2 seconds for instance 
                    '....for example if a device has a button that subscribes to xpt when pressed, a bouncy button would easily
                    'overload the tcp user in this case with an update. by using subscribe you only send the events that happen.
                ElseIf strarray(0) = "GPI" Then
                    ' With arguments, the line is a state change; bare GPI returns the current
                    ' state.
                    If strarray.Count > 1 Then
                        If Not Process_Gpi_Message(str) Then
                            SendMessage("ERROR 1000 bad command" + vbCrLf)
                        End If
                    Else
                        SendGPI()
                    End If
                ElseIf strarray(0) = "GPO" Then
                    'an xpt or panel can send a gpo state to a quadview for instance
                    If strarray.Count > 1 Then
                        If Not Process_Gpo_Message(str) Then
                            SendMessage("ERROR 1000 bad command" + vbCrLf)
                        End If
                    Else
                        SendGPO()
                    End If


                ElseIf strarray(0) = "TZD" Then
                    'when multiviewer has converter M/V 4 and compressed stream buffers
                    If strarray.Count > 1 Then
                        ' Same pattern as GPI: arguments set, a bare word queries.
                        If Not Process_Tzd_Message(str) Then
                            SendMessage("ERROR 1000 bad command" + vbCrLf)
                        End If
                    Else
                        SendTZD(str)
                    End If
                ElseIf strarray(0) = "ENCODER" Then
                    'this may be a converter M/V on an XPT chassis which has encoding chips on board
                    If strarray.Count > 1 Then
                        ' Same set-or-query pattern as TZD.
                        If Not Process_encoder_Message(str) Then
                            SendMessage("ERROR 1000 bad command" + vbCrLf)
                        End If
                    Else
                        SendEncoder(str)
                    End If

                ElseIf strarray(0) = "DECODER" Then
                    'when multiviewer is decoding on FrameBlaster
                    If strarray.Count > 1 Then
                    Else
                        ' DECODER with arguments falls through with no reply; only the bare form
                        ' answers.
                        SendDecoder(str)
                    End If
                ElseIf strarray(0) = "CFG" Then
                    ' The subcommand GPO is matched exactly, and the others by substring, in the
                    ' order ENC, DEC, GPIO. A word containing both ENC and DEC is treated as ENC.
                    ' Two words query, and more words set.
                    If strarray.Count > 1 Then
                        If strarray(1) = "GPO" Then
                            If strarray.Count < 3 Then
                                SendCFGGPO()
                            Else
                                If Not Process_cfggpo_Message(str) Then
                                    SendMessage("ERROR 1000 bad command" + vbCrLf)
                                End If
                            End If
                            ' Set after both query and set, even when the set was rejected.
                            subscribedcfggpo = True 'we want to send the config whenever it changes
                        ElseIf strarray(1).Contains("ENC") Then
                            If strarray.Count < 3 Then
                                SendCFGENC(str)
                            Else
                                If Not Process_cfgenc_Message(str) Then
                                    SendMessage("ERROR 1000 bad command" + vbCrLf)
                                End If
                            End If

                        ElseIf strarray(1).Contains("DEC") Then
                            If strarray.Count < 3 Then
                                SendCFGDEC(str)
                            Else
                                If Not Process_cfgdec_Message(str, Nothing) Then
                                    SendMessage("ERROR 1000 bad command" + vbCrLf)
                                End If
                            End If
                        ElseIf strarray(1).Contains("GPIO") Then
                            If strarray.Count < 3 Then
                                SendCFGGPIO(str)
                            Else
                                If Not Process_cfggpio_Message(str) Then
                                    SendMessage("ERROR 1000 bad command" + vbCrLf)
                                End If
                            End If
                        Else
                            SendMessage("ERROR 1000 bad command" + vbCrLf)
                        End If

                    Else
                        SendMessage("ERROR 1000 bad command" + vbCrLf)
                    End If

                ElseIf strarray(0) = "MIX" Then
                    ' Allowed when devicetype contains "xnode" in any case, or when mixer is
                    ' enabled in the device config. The handler's return text is sent as-is, with
                    ' no CRLF added here.
                    If ver_device.devicetype.ToLower.Contains("xnode") Or ver_device.config.mixer = True Then
                        Dim ret As String = Process_Mix_Message(str, Nothing)
                        SendMessage(ret)
                    Else
                        SendMessage("ERROR 1000 bad command" + vbCrLf)
                    End If



                ElseIf strarray(0) = "LOGIN" Then
                    ' do nothing (that way we just ack with "ready
                Else
                    ' Any other first word gets ERROR 1000; BEGIN, END and SAVE above are accepted
                    ' silently.
                    SendMessage("ERROR 1000 bad command" + vbCrLf)
                End If


            End If

        End SyncLock


    End Sub

End Class
