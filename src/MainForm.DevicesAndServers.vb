Option Compare Text

Imports System.Xml
Imports System.Text.RegularExpressions
Imports TreeksLicensingLibrary2.EasyIntegration

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Adding a device"
    ''' <summary>
    ''' ADD DEVICE: builds a device of the chosen type on the chosen address from its template or
    ''' saved config, adds it with AddDevice and starts its servers as Power On does.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ip As String = If(ipv4_avail_address.SelectedItem, "").ToString
        Dim dnsname As String = dns.Text.Trim
        If axiadevice.SelectedItem Is Nothing Then
            MsgBox("Please Select a Device Type")
            Return
        ElseIf ip = "" Then
            MsgBox("Please Select an IP Address")
            Return
        ElseIf dnsname = "" Then
            MsgBox("DNS Cannot be Blank")
            Return
        ElseIf Not IsValidIPAddress(ip) Then
            MsgBox("Invalid IP Address")
            Return
        ElseIf ip_address.Contains(ip) Then
            MsgBox("IP Address " & ip & " is Already Used by a Device")
            Return
        End If

        Dim devicetype As String = axiadevice.SelectedItem.ToString
        Dim device_config As String = If(device_temp.SelectedItem, "Default").ToString
        Dim dev As New Device
        dev.devicetype = devicetype
        dev.ip = ip
        dev.dns = dnsname
        dev.guid = Guid.NewGuid.ToString
        dev.config_mode = False
        dev.devicestate = True

        Dim xml As XmlDocument
        Try
            xml = get_utils.get_xmlconfig(config_location, device_config, dev)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        ' AddDevice reads the tab mask from configuration/params of the named file only; an imported
        ' file or a saved device config (root device_config) gets it here, as the config load does.
        If device_config = "Import Iprobe Config" OrElse xml.SelectSingleNode("configuration/params") Is Nothing Then
            Dim params As XmlNode = If(xml.SelectSingleNode("configuration/params"), xml.SelectSingleNode("device_config/params"))
            dev.devicetabconfig = If(params Is Nothing, config.findcommondevice(devicetype), CInt(params.InnerText))
        End If

        ' Names come from the template's VER line. The counts are not copied: every row the
        ' template adds to the Sources, Destinations, GPI and GPO grids counts itself in (RowsAdded),
        ' so copying them as well would report each row twice.
        Dim ver As XmlNode = VerNode(xml)
        If ver IsNot Nothing Then
            dev.devn = get_utils.get_lwrpval(ver.InnerText, "DEVN")
            dev.product = get_utils.get_lwrpquotes(ver.InnerText, "PRODUCT")
            dev.model = get_utils.get_lwrpquotes(ver.InnerText, "MODEL")
            dev.ver = ver.InnerText
        End If

        If AddDevice(ip, dnsname, devicetype, 0, dev, device_config, True, xml) Then
            If devicetype.ToLower <> "lcdpanel" Then
                BeginServer = New Threading.Thread(AddressOf ServerBegin)
                BeginServer.Start(dev)
            End If
            If dev.config._has4010 Then
                BeginServer4010 = New Threading.Thread(AddressOf ServerBegin4010)
                BeginServer4010.Start(dev)
            End If
            last_add_ip = ip
            ToolStripStatusLabel1.Text = "Added Device - " & dnsname
        Else
            ' AddDevice registers the tree node, page and address before a step can fail.
            clear_device(dev.guid)
        End If
    End Sub

    ''' <summary>
    ''' The VER line of a device file: configuration/VDM/VER in a template or iProbe file, config in a
    ''' saved device config (device_config); Nothing when the file has neither.
    ''' </summary>
    Private Shared Function VerNode(xml As XmlNode) As XmlNode
        Return If(xml.SelectSingleNode("configuration/VDM/VER"), xml.SelectSingleNode("device_config/config"))
    End Function

    Private Sub axiadevice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles axiadevice.SelectedIndexChanged
        device_temp.Items.Clear()
        PopulateDeviceConfig(GetDeviceConfigTemplate(config_location, axiadevice.SelectedItem), config_location)
    End Sub

    ''' <summary>
    ''' The device limit of the licence, by the rule the About and licence views show: no licence 1,
    ''' "DEVICECOUNT=n" in the first feature (-1 unlimited), a demo without features 10, else 1.
    ''' </summary>
    Public Function GetDeviceCount(ByVal tlli As TLLInterface) As Integer
        If tlli.MyLicense Is Nothing Then
            Return 1
        ElseIf tlli.MyLicense.AllowedFeatures.Count > 0 Then
            Return CInt(tlli.MyLicense.AllowedFeatures(0).Replace("DEVICECOUNT=", ""))
        ElseIf tlli.MyLicense.IsDemo Then
            Return 10
        End If
        Return 1
    End Function
#End Region

#Region "Network adapters and addresses"
    ''' <summary>Fills the combo with the adapter names and selects the first.</summary>
    Public Sub get_networkadapter(ByVal combo As ComboBox)
        combo.Items.Clear()
        For Each nic As vdmNetworkInterface In NICS
            combo.Items.Add(nic.Name)
        Next
        If combo.Items.Count > 0 Then
            combo.SelectedIndex = 0
        End If
    End Sub

    Private Sub nic_combobox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles nic_combobox.SelectedIndexChanged
        ipv4_avail_address.Items.Clear()
        If nic_combobox.SelectedItem IsNot Nothing Then
            ipv4_avail_address.Items.AddRange(get_utils.getCurrentIPList(nic_combobox.SelectedItem.ToString).ToArray)
        End If
        If ipv4_avail_address.Items.Count > 0 Then
            ipv4_avail_address.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>True only for dotted-quad IPv4 text, four parts of 0 to 255.</summary>
    Public Function IsValidIPAddress(ByVal ip As String) As Boolean
        Return ip IsNot Nothing AndAlso Regex.IsMatch(ip, "^((25[0-5]|2[0-4][0-9]|1[0-9][0-9]|[1-9]?[0-9])\.){3}(25[0-5]|2[0-4][0-9]|1[0-9][0-9]|[1-9]?[0-9])$")
    End Function

    ''' <summary>True when the address is assigned to an adapter of this machine.</summary>
    Public Function check_ip_avail(ByVal ip As String) As Boolean
        Return vdmNetworkInterface.getInterfaces().Any(Function(nic) get_utils.getCurrentIPList(nic.Name).Contains(ip))
    End Function
#End Region

#Region "Port 93 and 4010 servers"
    ''' <summary>Thread start: serves port 93 on the device's address until stop_server.</summary>
    Public Sub ServerBegin(ByVal obj As Object)
        Threading.Thread.CurrentThread.IsBackground = True
        Dim dev As Device = obj
        Dim server As New Module1(93, dev.ip, dev)
        server.Listen()
    End Sub

    ''' <summary>Thread start: serves port 4010 on the device's address until stop_server.</summary>
    Public Sub ServerBegin4010(ByVal obj As Object)
        Threading.Thread.CurrentThread.IsBackground = True
        Dim dev As Device = obj
        Dim server As New Server4010(4010, dev.ip, dev)
        server.Listen()
    End Sub

    ''' <summary>
    ''' Stops the port 93 and 4010 listeners of the device with this guid (or of all devices for
    ''' "ALL") and disconnects their clients, which takes them off the connection counts.
    ''' </summary>
    Public Sub stop_server(ByVal guid As String)
        For Each server As Module1 In Module1.all_servers.ToArray
            If guid = "ALL" OrElse server.client_device.guid = guid Then
                server.StopListening()
                Module1.all_servers.Remove(server)
            End If
        Next
        For Each server As Server4010 In Server4010.all_servers.ToArray
            If guid = "ALL" OrElse server.client_device.guid = guid Then
                server.StopListening()
                Server4010.all_servers.Remove(server)
            End If
        Next
        For Each client As TCP_Client In TCP_Client.Clients93
            If guid = "ALL" OrElse client.ver_device.guid = guid Then
                client.purgeConnected93Client()
            End If
        Next
        For Each client As TCP_Client4010 In TCP_Client4010.AllClient4010.ToArray
            If client IsNot Nothing AndAlso (guid = "ALL" OrElse client.ver_device.guid = guid) Then
                client.purgeConnected4010Client()
            End If
        Next
    End Sub

    Private Sub whoConnected_changed(ByVal who As String, ByVal dev As Device)
        dev.add_connection(who)
    End Sub

    Private Sub whoDisconnected_changed(ByVal who As String, ByVal dev As Device)
        dev.remove_connection(who)
    End Sub

    Private Sub whoConnected_changed4010(ByVal who As String, ByVal dev As Device)
        dev.add_connection4010(who)
    End Sub

    Private Sub whoDisconnected_changed4010(ByVal who As String, ByVal dev As Device)
        dev.remove_connection4010(who)
    End Sub

    ''' <summary>
    ''' Passes a protocol line to the Log page of its device. Callers key it by the device's guid or
    ''' by its address.
    ''' </summary>
    Private Sub datain_changed(ByVal msg As log_message, ByVal key As String)
        For Each box As log In logbox_list.ToArray
            If box.ip = key OrElse box.ver_device.ip = key Then
                box.add(msg)
            End If
        Next
    End Sub

    Private Sub dataout_changed(ByVal msg As log_message, ByVal key As String)
        datain_changed(msg, key)
    End Sub

    ''' <summary>An advertisement message, keyed by the device's address.</summary>
    Private Sub datainadvd_changed(ByVal msg As log_message, ByVal ip As String)
        datain_changed(msg, ip)
    End Sub

    ''' <summary>A multicast GPIO send, keyed by the sending device's guid.</summary>
    Private Sub mcastout_changed(ByVal msg As log_message, ByVal key As String)
        datain_changed(msg, key)
    End Sub
#End Region

#Region "Removing devices"
    ''' <summary>
    ''' Removes the device with this guid (all devices for "ALL") from everywhere it was registered.
    ''' A half-added device, which has only its tree node, page and address, is removed as well.
    ''' </summary>
    Public Sub clear_device(ByVal guid As String)
        Dim match = Function(g As String) guid = "ALL" OrElse g = guid

        For Each node As TreeNode In TreeView1.Nodes.Cast(Of TreeNode).ToArray
            If match(node_guid(node)) Then
                ip_address.Remove(node.Tag)
                TreeView1.Nodes.Remove(node)
            End If
        Next
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If frm.Name = "TabForm" AndAlso match(frm.Tag) Then
                frm.Close()
            End If
        Next
        For Each page As TabPage In tabpage_list.ToArray
            If match(page.Tag) Then
                parent_tabcontrol.TabPages.Remove(page)
                tabpage_list.Remove(page)
                page.Dispose()
            End If
        Next
        For Each dev As Device In device_list.ToArray
            If match(dev.guid) Then
                device_list.Remove(dev)
                If dev.tabcontrol IsNot Nothing Then dev.tabcontrol.Dispose()
            End If
        Next
        For Each info As device_info_tab In info_list.ToArray
            If match(info.guid) Then
                info.Timer1.Stop()
                info.shortadtimer.Stop()
                info.startimer.Stop()
                info_list.Remove(info)
            End If
        Next
        For Each advd As LivewireAdvertismentClient In mcast_advd_list.ToArray
            If match(advd.ver_device.guid) Then
                advd.stop_receive = True
                advd.Close()
                mcast_advd_list.Remove(advd)
            End If
        Next
        For Each endpoint As MulticastEndpoint In mcast_list.ToArray
            If match(endpoint.ver_device.guid) Then
                endpoint.Close()
                mcast_list.Remove(endpoint)
            End If
        Next
        mcast_send_list.RemoveAll(Function(panel) match(panel.ver_device.guid))
        logbox_list.RemoveAll(Function(box) match(box.ip))
        For Each ws As webserver In webserver.ToArray
            If match(ws.ver_device.guid) Then
                Try
                    ws.close_server()
                Catch ex As Exception
                End Try
                webserver.Remove(ws)
            End If
        Next
        For Each pdm As PDM In pdms.ToArray
            If match(pdm.ver_device.guid) Then
                pdm.clear()
            End If
        Next
        gpiotimer_list.RemoveAll(Function(timer) match(timer.ver_device.guid))
        pdmflag_list.RemoveAll(Function(timer) match(timer.pdm.ver_device.guid))

        If device_list.Count = 0 Then
            status_dev_img.Visible = False
            status_dev_dns.Visible = False
            status_dev_ip.Visible = False
        End If
    End Sub

    ''' <summary>Exit: stops every device so no port stays bound and the process can end.</summary>
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        stop_server("ALL")
        clear_device("ALL")
        NotifyIcon1.Visible = False
        My.Settings.Save()
    End Sub
#End Region

End Class
