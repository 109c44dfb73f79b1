<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class get_device_config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(get_device_config))
        Me.device = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.get_src = New System.Windows.Forms.CheckBox()
        Me.get_dst = New System.Windows.Forms.CheckBox()
        Me.get_gpi = New System.Windows.Forms.CheckBox()
        Me.get_gpo = New System.Windows.Forms.CheckBox()
        Me.get_cfggpo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dns_checkbox = New System.Windows.Forms.CheckBox()
        Me.get_cfggpio = New System.Windows.Forms.CheckBox()
        Me.get_cfgenc = New System.Windows.Forms.CheckBox()
        Me.get_cfgdec = New System.Windows.Forms.CheckBox()
        Me.get_encoder = New System.Windows.Forms.CheckBox()
        Me.get_decoder = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.get_tzd = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'device
        '
        Me.device.Location = New System.Drawing.Point(13, 13)
        Me.device.Name = "device"
        Me.device.Size = New System.Drawing.Size(162, 22)
        Me.device.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(181, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IP"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(10, 352)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Get"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 9
        Me.ListBox1.Location = New System.Drawing.Point(215, 16)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(481, 391)
        Me.ListBox1.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(10, 381)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 6000
        '
        'get_src
        '
        Me.get_src.AutoSize = True
        Me.get_src.Checked = True
        Me.get_src.CheckState = System.Windows.Forms.CheckState.Checked
        Me.get_src.Location = New System.Drawing.Point(13, 57)
        Me.get_src.Name = "get_src"
        Me.get_src.Size = New System.Drawing.Size(46, 17)
        Me.get_src.TabIndex = 5
        Me.get_src.Text = "SRC"
        Me.get_src.UseVisualStyleBackColor = True
        '
        'get_dst
        '
        Me.get_dst.AutoSize = True
        Me.get_dst.Checked = True
        Me.get_dst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.get_dst.Location = New System.Drawing.Point(110, 57)
        Me.get_dst.Name = "get_dst"
        Me.get_dst.Size = New System.Drawing.Size(45, 17)
        Me.get_dst.TabIndex = 6
        Me.get_dst.Text = "DST"
        Me.get_dst.UseVisualStyleBackColor = True
        '
        'get_gpi
        '
        Me.get_gpi.AutoSize = True
        Me.get_gpi.Checked = True
        Me.get_gpi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.get_gpi.Location = New System.Drawing.Point(13, 80)
        Me.get_gpi.Name = "get_gpi"
        Me.get_gpi.Size = New System.Drawing.Size(43, 17)
        Me.get_gpi.TabIndex = 7
        Me.get_gpi.Text = "GPI"
        Me.get_gpi.UseVisualStyleBackColor = True
        '
        'get_gpo
        '
        Me.get_gpo.AutoSize = True
        Me.get_gpo.Checked = True
        Me.get_gpo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.get_gpo.Location = New System.Drawing.Point(110, 80)
        Me.get_gpo.Name = "get_gpo"
        Me.get_gpo.Size = New System.Drawing.Size(49, 17)
        Me.get_gpo.TabIndex = 8
        Me.get_gpo.Text = "GPO"
        Me.get_gpo.UseVisualStyleBackColor = True
        '
        'get_cfggpo
        '
        Me.get_cfggpo.AutoSize = True
        Me.get_cfggpo.Checked = True
        Me.get_cfggpo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.get_cfggpo.Location = New System.Drawing.Point(13, 103)
        Me.get_cfggpo.Name = "get_cfggpo"
        Me.get_cfggpo.Size = New System.Drawing.Size(73, 17)
        Me.get_cfggpo.TabIndex = 9
        Me.get_cfggpo.Text = "CFG GPO"
        Me.get_cfggpo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "LWRP ( port 93 )"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 224)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "LWCP ( port 4010 )"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(10, 274)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox3.TabIndex = 14
        Me.CheckBox3.Text = "TimeDown"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(108, 251)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(63, 17)
        Me.CheckBox4.TabIndex = 13
        Me.CheckBox4.Text = "Timeup"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(10, 251)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox5.TabIndex = 12
        Me.CheckBox5.Text = "Vmix ON/OFF"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 416)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(708, 22)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 306)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Other"
        '
        'dns_checkbox
        '
        Me.dns_checkbox.AutoSize = True
        Me.dns_checkbox.Location = New System.Drawing.Point(10, 324)
        Me.dns_checkbox.Name = "dns_checkbox"
        Me.dns_checkbox.Size = New System.Drawing.Size(48, 17)
        Me.dns_checkbox.TabIndex = 17
        Me.dns_checkbox.Text = "DNS"
        Me.dns_checkbox.UseVisualStyleBackColor = True
        '
        'get_cfggpio
        '
        Me.get_cfggpio.AutoSize = True
        Me.get_cfggpio.Location = New System.Drawing.Point(12, 142)
        Me.get_cfggpio.Name = "get_cfggpio"
        Me.get_cfggpio.Size = New System.Drawing.Size(76, 17)
        Me.get_cfggpio.TabIndex = 18
        Me.get_cfggpio.Text = "CFG GPIO"
        Me.get_cfggpio.UseVisualStyleBackColor = True
        '
        'get_cfgenc
        '
        Me.get_cfgenc.AutoSize = True
        Me.get_cfgenc.Location = New System.Drawing.Point(12, 165)
        Me.get_cfgenc.Name = "get_cfgenc"
        Me.get_cfgenc.Size = New System.Drawing.Size(71, 17)
        Me.get_cfgenc.TabIndex = 19
        Me.get_cfgenc.Text = "CFG ENC"
        Me.get_cfgenc.UseVisualStyleBackColor = True
        '
        'get_cfgdec
        '
        Me.get_cfgdec.AutoSize = True
        Me.get_cfgdec.Location = New System.Drawing.Point(110, 165)
        Me.get_cfgdec.Name = "get_cfgdec"
        Me.get_cfgdec.Size = New System.Drawing.Size(71, 17)
        Me.get_cfgdec.TabIndex = 20
        Me.get_cfgdec.Text = "CFG DEC"
        Me.get_cfgdec.UseVisualStyleBackColor = True
        '
        'get_encoder
        '
        Me.get_encoder.AutoSize = True
        Me.get_encoder.Location = New System.Drawing.Point(12, 188)
        Me.get_encoder.Name = "get_encoder"
        Me.get_encoder.Size = New System.Drawing.Size(77, 17)
        Me.get_encoder.TabIndex = 21
        Me.get_encoder.Text = "ENCODER"
        Me.get_encoder.UseVisualStyleBackColor = True
        '
        'get_decoder
        '
        Me.get_decoder.AutoSize = True
        Me.get_decoder.Location = New System.Drawing.Point(110, 188)
        Me.get_decoder.Name = "get_decoder"
        Me.get_decoder.Size = New System.Drawing.Size(77, 17)
        Me.get_decoder.TabIndex = 22
        Me.get_decoder.Text = "DECODER"
        Me.get_decoder.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "IPORT"
        '
        'get_tzd
        '
        Me.get_tzd.AutoSize = True
        Me.get_tzd.Location = New System.Drawing.Point(110, 142)
        Me.get_tzd.Name = "get_tzd"
        Me.get_tzd.Size = New System.Drawing.Size(45, 17)
        Me.get_tzd.TabIndex = 24
        Me.get_tzd.Text = "TZD"
        Me.get_tzd.UseVisualStyleBackColor = True
        '
        'get_device_config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 438)
        Me.Controls.Add(Me.get_tzd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.get_decoder)
        Me.Controls.Add(Me.get_encoder)
        Me.Controls.Add(Me.get_cfgdec)
        Me.Controls.Add(Me.get_cfgenc)
        Me.Controls.Add(Me.get_cfggpio)
        Me.Controls.Add(Me.dns_checkbox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.get_cfggpo)
        Me.Controls.Add(Me.get_gpo)
        Me.Controls.Add(Me.get_gpi)
        Me.Controls.Add(Me.get_dst)
        Me.Controls.Add(Me.get_src)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.device)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "get_device_config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Get Other Device Config"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents device As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents get_src As CheckBox
    Friend WithEvents get_dst As CheckBox
    Friend WithEvents get_gpi As CheckBox
    Friend WithEvents get_gpo As CheckBox
    Friend WithEvents get_cfggpo As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents Label4 As Label
    Friend WithEvents dns_checkbox As CheckBox
    Friend WithEvents get_cfggpio As CheckBox
    Friend WithEvents get_cfgenc As CheckBox
    Friend WithEvents get_cfgdec As CheckBox
    Friend WithEvents get_encoder As CheckBox
    Friend WithEvents get_decoder As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents get_tzd As CheckBox
End Class
