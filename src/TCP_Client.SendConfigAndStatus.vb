' Answers a connected peer with configuration and status read from grids and panel controls on the
' device's tab control, sending each reply line through SendMessage ending in CR-LF. The encoder,
' decoder and meter senders either send every row or pick rows by a key taken from the request.
' Every multi-row reply except a single-meter reply is wrapped in BEGIN and END lines. Each sender
' does nothing when ver_device has no tab control, and finds its grid by tab name, then the first
' child of the first child. Under Option Compare Text, the = comparisons on strings and cell
' values ignore case.
Option Compare Text

Imports VirtualDeviceManager.Device
Imports System.Text
Imports Newtonsoft.Json
Imports System.Net.Sockets

Partial Public Class TCP_Client

#Region "AsyncTCP Config"

#Region "Encoder Configuration"
    ''' <summary>
    ''' Sends encoder configuration rows, either all of them or only those whose first cell matches
    ''' the encoder key named in the request.
    ''' </summary>
    Public Sub SendCFGENC(msg As String)
        Dim enc As String = ""
        ' String.Contains is a .NET method and ignores Option Compare Text, so only an upper-case
        ' "ENC#" marker selects a single encoder; any other request falls through to the send-all
        ' branch.
        If msg.Contains("ENC#") Then
            enc = get_utils.get_lwrphash(msg, "ENC")
        Else
            enc = ""
        End If

        With ver_device
            ' Returning here sends nothing at all, not even BEGIN and END.
            If .tabcontrol Is Nothing Then
                Exit Sub
            End If

            Dim encoder_dgrid As DataGridView = TryCast(.tabcontrol.Controls("encoder").Controls(0).Controls(0), DataGridView)

            ' An empty key means the request named no encoder, so every row is reported.
            If enc = "" Then
                Me.SendMessage("BEGIN" & Chr(13) & Chr(10))
                For Each Row As DataGridViewRow In encoder_dgrid.Rows
                    ' Columns run in a fixed order: id, enable flag, then A/B destination pairs 0
                    ' to 3, each destination quoted. For example, a row with id 2 and first
                    ' destination x gives a line that starts CFG ENC#2 ENAB:… DSTA0:"x".
                    Me.SendMessage("CFG ENC#" & Row.Cells(0).Value & " " & _
                                   "ENAB:" & get_utils.get_enabled_value(Row.Cells(1).Value).Trim & " " & _
                                   "DSTA0:" & Chr(34) & Row.Cells(2).Value & Chr(34) & " " & _
                                   "DSTB0:" & Chr(34) & Row.Cells(3).Value & Chr(34) & " " & _
                                   "DSTA1:" & Chr(34) & Row.Cells(4).Value & Chr(34) & " " & _
                                   "DSTB1:" & Chr(34) & Row.Cells(5).Value & Chr(34) & " " & _
                                   "DSTA2:" & Chr(34) & Row.Cells(6).Value & Chr(34) & " " & _
                                   "DSTB2:" & Chr(34) & Row.Cells(7).Value & Chr(34) & " " & _
                                   "DSTA3:" & Chr(34) & Row.Cells(8).Value & Chr(34) & " " & _
                                   "DSTB3:" & Chr(34) & Row.Cells(9).Value & Chr(34) & Chr(13) & Chr(10))
                Next
                Me.SendMessage("END" & Chr(13) & Chr(10))
            Else
                Me.SendMessage("BEGIN" & Chr(13) & Chr(10))
                For Each Row As DataGridViewRow In encoder_dgrid.Rows
                    ' The match ignores case. Rows with the same id are all sent. If no row
                    ' matches, the peer still gets BEGIN followed straight by END.
                    If Row.Cells(0).Value = enc Then
                        Me.SendMessage("CFG ENC#" & Row.Cells(0).Value & " " & _
                                       "ENAB:" & get_utils.get_enabled_value(Row.Cells(1).Value).Trim & " " & _
                                       "DSTA0:" & Chr(34) & Row.Cells(2).Value & Chr(34) & " " & _
                                       "DSTB0:" & Chr(34) & Row.Cells(3).Value & Chr(34) & " " & _
                                       "DSTA1:" & Chr(34) & Row.Cells(4).Value & Chr(34) & " " & _
                                       "DSTB1:" & Chr(34) & Row.Cells(5).Value & Chr(34) & " " & _
                                       "DSTA2:" & Chr(34) & Row.Cells(6).Value & Chr(34) & " " & _
                                       "DSTB2:" & Chr(34) & Row.Cells(7).Value & Chr(34) & " " & _
                                       "DSTA3:" & Chr(34) & Row.Cells(8).Value & Chr(34) & " " & _
                                       "DSTB3:" & Chr(34) & Row.Cells(9).Value & Chr(34) & Chr(13) & Chr(10))
                    End If
                Next
                Me.SendMessage("END" & Chr(13) & Chr(10))
            End If
        End With
    End Sub
#End Region

#Region "Decoder Configuration"
    ''' <summary>
    ''' Same request handling as the encoder sender, but the decoder grid has only the id, the
    ''' enable flag and one A/B destination pair.
    ''' </summary>
    Public Sub SendCFGDEC(msg As String)
        Dim dec As String = ""
        If msg.Contains("DEC#") Then
            dec = get_utils.get_lwrphash(msg, "DEC")
        Else
            dec = ""
        End If

        With ver_device
            If .tabcontrol Is Nothing Then
                Exit Sub
            End If

            If dec = "" Then
                Me.SendMessage("BEGIN" & Chr(13) & Chr(10))
                ' The grid is looked up again on each branch instead of being held in a variable,
                ' but it sits at the same place in the decoder tab.
                For Each Row As DataGridViewRow In TryCast(.tabcontrol.Controls("decoder").Controls(0).Controls(0), DataGridView).Rows
                    Me.SendMessage("CFG DEC#" & Row.Cells(0).Value & " " & _
                                    "ENAB:" & get_utils.get_enabled_value(Row.Cells(1).Value).Trim & " " & _
                                    "DSTA0:" & Chr(34) & Row.Cells(2).Value & Chr(34) & " " & _
                                    "DSTB0:" & Chr(34) & Row.Cells(3).Value & Chr(34) & Chr(13) & Chr(10))
                Next
                Me.SendMessage("END" & Chr(13) & Chr(10))
            Else
                Me.SendMessage("BEGIN" & Chr(13) & Chr(10))
                For Each Row As DataGridViewRow In TryCast(.tabcontrol.Controls("decoder").Controls(0).Controls(0), DataGridView).Rows
                    ' The key is compared without regard to case. When nothing matches, the reply
                    ' is an empty BEGIN/END block.
                    If Row.Cells(0).Value = dec Then
                        Me.SendMessage("CFG DEC#" & Row.Cells(0).Value & " " & _
                                    "ENAB:" & get_utils.get_enabled_value(Row.Cells(1).Value).Trim & " " & _
                                    "DSTA0:" & Chr(34) & Row.Cells(2).Value & Chr(34) & " " & _
                                    "DSTB0:" & Chr(34) & Row.Cells(3).Value & Chr(34) & Chr(13) & Chr(10))
                    End If
                Next
                Me.SendMessage("END" & Chr(13) & Chr(10))
            End If
        End With
    End Sub
#End Region

#Region "Streamcheck Configuration"
    ''' <summary>
    ''' Reports the stream state of every destination row, with no way to pick a single one.
    ''' </summary>
    Public Sub SendStreamCheck()
        With ver_device
            If .tabcontrol Is Nothing Then
                Exit Sub
            End If

            Dim stream_dgrid As DataGridView = TryCast(.tabcontrol.Controls("streamcheck").Controls(0).Controls(0), DataGridView)
            Me.SendMessage("BEGIN" & Chr(13) & Chr(10))
            For Each Row As DataGridViewRow In stream_dgrid.Rows
                ' A row holding dst1 and 1 produces STAT DST dst1 STREAM:1. The name is not
                ' quoted, so spaces in it go out as they are.
                Me.SendMessage("STAT DST " & Row.Cells(0).Value & " STREAM:" & Row.Cells(1).Value & Chr(13) & Chr(10))
            Next
            Me.SendMessage("END" & Chr(13) & Chr(10))
        End With
    End Sub
#End Region

#Region "FPStat Configuration"
    ''' <summary>
    ''' Sends the front-panel state as a single FPSTAT line with no BEGIN/END wrapper.
    ''' </summary>
    Public Sub SendFPStat()
        With ver_device
            If .tabcontrol Is Nothing Then
                Exit Sub
            End If

            Dim fp As device_info_tab = TryCast(.tabcontrol.Controls("devpanel").Controls(0), device_info_tab)
            ' Each combo box choice is converted by get_fpstat_value. The sync name goes out
            ' quoted and the temperature as the up-down value. LWNET is always sent as 1, whatever
            ' the panel shows.
            Me.SendMessage("FPSTAT MASTER:" + get_utils.get_fpstat_value(fp.master_box.SelectedItem.ToString) +
                           " SYNC:" + Chr(34) + fp.sync_name.Text.ToString + Chr(34) +
                           " LWACT:" + get_utils.get_fpstat_value(fp.lwact_box.SelectedItem.ToString) +
                           " TEMP:" + fp.temp_updown.Value.ToString +
                           " PSU:" + get_utils.get_fpstat_value(fp.psu_box.SelectedItem.ToString) +
                           " POE:" + get_utils.get_fpstat_value(fp.poe_box.SelectedItem.ToString) +
                           " NET0:" + get_utils.get_fpstat_value(fp.net0_box.SelectedItem.ToString) +
                           " NET1:" + get_utils.get_fpstat_value(fp.net1_box.SelectedItem.ToString) +
                           " LWNET:1" + Chr(13) + Chr(10))
        End With
    End Sub
#End Region

#Region "Metercheck Configuration"
    ''' <summary>
    ''' Sends meter levels, either for every meter when the request is "ALL" or for the meter named
    ''' after an "MTR " prefix. Any exception is caught and discarded, so a failure partway through
    ''' leaves the reply cut short.
    ''' </summary>
    Public Sub SendMeterCheck(type As String)
        Try
            With ver_device
                If .tabcontrol Is Nothing Then
                    Exit Sub
                End If

                ' Thanks to Option Compare Text, "all" or "All" also selects the full dump.
                If type = "ALL" Then
                    Me.SendMessage("BEGIN" & Chr(13) & Chr(10))
                    For Each Row As DataGridViewRow In TryCast(.tabcontrol.Controls("metercheck").Controls(0).Controls(0), DataGridView).Rows
                        ' In engine mode each line also carries an RMS pair. It reuses the same
                        ' two cells as PEEK, so a row 3, -20, -10 gives MTR 3 PEEK:-20:-10
                        ' RMS:-20:-10.
                        If ver_device.config.vmix = vmix_type.engine Then
                            Me.SendMessage("MTR " & Row.Cells(0).Value & " PEEK:" & Row.Cells(1).Value & ":" & Row.Cells(2).Value & " RMS:" & Row.Cells(1).Value & ":" & Row.Cells(2).Value & Chr(13) & Chr(10))
                        Else
                            Me.SendMessage("MTR " & Row.Cells(0).Value & " PEEK:" & Row.Cells(1).Value & ":" & Row.Cells(2).Value & Chr(13) & Chr(10))
                        End If
                    Next
                    Me.SendMessage("END" & Chr(13) & Chr(10))
                Else
                    ' Replace is case-sensitive, so only an upper-case "MTR " prefix is removed
                    ' before the id is compared with the first column.
                    type = type.Replace("MTR ", "")
                    Dim meter_dgrid As DataGridView = TryCast(.tabcontrol.Controls("metercheck").Controls(0).Controls(0), DataGridView)
                    ' A single-meter reply is not wrapped in BEGIN/END. Each matching row sends
                    ' one line, and a request with no match sends nothing.
                    For Each Row As DataGridViewRow In meter_dgrid.Rows
                        If Row.Cells(0).Value = type Then
                            If ver_device.config.vmix = vmix_type.engine Then
                                Me.SendMessage("MTR " & Row.Cells(0).Value & " PEEK:" & Row.Cells(1).Value & ":" & Row.Cells(2).Value & " RMS:" & Row.Cells(1).Value & ":" & Row.Cells(2).Value & Chr(13) & Chr(10))
                            Else
                                Me.SendMessage("MTR " & Row.Cells(0).Value & " PEEK:" & Row.Cells(1).Value & ":" & Row.Cells(2).Value & Chr(13) & Chr(10))
                            End If
                        End If
                    Next
                End If

            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region

End Class
