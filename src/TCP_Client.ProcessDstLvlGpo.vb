Option Compare Text

Partial Public Class TCP_Client

    ''' <summary>
    ''' Meter, GPI, GPO and CFG GPO lines go only to clients that subscribed to them (LVL, ADD GPI,
    ''' ADD GPO, CFG GPO); every other type reaches every client of the device.
    ''' </summary>
    Public Shared Function getsubscription(client As TCP_Client, type As get_utils.subscriptiontype) As Boolean
        Select Case type
            Case subscriptiontype.meter
                Return client.subscribedmeter
            Case subscriptiontype.gpi
                Return client.subscribedgpi
            Case subscriptiontype.gpo
                Return client.subscribedgpo
            Case subscriptiontype.cfggpo
                Return client.subscribedcfggpo
            Case Else
                Return True
        End Select
    End Function

    Public Function Process_Dst_Message(msg As String) As Boolean
        If whologgedin Or _clientIP.ToString.Contains("127.0.0.1") Then
            Return get_device_config.Process_Dst_Message(msg, ver_device)
        End If
        Return False
    End Function

    ''' <summary>
    ''' DST DEC#n ADDR:"ip" writes the decoder's DSTA0 column, DST DEC#n.B0 its DSTB0 column.
    ''' </summary>
    Public Function Process_DstDec_Message(msg As String) As Boolean
        Dim decnumber As String = get_utils.get_lwrphash(msg, "DEC")
        Dim address As String = get_utils.get_lwrpquotes(msg, "ADDR").Replace("""", "")
        Dim column As Integer = 2
        If msg.Contains("DEC#" & decnumber & ".B0") Then
            column = 3
        End If

        If ver_device.tabcontrol Is Nothing Then
            Return False
        End If
        Dim datagridDec As DataGridView = TryCast(ver_device.tabcontrol.Controls.Item("decoder").Controls(0).Controls(0), DataGridView)
        For Each row As DataGridViewRow In datagridDec.Rows
            If row.Cells(0).Value = decnumber Then
                If (whologgedin Or _clientIP.ToString.Contains("127.0.0.1")) And address <> "" Then
                    InvokeDatagrid(datagridDec, row.Index, column, address)
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' LVL channel: answers with the channel's clip and low states through Send_Meter_Updates.
    ''' The channel name may hold a space ("ICH 5"), so the row is matched on the text after "LVL ".
    ''' </summary>
    Public Function Process_Lvl_Message(msg As String) As Boolean
        Dim channel As String = msg.Replace(vbCr, "").Replace(vbLf, "").Trim
        channel = Mid(channel, 5)

        If ver_device.tabcontrol Is Nothing Then
            Return False
        End If
        Dim meter_dgrid As DataGridView = TryCast(ver_device.tabcontrol.Controls("metercheck").Controls(0).Controls(0), DataGridView)
        For Each row As DataGridViewRow In meter_dgrid.Rows
            If row.Cells(0).Value <> "" And (channel = row.Cells(0).Value Or channel.StartsWith(row.Cells(0).Value & " ")) Then
                Send_Meter_Updates(row.Cells(0).Value, ver_device)
                Return True
            End If
        Next
        Return False
    End Function

    Public Function Process_Gpo_Message(msg As String) As Boolean
        Return Process_Gpi_Message(msg, "GPO")
    End Function

End Class
