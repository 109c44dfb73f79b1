' Builds the whole user interface and runtime state for one network device, and holds the handlers
' that react as its tabs gain and lose focus. AddDevice loads the device's XML configuration, adds
' a tree entry and a device tab page, then fills a nested TabControl with one page for each
' feature flag on the device's config. Depending on settings it also opens multicast endpoints and
' a web server, parses the configuration into the panels, and registers the device in device_list.
' The Enter and Leave handlers show or hide feature menus on the main form, and statusbar_update
' reads the selected device tab. Option Compare Text makes every string comparison here
' case-insensitive, including the config names and device type checks.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Permissions
Imports System.Xml

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the device is fully built and registered, and False if the device limit is
    ''' reached or any step throws. Any exception is shown as a message box, and the caller gets
    ''' False instead of the exception. Optional arguments: showmode controls whether the page is
    ''' placed in the main tab control, and xmlnode supplies the file location when importing.
    ''' </summary>
    Public Function AddDevice(ByVal ip As String, ByVal dnsname As String, ByVal devicetype As String, ByVal mode As Integer, ByVal ver_device As Device, ByVal device_config As String, Optional ByVal showmode As Boolean = True, Optional ByVal xmlnode As XmlNode = Nothing) As Boolean


        ' An XmlDocument that no branch loads stays empty, so later lookups on it return Nothing
        ' rather than throwing.
        Dim xmldoc As New XmlDocument

        ' A maxdevicecount of -1 means there is no limit. Otherwise a device is accepted while the
        ' current count is at most max-1. For example, with a max of 4, a count of 3 passes (3 >=
        ' 3) and a count of 4 is rejected.
        If (maxdevicecount = -1 Or maxdevicecount - 1 >= device_list.Count) Then

            Try

                ' When configval is 0, a file is always loaded and must contain
                ' configuration/params. If the file or the node is missing, an exception goes to
                ' the outer Catch before any UI is created.
                If (ver_device.configval = 0) Then
                    If (device_config = "Default") Then
                        xmldoc.Load(config_location & "\" & ver_device.devicetype & "\Template\" & ver_device.devicetype & ".xml")
                    Else
                        xmldoc.Load(config_location & "\" & ver_device.devicetype & "\Config\" & device_config & ".xml")
                    End If

                    ver_device.devicetabconfig = xmldoc.SelectSingleNode("configuration/params").InnerText


                Else

                    ' In this branch an empty device_config loads nothing. The "Import Iprobe
                    ' Config" name takes the file from the supplied node's BaseURI instead of the
                    ' config folder.
                    If (device_config = "Default") Then
                        xmldoc.Load(config_location & "\" & ver_device.devicetype & "\Template\" & ver_device.devicetype & ".xml")
                    ElseIf (device_config = "Import Iprobe Config") Then
                        ' The import path needs a non-null xmlnode. Without one, the resulting
                        ' exception ends in the outer Catch.
                        xmldoc.Load(xmlnode.BaseURI)
                    ElseIf (device_config <> "") Then
                        xmldoc.Load(config_location & "\" & ver_device.devicetype & "\Config\" & device_config & ".xml")
                    End If

                End If

                If Not xmldoc Is Nothing Then
                    ' The version is filled in from the file only when the caller left it blank.
                    ' If the document has no device_config/config element, the version stays
                    ' blank.
                    If ver_device.ver = "" Then

                        Dim parent As XmlNode = xmldoc.SelectSingleNode("device_config")
                        If parent IsNot Nothing Then
                            Dim child As XmlNode = parent.SelectSingleNode("config")
                            If child IsNot Nothing Then
                                ver_device.ver = child.InnerText

                            Else
                                ver_device.ver = ""
                            End If
                        Else
                            ver_device.ver = ""

                        End If

                    End If
                End If

                Dim parent_tree As TreeNode
                Dim child_tree As TreeNode

                ' The tree root shows the DNS name and carries the IP in its Tag. Its children
                ' list the IP (marked for config-only devices), the device type and the GUID.
                parent_tree = TreeView1.Nodes.Add(dnsname)
                parent_tree.Tag = ip
                child_tree = parent_tree.Nodes.Add("IP Address")
                If ver_device.config_mode Then
                    child_tree.Nodes.Add(ip & " (Config Only)")
                Else
                    child_tree.Nodes.Add(ip)
                End If
                child_tree = parent_tree.Nodes.Add("Device Type")
                child_tree.Nodes.Add(devicetype)

                child_tree = parent_tree.Nodes.Add("GUID")
                child_tree.Nodes.Add(ver_device.guid)

                ip_address.Add(ip)

                ' Both Name and Tag hold the GUID. statusbar_update matches the selected page to a
                ' device through this Tag, and AccessibleDescription keeps the device type with
                ' the page.
                Dim main_tab_page As New TabPage
                main_tab_page.Text = dnsname
                main_tab_page.Name = ver_device.guid
                main_tab_page.Tag = ver_device.guid
                main_tab_page.AccessibleDescription = devicetype
                AddHandler main_tab_page.Enter, AddressOf statusbar_update
                AddHandler main_tab_page.MouseUp, AddressOf tabControl1_MouseUp
                tabpage_list.Add(main_tab_page)

                ' The nested TabControl receives every feature page below. Its own Tag is also the
                ' GUID.
                Dim tab_control As New System.Windows.Forms.TabControl()
                tab_control.Tag = ver_device.guid
                tab_control.Dock = System.Windows.Forms.DockStyle.Fill
                ' With showmode False, the inner TabControl is not put on the page and the page is
                ' not shown in parent_tabcontrol. It is still recorded in tabpage_list and,
                ' further down, in ver_device.tabcontrol.
                If (showmode) Then
                    main_tab_page.Controls.Add(tab_control)

                    parent_tabcontrol.TabPages.Add(main_tab_page)
                End If

                'Create the tabs for sources and destinations
                Dim tabpage_sources As New TabPage
                Dim tabpage_vmode As New TabPage
                Dim tabpage_destinations As New TabPage
                Dim tabpage_stream_check As New TabPage
                Dim tabpage_meter_check As New TabPage
                Dim tabpage_gpi As New TabPage
                Dim tabpage_gpo As New TabPage
                Dim tabpage_log As New TabPage
                Dim tabpage_pdm As New TabPage
                Dim tabpage_mcast As New TabPage
                Dim tabpage_devinfo As New TabPage
                Dim tabpage_console As New TabPage
                Dim tabpage_console_src As New TabPage
                Dim tabpage_panel As New TabPage
                Dim tabpage_tzd As New TabPage
                Dim tabpage_encoder As New TabPage
                Dim tabpage_decoder As New TabPage
                Dim tabpage_gpio As New TabPage


                ' src_out stays Nothing unless a Sources page is built. The TZD step later checks
                ' it before using it.
                Dim src_out As sourcepanel = Nothing

                ' Handlers are attached to every page up front, whether or not that page is added
                ' later. Only pages added to tab_control can raise Enter or Leave.
                AddHandler tabpage_tzd.Enter, AddressOf tzd_tabpage_enter
                AddHandler tabpage_tzd.Leave, AddressOf tzd_tabpage_exit

                AddHandler tabpage_sources.Enter, AddressOf src_tabpage_enter
                AddHandler tabpage_sources.Leave, AddressOf src_tabpage_exit

                AddHandler tabpage_stream_check.Enter, AddressOf streamchk_tabpage_enter
                AddHandler tabpage_stream_check.Leave, AddressOf streamchk_tabpage_exit

                AddHandler tabpage_meter_check.Enter, AddressOf meterchk_tabpage_enter
                AddHandler tabpage_meter_check.Leave, AddressOf meterchk_tabpage_exit


                AddHandler tabpage_destinations.Enter, AddressOf dst_tabpage_enter
                AddHandler tabpage_destinations.Leave, AddressOf dst_tabpage_exit

                AddHandler tabpage_log.Enter, AddressOf log_tabpage_enter
                AddHandler tabpage_log.Leave, AddressOf log_tabpage_exit

                AddHandler tabpage_gpi.Enter, AddressOf gpi_tabpage_enter
                AddHandler tabpage_gpi.Leave, AddressOf gpi_tabpage_exit

                AddHandler tabpage_gpo.Enter, AddressOf gpo_tabpage_enter
                AddHandler tabpage_gpo.Leave, AddressOf gpo_tabpage_exit

                AddHandler tabpage_console.Enter, AddressOf console_tabpage_enter
                AddHandler tabpage_console.Leave, AddressOf console_tabpage_exit

                ' Each sub-page Tag carries the device GUID, so code holding only a page can find
                ' its device.
                tabpage_destinations.Tag = ver_device.guid

                tabpage_vmode.Tag = ver_device.guid
                tabpage_stream_check.Tag = ver_device.guid
                tabpage_meter_check.Tag = ver_device.guid
                tabpage_gpi.Tag = ver_device.guid
                tabpage_gpo.Tag = ver_device.guid
                tabpage_log.Tag = ver_device.guid
                tabpage_pdm.Tag = ver_device.guid
                tabpage_mcast.Tag = ver_device.guid
                ver_device.tabcontrol = tab_control

                ' Config-only devices get no network listeners. Neither the multicast endpoints
                ' here nor the web server below are created for them.
                If (ver_device.config_mode = False) Then
                    If (My.Settings.deviceadvertisement) Then


                        ' Two endpoints are bound to the device's own address, on ports 2055 and
                        ' 2060, and both join the same multicast group. A string in ip that does
                        ' not parse as an address throws here and fails the whole add.
                        Dim mcast_2055 As New MulticastEndpoint(ver_device)
                        mcast_2055.localInterfaceList.Add(IPAddress.Parse(ip))
                        mcast_2055.bindAddress = IPAddress.Parse(ip)
                        mcast_2055.multicastJoinList.Add(IPAddress.Parse("239.192.255.4"))
                        mcast_2055.Create(2055, 1024)
                        mcast_list.Add(mcast_2055)
                        Dim mcast_2060 As New MulticastEndpoint(ver_device)
                        mcast_2060.localInterfaceList.Add(IPAddress.Parse(ip))
                        mcast_2060.bindAddress = IPAddress.Parse(ip)
                        mcast_2060.multicastJoinList.Add(IPAddress.Parse("239.192.255.4"))
                        mcast_2060.Create(2060, 1024)
                        mcast_list.Add(mcast_2060)

                    End If
                End If



                ' Device Info is added first and unconditionally, so it is always the first inner
                ' tab. The order of the TabPages.Add calls below sets the order of the rest.
                tabpage_devinfo.Text = "Device Info"
                tabpage_devinfo.Name = "devpanel"
                tab_control.TabPages.Add(tabpage_devinfo)

                tabpage_devinfo.Tag = ver_device.guid

                ' The icon path is built from the application folder and the device type, e.g.
                ' Devices\X\Icon\X.png for type X.
                Dim info As New device_info_tab(tabpage_devinfo, ver_device.guid, ver_device, My.Application.Info.DirectoryPath & "\Devices\" & devicetype & "\Icon\" & devicetype & ".png")
                info_list.Add(info)

                AddHandler tabpage_devinfo.Enter, AddressOf dev_tabpage_enter
                AddHandler tabpage_devinfo.Leave, AddressOf dev_tabpage_exit
                ' Each block below adds its page and hosts a panel only when the matching flag on
                ' ver_device.config is set.
                If (ver_device.config.source = True) Then
                    tabpage_sources.Text = "Sources"
                    tabpage_sources.Name = "sources"
                    tab_control.TabPages.Add(tabpage_sources)

                    src_out = New sourcepanel(tabpage_sources, ver_device.guid, ver_device, False)

                    tabpage_sources.Tag = ver_device.guid

                End If

                If (ver_device.config.destination = True) Then

                    tabpage_destinations.Text = "Destinations"
                    tabpage_destinations.Name = "destinations"
                    tab_control.TabPages.Add(tabpage_destinations)

                    Dim dst_out As New destpanel(tabpage_destinations, ver_device.guid, ver_device, False)

                    tabpage_destinations.Tag = ver_device.guid

                End If

                If (ver_device.config.stream) Then

                    tabpage_stream_check.Text = "Stream Check"
                    tabpage_stream_check.Name = "streamcheck"
                    tab_control.TabPages.Add(tabpage_stream_check)

                    Dim stream_panel As New streamcheck(tabpage_stream_check, ver_device.guid, ver_device)

                    tabpage_stream_check.Tag = ver_device.guid

                End If

                If (ver_device.config.meter) Then

                    tabpage_meter_check.Text = "Meter Check"
                    tabpage_meter_check.Name = "metercheck"

                    tab_control.TabPages.Add(tabpage_meter_check)
                    Dim meter_panel As New meters(tabpage_meter_check, ver_device.guid, ver_device)
                    tabpage_meter_check.Tag = ver_device.guid

                End If

                If (ver_device.config.gpi) Then

                    tabpage_gpi.Text = "GPI"
                    tabpage_gpi.Name = "gpi"
                    tab_control.TabPages.Add(tabpage_gpi)
                    Dim gpi_panel As New gpipanel(tabpage_gpi, ver_device.guid, ver_device, 0)
                    tabpage_gpi.Tag = ver_device.guid

                End If

                If (ver_device.config.gpo) Then

                    tabpage_gpo.Text = "GPO"
                    tabpage_gpo.Name = "gpo"
                    tab_control.TabPages.Add(tabpage_gpo)
                    Dim gpo_panel As New gpopanel(tabpage_gpo, ver_device.guid, ver_device, 0)
                    tabpage_gpo.Tag = ver_device.guid

                End If


                If (ver_device.config.tzd = True) Then

                    ' This must follow the Sources block: the sources panel is switched to iport
                    ' mode only if it was created above.
                    If src_out IsNot Nothing Then src_out.iport_mode = True
                    tabpage_tzd.Text = "TZD"
                    tabpage_tzd.Name = "tzd"
                    tabpage_tzd.Tag = ver_device.guid
                    tab_control.TabPages.Add(tabpage_tzd)

                    ' The final argument is True only for the IportHD and Zephyr_Connect types,
                    ' and the comparison ignores case. The encoder and decoder pages pass the same
                    ' test.
                    Dim iport_tzd_obj As New iport_tzd(tabpage_tzd, ver_device.guid, ver_device, If(ver_device.devicetype = "IportHD" Or ver_device.devicetype = "Zephyr_Connect", True, False))

                End If
                If (ver_device.config.encoder = True) Then
                    tabpage_encoder.Tag = ver_device.guid
                    tabpage_encoder.Text = "Encoder"
                    tabpage_encoder.Name = "encoder"
                    tab_control.TabPages.Add(tabpage_encoder)


                    Dim iport_encoder_obj As New iport_encoder(tabpage_encoder, ver_device.guid, ver_device, If(ver_device.devicetype = "IportHD" Or ver_device.devicetype = "Zephyr_Connect", True, False))
                End If

                If (ver_device.config.decoder = True) Then

                    tabpage_decoder.Text = "Decoder"
                    tabpage_decoder.Tag = ver_device.guid
                    tabpage_decoder.Name = "decoder"
                    tab_control.TabPages.Add(tabpage_decoder)

                    Dim iport_decoder_obj As New iport_decoder(tabpage_decoder, ver_device.guid, ver_device, If(ver_device.devicetype = "IportHD" Or ver_device.devicetype = "Zephyr_Connect", True, False))


                End If
                If (ver_device.config.gpio) Then

                    tabpage_gpio.Text = "GPIO"
                    tabpage_gpio.Name = "gpio"
                    tabpage_gpio.Tag = ver_device.guid
                    tab_control.TabPages.Add(tabpage_gpio)


                    Dim iport_gpio_obj As New iport_gpio(tabpage_gpio, ver_device.guid, ver_device)


                End If

                ' Engine mixers get 16 Vmix pages and Vmode rows, and iport mixers get 8. Any
                ' other vmix type gets neither.
                If (ver_device.config.vmix = Device.vmix_type.engine) Then
                    load_engine_vmixer(tab_control, ip, ver_device, 16)
                    load_engine_vmode(tab_control, ip, ver_device, 16)
                ElseIf (ver_device.config.vmix = Device.vmix_type.iport) Then
                    load_engine_vmixer(tab_control, ip, ver_device, 8)
                    load_engine_vmode(tab_control, ip, ver_device, 8)
                End If

                If (ver_device.config.console = True) Then

                    tabpage_console.Text = "Console"
                    tabpage_console.Name = "console"
                    tab_control.TabPages.Add(tabpage_console)

                    tabpage_console.Tag = ver_device.guid
                    ' CShort throws an OverflowException if fadercount is above 32767, and that
                    ' fails the add.
                    Dim _console As New console_page(tabpage_console, ver_device.guid, ver_device, CShort(ver_device.fadercount))


                    tabpage_console_src.Text = "Console Sources"
                    tabpage_console_src.Name = "consolesrc"

                    tab_control.TabPages.Add(tabpage_console_src)


                    tabpage_console_src.Tag = ver_device.guid

                    Dim consolesrc As New console_source(tabpage_console_src, ver_device.guid, ver_device)


                End If

                ' The studio and intercom panel types share one tab page, named lcdpanel, but host
                ' different panel classes.
                If (ver_device.config.panel = Device.panel_type.studio) Then

                    tabpage_panel.Text = "LCDPanel"
                    tabpage_panel.Name = "lcdpanel"
                    tab_control.TabPages.Add(tabpage_panel)

                    tabpage_panel.Tag = ver_device.guid
                    Dim panel As New panel_page(tabpage_panel, ver_device.guid, ver_device)


                End If
                If (ver_device.config.panel = Device.panel_type.intercom) Then

                    tabpage_panel.Text = "LCDPanel"
                    tabpage_panel.Name = "lcdpanel"
                    tab_control.TabPages.Add(tabpage_panel)

                    tabpage_panel.Tag = ver_device.guid
                    Dim panel As New lcd_panel(tabpage_panel, ver_device.guid, ver_device)


                End If
                If (ver_device.config.pdm = True) Then

                    tabpage_pdm.Text = "PDM"
                    tabpage_pdm.Name = "pdm"
                    tabpage_pdm.Tag = ver_device.guid
                    tab_control.TabPages.Add(tabpage_pdm)
                    Dim pdm_obj As New PDM(tabpage_pdm, ver_device.guid, ver_device)
                    ' The PDM object is also recorded in f.pdms, so it can be reached outside this
                    ' page.
                    f.pdms.Add(pdm_obj)


                End If


                ' Log is always present and comes after all flag-driven pages. add_log_form fills
                ' it.
                tabpage_log.Text = "Log"
                tabpage_log.Name = "log"
                tab_control.TabPages.Add(tabpage_log)

                tabpage_log.Tag = ver_device.guid

                add_log_form(tabpage_log, ver_device)


                ' The Multicast GPIO page depends on an application setting rather than a device
                ' flag, so it is always the last inner tab when shown.
                If (My.Settings.devicemulticastgpio) Then

                    tabpage_mcast.Text = "Multicast GPIO"
                    tabpage_mcast.Name = "multicastgpio"
                    tabpage_mcast.Tag = ver_device.guid
                    tab_control.TabPages.Add(tabpage_mcast)
                    Dim mcast_panel As New multicast_panel(tabpage_mcast, ver_device.guid, ver_device)


                End If

                ' Parsing runs only after every panel exists, so the parsers can fill them. Mode 0
                ' picks the engine parser for devices with a Vmix, and other modes skip parsing
                ' entirely.
                If (mode = 0 And ver_device.config._hasVmix = False) Then
                    ParseXMLConfig(ver_device, device_config, xmlnode)
                ElseIf (mode = 0 And ver_device.config._hasVmix = True) Then
                    ParseXMLConfigEngine(ver_device, device_config, xmlnode)
                End If

                If (ver_device.config_mode = False) Then
                    If (My.Settings.devicewebserver) Then

                        Try
                            Dim tcp1 As Sockets.TcpListener
                            ' Starting and then stopping a listener on port 80 checks that the
                            ' port can be bound. If it cannot, a SocketException is raised before
                            ' a webserver is created.
                            tcp1 = New TcpListener(IPAddress.Parse(ver_device.ip), 80)
                            tcp1.Start()
                            tcp1.Stop()

                            Dim ws As New webserver(IPAddress.Parse(ver_device.ip), 80, ver_device)
                            webserver.Add(ws)
                            tcp1 = Nothing
                        Catch ex As System.Net.Sockets.SocketException
                            ' Yes turns the device web server setting off for later devices, No
                            ' keeps it on, and Cancel leaves it unchanged. In every case the
                            ' device is still added without a web server.
                            Dim ans As Integer = MessageBox.Show(ex.Message & vbNewLine & vbNewLine & vbNewLine & "Do you wish to disable any further device webservers", "Port 80 Unavailable", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

                            If (ans = DialogResult.Cancel) Then

                            ElseIf (ans = DialogResult.No) Then

                                My.Settings.devicewebserver = True
                            ElseIf (ans = DialogResult.Yes) Then
                                My.Settings.devicewebserver = False
                            End If

                        End Try

                    End If
                End If

                ' Tabs are reindexed before the device joins device_list. A device counts toward
                ' maxdevicecount only after every step above has succeeded.
                reindex_tabs()

                device_list.Add(ver_device)

                Return True

            Catch ex As Exception

                ' Any failure in the steps above lands here. The full exception text is shown and
                ' the caller gets False.
                MsgBox(ex.ToString)

                Return False
            End Try


        Else

            ' Reached when the limit check fails, before any UI or network work is done.
            MsgBox("Max Device Count Reached")

            Return False

        End If

    End Function



    ''' <summary>
    ''' Adds count pages named vmix1 to vmixN, each hosting a v_mix control that gets the page, IP,
    ''' device and 1-based index. It returns an empty string, which AddDevice ignores.
    ''' </summary>
    Public Function load_engine_vmixer(ByVal tab As TabControl, ByVal ip As String, ByVal dev As Device, count As Integer)
        '***********ENGINE MIXER TAB****************

        For index = 1 To count

            ' Each Vmix page toggles the Vmix menu through its own Enter and Leave handlers.
            Dim vmix As New TabPage
            AddHandler vmix.Enter, AddressOf vmix_tab_tabpage_enter
            AddHandler vmix.Leave, AddressOf vmix_tab_tabpage_exit

            vmix.Text = "Vmix " & index.ToString
            vmix.Name = "vmix" & index.ToString

            vmix.Tag = dev.guid

            tab.TabPages.Add(vmix)
            Dim vmix_2 As New v_mix(vmix, ip, dev, index)
            vmix.Controls.Add(vmix_2)

            vmix.Tag = dev.guid
            vmix_2.Name = "vmix" & index.ToString


        Next


        Return ""


    End Function


    ''' <summary>
    ''' Adds a single Vmode page whose grid gets count rows. Each row's numbering is derived from
    ''' the mixer type. It returns an empty string, which AddDevice ignores.
    ''' </summary>
    Public Function load_engine_vmode(ByVal tab As TabControl, ByVal ip As String, ByVal dev As Device, count As Integer)
        '***********ENGINE MIXER TAB****************

        Dim index As Integer = 1
        Dim vmode_page As New TabPage
        vmode_page.Text = "Vmode"
        vmode_page.Name = "vmode"

        vmode_page.Tag = dev.guid
        AddHandler vmode_page.Enter, AddressOf vmode_tabpage_enter
        AddHandler vmode_page.Leave, AddressOf vmode_tabpage_exit

        tab.TabPages.Add(vmode_page)
        Dim vmode As New v_mode(vmode_page, ip, dev, index)
        vmode_page.Controls.Add(vmode)

        vmode_page.Tag = dev.guid
        ' port and cx are the first two row values. For a vmix type other than engine or iport,
        ' both start at 0.
        Dim port As Integer
        Dim cx As Integer
        If (dev.config.vmix = Device.vmix_type.engine) Then
            port = 104
            cx = 69
        ElseIf (dev.config.vmix = Device.vmix_type.iport) Then
            port = 176
            cx = 69
        End If

        ' Builds rows 1 to count, raising port and cx by one per row. For iport with count 8,
        ' ports run 176 to 183 and cx runs 69 to 76.
        While (index < count + 1)
            ' For engine devices, row 9 jumps to port 352. With count 16, rows 1-8 get ports
            ' 104-111, rows 9-16 get 352-359, and cx runs 69-84.
            If (dev.config.vmix = Device.vmix_type.engine And index = 9) Then
                port = 352
            End If
            ' Every row starts with fixed EXTERNAL, From Source, Pass_Stereo and Standard values,
            ' and numbered input and output labels.
            vmode.DataGridView1.Rows.Add(cx.ToString, port.ToString, index.ToString, "EXTERNAL", "Vmode Input " & index.ToString, "0", "From Source", "Pass_Stereo", "Vmode Otput " & index.ToString, "0", "Standard")
            index = index + 1
            port = port + 1
            cx = cx + 1
        End While


        Return ""


    End Function

    ''' <summary>
    ''' Right-click handler for a grid. It numbers the selected cells in sequence from a start value
    ''' chosen in a dialog.
    ''' </summary>
    Friend Sub src_cell_increment(ByVal sender As DataGridView, ByVal e As DataGridViewCellMouseEventArgs)

        If e.Button = MouseButtons.Right Then




            If sender.SelectedCells.Count > 0 Then


                ' Only starts when the first selected cell is in column index 3. That cell's value
                ' seeds the dialog.
                If sender.SelectedCells(0).ColumnIndex = 3 Then
                    Dim cellincrement As New cell_increment(sender.SelectedCells(0).Value)
                    If (cellincrement.ShowDialog() = DialogResult.OK) Then
                        Dim start_value As Integer = cellincrement.value
                        Dim mode As String = cellincrement.mode

                        Select Case mode
                            Case "Increment Selection"

                                If Not sender.SelectedCells.Count = 0 Then
                                    ' Walks the selection from its last index to its first, giving
                                    ' each cell the next number. For example, a start of 5 with
                                    ' three cells writes 5, 6, 7 to indexes 2, 1, 0.
                                    For i = sender.SelectedCells.Count - 1 To 0 Step -1
                                        sender.SelectedCells(i).Value = start_value
                                        start_value = start_value + 1
                                    Next
                                End If

                            ' The two other modes are accepted by the dialog but change no cells.
                            Case "Increment Below This Cell"

                            Case "Increment Above This Cell"

                        End Select

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each Enter/Leave pair below shows or hides its feature menu on this form. The change is
    ''' skipped when the page's TabControl sits directly in a TabForm. sender.parent.parent is
    ''' resolved late-bound at run time.
    ''' </summary>
    Public Sub console_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            ConsoleToolStripMenuItem.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' This handler takes no arguments, so it hides the Console menu whatever window hosts the
    ''' page.
    ''' </summary>
    Public Sub console_tabpage_exit()

        ConsoleToolStripMenuItem.Visible = False

    End Sub

    Public Sub src_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            SourcesToolStripMenuItem.Visible = True

        Else

        End If

    End Sub

    Public Sub tzd_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            TZDToolStripMenuItem.Visible = True

        Else

        End If

    End Sub

    ''' <summary>
    ''' Shows the device's DNS name, IP and power state in the status bar, based on the page
    ''' selected in f.parent_tabcontrol rather than on sender.
    ''' </summary>
    Public Sub statusbar_update(ByVal sender As Object, ByVal e As EventArgs)

        status_dev_img.Visible = True
        status_dev_dns.Visible = True
        status_dev_ip.Visible = True

        Dim devtab As TabPage = f.parent_tabcontrol.TabPages.Item(f.parent_tabcontrol.SelectedIndex)

        ' Compares each device GUID with the page Tag. If more than one device matches, the last
        ' match in device_list sets the status bar.
        For Each devs In f.device_list
            If (devs.guid = devtab.Tag) Then
                status_dev_dns.Text = devs.dns
                status_dev_ip.Text = devs.ip
                ' Only the exact state "Powered On", compared without regard to case, shows the on
                ' image. Every other state shows off.
                If (get_utils.get_device_state(devs.devicestate) = "Powered On") Then
                    status_dev_img.Image = My.Resources._on
                    status_dev_img.Text = "Device On"
                Else
                    status_dev_img.Image = My.Resources.off
                    status_dev_img.Text = "Device Off"
                End If
            End If
        Next

    End Sub

    Public Sub src_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            SourcesToolStripMenuItem.Visible = False
        End If

    End Sub

    Public Sub tzd_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            TZDToolStripMenuItem.Visible = False
        End If

    End Sub

    Public Sub streamchk_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            StreamCheckToolStripMenuItem.Visible = True
        End If

    End Sub

    Public Sub streamchk_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            StreamCheckToolStripMenuItem.Visible = False
        End If

    End Sub

    Public Sub vmix_tab_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            VmixToolStripMenuItem.Visible = True
        End If

    End Sub

    Public Sub vmix_tab_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            VmixToolStripMenuItem.Visible = False
        End If

    End Sub

    Public Sub meterchk_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            MeterCheckToolStripMenuItem.Visible = True
        End If

    End Sub

    Public Sub meterchk_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            MeterCheckToolStripMenuItem.Visible = False
        End If

    End Sub

    Public Sub vmode_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            VmodeToolStripMenuItem.Visible = True
        End If

    End Sub


    Public Sub log_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            LogToolStripMenuItem.Visible = True

            ' Entering a Log page also reloads the log menu's settings, so the menu reflects its
            ' current values.
            menu_log.loadlogsettings()
        End If

    End Sub

    Public Sub dst_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            DestinationsToolStripMenuItem.Visible = True

        End If

    End Sub

    Public Sub dst_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            DestinationsToolStripMenuItem.Visible = False

        End If

    End Sub


    Public Sub dev_tabpage_enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            DeviceToolStripMenuItem.Visible = True
        End If

    End Sub
    Public Sub dev_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            DeviceToolStripMenuItem.Visible = False

        End If

    End Sub
    Public Sub vmode_tabpage_exit(ByVal sender As Object, ByVal e As EventArgs)
        Dim form1 = TryCast(sender.parent.parent, TabForm)

        If form1 Is Nothing Then
            VmodeToolStripMenuItem.Visible = False

        End If

    End Sub


End Class
