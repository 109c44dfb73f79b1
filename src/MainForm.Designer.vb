Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.nic_combobox = New System.Windows.Forms.ComboBox()
        Me.axiadevice = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.parent_tabcontrol = New System.Windows.Forms.TabControl()
        Me.dns = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ipv4_avail_address = New System.Windows.Forms.ComboBox()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.delete_device = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadDeviceConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveDeviceConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyConfigFromDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadToDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirtualConfigWithSocketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirtualConfigNoSocketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.IProbeConfigWithSocketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IProbeConfigNoSocketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageNetworkINterfacesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshAdaptersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearDevicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SortDeviceListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByIPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SourcesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateSourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowHideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlobalSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndockAllTabsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DockAllTabsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMultiAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DestinationsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseVirtualDeviceSourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseAdvertisedSourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllEnabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllDisabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllStereoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllMonoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllLiveStreamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllStandardStreamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllFadersOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PGM1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PGM2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PGM3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PGM4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AUXAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AUXBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AUXCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AUXDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOnToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOffToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StreamCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddStreamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeterCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ICHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LOWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NOLOWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CLIPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NOCLIPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeterModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardStereoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepStereoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxMetersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OCHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LOWToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NOLOWToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CLIPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NOCLIPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeterModeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomStereoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomLeftToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomRightToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepStereoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepLeftToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepRightToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeroMetersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxMetersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ALLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LOWToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NOLOWToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CLIPToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NOCLIPToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeterModeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomStereoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomLeftToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomRightToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepStereoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepLeftToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepRightToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetMetersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxMetersToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VmodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddVmodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.StreamTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StreamTypeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Destination0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DestinationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddDestinationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllToSourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllFromSourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllStereoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllMonoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllTo0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddDestinationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VmixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllVmixersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableFadersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThisVmixerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableFadersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeDNSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLearntAdvertisementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLearntDevicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowWebserverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLWRDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLWCPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowADVDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowGPIORToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowVERToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMTRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllMulticastGPIOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowShortAdvertisementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowShortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCMSGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADDGPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowSnakemodeClientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddGPOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddEncoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddDecoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPIOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TZDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.config_save = New System.Windows.Forms.SaveFileDialog()
        Me.config_load = New System.Windows.Forms.OpenFileDialog()
        Me.device_temp = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_dev_dns = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_dev_ip = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_dev_img = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.demotimer = New System.Windows.Forms.Timer(Me.components)
        Me.showhide = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADDTZDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.delete_device.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.showhide.SuspendLayout()
        Me.SuspendLayout()
        '
        'nic_combobox
        '
        Me.nic_combobox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.nic_combobox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.nic_combobox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nic_combobox.FormattingEnabled = True
        Me.nic_combobox.Location = New System.Drawing.Point(12, 38)
        Me.nic_combobox.Name = "nic_combobox"
        Me.nic_combobox.Size = New System.Drawing.Size(182, 25)
        Me.nic_combobox.TabIndex = 9
        '
        'axiadevice
        '
        Me.axiadevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.axiadevice.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.axiadevice.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.axiadevice.FormattingEnabled = True
        Me.axiadevice.Location = New System.Drawing.Point(12, 131)
        Me.axiadevice.Name = "axiadevice"
        Me.axiadevice.Size = New System.Drawing.Size(182, 25)
        Me.axiadevice.TabIndex = 12
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 193)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(182, 34)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "ADD DEVICE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'parent_tabcontrol
        '
        Me.parent_tabcontrol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.parent_tabcontrol.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.parent_tabcontrol.HotTrack = True
        Me.parent_tabcontrol.Location = New System.Drawing.Point(200, 36)
        Me.parent_tabcontrol.Name = "parent_tabcontrol"
        Me.parent_tabcontrol.SelectedIndex = 0
        Me.parent_tabcontrol.Size = New System.Drawing.Size(951, 591)
        Me.parent_tabcontrol.TabIndex = 17
        '
        'dns
        '
        Me.dns.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dns.Location = New System.Drawing.Point(12, 100)
        Me.dns.MaxLength = 20
        Me.dns.Name = "dns"
        Me.dns.Size = New System.Drawing.Size(142, 25)
        Me.dns.TabIndex = 18
        Me.dns.Text = "DNS-NAME-001"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(156, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 17)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "DNS"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ipv4_avail_address
        '
        Me.ipv4_avail_address.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ipv4_avail_address.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ipv4_avail_address.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ipv4_avail_address.FormattingEnabled = True
        Me.ipv4_avail_address.Location = New System.Drawing.Point(12, 69)
        Me.ipv4_avail_address.Name = "ipv4_avail_address"
        Me.ipv4_avail_address.Size = New System.Drawing.Size(182, 25)
        Me.ipv4_avail_address.TabIndex = 20
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "VirtualDeviceManager"
        '
        'delete_device
        '
        Me.delete_device.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete_device.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewToolStripMenuItem1, Me.DeviceInformationToolStripMenuItem, Me.ToolStripMenuItem18, Me.LoadDeviceConfigToolStripMenuItem, Me.SaveDeviceConfigToolStripMenuItem, Me.ToolStripMenuItem2, Me.CopyConfigFromDeviceToolStripMenuItem, Me.UploadToDeviceToolStripMenuItem, Me.ToolStripMenuItem3, Me.DeleteToolStripMenuItem})
        Me.delete_device.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.delete_device.Name = "ContextMenuStrip2"
        Me.delete_device.ShowItemToolTips = False
        Me.delete_device.Size = New System.Drawing.Size(198, 176)
        '
        'ViewToolStripMenuItem1
        '
        Me.ViewToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem, Me.HideToolStripMenuItem})
        Me.ViewToolStripMenuItem1.Name = "ViewToolStripMenuItem1"
        Me.ViewToolStripMenuItem1.Size = New System.Drawing.Size(197, 22)
        Me.ViewToolStripMenuItem1.Text = "View"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.HideToolStripMenuItem.Text = "Hide"
        '
        'DeviceInformationToolStripMenuItem
        '
        Me.DeviceInformationToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DeviceInformationToolStripMenuItem.Name = "DeviceInformationToolStripMenuItem"
        Me.DeviceInformationToolStripMenuItem.ShowShortcutKeys = False
        Me.DeviceInformationToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DeviceInformationToolStripMenuItem.Text = "Device Information"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(194, 6)
        '
        'LoadDeviceConfigToolStripMenuItem
        '
        Me.LoadDeviceConfigToolStripMenuItem.Name = "LoadDeviceConfigToolStripMenuItem"
        Me.LoadDeviceConfigToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.LoadDeviceConfigToolStripMenuItem.Text = "Load Device Config"
        '
        'SaveDeviceConfigToolStripMenuItem
        '
        Me.SaveDeviceConfigToolStripMenuItem.Name = "SaveDeviceConfigToolStripMenuItem"
        Me.SaveDeviceConfigToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.SaveDeviceConfigToolStripMenuItem.Text = "Save Device Config"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(194, 6)
        '
        'CopyConfigFromDeviceToolStripMenuItem
        '
        Me.CopyConfigFromDeviceToolStripMenuItem.Name = "CopyConfigFromDeviceToolStripMenuItem"
        Me.CopyConfigFromDeviceToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CopyConfigFromDeviceToolStripMenuItem.Text = "Download From Device"
        '
        'UploadToDeviceToolStripMenuItem
        '
        Me.UploadToDeviceToolStripMenuItem.Name = "UploadToDeviceToolStripMenuItem"
        Me.UploadToDeviceToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.UploadToDeviceToolStripMenuItem.Text = "Upload To Device"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(194, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.Location = New System.Drawing.Point(12, 233)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(182, 394)
        Me.TreeView1.TabIndex = 26
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.SourcesToolStripMenuItem, Me.ConsoleToolStripMenuItem, Me.StreamCheckToolStripMenuItem, Me.MeterCheckToolStripMenuItem, Me.VmodeToolStripMenuItem, Me.DestinationsToolStripMenuItem, Me.VmixToolStripMenuItem, Me.DeviceToolStripMenuItem, Me.LogToolStripMenuItem, Me.GPIToolStripMenuItem, Me.GPOToolStripMenuItem, Me.EncoderToolStripMenuItem, Me.DecoderToolStripMenuItem, Me.GPIOToolStripMenuItem, Me.TZDToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1163, 24)
        Me.MenuStrip1.TabIndex = 27
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripMenuItem5, Me.LoadConfigToolStripMenuItem, Me.ToolStripMenuItem10, Me.SaveConfigToolStripMenuItem, Me.ToolStripMenuItem6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomDeviceToolStripMenuItem})
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'CustomDeviceToolStripMenuItem
        '
        Me.CustomDeviceToolStripMenuItem.Name = "CustomDeviceToolStripMenuItem"
        Me.CustomDeviceToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.CustomDeviceToolStripMenuItem.Text = "Custom Device"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(171, 6)
        '
        'LoadConfigToolStripMenuItem
        '
        Me.LoadConfigToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VirtualConfigWithSocketsToolStripMenuItem, Me.VirtualConfigNoSocketsToolStripMenuItem, Me.ToolStripMenuItem17, Me.IProbeConfigWithSocketsToolStripMenuItem, Me.IProbeConfigNoSocketsToolStripMenuItem})
        Me.LoadConfigToolStripMenuItem.Name = "LoadConfigToolStripMenuItem"
        Me.LoadConfigToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.LoadConfigToolStripMenuItem.Text = "Load"
        '
        'VirtualConfigWithSocketsToolStripMenuItem
        '
        Me.VirtualConfigWithSocketsToolStripMenuItem.Name = "VirtualConfigWithSocketsToolStripMenuItem"
        Me.VirtualConfigWithSocketsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.VirtualConfigWithSocketsToolStripMenuItem.Text = "Virtual Config (With Sockets)"
        '
        'VirtualConfigNoSocketsToolStripMenuItem
        '
        Me.VirtualConfigNoSocketsToolStripMenuItem.Name = "VirtualConfigNoSocketsToolStripMenuItem"
        Me.VirtualConfigNoSocketsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.VirtualConfigNoSocketsToolStripMenuItem.Text = "Virtual Config (No Sockets)"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(249, 6)
        '
        'IProbeConfigWithSocketsToolStripMenuItem
        '
        Me.IProbeConfigWithSocketsToolStripMenuItem.Name = "IProbeConfigWithSocketsToolStripMenuItem"
        Me.IProbeConfigWithSocketsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.IProbeConfigWithSocketsToolStripMenuItem.Text = "VDM Probe Config (With Sockets)"
        '
        'IProbeConfigNoSocketsToolStripMenuItem
        '
        Me.IProbeConfigNoSocketsToolStripMenuItem.Name = "IProbeConfigNoSocketsToolStripMenuItem"
        Me.IProbeConfigNoSocketsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.IProbeConfigNoSocketsToolStripMenuItem.Text = "VDM Probe Config (No Sockets)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(171, 6)
        '
        'SaveConfigToolStripMenuItem
        '
        Me.SaveConfigToolStripMenuItem.Name = "SaveConfigToolStripMenuItem"
        Me.SaveConfigToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SaveConfigToolStripMenuItem.Text = "Save Virtual Config"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(171, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageNetworkINterfacesToolStripMenuItem, Me.RefreshAdaptersToolStripMenuItem, Me.ClearDevicesToolStripMenuItem, Me.ToolStripMenuItem7, Me.SortDeviceListToolStripMenuItem})
        Me.EditToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'ManageNetworkINterfacesToolStripMenuItem
        '
        Me.ManageNetworkINterfacesToolStripMenuItem.Name = "ManageNetworkINterfacesToolStripMenuItem"
        Me.ManageNetworkINterfacesToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ManageNetworkINterfacesToolStripMenuItem.Text = "Manage Network Interfaces"
        '
        'RefreshAdaptersToolStripMenuItem
        '
        Me.RefreshAdaptersToolStripMenuItem.Name = "RefreshAdaptersToolStripMenuItem"
        Me.RefreshAdaptersToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.RefreshAdaptersToolStripMenuItem.Text = "Refresh"
        '
        'ClearDevicesToolStripMenuItem
        '
        Me.ClearDevicesToolStripMenuItem.Name = "ClearDevicesToolStripMenuItem"
        Me.ClearDevicesToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ClearDevicesToolStripMenuItem.Text = "Clear Devices"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(216, 6)
        '
        'SortDeviceListToolStripMenuItem
        '
        Me.SortDeviceListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ByNameToolStripMenuItem, Me.ByIPToolStripMenuItem})
        Me.SortDeviceListToolStripMenuItem.Name = "SortDeviceListToolStripMenuItem"
        Me.SortDeviceListToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SortDeviceListToolStripMenuItem.Text = "Sort Device List"
        '
        'ByNameToolStripMenuItem
        '
        Me.ByNameToolStripMenuItem.Name = "ByNameToolStripMenuItem"
        Me.ByNameToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ByNameToolStripMenuItem.Text = "By Name"
        '
        'ByIPToolStripMenuItem
        '
        Me.ByIPToolStripMenuItem.Name = "ByIPToolStripMenuItem"
        Me.ByIPToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ByIPToolStripMenuItem.Text = "By IP"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SourcesToolStripMenuItem1, Me.DuplicateSourcesToolStripMenuItem, Me.DevicesToolStripMenuItem, Me.ToolStripMenuItem4, Me.ShowHideToolStripMenuItem})
        Me.ViewToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'SourcesToolStripMenuItem1
        '
        Me.SourcesToolStripMenuItem1.Name = "SourcesToolStripMenuItem1"
        Me.SourcesToolStripMenuItem1.Size = New System.Drawing.Size(243, 22)
        Me.SourcesToolStripMenuItem1.Text = "Virtual Device Sources"
        '
        'DuplicateSourcesToolStripMenuItem
        '
        Me.DuplicateSourcesToolStripMenuItem.Name = "DuplicateSourcesToolStripMenuItem"
        Me.DuplicateSourcesToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.DuplicateSourcesToolStripMenuItem.Text = "Virtual Device Duplicate Sources"
        '
        'DevicesToolStripMenuItem
        '
        Me.DevicesToolStripMenuItem.Name = "DevicesToolStripMenuItem"
        Me.DevicesToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.DevicesToolStripMenuItem.Text = "Virtual Devices"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(240, 6)
        '
        'ShowHideToolStripMenuItem
        '
        Me.ShowHideToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowAllToolStripMenuItem, Me.HideAllToolStripMenuItem})
        Me.ShowHideToolStripMenuItem.Name = "ShowHideToolStripMenuItem"
        Me.ShowHideToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ShowHideToolStripMenuItem.Text = "Show/Hide"
        '
        'ShowAllToolStripMenuItem
        '
        Me.ShowAllToolStripMenuItem.Name = "ShowAllToolStripMenuItem"
        Me.ShowAllToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ShowAllToolStripMenuItem.Text = "Show All"
        '
        'HideAllToolStripMenuItem
        '
        Me.HideAllToolStripMenuItem.Name = "HideAllToolStripMenuItem"
        Me.HideAllToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.HideAllToolStripMenuItem.Text = "Hide All"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GlobalSettingsToolStripMenuItem, Me.ToolStripMenuItem16, Me.UndockAllTabsToolStripMenuItem, Me.DockAllTabsToolStripMenuItem, Me.AddMultiAddressToolStripMenuItem, Me.DestinationsToolStripMenuItem1})
        Me.OptionsToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'GlobalSettingsToolStripMenuItem
        '
        Me.GlobalSettingsToolStripMenuItem.Name = "GlobalSettingsToolStripMenuItem"
        Me.GlobalSettingsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.GlobalSettingsToolStripMenuItem.Text = "Global Settings"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(172, 6)
        '
        'UndockAllTabsToolStripMenuItem
        '
        Me.UndockAllTabsToolStripMenuItem.Name = "UndockAllTabsToolStripMenuItem"
        Me.UndockAllTabsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.UndockAllTabsToolStripMenuItem.Text = "Undock All Devices"
        '
        'DockAllTabsToolStripMenuItem
        '
        Me.DockAllTabsToolStripMenuItem.Name = "DockAllTabsToolStripMenuItem"
        Me.DockAllTabsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.DockAllTabsToolStripMenuItem.Text = "Dock All Devices"
        '
        'AddMultiAddressToolStripMenuItem
        '
        Me.AddMultiAddressToolStripMenuItem.Name = "AddMultiAddressToolStripMenuItem"
        Me.AddMultiAddressToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AddMultiAddressToolStripMenuItem.Text = "Add Multi Address"
        Me.AddMultiAddressToolStripMenuItem.ToolTipText = "Launch Multiple IP Address Window"
        '
        'DestinationsToolStripMenuItem1
        '
        Me.DestinationsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseVirtualDeviceSourcesToolStripMenuItem, Me.UseAdvertisedSourcesToolStripMenuItem})
        Me.DestinationsToolStripMenuItem1.Name = "DestinationsToolStripMenuItem1"
        Me.DestinationsToolStripMenuItem1.Size = New System.Drawing.Size(175, 22)
        Me.DestinationsToolStripMenuItem1.Text = "Destinations"
        '
        'UseVirtualDeviceSourcesToolStripMenuItem
        '
        Me.UseVirtualDeviceSourcesToolStripMenuItem.Name = "UseVirtualDeviceSourcesToolStripMenuItem"
        Me.UseVirtualDeviceSourcesToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.UseVirtualDeviceSourcesToolStripMenuItem.Text = "Use Virtual Device Sources"
        Me.UseVirtualDeviceSourcesToolStripMenuItem.ToolTipText = "Limited to Sources Created Inside Virtual Device Application"
        '
        'UseAdvertisedSourcesToolStripMenuItem
        '
        Me.UseAdvertisedSourcesToolStripMenuItem.Name = "UseAdvertisedSourcesToolStripMenuItem"
        Me.UseAdvertisedSourcesToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.UseAdvertisedSourcesToolStripMenuItem.Text = "Use Advertised Sources"
        Me.UseAdvertisedSourcesToolStripMenuItem.ToolTipText = "Use Sources Learnt From Advertisements "
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LicenseToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AboutToolStripMenuItem1})
        Me.AboutToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AboutToolStripMenuItem.Text = "Help"
        '
        'LicenseToolStripMenuItem
        '
        Me.LicenseToolStripMenuItem.Name = "LicenseToolStripMenuItem"
        Me.LicenseToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.LicenseToolStripMenuItem.Text = "License"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(113, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'SourcesToolStripMenuItem
        '
        Me.SourcesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSourceToolStripMenuItem, Me.ToolStripMenuItem11, Me.AllEnabledToolStripMenuItem, Me.AllDisabledToolStripMenuItem, Me.AllStereoToolStripMenuItem, Me.AllMonoToolStripMenuItem, Me.AllLiveStreamsToolStripMenuItem, Me.AllStandardStreamsToolStripMenuItem})
        Me.SourcesToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SourcesToolStripMenuItem.Name = "SourcesToolStripMenuItem"
        Me.SourcesToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.SourcesToolStripMenuItem.Text = "Sources"
        Me.SourcesToolStripMenuItem.Visible = False
        '
        'AddSourceToolStripMenuItem
        '
        Me.AddSourceToolStripMenuItem.Name = "AddSourceToolStripMenuItem"
        Me.AddSourceToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AddSourceToolStripMenuItem.Text = "Add Source"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(180, 6)
        '
        'AllEnabledToolStripMenuItem
        '
        Me.AllEnabledToolStripMenuItem.Name = "AllEnabledToolStripMenuItem"
        Me.AllEnabledToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllEnabledToolStripMenuItem.Text = "All Enabled"
        '
        'AllDisabledToolStripMenuItem
        '
        Me.AllDisabledToolStripMenuItem.Name = "AllDisabledToolStripMenuItem"
        Me.AllDisabledToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllDisabledToolStripMenuItem.Text = "All Disabled"
        '
        'AllStereoToolStripMenuItem
        '
        Me.AllStereoToolStripMenuItem.Name = "AllStereoToolStripMenuItem"
        Me.AllStereoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllStereoToolStripMenuItem.Text = "All Stereo"
        '
        'AllMonoToolStripMenuItem
        '
        Me.AllMonoToolStripMenuItem.Name = "AllMonoToolStripMenuItem"
        Me.AllMonoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllMonoToolStripMenuItem.Text = "All Mono"
        '
        'AllLiveStreamsToolStripMenuItem
        '
        Me.AllLiveStreamsToolStripMenuItem.Name = "AllLiveStreamsToolStripMenuItem"
        Me.AllLiveStreamsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllLiveStreamsToolStripMenuItem.Text = "All Live Streams"
        '
        'AllStandardStreamsToolStripMenuItem
        '
        Me.AllStandardStreamsToolStripMenuItem.Name = "AllStandardStreamsToolStripMenuItem"
        Me.AllStandardStreamsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllStandardStreamsToolStripMenuItem.Text = "All Standard Streams"
        '
        'ConsoleToolStripMenuItem
        '
        Me.ConsoleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllFadersOnToolStripMenuItem, Me.PGM1ToolStripMenuItem, Me.PGM2ToolStripMenuItem, Me.PGM3ToolStripMenuItem, Me.PGM4ToolStripMenuItem, Me.AUXAToolStripMenuItem, Me.AUXBToolStripMenuItem, Me.AUXCToolStripMenuItem, Me.AUXDToolStripMenuItem, Me.PeviewToolStripMenuItem, Me.ResetAllToolStripMenuItem})
        Me.ConsoleToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ConsoleToolStripMenuItem.Name = "ConsoleToolStripMenuItem"
        Me.ConsoleToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ConsoleToolStripMenuItem.Text = "Console"
        Me.ConsoleToolStripMenuItem.Visible = False
        '
        'AllFadersOnToolStripMenuItem
        '
        Me.AllFadersOnToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem, Me.AllOffToolStripMenuItem})
        Me.AllFadersOnToolStripMenuItem.Name = "AllFadersOnToolStripMenuItem"
        Me.AllFadersOnToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.AllFadersOnToolStripMenuItem.Text = "Faders"
        '
        'AllOnToolStripMenuItem
        '
        Me.AllOnToolStripMenuItem.Name = "AllOnToolStripMenuItem"
        Me.AllOnToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem.Text = "All On"
        '
        'AllOffToolStripMenuItem
        '
        Me.AllOffToolStripMenuItem.Name = "AllOffToolStripMenuItem"
        Me.AllOffToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem.Text = "All Off"
        '
        'PGM1ToolStripMenuItem
        '
        Me.PGM1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem1, Me.AllOffToolStripMenuItem1})
        Me.PGM1ToolStripMenuItem.Name = "PGM1ToolStripMenuItem"
        Me.PGM1ToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.PGM1ToolStripMenuItem.Text = "PGM1"
        '
        'AllOnToolStripMenuItem1
        '
        Me.AllOnToolStripMenuItem1.Name = "AllOnToolStripMenuItem1"
        Me.AllOnToolStripMenuItem1.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem1.Text = "All On"
        '
        'AllOffToolStripMenuItem1
        '
        Me.AllOffToolStripMenuItem1.Name = "AllOffToolStripMenuItem1"
        Me.AllOffToolStripMenuItem1.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem1.Text = "All Off"
        '
        'PGM2ToolStripMenuItem
        '
        Me.PGM2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem2, Me.AllOffToolStripMenuItem2})
        Me.PGM2ToolStripMenuItem.Name = "PGM2ToolStripMenuItem"
        Me.PGM2ToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.PGM2ToolStripMenuItem.Text = "PGM2"
        '
        'AllOnToolStripMenuItem2
        '
        Me.AllOnToolStripMenuItem2.Name = "AllOnToolStripMenuItem2"
        Me.AllOnToolStripMenuItem2.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem2.Text = "All On"
        '
        'AllOffToolStripMenuItem2
        '
        Me.AllOffToolStripMenuItem2.Name = "AllOffToolStripMenuItem2"
        Me.AllOffToolStripMenuItem2.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem2.Text = "All Off"
        '
        'PGM3ToolStripMenuItem
        '
        Me.PGM3ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem3, Me.AllOffToolStripMenuItem3})
        Me.PGM3ToolStripMenuItem.Name = "PGM3ToolStripMenuItem"
        Me.PGM3ToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.PGM3ToolStripMenuItem.Text = "PGM3"
        '
        'AllOnToolStripMenuItem3
        '
        Me.AllOnToolStripMenuItem3.Name = "AllOnToolStripMenuItem3"
        Me.AllOnToolStripMenuItem3.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem3.Text = "All On"
        '
        'AllOffToolStripMenuItem3
        '
        Me.AllOffToolStripMenuItem3.Name = "AllOffToolStripMenuItem3"
        Me.AllOffToolStripMenuItem3.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem3.Text = "All Off"
        '
        'PGM4ToolStripMenuItem
        '
        Me.PGM4ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem4, Me.AllOffToolStripMenuItem4})
        Me.PGM4ToolStripMenuItem.Name = "PGM4ToolStripMenuItem"
        Me.PGM4ToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.PGM4ToolStripMenuItem.Text = "PGM4"
        '
        'AllOnToolStripMenuItem4
        '
        Me.AllOnToolStripMenuItem4.Name = "AllOnToolStripMenuItem4"
        Me.AllOnToolStripMenuItem4.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem4.Text = "All On"
        '
        'AllOffToolStripMenuItem4
        '
        Me.AllOffToolStripMenuItem4.Name = "AllOffToolStripMenuItem4"
        Me.AllOffToolStripMenuItem4.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem4.Text = "All Off"
        '
        'AUXAToolStripMenuItem
        '
        Me.AUXAToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem5, Me.AllOffToolStripMenuItem5})
        Me.AUXAToolStripMenuItem.Name = "AUXAToolStripMenuItem"
        Me.AUXAToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.AUXAToolStripMenuItem.Text = "AUXA"
        '
        'AllOnToolStripMenuItem5
        '
        Me.AllOnToolStripMenuItem5.Name = "AllOnToolStripMenuItem5"
        Me.AllOnToolStripMenuItem5.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem5.Text = "All On"
        '
        'AllOffToolStripMenuItem5
        '
        Me.AllOffToolStripMenuItem5.Name = "AllOffToolStripMenuItem5"
        Me.AllOffToolStripMenuItem5.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem5.Text = "All Off"
        '
        'AUXBToolStripMenuItem
        '
        Me.AUXBToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem6, Me.AllOffToolStripMenuItem6})
        Me.AUXBToolStripMenuItem.Name = "AUXBToolStripMenuItem"
        Me.AUXBToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.AUXBToolStripMenuItem.Text = "AUXB"
        '
        'AllOnToolStripMenuItem6
        '
        Me.AllOnToolStripMenuItem6.Name = "AllOnToolStripMenuItem6"
        Me.AllOnToolStripMenuItem6.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem6.Text = "All On"
        '
        'AllOffToolStripMenuItem6
        '
        Me.AllOffToolStripMenuItem6.Name = "AllOffToolStripMenuItem6"
        Me.AllOffToolStripMenuItem6.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem6.Text = "All Off"
        '
        'AUXCToolStripMenuItem
        '
        Me.AUXCToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem7, Me.AllOffToolStripMenuItem7})
        Me.AUXCToolStripMenuItem.Name = "AUXCToolStripMenuItem"
        Me.AUXCToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.AUXCToolStripMenuItem.Text = "AUXC"
        '
        'AllOnToolStripMenuItem7
        '
        Me.AllOnToolStripMenuItem7.Name = "AllOnToolStripMenuItem7"
        Me.AllOnToolStripMenuItem7.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem7.Text = "All On"
        '
        'AllOffToolStripMenuItem7
        '
        Me.AllOffToolStripMenuItem7.Name = "AllOffToolStripMenuItem7"
        Me.AllOffToolStripMenuItem7.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem7.Text = "All Off"
        '
        'AUXDToolStripMenuItem
        '
        Me.AUXDToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem8, Me.AllOffToolStripMenuItem8})
        Me.AUXDToolStripMenuItem.Name = "AUXDToolStripMenuItem"
        Me.AUXDToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.AUXDToolStripMenuItem.Text = "AUXD"
        '
        'AllOnToolStripMenuItem8
        '
        Me.AllOnToolStripMenuItem8.Name = "AllOnToolStripMenuItem8"
        Me.AllOnToolStripMenuItem8.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem8.Text = "All On"
        '
        'AllOffToolStripMenuItem8
        '
        Me.AllOffToolStripMenuItem8.Name = "AllOffToolStripMenuItem8"
        Me.AllOffToolStripMenuItem8.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem8.Text = "All Off"
        '
        'PeviewToolStripMenuItem
        '
        Me.PeviewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOnToolStripMenuItem9, Me.AllOffToolStripMenuItem9})
        Me.PeviewToolStripMenuItem.Name = "PeviewToolStripMenuItem"
        Me.PeviewToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.PeviewToolStripMenuItem.Text = "Preview"
        '
        'AllOnToolStripMenuItem9
        '
        Me.AllOnToolStripMenuItem9.Name = "AllOnToolStripMenuItem9"
        Me.AllOnToolStripMenuItem9.Size = New System.Drawing.Size(108, 22)
        Me.AllOnToolStripMenuItem9.Text = "All On"
        '
        'AllOffToolStripMenuItem9
        '
        Me.AllOffToolStripMenuItem9.Name = "AllOffToolStripMenuItem9"
        Me.AllOffToolStripMenuItem9.Size = New System.Drawing.Size(108, 22)
        Me.AllOffToolStripMenuItem9.Text = "All Off"
        '
        'ResetAllToolStripMenuItem
        '
        Me.ResetAllToolStripMenuItem.Name = "ResetAllToolStripMenuItem"
        Me.ResetAllToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.ResetAllToolStripMenuItem.Text = "Reset All"
        '
        'StreamCheckToolStripMenuItem
        '
        Me.StreamCheckToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddStreamToolStripMenuItem, Me.ToolStripMenuItem12, Me.AllToolStripMenuItem, Me.AllDownToolStripMenuItem})
        Me.StreamCheckToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StreamCheckToolStripMenuItem.Name = "StreamCheckToolStripMenuItem"
        Me.StreamCheckToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.StreamCheckToolStripMenuItem.Text = "Stream Check"
        Me.StreamCheckToolStripMenuItem.Visible = False
        '
        'AddStreamToolStripMenuItem
        '
        Me.AddStreamToolStripMenuItem.Name = "AddStreamToolStripMenuItem"
        Me.AddStreamToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AddStreamToolStripMenuItem.Text = "Add Stream"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(133, 6)
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AllToolStripMenuItem.Text = "All  Up"
        '
        'AllDownToolStripMenuItem
        '
        Me.AllDownToolStripMenuItem.Name = "AllDownToolStripMenuItem"
        Me.AllDownToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AllDownToolStripMenuItem.Text = "All Down"
        '
        'MeterCheckToolStripMenuItem
        '
        Me.MeterCheckToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMeterToolStripMenuItem, Me.ToolStripMenuItem13, Me.ICHToolStripMenuItem, Me.OCHToolStripMenuItem, Me.ALLToolStripMenuItem1})
        Me.MeterCheckToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MeterCheckToolStripMenuItem.Name = "MeterCheckToolStripMenuItem"
        Me.MeterCheckToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.MeterCheckToolStripMenuItem.Text = "Meter Check"
        Me.MeterCheckToolStripMenuItem.Visible = False
        '
        'AddMeterToolStripMenuItem
        '
        Me.AddMeterToolStripMenuItem.Name = "AddMeterToolStripMenuItem"
        Me.AddMeterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddMeterToolStripMenuItem.Text = "Add Meter"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(177, 6)
        '
        'ICHToolStripMenuItem
        '
        Me.ICHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LOWToolStripMenuItem, Me.NOLOWToolStripMenuItem, Me.CLIPToolStripMenuItem, Me.NOCLIPToolStripMenuItem, Me.MeterModeToolStripMenuItem, Me.ResetToolStripMenuItem, Me.MaxMetersToolStripMenuItem})
        Me.ICHToolStripMenuItem.Name = "ICHToolStripMenuItem"
        Me.ICHToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ICHToolStripMenuItem.Text = "ICH"
        '
        'LOWToolStripMenuItem
        '
        Me.LOWToolStripMenuItem.Name = "LOWToolStripMenuItem"
        Me.LOWToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.LOWToolStripMenuItem.Text = "LOW"
        '
        'NOLOWToolStripMenuItem
        '
        Me.NOLOWToolStripMenuItem.Name = "NOLOWToolStripMenuItem"
        Me.NOLOWToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.NOLOWToolStripMenuItem.Text = "NO LOW"
        '
        'CLIPToolStripMenuItem
        '
        Me.CLIPToolStripMenuItem.Name = "CLIPToolStripMenuItem"
        Me.CLIPToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.CLIPToolStripMenuItem.Text = "CLIP"
        '
        'NOCLIPToolStripMenuItem
        '
        Me.NOCLIPToolStripMenuItem.Name = "NOCLIPToolStripMenuItem"
        Me.NOCLIPToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.NOCLIPToolStripMenuItem.Text = "NO CLIP"
        '
        'MeterModeToolStripMenuItem
        '
        Me.MeterModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StandardStereoToolStripMenuItem, Me.StandToolStripMenuItem, Me.RandomLeftToolStripMenuItem, Me.RandomRightToolStripMenuItem, Me.SweepStereoToolStripMenuItem, Me.SweepLeftToolStripMenuItem, Me.SweepRightToolStripMenuItem})
        Me.MeterModeToolStripMenuItem.Name = "MeterModeToolStripMenuItem"
        Me.MeterModeToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.MeterModeToolStripMenuItem.Text = "Meter Mode"
        '
        'StandardStereoToolStripMenuItem
        '
        Me.StandardStereoToolStripMenuItem.Name = "StandardStereoToolStripMenuItem"
        Me.StandardStereoToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.StandardStereoToolStripMenuItem.Text = "Manual"
        '
        'StandToolStripMenuItem
        '
        Me.StandToolStripMenuItem.Name = "StandToolStripMenuItem"
        Me.StandToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.StandToolStripMenuItem.Text = "Random Stereo"
        '
        'RandomLeftToolStripMenuItem
        '
        Me.RandomLeftToolStripMenuItem.Name = "RandomLeftToolStripMenuItem"
        Me.RandomLeftToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.RandomLeftToolStripMenuItem.Text = "Random Left"
        '
        'RandomRightToolStripMenuItem
        '
        Me.RandomRightToolStripMenuItem.Name = "RandomRightToolStripMenuItem"
        Me.RandomRightToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.RandomRightToolStripMenuItem.Text = "Random Right"
        '
        'SweepStereoToolStripMenuItem
        '
        Me.SweepStereoToolStripMenuItem.Name = "SweepStereoToolStripMenuItem"
        Me.SweepStereoToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SweepStereoToolStripMenuItem.Text = "Sweep Stereo"
        '
        'SweepLeftToolStripMenuItem
        '
        Me.SweepLeftToolStripMenuItem.Name = "SweepLeftToolStripMenuItem"
        Me.SweepLeftToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SweepLeftToolStripMenuItem.Text = "Sweep Left"
        '
        'SweepRightToolStripMenuItem
        '
        Me.SweepRightToolStripMenuItem.Name = "SweepRightToolStripMenuItem"
        Me.SweepRightToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SweepRightToolStripMenuItem.Text = "Sweep Right"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ResetToolStripMenuItem.Text = "Reset Meters"
        '
        'MaxMetersToolStripMenuItem
        '
        Me.MaxMetersToolStripMenuItem.Name = "MaxMetersToolStripMenuItem"
        Me.MaxMetersToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.MaxMetersToolStripMenuItem.Text = "Max Meters"
        '
        'OCHToolStripMenuItem
        '
        Me.OCHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LOWToolStripMenuItem1, Me.NOLOWToolStripMenuItem1, Me.CLIPToolStripMenuItem1, Me.NOCLIPToolStripMenuItem1, Me.MeterModeToolStripMenuItem1, Me.ZeroMetersToolStripMenuItem, Me.MaxMetersToolStripMenuItem1})
        Me.OCHToolStripMenuItem.Name = "OCHToolStripMenuItem"
        Me.OCHToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OCHToolStripMenuItem.Text = "OCH"
        '
        'LOWToolStripMenuItem1
        '
        Me.LOWToolStripMenuItem1.Name = "LOWToolStripMenuItem1"
        Me.LOWToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.LOWToolStripMenuItem1.Text = "LOW"
        '
        'NOLOWToolStripMenuItem1
        '
        Me.NOLOWToolStripMenuItem1.Name = "NOLOWToolStripMenuItem1"
        Me.NOLOWToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.NOLOWToolStripMenuItem1.Text = "NO LOW"
        '
        'CLIPToolStripMenuItem1
        '
        Me.CLIPToolStripMenuItem1.Name = "CLIPToolStripMenuItem1"
        Me.CLIPToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.CLIPToolStripMenuItem1.Text = "CLIP"
        '
        'NOCLIPToolStripMenuItem1
        '
        Me.NOCLIPToolStripMenuItem1.Name = "NOCLIPToolStripMenuItem1"
        Me.NOCLIPToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.NOCLIPToolStripMenuItem1.Text = "NO CLIP"
        '
        'MeterModeToolStripMenuItem1
        '
        Me.MeterModeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.RandomStereoToolStripMenuItem, Me.RandomLeftToolStripMenuItem1, Me.RandomRightToolStripMenuItem1, Me.SweepStereoToolStripMenuItem1, Me.SweepLeftToolStripMenuItem1, Me.SweepRightToolStripMenuItem1})
        Me.MeterModeToolStripMenuItem1.Name = "MeterModeToolStripMenuItem1"
        Me.MeterModeToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.MeterModeToolStripMenuItem1.Text = "Meter Mode"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ManualToolStripMenuItem.Text = "Manual"
        '
        'RandomStereoToolStripMenuItem
        '
        Me.RandomStereoToolStripMenuItem.Name = "RandomStereoToolStripMenuItem"
        Me.RandomStereoToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.RandomStereoToolStripMenuItem.Text = "Random Stereo"
        '
        'RandomLeftToolStripMenuItem1
        '
        Me.RandomLeftToolStripMenuItem1.Name = "RandomLeftToolStripMenuItem1"
        Me.RandomLeftToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.RandomLeftToolStripMenuItem1.Text = "Random Left"
        '
        'RandomRightToolStripMenuItem1
        '
        Me.RandomRightToolStripMenuItem1.Name = "RandomRightToolStripMenuItem1"
        Me.RandomRightToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.RandomRightToolStripMenuItem1.Text = "Random Right"
        '
        'SweepStereoToolStripMenuItem1
        '
        Me.SweepStereoToolStripMenuItem1.Name = "SweepStereoToolStripMenuItem1"
        Me.SweepStereoToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.SweepStereoToolStripMenuItem1.Text = "Sweep Stereo"
        '
        'SweepLeftToolStripMenuItem1
        '
        Me.SweepLeftToolStripMenuItem1.Name = "SweepLeftToolStripMenuItem1"
        Me.SweepLeftToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.SweepLeftToolStripMenuItem1.Text = "Sweep Left"
        '
        'SweepRightToolStripMenuItem1
        '
        Me.SweepRightToolStripMenuItem1.Name = "SweepRightToolStripMenuItem1"
        Me.SweepRightToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.SweepRightToolStripMenuItem1.Text = "Sweep Right"
        '
        'ZeroMetersToolStripMenuItem
        '
        Me.ZeroMetersToolStripMenuItem.Name = "ZeroMetersToolStripMenuItem"
        Me.ZeroMetersToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ZeroMetersToolStripMenuItem.Text = "Reset Meters"
        '
        'MaxMetersToolStripMenuItem1
        '
        Me.MaxMetersToolStripMenuItem1.Name = "MaxMetersToolStripMenuItem1"
        Me.MaxMetersToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.MaxMetersToolStripMenuItem1.Text = "Max Meters"
        '
        'ALLToolStripMenuItem1
        '
        Me.ALLToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LOWToolStripMenuItem2, Me.NOLOWToolStripMenuItem2, Me.CLIPToolStripMenuItem2, Me.NOCLIPToolStripMenuItem2, Me.MeterModeToolStripMenuItem2, Me.ResetMetersToolStripMenuItem, Me.MaxMetersToolStripMenuItem2})
        Me.ALLToolStripMenuItem1.Name = "ALLToolStripMenuItem1"
        Me.ALLToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ALLToolStripMenuItem1.Text = "ALL"
        '
        'LOWToolStripMenuItem2
        '
        Me.LOWToolStripMenuItem2.Name = "LOWToolStripMenuItem2"
        Me.LOWToolStripMenuItem2.Size = New System.Drawing.Size(141, 22)
        Me.LOWToolStripMenuItem2.Tag = "0"
        Me.LOWToolStripMenuItem2.Text = "LOW"
        '
        'NOLOWToolStripMenuItem2
        '
        Me.NOLOWToolStripMenuItem2.Name = "NOLOWToolStripMenuItem2"
        Me.NOLOWToolStripMenuItem2.Size = New System.Drawing.Size(141, 22)
        Me.NOLOWToolStripMenuItem2.Tag = "1"
        Me.NOLOWToolStripMenuItem2.Text = "NO LOW"
        '
        'CLIPToolStripMenuItem2
        '
        Me.CLIPToolStripMenuItem2.Name = "CLIPToolStripMenuItem2"
        Me.CLIPToolStripMenuItem2.Size = New System.Drawing.Size(141, 22)
        Me.CLIPToolStripMenuItem2.Text = "CLIP"
        '
        'NOCLIPToolStripMenuItem2
        '
        Me.NOCLIPToolStripMenuItem2.Name = "NOCLIPToolStripMenuItem2"
        Me.NOCLIPToolStripMenuItem2.Size = New System.Drawing.Size(141, 22)
        Me.NOCLIPToolStripMenuItem2.Text = "NO CLIP"
        '
        'MeterModeToolStripMenuItem2
        '
        Me.MeterModeToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem1, Me.RandomStereoToolStripMenuItem1, Me.RandomLeftToolStripMenuItem2, Me.RandomRightToolStripMenuItem2, Me.SweepStereoToolStripMenuItem2, Me.SweepLeftToolStripMenuItem2, Me.SweepRightToolStripMenuItem2})
        Me.MeterModeToolStripMenuItem2.Name = "MeterModeToolStripMenuItem2"
        Me.MeterModeToolStripMenuItem2.Size = New System.Drawing.Size(141, 22)
        Me.MeterModeToolStripMenuItem2.Text = "Meter Mode"
        '
        'ManualToolStripMenuItem1
        '
        Me.ManualToolStripMenuItem1.Name = "ManualToolStripMenuItem1"
        Me.ManualToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.ManualToolStripMenuItem1.Tag = "0"
        Me.ManualToolStripMenuItem1.Text = "Manual"
        '
        'RandomStereoToolStripMenuItem1
        '
        Me.RandomStereoToolStripMenuItem1.Name = "RandomStereoToolStripMenuItem1"
        Me.RandomStereoToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.RandomStereoToolStripMenuItem1.Tag = "1"
        Me.RandomStereoToolStripMenuItem1.Text = "Random Stereo"
        '
        'RandomLeftToolStripMenuItem2
        '
        Me.RandomLeftToolStripMenuItem2.Name = "RandomLeftToolStripMenuItem2"
        Me.RandomLeftToolStripMenuItem2.Size = New System.Drawing.Size(155, 22)
        Me.RandomLeftToolStripMenuItem2.Tag = "2"
        Me.RandomLeftToolStripMenuItem2.Text = "Random Left"
        '
        'RandomRightToolStripMenuItem2
        '
        Me.RandomRightToolStripMenuItem2.Name = "RandomRightToolStripMenuItem2"
        Me.RandomRightToolStripMenuItem2.Size = New System.Drawing.Size(155, 22)
        Me.RandomRightToolStripMenuItem2.Tag = "3"
        Me.RandomRightToolStripMenuItem2.Text = "Random Right"
        '
        'SweepStereoToolStripMenuItem2
        '
        Me.SweepStereoToolStripMenuItem2.Name = "SweepStereoToolStripMenuItem2"
        Me.SweepStereoToolStripMenuItem2.Size = New System.Drawing.Size(155, 22)
        Me.SweepStereoToolStripMenuItem2.Tag = "4"
        Me.SweepStereoToolStripMenuItem2.Text = "Sweep Stereo"
        '
        'SweepLeftToolStripMenuItem2
        '
        Me.SweepLeftToolStripMenuItem2.Name = "SweepLeftToolStripMenuItem2"
        Me.SweepLeftToolStripMenuItem2.Size = New System.Drawing.Size(155, 22)
        Me.SweepLeftToolStripMenuItem2.Tag = "5"
        Me.SweepLeftToolStripMenuItem2.Text = "Sweep Left"
        '
        'SweepRightToolStripMenuItem2
        '
        Me.SweepRightToolStripMenuItem2.Name = "SweepRightToolStripMenuItem2"
        Me.SweepRightToolStripMenuItem2.Size = New System.Drawing.Size(155, 22)
        Me.SweepRightToolStripMenuItem2.Tag = "6"
        Me.SweepRightToolStripMenuItem2.Text = "Sweep Right"
        '
        'ResetMetersToolStripMenuItem
        '
        Me.ResetMetersToolStripMenuItem.Name = "ResetMetersToolStripMenuItem"
        Me.ResetMetersToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ResetMetersToolStripMenuItem.Text = "Reset Meters"
        '
        'MaxMetersToolStripMenuItem2
        '
        Me.MaxMetersToolStripMenuItem2.Name = "MaxMetersToolStripMenuItem2"
        Me.MaxMetersToolStripMenuItem2.Size = New System.Drawing.Size(141, 22)
        Me.MaxMetersToolStripMenuItem2.Text = "Max Meters"
        '
        'VmodeToolStripMenuItem
        '
        Me.VmodeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddVmodeToolStripMenuItem, Me.ToolStripMenuItem14, Me.StreamTypeToolStripMenuItem, Me.StreamTypeToolStripMenuItem1, Me.Destination0ToolStripMenuItem})
        Me.VmodeToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VmodeToolStripMenuItem.Name = "VmodeToolStripMenuItem"
        Me.VmodeToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.VmodeToolStripMenuItem.Text = "Vmode"
        Me.VmodeToolStripMenuItem.Visible = False
        '
        'AddVmodeToolStripMenuItem
        '
        Me.AddVmodeToolStripMenuItem.Name = "AddVmodeToolStripMenuItem"
        Me.AddVmodeToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AddVmodeToolStripMenuItem.Text = "Add Vmode"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(171, 6)
        '
        'StreamTypeToolStripMenuItem
        '
        Me.StreamTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisabledToolStripMenuItem, Me.LiveToolStripMenuItem, Me.MediumToolStripMenuItem, Me.StandardToolStripMenuItem})
        Me.StreamTypeToolStripMenuItem.Name = "StreamTypeToolStripMenuItem"
        Me.StreamTypeToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.StreamTypeToolStripMenuItem.Text = "Stream Mode"
        '
        'DisabledToolStripMenuItem
        '
        Me.DisabledToolStripMenuItem.Name = "DisabledToolStripMenuItem"
        Me.DisabledToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.DisabledToolStripMenuItem.Text = "Disabled"
        '
        'LiveToolStripMenuItem
        '
        Me.LiveToolStripMenuItem.Name = "LiveToolStripMenuItem"
        Me.LiveToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.LiveToolStripMenuItem.Text = "Live"
        '
        'MediumToolStripMenuItem
        '
        Me.MediumToolStripMenuItem.Name = "MediumToolStripMenuItem"
        Me.MediumToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.MediumToolStripMenuItem.Text = "Medium"
        '
        'StandardToolStripMenuItem
        '
        Me.StandardToolStripMenuItem.Name = "StandardToolStripMenuItem"
        Me.StandardToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.StandardToolStripMenuItem.Text = "Standard"
        '
        'StreamTypeToolStripMenuItem1
        '
        Me.StreamTypeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromSourceToolStripMenuItem, Me.ToSourceToolStripMenuItem})
        Me.StreamTypeToolStripMenuItem1.Name = "StreamTypeToolStripMenuItem1"
        Me.StreamTypeToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.StreamTypeToolStripMenuItem1.Text = "Stream Type"
        '
        'FromSourceToolStripMenuItem
        '
        Me.FromSourceToolStripMenuItem.Name = "FromSourceToolStripMenuItem"
        Me.FromSourceToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.FromSourceToolStripMenuItem.Text = "From Source"
        '
        'ToSourceToolStripMenuItem
        '
        Me.ToSourceToolStripMenuItem.Name = "ToSourceToolStripMenuItem"
        Me.ToSourceToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ToSourceToolStripMenuItem.Text = "To Source"
        '
        'Destination0ToolStripMenuItem
        '
        Me.Destination0ToolStripMenuItem.Name = "Destination0ToolStripMenuItem"
        Me.Destination0ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.Destination0ToolStripMenuItem.Text = "All Destination to 0"
        '
        'DestinationsToolStripMenuItem
        '
        Me.DestinationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddDestinationToolStripMenuItem, Me.ToolStripMenuItem15, Me.AllToSourcesToolStripMenuItem, Me.AllFromSourcesToolStripMenuItem, Me.AllStereoToolStripMenuItem1, Me.AllMonoToolStripMenuItem1, Me.AllTo0ToolStripMenuItem, Me.AddDestinationsToolStripMenuItem})
        Me.DestinationsToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DestinationsToolStripMenuItem.Name = "DestinationsToolStripMenuItem"
        Me.DestinationsToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.DestinationsToolStripMenuItem.Text = "Destinations"
        Me.DestinationsToolStripMenuItem.Visible = False
        '
        'AddDestinationToolStripMenuItem
        '
        Me.AddDestinationToolStripMenuItem.Name = "AddDestinationToolStripMenuItem"
        Me.AddDestinationToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AddDestinationToolStripMenuItem.Text = "Add Destination"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(160, 6)
        '
        'AllToSourcesToolStripMenuItem
        '
        Me.AllToSourcesToolStripMenuItem.Name = "AllToSourcesToolStripMenuItem"
        Me.AllToSourcesToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AllToSourcesToolStripMenuItem.Text = "All To Sources"
        '
        'AllFromSourcesToolStripMenuItem
        '
        Me.AllFromSourcesToolStripMenuItem.Name = "AllFromSourcesToolStripMenuItem"
        Me.AllFromSourcesToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AllFromSourcesToolStripMenuItem.Text = "All From Sources"
        '
        'AllStereoToolStripMenuItem1
        '
        Me.AllStereoToolStripMenuItem1.Name = "AllStereoToolStripMenuItem1"
        Me.AllStereoToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.AllStereoToolStripMenuItem1.Text = "All Stereo"
        '
        'AllMonoToolStripMenuItem1
        '
        Me.AllMonoToolStripMenuItem1.Name = "AllMonoToolStripMenuItem1"
        Me.AllMonoToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.AllMonoToolStripMenuItem1.Text = "All Mono"
        '
        'AllTo0ToolStripMenuItem
        '
        Me.AllTo0ToolStripMenuItem.Name = "AllTo0ToolStripMenuItem"
        Me.AllTo0ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AllTo0ToolStripMenuItem.Text = "All to 0"
        '
        'AddDestinationsToolStripMenuItem
        '
        Me.AddDestinationsToolStripMenuItem.Name = "AddDestinationsToolStripMenuItem"
        Me.AddDestinationsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AddDestinationsToolStripMenuItem.Text = "Add Destination"
        '
        'VmixToolStripMenuItem
        '
        Me.VmixToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllVmixersToolStripMenuItem, Me.ThisVmixerToolStripMenuItem})
        Me.VmixToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VmixToolStripMenuItem.Name = "VmixToolStripMenuItem"
        Me.VmixToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.VmixToolStripMenuItem.Text = "Vmix"
        Me.VmixToolStripMenuItem.Visible = False
        '
        'AllVmixersToolStripMenuItem
        '
        Me.AllVmixersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisableFadersToolStripMenuItem})
        Me.AllVmixersToolStripMenuItem.Name = "AllVmixersToolStripMenuItem"
        Me.AllVmixersToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.AllVmixersToolStripMenuItem.Text = "All Vmixers"
        '
        'DisableFadersToolStripMenuItem
        '
        Me.DisableFadersToolStripMenuItem.Name = "DisableFadersToolStripMenuItem"
        Me.DisableFadersToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.DisableFadersToolStripMenuItem.Text = "Disable Faders"
        '
        'ThisVmixerToolStripMenuItem
        '
        Me.ThisVmixerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisableFadersToolStripMenuItem1})
        Me.ThisVmixerToolStripMenuItem.Name = "ThisVmixerToolStripMenuItem"
        Me.ThisVmixerToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.ThisVmixerToolStripMenuItem.Text = "This Vmixer"
        Me.ThisVmixerToolStripMenuItem.Visible = False
        '
        'DisableFadersToolStripMenuItem1
        '
        Me.DisableFadersToolStripMenuItem1.Name = "DisableFadersToolStripMenuItem1"
        Me.DisableFadersToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.DisableFadersToolStripMenuItem1.Text = "Disable Faders"
        '
        'DeviceToolStripMenuItem
        '
        Me.DeviceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeDNSToolStripMenuItem, Me.ShowLearntAdvertisementsToolStripMenuItem, Me.ShowLearntDevicesToolStripMenuItem, Me.ShowWebserverToolStripMenuItem})
        Me.DeviceToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeviceToolStripMenuItem.Name = "DeviceToolStripMenuItem"
        Me.DeviceToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.DeviceToolStripMenuItem.Text = "Device"
        Me.DeviceToolStripMenuItem.Visible = False
        '
        'ChangeDNSToolStripMenuItem
        '
        Me.ChangeDNSToolStripMenuItem.Name = "ChangeDNSToolStripMenuItem"
        Me.ChangeDNSToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ChangeDNSToolStripMenuItem.Text = "Change DNS"
        '
        'ShowLearntAdvertisementsToolStripMenuItem
        '
        Me.ShowLearntAdvertisementsToolStripMenuItem.Name = "ShowLearntAdvertisementsToolStripMenuItem"
        Me.ShowLearntAdvertisementsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShowLearntAdvertisementsToolStripMenuItem.Text = "Show Learnt Sources"
        '
        'ShowLearntDevicesToolStripMenuItem
        '
        Me.ShowLearntDevicesToolStripMenuItem.Name = "ShowLearntDevicesToolStripMenuItem"
        Me.ShowLearntDevicesToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShowLearntDevicesToolStripMenuItem.Text = "Show Learnt Devices"
        '
        'ShowWebserverToolStripMenuItem
        '
        Me.ShowWebserverToolStripMenuItem.Name = "ShowWebserverToolStripMenuItem"
        Me.ShowWebserverToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShowWebserverToolStripMenuItem.Text = "Show Webserver"
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowLWRDToolStripMenuItem, Me.ShowLWCPToolStripMenuItem, Me.ShowADVDToolStripMenuItem, Me.ShowGPIORToolStripMenuItem, Me.ToolStripMenuItem8, Me.ShowVERToolStripMenuItem, Me.ShowMTRToolStripMenuItem, Me.ShowAllMulticastGPIOToolStripMenuItem, Me.ToolStripMenuItem9, Me.ShowShortAdvertisementToolStripMenuItem})
        Me.LogToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.LogToolStripMenuItem.Text = "Log"
        Me.LogToolStripMenuItem.Visible = False
        '
        'ShowLWRDToolStripMenuItem
        '
        Me.ShowLWRDToolStripMenuItem.Name = "ShowLWRDToolStripMenuItem"
        Me.ShowLWRDToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowLWRDToolStripMenuItem.Text = "Show LWRD"
        '
        'ShowLWCPToolStripMenuItem
        '
        Me.ShowLWCPToolStripMenuItem.Name = "ShowLWCPToolStripMenuItem"
        Me.ShowLWCPToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowLWCPToolStripMenuItem.Text = "Show LWCP"
        '
        'ShowADVDToolStripMenuItem
        '
        Me.ShowADVDToolStripMenuItem.Name = "ShowADVDToolStripMenuItem"
        Me.ShowADVDToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowADVDToolStripMenuItem.Text = "Show ADVD"
        '
        'ShowGPIORToolStripMenuItem
        '
        Me.ShowGPIORToolStripMenuItem.Name = "ShowGPIORToolStripMenuItem"
        Me.ShowGPIORToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowGPIORToolStripMenuItem.Text = "Show GPIOR"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(199, 6)
        '
        'ShowVERToolStripMenuItem
        '
        Me.ShowVERToolStripMenuItem.Name = "ShowVERToolStripMenuItem"
        Me.ShowVERToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowVERToolStripMenuItem.Text = "Show VER"
        Me.ShowVERToolStripMenuItem.ToolTipText = "VER Messages are Turned Off By Default"
        '
        'ShowMTRToolStripMenuItem
        '
        Me.ShowMTRToolStripMenuItem.Name = "ShowMTRToolStripMenuItem"
        Me.ShowMTRToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowMTRToolStripMenuItem.Text = "Show MTR"
        Me.ShowMTRToolStripMenuItem.ToolTipText = "MTR Messages are Turned Off By Default"
        '
        'ShowAllMulticastGPIOToolStripMenuItem
        '
        Me.ShowAllMulticastGPIOToolStripMenuItem.Name = "ShowAllMulticastGPIOToolStripMenuItem"
        Me.ShowAllMulticastGPIOToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowAllMulticastGPIOToolStripMenuItem.Text = "Show All Multicast GPIO"
        Me.ShowAllMulticastGPIOToolStripMenuItem.ToolTipText = "Show All Received Multicast GPIO"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(199, 6)
        '
        'ShowShortAdvertisementToolStripMenuItem
        '
        Me.ShowShortAdvertisementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowShortToolStripMenuItem, Me.ShowCMSGToolStripMenuItem})
        Me.ShowShortAdvertisementToolStripMenuItem.Name = "ShowShortAdvertisementToolStripMenuItem"
        Me.ShowShortAdvertisementToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowShortAdvertisementToolStripMenuItem.Text = "Advertisements"
        '
        'ShowShortToolStripMenuItem
        '
        Me.ShowShortToolStripMenuItem.Name = "ShowShortToolStripMenuItem"
        Me.ShowShortToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ShowShortToolStripMenuItem.Text = "Show Short"
        Me.ShowShortToolStripMenuItem.ToolTipText = "Show All Short Advertisements"
        '
        'ShowCMSGToolStripMenuItem
        '
        Me.ShowCMSGToolStripMenuItem.Name = "ShowCMSGToolStripMenuItem"
        Me.ShowCMSGToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ShowCMSGToolStripMenuItem.Text = "Show CMSG"
        Me.ShowCMSGToolStripMenuItem.ToolTipText = "Show Advertisement CMSG - Debug"
        '
        'GPIToolStripMenuItem
        '
        Me.GPIToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ADDGPIToolStripMenuItem, Me.TestToolStripMenuItem, Me.ShowSnakemodeClientsToolStripMenuItem})
        Me.GPIToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GPIToolStripMenuItem.Name = "GPIToolStripMenuItem"
        Me.GPIToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.GPIToolStripMenuItem.Text = "GPI"
        Me.GPIToolStripMenuItem.Visible = False
        '
        'ADDGPIToolStripMenuItem
        '
        Me.ADDGPIToolStripMenuItem.Name = "ADDGPIToolStripMenuItem"
        Me.ADDGPIToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ADDGPIToolStripMenuItem.Text = "Add GPI"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(204, 6)
        '
        'ShowSnakemodeClientsToolStripMenuItem
        '
        Me.ShowSnakemodeClientsToolStripMenuItem.Name = "ShowSnakemodeClientsToolStripMenuItem"
        Me.ShowSnakemodeClientsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ShowSnakemodeClientsToolStripMenuItem.Text = "Show Snakemode Clients"
        '
        'GPOToolStripMenuItem
        '
        Me.GPOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddGPOToolStripMenuItem})
        Me.GPOToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GPOToolStripMenuItem.Name = "GPOToolStripMenuItem"
        Me.GPOToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.GPOToolStripMenuItem.Text = "GPO"
        Me.GPOToolStripMenuItem.Visible = False
        '
        'AddGPOToolStripMenuItem
        '
        Me.AddGPOToolStripMenuItem.Name = "AddGPOToolStripMenuItem"
        Me.AddGPOToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.AddGPOToolStripMenuItem.Text = "Add GPO"
        '
        'EncoderToolStripMenuItem
        '
        Me.EncoderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddEncoderToolStripMenuItem})
        Me.EncoderToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EncoderToolStripMenuItem.Name = "EncoderToolStripMenuItem"
        Me.EncoderToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.EncoderToolStripMenuItem.Text = "Encoder"
        Me.EncoderToolStripMenuItem.Visible = False
        '
        'AddEncoderToolStripMenuItem
        '
        Me.AddEncoderToolStripMenuItem.Name = "AddEncoderToolStripMenuItem"
        Me.AddEncoderToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.AddEncoderToolStripMenuItem.Text = "Add Encoder"
        '
        'DecoderToolStripMenuItem
        '
        Me.DecoderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddDecoderToolStripMenuItem})
        Me.DecoderToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DecoderToolStripMenuItem.Name = "DecoderToolStripMenuItem"
        Me.DecoderToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.DecoderToolStripMenuItem.Text = "Decoder"
        Me.DecoderToolStripMenuItem.Visible = False
        '
        'AddDecoderToolStripMenuItem
        '
        Me.AddDecoderToolStripMenuItem.Name = "AddDecoderToolStripMenuItem"
        Me.AddDecoderToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.AddDecoderToolStripMenuItem.Text = "Add Decoder"
        '
        'GPIOToolStripMenuItem
        '
        Me.GPIOToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GPIOToolStripMenuItem.Name = "GPIOToolStripMenuItem"
        Me.GPIOToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.GPIOToolStripMenuItem.Text = "GPIO"
        Me.GPIOToolStripMenuItem.Visible = False
        '
        'TZDToolStripMenuItem
        '
        Me.TZDToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ADDTZDToolStripMenuItem})
        Me.TZDToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TZDToolStripMenuItem.Name = "TZDToolStripMenuItem"
        Me.TZDToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.TZDToolStripMenuItem.Text = "TZD"
        Me.TZDToolStripMenuItem.Visible = False
        '
        'config_save
        '
        Me.config_save.Filter = "Virtual Devices Config|*.xml"
        '
        'config_load
        '
        Me.config_load.FileName = "OpenConfig"
        Me.config_load.Filter = "Virtual Devices Config|*.xml"
        '
        'device_temp
        '
        Me.device_temp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.device_temp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.device_temp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.device_temp.FormattingEnabled = True
        Me.device_temp.Location = New System.Drawing.Point(12, 162)
        Me.device_temp.Name = "device_temp"
        Me.device_temp.Size = New System.Drawing.Size(182, 25)
        Me.device_temp.TabIndex = 28
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1, Me.status_dev_dns, Me.status_dev_ip, Me.status_dev_img})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 630)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1163, 27)
        Me.StatusStrip1.TabIndex = 29
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Margin = New System.Windows.Forms.Padding(12, 3, 1, 3)
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(181, 21)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 22)
        '
        'status_dev_dns
        '
        Me.status_dev_dns.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.status_dev_dns.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.status_dev_dns.Name = "status_dev_dns"
        Me.status_dev_dns.Size = New System.Drawing.Size(30, 22)
        Me.status_dev_dns.Text = "DNS"
        '
        'status_dev_ip
        '
        Me.status_dev_ip.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.status_dev_ip.Name = "status_dev_ip"
        Me.status_dev_ip.Size = New System.Drawing.Size(17, 22)
        Me.status_dev_ip.Text = "IP"
        '
        'status_dev_img
        '
        Me.status_dev_img.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.status_dev_img.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.status_dev_img.Name = "status_dev_img"
        Me.status_dev_img.ShowDropDownArrow = False
        Me.status_dev_img.Size = New System.Drawing.Size(65, 25)
        Me.status_dev_img.Text = "Device On"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 10000
        '
        'demotimer
        '
        Me.demotimer.Interval = 3600000
        '
        'showhide
        '
        Me.showhide.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showhide.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideToolStripMenuItem1})
        Me.showhide.Name = "showhide"
        Me.showhide.Size = New System.Drawing.Size(100, 26)
        '
        'HideToolStripMenuItem1
        '
        Me.HideToolStripMenuItem1.Name = "HideToolStripMenuItem1"
        Me.HideToolStripMenuItem1.Size = New System.Drawing.Size(99, 22)
        Me.HideToolStripMenuItem1.Text = "Hide"
        '
        'ADDTZDToolStripMenuItem
        '
        Me.ADDTZDToolStripMenuItem.Name = "ADDTZDToolStripMenuItem"
        Me.ADDTZDToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ADDTZDToolStripMenuItem.Text = "Add TZD"
        '
        'MainForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1163, 657)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.device_temp)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.ipv4_avail_address)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dns)
        Me.Controls.Add(Me.parent_tabcontrol)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.axiadevice)
        Me.Controls.Add(Me.nic_combobox)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(3000, 3000)
        Me.MinimumSize = New System.Drawing.Size(1082, 583)
        Me.Name = "MainForm"
        Me.Text = "Virtual Device Manager"
        Me.delete_device.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.showhide.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
