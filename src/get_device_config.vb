' Fetches configuration from a device over TCP port 93 using LWRP text commands. It either
' forwards each received line to a second session on a local host, or writes SRC and DST lines
' straight into the grids of the selected device's tabs. Connect resets the shared state and opens
' both sockets, then starts the receive thread before sending the queries picked by the
' checkboxes. getMessage reads raw blocks on that thread and hands each one through readData to
' msg, which runs on the UI thread and splits the block into lines. msg uses same_device, set from
' the DEVN reply, to decide whether later lines are forwarded and listed. close_disconnect sets
' stop_thread, aborts the thread, closes the sockets and disposes the form.
Option Compare Text

Imports System.Net.Sockets
Imports System.Threading

Public Class get_device_config
    ''' <summary>
    ''' Latest decoded receive buffer, written by getMessage and read by msg. The handoff works
    ''' because msg is reached through a blocking Invoke, so the next Read cannot begin until
    ''' parsing of this block has returned.
    ''' </summary>
    Dim readData As String
    ''' <summary>
    ''' Same parameter list as InvokeControl, so InvokeControl can re-post itself to the control's
    ''' thread through this delegate.
    ''' </summary>
    Private Delegate Sub UpdateControlDelegate(ctl As Object, ctl_val As String, value As String)
    ''' <summary>
    ''' A Thread object can be started only once, so Connect builds a new one before each start.
    ''' This first instance is what close_disconnect aborts when no connection was ever made.
    ''' </summary>
    Dim ctThread As New Thread(AddressOf getMessage) ' Thread for receiving bytes
    Dim clientSocket As New System.Net.Sockets.TcpClient ' TCP Client Socket
    ''' <summary>
    ''' Opened only on the full-config path, to the host named in the tree node. It receives a blank
    ''' line, LOGIN and then every forwarded line.
    ''' </summary>
    Dim clientSocketVirt As New System.Net.Sockets.TcpClient ' TCP Client Socket Local Host
    Dim serverStream As NetworkStream
    Dim serverStreamVirt As NetworkStream ' Stream for interacting with the source Host

    ''' <summary>
    ''' Gate for forwarding and listing received lines, set by the DEVN check or by the user's
    ''' answer in msg. Connect does not reset it, so it keeps an earlier session's value until a
    ''' DEVN line arrives.
    ''' </summary>
    Dim same_device As Boolean
    ''' <summary>
    ''' Expected type and source/destination counts. Connect fills them from the chosen server or
    ''' device record, and msg compares them with the DEVN reply.
    ''' </summary>
    Dim same_device_type As String
    Dim nsrc, ndst As String
    ''' <summary>
    ''' Polled by the receive loop; set by both teardown routines and cleared in Connect before a
    ''' new thread starts.
    ''' </summary>
    Dim stop_thread As Boolean = False

    ''' <summary>
    ''' Cleared by a line containing BEGIN and set again by one containing END.
    ''' </summary>
    Dim send_flag = True
    ''' <summary>
    ''' True when the tree node's text carries "(Config Only)". Received SRC/DST lines are then
    ''' applied to the grids instead of being forwarded, and no local socket is opened or closed.
    ''' </summary>
    Dim config_only As Boolean = False

    ''' <summary>
    ''' Set by a hostname line in msg or by any Timer1 tick.
    ''' </summary>
    Dim finish_flag As Boolean = False
    Dim parse_data_ok As Boolean = False
    Dim partial_line As String = "" ' Unterminated tail of the previous read

    Public ip As String = ""
    Public guid As String

    ''' <summary>
    ''' The argument is compared with each device's guid, not its ip. On a match the device's ip
    ''' goes into the device box that Connect later dials, and its type, DNS name and ip go to the
    ''' status bar. With no match, guid stays Nothing; with several, the last one wins.
    ''' </summary>
    Public Sub New(ip As String)
        Me.ip = ip
        ' This call is required by the designer.
        InitializeComponent()

        For Each dev As Device In MainForm.f.device_list
            ' Under Option Compare Text, = between strings ignores case here and in the other
            ' string comparisons of this file, such as words(0) = "SRC".
            If dev.guid = Me.ip Then
                Me.guid = dev.guid
                device.Text = dev.ip
                ToolStripStatusLabel1.Text = "Device Type: " + dev.devicetype
                ToolStripStatusLabel2.Text = "DNS: " + dev.dns
                ToolStripStatusLabel3.Text = "IP: " + dev.ip
            End If
        Next

    End Sub

    '' Send message to the device Listening on Lwrp 93
    Private Sub Connect()
        ' Probe socket used only to test reachability; it is closed on both branches before any
        ' real connection is made.
        Dim con_test As System.Net.Sockets.TcpClient = New System.Net.Sockets.TcpClient
        Dim reachable As Boolean = False
        Try
            ' Wait returns False if the connect has not finished within 2000 ms. A refused or
            ' failed connect faults the task, Wait then throws, and the catch treats that as
            ' unreachable too.
            reachable = con_test.ConnectAsync(device.Text, 93).Wait(2000)
        Catch ex As Exception
            reachable = False
        End Try
        If reachable = True Then

            con_test.Close()
            ' A previous session is torn down first, which also aborts its receive thread, so two
            ' threads never read from replaced sockets.
            If clientSocket.Connected = True Then
                disconnect()
            End If

            ' disconnect sets stop_thread to True. It must be reset here before the new thread
            ' starts, or getMessage would leave its loop at once.
            stop_thread = False
            partial_line = ""
            ' The selected tree node is used in two places: Nodes(0).Nodes(0) holds the local host
            ' address or the "(Config Only)" marker, and Nodes(2).Nodes(0) holds a device guid.
            Dim node = MainForm.f.TreeView1.SelectedNode

            Me.ListBox1.Items.Clear()


            clientSocket = New System.Net.Sockets.TcpClient
            clientSocketVirt = New System.Net.Sockets.TcpClient
            ' New sockets and a new thread each time, because the old ones were closed or aborted
            ' and cannot be reused.
            ctThread = New Thread(AddressOf getMessage)

            '' fix for config only
            If node.Nodes.Item(0).Nodes.Item(0).Text.Contains("(Config Only)") = False Then
                config_only = False
                For Each server As Module1 In Module1.all_servers
                    ' The server whose local IP string equals the node text supplies the expected
                    ' device type and counts; if none matches, the values from an earlier Connect
                    ' remain.
                    If server.localIP_Address.ToString = node.Nodes.Item(0).Nodes.Item(0).Text Then
                        same_device_type = server.client_device.devn
                        nsrc = server.client_device.nsrc
                        ndst = server.client_device.ndst
                    End If
                Next
            Else
                ' Config-only path: the expected values come from the device record whose guid is
                ' in Nodes(2).Nodes(0).
                Dim device_path = My.Application.Info.DirectoryPath
                Dim filename As String = "temp_config.txt"
                config_only = True
                For Each dev As Device In MainForm.f.device_list
                    If dev.guid = node.Nodes.Item(2).Nodes.Item(0).Text Then
                        same_device_type = dev.devn
                        nsrc = dev.nsrc
                        ndst = dev.ndst
                    End If
                Next
            End If

            Dim str = node.Nodes.Item(0).Nodes.Item(0).Text


            '' try to connect virtual device - FULL CONFIG 
            Try
                If node.Nodes.Item(0).Nodes.Item(0).Text.Contains("(Config Only)") = False Then
                    ' The same node text that chose the server above is used as the host name for
                    ' the local session.
                    clientSocketVirt.Connect(str, 93)
                    serverStreamVirt = clientSocketVirt.GetStream()

                    '' Begin LWPR Session on Local Emulator
                    SendMsgVirt(Chr(13) + Chr(10))
                    ' A blank line followed by LOGIN opens the local session; forwarded lines
                    ' would otherwise reach it without a login.
                    SendMsgVirt("LOGIN user" + Chr(13) + Chr(10))
                End If

                '' Connect to destination device
                clientSocket.Connect(device.Text, 93)
                ' The destination stream is assigned before the thread starts, though getMessage
                ' fetches the stream again from clientSocket on every pass.
                serverStream = clientSocket.GetStream()

                '' Start Rx Thread
                ctThread.Start()
                ' The thread is started before the first command, so replies are read as they
                ' arrive. Marking it background keeps an open dialog from holding the process
                ' alive on exit.
                ctThread.IsBackground = True

                '' Begin LWRP Session on the Destination Device - Open Session
                SendMsgTx(Chr(13) + Chr(10))
                ' VER goes first, so its DEVN line normally arrives before any config lines. Until
                ' same_device is True, msg neither forwards nor lists those lines.
                SendMsgTx("VER" + Chr(13) + Chr(10))

                '' Get config from the Destination Device
                If get_src.Checked = True Then
                    ' Each checkbox adds one query, sent in this fixed order; unchecked items are
                    ' simply not requested.
                    SendMsgTx("SRC" + Chr(13) + Chr(10))
                End If

                If get_dst.Checked = True Then
                    SendMsgTx("DST" + Chr(13) + Chr(10))
                End If

                If get_gpi.Checked = True Then
                    SendMsgTx("GPI" + Chr(13) + Chr(10))
                End If

                If get_gpo.Checked = True Then
                    SendMsgTx("GPO" + Chr(13) + Chr(10))
                End If

                If get_cfggpo.Checked = True Then
                    SendMsgTx("CFG GPO" + Chr(13) + Chr(10))
                End If

                If get_cfggpio.Checked = True Then
                    SendMsgTx("CFG GPIO" + Chr(13) + Chr(10))
                End If

                If get_cfgenc.Checked = True Then
                    SendMsgTx("CFG ENC" + Chr(13) + Chr(10))
                End If

                If get_cfgdec.Checked = True Then
                    SendMsgTx("CFG DEC" + Chr(13) + Chr(10))
                End If

                If get_encoder.Checked = True Then
                    SendMsgTx("ENCODER" + Chr(13) + Chr(10))
                End If

                If get_decoder.Checked = True Then
                    SendMsgTx("DECODER" + Chr(13) + Chr(10))
                End If

                If get_tzd.Checked = True Then
                    SendMsgTx("TZD" + Chr(13) + Chr(10))
                End If

                ' IP is always requested last, whatever is checked.
                SendMsgTx("IP" + Chr(13) + Chr(10))
            Catch ex As Exception
                ' Any failure while connecting or sending is shown to the user and leaves the form
                ' open; sockets already opened stay as they are until the next Connect or close.
                MsgBox(ex.ToString)
            End Try
        Else
            con_test.Close()
            ' The Else branch is reached when the probe timed out or threw; nothing else has been
            ' opened at this point.
            MsgBox("Device - " + device.Text + " Is Unreachable")
        End If

    End Sub

    Private Sub SendMsgTx(ByVal msg As String)
        Try
            ' ASCII encoding turns any non-ASCII character into a question mark before sending.
            Dim outStream As Byte() = System.Text.Encoding.ASCII.GetBytes(msg)
            serverStream.Write(outStream, 0, outStream.Length)
            serverStream.Flush()
        Catch ex As Exception
            ' Errors are shown and swallowed, so Connect goes on to the next command even after a
            ' failed write.
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub SendMsgVirt(ByVal msg As String)
        Try
            Dim outStream As Byte() = System.Text.Encoding.ASCII.GetBytes(msg)
            serverStreamVirt.Write(outStream, 0, outStream.Length)
            serverStreamVirt.Flush()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    ' Start Of The Thread For Receiving Bytes 
    Private Sub getMessage()
        Try


            ' stop_thread is checked only between reads. A thread blocked in Read leaves through
            ' the abort, the closed socket, or a zero-byte read.
            While Not stop_thread

                ' Fetched again on each pass, always from the current clientSocket.
                serverStream = clientSocket.GetStream() ' Assign stream to the ServerStream

                Dim buffSize As Integer

                ' VB array bounds are inclusive, so this buffer holds 1,500,025 bytes and is
                ' allocated again on every pass. A count of zero from Read ends the loop; otherwise
                ' the whole buffer is decoded, so the string ends in NUL characters after the last
                ' line feed that arrived.
                Dim inStreamTx(1500024) As Byte ' Byte array for received bytes
                buffSize = clientSocket.ReceiveBufferSize

                ' Read Data From The Stream And Store It In The Array
                If serverStream.Read(inStreamTx, 0, inStreamTx.Length) = 0 Then 'Read and store data
                    Exit While ' The device closed the connection
                End If

                Dim returndata As String = System.Text.Encoding.ASCII.GetString(inStreamTx)
                ' Only the latest block is kept; partial lines are carried across reads by msg,
                ' not here.
                readData = returndata

                ' msg marshals itself to the UI thread with Invoke, which blocks this thread until
                ' parsing ends.
                msg()

            End While
        Catch ex As ThreadAbortException
            ''  Thread was aborted. Go on and close the connection
        Catch exception As Exception

            ' Closing the dialog closes the socket under a blocked Read (where the abort does not
            ' reach it, as under Mono); only other errors are shown.
            If Not stop_thread Then MsgBox(exception.ToString) ' If there's any error display the error message
        End Try
    End Sub
    ' End Of The Thread For Receiving Bytes 

    ' Start Of The Process Of Received Bytes
    Private Sub msg()
        If Me.InvokeRequired Then
            ' Invoke is synchronous, so the receive thread waits here, and readData and
            ' partial_line are touched only on the UI thread.
            Me.Invoke(New MethodInvoker(AddressOf msg))
        Else
            Try
                Dim instring As String
                Dim outerArray() As String

                ' Only LF splits lines, so a CR sent before it stays at the end of each piece and
                ' is not removed.
                outerArray = Split(partial_line + readData, vbLf)
                ' The unterminated tail is kept and put in front of the next read.
                partial_line = outerArray(outerArray.Count - 1).Replace(Chr(0), "")

                ' This sleep runs on the UI thread. Because the receive thread is waiting in
                ' Invoke, blocks are handled at most about once per second and the dialog pauses
                ' while it waits.
                System.Threading.Thread.Sleep(1000)

                ' Stopping at Count - 2 skips the piece after the last line feed, which holds the
                ' NUL padding and any line not yet terminated, kept above. Example: "VER ...\nSRC 1 ...\n"
                ' plus padding splits into three pieces, and only the first two are handled.
                For j As Integer = 0 To outerArray.Count - 2

                    ' An empty piece, such as the one between two consecutive LFs, ends the loop
                    ' at the Exit For below, so the rest of that block is not handled.
                    If Not String.Compare(outerArray(j), "") = 0 Then

                        '' Checks if destination device config is being received and compares it to user config
                        If outerArray(j).Contains("DEVN") Then
                            ' The DEVN test comes before every other branch, so a DEVN line is
                            ' never forwarded; it is listed only if same_device ends up True.
                            instring = get_utils.get_lwrpquotes(outerArray(j), "DEVN")
                            If Not instring = "" Then
                                ' Type names are compared case-insensitively with double quotes
                                ' stripped on both sides; a match sets same_device without asking
                                ' the user.
                                If String.Compare(same_device_type.Replace(Chr(34), ""), get_utils.get_lwrpquotes(outerArray(j), "DEVN").Replace(Chr(34), ""), True) = 0 Then
                                    same_device = True

                                    '' Checks if the number of sources on the destination device is the same as on the derived device
                                    If Not nsrc = get_utils.get_lwrpval(outerArray(j), "NSRC") Then
                                        ' The count warnings are informational only; same_device
                                        ' stays True either way.
                                        MsgBox("Warning - Number Of Sources is Different" + Chr(13) + Chr(10) + "Virtual Device=" + nsrc + Chr(13) + Chr(10) + "Connected Device=" + get_utils.get_lwrpval(outerArray(j), "NSRC").Replace("\0", ""))
                                    End If

                                    '' Checks if the number of destinations on the destination device is the same as on the derived device
                                    If Not ndst = get_utils.get_lwrpval(outerArray(j), "NDST") Then
                                        MsgBox("Warning - Number Of Destinations is Different" + Chr(13) + Chr(10) + "Virtual Device=" + ndst + Chr(13) + Chr(10) + "Connected Device=" + get_utils.get_lwrpval(outerArray(j), "NDST").Replace("\0", ""))
                                    End If
                                Else
                                    ' On a type mismatch the user decides. No leaves same_device
                                    ' False, so later lines are neither forwarded nor listed,
                                    ' while DEVN, BEGIN, END and hostname lines are still handled.
                                    Dim result As Integer = System.Windows.Forms.MessageBox.Show("The Device your connecting to is Device Type " + get_utils.get_lwrpquotes(outerArray(j), "DEVN").Replace(Chr(34), "") + Chr(13) + Chr(10) + " Your Device is Type " + same_device_type.Replace(Chr(34), "") + Chr(13) + Chr(10) + "Do you Wish to Continue with Config Download", "WARNING", MessageBoxButtons.YesNo)
                                    If result = DialogResult.No Then
                                        same_device = False
                                    ElseIf result = DialogResult.Yes Then
                                        same_device = True
                                    End If
                                End If
                            End If
                        ElseIf outerArray(j).Contains("BEGIN") Then
                            ' Contains is case-sensitive and matches anywhere, so any line with
                            ' these letters lands in this branch or the END branch instead of the
                            ' forwarding branch.
                            send_flag = False

                        ElseIf outerArray(j).Contains("END") Then
                            send_flag = True

                        ElseIf outerArray(j).ToLower.Contains("hostname") Then
                            ' Any line containing hostname, in any case, ends up here. With the
                            ' DNS box checked, a non-empty name from it updates the DNS entry of
                            ' the device whose guid the constructor stored.
                            If dns_checkbox.Checked = True Then
                                If outerArray.Count > j Then
                                    If Not get_utils.get_dns(outerArray(j), "hostname") = "" Then
                                        MainForm.f.update_dns(guid, get_utils.get_dns(outerArray(j), "hostname"))
                                    End If
                                End If
                            End If
                            ' finish_flag is set even when the DNS box is unchecked.
                            finish_flag = True

                        ElseIf same_device = True Then

                            ' Lines that reach this branch and pass the same_device check are
                            ' applied locally in config-only mode, or forwarded with CR LF
                            ' appended to the local session otherwise.
                            If config_only = True Then
                                Dim words = Split(outerArray(j), " ")
                                ' The first space-separated word picks the handler; lines that
                                ' start with any other word are listed but not applied. Both
                                ' handlers are called without a device, so they find it through
                                ' the tree's selected node.
                                If words(0) = "SRC" Then
                                    Process_Src_Message(outerArray(j) + Chr(13) + Chr(10))
                                ElseIf words(0) = "DST" Then
                                    Process_Dst_Message(outerArray(j) + Chr(13) + Chr(10))
                                End If
                            Else
                                '' forwards config form destination device to derived device
                                SendMsgVirt(outerArray(j) + Chr(13) + Chr(10))
                            End If

                        End If

                        If same_device = True Then
                            ' Every handled line is shown once same_device is True, including the
                            ' DEVN line itself and BEGIN, END and hostname lines.
                            Me.ListBox1.Items.Add(outerArray(j))
                        End If

                    Else
                        Exit For
                    End If
                Next

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Connect() ' Initiate connection to the Host/Client
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        ' Tears down both connections and disposes the dialog.
        close_disconnect()

    End Sub

    ''' <summary>
    ''' stop_thread is set before Abort so the receive loop ends even if the abort is not
    ''' delivered at once. The Nothing checks cover Close pressed before any Get, and Dispose runs
    ''' on both paths so the form always goes away.
    ''' </summary>
    Private Sub close_disconnect()
        Try
            stop_thread = True
            ' Abort is called even when the thread was never started.
            ctThread.Abort() ' Abort Thread if found

            clientSocket.Close() ' Close Client Socket
            If Not serverStream Is Nothing Then
                serverStream.Close() ' Close Stream
            End If
            If config_only = False Then
                clientSocketVirt.Close() ' Close Client Socket
                If Not serverStreamVirt Is Nothing Then
                    serverStreamVirt.Close() ' Close Stream
                End If
            End If

            ' Dispose is reached after closing on the normal path and from the catch below on
            ' failure.
            Me.Dispose()

        Catch ex As Exception

            Me.Dispose()

        End Try
    End Sub

    Private Sub disconnect()
        Try
            ' All steps share one Try, so the first failure, for example a stream that was never
            ' assigned, silently skips the remaining closes.
            stop_thread = True
            ctThread.Abort() ' Abort Thread if found
            clientSocket.Close() ' Close Client Socket
            serverStream.Close() ' Close Stream
            If config_only = False Then
                clientSocketVirt.Close() ' Close Client Socket
                serverStreamVirt.Close() ' Close Stream
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick marks the download as finished and the parse as not done, whatever state the
        ' session is in.
        parse_data_ok = False

        finish_flag = True
    End Sub

    Private Sub get_device_config_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        close_disconnect()
    End Sub

#Region "Processes live Wire Messages"

    ''' <summary>
    ''' Applies one DST reply line to the device's destination grid or to its vmix or vmode tabs. It
    ''' can be called with no device to use the one selected in the tree. The result is True when at
    ''' least one field was written.
    ''' </summary>
    Public Shared Function Process_Dst_Message(msg As String, Optional ver_device As Device = Nothing) As Boolean
        Dim num_dst, name_dst, channel_count, gain_dst, address_dst, lwNum, backfeed As String
        Dim return_val As Boolean = False

        ' All later branches test num_dst as a number, so a line with no usable number would fail
        ' at CInt or CDbl.
        num_dst = get_utils.get_num(msg, "DST")

        name_dst = get_utils.get_lwrpquotes(msg, "NAME")
        name_dst = name_dst.Replace(Chr(34), "")

        ' address_dst starts as the bare Livewire number taken from the multicast part of ADDR;
        ' lwNum keeps that bare form for the vmix and vmode tabs.
        address_dst = get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(msg, "ADDR")))

        lwNum = address_dst

        Dim dst_name As String = get_utils.split_dstname_dst(get_utils.get_lwrpquotes(msg, "ADDR"))
        If address_dst Is "" Then
        Else
            ' With a number present, the name part of ADDR is appended after a space, e.g. a
            ' number 1234 and name part NAME give "1234 NAME"; with no number the address stays
            ' empty.
            address_dst = address_dst + " " + get_utils.split_dstname_dst(get_utils.get_lwrpquotes(msg, "ADDR"))
        End If

        ' NCHN is passed through channelcount before display, and OUGN is written as received.
        channel_count = get_utils.channelcount(get_utils.get_lwrpval(msg, "NCHN"))

        gain_dst = get_utils.get_lwrpval(msg, "OUGN")

        backfeed = get_utils.get_backfeed(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(msg, "ADDR")))

        Dim tabs As TabControl
        If ver_device Is Nothing Then
            Dim selected_device_node = MainForm.f.TreeView1.SelectedNode
            Dim guid As String = selected_device_node.Nodes(2).Nodes(0).Text
            For Each selected_device In MainForm.f.device_list
                If selected_device.guid = guid Then
                    ver_device = selected_device
                End If
            Next
        End If
        ' When no device was passed, the guid in Nodes(2).Nodes(0) of the selected tree node picks
        ' it; with several matches the last one is used.
        tabs = ver_device.tabcontrol

        ' A device whose tabs are not built yet gets nothing written, and the call returns False.
        If tabs Is Nothing Then
            Return False
        End If

        ' If vmix Is not checked in the config
        If ver_device.config._hasVmix = False Or CInt(num_dst) < 36 Then

            ' This grid is used when the device has no vmix, or when the destination number is
            ' under 36. The control path assumes the tab holds a container whose first child is
            ' the grid.
            Dim destinationGrid As DataGridView = tabs.Controls("destinations").Controls(0).Controls(0)

            For Each row As DataGridViewRow In destinationGrid.Rows
                If (row.Cells(0).Value = num_dst) Then
                    If Not name_dst Is "" Then
                        ' The name cell is set directly, while the other cells go through
                        ' InvokeDatagrid.
                        row.Cells(1).Value = name_dst
                        return_val = True
                    End If
                    If Not address_dst Is "" Then
                        InvokeDatagrid(destinationGrid, row.Index, 2, address_dst)
                        InvokeDatagrid(destinationGrid, row.Index, 3, backfeed)
                        return_val = True
                    End If
                    If Not channel_count Is "" Then
                        InvokeDatagrid(destinationGrid, row.Index, 5, channel_count)
                        return_val = True
                    End If
                    If Not gain_dst Is "" Then
                        InvokeDatagrid(destinationGrid, row.Index, 4, gain_dst)
                        return_val = True
                    End If
                End If
            Next
        Else
            '' checks if virtual devices are present in the tabs
            Dim vmix, vmix_num, vmname As String

            ' Engine and other vmix types map a destination number to a vmix group with different
            ' helpers. vmix_num is the 1-based position inside that group. For example, if the
            ' group's first destination were 40, destination 42 would give 42 − 40 + 1 = 3.
            If ver_device.config.vmix = VirtualDeviceManager.Device.vmix_type.engine Then
                vmix = get_utils.get_vmix_from_dst(num_dst)
                vmix_num = (CDbl(num_dst) - get_utils.get_dst_from_vmix(get_utils.get_vmix_from_dst(num_dst)) + 1)
            Else
                vmix = get_utils.get_vmix_from_dstiport(num_dst)
                vmix_num = (CDbl(num_dst) - get_utils.get_dst_from_vmixiport(get_utils.get_vmix_from_dstiport(num_dst)) + 1)
            End If

            ' An empty group name sends the line to the vmode grid instead.
            If Not vmix = "" Then
                vmname = "vmix"
            Else
                vmname = "vmode"
            End If

            If CDbl(num_dst) < 17 Then
                vmname = "dst"
            End If

            '' depending on which one of the above is true configure the tabs
            If vmname = "vmix" Then
                Dim vmix_source_name_box As TextBox
                Dim vmix_srcnum_box As TextBox
                Dim vmix_stream_box As ComboBox


                ' The position builds the control names, e.g. position 3 gives vmix3_srcname,
                ' vmix3_srcnum and vmix3_instream on the vmix tab of that group.
                Dim vmixtab As v_mix = tabs.Controls("vmix" + vmix).Controls(0)

                vmix_source_name_box = vmixtab.Controls("vmix" + vmix_num.ToString + "_srcname")
                dst_name = dst_name.Replace("<", "").Replace(">", "")


                ' The destination name has its angle brackets removed before it is shown.
                InvokeControl(vmix_source_name_box, "Text", dst_name)

                return_val = True

                vmix_srcnum_box = vmixtab.Controls("vmix" + vmix_num.ToString + "_srcnum")
                vmix_stream_box = vmixtab.Controls("vmix" + vmix_num.ToString + "_instream")

                InvokeControl(vmix_srcnum_box, "Text", lwNum)
                ' The combo box is set through SelectedItem with the backfeed text.
                InvokeControl(vmix_stream_box, "SelectedItem", backfeed)

                return_val = True
            ElseIf vmname = "vmode" Then

                ' In the vmode grid the destination number is matched in column 1, and name,
                ' number and backfeed go to columns 4, 5 and 6.
                Dim vmode As DataGridView = tabs.Controls("vmode").Controls(0).Controls(0)

                For Each row As DataGridViewRow In vmode.Rows
                    If (row.Cells(1).Value = num_dst) Then

                        dst_name = dst_name.Replace("<", "").Replace(">", "")
                        InvokeDatagrid(vmode, row.Index, 4, dst_name)
                        InvokeDatagrid(vmode, row.Index, 5, lwNum)
                        InvokeDatagrid(vmode, row.Index, 6, backfeed)

                        return_val = True

                    End If
                Next
            ElseIf vmname = "dst" Then
                Dim dst_datagrid As DataGridView

                ' Same column layout as the destinations branch above: 1 name, 2 address, 3
                ' backfeed, 4 gain, 5 channels.
                dst_datagrid = tabs.Controls("destinations").Controls(0).Controls(0)

                For Each row As DataGridViewRow In dst_datagrid.Rows
                    If (row.Cells(0).Value = num_dst) Then
                        If Not name_dst Is "" Then
                            InvokeDatagrid(dst_datagrid, row.Index, 1, name_dst)
                            return_val = True
                        End If
                        If Not address_dst Is "" Then
                            InvokeDatagrid(dst_datagrid, row.Index, 2, address_dst)
                            InvokeDatagrid(dst_datagrid, row.Index, 3, backfeed)
                            return_val = True
                        End If
                        If Not channel_count Is "" Then
                            InvokeDatagrid(dst_datagrid, row.Index, 5, channel_count)
                            return_val = True
                        End If
                        If Not gain_dst Is "" Then
                            InvokeDatagrid(dst_datagrid, row.Index, 4, gain_dst)
                            return_val = True
                        End If
                    End If
                Next
            End If


        End If

        ' True when any row or control received a value.
        If return_val = True Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub get_device_config_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click

    End Sub

    ''' <summary>
    ''' Applies one SRC reply line to the sources grid or to the vmix, vmix sub or vmode tabs, in
    ''' the same way Process_Dst_Message handles destinations. It returns True when something was
    ''' written.
    ''' </summary>
    Public Shared Function Process_Src_Message(msg As String, Optional ver_device As Device = Nothing) As Boolean


        Dim num_src, enabled_src, channel_count, psn_src, address_src, streamtype_src, gain_src As String
        Dim return_val As Boolean = False
        num_src = get_utils.get_num(msg, "SRC")

        psn_src = get_utils.get_lwrpquotes(msg, "PSNM")
        psn_src = psn_src.Replace(Chr(34), "")

        ' RTPE is shown as an enabled value through get_ch_enabled, and RTPP as a stream type
        ' through get_streamtype.
        enabled_src = get_utils.get_ch_enabled(get_utils.get_lwrpval(msg, "RTPE"))

        channel_count = get_utils.channelcount(get_utils.get_lwrpval(msg, "NCHN"))

        ' For channel counts shown as Mono, RTPA is read as a plain value; otherwise it is read as
        ' a quoted value.
        If channel_count = "Mono" Then
            address_src = get_utils.get_livewirenumber(get_utils.get_lwrpval(msg, "RTPA"))
        Else
            address_src = get_utils.get_livewirenumber(get_utils.get_lwrpquotes(msg, "RTPA"))
        End If
        streamtype_src = get_utils.get_streamtype(get_utils.get_lwrpval(msg, "RTPP"))

        gain_src = get_utils.get_lwrpval(msg, "INGN")


        ' The device is looked up the same way as for destinations: by the guid in the selected
        ' tree node, with the last match used.
        If ver_device Is Nothing Then
            Dim selected_device_node = MainForm.f.TreeView1.SelectedNode
            Dim guid As String = selected_device_node.Nodes(2).Nodes(0).Text
            For Each selected_device In MainForm.f.device_list
                If selected_device.guid = guid Then
                    ver_device = selected_device
                End If
            Next
        End If

        If ver_device.tabcontrol Is Nothing Then

            Return False

        End If

        ' If vmix Is not checked in the config
        If ver_device.config._hasVmix = False Or CInt(num_src) < 20 Then
            ' gets the sources datagrid
            Dim sourceGrid As DataGridView = ver_device.tabcontrol.Controls("sources").Controls(0).Controls(0)

            ' This grid is used when the device has no vmix, or when the source number is under
            ' 20. Columns 1 to 6 take name, enabled, address, channels, stream type and gain, and
            ' empty values are skipped.
            For Each row As DataGridViewRow In sourceGrid.Rows
                If (row.Cells(0).Value = num_src) Then

                    If Not psn_src Is "" Then
                        InvokeDatagrid(sourceGrid, row.Index, 1, psn_src)
                        return_val = True
                    End If
                    If Not enabled_src Is "" Then
                        InvokeDatagrid(sourceGrid, row.Index, 2, enabled_src)
                        return_val = True
                    End If
                    If Not address_src Is "" Then
                        InvokeDatagrid(sourceGrid, row.Index, 3, address_src)
                        return_val = True
                    End If
                    If Not channel_count Is "" Then
                        InvokeDatagrid(sourceGrid, row.Index, 4, channel_count)
                        return_val = True
                    End If
                    If Not streamtype_src Is "" Then
                        InvokeDatagrid(sourceGrid, row.Index, 5, streamtype_src)
                        return_val = True
                    End If
                    If Not gain_src Is "" Then
                        InvokeDatagrid(sourceGrid, row.Index, 6, gain_src)
                        return_val = True
                    End If
                End If
            Next
        Else
            Dim vmix, vmname, vmix_num As String
            vmname = ""
            ' The lookups run in a fixed order: vmix output source, then vmix sub source, then
            ' vmode. A number none of them claims leaves vmname empty, so nothing is written and
            ' the call returns False.
            vmix = get_utils.get_vmix_from_src(num_src)
            If vmix = "" Then
                vmix = get_utils.get_vmixsub_from_src(num_src)
                If Not vmix = "" Then
                    vmname = "sub"
                Else
                    vmix = get_utils.get_vmode_from_src(num_src)
                    If Not vmix = "" Then
                        vmname = "vmode"
                    End If
                End If
            Else
                vmname = "vmix"
            End If

            If vmname = "vmix" Then

                Dim vmix_source_name_box As TextBox
                Dim vmix_srcnum_box As TextBox
                Dim vmix_stream_box As ComboBox
                ' Position within the group is 1-based as for destinations, and it chooses the
                ' _outsrcnam, _outsrcnum and _outsrctype controls.
                vmix_num = (CDbl(num_src) - get_utils.get_src_from_vmix(get_utils.get_vmix_from_src(num_src)) + 1)
                Dim vmixtab As v_mix = ver_device.tabcontrol.Controls("vmix" + vmix).Controls(0)

                If Not psn_src Is "" Then
                    vmix_source_name_box = vmixtab.Controls("vmix" + vmix_num.ToString + "_outsrcnam")
                    InvokeControl(vmix_source_name_box, "Text", psn_src)
                    return_val = True

                End If

                If Not address_src Is "" Then
                    vmix_srcnum_box = vmixtab.Controls("vmix" + vmix_num.ToString + "_outsrcnum")
                    InvokeControl(vmix_srcnum_box, "Text", address_src)
                    return_val = True
                End If

                If Not streamtype_src Is "" Then
                    vmix_stream_box = vmixtab.Controls("vmix" + vmix_num.ToString + "_outsrctype")
                    InvokeControl(vmix_stream_box, "SelectedItem", streamtype_src)
                    return_val = True
                End If

            ElseIf vmname = "sub" Then
                ' The sub source has one fixed set of control names per vmix tab, so no position
                ' is computed.
                Dim vmix_source_name_box As TextBox
                Dim vmix_srcnum_box As TextBox
                Dim vmix_stream_box As ComboBox
                Dim vmixtab As v_mix = ver_device.tabcontrol.Controls("vmix" + vmix).Controls(0)

                If Not psn_src Is "" Then
                    vmix_source_name_box = vmixtab.Controls("vmix_sub_name")
                    InvokeControl(vmix_source_name_box, "Text", psn_src)
                    return_val = True

                End If

                If Not address_src Is "" Then
                    vmix_srcnum_box = vmixtab.Controls("vmix_sub_srcnum")
                    InvokeControl(vmix_srcnum_box, "Text", address_src)
                    return_val = True
                End If

                If Not streamtype_src Is "" Then
                    vmix_stream_box = vmixtab.Controls("vmix_sub_outsrctype")
                    InvokeControl(vmix_stream_box, "SelectedItem", streamtype_src)
                    return_val = True
                End If
            ElseIf vmname = "vmode" Then
                Dim sourceGrid As DataGridView = ver_device.tabcontrol.Controls("vmode").Controls(0).Controls(0)


                For Each row As DataGridViewRow In sourceGrid.Rows
                    If (row.Cells(0).Value = num_src) Then
                        return_val = True
                        ' Unlike the other branches, vmode writes name, address and stream type to
                        ' columns 8, 9 and 10 even when they are empty, and it returns True for
                        ' any matching row.
                        InvokeDatagrid(sourceGrid, row.Index, 8, psn_src)
                        InvokeDatagrid(sourceGrid, row.Index, 9, address_src)
                        return_val = True
                        InvokeDatagrid(sourceGrid, row.Index, 10, streamtype_src)
                        return_val = True
                    End If
                Next
            End If

        End If

        ' True when any row or control received a value.
        If return_val = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' ctl is late-bound as Object, so InvokeRequired, Invoke and the property name are resolved at
    ''' run time. A bad control or property name only fails when the call happens.
    ''' </summary>
    Private Shared Sub InvokeControl(ctl As Object, ctl_val As String, value As Object)
        If ctl.InvokeRequired() Then
            ' Off the UI thread, the call re-enters itself on the control's thread with the same
            ' three arguments, and Invoke waits until it completes.
            ctl.Invoke(New UpdateControlDelegate(AddressOf InvokeControl), New Object() {ctl, ctl_val, value})
        Else

            Dim propInfo As System.Reflection.PropertyInfo = ctl.GetType().GetProperty(ctl_val)
            ' The named property is set by reflection after converting the value to its type; for
            ' SelectedItem the type is Object, so the string is passed unchanged.
            propInfo.SetValue(ctl, Convert.ChangeType(value, propInfo.PropertyType), Nothing)


        End If
    End Sub

#End Region

End Class
