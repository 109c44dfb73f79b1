<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class destpanel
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.dst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dstname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.livewirenum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.backfeed = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.outputgain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stereomono = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteDestinationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dst, Me.dstname, Me.livewirenum, Me.backfeed, Me.outputgain, Me.stereomono})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(680, 342)
        Me.DataGridView1.TabIndex = 0
        '
        'dst
        '
        Me.dst.HeaderText = "DST"
        Me.dst.Name = "dst"
        Me.dst.ReadOnly = True
        Me.dst.Width = 63
        '
        'dstname
        '
        Me.dstname.HeaderText = "Name"
        Me.dstname.Name = "dstname"
        Me.dstname.Width = 77
        '
        'livewirenum
        '
        Me.livewirenum.HeaderText = "Livewire #"
        Me.livewirenum.Name = "livewirenum"
        Me.livewirenum.Width = 106
        '
        'backfeed
        '
        Me.backfeed.HeaderText = "Backfeed"
        Me.backfeed.Items.AddRange(New Object() {"From Source", "To Source"})
        Me.backfeed.Name = "backfeed"
        Me.backfeed.Width = 78
        '
        'outputgain
        '
        Me.outputgain.HeaderText = "Output Gain"
        Me.outputgain.Name = "outputgain"
        Me.outputgain.Width = 120
        '
        'stereomono
        '
        Me.stereomono.HeaderText = "ST/MO"
        Me.stereomono.Items.AddRange(New Object() {"Stereo", "Mono"})
        Me.stereomono.Name = "stereomono"
        Me.stereomono.Width = 65
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteDestinationToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 26)
        '
        'DeleteDestinationToolStripMenuItem
        '
        Me.DeleteDestinationToolStripMenuItem.Name = "DeleteDestinationToolStripMenuItem"
        Me.DeleteDestinationToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DeleteDestinationToolStripMenuItem.Text = "Delete Destination"
        '
        'destpanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "destpanel"
        Me.Size = New System.Drawing.Size(680, 342)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents dst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dstname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents livewirenum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents backfeed As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents outputgain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stereomono As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteDestinationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
