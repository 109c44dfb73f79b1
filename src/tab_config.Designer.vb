<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tab_config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tab_config))
        Me.Label17 = New System.Windows.Forms.Label()
        Me.devicename = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pdm = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.console = New System.Windows.Forms.CheckBox()
        Me.vmode = New System.Windows.Forms.CheckBox()
        Me.panelbox = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.vmixerbox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.meter = New System.Windows.Forms.CheckBox()
        Me.stream = New System.Windows.Forms.CheckBox()
        Me.gpo = New System.Windows.Forms.CheckBox()
        Me.gpi = New System.Windows.Forms.CheckBox()
        Me.destinations = New System.Windows.Forms.CheckBox()
        Me.Sources = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.gpio = New System.Windows.Forms.CheckBox()
        Me.encoder = New System.Windows.Forms.CheckBox()
        Me.tzd = New System.Windows.Forms.CheckBox()
        Me.decoder = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.devicedns = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.deviceip = New System.Windows.Forms.TextBox()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Device Name"
        '
        'devicename
        '
        Me.devicename.Location = New System.Drawing.Point(90, 12)
        Me.devicename.Name = "devicename"
        Me.devicename.ReadOnly = True
        Me.devicename.Size = New System.Drawing.Size(124, 22)
        Me.devicename.TabIndex = 28
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(121, 648)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 33)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(20, 648)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 33)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(196, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Other"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.pdm)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.console)
        Me.Panel4.Controls.Add(Me.vmode)
        Me.Panel4.Controls.Add(Me.panelbox)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.vmixerbox)
        Me.Panel4.Location = New System.Drawing.Point(24, 449)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(191, 176)
        Me.Panel4.TabIndex = 13
        '
        'pdm
        '
        Me.pdm.AutoSize = True
        Me.pdm.Location = New System.Drawing.Point(33, 138)
        Me.pdm.Name = "pdm"
        Me.pdm.Size = New System.Drawing.Size(50, 17)
        Me.pdm.TabIndex = 28
        Me.pdm.Text = "PDM"
        Me.pdm.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(26, 58)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Panel"
        '
        'console
        '
        Me.console.AutoSize = True
        Me.console.Location = New System.Drawing.Point(33, 115)
        Me.console.Name = "console"
        Me.console.Size = New System.Drawing.Size(68, 17)
        Me.console.TabIndex = 27
        Me.console.Text = "Console"
        Me.console.UseVisualStyleBackColor = True
        '
        'vmode
        '
        Me.vmode.AutoSize = True
        Me.vmode.Location = New System.Drawing.Point(33, 92)
        Me.vmode.Name = "vmode"
        Me.vmode.Size = New System.Drawing.Size(62, 17)
        Me.vmode.TabIndex = 26
        Me.vmode.Text = "Vmode"
        Me.vmode.UseVisualStyleBackColor = True
        '
        'panelbox
        '
        Me.panelbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.panelbox.FormattingEnabled = True
        Me.panelbox.Items.AddRange(New Object() {"NONE", "STUDIO", "INTERCOM"})
        Me.panelbox.Location = New System.Drawing.Point(66, 55)
        Me.panelbox.Name = "panelbox"
        Me.panelbox.Size = New System.Drawing.Size(87, 21)
        Me.panelbox.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Vmixer"
        '
        'vmixerbox
        '
        Me.vmixerbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmixerbox.FormattingEnabled = True
        Me.vmixerbox.Items.AddRange(New Object() {"NONE", "IPORT", "ENGINE"})
        Me.vmixerbox.Location = New System.Drawing.Point(66, 28)
        Me.vmixerbox.Name = "vmixerbox"
        Me.vmixerbox.Size = New System.Drawing.Size(87, 21)
        Me.vmixerbox.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 282)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Iport Options"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "General"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.meter)
        Me.Panel1.Controls.Add(Me.stream)
        Me.Panel1.Controls.Add(Me.gpo)
        Me.Panel1.Controls.Add(Me.gpi)
        Me.Panel1.Controls.Add(Me.destinations)
        Me.Panel1.Controls.Add(Me.Sources)
        Me.Panel1.Location = New System.Drawing.Point(23, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(191, 169)
        Me.Panel1.TabIndex = 20
        '
        'meter
        '
        Me.meter.AutoSize = True
        Me.meter.Location = New System.Drawing.Point(33, 135)
        Me.meter.Name = "meter"
        Me.meter.Size = New System.Drawing.Size(61, 17)
        Me.meter.TabIndex = 5
        Me.meter.Text = "Meters"
        Me.meter.UseVisualStyleBackColor = True
        '
        'stream
        '
        Me.stream.AutoSize = True
        Me.stream.Location = New System.Drawing.Point(33, 112)
        Me.stream.Name = "stream"
        Me.stream.Size = New System.Drawing.Size(95, 17)
        Me.stream.TabIndex = 4
        Me.stream.Text = "Stream Check"
        Me.stream.UseVisualStyleBackColor = True
        '
        'gpo
        '
        Me.gpo.AutoSize = True
        Me.gpo.Location = New System.Drawing.Point(33, 91)
        Me.gpo.Name = "gpo"
        Me.gpo.Size = New System.Drawing.Size(49, 17)
        Me.gpo.TabIndex = 3
        Me.gpo.Text = "GPO"
        Me.gpo.UseVisualStyleBackColor = True
        '
        'gpi
        '
        Me.gpi.AutoSize = True
        Me.gpi.Location = New System.Drawing.Point(33, 68)
        Me.gpi.Name = "gpi"
        Me.gpi.Size = New System.Drawing.Size(43, 17)
        Me.gpi.TabIndex = 2
        Me.gpi.Text = "GPI"
        Me.gpi.UseVisualStyleBackColor = True
        '
        'destinations
        '
        Me.destinations.AutoSize = True
        Me.destinations.Location = New System.Drawing.Point(33, 45)
        Me.destinations.Name = "destinations"
        Me.destinations.Size = New System.Drawing.Size(91, 17)
        Me.destinations.TabIndex = 1
        Me.destinations.Text = "Destinations"
        Me.destinations.UseVisualStyleBackColor = True
        '
        'Sources
        '
        Me.Sources.AutoSize = True
        Me.Sources.Location = New System.Drawing.Point(33, 22)
        Me.Sources.Name = "Sources"
        Me.Sources.Size = New System.Drawing.Size(66, 17)
        Me.Sources.TabIndex = 0
        Me.Sources.Text = "Sources"
        Me.Sources.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.gpio)
        Me.Panel2.Controls.Add(Me.encoder)
        Me.Panel2.Controls.Add(Me.tzd)
        Me.Panel2.Controls.Add(Me.decoder)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Location = New System.Drawing.Point(21, 288)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(191, 140)
        Me.Panel2.TabIndex = 22
        '
        'gpio
        '
        Me.gpio.AutoSize = True
        Me.gpio.Location = New System.Drawing.Point(33, 100)
        Me.gpio.Name = "gpio"
        Me.gpio.Size = New System.Drawing.Size(83, 17)
        Me.gpio.TabIndex = 7
        Me.gpio.Text = "ENAB GPIO"
        Me.gpio.UseVisualStyleBackColor = True
        '
        'encoder
        '
        Me.encoder.AutoSize = True
        Me.encoder.Location = New System.Drawing.Point(33, 31)
        Me.encoder.Name = "encoder"
        Me.encoder.Size = New System.Drawing.Size(68, 17)
        Me.encoder.TabIndex = 4
        Me.encoder.Text = "Encoder"
        Me.encoder.UseVisualStyleBackColor = True
        '
        'tzd
        '
        Me.tzd.AutoSize = True
        Me.tzd.Location = New System.Drawing.Point(33, 77)
        Me.tzd.Name = "tzd"
        Me.tzd.Size = New System.Drawing.Size(106, 17)
        Me.tzd.TabIndex = 6
        Me.tzd.Text = "TimeZone Delay"
        Me.tzd.UseVisualStyleBackColor = True
        '
        'decoder
        '
        Me.decoder.AutoSize = True
        Me.decoder.Location = New System.Drawing.Point(33, 54)
        Me.decoder.Name = "decoder"
        Me.decoder.Size = New System.Drawing.Size(69, 17)
        Me.decoder.TabIndex = 5
        Me.decoder.Text = "Decoder"
        Me.decoder.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 443)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Iport Options"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "DNS"
        '
        'devicedns
        '
        Me.devicedns.Location = New System.Drawing.Point(90, 38)
        Me.devicedns.Name = "devicedns"
        Me.devicedns.ReadOnly = True
        Me.devicedns.Size = New System.Drawing.Size(124, 22)
        Me.devicedns.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "IP"
        '
        'deviceip
        '
        Me.deviceip.Location = New System.Drawing.Point(90, 64)
        Me.deviceip.Name = "deviceip"
        Me.deviceip.ReadOnly = True
        Me.deviceip.Size = New System.Drawing.Size(124, 22)
        Me.deviceip.TabIndex = 35
        '
        'tab_config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(233, 695)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.deviceip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.devicedns)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.devicename)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tab_config"
        Me.Text = "Device Tab Config"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents devicename As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents panelbox As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents vmixerbox As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gpo As System.Windows.Forms.CheckBox
    Friend WithEvents gpi As System.Windows.Forms.CheckBox
    Friend WithEvents destinations As System.Windows.Forms.CheckBox
    Friend WithEvents Sources As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gpio As System.Windows.Forms.CheckBox
    Friend WithEvents encoder As System.Windows.Forms.CheckBox
    Friend WithEvents tzd As System.Windows.Forms.CheckBox
    Friend WithEvents decoder As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pdm As System.Windows.Forms.CheckBox
    Friend WithEvents console As System.Windows.Forms.CheckBox
    Friend WithEvents vmode As System.Windows.Forms.CheckBox
    Friend WithEvents meter As System.Windows.Forms.CheckBox
    Friend WithEvents stream As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents devicedns As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents deviceip As System.Windows.Forms.TextBox
End Class
