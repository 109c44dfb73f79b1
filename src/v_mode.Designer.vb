<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class v_mode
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
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.srcnum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dstnum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vmode_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vmode_select = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ip_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.channel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.streamtype = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.vmode_audiomode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.outname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.outputchannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.outstream = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.VmodeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VmodeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.srcnum, Me.dstnum, Me.vmode_num, Me.vmode_select, Me.ip_name, Me.channel, Me.streamtype, Me.vmode_audiomode, Me.outname, Me.outputchannel, Me.outstream})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(747, 336)
        Me.DataGridView1.TabIndex = 0
        '
        'srcnum
        '
        Me.srcnum.HeaderText = "srcnum"
        Me.srcnum.Name = "srcnum"
        Me.srcnum.Visible = False
        Me.srcnum.Width = 87
        '
        'dstnum
        '
        Me.dstnum.HeaderText = "dstnum"
        Me.dstnum.Name = "dstnum"
        Me.dstnum.Visible = False
        Me.dstnum.Width = 88
        '
        'vmode_num
        '
        Me.vmode_num.HeaderText = "Num"
        Me.vmode_num.Name = "vmode_num"
        Me.vmode_num.Width = 70
        '
        'vmode_select
        '
        Me.vmode_select.HeaderText = "Input"
        Me.vmode_select.Name = "vmode_select"
        Me.vmode_select.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.vmode_select.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.vmode_select.Width = 71
        '
        'ip_name
        '
        Me.ip_name.HeaderText = "Input Name"
        Me.ip_name.Name = "ip_name"
        Me.ip_name.Width = 117
        '
        'channel
        '
        Me.channel.HeaderText = "Channel No."
        Me.channel.Name = "channel"
        Me.channel.Width = 120
        '
        'streamtype
        '
        Me.streamtype.HeaderText = "Stream Type"
        Me.streamtype.Items.AddRange(New Object() {"From Source", "To Source"})
        Me.streamtype.Name = "streamtype"
        Me.streamtype.Width = 101
        '
        'vmode_audiomode
        '
        Me.vmode_audiomode.HeaderText = "Audio Mode"
        Me.vmode_audiomode.Name = "vmode_audiomode"
        Me.vmode_audiomode.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.vmode_audiomode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.vmode_audiomode.Width = 120
        '
        'outname
        '
        Me.outname.HeaderText = "Output Name"
        Me.outname.Name = "outname"
        Me.outname.Width = 130
        '
        'outputchannel
        '
        Me.outputchannel.HeaderText = "Channel"
        Me.outputchannel.Name = "outputchannel"
        Me.outputchannel.Width = 92
        '
        'outstream
        '
        Me.outstream.HeaderText = "Out Steam"
        Me.outstream.Items.AddRange(New Object() {"Live", "Medium", "Standard", "AES67", "Disabled"})
        Me.outstream.Name = "outstream"
        Me.outstream.Width = 89
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'VmodeBindingSource
        '
        Me.VmodeBindingSource.DataSource = GetType(VirtualDeviceManager.v_mode)
        '
        'v_mode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "v_mode"
        Me.Size = New System.Drawing.Size(747, 336)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VmodeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Timer1 As Timer
    Friend WithEvents VmodeBindingSource As BindingSource
    Friend WithEvents srcnum As DataGridViewTextBoxColumn
    Friend WithEvents dstnum As DataGridViewTextBoxColumn
    Friend WithEvents vmode_num As DataGridViewTextBoxColumn
    Friend WithEvents vmode_select As DataGridViewComboBoxColumn
    Friend WithEvents ip_name As DataGridViewTextBoxColumn
    Friend WithEvents channel As DataGridViewTextBoxColumn
    Friend WithEvents streamtype As DataGridViewComboBoxColumn
    Friend WithEvents vmode_audiomode As DataGridViewComboBoxColumn
    Friend WithEvents outname As DataGridViewTextBoxColumn
    Friend WithEvents outputchannel As DataGridViewTextBoxColumn
    Friend WithEvents outstream As DataGridViewComboBoxColumn
End Class
