Option Compare Text

Imports System.Net.Sockets
Imports System.Text

Partial Public Class TCP_Client

    Public Shared Sub SendSourcesCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device, Optional ByVal mode As Boolean = False) ' if mode = true then only update currently changed source
        Dim tab_control As TabControl = ver_device.tabcontrol
        Dim dgv As DataGridView = Nothing
        If tab_control Is Nothing Then Exit Sub
        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, subscriptiontype.src)
        Try
            If mode = True Then
                If ver_device.config.encoder = True Then
                    dgv = TryCast(tab_control.Controls("encoder").Controls(0).Controls(0), DataGridView)
                    Dim io_type As String = ""
                    For Each dgvr As DataGridViewRow In dgv.Rows
                        If dgvr.Index = row_index Then
                            For i = 2 To 9
                                If dgvr.Cells(i).Value <> "" Then
                                    io_type = dgvr.Cells(i).Value
                                    io_type = io_type.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                                    broadcastmessage("SRC ENC#" & dgvr.Cells(0).Value & " PSNM:" & Chr(34) & "Encoder" & dgvr.Cells(0).Value & Chr(34) & " RTPE:" & get_enabled_value(dgvr.Cells(1).Value) & " RTPA:" & Chr(34) & io_type & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & dgvr.Cells(0).Value & get_encoder_io(i) & Chr(34) & vbCrLf, ver_device.guid, subscriptiontype.src)
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
        If mode <> True Then

            Try
                dgv = TryCast(tab_control.Controls("sources").Controls(0).Controls(0), DataGridView)
                For Each dgvr As DataGridViewRow In dgv.Rows
                    broadcastmessage("SRC " & dgvr.Cells(0).Value & " PSNM:" & Chr(34) & dgvr.Cells(1).Value & Chr(34) & " RTPE:" & get_enabled_value(dgvr.Cells(2).Value) & " RTPA:" & Chr(34) & livewire_to_multicast(dgvr.Cells(3).Value, If(dgvr.Cells(7).Value Is Nothing OrElse Not dgvr.Cells(7).Value <> False, "From Source", "To Source")) & Chr(34) & " NCHN:" & get_channelcount_value(dgvr.Cells(4).Value) & " RTPP:" & get_streamtype_value(dgvr.Cells(5).Value) & " INGN:" & dgvr.Cells(6).Value & vbCrLf, ver_device.guid, subscriptiontype.src)
                Next
            Catch ex As Exception

            End Try
            Try
                If ver_device.config.encoder = True Then
                    dgv = TryCast(tab_control.Controls("encoder").Controls(0).Controls(0), DataGridView)
                    For Each dgvr As DataGridViewRow In dgv.Rows
                        broadcastmessage("SRC ENC#" & dgvr.Cells(0).Value & " PSNM:" & Chr(34) & dgvr.Cells(1).Value & Chr(34) & " RTPE:" & get_enabled_value(dgvr.Cells(2).Value) & " RTPA:" & Chr(34) & dgvr.Cells(3).Value & Chr(34) & vbCrLf, ver_device.guid, subscriptiontype.src)
                    Next
                End If
            Catch ex As Exception

            End Try
        End If
        broadcastmessage("END" & vbCrLf, ver_device.guid, subscriptiontype.src)
    End Sub
    Public Shared Sub SendDestinationsCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device, Optional ByVal mode As Boolean = False) ' if mode = true then only update currently changed source
        Dim tab_control As TabControl = ver_device.tabcontrol
        Dim dgv As DataGridView = Nothing
        If tab_control Is Nothing Then Exit Sub
        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, subscriptiontype.dst)
        Try
            If mode = True Then

                If ver_device.config.decoder = True Then
                    dgv = TryCast(tab_control.Controls("decoder").Controls(0).Controls(0), DataGridView)
                    For Each dgvr As DataGridViewRow In dgv.Rows
                        If dgvr.Index = row_index Then
                            If dgvr.Cells(2).Value <> "" Then
                                Dim dstpri As String = dgvr.Cells(2).Value
                                dstpri = dstpri.Replace("mcast://", "").Replace("udp://", "").Replace("tcp://", "")
                                broadcastmessage("DST DEC#" & dgvr.Cells(0).Value & " NAME:" & Chr(34) & "Decoder" & dgvr.Cells(0).Value & Chr(34) & " ADDR:" & Chr(34) & dstpri & Chr(34) & " IO:" & Chr(34) & "lwcp://DEC#" & dgvr.Cells(0).Value & ".A0" & Chr(34) & vbCrLf, ver_device.guid, subscriptiontype.dst)
                            End If
                            If dgvr.Cells(3).Value <> "" Then
                                Dim dstprib0 As String = dgvr.Cells(3).Value
                                dstprib0 = dstprib0.Replace("mcast://", "").Replace("udp://", "").Replace("tcp://", "")
                                broadcastmessage("DST DEC#" & dgvr.Cells(0).Value & ".B0" & " NAME:" & Chr(34) & "Decoder" & dgvr.Cells(0).Value & "B0" & Chr(34) & " ADDR:" & Chr(34) & dstprib0 & Chr(34) & " IO:" & Chr(34) & "lwcp://DEC#" & dgvr.Cells(0).Value & ".B0" & Chr(34) & vbCrLf, ver_device.guid, subscriptiontype.dst)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
        If mode <> True Then
            Try
                dgv = TryCast(tab_control.Controls("destinations").Controls(0).Controls(0), DataGridView)
                For Each dgvr As DataGridViewRow In dgv.Rows
                    broadcastmessage("DST " & dgvr.Cells(0).Value & " NAME:" & Chr(34) & dgvr.Cells(1).Value & Chr(34) & " ADDR:" & Chr(34) & livewire_to_multicast(split_multicast_dst(dgvr.Cells(2).Value), dgvr.Cells(3).Value) & split_dstname_dst(dgvr.Cells(2).Value) & Chr(34) & " OUGN:" & dgvr.Cells(4).Value & " NCHN:" & get_channelcount_value(dgvr.Cells(5).Value) & vbCrLf, ver_device.guid, subscriptiontype.dst)
                Next
            Catch ex As Exception

            End Try
            Try
                If ver_device.config.decoder = True Then
                    dgv = TryCast(tab_control.Controls("decoder").Controls(0).Controls(0), DataGridView)
                    For Each dgvr As DataGridViewRow In dgv.Rows
                        Dim dstpri As String = dgvr.Cells(2).Value & ""
                        dstpri = dstpri.Replace("mcast://", "").Replace("udp://", "").Replace("tcp://", "")
                        broadcastmessage("DST DEC#" & dgvr.Cells(0).Value & " NAME:" & Chr(34) & dgvr.Cells(1).Value & Chr(34) & " ADDR:" & Chr(34) & dstpri & Chr(34) & vbCrLf, ver_device.guid, subscriptiontype.dst)
                    Next
                End If
            Catch ex As Exception

            End Try
        End If
        broadcastmessage("END" & vbCrLf, ver_device.guid, subscriptiontype.dst)
    End Sub

    Public Function Process_Src_Message(ByVal msg As String) As Boolean
        Dim src_num, src_name, src_enabled, src_livewire, src_channels, src_streamtype, src_gain As String
        Dim changed As Boolean = False
        src_num = get_num(msg, "SRC")
        src_name = get_lwrpquotes(msg, "PSNM")
        src_name = src_name.Replace("""", "")
        src_enabled = get_ch_enabled(get_lwrpval(msg, "RTPE"))
        src_channels = CStr(channelcount(get_lwrpval(msg, "NCHN")))
        If src_channels = "Mono" And msg.Contains("RTPA") Then
            src_livewire = get_livewirenumber(get_lwrpval(msg, "RTPA"))
        ElseIf msg.Contains("RTPA") Then
            src_livewire = get_livewirenumber(get_lwrpquotes(msg, "RTPA"))
        Else
            src_livewire = ""
        End If
        src_streamtype = CStr(get_streamtype(get_lwrpval(msg, "RTPP")))
        src_gain = get_lwrpval(msg, "INGN")
        With Me
            If ver_device.tabcontrol Is Nothing Then
                Return False
            Else
                If Not .ver_device.config._hasVmix Or CInt(src_num) < 20 Or CInt(src_num) >= 265 And CInt(src_num) <= 268 Then
                    Dim dgv As DataGridView = TryCast(ver_device.tabcontrol.Controls("sources").Controls(0).Controls(0), DataGridView)
                    For Each dgvr As DataGridViewRow In dgv.Rows
                        If dgvr.Cells(0).Value = src_num Then
                            If .whologgedin Or ._clientIP.ToString().Contains("127.0.0.1") Then
                                If src_name IsNot "" Then
                                    InvokeDatagrid(dgv, dgvr.Index, 1, src_name)
                                    changed = True
                                End If
                                If src_enabled IsNot "" Then
                                    InvokeDatagrid(dgv, dgvr.Index, 2, src_enabled)
                                    changed = True
                                End If
                                If src_livewire IsNot "" Then
                                    InvokeDatagrid(dgv, dgvr.Index, 3, src_livewire)
                                    changed = True
                                End If
                                If src_channels IsNot "" Then
                                    InvokeDatagrid(dgv, dgvr.Index, 4, src_channels)
                                    changed = True
                                End If
                                If src_streamtype IsNot "" Then
                                    InvokeDatagrid(dgv, dgvr.Index, 5, src_streamtype)
                                    changed = True
                                End If
                                If src_gain IsNot "" Then
                                    InvokeDatagrid(dgv, dgvr.Index, 6, src_gain)
                                    changed = True
                                End If
                            End If
                        End If
                    Next
                Else
                    Dim vmix_num As String
                    Dim vmix_out As String
                    Dim vmix_type As String = ""
                    Dim txt_name As TextBox
                    Dim cmb_type As ComboBox
                    Dim txt_num As TextBox
                    vmix_num = get_vmix_from_src(src_num)
                    If vmix_num = "" Then
                        vmix_num = get_vmixsub_from_src(src_num)
                        If vmix_num <> "" Then
                            vmix_type = "sub"
                        ElseIf src_num = "68" Then
                            vmix_type = "main"
                        Else
                            vmix_num = get_vmode_from_src(src_num)
                            If vmix_num <> "" Then vmix_type = "vmode"
                        End If
                    Else
                        vmix_type = "vmix"
                    End If
                    If vmix_type = "vmix" Then
                        vmix_out = CStr(CDbl(src_num) - get_src_from_vmix(get_vmix_from_src(src_num)) + 1)
                        Dim vmix_panel As v_mix = TryCast(ver_device.tabcontrol.Controls("vmix" & vmix_num).Controls(0), v_mix)
                        If .whologgedin Or ._clientIP.ToString().Contains("127.0.0.1") Then
                            If src_name IsNot "" Then
                                txt_name = TryCast(vmix_panel.Controls("vmix" & vmix_out & "_outsrcnam"), TextBox)
                                InvokeControl(txt_name, "Text", src_name)
                                changed = True
                            End If
                            If src_livewire IsNot "" Then
                                txt_num = TryCast(vmix_panel.Controls("vmix" & vmix_out & "_outsrcnum"), TextBox)
                                InvokeControl(txt_num, "Text", src_livewire)
                                changed = True
                            End If
                            If src_streamtype IsNot "" Then
                                cmb_type = TryCast(vmix_panel.Controls("vmix" & vmix_out & "_outsrctype"), ComboBox)
                                InvokeControl(cmb_type, "SelectedItem", src_streamtype)
                                changed = True
                            End If
                        End If
                    ElseIf vmix_type = "sub" Then
                        Dim sub_panel As v_mix = TryCast(ver_device.tabcontrol.Controls("vmix" & vmix_num).Controls(0), v_mix)
                        If .whologgedin Or ._clientIP.ToString().Contains("127.0.0.1") Then
                            If src_name IsNot "" Then
                                txt_name = TryCast(sub_panel.Controls("vmix_sub_name"), TextBox)
                                InvokeControl(txt_name, "Text", src_name)
                                changed = True
                            End If
                            If src_livewire IsNot "" Then
                                txt_num = TryCast(sub_panel.Controls("vmix_sub_srcnum"), TextBox)
                                InvokeControl(txt_num, "Text", src_livewire)
                                changed = True
                            End If
                            If src_streamtype IsNot "" Then
                                cmb_type = TryCast(sub_panel.Controls("vmix_sub_outsrctype"), ComboBox)
                                InvokeControl(cmb_type, "SelectedItem", src_streamtype)
                                changed = True
                            End If
                        End If
                    ElseIf vmix_type = "main" Then
                        Dim main_panel As v_mix = TryCast(ver_device.tabcontrol.Controls("vmix" & 1).Controls(0), v_mix)
                        If .whologgedin Or ._clientIP.ToString().Contains("127.0.0.1") Then
                            If src_name IsNot "" Then
                                txt_name = TryCast(main_panel.Controls("vmixmain_outsrcnam"), TextBox)
                                InvokeControl(txt_name, "Text", src_name)
                                changed = True
                            End If
                            If src_livewire IsNot "" Then
                                txt_num = TryCast(main_panel.Controls("vmixmain_outsrcnum"), TextBox)
                                InvokeControl(txt_num, "Text", src_livewire)
                                changed = True
                            End If
                            If src_streamtype IsNot "" Then
                                cmb_type = TryCast(main_panel.Controls("vmixmain_outsrctype"), ComboBox)
                                InvokeControl(cmb_type, "SelectedItem", src_streamtype)
                                changed = True
                            End If
                            If src_enabled IsNot "" Then
                                If src_enabled.ToLower() = "disabled" Then
                                    cmb_type = TryCast(main_panel.Controls("vmixmain_outsrctype"), ComboBox)
                                    InvokeControl(cmb_type, "SelectedItem", "Disabled")
                                    changed = True
                                Else
                                    cmb_type = TryCast(main_panel.Controls("vmixmain_outsrctype"), ComboBox)
                                    InvokeControl(cmb_type, "SelectedItem", "Standard")
                                    changed = True
                                End If
                            End If
                        End If
                    ElseIf vmix_type = "vmode" Then
                        Dim vmode_dgv As DataGridView = TryCast(ver_device.tabcontrol.Controls("vmode").Controls(0).Controls(0), DataGridView)
                        For Each vmode_row As DataGridViewRow In vmode_dgv.Rows
                            If vmode_row.Cells(0).Value = src_num Then
                                If .whologgedin Or ._clientIP.ToString().Contains("127.0.0.1") Then
                                    changed = True
                                    If src_name <> "" Then
                                        InvokeDatagrid(vmode_dgv, vmode_row.Index, 8, src_name)
                                    End If
                                    If src_livewire <> "" Then
                                        InvokeDatagrid(vmode_dgv, vmode_row.Index, 9, src_livewire)
                                    End If
                                    changed = True
                                    If src_streamtype <> "" Then
                                        InvokeDatagrid(vmode_dgv, vmode_row.Index, 10, src_streamtype)
                                    End If
                                    changed = True
                                End If
                            End If
                        Next
                    End If
                End If
                If changed Then
                    Return True
                Else
                    Return False
                End If
            End If
        End With
    End Function

End Class
