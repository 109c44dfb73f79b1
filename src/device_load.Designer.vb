<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class device_load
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(device_load))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.device_dns = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.device_ip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.device_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.load_checkbox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.guid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.showdevice = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.combobox_add_ipv4 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.subnetmask = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.device_dns, Me.device_ip, Me.device_type, Me.load_checkbox, Me.guid, Me.showdevice})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 41)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(652, 385)
        Me.DataGridView1.TabIndex = 0
        '
        'device_dns
        '
        Me.device_dns.HeaderText = "DNS"
        Me.device_dns.Name = "device_dns"
        Me.device_dns.ReadOnly = True
        Me.device_dns.Width = 54
        '
        'device_ip
        '
        Me.device_ip.HeaderText = "IP"
        Me.device_ip.Name = "device_ip"
        Me.device_ip.ReadOnly = True
        Me.device_ip.Width = 41
        '
        'device_type
        '
        Me.device_type.HeaderText = "Device Type"
        Me.device_type.Name = "device_type"
        Me.device_type.ReadOnly = True
        Me.device_type.Width = 90
        '
        'load_checkbox
        '
        Me.load_checkbox.HeaderText = "Load"
        Me.load_checkbox.Name = "load_checkbox"
        Me.load_checkbox.Width = 38
        '
        'guid
        '
        Me.guid.HeaderText = "guid"
        Me.guid.Name = "guid"
        Me.guid.Visible = False
        Me.guid.Width = 52
        '
        'showdevice
        '
        Me.showdevice.HeaderText = "Show"
        Me.showdevice.Name = "showdevice"
        Me.showdevice.Width = 42
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(12, 439)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Load"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(93, 439)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(245, 439)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(91, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Select All Load"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(342, 439)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 23)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Un Select All Load"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 488)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(676, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(549, 439)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(115, 23)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Un Select All Show"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(452, 439)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(91, 23)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Select All Show"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(207, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Interface"
        '
        'combobox_add_ipv4
        '
        Me.combobox_add_ipv4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combobox_add_ipv4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.combobox_add_ipv4.FormattingEnabled = True
        Me.combobox_add_ipv4.Location = New System.Drawing.Point(12, 12)
        Me.combobox_add_ipv4.Name = "combobox_add_ipv4"
        Me.combobox_add_ipv4.Size = New System.Drawing.Size(189, 21)
        Me.combobox_add_ipv4.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(469, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Subnet Mask"
        '
        'subnetmask
        '
        Me.subnetmask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.subnetmask.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.subnetmask.FormattingEnabled = True
        Me.subnetmask.Items.AddRange(New Object() {"/16 - 255.255.0.0", "/17 - 255.255.128.0", "/18 - 255.255.192.0", "/19 - 255.255.224.0", "/20 - 255.255.240.0", "/21 - 255.255.248.0", "/22 - 255.255.252.0", "/23 - 255.255.254.0", "/24 - 255.255.255.0", "/25 - 255.255.255.128", "/26 - 255.255.255.192", "/27 - 255.255.255.224", "/28 - 255.255.255.240", "/29 - 255.255.255.248", "/30 - 255.255.255.252", "/31 - 255.255.255.254"})
        Me.subnetmask.Location = New System.Drawing.Point(265, 12)
        Me.subnetmask.Name = "subnetmask"
        Me.subnetmask.Size = New System.Drawing.Size(189, 21)
        Me.subnetmask.TabIndex = 22
        '
        'device_load
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 510)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.subnetmask)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.combobox_add_ipv4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "device_load"
        Me.Text = "Virtual Device Loader"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents device_dns As DataGridViewTextBoxColumn
    Friend WithEvents device_ip As DataGridViewTextBoxColumn
    Friend WithEvents device_type As DataGridViewTextBoxColumn
    Friend WithEvents load_checkbox As DataGridViewCheckBoxColumn
    Friend WithEvents guid As DataGridViewTextBoxColumn
    Friend WithEvents showdevice As DataGridViewCheckBoxColumn
    Friend WithEvents Label2 As Label
    Friend WithEvents combobox_add_ipv4 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents subnetmask As ComboBox
End Class
