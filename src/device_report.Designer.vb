<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class device_report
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(device_report))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.icon_logo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dns = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.device_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.device_state = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.connections_93 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.connections_4010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NSRC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NDST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NGPI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NGPO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.icon_logo, Me.dns, Me.ip, Me.device_type, Me.device_state, Me.connections_93, Me.connections_4010, Me.NSRC, Me.NDST, Me.NGPI, Me.NGPO})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1275, 863)
        Me.DataGridView1.TabIndex = 0
        '
        'icon_logo
        '
        Me.icon_logo.HeaderText = ""
        Me.icon_logo.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.icon_logo.Name = "icon_logo"
        Me.icon_logo.ReadOnly = True
        Me.icon_logo.Width = 5
        '
        'dns
        '
        Me.dns.HeaderText = "DNS"
        Me.dns.Name = "dns"
        Me.dns.ReadOnly = True
        Me.dns.Width = 67
        '
        'ip
        '
        Me.ip.HeaderText = "IP"
        Me.ip.Name = "ip"
        Me.ip.ReadOnly = True
        Me.ip.Width = 48
        '
        'device_type
        '
        Me.device_type.HeaderText = "Device Type"
        Me.device_type.Name = "device_type"
        Me.device_type.ReadOnly = True
        Me.device_type.Width = 118
        '
        'device_state
        '
        Me.device_state.HeaderText = "Device State"
        Me.device_state.Name = "device_state"
        Me.device_state.ReadOnly = True
        Me.device_state.Width = 120
        '
        'connections_93
        '
        Me.connections_93.HeaderText = "93 CNS"
        Me.connections_93.Name = "connections_93"
        Me.connections_93.Width = 88
        '
        'connections_4010
        '
        Me.connections_4010.HeaderText = "4010 CNS"
        Me.connections_4010.Name = "connections_4010"
        Me.connections_4010.ReadOnly = True
        Me.connections_4010.Width = 106
        '
        'NSRC
        '
        Me.NSRC.HeaderText = "NSRC"
        Me.NSRC.Name = "NSRC"
        Me.NSRC.ReadOnly = True
        Me.NSRC.Width = 76
        '
        'NDST
        '
        Me.NDST.HeaderText = "NDST"
        Me.NDST.Name = "NDST"
        Me.NDST.ReadOnly = True
        Me.NDST.Width = 75
        '
        'NGPI
        '
        Me.NGPI.HeaderText = "NGPI"
        Me.NGPI.Name = "NGPI"
        Me.NGPI.ReadOnly = True
        Me.NGPI.Width = 71
        '
        'NGPO
        '
        Me.NGPO.HeaderText = "NGPO"
        Me.NGPO.Name = "NGPO"
        Me.NGPO.ReadOnly = True
        Me.NGPO.Width = 79
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripDropDownButton1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 841)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1275, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Margin = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.ShowDropDownArrow = False
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(66, 20)
        Me.ToolStripDropDownButton1.Text = "Refresh"
        '
        'device_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1275, 863)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "device_report"
        Me.Text = "Virtual Devices"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents icon_logo As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dns As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents device_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents device_state As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents connections_93 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents connections_4010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NSRC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NDST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NGPI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NGPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
End Class
