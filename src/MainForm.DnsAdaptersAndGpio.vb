Option Compare Text

Imports System.Net

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "DNS names"
    ''' <summary>
    ''' Renames the device with this guid everywhere it shows: the Device, its page (docked or in a
    ''' TabForm), its tree node and the status bar. Shared, so the Hostname setter can call it on
    ''' the class; calls from socket threads are passed to the window's thread. A device that
    ''' AddDevice has not listed yet still gets its page and node renamed.
    ''' </summary>
    Public Shared Sub update_dns(ByVal guid As String, ByVal dns As String)
        If f.InvokeRequired Then
            f.Invoke(New Action(Of String, String)(AddressOf update_dns), guid, dns)
            Return
        End If
        For Each dev In f.device_list
            If dev.guid = guid Then dev.dns = dns
        Next
        For Each page In f.tabpage_list
            If page.Tag = guid Then page.Text = dns
        Next
        For Each frm As Form In Application.OpenForms
            If frm.Name = "TabForm" AndAlso frm.Tag = guid Then frm.Text = dns
        Next
        For Each node As TreeNode In f.TreeView1.Nodes
            If node.Nodes.Count > 2 AndAlso f.node_guid(node) = guid Then node.Text = dns
        Next
        If f.parent_tabcontrol.SelectedTab IsNot Nothing AndAlso f.parent_tabcontrol.SelectedTab.Tag = guid Then
            f.status_dev_dns.Text = dns
        End If
    End Sub

    Private Sub ChangeDNSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeDNSToolStripMenuItem.Click
        menu_device.change_dns()
    End Sub
#End Region

#Region "Adapters and addresses"
    ''' <summary>
    ''' Re-reads the adapters; the adapter picked before stays picked while it still exists.
    ''' </summary>
    Private Sub RefreshAdaptersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshAdaptersToolStripMenuItem.Click
        Dim picked As Object = nic_combobox.SelectedItem
        NICS = vdmNetworkInterface.getInterfaces()
        get_networkadapter(nic_combobox)
        If picked IsNot Nothing AndAlso nic_combobox.Items.Contains(picked) Then nic_combobox.SelectedItem = picked
    End Sub

    ''' <summary>
    ''' Adds the typed addresses (separated by commas or spaces) to the picked adapter the way an
    ''' online config load does: the adapter's whole list goes to iprobe.SetIP, new addresses with
    ''' the mask of the adapter's first address.
    ''' </summary>
    Private Sub AddMultiAddressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMultiAddressToolStripMenuItem.Click
        If nic_combobox.SelectedItem Is Nothing Then Return
        Dim adapter As String = nic_combobox.SelectedItem.ToString
        Dim entry As New address_changer("Assign New Addresses", "Add Multi Address", 0)
        If entry.ShowDialog() <> DialogResult.OK Then Return
        Dim add_ip_list As List(Of String) = get_utils.getCurrentIPList(adapter)
        Dim add_subnet_list As List(Of String) = get_utils.getCurrentIPSubmask(adapter)
        Dim mask As String = If(add_subnet_list.Count > 0, add_subnet_list(0), "255.255.255.0")
        Dim new_ip As Boolean = False
        For Each address As String In entry.MyData.Split({","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            If Not IsValidIPAddress(address) Then
                MsgBox("Invalid IP Address")
                Return
            End If
            If Not add_ip_list.Contains(address) Then
                add_ip_list.Add(address)
                add_subnet_list.Add(mask)
                new_ip = True
            End If
        Next
        If Not new_ip Then Return
        If Not get_utils.IsAdministrator Then
            MsgBox("In Order to Add New Address's You Must Run VDM as an Administrator.")
            Return
        End If
        If iprobe.SetIP(add_ip_list, adapter, add_subnet_list) = 0 Then
            RefreshAdaptersToolStripMenuItem.PerformClick()
        End If
    End Sub
#End Region

#Region "Advertised sources"
    Private Sub ShowLearntAdvertisementsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLearntAdvertisementsToolStripMenuItem.Click
        menu_device.show_advdsources()
    End Sub

    Private Sub ShowLearntDevicesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLearntDevicesToolStripMenuItem.Click
        menu_device.show_advdterm()
    End Sub

    ''' <summary>
    ''' Options > Destinations: the destination pickers offer either the virtual devices' own
    ''' sources or the sources learnt from advertisements; one of the two is checked.
    ''' </summary>
    Private Sub UseSourcesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseAdvertisedSourcesToolStripMenuItem.Click, UseVirtualDeviceSourcesToolStripMenuItem.Click
        usevirtualsources = sender Is UseVirtualDeviceSourcesToolStripMenuItem
        UseVirtualDeviceSourcesToolStripMenuItem.Checked = usevirtualsources
        UseAdvertisedSourcesToolStripMenuItem.Checked = Not usevirtualsources
    End Sub
#End Region

#Region "Multicast GPIO messages"
    ''' <summary>
    ''' A datagram a device's multicast GPIO endpoint received (on its receive thread). Every one is
    ''' logged for Log > Show All Multicast GPIO; a GPIO message (see mcast_sender) then sets the
    ''' pins of that device's GPO rows whose SRCA holds its channel.
    ''' </summary>
    Private Sub mcastin_changed(ByVal ver_device As Device, ByVal port As Integer, ByVal remote As IPEndPoint, ByVal data As Byte())
        Dim channel As String = ""
        Dim pins As String = ""
        Try
            Dim cmsg As CMsgPacket = CMsgPacket.GetCMsg(New RUDPPacket(data).Data)
            channel = cmsg.Values("dCHAN").ToString
            pins = cmsg.Values("sPINS")
        Catch ex As Exception
        End Try
        datain_changed(New log_message(Date.Now, "MCAST", "RX", "239.192.255.4:" & port, remote.ToString, "Mcast RX (LOG ALL) - " & data.Length & " bytes - channel " & channel & " - pins " & pins), ver_device.guid)
        If pins.Length <> 5 Then Return
        Me.Invoke(Sub() follow_gpio(ver_device, channel, pins, remote))
    End Sub

    ''' <summary>
    ''' The GPO rows whose SRCA holds the channel take the five pin states, are logged as GPIOR and
    ''' are sent to the device's port-93 clients.
    ''' </summary>
    Private Sub follow_gpio(ByVal ver_device As Device, ByVal channel As String, ByVal pins As String, ByVal remote As IPEndPoint)
        If ver_device.tabcontrol Is Nothing OrElse ver_device.tabcontrol.Controls("gpo") Is Nothing Then Return
        Dim grid As DataGridView = ver_device.tabcontrol.Controls("gpo").Controls(0).Controls(0)
        For Each row As DataGridViewRow In grid.Rows
            If row.Cells(12).Value = channel Then
                For pin As Integer = 0 To 4
                    row.Cells(pin * 2 + 1).Value = pins(pin).ToString
                Next
                datain_changed(New log_message(Date.Now, "GPIOR", "RX", ver_device.ip, remote.ToString, "GPO " & row.Cells(0).Value & " " & pins & " - channel " & channel), ver_device.guid)
                TCP_Client.SendGPOCellBroadcast(row.Index, ver_device)
            End If
        Next
    End Sub
#End Region

End Class
