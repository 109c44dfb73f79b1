<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class send_device_config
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(send_device_config))
        Me.dns_checkbox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.set_cfggpo = New System.Windows.Forms.CheckBox()
        Me.set_gpo = New System.Windows.Forms.CheckBox()
        Me.set_gpi = New System.Windows.Forms.CheckBox()
        Me.set_dst = New System.Windows.Forms.CheckBox()
        Me.set_src = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.device = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dns_checkbox
        '
        Me.dns_checkbox.AutoSize = True
        Me.dns_checkbox.Location = New System.Drawing.Point(20, 375)
        Me.dns_checkbox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dns_checkbox.Name = "dns_checkbox"
        Me.dns_checkbox.Size = New System.Drawing.Size(61, 25)
        Me.dns_checkbox.TabIndex = 34
        Me.dns_checkbox.Text = "DNS"
        Me.dns_checkbox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 346)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 21)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Other"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(20, 294)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(104, 25)
        Me.CheckBox3.TabIndex = 31
        Me.CheckBox3.Text = "TimeDown"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(166, 257)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(81, 25)
        Me.CheckBox4.TabIndex = 30
        Me.CheckBox4.Text = "Timeup"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(20, 257)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(125, 25)
        Me.CheckBox5.TabIndex = 29
        Me.CheckBox5.Text = "Vmix ON/OFF"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 213)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 21)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "LWCP ( port 4010 )"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 52)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 21)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "LWRP ( port 93 )"
        '
        'set_cfggpo
        '
        Me.set_cfggpo.AutoSize = True
        Me.set_cfggpo.Location = New System.Drawing.Point(20, 157)
        Me.set_cfggpo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.set_cfggpo.Name = "set_cfggpo"
        Me.set_cfggpo.Size = New System.Drawing.Size(94, 25)
        Me.set_cfggpo.TabIndex = 26
        Me.set_cfggpo.Text = "CFG GPO"
        Me.set_cfggpo.UseVisualStyleBackColor = True
        '
        'set_gpo
        '
        Me.set_gpo.AutoSize = True
        Me.set_gpo.Location = New System.Drawing.Point(165, 120)
        Me.set_gpo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.set_gpo.Name = "set_gpo"
        Me.set_gpo.Size = New System.Drawing.Size(61, 25)
        Me.set_gpo.TabIndex = 25
        Me.set_gpo.Text = "GPO"
        Me.set_gpo.UseVisualStyleBackColor = True
        '
        'set_gpi
        '
        Me.set_gpi.AutoSize = True
        Me.set_gpi.Location = New System.Drawing.Point(20, 120)
        Me.set_gpi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.set_gpi.Name = "set_gpi"
        Me.set_gpi.Size = New System.Drawing.Size(53, 25)
        Me.set_gpi.TabIndex = 24
        Me.set_gpi.Text = "GPI"
        Me.set_gpi.UseVisualStyleBackColor = True
        '
        'set_dst
        '
        Me.set_dst.AutoSize = True
        Me.set_dst.Checked = True
        Me.set_dst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.set_dst.Location = New System.Drawing.Point(165, 82)
        Me.set_dst.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.set_dst.Name = "set_dst"
        Me.set_dst.Size = New System.Drawing.Size(57, 25)
        Me.set_dst.TabIndex = 23
        Me.set_dst.Text = "DST"
        Me.set_dst.UseVisualStyleBackColor = True
        '
        'set_src
        '
        Me.set_src.AutoSize = True
        Me.set_src.Checked = True
        Me.set_src.CheckState = System.Windows.Forms.CheckState.Checked
        Me.set_src.Location = New System.Drawing.Point(20, 82)
        Me.set_src.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.set_src.Name = "set_src"
        Me.set_src.Size = New System.Drawing.Size(58, 25)
        Me.set_src.TabIndex = 22
        Me.set_src.Text = "SRC"
        Me.set_src.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 9
        Me.ListBox1.Location = New System.Drawing.Point(322, 16)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(720, 481)
        Me.ListBox1.TabIndex = 20
        '
        'device
        '
        Me.device.Location = New System.Drawing.Point(20, 11)
        Me.device.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.device.Name = "device"
        Me.device.Size = New System.Drawing.Size(241, 29)
        Me.device.TabIndex = 18
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 535)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1065, 26)
        Me.StatusStrip1.TabIndex = 35
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(158, 21)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(158, 21)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(158, 21)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(15, 438)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(142, 37)
        Me.Button1.TabIndex = 36
        Me.Button1.Text = "Upload Config"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(166, 438)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(142, 37)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'send_device_config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1065, 561)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dns_checkbox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.set_cfggpo)
        Me.Controls.Add(Me.set_gpo)
        Me.Controls.Add(Me.set_gpi)
        Me.Controls.Add(Me.set_dst)
        Me.Controls.Add(Me.set_src)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.device)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "send_device_config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Device Config"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dns_checkbox As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents set_cfggpo As CheckBox
    Friend WithEvents set_gpo As CheckBox
    Friend WithEvents set_gpi As CheckBox
    Friend WithEvents set_dst As CheckBox
    Friend WithEvents set_src As CheckBox
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents device As TextBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
