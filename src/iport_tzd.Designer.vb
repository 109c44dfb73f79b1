<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class iport_tzd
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.tzd_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tzd_enab = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.tzd_store = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tzd_offset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tzd_encoding = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.tzd_smprate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tzd_bitrate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tzd_nchn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tzd_num, Me.tzd_enab, Me.tzd_store, Me.tzd_offset, Me.tzd_encoding, Me.tzd_smprate, Me.tzd_bitrate, Me.tzd_nchn})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1776, 783)
        Me.DataGridView1.TabIndex = 0
        '
        'tzd_num
        '
        Me.tzd_num.HeaderText = "Num"
        Me.tzd_num.Name = "tzd_num"
        Me.tzd_num.ReadOnly = True
        Me.tzd_num.Width = 89
        '
        'tzd_enab
        '
        Me.tzd_enab.HeaderText = "Enabled"
        Me.tzd_enab.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.tzd_enab.Name = "tzd_enab"
        Me.tzd_enab.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tzd_enab.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tzd_enab.Width = 128
        '
        'tzd_store
        '
        Me.tzd_store.HeaderText = "Store"
        Me.tzd_store.Name = "tzd_store"
        Me.tzd_store.ReadOnly = True
        Me.tzd_store.Width = 96
        '
        'tzd_offset
        '
        Me.tzd_offset.HeaderText = "Offset"
        Me.tzd_offset.Name = "tzd_offset"
        Me.tzd_offset.ReadOnly = True
        Me.tzd_offset.Width = 101
        '
        'tzd_encoding
        '
        Me.tzd_encoding.HeaderText = "Encoding"
        Me.tzd_encoding.Items.AddRange(New Object() {"NA", "L16", "L24", "MP2", "MP3", "AACLC", "AACLD", "AACHE", "AACHE2", "APTX", "APTXE", "0"})
        Me.tzd_encoding.Name = "tzd_encoding"
        Me.tzd_encoding.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tzd_encoding.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tzd_encoding.Width = 140
        '
        'tzd_smprate
        '
        Me.tzd_smprate.HeaderText = "Sample Rate"
        Me.tzd_smprate.Name = "tzd_smprate"
        Me.tzd_smprate.Width = 177
        '
        'tzd_bitrate
        '
        Me.tzd_bitrate.HeaderText = "Bitrate"
        Me.tzd_bitrate.Name = "tzd_bitrate"
        Me.tzd_bitrate.Width = 107
        '
        'tzd_nchn
        '
        Me.tzd_nchn.HeaderText = "Channel"
        Me.tzd_nchn.Items.AddRange(New Object() {"Stereo", "Mono"})
        Me.tzd_nchn.Name = "tzd_nchn"
        Me.tzd_nchn.Width = 108
        '
        'iport_tzd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.Name = "iport_tzd"
        Me.Size = New System.Drawing.Size(1776, 783)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents tzd_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tzd_enab As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents tzd_store As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tzd_offset As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tzd_encoding As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents tzd_smprate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tzd_bitrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tzd_nchn As System.Windows.Forms.DataGridViewComboBoxColumn

End Class
