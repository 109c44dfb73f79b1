<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class iport_encoder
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
        Me.dec_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dec_name = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dec_addr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTB0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTA1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTB1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTA2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTB2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTA3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTB3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dec_num, Me.dec_name, Me.dec_addr, Me.DSTB0, Me.DSTA1, Me.DSTB1, Me.DSTA2, Me.DSTB2, Me.DSTA3, Me.DSTB3})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1969, 656)
        Me.DataGridView1.TabIndex = 1
        '
        'dec_num
        '
        Me.dec_num.HeaderText = "Num"
        Me.dec_num.Name = "dec_num"
        Me.dec_num.ReadOnly = True
        Me.dec_num.Width = 89
        '
        'dec_name
        '
        Me.dec_name.HeaderText = "Enabled"
        Me.dec_name.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.dec_name.Name = "dec_name"
        Me.dec_name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dec_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dec_name.Width = 128
        '
        'dec_addr
        '
        Me.dec_addr.HeaderText = "DSTA0"
        Me.dec_addr.Name = "dec_addr"
        Me.dec_addr.Width = 115
        '
        'DSTB0
        '
        Me.DSTB0.HeaderText = "DSTB0"
        Me.DSTB0.Name = "DSTB0"
        Me.DSTB0.Width = 116
        '
        'DSTA1
        '
        Me.DSTA1.HeaderText = "DSTA1"
        Me.DSTA1.Name = "DSTA1"
        Me.DSTA1.Width = 115
        '
        'DSTB1
        '
        Me.DSTB1.HeaderText = "DSTB1"
        Me.DSTB1.Name = "DSTB1"
        Me.DSTB1.Width = 116
        '
        'DSTA2
        '
        Me.DSTA2.HeaderText = "DSTA2"
        Me.DSTA2.Name = "DSTA2"
        Me.DSTA2.Width = 115
        '
        'DSTB2
        '
        Me.DSTB2.HeaderText = "DSTB2"
        Me.DSTB2.Name = "DSTB2"
        Me.DSTB2.Width = 116
        '
        'DSTA3
        '
        Me.DSTA3.HeaderText = "DSTA3"
        Me.DSTA3.Name = "DSTA3"
        Me.DSTA3.Width = 115
        '
        'DSTB3
        '
        Me.DSTB3.HeaderText = "DSTB3"
        Me.DSTB3.Name = "DSTB3"
        Me.DSTB3.Width = 116
        '
        'iport_encoder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.Name = "iport_encoder"
        Me.Size = New System.Drawing.Size(1969, 656)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents dec_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dec_name As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dec_addr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTB0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTA1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTB1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTA2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTB2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTA3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTB3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
