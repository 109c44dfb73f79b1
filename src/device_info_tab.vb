' A user control shown inside a device's tab page that mirrors one Device's fields, powers its
' port 93 and 4010 servers on and off, negotiates a "master" flag with the other tabs, and drives
' that device's multicast advertisements. The constructor fills the labels from the Device it is
' given, and Timer1 then refreshes them from the entry in MainForm.f.device_list whose guid equals
' device_guid. The master flag is shared state across every tab in MainForm.f.info_list.
' check_for_master, set_master and clear_master demote other masters whenever one tab claims it.
' For advertising, startimer sends one full advertisement and then starts shortadtimer, which
' sends short ones and a full one every seventh tick. Option Compare Text makes every string "="
' and "<>" here case-insensitive, including the guid matches.
Option Compare Text
Imports System.Net
Imports System.Threading
Public Class device_info_tab
    Public device_guid As String
    Public dev As Device
    ''' <summary>
    ''' Copied from the Device in the constructor. set_master and clear_master compare tabs by this
    ''' field, while the refresh and connection lookups use device_guid.
    ''' </summary>
    Public guid As String
    ''' <summary>
    ''' Set to True only by set_master and cleared by check_for_master, set_master or clear_master.
    ''' set_master clears it on every other tab in info_list.
    ''' </summary>
    Public master As Boolean = False
    ''' <summary>
    ''' Counts shortadtimer ticks from 1 to 7. Ticks 1 to 6 each send a short advertisement and add
    ''' one. At 7 a full advertisement is sent and the count drops back to 1.
    ''' </summary>
    Public advert_tick As Integer
    Public advdlog As advdlog
    ''' <summary>
    ''' The lookups below compare Device.guid with device_guid. Any other value, and the connection
    ''' counts and the Timer1 refresh never match a device.
    ''' </summary>
    Sub New(ByVal tab As TabPage, ByVal device_guid As String, ByVal ver_device As Device, ByVal icon_location As String)
        Me.device_guid = device_guid
        Me.dev = ver_device
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        Me.device_type.Text = ver_device.devn
        Me.dns.Text = ver_device.dns
        Me.ip.Text = ver_device.ip
        Me.src.Text = ver_device.nsrc
        Me.dst.Text = ver_device.ndst
        Me.gpi.Text = ver_device.ngpi
        Me.gpo.Text = ver_device.ngpo
        ' This reads the state before the config_mode check below, which can then force the label
        ' to OFF.
        Me.devicestate_label.Text = get_devicestate(dev.devicestate)
        guid = ver_device.guid
        Me.founddevices.Text = ver_device.advdterm.ToString
        Me.foundsources.Text = ver_device.advdsrc.ToString
        ' In config mode the shared Device is marked off and both power buttons are disabled. The
        ' advertisement block at the end is also skipped.
        If ver_device.config_mode Then
            dev.devicestate = False
            devicestate_label.Text = "OFF"
            PictureBox2.Image = My.Resources.off
            Button1.Enabled = False
            Button2.Enabled = False


        End If
        ' Connection counts come from the device_list entry, not from ver_device. If no entry
        ' matches, the two labels keep their designer text.
        For Each i As Device In MainForm.f.device_list
            If i.guid = device_guid Then
                port93.Text = i.connections.Count.ToString
                port4010.Text = i.connections4010.Count.ToString
            End If
        Next
        ' When the icon file is missing, the built-in 64 resource is used instead.
        If System.IO.File.Exists(icon_location) Then
            Dim ico_filestream As New System.IO.FileStream(icon_location, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            PictureBox1.Image = Image.FromStream(ico_filestream)
            ico_filestream.Close()

        Else

            Me.PictureBox1.Image = get_utils.GetBitmap(My.Resources._64)

        End If
        Me.advert_tick = 1
        Me.Timer1.Enabled = True
        Me.Timer1.Start()
        ' These are default selections for a new tab. check_for_master, called next, can override
        ' the master and sync_name values.
        Me.psu_box.SelectedItem = "Active"
        Me.poe_box.SelectedItem = "Active"
        Me.net0_box.SelectedItem = "Active"
        Me.net1_box.SelectedItem = "Active"
        Me.master_box.SelectedItem = "No"
        Me.sync_name.Text = "127.0.0.1"
        Me.lwact_box.SelectedItem = "Yes"
        If dev.devicestate Then
            PictureBox2.Image = My.Resources._on
        Else
            PictureBox2.Image = My.Resources.off
        End If
        check_for_master()
        ' Advertising starts only when the global setting is on. startimer is a one-shot that
        ' sends the first full advertisement and then hands over to shortadtimer.
        If MainForm.f.settings_advd And Not ver_device.config_mode Then
            Dim add As New LivewireAdvertismentClient(IPAddress.Parse("239.192.255.3"), IPAddress.Parse(dev.ip), dev)
            MainForm.f.mcast_advd_list.Add(add)
            startimer.Enabled = True
            startimer.Start()
        End If

    End Sub
    Public Function get_devicestate(ByVal state As Boolean) As String
        If state Then
            Return "ON"

        Else
            Return "OFF"
        End If
    End Function

    Public Sub run_master_election(ByVal master_ip As String, ByVal mode As Boolean, ByVal master_val As Boolean)
        Dim sync_match As Boolean = False
        For Each i As TabPage In MainForm.f.parent_tabcontrol.TabPages
            Dim parent_tabcontrol_temp As TabControl = i.Controls(0)
            For Each x As TabPage In parent_tabcontrol_temp.TabPages

            Next
        Next
    End Sub

    ''' <summary>
    ''' This periodically copies the matching Device's fields into the labels. Unlike the
    ''' constructor, it strips double quotes from devn, so "\"X\"" is shown as X.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        For Each i As Device In MainForm.f.device_list
            If i.guid = Me.device_guid Then
                Me.device_type.Text = i.devn.Replace("""", "")
                Me.dns.Text = i.dns
                Me.ip.Text = i.ip
                Me.src.Text = i.nsrc
                Me.dst.Text = i.ndst
                Me.gpi.Text = i.ngpi
                Me.gpo.Text = i.ngpo
                Me.port93.Text = i.connections.Count.ToString
                Me.port4010.Text = i.connections4010.Count.ToString
                Me.founddevices.Text = i.advdterm.ToString
                Me.foundsources.Text = i.advdsrc.ToString
            End If
        Next

    End Sub

    Public Sub device_info_tab_Load(sender As Object, e As EventArgs) Handles Me.Load
        MainForm.f.DeviceToolStripMenuItem.Visible = True
    End Sub
    Public Sub startadvd()

    End Sub
    ''' <summary>
    ''' If any registered tab already holds master, this tab shows No with sync_name "12". Otherwise
    ''' it claims master through set_master.
    ''' </summary>
    Private Sub check_for_master()
        Dim master As Boolean = False
        For Each i As device_info_tab In MainForm.f.info_list
            If i.master Then
                master = True
                Exit For
            End If
        Next

        If master Then
            Me.master_box.SelectedItem = "No"
            Me.sync_name.Text = "12"
            Me.master = False
        Else
            set_master()

        End If
    End Sub

    ''' <summary>
    ''' Every tab whose guid equals this one becomes master with an empty sync_name. Any other tab
    ''' currently master is demoted to No and "12". This tab changes only if it is itself in
    ''' info_list.
    ''' </summary>
    Public Sub set_master()
        For Each i As device_info_tab In MainForm.f.info_list
            If i.guid = Me.guid Then
                i.sync_name.Text = ""
                i.master_box.SelectedItem = "Yes"
                i.master = True
            Else
                If i.master Then
                    i.sync_name.Text = "12"
                    i.master_box.SelectedItem = "No"
                    i.master = False

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' A lone parent tab cannot give up master: the selection is forced back to Yes and the method
    ''' returns without touching the flag.
    ''' </summary>
    Public Sub clear_master()
        Dim master As Boolean = False
        If MainForm.f.parent_tabcontrol.TabCount = 1 Then
            master_box.SelectedItem = "Yes"
            sync_name.Text = ""
            Return

        Else
            master_box.SelectedItem = "No"
            sync_name.Text = "12"
        End If

        ' This scans the other tabs only, looking for an existing master.
        For Each i As device_info_tab In MainForm.f.info_list
            If i.guid <> Me.guid Then
                If i.master Then
                    master = True
                End If
            End If
        Next

        ' If another tab is master, this one simply drops its flag. If none is, master passes to
        ' the first other non-master tab. That tab's set_master then demotes this one.
        If master Then
            Me.master_box.SelectedItem = "No"
            Me.sync_name.Text = "12"
            Me.master = False
        Else
            For Each i As device_info_tab In MainForm.f.info_list
                If i.guid <> Me.guid Then
                    If Not i.master Then
                        i.sync_name.Text = ""
                        i.master_box.SelectedItem = "Yes"

                        i.set_master()
                        Return
                    End If

                End If
            Next


        End If


    End Sub

    ''' <summary>
    ''' Choosing "yes" in any case claims master; any other choice releases it through clear_master.
    ''' </summary>
    Private Sub master_box_SelectedIndexChanged(sender As Object, e As EventArgs) Handles master_box.SelectedIndexChanged
        If master_box.SelectedItem.ToString.ToLower = "yes" Then
            sync_name.Text = ""
            set_master()
        Else

            clear_master()

        End If
    End Sub

    ''' <summary>
    ''' This is shared so it can be called with just a Device. It finds the tab through
    ''' dev.tabcontrol's "devpanel" control and returns at once when the Device has no tab control.
    ''' </summary>
    Public Shared Sub powercontrol(ByVal dev As Device, ByVal state As Boolean)
        Dim temp_tabcontrol As TabControl = dev.tabcontrol
        If temp_tabcontrol Is Nothing Then
            Return
        End If
        Dim temp_device_info_tab As device_info_tab = TryCast(temp_tabcontrol.Controls("devpanel").Controls(0), device_info_tab)
        ' The state is taken from the label text, not dev.devicestate, so repeated requests only
        ' show a message.
        If state Then
            If temp_device_info_tab.devicestate_label.Text.ToLower = "on" Then
                MsgBox("Device is Already ON")
            Else
                ' LCD panel devices get no port 93 server. For the others, the port is checked on
                ' dev.ip before a server thread is started with the Device as its argument.
                If dev.devicetype.ToString.ToLower <> "lcdpanel" Then
                    If get_utils.checkipportavail(93, dev.ip) Then
                        MainForm.f.BeginServer = New System.Threading.Thread(AddressOf MainForm.f.ServerBegin)
                        MainForm.f.BeginServer.Start(dev)

                    Else
                        MsgBox("Port 93 Cannot Be Bound to " + dev.ip)
                        Return
                    End If

                End If
                ' If a port check fails, a message is shown and the method returns before the
                ' device is marked ON.
                If dev.config._has4010 Then
                    If get_utils.checkipportavail(4010, dev.ip) Then
                        MainForm.f.BeginServer4010 = New System.Threading.Thread(AddressOf MainForm.f.ServerBegin4010)
                        MainForm.f.BeginServer4010.Start(dev)

                    Else
                        MsgBox("Port 4010 Cannot Be Bound to " + dev.ip)
                        Return
                    End If

                End If

                dev.devicestate = True

                temp_device_info_tab.devicestate_label.Text = "ON"
                temp_device_info_tab.PictureBox2.Image = My.Resources._on
            End If
        ElseIf Not state Then
            If temp_device_info_tab.devicestate_label.Text.ToLower = "off" Then
                MsgBox("Device is Already OFF")
            Else
                ' Powering off stops the servers, shows OFF, resets both counters to 0 and clears
                ' both connection lists of the matching device_list entry.
                MainForm.f.stop_server(dev.guid)
                dev.devicestate = False
                temp_device_info_tab.devicestate_label.Text = "OFF"
                temp_device_info_tab.PictureBox2.Image = My.Resources.off
                MainForm.f.statusbar_update(dev, System.EventArgs.Empty)
                For Each i As Device In MainForm.f.device_list
                    If i.guid = temp_device_info_tab.device_guid Then
                        temp_device_info_tab.port93.Text = 0
                        i.connections.Clear()
                        temp_device_info_tab.port4010.Text = 0
                        i.connections4010.Clear()
                    End If
                Next
            End If
        End If

        ' This runs for both branches, so the off path updates the status bar twice.
        MainForm.f.statusbar_update(dev, System.EventArgs.Empty)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        powercontrol(dev, True)
    End Sub
    ''' <summary>
    ''' This is the instance version of the off path in powercontrol. It passes this control, not
    ''' the Device, to statusbar_update.
    ''' </summary>
    Public Sub poweroff()
        If devicestate_label.Text.ToLower = "off" Then
            MsgBox("Device is Already OFF")
            Return
        End If
        MainForm.f.stop_server(dev.guid)
        dev.devicestate = False
        devicestate_label.Text = "OFF"
        PictureBox2.Image = My.Resources.off
        MainForm.f.statusbar_update(Me, System.EventArgs.Empty)
        For Each i As Device In MainForm.f.device_list
            If i.guid = device_guid Then
                port93.Text = 0
                i.connections.Clear()
                port4010.Text = 0
                i.connections4010.Clear()
            End If
        Next
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        powercontrol(dev, False)
    End Sub
    ''' <summary>
    ''' The timer is stopped while a tick runs and restarted at the end with a new random interval.
    ''' </summary>
    Private Sub shortadtimer_Tick(sender As Object, e As EventArgs) Handles shortadtimer.Tick
        shortadtimer.Stop()
        ' nsrc is normalised before sending: "a/b" becomes "b" and an empty value becomes "0".
        If Me.dev.nsrc.Contains("/") Then
            Me.dev.nsrc = Split(Me.dev.nsrc, "/")(1)
        End If
        If Me.dev.nsrc = "" Then
            Me.dev.nsrc = "0"
        End If
        If Me.advert_tick = 7 Then
            ' Only the first registered client for this device sends the full advertisement.
            For Each i As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
                If i.ver_device.guid = dev.guid Then

                    i.raisefullad(i)
                    Exit For
                End If
            Next
            Me.advert_tick = 1
        Else

            LivewireAdvertismentClient.SendShortAdvertisement(False, IPAddress.Parse(Me.dev.ip), IPAddress.Parse(Me.dev.ip), Me.dev.dns, Me.dev.nsrc, Me.dev.guid)
            Me.advert_tick = Me.advert_tick + 1
        End If
        ' Random.Next(15, 25) returns 15 to 24, so the next tick comes 15000 to 24000 ms later.
        Dim rnd As Random = New Random()
        Me.shortadtimer.Interval = (rnd.Next(15, 25)) * 1000
        shortadtimer.Start()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        advdlog = New advdlog(Me.dev)
        advdlog.Show()
    End Sub
    ''' <summary>
    ''' This is a one-shot tick. Every registered client for this device raises a full
    ''' advertisement, then the short cycle begins.
    ''' </summary>
    Private Sub startimer_Tick(sender As Object, e As EventArgs) Handles startimer.Tick
        startimer.Enabled = False
        For Each i As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
            If i.ver_device.guid = dev.guid Then
                i.raisefullad(i)
            End If
        Next

        shortadtimer.Start()

    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Each click registers another client without checking for an existing one, so later full
        ' advertisements from startimer repeat once per client.
        Dim add As New LivewireAdvertismentClient(IPAddress.Parse("239.192.255.3"), IPAddress.Parse(Me.dev.ip), Me.dev)
        MainForm.f.mcast_advd_list.Add(add)
        Me.startimer.Enabled = True
        Me.startimer.Start()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
        For Each i As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
            If i.ver_device.guid = dev.guid Then
                Dim sources As source_dialog = New source_dialog(i.Sources, "", Nothing, Nothing)
                sources.Show()
            End If


        Next
    End Sub

    ''' <summary>
    ''' This opens the device's IP over http with the shell's default handler.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("http://" + Me.dev.ip)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            ' This purges each port 93 client bound to this device. Any exception ends the loop
            ' and is discarded.
            For Each temp_client As TCP_Client In TCP_Client.Clients93
                If temp_client.ver_device.guid = dev.guid Then
                    temp_client.purgeConnected93Client()

                End If


            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        ' The index runs backwards, so if purging removes entries from AllClient4010, the entries
        ' not yet visited keep their positions.
        For i = TCP_Client4010.AllClient4010.Count - 1 To 0 Step -1
            Dim temp_client As TCP_Client4010 = TCP_Client4010.AllClient4010(i)
            If temp_client.ver_device.guid = dev.guid Then
                temp_client.purgeConnected4010Client()


            End If


        Next

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim show As show93Clients = New show93Clients(dev)
        show.Show()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim show As show4010Clients = New show4010Clients(dev)
        show.Show()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' This launches the configured telnet client on port 93. The IP is parsed and re-formatted
        ' first, so only a valid address reaches the argument string.
        If My.Settings.puttylocation IsNot Nothing Then
            If IO.File.Exists(My.Settings.puttylocation) Then
                Dim safe_ip As IPAddress = Nothing
                If Not IPAddress.TryParse(dev.ip, safe_ip) Then
                    MsgBox("Invalid IP Address: " + dev.ip)
                    Return
                End If
                Dim startinfo As New ProcessStartInfo
                startinfo.FileName = My.Settings.puttylocation
                startinfo.Arguments = "-telnet -P 93 " + safe_ip.ToString
                startinfo.UseShellExecute = True
                startinfo.WindowStyle = ProcessWindowStyle.Normal
                Dim p As Process = Process.Start(startinfo)
            Else
                MsgBox("Could not find Telnet Client")


            End If
        Else
            MsgBox("Could not find Telnet Client")

        End If


    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' This is the same launch as Button9, but for port 4010.
        If My.Settings.puttylocation IsNot Nothing Then
            If IO.File.Exists(My.Settings.puttylocation) Then
                Dim safe_ip As IPAddress = Nothing
                If Not IPAddress.TryParse(dev.ip, safe_ip) Then
                    MsgBox("Invalid IP Address: " + dev.ip)
                    Return
                End If
                Dim startinfo As New ProcessStartInfo
                startinfo.FileName = My.Settings.puttylocation
                startinfo.Arguments = "-telnet -P 4010 " + safe_ip.ToString
                startinfo.UseShellExecute = True
                startinfo.WindowStyle = ProcessWindowStyle.Normal
                Dim p As Process = Process.Start(startinfo)
            Else
                MsgBox("Could not find Telnet Client")


            End If
        Else
            MsgBox("Could not find Telnet Client")


        End If
    End Sub
End Class
