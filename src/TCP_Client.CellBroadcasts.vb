' Turns rows of a device's settings grids into line-based text messages and hands each line to
' broadcastmessage with the device guid and a subscription type. Every method first reads the
' device's tab control and exits silently if it is Nothing. It then takes the grid nested as the
' first child of the first child of a named tab page. The configuration senders wrap their output
' in BEGIN and END lines, while meter updates are sent unframed. Option Compare Text makes the
' channel match in Send_Meter_Updates case-insensitive.
Option Compare Text

Partial Public Class TCP_Client

    ''' <summary>
    ''' Every row whose first cell equals channel produces four LVL lines: the clip state for the .L
    ''' and .R sides, then the low state. For example, channel "3" with cell 8 True and cell 9 False
    ''' sends "LVL 3.L CLIP", "LVL 3.R CLIP", "LVL 3.L NO-LOW" and "LVL 3.R NO-LOW". The loop keeps
    ''' going after a match, so duplicate channel rows each send their own set.
    ''' </summary>
    Public Shared Sub Send_Meter_Updates(ByVal channel As String, ByVal ver_device As Device)
        Dim tabcontrol As TabControl = ver_device.tabcontrol

        If tabcontrol Is Nothing Then Exit Sub

        ' The meter grid lives on the page keyed "metercheck", two container levels down.
        Dim dgv As DataGridView = TryCast(tabcontrol.Controls("metercheck").Controls.Item(0).Controls.Item(0), DataGridView)
        For Each row As DataGridViewRow In dgv.Rows
            If row.Cells(0).Value = channel Then
                ' Cells 8 and 9 are converted to Boolean on assignment and drive the CLIP and LOW
                ' choices below.
                Dim send_clip As Boolean = dgv.Rows.Item(row.Index).Cells(8).Value
                Dim send_low As Boolean = dgv.Rows.Item(row.Index).Cells(9).Value

                If send_clip = True Then
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".L CLIP" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".R CLIP" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                Else
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".L NO-CLIP" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".R NO-CLIP" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                End If

                If send_low = True Then
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".L LOW" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".R LOW" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                Else
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".L NO-LOW" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                    broadcastmessage("LVL " & dgv.Rows.Item(row.Index).Cells(0).Value & ".R NO-LOW" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.meter)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sends one SRC line for every row of the encoder grid, between BEGIN and END, whatever
    ''' row_index holds.
    ''' </summary>
    Public Shared Sub SendEncoderCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device)
        Dim tabcontrol As TabControl = ver_device.tabcontrol

        If tabcontrol Is Nothing Then Exit Sub

        Dim dgv As DataGridView = TryCast(tabcontrol.Controls("encoder").Controls.Item(0).Controls.Item(0), DataGridView)
        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.enc)

        For Each row As DataGridViewRow In dgv.Rows
            ' The quadruple quote inserts one double-quote character, so the name and the address
            ' appear quoted. Cell 2 is passed through get_enabled_value, and cell 3 through
            ' livewire_to_multicast with "From Source".
            broadcastmessage("SRC ENC#" & row.Cells.Item(0).Value & " PSNM:" & """" & row.Cells.Item(1).Value & """" & " RTPE:" & get_utils.get_enabled_value(row.Cells.Item(2).Value) & " RTPA:" & """" & get_utils.livewire_to_multicast(row.Cells.Item(3).Value, "From Source") & """" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.enc)
        Next

        broadcastmessage("END" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.enc)
    End Sub
    ''' <summary>
    ''' Only the row whose index equals row_index is sent. If no row matches, the BEGIN and END
    ''' lines still go out with nothing between them.
    ''' </summary>
    Public Shared Sub SendCFGENCCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device)
        Dim tabcontrol As TabControl = ver_device.tabcontrol

        If tabcontrol Is Nothing Then Exit Sub

        Dim dgv As DataGridView = TryCast(tabcontrol.Controls("encoder").Controls.Item(0).Controls.Item(0), DataGridView)
        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfgenc)

        For Each row As DataGridViewRow In dgv.Rows
            If row.Index = row_index Then
                ' Cells 2 to 9 fill four A/B destination pairs in order: 2 and 3 become DSTA0 and
                ' DSTB0, and so on up to 8 and 9 as DSTA3 and DSTB3. The result of
                ' get_enabled_value is trimmed before it is sent.
                broadcastmessage("CFG ENC#" & row.Cells(0).Value & " ENAB:" & get_utils.get_enabled_value(row.Cells(1).Value).Trim & " DSTA0:" & """" & row.Cells(2).Value & """" & " DSTB0:" & """" & row.Cells(3).Value & """" & " DSTA1:" & """" & row.Cells(4).Value & """" & " DSTB1:" & """" & row.Cells(5).Value & """" & " DSTA2:" & """" & row.Cells(6).Value & """" & " DSTB2:" & """" & row.Cells(7).Value & """" & " DSTA3:" & """" & row.Cells(8).Value & """" & " DSTB3:" & """" & row.Cells(9).Value & """" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfgenc)
                ' Stops at the first matching row, so at most one CFG line is sent.
                Exit For
            End If
        Next

        broadcastmessage("END" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfgenc)
    End Sub

    ''' <summary>
    ''' Same row selection as the encoder config, but reads the "decoder" page and sends a single
    ''' destination pair from cells 2 and 3.
    ''' </summary>
    Public Shared Sub SendCFGDECCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device)
        Dim tabcontrol As TabControl = ver_device.tabcontrol
        Dim success As Boolean = False

        If tabcontrol Is Nothing Then Exit Sub

        Dim dgv As DataGridView = TryCast(tabcontrol.Controls("decoder").Controls.Item(0).Controls.Item(0), DataGridView)
        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfgdec)

        For Each row As DataGridViewRow In dgv.Rows
            If row.Index = row_index Then
                broadcastmessage("CFG DEC#" & row.Cells(0).Value & " ENAB:" & get_utils.get_enabled_value(row.Cells(1).Value).Trim & " DSTA0:" & """" & row.Cells(2).Value & """" & " DSTB0:" & """" & row.Cells(3).Value & """" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfgdec)
                Exit For
            End If
        Next

        broadcastmessage("END" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfgdec)
    End Sub
    ''' <summary>
    ''' Sends only the GPIO row number and its trimmed enabled value for the matching row.
    ''' </summary>
    Public Shared Sub SendCFGGPIOCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device)
        Dim tabcontrol As TabControl = ver_device.tabcontrol

        If tabcontrol Is Nothing Then Exit Sub

        Dim dgv As DataGridView = TryCast(tabcontrol.Controls("gpio").Controls.Item(0).Controls.Item(0), DataGridView)
        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfggpio)

        For Each row As DataGridViewRow In dgv.Rows
            If row.Index = row_index Then
                broadcastmessage("CFG GPIO#" & row.Cells(0).Value & " ENAB:" & get_utils.get_enabled_value(row.Cells(1).Value).Trim & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfggpio)
                Exit For
            End If
        Next

        broadcastmessage("END" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.cfggpio)
    End Sub

    ''' <summary>
    ''' Sends one TZD line for the matching row of the "tzd" grid, with store and offset quoted.
    ''' </summary>
    Public Shared Sub SendTZDCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device)
        Dim tabcontrol As TabControl = ver_device.tabcontrol

        If tabcontrol Is Nothing Then Exit Sub

        Dim dgv As DataGridView = TryCast(tabcontrol.Controls("tzd").Controls.Item(0).Controls.Item(0), DataGridView)
        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.tzd)

        For Each row As DataGridViewRow In dgv.Rows
            If row.Index = row_index Then
                ' Cells 4 to 7 give encoding, sample rate, bit rate and channel count, with the
                ' count passed through get_channelcount_value. The READ_ONLY field is a fixed
                ' quoted list naming those four keys.
                broadcastmessage("TZD " & row.Cells(0).Value & " ENAB:" & get_utils.get_enabled_value(row.Cells(1).Value).Trim & " STORE:" & """" & row.Cells(2).Value & """" & " OFFSET:" & """" & row.Cells(3).Value & """" & " ENCODING:" & row.Cells(4).Value & " SMPRATE:" & row.Cells(5).Value & " BITRATE:" & row.Cells(6).Value & " NCHN:" & get_utils.get_channelcount_value(row.Cells(7).Value) & " READ_ONLY:" & """" & "ENCODING, SMPRATE, BITRATE, NCHN" & """" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.tzd)
                Exit For
            End If
        Next

        broadcastmessage("END" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.tzd)
    End Sub

    ''' <summary>
    ''' Builds an ENCODER line from the same "tzd" grid and the same cells 4 to 7 as
    ''' SendTZDCellBroadcast, and marks only SMPRATE as read-only.
    ''' </summary>
    Public Shared Sub SendENCCellBroadcast(ByVal row_index As Integer, ByVal ver_device As Device)
        Dim tabcontrol As TabControl = ver_device.tabcontrol

        If tabcontrol Is Nothing Then Exit Sub

        broadcastmessage("BEGIN" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.enc)

        ' Any exception while locating or reading the grid is caught here. Control then falls
        ' through to the END line, so a BEGIN is always followed by an END.
        Try
            Dim dgv As DataGridView = TryCast(tabcontrol.Controls("tzd").Controls.Item(0).Controls.Item(0), DataGridView)

            For Each row As DataGridViewRow In dgv.Rows
                If row.Index = row_index Then
                    broadcastmessage("ENCODER " & row.Cells(0).Value & "  ENCODING:" & row.Cells(4).Value & " SMPRATE:" & row.Cells(5).Value & " BITRATE:" & row.Cells(6).Value & " NCHN:" & get_utils.get_channelcount_value(row.Cells(7).Value) & " READ_ONLY:" & """" & "SMPRATE" & """" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.enc)
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        ' The END line goes out even when no row matched or the lookup failed.
        broadcastmessage("END" & vbCrLf, ver_device.guid, get_utils.subscriptiontype.enc)
    End Sub

End Class
