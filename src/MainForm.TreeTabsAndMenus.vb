Option Compare Text

''' <summary>
''' The main window's menu, tree, tray and timer handlers. The per-page menus act on the selected
''' top-level page (menu_* read it themselves); the tree's context menu acts on the device of the
''' selected tree node.
''' </summary>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The designer's Dispose, as every other form has it: the context menus, tray icon and timers
    ''' live in components, beside them the file dialogs. Left to the finalizer, Mono frees a shown
    ''' menu's or dialog's buffer on the wrong thread and fails.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                config_save.Dispose()
                config_load.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Tree and tab order"
    ''' <summary>
    ''' AddDevice builds each device node as dns > "IP Address" / "Device Type" / "GUID", so the
    ''' guid is the child of the third child. Any node of the device leads to its root.
    ''' </summary>
    Private Function device_node(node As TreeNode) As TreeNode
        While node.Parent IsNot Nothing
            node = node.Parent
        End While
        Return node
    End Function

    Private Function node_guid(node As TreeNode) As String
        Return device_node(node).Nodes(2).Nodes(0).Text
    End Function

    ''' <summary>
    ''' Items whose guid is listed come first, in the order of the list; the others follow in their
    ''' old order.
    ''' </summary>
    Private Function guid_order(Of T)(items As List(Of T), guids As IEnumerable(Of String), guid As Func(Of T, String)) As List(Of T)
        Dim order As New List(Of T)
        For Each g In guids
            order.AddRange(items.Where(Function(i) guid(i) = g))
        Next
        order.AddRange(items.Except(order).ToList)
        Return order
    End Function

    ''' <summary>
    ''' Orders the tree's device nodes like the docked tabs; hidden and undocked devices go last.
    ''' TabDragger calls this at every step of a drag, so it does nothing when the order holds and
    ''' never throws.
    ''' </summary>
    Public Sub sort_TreeView()
        Try
            Dim nodes As List(Of TreeNode) = TreeView1.Nodes.Cast(Of TreeNode).ToList
            Dim order = guid_order(nodes, parent_tabcontrol.TabPages.Cast(Of TabPage).Select(Function(p) CStr(p.Tag)), AddressOf node_guid)
            If order.SequenceEqual(nodes) Then Return
            Dim selected As TreeNode = TreeView1.SelectedNode
            TreeView1.BeginUpdate()
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.AddRange(order.ToArray)
            TreeView1.SelectedNode = selected
            TreeView1.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Orders the docked tabs like the tree and keeps the selected tab. AddDevice calls this inside
    ''' its Try, so it never throws.
    ''' </summary>
    Public Sub reindex_tabs()
        Try
            Dim pages As List(Of TabPage) = parent_tabcontrol.TabPages.Cast(Of TabPage).ToList
            Dim order = guid_order(pages, TreeView1.Nodes.Cast(Of TreeNode).Select(AddressOf node_guid), Function(p) CStr(p.Tag))
            If order.SequenceEqual(pages) Then Return
            Dim selected As TabPage = parent_tabcontrol.SelectedTab
            parent_tabcontrol.TabPages.Clear()
            parent_tabcontrol.TabPages.AddRange(order.ToArray)
            parent_tabcontrol.SelectedTab = selected
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Show / hide device pages"
    ''' <summary>
    ''' Puts a hidden device page back into the main tab control; a device undocked in a TabForm
    ''' stays there. AddDevice with showmode False never put the device's TabControl in its page.
    ''' </summary>
    Private Sub show_device(guid As String)
        If get_utils.get_form(guid) IsNot Nothing Then Return
        For Each page As TabPage In tabpage_list
            If page.Tag = guid Then
                If page.Controls.Count = 0 Then
                    For Each dev In device_list
                        If dev.guid = guid Then page.Controls.Add(dev.tabcontrol)
                    Next
                End If
                parent_tabcontrol.TabPages.Add(page)
            End If
        Next
        reindex_tabs()
    End Sub

    ''' <summary>
    ''' The page stays in tabpage_list and its device keeps running. A page taken away fires no
    ''' Leave, so the per-page menus and the status labels are hidden here.
    ''' </summary>
    Private Sub hide_device(guid As String)
        For Each page As TabPage In tabpage_list
            If guid = "ALL" Or page.Tag = guid Then parent_tabcontrol.TabPages.Remove(page)
        Next
        For Each item As ToolStripItem In New ToolStripItem() {SourcesToolStripMenuItem, ConsoleToolStripMenuItem, StreamCheckToolStripMenuItem, MeterCheckToolStripMenuItem,
                VmodeToolStripMenuItem, DestinationsToolStripMenuItem, VmixToolStripMenuItem, DeviceToolStripMenuItem, LogToolStripMenuItem, GPIToolStripMenuItem,
                GPOToolStripMenuItem, EncoderToolStripMenuItem, DecoderToolStripMenuItem, GPIOToolStripMenuItem, TZDToolStripMenuItem, status_dev_img, status_dev_dns, status_dev_ip}
            item.Visible = False
        Next
    End Sub

    Private Sub ShowAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowAllToolStripMenuItem.Click
        For Each page As TabPage In tabpage_list.ToList
            show_device(page.Tag)
        Next
    End Sub

    Private Sub HideAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideAllToolStripMenuItem.Click
        hide_device("ALL")
    End Sub

    Private Sub HideToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HideToolStripMenuItem1.Click
        hide_device(HideToolStripMenuItem1.Tag)
    End Sub
#End Region

#Region "Device tree and its context menu"
    ''' <summary>
    ''' Any click on a node selects its device node, which the context menu and the download /
    ''' upload dialogs read; a right click opens the menu.
    ''' </summary>
    Private Sub TreeView1_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDown
        Dim node As TreeNode = TreeView1.GetNodeAt(e.X, e.Y)
        If node Is Nothing Then Return
        TreeView1.SelectedNode = device_node(node)
        If e.Button = MouseButtons.Right Then delete_device.Show(TreeView1, e.Location)
    End Sub

    Private Sub ShowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowToolStripMenuItem.Click
        Dim guid As String = node_guid(TreeView1.SelectedNode)
        show_device(guid)
        For Each page As TabPage In parent_tabcontrol.TabPages
            If page.Tag = guid Then parent_tabcontrol.SelectedTab = page
        Next
    End Sub

    Private Sub HideToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideToolStripMenuItem.Click
        hide_device(node_guid(TreeView1.SelectedNode))
    End Sub

    Private Sub DeviceInformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeviceInformationToolStripMenuItem.Click
        Dim info As New device_info(node_guid(TreeView1.SelectedNode))
        info.Show()
    End Sub

    Private Sub SaveDeviceConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveDeviceConfigToolStripMenuItem.Click
        config.save_device_templates(node_guid(TreeView1.SelectedNode), device_node(TreeView1.SelectedNode).Nodes(1).Nodes(0).Text)
    End Sub

    ''' <summary>
    ''' The download and upload windows dispose themselves when closed, as modeless windows do
    ''' (under Mono a modal one disposed that way leaves the main window disabled).
    ''' </summary>
    Private Sub CopyConfigFromDeviceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyConfigFromDeviceToolStripMenuItem.Click
        Dim download As New get_device_config(node_guid(TreeView1.SelectedNode))
        download.Show()
    End Sub

    Private Sub UploadToDeviceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadToDeviceToolStripMenuItem.Click
        Dim upload As New send_device_config(node_guid(TreeView1.SelectedNode))
        upload.Show()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim guid As String = node_guid(TreeView1.SelectedNode)
        stop_server(guid)
        clear_device(guid)
    End Sub
#End Region

#Region "File / Edit / View / Help"
    Private Sub VirtualConfigWithSocketsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirtualConfigWithSocketsToolStripMenuItem.Click
        config.load_devices_config(False)
    End Sub

    Private Sub VirtualConfigNoSocketsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirtualConfigNoSocketsToolStripMenuItem.Click
        config.load_devices_config(True)
    End Sub

    Private Sub SaveConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveConfigToolStripMenuItem.Click
        config.save_devices_config()
    End Sub

    ''' <summary>
    ''' The clean-up that frees the ports runs in FormClosing.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ClearDevicesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearDevicesToolStripMenuItem.Click
        stop_server("ALL")
        clear_device("ALL")
    End Sub

    Private Sub SourcesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SourcesToolStripMenuItem1.Click
        Dim sources As New source_dialog()
        sources.Show()
    End Sub

    Private Sub DuplicateSourcesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateSourcesToolStripMenuItem.Click
        Dim sources As New source_dialog(Nothing, "Virtual Device Duplicate Sources")
        sources.duplicates = True
        sources.Show()
    End Sub

    Private Sub DevicesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DevicesToolStripMenuItem.Click
        Dim report As New device_report("Virtual Devices", 0)
        report.Show()
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem1.Click
        Using about As New AboutBox1()
            about.ShowDialog()
        End Using
    End Sub

    Private Sub LicenseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenseToolStripMenuItem.Click
        Using view As New licenseview(tlli)
            view.ShowDialog()
        End Using
    End Sub
#End Region

#Region "Per-page menus"
    ''' <summary>
    ''' Console > bus > All On / All Off. The sub-menu names the bus: Faders, PGM1-4, AUXA-D,
    ''' Preview.
    ''' </summary>
    Private Sub console_menu_Click(sender As Object, e As EventArgs) Handles AllOnToolStripMenuItem.Click, AllOffToolStripMenuItem.Click,
            AllOnToolStripMenuItem1.Click, AllOffToolStripMenuItem1.Click, AllOnToolStripMenuItem2.Click, AllOffToolStripMenuItem2.Click,
            AllOnToolStripMenuItem3.Click, AllOffToolStripMenuItem3.Click, AllOnToolStripMenuItem4.Click, AllOffToolStripMenuItem4.Click,
            AllOnToolStripMenuItem5.Click, AllOffToolStripMenuItem5.Click, AllOnToolStripMenuItem6.Click, AllOffToolStripMenuItem6.Click,
            AllOnToolStripMenuItem7.Click, AllOffToolStripMenuItem7.Click, AllOnToolStripMenuItem8.Click, AllOffToolStripMenuItem8.Click,
            AllOnToolStripMenuItem9.Click, AllOffToolStripMenuItem9.Click
        Dim item As ToolStripMenuItem = sender
        Dim bus As String = item.OwnerItem.Text
        Select Case bus
            Case "Faders"
                bus = "fader"
            Case "Preview"
                bus = "prev"
        End Select
        menu_console.control_console(bus, item.Text = "All On")
    End Sub

    Private Sub ResetAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetAllToolStripMenuItem.Click
        menu_console.control_console("all", False)
    End Sub

    ''' <summary>
    ''' Sources > All ...: each item writes one sourcepanel combo value into one column of every
    ''' source row of the selected device.
    ''' </summary>
    Private Sub sources_menu_Click(sender As Object, e As EventArgs) Handles AllEnabledToolStripMenuItem.Click, AllDisabledToolStripMenuItem.Click,
            AllStereoToolStripMenuItem.Click, AllMonoToolStripMenuItem.Click, AllLiveStreamsToolStripMenuItem.Click, AllStandardStreamsToolStripMenuItem.Click
        Dim i As Integer = Array.IndexOf(New Object() {AllEnabledToolStripMenuItem, AllDisabledToolStripMenuItem, AllStereoToolStripMenuItem,
                                                       AllMonoToolStripMenuItem, AllLiveStreamsToolStripMenuItem, AllStandardStreamsToolStripMenuItem}, sender)
        menu_sources.control_sources({"enabled", "enabled", "audiomode", "audiomode", "stream", "stream"}(i),
                                     {"Enabled", "Disabled", "Stereo", "Mono", "Live", "Standard"}(i), 1, parent_tabcontrol.SelectedTab.Tag)
    End Sub

    ''' <summary>
    ''' Destinations > All ...: the same for the destpanel combos (the items named ...1 are the
    ''' destination ones).
    ''' </summary>
    Private Sub destinations_menu_Click(sender As Object, e As EventArgs) Handles AllToSourcesToolStripMenuItem.Click, AllFromSourcesToolStripMenuItem.Click,
            AllStereoToolStripMenuItem1.Click, AllMonoToolStripMenuItem1.Click
        Dim i As Integer = Array.IndexOf(New Object() {AllToSourcesToolStripMenuItem, AllFromSourcesToolStripMenuItem, AllStereoToolStripMenuItem1, AllMonoToolStripMenuItem1}, sender)
        menu_destintations.control_destinations({"feed", "feed", "audiomode", "audiomode"}(i), {"To Source", "From Source", "Stereo", "Mono"}(i))
    End Sub

    Private Sub AllTo0ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllTo0ToolStripMenuItem.Click
        menu_destintations.zero_dest()
    End Sub

    Private Sub stream_menu_Click(sender As Object, e As EventArgs) Handles AllToolStripMenuItem.Click, AllDownToolStripMenuItem.Click
        menu_stream.control_stream(If(sender Is AllToolStripMenuItem, "UP", "DOWN"))
    End Sub

    ''' <summary>
    ''' Meter Check > ICH / OCH / ALL hold the same items, told apart by their Text (the names do not
    ''' follow the texts); the sub-menu under Meter Check picks the rows. Meter levels run from
    ''' -1000 (the rows' start) up to 0.
    ''' </summary>
    Private Sub meter_menu_Click(sender As Object, e As EventArgs) Handles LOWToolStripMenuItem.Click, NOLOWToolStripMenuItem.Click,
            CLIPToolStripMenuItem.Click, NOCLIPToolStripMenuItem.Click, StandardStereoToolStripMenuItem.Click, StandToolStripMenuItem.Click,
            RandomLeftToolStripMenuItem.Click, RandomRightToolStripMenuItem.Click, SweepStereoToolStripMenuItem.Click, SweepLeftToolStripMenuItem.Click,
            SweepRightToolStripMenuItem.Click, ResetToolStripMenuItem.Click, MaxMetersToolStripMenuItem.Click,
            LOWToolStripMenuItem1.Click, NOLOWToolStripMenuItem1.Click,
            CLIPToolStripMenuItem1.Click, NOCLIPToolStripMenuItem1.Click, ManualToolStripMenuItem.Click, RandomStereoToolStripMenuItem.Click,
            RandomLeftToolStripMenuItem1.Click, RandomRightToolStripMenuItem1.Click, SweepStereoToolStripMenuItem1.Click, SweepLeftToolStripMenuItem1.Click,
            SweepRightToolStripMenuItem1.Click, ZeroMetersToolStripMenuItem.Click, MaxMetersToolStripMenuItem1.Click,
            LOWToolStripMenuItem2.Click, NOLOWToolStripMenuItem2.Click,
            CLIPToolStripMenuItem2.Click, NOCLIPToolStripMenuItem2.Click, ManualToolStripMenuItem1.Click, RandomStereoToolStripMenuItem1.Click,
            RandomLeftToolStripMenuItem2.Click, RandomRightToolStripMenuItem2.Click, SweepStereoToolStripMenuItem2.Click, SweepLeftToolStripMenuItem2.Click,
            SweepRightToolStripMenuItem2.Click, ResetMetersToolStripMenuItem.Click, MaxMetersToolStripMenuItem2.Click
        Dim item As ToolStripItem = sender
        Dim group As ToolStripItem = item.OwnerItem
        While group.OwnerItem IsNot MeterCheckToolStripMenuItem
            group = group.OwnerItem
        End While
        Dim cat As String = group.Text
        Select Case item.Text
            Case "LOW"
                menu_meter.control_meter(cat, "low", "True")
            Case "NO LOW"
                menu_meter.control_meter(cat, "low", "False")
            Case "CLIP"
                menu_meter.control_meter(cat, "clip", "True")
            Case "NO CLIP"
                menu_meter.control_meter(cat, "clip", "False")
            Case "Reset Meters"
                menu_meter.control_meterreset(cat, "-1000")
            Case "Max Meters"
                menu_meter.control_meterreset(cat, "0")
            Case Else
                menu_meter.control_metermode(cat, item.Text)
        End Select
    End Sub

    ''' <summary>
    ''' The v_mode grid's column 10 is the output stream, column 6 the stream type and column 5 the
    ''' input's Livewire number; the item texts are the combo values.
    ''' </summary>
    Private Sub vmode_stream_Click(sender As Object, e As EventArgs) Handles DisabledToolStripMenuItem.Click, LiveToolStripMenuItem.Click,
            MediumToolStripMenuItem.Click, StandardToolStripMenuItem.Click
        menu_vmode.control_vmode(10, sender.Text)
    End Sub

    Private Sub vmode_type_Click(sender As Object, e As EventArgs) Handles FromSourceToolStripMenuItem.Click, ToSourceToolStripMenuItem.Click
        menu_vmode.control_vmode(6, sender.Text)
    End Sub

    Private Sub Destination0ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Destination0ToolStripMenuItem.Click
        menu_vmode.control_vmode(5, "0")
    End Sub

    Private Sub DisableFadersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisableFadersToolStripMenuItem.Click
        menu_vmix.disable_faders()
    End Sub

    ''' <summary>
    ''' Log > Show ...: each item toggles one log filter of the selected device and its own check
    ''' mark.
    ''' </summary>
    Private Sub log_menu_Click(sender As Object, e As EventArgs) Handles ShowLWRDToolStripMenuItem.Click, ShowLWCPToolStripMenuItem.Click,
            ShowVERToolStripMenuItem.Click, ShowMTRToolStripMenuItem.Click, ShowAllMulticastGPIOToolStripMenuItem.Click, ShowShortToolStripMenuItem.Click,
            ShowCMSGToolStripMenuItem.Click, ShowADVDToolStripMenuItem.Click, ShowGPIORToolStripMenuItem.Click
        Dim i As Integer = Array.IndexOf(New Object() {ShowLWRDToolStripMenuItem, ShowLWCPToolStripMenuItem, ShowVERToolStripMenuItem, ShowMTRToolStripMenuItem,
                                                       ShowAllMulticastGPIOToolStripMenuItem, ShowShortToolStripMenuItem, ShowCMSGToolStripMenuItem,
                                                       ShowADVDToolStripMenuItem, ShowGPIORToolStripMenuItem}, sender)
        menu_log.control_log({"LWRD", "LWCP", "VER", "MTR", "MCAST", "ADVD", "ADVDDEBUG", "ADVD_", "GPIOR"}(i))
    End Sub

    Private Sub ShowSnakemodeClientsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowSnakemodeClientsToolStripMenuItem.Click
        menu_gpi.showsnakemode()
    End Sub

    Private Sub ShowWebserverToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowWebserverToolStripMenuItem.Click
        menu_device.show_webserver()
    End Sub
#End Region

#Region "Tray and timers"
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        Show()
        Activate()
    End Sub

    ''' <summary>
    ''' Every 10 s the status bar follows the selected device (its power state may have changed).
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If parent_tabcontrol.SelectedIndex >= 0 Then statusbar_update(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The demo runs one hour (Load starts the timer when it grants a demo). It then ends as a
    ''' deactivated licence does: no device may be added and every device is stopped and removed.
    ''' </summary>
    Private Sub demotimer_Tick(sender As Object, e As EventArgs) Handles demotimer.Tick
        demotimer.Stop()
        maxdevicecount = 0
        stop_server("ALL")
        clear_device("ALL")
        MsgBox("The demo time is over")
    End Sub
#End Region

End Class
