' Starts the main window: on load it ends other running copies of the program, reads command-line
' switches, runs the license check that sets maxdevicecount and may start demotimer, then fills
' the device and config combo boxes from folders under config_location, hooks the shared client
' events to form handlers, and offers service control when a particular service is running. Device
' data is read as Devices\<device>\Template and Devices\<device>\Config. PopulateDevices must run
' before the config list is built, because the config lookup uses the device box's current
' selection. Option Compare Text makes every string = and Select Case test here case-insensitive.
Option Compare Text

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public WithEvents connected As TCP_Client
    Public WithEvents disconnected As TCP_Client
    Public WithEvents connected4010 As TCP_Client4010
    Public WithEvents disconnected4010 As TCP_Client4010
    Public WithEvents datain As TCP_Client
    Public WithEvents dataout As TCP_Client
    Public WithEvents datainadvd As LivewireAdvertismentClient
    Public NICS As New List(Of vdmNetworkInterface)
    ''' <summary>
    ''' Root of the device folder tree, under the folder holding the executable; both template scans
    ''' start here.
    ''' </summary>
    Public config_location As String = My.Application.Info.DirectoryPath & "\Devices"
    Public pdms As New List(Of PDM)
    Public mcast_list As New List(Of MulticastEndpoint)
    Public webserver As New List(Of webserver)
    Public gpiotimer_list As New List(Of gpio_timer)
    Public pdmflag_list As New List(Of pdm_flag_timer)
    Public mcast_send_list As New List(Of multicast_panel)
    Public mcast_advd_list As New List(Of LivewireAdvertismentClient)
    Public logbox_list As New List(Of log)
    Public tabpage_list As New List(Of TabPage)
    Public ip_address As New List(Of String)
    Public device_list As New List(Of Device)
    Public info_list As New List(Of device_info_tab)
    Public Const MAPSIZE As Integer = 128
    Public NewNodeMap As New System.Text.StringBuilder(MAPSIZE)
    Public WithEvents mcastin As MulticastEndpoint
    Public WithEvents mcastout As mcast_sender
    Public startthreads As Boolean = True
    ''' <summary>
    ''' Cleared by the -noadvd switch in MainForm_Load.
    ''' </summary>
    Public settings_advd As Boolean = True
    Public showlic As Boolean = False
    Public usevirtualsources As Boolean = False
    Private LVM_SETTEXTBKCOLOR As UInteger = &H1026
    ''' <summary>
    ''' Stays 1 unless one of the license branches in MainForm_Load assigns a count.
    ''' </summary>
    Public maxdevicecount As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim program As Process = Process.GetCurrentProcess()
            ' Matches on process name, so every other running process with the same executable
            ' name is killed and only this instance remains.
            For Each clsProcess As Process In Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
                If clsProcess.Id <> program.Id Then
                    clsProcess.Kill()
                End If
            Next

            ' The first element is the program path, which matches neither case; because of Option
            ' Compare Text, "-NoAdvd" or "-SHOWLIC" also match.
            Dim args As String() = System.Environment.GetCommandLineArgs()
            For Each arg As String In args
                Select Case (arg)
                    Case "-noadvd"
                        settings_advd = False
                    Case "-showlic"
                        showlic = True
                End Select
            Next

            tlli = New TreeksLicensingLibrary2.EasyIntegration.TLLInterface(license.bytInitChunk, "LICENSE_KEY_PLACEHOLDER", False)
            Dim result As DialogResult = DialogResult.None
            ' Four outcomes follow: demo license, license with an expiry date, full license
            ' checked through its feature strings, or no license at all.
            If tlli.MyLicense IsNot Nothing Then
                maxdevicecount = GetDeviceCount(tlli)
                If tlli.MyLicense.IsDemo Then
                    Dim licform As New LicenseForm(tlli, "Demo License Found")
                    result = licform.ShowDialog()
                    ' Yes and Abort both switch to a 10-device demo with demotimer running. OK and
                    ' Ignore keep the count from GetDeviceCount, and any other result exits.
                    If result = DialogResult.Yes Then
                        maxdevicecount = 10
                        demotimer.Start()
                    ElseIf result = DialogResult.OK Then
                        'proceed like nothing just happened
                    ElseIf result = DialogResult.Ignore Then
                        'proceed like nothing just happened
                    ElseIf result = DialogResult.Abort Then
                        maxdevicecount = 10
                        demotimer.Start()
                    Else
                        'user closed the form somehow, like escape key
                        Application.Exit()
                    End If
                ElseIf tlli.MyLicense.ExpirationDateEnabled Then
                    ' Days counts whole days, so a license ending in 6 days 23 hours gives 6 and
                    ' warns. An already expired date gives a negative number and also warns.
                    If tlli.MyLicense.ExpirationDate.Subtract(Date.Now).Days < 7 Then
                        'warn
                        Dim licform As New LicenseForm(tlli, "License Due to Expire")
                        result = licform.ShowDialog()
                        If result = DialogResult.Yes Then
                            'proceed like nothing just happened
                        ElseIf result = DialogResult.OK Then
                            'proceed like nothing just happened
                        ElseIf result = DialogResult.Ignore Then
                            'proceed like nothing just happened
                        End If
                    End If
                Else
                    ' OrElse skips the online revocation check whenever the second feature string
                    ' reads "IGNOREONLINE=true" in any letter case.
                    If tlli.MyLicense.AllowedFeatures(1).Replace("IGNOREONLINE=", "") = "true" OrElse
                    tlli.OnlineRevocationCheck Then
                        ' The prefix is stripped and the rest is converted implicitly, so
                        ' "DEVICECOUNT=4" gives 4. Text that is not a number throws, and the outer
                        ' Catch then calls Application.Exit.
                        maxdevicecount = tlli.MyLicense.AllowedFeatures(0).Replace("DEVICECOUNT=", "")
                    Else
                        Dim licform As New LicenseForm(tlli, "No License Found")
                        result = licform.ShowDialog()
                        If result = DialogResult.Yes Then
                            ' A trial only counts as started when ActivateTrial returns "OK".
                            ' Otherwise the program exits.
                            If tlli.ActivateTrial("") = "OK" Then
                                maxdevicecount = 10
                                demotimer.Start()
                            Else
                                'unable to activate trial license
                                Application.Exit()
                            End If
                        ElseIf result = DialogResult.OK Then
                            'proceed like nothing just happened
                        ElseIf result = DialogResult.Ignore Then
                            'proceed like nothing just happened
                        Else
                            'user closed the form somehow, like escape key
                            Application.Exit()
                        End If
                    End If
                End If
            Else
                Dim licform As New LicenseForm(tlli, "No License Found")
                result = licform.ShowDialog()
                ' With no license object, Abort exits, OK starts the 10-device demo, and Ignore
                ' falls back to GetDeviceCount.
                If result = DialogResult.Abort Then
                    Application.Exit()
                ElseIf result = DialogResult.OK Then
                    maxdevicecount = 10
                    demotimer.Start()
                ElseIf result = DialogResult.Ignore Then
                    maxdevicecount = GetDeviceCount(tlli)
                Else
                    'user closed the form somehow, like escape key
                    Application.Exit()
                End If
            End If
        Catch ex As Exception
            Application.Exit()
        End Try

        status_dev_img.Visible = False
        status_dev_dns.Visible = False
        status_dev_ip.Visible = False

        NICS = vdmNetworkInterface.getInterfaces()
        f = Me
        ' PopulateDevices selects the first device, and the next call reads that selection through
        ' axiadevice.SelectedItem, so these two calls cannot swap places.
        PopulateDevices(GetDeviceTemplate(config_location), config_location)
        ' Empties the config box so the config list built next is its only content.
        device_temp.Items.Clear()
        PopulateDeviceConfig(GetDeviceConfigTemplate(config_location, axiadevice.SelectedItem), config_location)
        get_networkadapter(nic_combobox)
        NotifyIcon1.Visible = True
        UseAdvertisedSourcesToolStripMenuItem.Checked = True

        ' These events are subscribed through the type names, so they are shared events: a raise
        ' from any client instance reaches the same form handler.
        AddHandler TCP_Client.whocon, AddressOf whoConnected_changed
        AddHandler TCP_Client.whodiscon, AddressOf whoDisconnected_changed
        AddHandler TCP_Client.datain, AddressOf datain_changed
        AddHandler TCP_Client.dataout, AddressOf dataout_changed
        AddHandler TCP_Client4010.datain, AddressOf datain_changed
        AddHandler TCP_Client4010.dataout, AddressOf dataout_changed
        AddHandler TCP_Client4010.whocon, AddressOf whoConnected_changed4010
        AddHandler TCP_Client4010.whodiscon, AddressOf whoDisconnected_changed4010
        AddHandler LivewireAdvertismentClient.datainadvd, AddressOf datainadvd_changed
        AddHandler MulticastEndpoint.mcastin, AddressOf mcastin_changed
        AddHandler mcast_sender.mcastout, AddressOf mcastout_changed

        Dim tab_dragger As New TabDragger(parent_tabcontrol, TabDragBehavior.TabDragOut)
        Control.CheckForIllegalCrossThreadCalls = False

        ' Only an OK from the service control dialog lets startup go on. A No answer or any other
        ' dialog result closes the form.
        If checkservices() Then
            If MessageBox.Show("Virtual Device has Detected Axia Services Running" & vbNewLine &
               "Would you like to load Service Control", "Load Service Control?",
                                          MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim service_dialog As New servicecontrol
                Dim sresult As DialogResult = service_dialog.ShowDialog

                If sresult = DialogResult.OK Then
                Else
                    MsgBox("Services Still Running" & vbNewLine & "    Quiting")
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub tabControl1_MouseUp(ByVal sender As Object,
                ByVal e As MouseEventArgs) Handles parent_tabcontrol.MouseUp
        If e.Button = MouseButtons.Right Then
            ' SelectedIndex is -1 when there are no tabs, and the first test keeps GetTabRect from
            ' being called with it. The menu opens only when the right-click lands on the selected
            ' tab's header.
            If parent_tabcontrol.SelectedIndex >= 0 AndAlso parent_tabcontrol.GetTabRect(parent_tabcontrol.SelectedIndex).Contains(New Point(e.X, e.Y)) Then
                showhide.Show(parent_tabcontrol, e.X, e.Y)
                ' The page's Tag is copied onto the menu and its hide item, so their handlers know
                ' which page was clicked.
                showhide.Tag = parent_tabcontrol.TabPages(parent_tabcontrol.SelectedIndex).Tag
                HideToolStripMenuItem1.Tag = parent_tabcontrol.TabPages(parent_tabcontrol.SelectedIndex).Tag
            End If
        End If
    End Sub

    Public Function checkservices() As Boolean
        Dim result As Boolean = False
        ' Starts as an empty array, so the loop below simply finds nothing when GetServices fails.
        Dim services As ServiceProcess.ServiceController() = {}
        Try
            services = ServiceProcess.ServiceController.GetServices
        Catch ex As Exception
            ' A service list that cannot be read (as under Mono) counts as no such service running.
        End Try
        ' The loop does not stop early; one running service with the matching lowercase name is
        ' enough to return True.
        For Each service As ServiceProcess.ServiceController In services
            If service.ServiceName.ToLower = "axialwrd" And service.Status = ServiceProcess.ServiceControllerStatus.Running Then
                result = True
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Collects the file names, extension included, in every Template subfolder one level below
    ''' location, across all device folders.
    ''' </summary>
    Public Function GetDeviceTemplate(ByVal location As String) As List(Of String)
        Dim result As New List(Of String)
        If Not IO.Directory.Exists(location) Then
            MsgBox("Cant Find Configs Directory")
            Return result
        End If
        Dim dirs As String() = IO.Directory.GetDirectories(location)
        For Each dir As String In dirs
            Dim subdirs As String() = IO.Directory.GetDirectories(dir)
            For Each subdir In subdirs
                ' For example, Devices\Node\Template\Node.xml adds "Node.xml". PopulateDevices
                ' shows it as "Node", and GetDeviceConfigTemplate then looks for a folder named
                ' Node. A template file therefore needs its folder's name for its configs to be
                ' found.
                If IO.Path.GetFileName(subdir) = "Template" Then
                    Dim files As String() = IO.Directory.GetFiles(subdir)
                    For Each file In files
                        file = IO.Path.GetFileName(file)
                        file = file.Replace("\", "")
                        result.Add(file)
                    Next
                End If
            Next
        Next
        Return result
    End Function


    ''' <summary>
    ''' Returns the file names in location\&lt;device&gt;\Config for the folder whose name equals
    ''' device.
    ''' </summary>
    Public Function GetDeviceConfigTemplate(ByVal location As String, ByVal device As String) As List(Of String)
        Dim result As New List(Of String)
        If Not IO.Directory.Exists(location) Then
            MsgBox("Cant Find Configs Directory")
            Return result
        End If
        Dim dirs As String() = IO.Directory.GetDirectories(location)
        For Each dir As String In dirs
            Dim trimmed As String = IO.Path.GetFileName(dir)
            If trimmed = device Then
                Dim subdirs As String() = IO.Directory.GetDirectories(dir)
                For Each subdir In subdirs
                    If IO.Path.GetFileName(subdir) = "Config" Then
                        Dim files As String() = IO.Directory.GetFiles(subdir)
                        For Each file In files
                            file = IO.Path.GetFileName(file)
                            file = file.Replace("\", "")
                            result.Add(file)
                        Next
                    End If
                Next
            End If
        Next
        ' "Default" is always the last entry when the directory exists. The early return above
        ' gives an empty list without it.
        result.Add("Default")
        Return result
    End Function

    Public Sub PopulateDevices(ByVal devices As List(Of String), ByVal location As String)
        For Each device In devices
            ' Strips ".xml" so the box shows bare names, which then serve as folder names in the
            ' config lookup.
            device = device.Replace(".xml", "")
            axiadevice.Items.Add(device)
        Next
        If axiadevice.Items.Count > 0 Then
            axiadevice.SelectedIndex = 0
        End If
    End Sub

    Public Sub PopulateDeviceConfig(ByVal devices As List(Of String), ByVal location As String)
        ' This fixed entry always sits at index 0, ahead of the listed configs.
        device_temp.Items.Add("Import Iprobe Config")
        For Each device In devices
            device = device.Replace(".xml", "")
            device_temp.Items.Add(device)
        Next
        ' Selects by value, so "Default" is picked wherever it ends up in the list.
        device_temp.SelectedItem = "Default"
    End Sub

    ''' <summary>
    ''' Each top-level tab page is expected to hold a TabControl as its first control. Inside it,
    ''' the page titled "Device Info" must hold a device_info_tab first, or the implicit casts
    ''' throw.
    ''' </summary>
    Public Sub startadvd()
        For Each te As TabPage In parent_tabcontrol.TabPages
            Dim tc As TabControl = te.Controls(0)
            For Each dev As TabPage In tc.TabPages
                If dev.Text = "Device Info" Then
                    Dim info As device_info_tab = dev.Controls(0)
                    info.startadvd()
                    ' Leaves the inner loop after the first "Device Info" page, so each device's
                    ' startadvd runs at most once per call.
                    Exit For
                End If
            Next
        Next
    End Sub


End Class
