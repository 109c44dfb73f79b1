' Turns the rows of a device's configuration grids into line-based text commands. SendDestinations
' sends one framed block over this client's connection: BEGIN, then DST lines for general
' destinations, mixer inputs, VMode inputs, encoder inputs and decoders, then END. The shared
' Send…Broadcast methods each rebuild the message for a single changed row and hand it to
' broadcastmessage with the device guid and a subscription type. process_pdm_control forwards a
' GPO event to each panel with a matching IP. Option Compare Text makes the = and <> string tests
' below case-insensitive.
Option Compare Text

Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Management

Partial Public Class TCP_Client



    ''send all subscriptions for livewire device
    Public Sub SendDestinations()
        ' Without a tab control there are no grids to read, so nothing is sent, not even the
        ' BEGIN/END frame.
        Dim tabControl1 As TabControl = ver_device.tabcontrol
        If tabControl1 Is Nothing Then
            Exit Sub
        End If

        'if hardware type is can be used as a failover source, send all destinations needed from a  source
        'first, engine applications like axia srr are not yet supported.  So skip the engine types.
        SendMessage("BEGIN" & vbNewLine)
        ' Any failure here, such as a missing tab or a failed cast, is swallowed so the later
        ' sections and the closing END are still sent.
        Try
            If Not ver_device.config.vmix = Device.vmix_type.engine Then
                ' The grid is taken as the first child of the first child of the named tab page.
                ' The same path is used for every grid in this file.
                Dim dstgrid As DataGridView = CType(tabControl1.Controls("destinations").Controls(0).Controls.Item(0), DataGridView)
                For Each row As DataGridViewRow In dstgrid.Rows
                    ' Cell 2 is split into a multicast part, converted together with cell 3, and a
                    ' name part that is appended directly after the address inside the quotes.
                    SendMessage("DST " & row.Cells(0).Value & " NAME:" & """" & row.Cells(1).Value & """" & " ADDR:" & """" & get_utils.livewire_to_multicast(get_utils.split_multicast_dst(row.Cells(2).Value), row.Cells(3).Value) & get_utils.split_dstname_dst(row.Cells(2).Value) & """" & " OUGN:" & row.Cells(4).Value & " NCHN:" & get_utils.get_channelcount_value(row.Cells(5).Value) & vbNewLine)
                Next
            End If
        Catch ex As Exception

        End Try
        Dim destinationcounter As Integer = 64
        'send vmix pipes for this device
        For Each vmix In get_utils.get_vmixers(tabControl1)
            ' Each mixer found on the tab control gets five input buses, numbered 1 to 5.
            For buscounter = 1 To 5
                If ver_device.config.vmix = Device.vmix_type.engine Then
                    ' The base destination number comes from the mixer number in the control's
                    ' name, with the bus offset (buscounter - 1) added. Engine devices and other
                    ' devices use different lookups.
                    destinationcounter = get_utils.get_dst_from_vmix(vmix.Name.Replace("vmix", "")) + (buscounter - 1).ToString
                Else
                    destinationcounter = get_utils.get_dst_from_vmixiport(vmix.Name.Replace("vmix", "")) + (buscounter - 1).ToString
                End If

                ' Bus controls are found by name, such as "vmix3_instream" for bus 3.
                Dim instream As String = CType(vmix.Controls("vmix" & buscounter.ToString & "_instream"), ComboBox).SelectedItem
                Dim srcname As TextBox = CType(vmix.Controls("vmix" & buscounter.ToString & "_srcname"), TextBox)
                Dim srcnum As TextBox = CType(vmix.Controls("vmix" & buscounter.ToString & "_srcnum"), TextBox)
                Dim lw_srcname As String = """VMIX " & vmix.Name.Replace("vmix", "") & " in " & buscounter & """"
                Dim lw_srcnum As String = srcnum.Text
                Dim lw_srcdetails As String = srcname.Text
                ' A non-empty source name is wrapped in angle brackets and appended after the
                ' multicast address. An empty one adds nothing.
                If lw_srcdetails <> "" Then lw_srcdetails = " <" & lw_srcdetails & ">"
                SendMessage("DST " & destinationcounter & " NAME:" & lw_srcname & " INGN:0 ADDR:" & """" & get_utils.livewire_to_multicast(lw_srcnum, instream) & lw_srcdetails & """" & " NCHN:2 IO:" & """" & "lwcp://VMIX.SUB#" & vmix.Name.Replace("vmix", "") & ".FADER_IN#" & buscounter.ToString & """" & vbNewLine)
                destinationcounter = destinationcounter + 1
            Next

        Next
        Try
            If ver_device.config.vmode = True Then
                ' VMode rows supply the destination number in cell 1, the name in cell 2, and the
                ' inputs to livewire_to_multicast in cells 5 and 6.
                Dim dstgrid As DataGridView = CType(tabControl1.Controls("vmode").Controls(0).Controls.Item(0), DataGridView)
                For Each row As DataGridViewRow In dstgrid.Rows
                    SendMessage("DST " & row.Cells(1).Value & " NAME:" & """" & "VMode " & row.Cells(2).Value & """" & " INGN:0" & " ADDR:" & """" & get_utils.livewire_to_multicast(row.Cells(5).Value, row.Cells(6).Value) & """" & " NCHN:2" & " IO:" & """" & "lwcp://VMODE#" & row.Cells(2).Value & ".IN" & """" & vbNewLine)
                Next
            End If
        Catch ex As Exception

        End Try

        Try
            If ver_device.config.encoder = True Then
                ' The encoder section reads the same destinations grid as the first section but
                ' builds a different DST form. It uses cell 0 both as the destination number and
                ' as the ENC# index.
                For Each row As DataGridViewRow In CType(tabControl1.Controls("destinations").Controls(0).Controls.Item(0), DataGridView).Rows
                    SendMessage("DST " & row.Cells(0).Value & " NAME:" & """" & row.Cells(1).Value & """" & " INGN:0" & " ADDR:" & """" & get_utils.livewire_to_multicast(row.Cells(2).Value, row.Cells(3).Value) & """" & " NCHN:2" & " IO:" & """" & "lwcp://ENC#" & row.Cells(0).Value & ".LW_IN" & """" & vbNewLine)
                Next
            End If
        Catch ex As Exception

        End Try

        Try
            If ver_device.config.decoder = True Then
                Dim tempgrid As DataGridView = CType(tabControl1.Controls("decoder").Controls(0).Controls.Item(0), DataGridView)
                For Each decoderrow As DataGridViewRow In tempgrid.Rows
                    ' Only rows whose state cell reads "Enabled" produce output, compared
                    ' case-insensitively.
                    If decoderrow.Cells(1).Value = "Enabled" Then
                        ' Columns 2 and 3 each hold an address, so an enabled row can send up to
                        ' two DST lines, both labelled DEC# with the row's cell 0.
                        For col = 2 To 3
                            If decoderrow.Cells(col).Value <> "" And decoderrow.Cells(1).Value = "Enabled" Then
                                Dim newip As String = decoderrow.Cells(col).Value.Replace("mcast://", "").Replace("udp://", "").Replace("tcp://", "")
                                SendMessage("DST DEC#" & decoderrow.Cells(0).Value & " NAME:" & """" & "Decoder" & decoderrow.Cells(0).Value & """" & " ADDR:" & """" & newip & """" & " IO:" & """" & "lwcp://DEC#" & decoderrow.Cells(0).Value & ".A0" & """" & vbNewLine)
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        ' END closes the block opened by BEGIN and is reached even when sections above failed.
        SendMessage("END" & vbNewLine)
    End Sub

    Public Shared Sub SendMeterCellBroadcast(row_index As Integer, col_index As Integer, ver_device As Device)
        Dim tabControl1 As TabControl = ver_device.tabcontrol
        If tabControl1 Is Nothing Then
            Exit Sub
        End If
        Dim dg As DataGridView = CType(tabControl1.Controls("metercheck").Controls(0).Controls.Item(0), DataGridView)
        ' An edit to either flag column (8 = clip, 9 = low) re-sends both flags for both channels,
        ' four messages in total.
        If col_index = 8 Or col_index = 9 Then
            Dim chkCell As DataGridViewCheckBoxCell = dg.Rows(row_index).Cells(8)
            ' A cell that is not True, including an empty one, produces the NO-CLIP form.
            If chkCell.Value = True Then
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".L CLIP" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".R CLIP" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
            Else
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".L NO-CLIP" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".R NO-CLIP" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
            End If
            ' The same variable is reused for the low-level flag in column 9.
            chkCell = dg.Rows(row_index).Cells(9)
            If chkCell.Value = True Then
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".L LOW" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".R LOW" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
            Else
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".L NO-LOW" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
                broadcastmessage("LVL " & dg.Rows(row_index).Cells(0).Value & ".R NO-LOW" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.meter)
            End If

        End If

    End Sub

    Public Shared Sub SendCFGGPOBroadcast(row_index As Integer, ver_device As Device)
        Dim tabControl1 As TabControl = ver_device.tabcontrol
        If tabControl1 Is Nothing Then
            Exit Sub
        End If
        ' Rows are scanned until the one at row_index is found. If the index matches no row,
        ' nothing is broadcast.
        For Each row As DataGridViewRow In CType(tabControl1.Controls("gpo").Controls(0).Controls.Item(0), DataGridView).Rows
            If row.Index = row_index Then
                ' An empty name cell, or one holding Nothing, which VB compares equal to "",
                ' leaves out the NAME: field.
                If row.Cells(11).Value = "" Then
                    broadcastmessage("CFG GPO " & row.Cells(0).Value & " SRCA:" & """" & row.Cells(12).Value & """" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.cfggpo)
                Else
                    broadcastmessage("CFG GPO " & row.Cells(0).Value & " SRCA:" & """" & row.Cells(12).Value & """" & " NAME:" & """" & row.Cells(11).Value & """" & vbNewLine, ver_device.guid, get_utils.subscriptiontype.cfggpo)
                End If
                Exit For
            End If
        Next

    End Sub

    Public Shared Sub SendGPICellBroadcast(row_index As Integer, ver_device As Device)
        Dim tabControl1 As TabControl = ver_device.tabcontrol
        If tabControl1 Is Nothing Then Exit Sub
        For Each row As DataGridViewRow In CType(tabControl1.Controls("gpi").Controls(0).Controls.Item(0), DataGridView).Rows
            If row.Index = row_index Then
                ' Cells 1, 3, 5, 7 and 9 are joined with no separator after the port number in
                ' cell 0, giving one state string for the port.
                broadcastmessage("GPI " & row.Cells(0).Value & " " & row.Cells(1).Value & row.Cells(3).Value & row.Cells(5).Value & row.Cells(7).Value & row.Cells(9).Value & vbNewLine, ver_device.guid, get_utils.subscriptiontype.gpi)
                Exit For
            End If
        Next
    End Sub
    Public Shared Sub SendGPOCellBroadcast(row_index As Integer, ver_device As Device)
        Dim tabControl1 As TabControl = ver_device.tabcontrol
        If tabControl1 Is Nothing Then Exit Sub
        For Each row As DataGridViewRow In CType(tabControl1.Controls("gpo").Controls(0).Controls.Item(0), DataGridView).Rows
            If row.Index = row_index Then
                ' Same layout as the GPI message, but read from the gpo grid and sent under the
                ' gpo subscription type.
                broadcastmessage("GPO " & row.Cells(0).Value & " " & row.Cells(1).Value & row.Cells(3).Value & row.Cells(5).Value & row.Cells(7).Value & row.Cells(9).Value & vbNewLine, ver_device.guid, get_utils.subscriptiontype.gpo)
                Exit For
            End If
        Next
    End Sub


#Region "pdm control"

    ''' <summary>
    ''' Every panel whose ip equals the given ip receives the event, so duplicate entries each
    ''' process it. value defaults to an empty string.
    ''' </summary>
    Public Shared Sub process_pdm_control(pin As Integer, port As String, ip As String, Optional value As String = "")
        'loop each master device and handle the keyphresses.
        For Each pdm_panel In MainForm.f.pdms
            If pdm_panel.ip = ip Then
                pdm_panel.process_gpo_message(pin, port, value)
            End If
        Next

    End Sub

#End Region


    Public Shared Sub SendStreamCellBroadcast(row_index As Integer, ver_device As Device)
        Dim tabControl1 As TabControl = ver_device.tabcontrol
        If tabControl1 Is Nothing Then Exit Sub
        ' Cell 0 gives the destination and cell 1 its stream status, broadcast as a STAT DST line
        ' under the stream subscription.
        Dim tempgrid As DataGridView = CType(tabControl1.Controls("streamcheck").Controls(0).Controls.Item(0), DataGridView)
        For Each row As DataGridViewRow In tempgrid.Rows
            If row.Index = row_index Then
                broadcastmessage("STAT DST " & row.Cells(0).Value & " STREAM:" & row.Cells(1).Value & vbNewLine, ver_device.guid, get_utils.subscriptiontype.stream)
                Exit For
            End If
        Next

    End Sub

End Class
