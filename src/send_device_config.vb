' Sends a device's configuration, as edited in the main window's grids and mixer panels, to that
' device as plain-text commands over TCP port 93. The constructor finds the device whose guid
' matches its argument and fills the status bar. Button1 runs Connect, which opens a new socket,
' starts a background reader, logs in and calls send_configs. send_configs calls one sender per
' checked box; each sender finds the device's TabControl among the open forms by guid and turns
' grid rows or mixer text boxes into SRC, DST, GPI, GPO or CFG GPO lines, all written through
' SendMsgTx. Option Compare Text makes every string = and <> in this file case-insensitive,
' including the guid, form-name and page-title matches.
Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml.Serialization
''' <summary>
''' One form serves one device. guid and dev are filled only when the constructor finds a match, and
''' the senders read both.
''' </summary>
Public Class send_device_config

    ''' <summary>
    ''' Holds the constructor argument. The constructor compares it with each device's guid, not
    ''' with its IP.
    ''' </summary>
    Public ip As String
    Public guid As String
    ''' <summary>
    ''' Set to the matching device from MainForm.f.device_list. send_sources and Send_destinations
    ''' read dev.config from it.
    ''' </summary>
    Public dev As Device
    Public Sub New(ip As String)
        Me.ip = ip
        InitializeComponent()

        ' Later matches overwrite earlier ones. With no match, guid and dev stay Nothing and the
        ' status bar keeps its designer text.
        For Each dev As Device In MainForm.f.device_list
            If dev.guid = Me.ip Then
                guid = dev.guid
                ' Connect dials whatever is in this text box, so the device's IP is the default
                ' target but an edit there changes the host.
                device.Text = dev.ip
                ToolStripStatusLabel1.Text = "Device Type: " & dev.devicetype
                ToolStripStatusLabel2.Text = "DNS: " & dev.dns
                ToolStripStatusLabel3.Text = "IP: " & dev.ip
                Me.dev = dev

            End If
        Next
    End Sub

    ''' <summary>
    ''' Written by the reader thread with the text of the latest read. Each read replaces the
    ''' previous text.
    ''' </summary>
    Dim readData As String
    ''' <summary>
    ''' Connect replaces this thread and the client below before each use, so these first instances
    ''' are never started or connected.
    ''' </summary>
    Dim ctThread As Thread = New Thread(AddressOf getMessage)
    Dim clientSocket As New System.Net.Sockets.TcpClient()
    Private serverStream As NetworkStream

    ''' <summary>
    ''' same_device_type, nsrc and ndst are copied in Connect from the client_device of the server
    ''' whose local IP matches the selected tree node.
    ''' </summary>
    Dim same_device As Boolean
    Dim same_device_type As String
    Dim nsrc As String
    Dim ndst As String
    Private Sub Connect()
        ' Each upload opens a fresh connection, because a closed TcpClient cannot be reconnected.
        ' The previous connection is closed first, which also ends its reader thread.
        If serverStream IsNot Nothing Then serverStream.Close()
        ' A Thread can be started only once and a closed TcpClient cannot reconnect, so each
        ' upload builds new ones. getMessage reads clientSocket when it starts, so the new client
        ' must be assigned before the thread is started.
        clientSocket.Close()
        clientSocket = New System.Net.Sockets.TcpClient()
        ctThread = New Thread(AddressOf getMessage)
        ' This lookup only runs when a node is selected in the main tree whose first child has
        ' children of its own.
        Dim selected_node As TreeNode = MainForm.f.TreeView1.SelectedNode
        ' AndAlso stops evaluation at the first failed test, so Nodes(0) is read only when the
        ' node exists and has a child.
        If selected_node IsNot Nothing AndAlso selected_node.Nodes.Count > 0 AndAlso selected_node.Nodes(0).LastNode IsNot Nothing Then
            For Each server In all_servers
                With server
                    ' When several servers match, the last match supplies the values.
                    If .localIP_Address.ToString = selected_node.Nodes(0).LastNode.Text Then
                        same_device_type = .client_device.devn
                        nsrc = .client_device.nsrc
                        ndst = .client_device.ndst
                    End If
                End With
            Next
        End If
        Try
            ' Connect blocks the UI thread until the socket connects or fails. A failure goes to
            ' the Catch below, and nothing is sent.
            clientSocket.Connect(device.Text, 93)
            serverStream = clientSocket.GetStream()
            ' The reader starts before the first command, so replies to LOGIN and VER are already
            ' being read.
            ctThread.Start()
            ctThread.IsBackground = True

            ' The commands go out in this order on the same stream, each ending in CR LF, and the
            ' configuration follows the VER line.
            SendMsgTx(vbCrLf)
            SendMsgTx("LOGIN user" & vbCrLf)
            SendMsgTx("VER" & vbCrLf)
            ' An exception thrown by any sender lands in the Catch below, so the senders after it
            ' in send_configs are skipped for this upload.
            send_configs()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Every command in this form goes through here. The text is logged, encoded and written in one
    ''' step.
    ''' </summary>
    Private Sub SendMsgTx(msg As String)
        Try
            ' The line is logged before the write, so a command whose write fails still shows up
            ' in ListBox1.
            ListBox1.Items.Add("TX: " & msg)
            ' Encoding.ASCII replaces each character outside 7-bit ASCII with "?", so names with
            ' accented letters reach the device altered.
            Dim outStream As [Byte]() = System.Text.Encoding.ASCII.GetBytes(msg)
            serverStream.Write(outStream, 0, outStream.Length)
            serverStream.Flush()
        Catch ex As Exception
            ' The error is shown and then swallowed, so the caller goes on to its next command.
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Set in close_disconnect and checked by the reader loop before each read.
    ''' </summary>
    Dim stop_thread As Boolean = False
    ''' <summary>
    ''' Runs on the background thread until stop_thread is set. Any exception, including the one
    ''' raised when close_disconnect closes the socket, ends the loop silently.
    ''' </summary>
    Private Sub getMessage()
        ' Captures the client that is current when the thread starts. A later Connect gives the
        ' next thread its own client.
        Dim client As TcpClient = clientSocket
        Try
            While stop_thread = False
                Dim stream As NetworkStream = client.GetStream()
                ' A VB array bound of 10024 gives 10025 bytes, which caps the size of a single
                ' read.
                Dim inStream(10024) As Byte
                ' Read returns 0 only when the remote side closes the connection, which ends the
                ' loop normally.
                If stream.Read(inStream, 0, inStream.Length) = 0 Then Exit While
                ' The whole buffer is decoded, not just the bytes read. A 20-byte reply gives 20
                ' characters followed by 10005 NUL characters.
                readData = System.Text.Encoding.ASCII.GetString(inStream)
                ' msg uses Invoke to re-run itself on the UI thread. Invoke waits for that call,
                ' so the reader pauses until the UI thread has run it.
                msg()

            End While
        Catch ex As Exception

        End Try

    End Sub
    Private Sub msg()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf msg))
        Else
        End If
    End Sub

    Private Sub set_config_Click(sender As Object, e As EventArgs)
        Connect()
    End Sub

    ''' <summary>
    ''' Returns the value after tag: or tag= in a reply, ending at a space or line break. It returns
    ''' "" when the tag is absent or not followed by : or =.
    ''' </summary>
    Function get_lwrpval(msg As String, tag As String) As String
        ' Removing the opening wrapper and turning the closing one into CR LF makes a value at the
        ' end of a wrapped command stop at the line break.
        msg = msg.Replace("<lwrpCommand>", "")
        msg = msg.Replace("</lwrpCommand>", vbCrLf)
        Dim l = tag.Length
        Dim f As Integer = msg.IndexOf(tag)
        ' f is 0-based and must be greater than 0, so a tag at the very start of msg returns ""
        ' just like a missing tag.
        If f > 0 Then
            ' GetChar is 1-based, so position f+l+1 is the character right after the tag. For "X
            ' VER:1.2 " and "VER", f=2 and l=3, and GetChar(msg, 6) is ":".
            If GetChar(msg, f + l + 1) = ":" Or GetChar(msg, f + l + 1) = "=" Then
                Dim start As Integer = f + l + 1
                Dim loopcount As Integer = 0
                Try
                    ' And evaluates every operand, so at the end of msg GetChar is still called
                    ' past the last character. It throws ArgumentException, which the Catch below
                    ' turns into a normal return.
                    While (loopcount + start) <= msg.Length And GetChar(msg, start + loopcount) <> " " And GetChar(msg, start + loopcount) <> vbLf And GetChar(msg, start + loopcount) <> vbCr
                        loopcount = loopcount + 1
                    End While
                Catch ex As ArgumentException
                    Return Mid(msg, f + l + 2, loopcount - 1)
                End Try
                ' loopcount counts the separator plus the value. In the example it stops at the
                ' space in position 10 with 4, and Mid(msg, 7, 3) returns "1.2".
                Return Mid(msg, f + l + 2, loopcount - 1)
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Each click opens a new connection and resends every checked section.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Connect()
    End Sub
    ''' <summary>
    ''' The sections are sent in this fixed order. Each sender repeats the tab-control lookup by
    ''' itself, so the sections don't depend on one another.
    ''' </summary>
    Sub send_configs()
        If set_src.Checked Then send_sources()
        If set_dst.Checked Then Send_destinations()
        If set_gpi.Checked Then send_gpi()
        If set_gpo.Checked Then send_gpo()
        If set_cfggpo.Checked Then send_cfggpo()
        If dns_checkbox.Checked Then send_dns()
    End Sub
    ''' <summary>
    ''' Sends name and SRCA settings for each row of the device's GPO grid.
    ''' </summary>
    Sub send_cfggpo()
        'find parent tab control
        Dim cguid As String = guid
        Dim tabcontrol As TabControl = Nothing
        Dim found As Boolean = False
        ' Looks for the device's TabControl. In MainForm it is the first control of a top-level
        ' tab page whose Tag equals guid; in a TabForm whose Tag equals guid it is the form's
        ' first control.
        For Each f As Object In Application.OpenForms
            If f.name = "MainForm" Then
                For Each ctrl As Control In f.controls
                    ' found stops only the MainForm loops. A matching TabForm later in OpenForms
                    ' still replaces a tab control found there.
                    If found = True Then Exit For
                    If TypeOf ctrl Is TabControl Then
                        Dim tc As TabControl = ctrl
                        For Each tp As TabPage In tc.TabPages
                            If found = True Then Exit For

                            If tp.Tag = cguid Then
                                For Each ctrl2 As Control In tp.Controls
                                    ' The assignment casts the first control to TabControl, so any
                                    ' other control type there throws InvalidCastException.
                                    tabcontrol = ctrl2
                                    found = True
                                    Exit For
                                Next
                            End If
                        Next
                    End If
                Next

            ElseIf f.name = "TabForm" Then
                If f.Tag = cguid Then
                    For Each ctrl As Control In f.Controls
                        tabcontrol = ctrl
                        found = True
                        Exit For
                    Next
                End If
            End If

        Next

        If tabcontrol IsNot Nothing Then
            For Each tp As TabPage In tabcontrol.TabPages
                If tp.Tag = cguid Then
                    ' With Option Compare Text, a page titled "gpo" matches as well.
                    If tp.Text = "GPO" And tp.Text.Contains("Multicast GPIO") = False Then
                        ' The grid is the first control of the gpopanel, which is the first
                        ' control of the page.
                        Dim gp As gpopanel = tp.Controls(0)
                        Dim dg As DataGridView = gp.Controls(0)

                        For Each o As DataGridViewRow In dg.Rows
                            ' Cell 0 is the GPO number, and cells 11 and 12 are quoted. Cells "1",
                            ' "Mic" and "5" give CFG GPO 1 NAME:"Mic" SRCA:"5".
                            SendMsgTx("CFG GPO " & o.Cells(0).Value & " NAME:" & Chr(34) & o.Cells(11).Value & Chr(34) & " SRCA:" & Chr(34) & o.Cells(12).Value & Chr(34) & vbCrLf)

                        Next
                    End If
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Sends each GPO row's five state cells as one packed string. The lookup and the page test are
    ''' the same as in send_cfggpo.
    ''' </summary>
    Sub send_gpo()
        'find parent tab control
        Dim cguid As String = guid
        Dim tabcontrol As TabControl = Nothing
        Dim found As Boolean = False
        For Each f As Object In Application.OpenForms
            If f.name = "MainForm" Then
                For Each ctrl As Control In f.controls
                    If found = True Then Exit For
                    If TypeOf ctrl Is TabControl Then
                        Dim tc As TabControl = ctrl
                        For Each tp As TabPage In tc.TabPages
                            If found = True Then Exit For

                            If tp.Tag = cguid Then
                                For Each ctrl2 As Control In tp.Controls
                                    tabcontrol = ctrl2
                                    found = True
                                    Exit For
                                Next
                            End If
                        Next
                    End If
                Next

            ElseIf f.name = "TabForm" Then
                If f.Tag = cguid Then
                    For Each ctrl As Control In f.Controls
                        tabcontrol = ctrl
                        found = True
                        Exit For
                    Next
                End If
            End If

        Next

        If tabcontrol IsNot Nothing Then
            For Each tp As TabPage In tabcontrol.TabPages
                If tp.Tag = cguid Then
                    If tp.Text = "GPO" And tp.Text.Contains("Multicast GPIO") = False Then
                        Dim gp As gpopanel = tp.Controls(0)
                        Dim dg As DataGridView = gp.Controls(0)

                        For Each o As DataGridViewRow In dg.Rows
                            ' The lowercased values are written back into the grid, so the UI
                            ' shows them after sending. A cell holding Nothing throws here, and
                            ' the exception reaches Connect's Catch.
                            o.Cells(1).Value = o.Cells(1).Value.ToString.ToLower
                            o.Cells(3).Value = o.Cells(3).Value.ToString.ToLower
                            o.Cells(5).Value = o.Cells(5).Value.ToString.ToLower
                            o.Cells(7).Value = o.Cells(7).Value.ToString.ToLower
                            o.Cells(9).Value = o.Cells(9).Value.ToString.ToLower

                            ' The five cells are joined with no separator. Cells "1", "H", "L",
                            ' "X", "x", "h" give GPO 1 hlxxh.
                            SendMsgTx("GPO " & o.Cells(0).Value & " " & o.Cells(1).Value & o.Cells(3).Value & o.Cells(5).Value & o.Cells(7).Value & o.Cells(9).Value & vbCrLf)

                        Next
                        ' Only the first matching GPO page is sent; any later ones are ignored.
                        Exit Sub
                    End If
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Uses the same tab-control lookup as the other senders.
    ''' </summary>
    Sub send_dns()
        'find parent tab control
        Dim cguid As String = guid
        Dim tabcontrol As TabControl = Nothing
        Dim found As Boolean = False
        For Each f As Object In Application.OpenForms
            If f.name = "MainForm" Then
                For Each ctrl As Control In f.controls
                    If found = True Then Exit For
                    If TypeOf ctrl Is TabControl Then
                        Dim tc As TabControl = ctrl
                        For Each tp As TabPage In tc.TabPages
                            If found = True Then Exit For

                            If tp.Tag = cguid Then
                                For Each ctrl2 As Control In tp.Controls
                                    tabcontrol = ctrl2
                                    found = True
                                    Exit For
                                Next
                            End If
                        Next
                    End If
                Next

            ElseIf f.name = "TabForm" Then
                If f.Tag = cguid Then
                    For Each ctrl As Control In f.Controls
                        tabcontrol = ctrl
                        found = True
                        Exit For
                    Next
                End If
            End If

        Next

        If tabcontrol IsNot Nothing Then
            SendMsgTx(vbCrLf)
        End If

    End Sub
    ''' <summary>
    ''' Works like send_gpo for pages titled GPI, except that it has no early exit, so every
    ''' matching GPI page is sent.
    ''' </summary>
    Sub send_gpi()
        'find parent tab control
        Dim cguid As String = guid
        Dim tabcontrol As TabControl = Nothing
        Dim found As Boolean = False
        For Each f As Object In Application.OpenForms
            If f.name = "MainForm" Then
                For Each ctrl As Control In f.controls
                    If found = True Then Exit For
                    If TypeOf ctrl Is TabControl Then
                        Dim tc As TabControl = ctrl
                        For Each tp As TabPage In tc.TabPages
                            If found = True Then Exit For

                            If tp.Tag = cguid Then
                                For Each ctrl2 As Control In tp.Controls
                                    tabcontrol = ctrl2
                                    found = True
                                    Exit For
                                Next
                            End If
                        Next
                    End If
                Next

            ElseIf f.name = "TabForm" Then
                If f.Tag = cguid Then
                    For Each ctrl As Control In f.Controls
                        tabcontrol = ctrl
                        found = True
                        Exit For
                    Next
                End If
            End If

        Next

        If tabcontrol IsNot Nothing Then
            For Each tp As TabPage In tabcontrol.TabPages
                If tp.Tag = cguid Then
                    If tp.Text = "GPI" Then
                        Dim gp As gpipanel = tp.Controls(0)
                        Dim dg As DataGridView = gp.Controls(0)

                        For Each o As DataGridViewRow In dg.Rows
                            ' As in send_gpo, the lowercased text replaces the cell values in the
                            ' grid.
                            o.Cells(1).Value = o.Cells(1).Value.ToString.ToLower
                            o.Cells(3).Value = o.Cells(3).Value.ToString.ToLower
                            o.Cells(5).Value = o.Cells(5).Value.ToString.ToLower
                            o.Cells(7).Value = o.Cells(7).Value.ToString.ToLower
                            o.Cells(9).Value = o.Cells(9).Value.ToString.ToLower

                            SendMsgTx("GPI " & o.Cells(0).Value & " " & o.Cells(1).Value & o.Cells(3).Value & o.Cells(5).Value & o.Cells(7).Value & o.Cells(9).Value & vbCrLf)

                        Next
                    End If
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Sends SRC lines from the Sources grid and the Encoder pages and then, for vmix devices, from
    ''' every vmix and vmode page.
    ''' </summary>
    Sub send_sources()
        'find parent tab control
        Dim cguid As String = guid
        Dim tabcontrol As TabControl = Nothing
        Dim found As Boolean = False
        For Each f As Object In Application.OpenForms
            If f.name = "MainForm" Then
                For Each ctrl As Control In f.controls
                    If found = True Then Exit For
                    If TypeOf ctrl Is TabControl Then
                        Dim tc As TabControl = ctrl
                        For Each tp As TabPage In tc.TabPages
                            If found = True Then Exit For

                            If tp.Tag = cguid Then
                                For Each ctrl2 As Control In tp.Controls
                                    tabcontrol = ctrl2
                                    found = True
                                    Exit For
                                Next
                            End If
                        Next
                    End If
                Next

            ElseIf f.name = "TabForm" Then
                If f.Tag = cguid Then
                    For Each ctrl As Control In f.Controls
                        tabcontrol = ctrl
                        found = True
                        Exit For
                    Next
                End If
            End If

        Next

        If tabcontrol IsNot Nothing Then
            For Each tp As TabPage In tabcontrol.TabPages
                If tp.Tag = cguid Then
                    ' Only the page whose title is exactly Sources uses the grid path. Any page
                    ' whose title contains Encoder uses the encoder path.
                    If tp.Text = "Sources" Then
                        Dim gp As sourcepanel = tp.Controls(0)
                        Dim dg As DataGridView = gp.Controls(0)

                        For Each o As DataGridViewRow In dg.Rows
                            ' The enable flag, channel count and stream type pass through helper
                            ' conversions, and the address goes through livewire_to_multicast with
                            ' "From Source". Gain (cell 6) is sent as typed.
                            SendMsgTx("SRC " & o.Cells(0).Value & " PSNM:" & Chr(34) & o.Cells(1).Value & Chr(34) & " RTPE:" & get_enabled_value(o.Cells(2).Value) & " RTPA:" & Chr(34) & livewire_to_multicast(o.Cells(3).Value, "From Source") & Chr(34) & " NCHN:" & get_channelcount_value(o.Cells(4).Value) & " RTPP:" & get_streamtype_value(o.Cells(5).Value) & " INGN:" & o.Cells(6).Value & vbCrLf)

                        Next
                    ElseIf tp.Text.Contains("Encoder") Then
                        ' Every control on an Encoder page is cast to iport_encoder, so any other
                        ' control type on that page throws.
                        For Each ctrl As Control In tp.Controls
                            Dim enc As iport_encoder = ctrl
                            For Each o As DataGridViewRow In enc.DataGridView1.Rows
                                ' Unlike the Sources grid, the encoder's RTPA cell is sent
                                ' unconverted.
                                SendMsgTx("SRC ENC#" & o.Cells(0).Value & " PSNM:" & Chr(34) & o.Cells(1).Value & Chr(34) & " RTPE:" & get_enabled_value(o.Cells(2).Value) & " RTPA:" & Chr(34) & o.Cells(3).Value & Chr(34) & vbCrLf)

                            Next
                        Next

                    End If
                End If
            Next


            ' This pass walks every page of the tab control, whether or not its Tag matches, and
            ' it needs dev to be set.
            If dev.config._hasVmix = True Then

                For Each tp As TabPage In tabcontrol.TabPages
                    Dim tcounter As Integer = 1
                    ' tcounter is reset for each page. The page name "vmixN" gives the mixer
                    ' number N.
                    If tp.Name.ToLower.Contains("vmix") Then
                        If tp.Controls.Count < 1 Then
                            ' An empty vmix page is skipped, and later vmix and vmode pages are
                            ' still sent.
                            Continue For
                        End If

                        ' The mixer is taken from the page's first control, which the check above
                        ' makes sure exists.
                        Dim mixer As v_mix = tp.Controls(0)
                        ' VB adds the string numerically, so with tcounter at 1 this adds 0. A
                        ' base of 101 from get_src_from_vmix gives sources 101 to 105 for faders 1
                        ' to 5.
                        Dim s As Integer = get_src_from_vmix(tp.Name.Replace("vmix", "")) + (tcounter - 1).ToString
                        Dim sn As String
                        Dim srcnum As String
                        Dim gain As String
                        Dim stream As String

                        ' Five passes, one per fader output. Each pass sends one SRC line and
                        ' moves both counters up by one.
                        While tcounter < 6

                            ' Controls(name) returns Nothing when no child has that name, so a
                            ' missing box makes the .Text reads below throw.
                            Dim txtsrcname As TextBox = mixer.Controls("vmix" + tcounter.ToString + "_outsrcnam")
                            Dim txtsrcnum As TextBox = mixer.Controls("vmix" + tcounter.ToString + "_outsrcnum")
                            Dim cmb As ComboBox = mixer.Controls("vmix" + tcounter.ToString + "_outsrctype")
                            Dim txtgain As TextBox = mixer.Controls("vmix" + tcounter.ToString + "_gain")
                            sn = txtsrcname.Text
                            srcnum = txtsrcnum.Text
                            gain = txtgain.Text
                            stream = cmb.Text

                            ' Fader sources are always enabled with two channels. IO ties the
                            ' source to FADER_OUT#k of mixer N, where N is the page name without
                            ' "vmix".
                            SendMsgTx("SRC " & s & " PSNM:" & Chr(34) & sn & Chr(34) & " RTPE:1 RTPA:" & Chr(34) & livewire_to_multicast(srcnum, "From Source") & Chr(34) & " SHAB:0 NCHN:2 RTPP:" & get_streamtype_value(stream) & " INGN:" & gain & " FASM:1 RTPB:0 IO:" & Chr(34) & "lwcp://VMIX.SUB#" & tp.Name.Replace("vmix", "") & ".FADER_OUT#" & tcounter.ToString & Chr(34) & vbCrLf)
                            s = s + 1
                            tcounter = tcounter + 1

                        End While

                        ' The sub output has its own source number, taken from
                        ' get_src_from_vmixsub and converted back to Integer on assignment.
                        s = get_src_from_vmixsub(tp.Name.Replace("vmix", "")).ToString
                        Dim txtsrcname2 As TextBox = mixer.Controls("vmix_sub_name")
                        Dim txtsrcnum2 As TextBox = mixer.Controls("vmix_sub_srcnum")
                        Dim cmb2 As ComboBox = mixer.Controls("vmix_sub_outsrctype")
                        sn = txtsrcname2.Text
                        srcnum = txtsrcnum2.Text
                        stream = cmb2.Text
                        ' Same line layout as the fader sources, but with a fixed gain of 0 and an
                        ' IO of SUB_OUT.
                        SendMsgTx("SRC " & s & " PSNM:" & Chr(34) & sn & Chr(34) & " RTPE:1 RTPA:" & Chr(34) & livewire_to_multicast(srcnum, "From Source") & Chr(34) & " SHAB:0 NCHN:2 RTPP:" & get_streamtype_value(stream) & " INGN:0 FASM:1 RTPB:0 IO:" & Chr(34) & "lwcp://VMIX.SUB#" & tp.Name.Replace("vmix", "") & ".SUB_OUT" & Chr(34) & vbCrLf)

                    ElseIf tp.Name.ToLower.Contains("vmode") Then
                        ' The v_mode panel is found by control name, not by position.
                        Dim vmode As v_mode = tp.Controls("v_mode")
                        For Each vmoderow As DataGridViewRow In vmode.DataGridView1.Rows

                            ' Cell 0 is the source number, 8 the name, 9 the address, 10 the
                            ' stream type and 2 the VMODE index used in IO.
                            SendMsgTx("SRC " & vmode.DataGridView1.Rows(vmoderow.Index).Cells(0).Value & " PSNM:" & Chr(34) & vmode.DataGridView1.Rows(vmoderow.Index).Cells(8).Value & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & livewire_to_multicast(vmode.DataGridView1.Rows(vmoderow.Index).Cells(9).Value, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & get_streamtype_value(vmode.DataGridView1.Rows(vmoderow.Index).Cells(10).Value) & " INGN:0" & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMODE#" & vmode.DataGridView1.Rows(vmoderow.Index).Cells(2).Value & ".OUT" & Chr(34) & vbCrLf)

                        Next
                    End If
                Next

            End If
        End If

    End Sub
    ''' <summary>
    ''' Sends DST lines. Devices without vmix use the Destinations and Decoder pages, and vmix
    ''' devices use the vmix, vmode and destinations pages.
    ''' </summary>
    Sub Send_destinations()
        'find parent tab control
        Dim cguid As String = guid
        Dim tabcontrol As TabControl = Nothing
        Dim found As Boolean = False
        For Each f As Object In Application.OpenForms
            If f.name = "MainForm" Then
                For Each ctrl As Control In f.controls
                    If found = True Then Exit For
                    If TypeOf ctrl Is TabControl Then
                        Dim tc As TabControl = ctrl
                        For Each tp As TabPage In tc.TabPages
                            If found = True Then Exit For

                            If tp.Tag = cguid Then
                                For Each ctrl2 As Control In tp.Controls
                                    tabcontrol = ctrl2
                                    found = True
                                    Exit For
                                Next
                            End If
                        Next
                    End If
                Next

            ElseIf f.name = "TabForm" Then
                If f.Tag = cguid Then
                    For Each ctrl As Control In f.Controls
                        tabcontrol = ctrl
                        found = True
                        Exit For
                    Next
                End If
            End If

        Next

        If tabcontrol IsNot Nothing Then

            If dev.config._hasVmix = False Then
                For Each tp As TabPage In tabcontrol.TabPages
                    If tp.Tag = cguid Then
                        ' Contains matches any page whose title includes Destinations.
                        If tp.Text.Contains("Destinations") Then
                            Dim gp As destpanel = tp.Controls(0)
                            Dim dg As DataGridView = gp.Controls(0)

                            For Each o As DataGridViewRow In dg.Rows
                                ' Each row has its own Try, so a bad row shows an error and the
                                ' following rows are still sent. This differs from sources, where
                                ' one error stops the upload.
                                Try
                                    ' Cell 2 is split into an address part, converted with cell 3
                                    ' as the second argument, and a name part that is appended
                                    ' inside the same quotes.
                                    SendMsgTx("DST " & o.Cells(0).Value & " NAME:" & Chr(34) & o.Cells(1).Value & Chr(34) & " ADDR:" & Chr(34) & livewire_to_multicast(split_multicast_dst(o.Cells(2).Value), o.Cells(3).Value) & split_dstname_dst(o.Cells(2).Value) & Chr(34) & " OUGN:" & o.Cells(4).Value & " NCHN:" & get_channelcount_value(o.Cells(5).Value) & vbCrLf)
                                Catch ex As Exception
                                    MsgBox(ex.ToString)
                                End Try

                            Next
                        ElseIf tp.Text.Contains("Decoder") Then
                            ' Every control on a Decoder page is cast to iport_decoder, and cell 2
                            ' is sent unconverted.
                            For Each ctrl As Control In tp.Controls
                                Dim dec As iport_decoder = ctrl
                                For Each o As DataGridViewRow In dec.DataGridView1.Rows
                                    Try
                                        SendMsgTx("DST DEC#" & o.Cells(0).Value & " NAME:" & Chr(34) & o.Cells(1).Value & Chr(34) & " ADDR:" & Chr(34) & o.Cells(2).Value & Chr(34) & vbCrLf)
                                    Catch ex As Exception
                                        MsgBox(ex.ToString)
                                    End Try
                                Next

                            Next

                        End If
                    End If
                Next

            Else
                ' d is recomputed from tcounter at the start of each pass, so its starting value
                ' of 64 is never sent.
                Dim d As Integer = 64
                For Each tp As TabPage In tabcontrol.TabPages
                    Dim tcounter As Integer = 1
                    If tp.Name.ToLower.Contains("vmix") Then

                        Dim mixer As v_mix = tp.Controls(0)
                        If mixer Is Nothing = False Then
                            Dim name As String
                            Dim name_src As String
                            Dim srcnum As String

                            While tcounter < 6
                                ' Engine mixers take their destination base from
                                ' get_dst_from_vmix; every other vmix type uses
                                ' get_dst_from_vmixiport.
                                If dev.config.vmix = VirtualDeviceManager.Device.vmix_type.engine Then
                                    ' The string is added numerically, so a base of 65 gives
                                    ' destinations 65 to 69 for faders 1 to 5.
                                    d = get_dst_from_vmix(tp.Name.Replace("vmix", "")) + (tcounter - 1).ToString
                                Else
                                    d = get_dst_from_vmixiport(tp.Name.Replace("vmix", "")) + (tcounter - 1).ToString
                                End If
                                Dim txtsrcname As TextBox = mixer.Controls("vmix" + tcounter.ToString + "_srcname")
                                Dim txtsrcnum As TextBox = mixer.Controls("vmix" + tcounter.ToString + "_srcnum")
                                ' The name is fixed by mixer and fader. Page vmix2, fader 3 gives
                                ' "VMIX 2 in 3".
                                name = Chr(34) & "VMIX " & tp.Name.Replace("vmix", "") & " in " & tcounter & Chr(34)
                                srcnum = txtsrcnum.Text
                                name_src = txtsrcname.Text
                                ' A non-empty source name is appended in angle brackets inside the
                                ' ADDR quotes, for example "<Mic>". An empty one adds nothing.
                                If name_src <> "" Then name_src = " <" & name_src & ">"
                                SendMsgTx("DST " & d & " NAME:" & name & " INGN:0 ADDR:" & Chr(34) & livewire_to_multicast(srcnum, "From Source") & name_src & Chr(34) & " NCHN:0 IO:" & Chr(34) & "lwcp://VMIX.SUB#" & tp.Name.Replace("vmix", "") & ".FADER_IN#" & tcounter.ToString & Chr(34) & vbCrLf)
                                d = d + 1
                                tcounter = tcounter + 1
                            End While

                        End If
                    ElseIf tp.Name.ToLower.Contains("vmode") Then
                        Dim vmode As v_mode = tp.Controls("v_mode")
                        For Each vmoderow As DataGridViewRow In vmode.DataGridView1.Rows
                            ' Cell 1 is the destination number, 4 the name, 5 and 6 go to
                            ' livewire_to_multicast, and 2 is the VMODE index used in IO.
                            SendMsgTx("DST " & vmode.DataGridView1.Rows(vmoderow.Index).Cells(1).Value & " NAME:" & Chr(34) & vmode.DataGridView1.Rows(vmoderow.Index).Cells(4).Value & Chr(34) & " INGN:0" & " ADDR:" & Chr(34) & livewire_to_multicast(vmode.DataGridView1.Rows(vmoderow.Index).Cells(5).Value, vmode.DataGridView1.Rows(vmoderow.Index).Cells(6).Value) & Chr(34) & " NCHN:2 IO:" & Chr(34) & "lwcp://VMODE#" & vmode.DataGridView1.Rows(vmoderow.Index).Cells(2).Value & ".IN" & Chr(34) & vbCrLf)
                        Next
                    ElseIf tp.Name.ToLower = "destinations" Then
                        ' The grid is the first control of the page's destpanel.
                        Dim dv As DataGridView = tp.Controls(0).Controls(0)
                        For Each dstrow As DataGridViewRow In dv.Rows
                            ' Cell 0 serves both as the destination number and as the ENC index in
                            ' the IO path.
                            SendMsgTx("DST " & dv.Rows(dstrow.Index).Cells(0).Value & " NAME:" & Chr(34) & dv.Rows(dstrow.Index).Cells(1).Value & Chr(34) & " INGN:0" & " ADDR:" & Chr(34) & livewire_to_multicast(dv.Rows(dstrow.Index).Cells(2).Value, dv.Rows(dstrow.Index).Cells(3).Value) & Chr(34) & " NCHN:2 IO:" & Chr(34) & "lwcp://ENC#" & dv.Rows(dstrow.Index).Cells(0).Value & ".LW_IN" & Chr(34) & vbCrLf)
                        Next
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ends the session and closes this form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        close_disconnect()
    End Sub
    Private Sub close_disconnect()
        Try
            ' The flag is set before the thread is aborted, so the loop would stop on its next
            ' check even if the abort did not.
            stop_thread = True
            ' Closing the socket also makes any Read that is blocked on the reader thread throw,
            ' and getMessage swallows that exception.
            ctThread.Abort()
            clientSocket.Close()
            If serverStream IsNot Nothing Then
                serverStream.Close()
            End If

            ' Dispose runs on both paths, so the form closes even when one of the steps above
            ' throws.
            Me.Dispose()
        Catch ex As Exception
            Me.Dispose()

        End Try
    End Sub
End Class
