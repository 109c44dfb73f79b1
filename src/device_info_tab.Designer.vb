<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class device_info_tab
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(device_info_tab))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.device_type = New System.Windows.Forms.Label()
        Me.dns = New System.Windows.Forms.Label()
        Me.ip = New System.Windows.Forms.Label()
        Me.src = New System.Windows.Forms.Label()
        Me.dst = New System.Windows.Forms.Label()
        Me.gpi = New System.Windows.Forms.Label()
        Me.gpo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.port93 = New System.Windows.Forms.Label()
        Me.port4010 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.master_box = New System.Windows.Forms.ComboBox()
        Me.sync_name = New System.Windows.Forms.TextBox()
        Me.lwact_box = New System.Windows.Forms.ComboBox()
        Me.psu_box = New System.Windows.Forms.ComboBox()
        Me.net0_box = New System.Windows.Forms.ComboBox()
        Me.net1_box = New System.Windows.Forms.ComboBox()
        Me.poe_box = New System.Windows.Forms.ComboBox()
        Me.temp_updown = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.devicestate_label = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.shortadtimer = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.startimer = New System.Windows.Forms.Timer(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.founddevices = New System.Windows.Forms.Label()
        Me.foundsources = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        CType(Me.temp_updown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Device Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(56, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "DNS:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "IP Address:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(104, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Sources:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(80, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Destinations:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(127, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "GPI:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(121, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "GPO:"
        '
        'device_type
        '
        Me.device_type.AutoSize = True
        Me.device_type.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.device_type.Location = New System.Drawing.Point(97, 8)
        Me.device_type.Name = "device_type"
        Me.device_type.Size = New System.Drawing.Size(74, 15)
        Me.device_type.TabIndex = 8
        Me.device_type.Text = "Device Type:"
        '
        'dns
        '
        Me.dns.AutoSize = True
        Me.dns.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dns.Location = New System.Drawing.Point(97, 24)
        Me.dns.Name = "dns"
        Me.dns.Size = New System.Drawing.Size(30, 15)
        Me.dns.TabIndex = 9
        Me.dns.Text = "DNS"
        '
        'ip
        '
        Me.ip.AutoSize = True
        Me.ip.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ip.Location = New System.Drawing.Point(95, 39)
        Me.ip.Name = "ip"
        Me.ip.Size = New System.Drawing.Size(52, 15)
        Me.ip.TabIndex = 10
        Me.ip.Text = "127.0.0.1"
        '
        'src
        '
        Me.src.AutoSize = True
        Me.src.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.src.Location = New System.Drawing.Point(158, 20)
        Me.src.Name = "src"
        Me.src.Size = New System.Drawing.Size(13, 15)
        Me.src.TabIndex = 11
        Me.src.Text = "0"
        '
        'dst
        '
        Me.dst.AutoSize = True
        Me.dst.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dst.Location = New System.Drawing.Point(158, 32)
        Me.dst.Name = "dst"
        Me.dst.Size = New System.Drawing.Size(13, 15)
        Me.dst.TabIndex = 12
        Me.dst.Text = "0"
        '
        'gpi
        '
        Me.gpi.AutoSize = True
        Me.gpi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpi.Location = New System.Drawing.Point(158, 47)
        Me.gpi.Name = "gpi"
        Me.gpi.Size = New System.Drawing.Size(13, 15)
        Me.gpi.TabIndex = 13
        Me.gpi.Text = "0"
        '
        'gpo
        '
        Me.gpo.AutoSize = True
        Me.gpo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpo.Location = New System.Drawing.Point(158, 62)
        Me.gpo.Name = "gpo"
        Me.gpo.Size = New System.Drawing.Size(13, 15)
        Me.gpo.TabIndex = 14
        Me.gpo.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(38, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Port 93 Connections:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(26, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Port 4010 Connections:"
        '
        'port93
        '
        Me.port93.AutoSize = True
        Me.port93.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.port93.Location = New System.Drawing.Point(158, 77)
        Me.port93.Name = "port93"
        Me.port93.Size = New System.Drawing.Size(13, 15)
        Me.port93.TabIndex = 17
        Me.port93.Text = "0"
        '
        'port4010
        '
        Me.port4010.AutoSize = True
        Me.port4010.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.port4010.Location = New System.Drawing.Point(158, 92)
        Me.port4010.Name = "port4010"
        Me.port4010.Size = New System.Drawing.Size(13, 15)
        Me.port4010.TabIndex = 18
        Me.port4010.Text = "0"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(466, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(154, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Front Panel Status (FPSTAT)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Master:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(23, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 15)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Sync:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(175, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 15)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Lwact:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(176, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 15)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Temp:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(30, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 15)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "PSU:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(30, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 15)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "POE:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(179, 98)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 15)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "NET1:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(179, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 15)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "NET0:"
        '
        'master_box
        '
        Me.master_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.master_box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.master_box.FormattingEnabled = True
        Me.master_box.Items.AddRange(New Object() {"Yes", "No"})
        Me.master_box.Location = New System.Drawing.Point(75, 8)
        Me.master_box.Name = "master_box"
        Me.master_box.Size = New System.Drawing.Size(75, 23)
        Me.master_box.TabIndex = 28
        '
        'sync_name
        '
        Me.sync_name.Location = New System.Drawing.Point(75, 34)
        Me.sync_name.Name = "sync_name"
        Me.sync_name.ReadOnly = True
        Me.sync_name.Size = New System.Drawing.Size(75, 23)
        Me.sync_name.TabIndex = 29
        '
        'lwact_box
        '
        Me.lwact_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lwact_box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lwact_box.FormattingEnabled = True
        Me.lwact_box.Items.AddRange(New Object() {"Yes", "No"})
        Me.lwact_box.Location = New System.Drawing.Point(234, 8)
        Me.lwact_box.Name = "lwact_box"
        Me.lwact_box.Size = New System.Drawing.Size(75, 23)
        Me.lwact_box.TabIndex = 30
        '
        'psu_box
        '
        Me.psu_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.psu_box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.psu_box.FormattingEnabled = True
        Me.psu_box.Items.AddRange(New Object() {"Active", "Inactive"})
        Me.psu_box.Location = New System.Drawing.Point(78, 66)
        Me.psu_box.Name = "psu_box"
        Me.psu_box.Size = New System.Drawing.Size(75, 23)
        Me.psu_box.TabIndex = 31
        '
        'net0_box
        '
        Me.net0_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.net0_box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.net0_box.FormattingEnabled = True
        Me.net0_box.Items.AddRange(New Object() {"Active", "Inactive"})
        Me.net0_box.Location = New System.Drawing.Point(237, 66)
        Me.net0_box.Name = "net0_box"
        Me.net0_box.Size = New System.Drawing.Size(75, 23)
        Me.net0_box.TabIndex = 32
        '
        'net1_box
        '
        Me.net1_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.net1_box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.net1_box.FormattingEnabled = True
        Me.net1_box.Items.AddRange(New Object() {"Active", "Inactive"})
        Me.net1_box.Location = New System.Drawing.Point(237, 95)
        Me.net1_box.Name = "net1_box"
        Me.net1_box.Size = New System.Drawing.Size(75, 23)
        Me.net1_box.TabIndex = 33
        '
        'poe_box
        '
        Me.poe_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.poe_box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.poe_box.FormattingEnabled = True
        Me.poe_box.Items.AddRange(New Object() {"Active", "Inactive"})
        Me.poe_box.Location = New System.Drawing.Point(78, 95)
        Me.poe_box.Name = "poe_box"
        Me.poe_box.Size = New System.Drawing.Size(75, 23)
        Me.poe_box.TabIndex = 34
        '
        'temp_updown
        '
        Me.temp_updown.DecimalPlaces = 1
        Me.temp_updown.Location = New System.Drawing.Point(237, 37)
        Me.temp_updown.Name = "temp_updown"
        Me.temp_updown.Size = New System.Drawing.Size(72, 23)
        Me.temp_updown.TabIndex = 35
        Me.temp_updown.Value = New Decimal(New Integer() {475, 0, 0, 65536})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 15)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Device State:"
        '
        'devicestate_label
        '
        Me.devicestate_label.AutoSize = True
        Me.devicestate_label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.devicestate_label.Location = New System.Drawing.Point(95, 54)
        Me.devicestate_label.Name = "devicestate_label"
        Me.devicestate_label.Size = New System.Drawing.Size(25, 15)
        Me.devicestate_label.TabIndex = 37
        Me.devicestate_label.Text = "ON"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(52, 83)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 23)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Power On"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(120, 83)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(73, 23)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Power Off"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'shortadtimer
        '
        Me.shortadtimer.Interval = 3000
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(816, 262)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 39)
        Me.Button3.TabIndex = 41
        Me.Button3.Text = "Advertisement Logs"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'startimer
        '
        Me.startimer.Interval = 1500
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(816, 227)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(81, 26)
        Me.Button4.TabIndex = 42
        Me.Button4.Text = "Start ADVD"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'founddevices
        '
        Me.founddevices.AutoSize = True
        Me.founddevices.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.founddevices.Location = New System.Drawing.Point(158, 122)
        Me.founddevices.Name = "founddevices"
        Me.founddevices.Size = New System.Drawing.Size(13, 15)
        Me.founddevices.TabIndex = 46
        Me.founddevices.Text = "0"
        '
        'foundsources
        '
        Me.foundsources.AutoSize = True
        Me.foundsources.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.foundsources.Location = New System.Drawing.Point(158, 107)
        Me.foundsources.Name = "foundsources"
        Me.foundsources.Size = New System.Drawing.Size(13, 15)
        Me.foundsources.TabIndex = 45
        Me.foundsources.Text = "0"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(68, 122)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(87, 15)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Found Devices:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(67, 107)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 15)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Found Sources:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.device_type)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dns)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ip)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.devicestate_label)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(88, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(228, 127)
        Me.Panel1.TabIndex = 47
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(23, 83)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 40
        Me.PictureBox2.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(97, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 15)
        Me.Label20.TabIndex = 48
        Me.Label20.Text = "Device Details:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(95, 147)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 15)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "Device Details:"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.src)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.dst)
        Me.Panel2.Controls.Add(Me.founddevices)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.foundsources)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.gpi)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.gpo)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.port93)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.port4010)
        Me.Panel2.Location = New System.Drawing.Point(88, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(228, 156)
        Me.Panel2.TabIndex = 49
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(340, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 15)
        Me.Label24.TabIndex = 52
        Me.Label24.Text = "FP STAT"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.master_box)
        Me.Panel3.Controls.Add(Me.sync_name)
        Me.Panel3.Controls.Add(Me.psu_box)
        Me.Panel3.Controls.Add(Me.poe_box)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.net1_box)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.temp_updown)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.net0_box)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.lwact_box)
        Me.Panel3.Location = New System.Drawing.Point(331, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(331, 159)
        Me.Panel3.TabIndex = 51
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(18, 65)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(109, 49)
        Me.Button5.TabIndex = 53
        Me.Button5.Text = "Purge 93 Clients"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(137, 65)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(109, 49)
        Me.Button6.TabIndex = 54
        Me.Button6.Text = "Purge 4010 Clients"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(137, 10)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(109, 49)
        Me.Button7.TabIndex = 56
        Me.Button7.Text = "Show 4010 Clients"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(18, 10)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(109, 49)
        Me.Button8.TabIndex = 55
        Me.Button8.Text = "Show 93  Clients"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Button10)
        Me.Panel4.Controls.Add(Me.Button9)
        Me.Panel4.Controls.Add(Me.Button7)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Location = New System.Drawing.Point(331, 187)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(331, 196)
        Me.Panel4.TabIndex = 57
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(340, 180)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(74, 15)
        Me.Label25.TabIndex = 58
        Me.Label25.Text = "Connections"
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(18, 120)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(109, 49)
        Me.Button9.TabIndex = 57
        Me.Button9.Text = "Open 93   Telnet"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(137, 120)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(109, 49)
        Me.Button10.TabIndex = 58
        Me.Button10.Text = "Open 4010 Telnet"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'device_info_tab
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "device_info_tab"
        Me.Size = New System.Drawing.Size(977, 454)
        CType(Me.temp_updown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents device_type As Label
    Friend WithEvents dns As Label
    Friend WithEvents ip As Label
    Friend WithEvents src As Label
    Friend WithEvents dst As Label
    Friend WithEvents gpi As Label
    Friend WithEvents gpo As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents port93 As Label
    Friend WithEvents port4010 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents master_box As ComboBox
    Friend WithEvents sync_name As TextBox
    Friend WithEvents lwact_box As ComboBox
    Friend WithEvents psu_box As ComboBox
    Friend WithEvents net0_box As ComboBox
    Friend WithEvents net1_box As ComboBox
    Friend WithEvents poe_box As ComboBox
    Friend WithEvents temp_updown As NumericUpDown
    Friend WithEvents Label19 As Label
    Friend WithEvents devicestate_label As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents shortadtimer As Timer
    Friend WithEvents Button3 As Button
    Friend WithEvents startimer As Timer
    Friend WithEvents Button4 As Button
    Friend WithEvents founddevices As Label
    Friend WithEvents foundsources As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button10 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Label25 As Label
End Class
